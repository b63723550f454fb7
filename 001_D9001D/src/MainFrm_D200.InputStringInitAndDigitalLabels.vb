' Converts two blocks of digital-input configuration strings between in-memory structures and
' 16-bit register buffers, and holds small routines that set up digital I/O labels and
' configuration pages. InitGetCnfgInStr3Prm and InitGetCnfgInStr4Prm pack structure bytes into
' MBWrRegBuf and store a byte-sum checksum in ChckSumBuf. InitSetCnfgInStr4Prm does the reverse
' for part 4, reading MBRdRegBuf into CnfgInStr4Prm. Reading and writing part 4 use the same
' register base and slot layout, so a read followed by a write puts the same bytes back into the
' same registers. Each conversion returns 1 on success and 0 when the block mark is not &HAAAA or
' an exception occurs.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.IO.Ports
Imports System.Net.Mail
Imports System.Drawing.Drawing2D
Imports System.Math
Namespace D9001D
Partial Public Class MainFrm_D200
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Part 4 configuration. InitSetCnfgInStr4Prm fills it from the read buffer, and
    ''' InitGetCnfgInStr4Prm serialises it back to the write buffer at the same register base.
    ''' </summary>
    Public CnfgInStr4Prm As ConfigStrctr.InStrPrm4Strctr

    '***********************************************************************************************
    ' SET DigitalInput Parameters to RegBuf From strInParam3 %255 ' Digital MCU Input Part 3 
    ' Added CRC 26022009
    '***********************************************************************************************
    Private Function InitGetCnfgInStr3Prm() As Byte
        ' Packs the twelve 21-byte strings of CnfgInStr3Prm, two bytes per register, into a
        ' 128-register block of MBWrRegBuf. It then sums every data byte into ChckSumBuf(14).
        ' Returns 1 on success and 0 otherwise.
        Try
            Dim i As Integer
            Dim j As Integer
            Dim UShortTmp As UShort
            InitGetCnfgInStr3Prm = 0
            ' Base register 26 * 64 = 1664. The block spans 1664 to 1791, which is two 64-register
            ' units, so part 4 starts at unit 28.
            j = 26 * 64
            ' The mark and a zero second word are written before the mark is tested. This means
            ' even a rejected block leaves these two registers set. The checksum is not placed in
            ' register j + 1. It goes to ChckSumBuf.
            MBWrRegBuf(j + 0) = CnfgInStr3Prm.BlockInitMark
            MBWrRegBuf(j + 1) = 0
            If CnfgInStr3Prm.BlockInitMark <> &HAAAA Then
                ' Returns 0 and leaves registers j + 2 onward holding whatever they held before.
                Exit Function
            End If

            ' Strings come in pairs, and each pair fills 21 registers (42 bytes). The
            ' even-numbered string uses bytes 0 to 19 at j+2..j+11. The register at j+12 is
            ' shared. The odd-numbered string uses bytes 1 to 20 at j+13..j+22. Pairs start at
            ' offsets 2, 23, 44, 65, 86 and 107, so six pairs fill j+2..j+127.
            For i = 0 To 9    'for the first 40 Discrete changes 
                ' Packing is little-endian: the even byte goes in the low half and the next byte
                ' in the high half. For example, bytes &H12 and &H34 give &H3412. The high byte is
                ' masked to the upper eight bits, so the += acts like a bitwise OR.
                MBWrRegBuf(j + 2 + i) = CUShort(CnfgInStr3Prm.DigIN25Str(2 * i) And &HFF)
                MBWrRegBuf(j + 2 + i) += CUShort(CUShort(CnfgInStr3Prm.DigIN25Str(2 * i + 1)) << 8 And &HFF00)
                ' Odd-numbered strings start at byte 1 because their byte 0 sits in the high half
                ' of the shared register written after the loop.
                MBWrRegBuf(j + 13 + i) = CUShort(CnfgInStr3Prm.DigIN26Str(2 * i + 1) And &HFF)
                MBWrRegBuf(j + 13 + i) += CUShort(CUShort(CnfgInStr3Prm.DigIN26Str(2 * i + 2)) << 8 And &HFF00)
                MBWrRegBuf(j + 23 + i) = CUShort(CnfgInStr3Prm.DigIN27Str(2 * i) And &HFF)
                MBWrRegBuf(j + 23 + i) += CUShort(CUShort(CnfgInStr3Prm.DigIN27Str(2 * i + 1)) << 8 And &HFF00)
                MBWrRegBuf(j + 34 + i) = CUShort(CnfgInStr3Prm.DigIN28Str(2 * i + 1) And &HFF)
                MBWrRegBuf(j + 34 + i) += CUShort(CUShort(CnfgInStr3Prm.DigIN28Str(2 * i + 2)) << 8 And &HFF00)
                MBWrRegBuf(j + 44 + i) = CUShort(CnfgInStr3Prm.DigIN29Str(2 * i) And &HFF)
                MBWrRegBuf(j + 44 + i) += CUShort(CUShort(CnfgInStr3Prm.DigIN29Str(2 * i + 1)) << 8 And &HFF00)
                MBWrRegBuf(j + 55 + i) = CUShort(CnfgInStr3Prm.DigIN30Str(2 * i + 1) And &HFF)
                MBWrRegBuf(j + 55 + i) += CUShort(CUShort(CnfgInStr3Prm.DigIN30Str(2 * i + 2)) << 8 And &HFF00)
                MBWrRegBuf(j + 65 + i) = CUShort(CnfgInStr3Prm.DigIN31Str(2 * i) And &HFF)
                MBWrRegBuf(j + 65 + i) += CUShort(CUShort(CnfgInStr3Prm.DigIN31Str(2 * i + 1)) << 8 And &HFF00)
                MBWrRegBuf(j + 76 + i) = CUShort(CnfgInStr3Prm.DigIN32Str(2 * i + 1) And &HFF)
                MBWrRegBuf(j + 76 + i) += CUShort(CUShort(CnfgInStr3Prm.DigIN32Str(2 * i + 2)) << 8 And &HFF00)
                MBWrRegBuf(j + 86 + i) = CUShort(CnfgInStr3Prm.DigIN33Str(2 * i) And &HFF)
                MBWrRegBuf(j + 86 + i) += CUShort(CUShort(CnfgInStr3Prm.DigIN33Str(2 * i + 1)) << 8 And &HFF00)
                MBWrRegBuf(j + 97 + i) = CUShort(CnfgInStr3Prm.DigIN34Str(2 * i + 1) And &HFF)
                MBWrRegBuf(j + 97 + i) += CUShort(CUShort(CnfgInStr3Prm.DigIN34Str(2 * i + 2)) << 8 And &HFF00)
                MBWrRegBuf(j + 107 + i) = CUShort(CnfgInStr3Prm.DigIN35Str(2 * i) And &HFF)
                MBWrRegBuf(j + 107 + i) += CUShort(CUShort(CnfgInStr3Prm.DigIN35Str(2 * i + 1)) << 8 And &HFF00)
                MBWrRegBuf(j + 118 + i) = CUShort(CnfgInStr3Prm.DigIN36Str(2 * i + 1) And &HFF)
                MBWrRegBuf(j + 118 + i) += CUShort(CUShort(CnfgInStr3Prm.DigIN36Str(2 * i + 2)) << 8 And &HFF00)
            Next i

            ' Shared registers: the low byte is byte 20 of the even string and the high byte is
            ' byte 0 of the following odd string. Slots are j+12, 33, 54, 75, 96 and 117.
            MBWrRegBuf(j + 12) = CUShort(CnfgInStr3Prm.DigIN25Str(20) And &HFF)
            MBWrRegBuf(j + 12) += CUShort(CUShort(CnfgInStr3Prm.DigIN26Str(0)) << 8 And &HFF00)
            MBWrRegBuf(j + 33) = CUShort(CnfgInStr3Prm.DigIN27Str(20) And &HFF)
            MBWrRegBuf(j + 33) += CUShort(CUShort(CnfgInStr3Prm.DigIN28Str(0)) << 8 And &HFF00)
            MBWrRegBuf(j + 54) = CUShort(CnfgInStr3Prm.DigIN29Str(20) And &HFF)
            MBWrRegBuf(j + 54) += CUShort(CUShort(CnfgInStr3Prm.DigIN30Str(0)) << 8 And &HFF00)
            MBWrRegBuf(j + 75) = CUShort(CnfgInStr3Prm.DigIN31Str(20) And &HFF)
            MBWrRegBuf(j + 75) += CUShort(CUShort(CnfgInStr3Prm.DigIN32Str(0)) << 8 And &HFF00)
            MBWrRegBuf(j + 96) = CUShort(CnfgInStr3Prm.DigIN33Str(20) And &HFF)
            MBWrRegBuf(j + 96) += CUShort(CUShort(CnfgInStr3Prm.DigIN34Str(0)) << 8 And &HFF00)
            MBWrRegBuf(j + 117) = CUShort(CnfgInStr3Prm.DigIN35Str(20) And &HFF)
            MBWrRegBuf(j + 117) += CUShort(CUShort(CnfgInStr3Prm.DigIN36Str(0)) << 8 And &HFF00)
            ' The checksum covers 126 registers, which is 252 bytes. The largest possible sum is
            ' 252 * 255 = 64260, which fits in a UShort, so the additions cannot overflow.
            UShortTmp = 0

            For i = 2 To 127
                UShortTmp += CUShort(MBWrRegBuf(j + i) And &HFF)
                UShortTmp += CUShort(MBWrRegBuf(j + i) >> 8 And &HFF)

            Next
            ' Slot 14 holds the part 3 checksum, and InitGetCnfgInStr4Prm uses slot 15 for part 4.
            ChckSumBuf(14) = UShortTmp


            InitGetCnfgInStr3Prm = 1
        Catch ex As Exception
            If False Then MsgBox("InitGetCnfgInStr3Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ' Any exception, such as a string array with fewer than 21 elements, returns 0. In
            ' that case the registers written before the failure keep their new values.
            InitGetCnfgInStr3Prm = 0
        End Try

    End Function

    '***********************************************************************************************
    ' GET DigitalInput Parameters from RegBuf To strInParam4%256 ' Digital MCU Input Part 4 
    '***********************************************************************************************
    Private Function InitSetCnfgInStr4Prm() As Byte ' Digital MCU Input Part 4 
        ' Unpacks the 128-register block at unit 28 of MBRdRegBuf into CnfgInStr4Prm. It uses
        ' exactly the slot layout that InitGetCnfgInStr4Prm packs with. Returns 1 on success and 0
        ' otherwise.
        Try
            Dim i As Integer
            Dim j As Integer

            InitSetCnfgInStr4Prm = 0
            ' Base register 28 * 64 = 1792. This matches InitGetCnfgInStr4Prm so the two functions
            ' address the same registers.
            j = 28 * 64
            ' The mark and the stored checksum are copied into the structure before the mark test,
            ' so they reflect the buffer even when the function returns 0.
            CnfgInStr4Prm.BlockInitMark = MBRdRegBuf(j + 0)
            CnfgInStr4Prm.BlockChckSum = MBRdRegBuf(j + 1)
            If CnfgInStr4Prm.BlockInitMark <> &HAAAA Then
                ' Returns 0 and leaves every string field of CnfgInStr4Prm unchanged.
                Exit Function
            End If

            ' The low half of each register goes to the even byte index and the high half to the
            ' next byte, reversing the packing step.
            For i = 0 To 9 'for the first 40 Discrete changes 
                CnfgInStr4Prm.DigIN37Str(2 * i) = CByte(MBRdRegBuf(j + 2 + i) And &HFF)
                CnfgInStr4Prm.DigIN37Str(2 * i + 1) = CByte(MBRdRegBuf(j + 2 + i) >> 8 And &HFF)
                ' The odd-numbered fields fill bytes 1 to 20 here. Their byte 0 comes from the
                ' high half of the shared register after the loop.
                CnfgInStr4Prm.DigIN38Str(2 * i + 1) = CByte(MBRdRegBuf(j + 13 + i) And &HFF)
                CnfgInStr4Prm.DigIN38Str(2 * i + 2) = CByte(MBRdRegBuf(j + 13 + i) >> 8 And &HFF)
                CnfgInStr4Prm.DigIN39Str(2 * i) = CByte(MBRdRegBuf(j + 23 + i) And &HFF)
                CnfgInStr4Prm.DigIN39Str(2 * i + 1) = CByte(MBRdRegBuf(j + 23 + i) >> 8 And &HFF)
                CnfgInStr4Prm.DigIN40Str(2 * i + 1) = CByte(MBRdRegBuf(j + 34 + i) And &HFF)
                CnfgInStr4Prm.DigIN40Str(2 * i + 2) = CByte(MBRdRegBuf(j + 34 + i) >> 8 And &HFF)
                CnfgInStr4Prm.DigIN41Str(2 * i) = CByte(MBRdRegBuf(j + 44 + i) And &HFF)
                CnfgInStr4Prm.DigIN41Str(2 * i + 1) = CByte(MBRdRegBuf(j + 44 + i) >> 8 And &HFF)
                CnfgInStr4Prm.DigIN42Str(2 * i + 1) = CByte(MBRdRegBuf(j + 55 + i) And &HFF)
                CnfgInStr4Prm.DigIN42Str(2 * i + 2) = CByte(MBRdRegBuf(j + 55 + i) >> 8 And &HFF)
                CnfgInStr4Prm.DigIN43Str(2 * i) = CByte(MBRdRegBuf(j + 65 + i) And &HFF)
                CnfgInStr4Prm.DigIN43Str(2 * i + 1) = CByte(MBRdRegBuf(j + 65 + i) >> 8 And &HFF)
                CnfgInStr4Prm.DigIN44Str(2 * i + 1) = CByte(MBRdRegBuf(j + 76 + i) And &HFF)
                CnfgInStr4Prm.DigIN44Str(2 * i + 2) = CByte(MBRdRegBuf(j + 76 + i) >> 8 And &HFF)
                ' The four DNS byte arrays use the same 21-byte slot layout as the digital-input
                ' strings. They therefore also need at least 21 elements.
                CnfgInStr4Prm.DNSIpConfAddress(2 * i) = CByte(MBRdRegBuf(j + 86 + i) And &HFF)
                CnfgInStr4Prm.DNSIpConfAddress(2 * i + 1) = CByte(MBRdRegBuf(j + 86 + i) >> 8 And &HFF)
                CnfgInStr4Prm.DNSMmbrshpAddress(2 * i + 1) = CByte(MBRdRegBuf(j + 97 + i) And &HFF)
                CnfgInStr4Prm.DNSMmbrshpAddress(2 * i + 2) = CByte(MBRdRegBuf(j + 97 + i) >> 8 And &HFF)
                CnfgInStr4Prm.DNSDomainName(2 * i) = CByte(MBRdRegBuf(j + 107 + i) And &HFF)
                CnfgInStr4Prm.DNSDomainName(2 * i + 1) = CByte(MBRdRegBuf(j + 107 + i) >> 8 And &HFF)
                CnfgInStr4Prm.DNSUsrNmPassWord(2 * i + 1) = CByte(MBRdRegBuf(j + 118 + i) And &HFF)
                CnfgInStr4Prm.DNSUsrNmPassWord(2 * i + 2) = CByte(MBRdRegBuf(j + 118 + i) >> 8 And &HFF)
            Next i
            ' These are the six shared registers. Each one is split into byte 20 of one field and
            ' byte 0 of the next field.
            CnfgInStr4Prm.DigIN37Str(20) = CByte(MBRdRegBuf(j + 12) And &HFF)
            CnfgInStr4Prm.DigIN38Str(0) = CByte(MBRdRegBuf(j + 12) >> 8 And &HFF)
            CnfgInStr4Prm.DigIN39Str(20) = CByte(MBRdRegBuf(j + 33) And &HFF)
            CnfgInStr4Prm.DigIN40Str(0) = CByte(MBRdRegBuf(j + 33) >> 8 And &HFF)
            CnfgInStr4Prm.DigIN41Str(20) = CByte(MBRdRegBuf(j + 54) And &HFF)
            CnfgInStr4Prm.DigIN42Str(0) = CByte(MBRdRegBuf(j + 54) >> 8 And &HFF)
            CnfgInStr4Prm.DigIN43Str(20) = CByte(MBRdRegBuf(j + 75) And &HFF)
            CnfgInStr4Prm.DigIN44Str(0) = CByte(MBRdRegBuf(j + 75) >> 8 And &HFF)
            CnfgInStr4Prm.DNSIpConfAddress(20) = CByte(MBRdRegBuf(j + 96) And &HFF)
            CnfgInStr4Prm.DNSMmbrshpAddress(0) = CByte(MBRdRegBuf(j + 96) >> 8 And &HFF)
            CnfgInStr4Prm.DNSDomainName(20) = CByte(MBRdRegBuf(j + 117) And &HFF)
            CnfgInStr4Prm.DNSUsrNmPassWord(0) = CByte(MBRdRegBuf(j + 117) >> 8 And &HFF)
            InitSetCnfgInStr4Prm = 1
        Catch ex As Exception
            If False Then MsgBox("InitSetCnfgInStr4Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ' An exception, for example from an array shorter than 21 elements, returns 0. In that
            ' case the fields may be only partly updated.
            InitSetCnfgInStr4Prm = 0
        End Try

    End Function

    '***********************************************************************************************
    ' SET DigitalInput Parameters to RegBuf From strInParam4 ' Digital MCU Input Part 4 
    '***********************************************************************************************
    Private Function InitGetCnfgInStr4Prm() As Byte ' Digital MCU Input Part 4 
        ' Mirrors InitGetCnfgInStr3Prm for part 4. It packs CnfgInStr4Prm into register base 1792
        ' of MBWrRegBuf and records the byte sum in ChckSumBuf(15).
        Try
            Dim i As Integer
            Dim j As Integer
            Dim UShortTmp As UShort

            InitGetCnfgInStr4Prm = 0
            j = 28 * 64
            MBWrRegBuf(j + 0) = CnfgInStr4Prm.BlockInitMark
            ' Register j + 1 is zeroed here as well, so the checksum is kept only in ChckSumBuf.
            MBWrRegBuf(j + 1) = 0
            If CnfgInStr4Prm.BlockInitMark <> &HAAAA Then
                Exit Function
            End If

            For i = 0 To 9 'for the first 40 Discrete changes 
                MBWrRegBuf(j + 2 + i) = CUShort(CnfgInStr4Prm.DigIN37Str(2 * i) And &HFF)
                MBWrRegBuf(j + 2 + i) += CUShort(CUShort(CnfgInStr4Prm.DigIN37Str(2 * i + 1)) << 8 And &HFF00)
                MBWrRegBuf(j + 13 + i) = CUShort(CnfgInStr4Prm.DigIN38Str(2 * i + 1) And &HFF)
                MBWrRegBuf(j + 13 + i) += CUShort(CUShort(CnfgInStr4Prm.DigIN38Str(2 * i + 2)) << 8 And &HFF00)
                MBWrRegBuf(j + 23 + i) = CUShort(CnfgInStr4Prm.DigIN39Str(2 * i) And &HFF)
                MBWrRegBuf(j + 23 + i) += CUShort(CUShort(CnfgInStr4Prm.DigIN39Str(2 * i + 1)) << 8 And &HFF00)
                MBWrRegBuf(j + 34 + i) = CUShort(CnfgInStr4Prm.DigIN40Str(2 * i + 1) And &HFF)
                MBWrRegBuf(j + 34 + i) += CUShort(CUShort(CnfgInStr4Prm.DigIN40Str(2 * i + 2)) << 8 And &HFF00)
                MBWrRegBuf(j + 44 + i) = CUShort(CnfgInStr4Prm.DigIN41Str(2 * i) And &HFF)
                MBWrRegBuf(j + 44 + i) += CUShort(CUShort(CnfgInStr4Prm.DigIN41Str(2 * i + 1)) << 8 And &HFF00)
                MBWrRegBuf(j + 55 + i) = CUShort(CnfgInStr4Prm.DigIN42Str(2 * i + 1) And &HFF)
                MBWrRegBuf(j + 55 + i) += CUShort(CUShort(CnfgInStr4Prm.DigIN42Str(2 * i + 2)) << 8 And &HFF00)
                MBWrRegBuf(j + 65 + i) = CUShort(CnfgInStr4Prm.DigIN43Str(2 * i) And &HFF)
                MBWrRegBuf(j + 65 + i) += CUShort(CUShort(CnfgInStr4Prm.DigIN43Str(2 * i + 1)) << 8 And &HFF00)
                MBWrRegBuf(j + 76 + i) = CUShort(CnfgInStr4Prm.DigIN44Str(2 * i + 1) And &HFF)
                MBWrRegBuf(j + 76 + i) += CUShort(CUShort(CnfgInStr4Prm.DigIN44Str(2 * i + 2)) << 8 And &HFF00)
                ' The DNS arrays occupy the last two slot pairs, at offsets 86/97 and 107/118,
                ' exactly where InitSetCnfgInStr4Prm reads them.
                MBWrRegBuf(j + 86 + i) = CUShort(CnfgInStr4Prm.DNSIpConfAddress(2 * i) And &HFF)
                MBWrRegBuf(j + 86 + i) += CUShort(CUShort(CnfgInStr4Prm.DNSIpConfAddress(2 * i + 1)) << 8 And &HFF00)
                MBWrRegBuf(j + 97 + i) = CUShort(CnfgInStr4Prm.DNSMmbrshpAddress(2 * i + 1) And &HFF)
                MBWrRegBuf(j + 97 + i) += CUShort(CUShort(CnfgInStr4Prm.DNSMmbrshpAddress(2 * i + 2)) << 8 And &HFF00)
                MBWrRegBuf(j + 107 + i) = CUShort(CnfgInStr4Prm.DNSDomainName(2 * i) And &HFF)
                MBWrRegBuf(j + 107 + i) += CUShort(CUShort(CnfgInStr4Prm.DNSDomainName(2 * i + 1)) << 8 And &HFF00)
                MBWrRegBuf(j + 118 + i) = CUShort(CnfgInStr4Prm.DNSUsrNmPassWord(2 * i + 1) And &HFF)
                MBWrRegBuf(j + 118 + i) += CUShort(CUShort(CnfgInStr4Prm.DNSUsrNmPassWord(2 * i + 2)) << 8 And &HFF00)
            Next i
            ' Fills the shared registers, joining byte 20 of the even field with byte 0 of the odd
            ' field.
            MBWrRegBuf(j + 12) = CUShort(CnfgInStr4Prm.DigIN37Str(20) And &HFF)
            MBWrRegBuf(j + 12) += CUShort(CUShort(CnfgInStr4Prm.DigIN38Str(0)) << 8 And &HFF00)
            MBWrRegBuf(j + 33) = CUShort(CnfgInStr4Prm.DigIN39Str(20) And &HFF)
            MBWrRegBuf(j + 33) += CUShort(CUShort(CnfgInStr4Prm.DigIN40Str(0)) << 8 And &HFF00)
            MBWrRegBuf(j + 54) = CUShort(CnfgInStr4Prm.DigIN41Str(20) And &HFF)
            MBWrRegBuf(j + 54) += CUShort(CUShort(CnfgInStr4Prm.DigIN42Str(0)) << 8 And &HFF00)
            MBWrRegBuf(j + 75) = CUShort(CnfgInStr4Prm.DigIN43Str(20) And &HFF)
            MBWrRegBuf(j + 75) += CUShort(CUShort(CnfgInStr4Prm.DigIN44Str(0)) << 8 And &HFF00)
            MBWrRegBuf(j + 96) = CUShort(CnfgInStr4Prm.DNSIpConfAddress(20) And &HFF)
            MBWrRegBuf(j + 96) += CUShort(CUShort(CnfgInStr4Prm.DNSMmbrshpAddress(0)) << 8 And &HFF00)
            MBWrRegBuf(j + 117) = CUShort(CnfgInStr4Prm.DNSDomainName(20) And &HFF)
            MBWrRegBuf(j + 117) += CUShort(CUShort(CnfgInStr4Prm.DNSUsrNmPassWord(0)) << 8 And &HFF00)

            ' Same 252-byte sum as part 3, with a maximum of 64260, so the UShort cannot overflow.
            UShortTmp = 0
            For i = 2 To 127
                UShortTmp += CUShort(MBWrRegBuf(j + i) And &HFF)
                UShortTmp += CUShort(MBWrRegBuf(j + i) >> 8 And &HFF)
            Next

            ChckSumBuf(15) = UShortTmp
            InitGetCnfgInStr4Prm = 1
        Catch ex As Exception
            If False Then MsgBox("InitGetCnfgInStr4Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ' Any exception returns 0, and some registers may already hold new values.
            InitGetCnfgInStr4Prm = 0
        End Try

    End Function

    Sub SetDigINLbl(ByVal lblslct As Byte)
        ' Refreshes the digital-input labels by calling InitDigitalInputScadaNames. Any exception
        ' it throws is swallowed.
        Try
            InitDigitalInputScadaNames()
        Catch ex As Exception
            If False Then MsgBox("SetDigINLbl : ---> excp: " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    Sub SetDigOUTLbl(ByVal lblslct As Byte)
        ' Refreshes the digital-output labels by calling InitDigitalOutputScadaNames. Exceptions
        ' are swallowed here too.
        Try
            InitDigitalOutputScadaNames()
        Catch ex As Exception
            If False Then MsgBox("SetDigOUTLbl() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    Sub CrtDigINLbl()
        Try

        Catch ex As Exception
            If False Then MsgBox("CrtDigINLbl() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub

    Sub CrtDigOUTLbl()
        Try

        Catch ex As Exception
            If False Then MsgBox("CrtDigOUTLbl() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub

    Private Sub InitCnfgDigIO()
        ' Sets up the configuration pages in this order: standard input, standard output, then the
        ' three Snd pages.
        SetPageStdInConfig()
        SetPageStdOutConfig()
        SetPageSnd1Config()
        SetPageSnd2Config()
        SetPageSnd3Config()

    End Sub

End Class
End Namespace
