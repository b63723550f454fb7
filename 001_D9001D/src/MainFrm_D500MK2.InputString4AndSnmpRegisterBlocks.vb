' Converts two configuration blocks between form-wide structures and 16-bit register buffers,
' reading from MBRdRegBuf and writing to MBWrRegBuf. The block at &H700 is unpacked into
' CnfgInStr4Prm and can be packed back into the write buffer, which also produces a byte checksum
' stored in ChckSumBuf(15); the block at &H780 is only unpacked, into CnfgSnmpPrm. Each block
' starts with an init-mark register and a checksum register. Every routine gives up with result 0
' unless the mark equals &HAAAA. Text fields are stored two bytes per register, low byte first,
' and each routine returns 1 on success or 0 on failure, showing a message box only when DebugMode
' is set.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Namespace D9001D
Partial Public Class MainFrm_D500MK2
    Inherits System.Windows.Forms.Form

    ' Variable declaration for Main program
    Public CnfgInStr4Prm As ConfigStrctr.InStrPrm4Strctr
    ''' <summary>
    ''' Form-wide structures filled by the InitSet functions; CnfgInStr4Prm is also read back by
    ''' InitGetCnfgInStr4Prm. Their arrays must reach the highest index written (20 for the
    ''' input-string fields, 15 for the SNMP text fields, 3 for the trap addresses), otherwise the
    ''' index exception is caught and 0 is returned.
    ''' </summary>
    Public CnfgSnmpPrm As ConfigStrctr.SnmpPrmStrctr
    ' ==== Cnfg In Network sturcture init/get/set procedures ===
    Private Function InitSetCnfgInStr4Prm() As Byte
        ' Twelve 21-byte arrays are stored in pairs, each pair filling 21 registers: the first
        ' array's bytes 0..19 take ten registers, its byte 20 and the second array's byte 0 share
        ' one register, and the second array's bytes 1..20 take the next ten. For example,
        ' DigIN37Str uses offsets 2..11 plus the low half of 12, and DigIN38Str uses the high half
        ' of 12 plus 13..22. The six pairs cover offsets 2..127, so the block ends at &H77F, just
        ' below the block at &H780.
        Dim i As Integer
        Dim St_addr As Integer
        Dim RetVal As Byte

        Try
            RetVal = CByte(0)
            St_addr = &H700 ' 1792


            ' Mark and checksum are copied before the mark test, so the structure holds them even
            ' when the block is rejected; the checksum is not verified here.
            CnfgInStr4Prm.BlockInitMark = MBRdRegBuf(St_addr + 0)
            CnfgInStr4Prm.BlockChckSum = MBRdRegBuf(St_addr + 1)
            ' Leaving before anything is assigned to the function name returns the Byte default 0,
            ' and the string arrays keep their previous contents.
            If (CnfgInStr4Prm.BlockInitMark <> &HAAAA) Then Exit Function

            For i = 0 To 9

                ' A register value of &H4241 puts &H41 at index 2*i and &H42 at index 2*i+1.
                CnfgInStr4Prm.DigIN37Str(2 * i) = CByte((MBRdRegBuf(St_addr + 2 + i) And &HFF))
                CnfgInStr4Prm.DigIN37Str(2 * i + 1) = CByte((MBRdRegBuf(St_addr + 2 + i) >> 8) And &HFF)
                ' The second array of each pair is shifted up one index because its byte 0 sits in
                ' the shared register, so for i = 0 offset 13 fills indices 1 and 2.
                CnfgInStr4Prm.DigIN38Str(2 * i + 1) = CByte((MBRdRegBuf(St_addr + 13 + i) And &HFF))
                CnfgInStr4Prm.DigIN38Str(2 * i + 2) = CByte((MBRdRegBuf(St_addr + 13 + i) >> 8) And &HFF)

                CnfgInStr4Prm.DigIN39Str(2 * i) = CByte((MBRdRegBuf(St_addr + 23 + i) And &HFF))
                CnfgInStr4Prm.DigIN39Str(2 * i + 1) = CByte((MBRdRegBuf(St_addr + 23 + i) >> 8) And &HFF)
                CnfgInStr4Prm.DigIN40Str(2 * i + 1) = CByte((MBRdRegBuf(St_addr + 34 + i) And &HFF))
                CnfgInStr4Prm.DigIN40Str(2 * i + 2) = CByte((MBRdRegBuf(St_addr + 34 + i) >> 8) And &HFF)

                CnfgInStr4Prm.DigIN41Str(2 * i) = CByte((MBRdRegBuf(St_addr + 44 + i) And &HFF))
                CnfgInStr4Prm.DigIN41Str(2 * i + 1) = CByte((MBRdRegBuf(St_addr + 44 + i) >> 8) And &HFF)
                CnfgInStr4Prm.DigIN42Str(2 * i + 1) = CByte((MBRdRegBuf(St_addr + 55 + i) And &HFF))
                CnfgInStr4Prm.DigIN42Str(2 * i + 2) = CByte((MBRdRegBuf(St_addr + 55 + i) >> 8) And &HFF)

                CnfgInStr4Prm.DigIN43Str(2 * i) = CByte((MBRdRegBuf(St_addr + 65 + i) And &HFF))
                CnfgInStr4Prm.DigIN43Str(2 * i + 1) = CByte((MBRdRegBuf(St_addr + 65 + i) >> 8) And &HFF)
                CnfgInStr4Prm.DigIN44Str(2 * i + 1) = CByte((MBRdRegBuf(St_addr + 76 + i) And &HFF))
                CnfgInStr4Prm.DigIN44Str(2 * i + 2) = CByte((MBRdRegBuf(St_addr + 76 + i) >> 8) And &HFF)

                CnfgInStr4Prm.DNSIpConfAddress(2 * i) = CByte((MBRdRegBuf(St_addr + 86 + i) And &HFF))
                CnfgInStr4Prm.DNSIpConfAddress(2 * i + 1) = CByte((MBRdRegBuf(St_addr + 86 + i) >> 8) And &HFF)
                CnfgInStr4Prm.DNSMmbrshpAddress(2 * i + 1) = CByte((MBRdRegBuf(St_addr + 97 + i) And &HFF))
                CnfgInStr4Prm.DNSMmbrshpAddress(2 * i + 2) = CByte((MBRdRegBuf(St_addr + 97 + i) >> 8) And &HFF)

                CnfgInStr4Prm.DNSDomainName(2 * i) = CByte((MBRdRegBuf(St_addr + 107 + i) And &HFF))
                CnfgInStr4Prm.DNSDomainName(2 * i + 1) = CByte((MBRdRegBuf(St_addr + 107 + i) >> 8) And &HFF)
                CnfgInStr4Prm.DNSUsrNmPassWord(2 * i + 1) = CByte((MBRdRegBuf(St_addr + 118 + i) And &HFF))
                CnfgInStr4Prm.DNSUsrNmPassWord(2 * i + 2) = CByte((MBRdRegBuf(St_addr + 118 + i) >> 8) And &HFF)

            Next i

            ' The shared registers are at offsets 12, 33, 54, 75, 96 and 117: low byte = last byte
            ' of the first array, high byte = first byte of the second; InitGetCnfgInStr4Prm must
            ' build them the same way.
            CnfgInStr4Prm.DigIN37Str(20) = CByte((MBRdRegBuf(St_addr + 12) And &HFF))
            CnfgInStr4Prm.DigIN38Str(0) = CByte((MBRdRegBuf(St_addr + 12) >> 8) And &HFF)
            CnfgInStr4Prm.DigIN39Str(20) = CByte((MBRdRegBuf(St_addr + 33) And &HFF))
            CnfgInStr4Prm.DigIN40Str(0) = CByte((MBRdRegBuf(St_addr + 33) >> 8) And &HFF)
            CnfgInStr4Prm.DigIN41Str(20) = CByte((MBRdRegBuf(St_addr + 54) And &HFF))
            CnfgInStr4Prm.DigIN42Str(0) = CByte((MBRdRegBuf(St_addr + 54) >> 8) And &HFF)
            CnfgInStr4Prm.DigIN43Str(20) = CByte((MBRdRegBuf(St_addr + 75) And &HFF))
            CnfgInStr4Prm.DigIN44Str(0) = CByte((MBRdRegBuf(St_addr + 75) >> 8) And &HFF)
            CnfgInStr4Prm.DNSIpConfAddress(20) = CByte((MBRdRegBuf(St_addr + 96) And &HFF))
            CnfgInStr4Prm.DNSMmbrshpAddress(0) = CByte((MBRdRegBuf(St_addr + 96) >> 8) And &HFF)
            CnfgInStr4Prm.DNSDomainName(20) = CByte((MBRdRegBuf(St_addr + 117) And &HFF))
            CnfgInStr4Prm.DNSUsrNmPassWord(0) = CByte((MBRdRegBuf(St_addr + 117) >> 8) And &HFF)


            RetVal = CByte(1)
            InitSetCnfgInStr4Prm = RetVal
        Catch ex As Exception
            ' Any exception gives 0, and fields assigned before the failure stay changed.
            If DebugMode Then MsgBox("InitSetCnfgInStr4Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            InitSetCnfgInStr4Prm = CByte(0)
        End Try
    End Function
    ''' <summary>
    ''' Reverse of InitSetCnfgInStr4Prm using the same register layout, so packing what was unpacked
    ''' reproduces offsets 2..127; it then sums those registers into ChckSumBuf(15).
    ''' </summary>
    Private Function InitGetCnfgInStr4Prm() As Byte
        Dim tmpBufCKS As UShort
        Dim St_addr As Integer
        Dim i As Integer
        Dim RetVal As Byte

        Try
            RetVal = CByte(0)
            St_addr = &H700 '1792

            MBWrRegBuf(St_addr + 0) = CnfgInStr4Prm.BlockInitMark
            ' Register 1 of the write buffer is left at zero; the computed checksum goes only to
            ' ChckSumBuf(15).
            MBWrRegBuf(St_addr + 1) = CUShort(0)

            ' Mark and zero checksum are written before this test, so the write buffer carries the
            ' structure's mark even when packing is skipped and 0 is returned.
            If (CnfgInStr4Prm.BlockInitMark <> &HAAAA) Then Exit Function
            For i = 0 To 9

                MBWrRegBuf(St_addr + 2 + i) = CUShort(CnfgInStr4Prm.DigIN37Str(2 * i) And &HFF)
                ' The high byte is shifted into bits 8..15 and masked with &HFF00, so adding it to
                ' a low byte of at most &HFF acts like Or: &H0041 + &H4200 = &H4241.
                MBWrRegBuf(St_addr + 2 + i) += CUShort((CUShort(CnfgInStr4Prm.DigIN37Str(2 * i + 1)) << 8) And &HFF00)
                MBWrRegBuf(St_addr + 13 + i) = CUShort(CnfgInStr4Prm.DigIN38Str(2 * i + 1) And &HFF)
                MBWrRegBuf(St_addr + 13 + i) += CUShort((CUShort(CnfgInStr4Prm.DigIN38Str(2 * i + 2)) << 8) And &HFF00)

                MBWrRegBuf(St_addr + 23 + i) = CUShort(CnfgInStr4Prm.DigIN39Str(2 * i) And &HFF)
                MBWrRegBuf(St_addr + 23 + i) += CUShort((CUShort(CnfgInStr4Prm.DigIN39Str(2 * i + 1)) << 8) And &HFF00)
                MBWrRegBuf(St_addr + 34 + i) = CUShort(CnfgInStr4Prm.DigIN40Str(2 * i + 1) And &HFF)
                MBWrRegBuf(St_addr + 34 + i) += CUShort((CUShort(CnfgInStr4Prm.DigIN40Str(2 * i + 2)) << 8) And &HFF00)

                MBWrRegBuf(St_addr + 44 + i) = CUShort(CnfgInStr4Prm.DigIN41Str(2 * i) And &HFF)
                MBWrRegBuf(St_addr + 44 + i) += CUShort((CUShort(CnfgInStr4Prm.DigIN41Str(2 * i + 1)) << 8) And &HFF00)
                MBWrRegBuf(St_addr + 55 + i) = CUShort(CnfgInStr4Prm.DigIN42Str(2 * i + 1) And &HFF)
                MBWrRegBuf(St_addr + 55 + i) += CUShort((CUShort(CnfgInStr4Prm.DigIN42Str(2 * i + 2)) << 8) And &HFF00)

                MBWrRegBuf(St_addr + 65 + i) = CUShort(CnfgInStr4Prm.DigIN43Str(2 * i) And &HFF)
                MBWrRegBuf(St_addr + 65 + i) += CUShort((CUShort(CnfgInStr4Prm.DigIN43Str(2 * i + 1)) << 8) And &HFF00)
                MBWrRegBuf(St_addr + 76 + i) = CUShort(CnfgInStr4Prm.DigIN44Str(2 * i + 1) And &HFF)
                MBWrRegBuf(St_addr + 76 + i) += CUShort((CUShort(CnfgInStr4Prm.DigIN44Str(2 * i + 2)) << 8) And &HFF00)

                MBWrRegBuf(St_addr + 86 + i) = CUShort(CnfgInStr4Prm.DNSIpConfAddress(2 * i) And &HFF)
                MBWrRegBuf(St_addr + 86 + i) += CUShort((CUShort(CnfgInStr4Prm.DNSIpConfAddress(2 * i + 1)) << 8) And &HFF00)
                MBWrRegBuf(St_addr + 97 + i) = CUShort(CnfgInStr4Prm.DNSMmbrshpAddress(2 * i + 1) And &HFF)
                MBWrRegBuf(St_addr + 97 + i) += CUShort((CUShort(CnfgInStr4Prm.DNSMmbrshpAddress(2 * i + 2)) << 8) And &HFF00)

                MBWrRegBuf(St_addr + 107 + i) = CUShort(CnfgInStr4Prm.DNSDomainName(2 * i) And &HFF)
                MBWrRegBuf(St_addr + 107 + i) += CUShort((CUShort(CnfgInStr4Prm.DNSDomainName(2 * i + 1)) << 8) And &HFF00)
                MBWrRegBuf(St_addr + 118 + i) = CUShort(CnfgInStr4Prm.DNSUsrNmPassWord(2 * i + 1) And &HFF)
                MBWrRegBuf(St_addr + 118 + i) += CUShort((CUShort(CnfgInStr4Prm.DNSUsrNmPassWord(2 * i + 2)) << 8) And &HFF00)

            Next i
            ' The six shared registers are rebuilt after the loop, mirroring the unpacking order
            ' in InitSetCnfgInStr4Prm.
            MBWrRegBuf(St_addr + 12) = CUShort(CnfgInStr4Prm.DigIN37Str(20) And &HFF)
            MBWrRegBuf(St_addr + 12) += CUShort((CUShort(CnfgInStr4Prm.DigIN38Str(0)) << 8) And &HFF00)
            MBWrRegBuf(St_addr + 33) = CUShort(CnfgInStr4Prm.DigIN39Str(20) And &HFF)
            MBWrRegBuf(St_addr + 33) += CUShort((CUShort(CnfgInStr4Prm.DigIN40Str(0)) << 8) And &HFF00)
            MBWrRegBuf(St_addr + 54) = CUShort(CnfgInStr4Prm.DigIN41Str(20) And &HFF)
            MBWrRegBuf(St_addr + 54) += CUShort((CUShort(CnfgInStr4Prm.DigIN42Str(0)) << 8) And &HFF00)
            MBWrRegBuf(St_addr + 75) = CUShort(CnfgInStr4Prm.DigIN43Str(20) And &HFF)
            MBWrRegBuf(St_addr + 75) += CUShort((CUShort(CnfgInStr4Prm.DigIN44Str(0)) << 8) And &HFF00)
            MBWrRegBuf(St_addr + 96) = CUShort(CnfgInStr4Prm.DNSIpConfAddress(20) And &HFF)
            MBWrRegBuf(St_addr + 96) += CUShort((CUShort(CnfgInStr4Prm.DNSMmbrshpAddress(0)) << 8) And &HFF00)
            MBWrRegBuf(St_addr + 117) = CUShort(CnfgInStr4Prm.DNSDomainName(20) And &HFF)
            MBWrRegBuf(St_addr + 117) += CUShort((CUShort(CnfgInStr4Prm.DNSUsrNmPassWord(0)) << 8) And &HFF00)

            tmpBufCKS = 0
            ' The checksum is the plain sum of both bytes of offsets 2..127, which is 126
            ' registers or 252 bytes; the mark and register 1 are excluded. The maximum is 252 ×
            ' 255 = 64260, which fits in UShort, so CUShort cannot overflow here.
            For i = 2 To 127
                tmpBufCKS = CUShort(tmpBufCKS + (MBWrRegBuf(St_addr + i) And &HFF) + (MBWrRegBuf(St_addr + i) >> 8))
            Next i

            ChckSumBuf(15) = tmpBufCKS


            ' 1 is returned only after every register and the checksum are written.
            RetVal = CByte(1)
            InitGetCnfgInStr4Prm = RetVal
        Catch ex As Exception
            If DebugMode Then MsgBox("InitGetCnfgInStr4Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            InitGetCnfgInStr4Prm = CByte(0)
        End Try

    End Function

    ' ==== Cnfg Snmp sturcture init/get/set procedures ===
    Private Function InitSetCnfgSnmpPrm() As Byte
        ' Reads the block at &H780: eleven 16-byte text fields in 8 registers each, four 4-byte
        ' trap destinations in 2 registers each, and bit registers at offsets 4 and 69; the
        ' highest offset read is 117.
        Dim i As Integer
        Dim St_addr As Integer
        Dim RetVal As Byte

        Try
            RetVal = CByte(0)
            St_addr = &H780 '1920


            CnfgSnmpPrm.BlockInitMark = MBRdRegBuf(St_addr + 0)
            CnfgSnmpPrm.BlockChckSum = MBRdRegBuf(St_addr + 1)
            ' Same mark rule as the input-string block: without &HAAAA the result is 0 and only
            ' the mark and checksum fields change.
            If (CnfgSnmpPrm.BlockInitMark <> &HAAAA) Then Exit Function

            ' Each bit is stored at its own weight, not shifted to 0/1. Register value &H000D
            ' gives BitParam0(0) = 1, (1) = 4 and (2) = 8, so readers must test for nonzero rather
            ' than compare with 1. Element 0 is a two-bit field from 0 to 3.
            CnfgSnmpPrm.BitParam0(0) = CByte(MBRdRegBuf(St_addr + 4) And &H3)
            CnfgSnmpPrm.BitParam0(1) = CByte(MBRdRegBuf(St_addr + 4) And &H4)
            CnfgSnmpPrm.BitParam0(2) = CByte(MBRdRegBuf(St_addr + 4) And &H8)

            CnfgSnmpPrm.BitParam1(0) = CByte(MBRdRegBuf(St_addr + 69) And &H3)
            CnfgSnmpPrm.BitParam1(1) = CByte(MBRdRegBuf(St_addr + 69) And &H4)
            CnfgSnmpPrm.BitParam1(2) = CByte(MBRdRegBuf(St_addr + 69) And &H8)
            ' These two elements hold 0 or 16 and 0 or 32 respectively.
            CnfgSnmpPrm.BitParam1(3) = CByte(MBRdRegBuf(St_addr + 69) And &H10)
            CnfgSnmpPrm.BitParam1(4) = CByte(MBRdRegBuf(St_addr + 69) And &H20)

            ' Text fields sit at consecutive 8-register offsets: 5..60 before the trap registers,
            ' then 70..117 after bit register 69. Each register fills indices 2*i (low byte) and
            ' 2*i+1 (high byte).
            For i = 0 To 7
                CnfgSnmpPrm.AuthPass(2 * i) = CByte((MBRdRegBuf(St_addr + 5 + i) And &HFF))
                CnfgSnmpPrm.AuthPass(2 * i + 1) = CByte((MBRdRegBuf(St_addr + 5 + i) >> 8) And &HFF)

                CnfgSnmpPrm.PrivacyPass(2 * i) = CByte((MBRdRegBuf(St_addr + 13 + i) And &HFF))
                CnfgSnmpPrm.PrivacyPass(2 * i + 1) = CByte((MBRdRegBuf(St_addr + 13 + i) >> 8) And &HFF)

                CnfgSnmpPrm.UserName(2 * i) = CByte((MBRdRegBuf(St_addr + 21 + i) And &HFF))
                CnfgSnmpPrm.UserName(2 * i + 1) = CByte((MBRdRegBuf(St_addr + 21 + i) >> 8) And &HFF)

                CnfgSnmpPrm.ContextName(2 * i) = CByte((MBRdRegBuf(St_addr + 29 + i) And &HFF))
                CnfgSnmpPrm.ContextName(2 * i + 1) = CByte((MBRdRegBuf(St_addr + 29 + i) >> 8) And &HFF)

                CnfgSnmpPrm.CommunityPass(2 * i) = CByte((MBRdRegBuf(St_addr + 37 + i) And &HFF))
                CnfgSnmpPrm.CommunityPass(2 * i + 1) = CByte((MBRdRegBuf(St_addr + 37 + i) >> 8) And &HFF)

                CnfgSnmpPrm.CommunityWritePass(2 * i) = CByte((MBRdRegBuf(St_addr + 45 + i) And &HFF))
                CnfgSnmpPrm.CommunityWritePass(2 * i + 1) = CByte((MBRdRegBuf(St_addr + 45 + i) >> 8) And &HFF)

                CnfgSnmpPrm.CommunityTrapPass(2 * i) = CByte((MBRdRegBuf(St_addr + 53 + i) And &HFF))
                CnfgSnmpPrm.CommunityTrapPass(2 * i + 1) = CByte((MBRdRegBuf(St_addr + 53 + i) >> 8) And &HFF)

                CnfgSnmpPrm.SystemName(2 * i) = CByte((MBRdRegBuf(St_addr + 70 + i) And &HFF))
                CnfgSnmpPrm.SystemName(2 * i + 1) = CByte((MBRdRegBuf(St_addr + 70 + i) >> 8) And &HFF)

                CnfgSnmpPrm.SystemDescription(2 * i) = CByte((MBRdRegBuf(St_addr + 78 + i) And &HFF))
                CnfgSnmpPrm.SystemDescription(2 * i + 1) = CByte((MBRdRegBuf(St_addr + 78 + i) >> 8) And &HFF)

                CnfgSnmpPrm.SystemContact(2 * i) = CByte((MBRdRegBuf(St_addr + 86 + i) And &HFF))
                CnfgSnmpPrm.SystemContact(2 * i + 1) = CByte((MBRdRegBuf(St_addr + 86 + i) >> 8) And &HFF)

                CnfgSnmpPrm.SystemContact1(2 * i) = CByte((MBRdRegBuf(St_addr + 94 + i) And &HFF))
                CnfgSnmpPrm.SystemContact1(2 * i + 1) = CByte((MBRdRegBuf(St_addr + 94 + i) >> 8) And &HFF)

                CnfgSnmpPrm.SystemLocation(2 * i) = CByte((MBRdRegBuf(St_addr + 102 + i) And &HFF))
                CnfgSnmpPrm.SystemLocation(2 * i + 1) = CByte((MBRdRegBuf(St_addr + 102 + i) >> 8) And &HFF)

                CnfgSnmpPrm.SystemLocation1(2 * i) = CByte((MBRdRegBuf(St_addr + 110 + i) And &HFF))
                CnfgSnmpPrm.SystemLocation1(2 * i + 1) = CByte((MBRdRegBuf(St_addr + 110 + i) >> 8) And &HFF)

            Next i
            ' Each trap destination takes two adjacent registers starting at 61, 63, 65 and 67.
            ' Bytes 0 and 1 come from the low and high halves of the first register, and bytes 2
            ' and 3 from the second.
            For i = 0 To 1

                CnfgSnmpPrm.TrapDestIP1(2 * i) = CByte((MBRdRegBuf(St_addr + 61 + i) And &HFF))
                CnfgSnmpPrm.TrapDestIP1(2 * i + 1) = CByte((MBRdRegBuf(St_addr + 61 + i) >> 8) And &HFF)

                CnfgSnmpPrm.TrapDestIP2(2 * i) = CByte((MBRdRegBuf(St_addr + 63 + i) And &HFF))
                CnfgSnmpPrm.TrapDestIP2(2 * i + 1) = CByte((MBRdRegBuf(St_addr + 63 + i) >> 8) And &HFF)

                CnfgSnmpPrm.TrapDestIP3(2 * i) = CByte((MBRdRegBuf(St_addr + 65 + i) And &HFF))
                CnfgSnmpPrm.TrapDestIP3(2 * i + 1) = CByte((MBRdRegBuf(St_addr + 65 + i) >> 8) And &HFF)

                CnfgSnmpPrm.TrapDestIP4(2 * i) = CByte((MBRdRegBuf(St_addr + 67 + i) And &HFF))
                CnfgSnmpPrm.TrapDestIP4(2 * i + 1) = CByte((MBRdRegBuf(St_addr + 67 + i) >> 8) And &HFF)

            Next i

            ' 1 is returned only after every field has been read; an exception part way through
            ' still leaves earlier fields updated.
            RetVal = CByte(1)
            InitSetCnfgSnmpPrm = RetVal
        Catch ex As Exception
            If DebugMode Then MsgBox("InitSetCnfgSnmpPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            InitSetCnfgSnmpPrm = CByte(0)
        End Try
    End Function

End Class
End Namespace
