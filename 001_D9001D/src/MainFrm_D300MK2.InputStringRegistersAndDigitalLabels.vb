' Copies two 128-register configuration blocks between in-memory structures and the register
' buffers, and refreshes the digital I/O labels and configuration pages of the form.
' InitGetCnfgInStr3Prm and InitGetCnfgInStr4Prm pack the byte strings of CnfgInStr3Prm and
' CnfgInStr4Prm into MBWrRegBuf at &H680 and &H700, and store a byte-sum checksum in ChckSumBuf.
' InitSetCnfgInStr4Prm unpacks the same layout from MBRdRegBuf back into CnfgInStr4Prm. Each block
' begins with an init-mark register and a checksum register, and the string payload is only
' handled when the mark equals &HAAAA. The block functions return 1 on success and 0 on a rejected
' mark or an exception, and show the exception text only when DebugInfoMsg is set.
Imports D9001D.MBVariable
Imports D9001D.IO_Configuration
Imports DK_MultiControls

Namespace D9001D
Partial Public Class MainFrm_D300MK2
    Inherits System.Windows.Forms.Form

    'PROGRAM_Connections_Configuration_variables---START
    Public CnfgInStr4Prm As ConfigStrctr.InStrPrm4Strctr
#Region "Connections_Configuration_3_4"

#Region "Connections_Configuration_Structure"
    ''' <summary>
    ''' Packs twelve 21-byte strings of CnfgInStr3Prm into offsets 0..127 of the block at &amp;H680,
    ''' two bytes per register with the lower index in the low byte. The strings are handled in
    ''' pairs so that each pair fills exactly 21 registers. The first string's bytes 0..19 go into
    ''' 10 registers. One shared register holds its byte 20 (low) and the second string's byte 0
    ''' (high). The second string's bytes 1..20 fill 10 more registers. Six pairs start at offsets
    ''' 2, 23, 44, 65, 86 and 107.
    ''' </summary>
    Private Function InitGetCnfgInStr3Prm() As Byte
        Dim MBRegAddr As Integer
        Dim I As Integer
        Dim MbVarTmp As UInt16
        Try
            ' Zero is the default result, so every early exit below reports failure to the caller.
            InitGetCnfgInStr3Prm = 0
            MBRegAddr = &H680
            ' The mark and a zero checksum slot are written before the mark is tested. A rejected
            ' block therefore still gets its mark at offset 0, while the payload registers keep
            ' whatever they held before.
            MBWrRegBuf(MBRegAddr + 0) = CnfgInStr3Prm.BlockInitMark
            MBWrRegBuf(MBRegAddr + 1) = 0

            ' Any mark other than &HAAAA stops here and returns 0, and no string bytes or checksum
            ' are written.
            If CnfgInStr3Prm.BlockInitMark <> &HAAAA Then Exit Function
            ' Each pass fills one register in every half of each pair. For example, I = 3 puts
            ' DigIN25Str(6) and DigIN25Str(7) into offset 5, and puts DigIN26Str(7) and
            ' DigIN26Str(8) into offset 16.
            For I = 0 To 9
                MBWrRegBuf(MBRegAddr + 2 + I) = (CnfgInStr3Prm.DigIN25Str(2 * I + 0)) And &HFF
                ' CUShort is applied before the shift so the byte is moved within 16 bits, and the
                ' &HFF00 mask keeps only the high byte. Because the low byte and the high byte
                ' never overlap, the addition acts like an OR. For example, bytes &H41 (low) and
                ' &H42 (high) give the register value &H4241.
                MBWrRegBuf(MBRegAddr + 2 + I) = MBWrRegBuf(MBRegAddr + 2 + I) + ((CUShort(CnfgInStr3Prm.DigIN25Str(2 * I + 1)) << 8) And &HFF00US)
                MBWrRegBuf(MBRegAddr + 13 + I) = (CnfgInStr3Prm.DigIN26Str(2 * I + 1)) And &HFF
                MBWrRegBuf(MBRegAddr + 13 + I) = MBWrRegBuf(MBRegAddr + 13 + I) + ((CUShort(CnfgInStr3Prm.DigIN26Str(2 * I + 2)) << 8) And &HFF00US)
                MBWrRegBuf(MBRegAddr + 23 + I) = (CnfgInStr3Prm.DigIN27Str(2 * I + 0)) And &HFF
                MBWrRegBuf(MBRegAddr + 23 + I) = MBWrRegBuf(MBRegAddr + 23 + I) + ((CUShort(CnfgInStr3Prm.DigIN27Str(2 * I + 1)) << 8) And &HFF00US)
                MBWrRegBuf(MBRegAddr + 34 + I) = (CnfgInStr3Prm.DigIN28Str(2 * I + 1)) And &HFF
                MBWrRegBuf(MBRegAddr + 34 + I) = MBWrRegBuf(MBRegAddr + 34 + I) + ((CUShort(CnfgInStr3Prm.DigIN28Str(2 * I + 2)) << 8) And &HFF00US)
                MBWrRegBuf(MBRegAddr + 44 + I) = (CnfgInStr3Prm.DigIN29Str(2 * I + 0)) And &HFF
                MBWrRegBuf(MBRegAddr + 44 + I) = MBWrRegBuf(MBRegAddr + 44 + I) + ((CUShort(CnfgInStr3Prm.DigIN29Str(2 * I + 1)) << 8) And &HFF00US)
                MBWrRegBuf(MBRegAddr + 55 + I) = (CnfgInStr3Prm.DigIN30Str(2 * I + 1)) And &HFF
                MBWrRegBuf(MBRegAddr + 55 + I) = MBWrRegBuf(MBRegAddr + 55 + I) + ((CUShort(CnfgInStr3Prm.DigIN30Str(2 * I + 2)) << 8) And &HFF00US)
                MBWrRegBuf(MBRegAddr + 65 + I) = (CnfgInStr3Prm.DigIN31Str(2 * I + 0)) And &HFF
                MBWrRegBuf(MBRegAddr + 65 + I) = MBWrRegBuf(MBRegAddr + 65 + I) + ((CUShort(CnfgInStr3Prm.DigIN31Str(2 * I + 1)) << 8) And &HFF00US)
                MBWrRegBuf(MBRegAddr + 76 + I) = (CnfgInStr3Prm.DigIN32Str(2 * I + 1)) And &HFF
                MBWrRegBuf(MBRegAddr + 76 + I) = MBWrRegBuf(MBRegAddr + 76 + I) + ((CUShort(CnfgInStr3Prm.DigIN32Str(2 * I + 2)) << 8) And &HFF00US)
                MBWrRegBuf(MBRegAddr + 86 + I) = (CnfgInStr3Prm.DigIN33Str(2 * I + 0)) And &HFF
                MBWrRegBuf(MBRegAddr + 86 + I) = MBWrRegBuf(MBRegAddr + 86 + I) + ((CUShort(CnfgInStr3Prm.DigIN33Str(2 * I + 1)) << 8) And &HFF00US)
                MBWrRegBuf(MBRegAddr + 97 + I) = (CnfgInStr3Prm.DigIN34Str(2 * I + 1)) And &HFF
                MBWrRegBuf(MBRegAddr + 97 + I) = MBWrRegBuf(MBRegAddr + 97 + I) + ((CUShort(CnfgInStr3Prm.DigIN34Str(2 * I + 2)) << 8) And &HFF00US)
                MBWrRegBuf(MBRegAddr + 107 + I) = (CnfgInStr3Prm.DigIN35Str(2 * I + 0)) And &HFF
                MBWrRegBuf(MBRegAddr + 107 + I) = MBWrRegBuf(MBRegAddr + 107 + I) + ((CUShort(CnfgInStr3Prm.DigIN35Str(2 * I + 1)) << 8) And &HFF00US)
                MBWrRegBuf(MBRegAddr + 118 + I) = (CnfgInStr3Prm.DigIN36Str(2 * I + 1)) And &HFF
                MBWrRegBuf(MBRegAddr + 118 + I) = MBWrRegBuf(MBRegAddr + 118 + I) + ((CUShort(CnfgInStr3Prm.DigIN36Str(2 * I + 2)) << 8) And &HFF00US)
            Next
            ' These are the six seam registers at offsets 12, 33, 54, 75, 96 and 117. Each one
            ' joins byte 20 of the first string in a pair with byte 0 of the second, which the
            ' loop above skips.
            MBWrRegBuf(MBRegAddr + 12) = (CnfgInStr3Prm.DigIN25Str(20)) And &HFF
            MBWrRegBuf(MBRegAddr + 12) = MBWrRegBuf(MBRegAddr + 12) + ((CUShort(CnfgInStr3Prm.DigIN26Str(0)) << 8) And &HFF00US)
            MBWrRegBuf(MBRegAddr + 33) = (CnfgInStr3Prm.DigIN27Str(20)) And &HFF
            MBWrRegBuf(MBRegAddr + 33) = MBWrRegBuf(MBRegAddr + 33) + ((CUShort(CnfgInStr3Prm.DigIN28Str(0)) << 8) And &HFF00US)
            MBWrRegBuf(MBRegAddr + 54) = (CnfgInStr3Prm.DigIN29Str(20)) And &HFF
            MBWrRegBuf(MBRegAddr + 54) = MBWrRegBuf(MBRegAddr + 54) + ((CUShort(CnfgInStr3Prm.DigIN30Str(0)) << 8) And &HFF00US)
            MBWrRegBuf(MBRegAddr + 75) = (CnfgInStr3Prm.DigIN31Str(20)) And &HFF
            MBWrRegBuf(MBRegAddr + 75) = MBWrRegBuf(MBRegAddr + 75) + ((CUShort(CnfgInStr3Prm.DigIN32Str(0)) << 8) And &HFF00US)
            MBWrRegBuf(MBRegAddr + 96) = (CnfgInStr3Prm.DigIN33Str(20)) And &HFF
            MBWrRegBuf(MBRegAddr + 96) = MBWrRegBuf(MBRegAddr + 96) + ((CUShort(CnfgInStr3Prm.DigIN34Str(0)) << 8) And &HFF00US)
            MBWrRegBuf(MBRegAddr + 117) = (CnfgInStr3Prm.DigIN35Str(20)) And &HFF
            MBWrRegBuf(MBRegAddr + 117) = MBWrRegBuf(MBRegAddr + 117) + ((CUShort(CnfgInStr3Prm.DigIN36Str(0)) << 8) And &HFF00US)

            ' The checksum sums both bytes of offsets 2..127, which is 252 payload bytes, while
            ' the mark and checksum registers are left out. The largest possible sum is 252 × 255
            ' = 64260, so the UInt16 total cannot overflow.
            MbVarTmp = 0
            For I = 2 To 127
                MbVarTmp = MbVarTmp + ((MBWrRegBuf(MBRegAddr + I)) And &HFF)
                MbVarTmp = MbVarTmp + ((MBWrRegBuf(MBRegAddr + I) >> 8) And &HFF)
            Next
            ' The sum goes into slot 14 of ChckSumBuf, and register offset 1 of the block stays 0
            ' as written above.
            ChckSumBuf(14) = MbVarTmp

            ' The function returns 1 only after every payload register and the checksum have been
            ' written.
            InitGetCnfgInStr3Prm = 1
        Catch ex As Exception
            ' Any exception lands here and the function returns 0. An example is an out-of-range
            ' index when a string array has fewer than 21 elements. The registers written before
            ' the failure keep their new values.
            If DebugInfoMsg Then MsgBox("InitGetCnfgInStr3Prm() : ---> " & ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, MsgBxPrgTitleStr)
            InitGetCnfgInStr3Prm = 0
        End Try
    End Function
    ''' <summary>
    ''' Performs the inverse of the packing layout for the block at &amp;H700 of MBRdRegBuf. It
    ''' fills DigIN37Str..DigIN44Str and then the four DNS fields of CnfgInStr4Prm, 21 bytes each,
    ''' using the same pairing and seam registers as the Get functions.
    ''' </summary>
    Private Function InitSetCnfgInStr4Prm() As Byte
        Dim MBRegAddr As Integer
        Dim I As Integer
        Try
            InitSetCnfgInStr4Prm = 0
            MBRegAddr = &H700
            ' The mark and checksum are copied before the mark test. A mismatch therefore updates
            ' these two fields but leaves every string field with its previous contents. This
            ' method does not compare BlockChckSum against the payload.
            CnfgInStr4Prm.BlockInitMark = MBRdRegBuf(MBRegAddr + 0)
            CnfgInStr4Prm.BlockChckSum = MBRdRegBuf(MBRegAddr + 1)

            If CnfgInStr4Prm.BlockInitMark <> &HAAAA Then Exit Function
            For I = 0 To 9
                ' The low byte goes to the even position and the high byte to the next position.
                ' For example, a register holding &H4241 gives DigIN37Str(2*I) = &H41 and
                ' DigIN37Str(2*I+1) = &H42.
                CnfgInStr4Prm.DigIN37Str(2 * I + 0) = (MBRdRegBuf(MBRegAddr + 2 + I) And &HFFUS)
                CnfgInStr4Prm.DigIN37Str(2 * I + 1) = ((MBRdRegBuf(MBRegAddr + 2 + I) >> 8) And &HFFUS)
                CnfgInStr4Prm.DigIN38Str(2 * I + 1) = (MBRdRegBuf(MBRegAddr + 13 + I) And &HFFUS)
                CnfgInStr4Prm.DigIN38Str(2 * I + 2) = ((MBRdRegBuf(MBRegAddr + 13 + I) >> 8) And &HFFUS)
                CnfgInStr4Prm.DigIN39Str(2 * I + 0) = (MBRdRegBuf(MBRegAddr + 23 + I) And &HFFUS)
                CnfgInStr4Prm.DigIN39Str(2 * I + 1) = ((MBRdRegBuf(MBRegAddr + 23 + I) >> 8) And &HFFUS)
                CnfgInStr4Prm.DigIN40Str(2 * I + 1) = (MBRdRegBuf(MBRegAddr + 34 + I) And &HFFUS)
                CnfgInStr4Prm.DigIN40Str(2 * I + 2) = ((MBRdRegBuf(MBRegAddr + 34 + I) >> 8) And &HFFUS)
                CnfgInStr4Prm.DigIN41Str(2 * I + 0) = (MBRdRegBuf(MBRegAddr + 44 + I) And &HFFUS)
                CnfgInStr4Prm.DigIN41Str(2 * I + 1) = ((MBRdRegBuf(MBRegAddr + 44 + I) >> 8) And &HFFUS)
                CnfgInStr4Prm.DigIN42Str(2 * I + 1) = (MBRdRegBuf(MBRegAddr + 55 + I) And &HFFUS)
                CnfgInStr4Prm.DigIN42Str(2 * I + 2) = ((MBRdRegBuf(MBRegAddr + 55 + I) >> 8) And &HFFUS)
                CnfgInStr4Prm.DigIN43Str(2 * I + 0) = (MBRdRegBuf(MBRegAddr + 65 + I) And &HFFUS)
                CnfgInStr4Prm.DigIN43Str(2 * I + 1) = ((MBRdRegBuf(MBRegAddr + 65 + I) >> 8) And &HFFUS)
                CnfgInStr4Prm.DigIN44Str(2 * I + 1) = (MBRdRegBuf(MBRegAddr + 76 + I) And &HFFUS)
                CnfgInStr4Prm.DigIN44Str(2 * I + 2) = ((MBRdRegBuf(MBRegAddr + 76 + I) >> 8) And &HFFUS)
                ' The DNS fields occupy the last two pairs, offsets 86..127, and are split byte
                ' for byte exactly like the text strings above them.
                CnfgInStr4Prm.DNSIpConfAddress(2 * I + 0) = (MBRdRegBuf(MBRegAddr + 86 + I) And &HFFUS)
                CnfgInStr4Prm.DNSIpConfAddress(2 * I + 1) = ((MBRdRegBuf(MBRegAddr + 86 + I) >> 8) And &HFFUS)
                CnfgInStr4Prm.DNSMmbrshpAddress(2 * I + 1) = (MBRdRegBuf(MBRegAddr + 97 + I) And &HFFUS)
                CnfgInStr4Prm.DNSMmbrshpAddress(2 * I + 2) = ((MBRdRegBuf(MBRegAddr + 97 + I) >> 8) And &HFFUS)
                CnfgInStr4Prm.DNSDomainName(2 * I + 0) = (MBRdRegBuf(MBRegAddr + 107 + I) And &HFFUS)
                CnfgInStr4Prm.DNSDomainName(2 * I + 1) = ((MBRdRegBuf(MBRegAddr + 107 + I) >> 8) And &HFFUS)
                CnfgInStr4Prm.DNSUsrNmPassWord(2 * I + 1) = (MBRdRegBuf(MBRegAddr + 118 + I) And &HFFUS)
                CnfgInStr4Prm.DNSUsrNmPassWord(2 * I + 2) = ((MBRdRegBuf(MBRegAddr + 118 + I) >> 8) And &HFFUS)
            Next
            ' The seam registers are split back apart: the low byte becomes element 20 of the
            ' first string in a pair, and the high byte becomes element 0 of the second string.
            CnfgInStr4Prm.DigIN37Str(20) = (MBRdRegBuf(MBRegAddr + 12) And &HFFUS)
            CnfgInStr4Prm.DigIN38Str(0) = ((MBRdRegBuf(MBRegAddr + 12) >> 8) And &HFFUS)
            CnfgInStr4Prm.DigIN39Str(20) = (MBRdRegBuf(MBRegAddr + 33) And &HFFUS)
            CnfgInStr4Prm.DigIN40Str(0) = ((MBRdRegBuf(MBRegAddr + 33) >> 8) And &HFFUS)
            CnfgInStr4Prm.DigIN41Str(20) = (MBRdRegBuf(MBRegAddr + 54) And &HFFUS)
            CnfgInStr4Prm.DigIN42Str(0) = ((MBRdRegBuf(MBRegAddr + 54) >> 8) And &HFFUS)
            CnfgInStr4Prm.DigIN43Str(20) = (MBRdRegBuf(MBRegAddr + 75) And &HFFUS)
            CnfgInStr4Prm.DigIN44Str(0) = ((MBRdRegBuf(MBRegAddr + 75) >> 8) And &HFFUS)
            CnfgInStr4Prm.DNSIpConfAddress(20) = (MBRdRegBuf(MBRegAddr + 96) And &HFFUS)
            CnfgInStr4Prm.DNSMmbrshpAddress(0) = ((MBRdRegBuf(MBRegAddr + 96) >> 8) And &HFFUS)
            CnfgInStr4Prm.DNSDomainName(20) = (MBRdRegBuf(MBRegAddr + 117) And &HFFUS)
            CnfgInStr4Prm.DNSUsrNmPassWord(0) = ((MBRdRegBuf(MBRegAddr + 117) >> 8) And &HFFUS)

            ' The function returns 1 only when the mark matched and all 126 payload registers were
            ' unpacked.
            InitSetCnfgInStr4Prm = 1
        Catch ex As Exception
            If DebugInfoMsg Then MsgBox("InitSetCnfgInStr4Prm() : ---> " & ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, MsgBxPrgTitleStr)
            InitSetCnfgInStr4Prm = 0
        End Try
    End Function
    ''' <summary>
    ''' Packs CnfgInStr4Prm into MBWrRegBuf at &amp;H700, mirroring InitSetCnfgInStr4Prm so that a
    ''' pack followed by an unpack restores all 21 bytes of every field. It uses the same mark
    ''' handling, pairing, seam registers and checksum rules as InitGetCnfgInStr3Prm.
    ''' </summary>
    Private Function InitGetCnfgInStr4Prm() As Byte
        Dim MBRegAddr As Integer
        Dim I As Integer
        Dim MbVarTmp As UInt16
        Try
            InitGetCnfgInStr4Prm = 0
            MBRegAddr = &H700
            ' As in the block-3 packer, the mark and a zero checksum slot are stored even when the
            ' mark later proves invalid.
            MBWrRegBuf(MBRegAddr + 0) = CnfgInStr4Prm.BlockInitMark
            MBWrRegBuf(MBRegAddr + 1) = 0

            If CnfgInStr4Prm.BlockInitMark <> &HAAAA Then Exit Function
            For I = 0 To 9
                MBWrRegBuf(MBRegAddr + 2 + I) = (CnfgInStr4Prm.DigIN37Str(2 * I + 0)) And &HFF
                MBWrRegBuf(MBRegAddr + 2 + I) = MBWrRegBuf(MBRegAddr + 2 + I) + ((CUShort(CnfgInStr4Prm.DigIN37Str(2 * I + 1)) << 8) And &HFF00US)
                MBWrRegBuf(MBRegAddr + 13 + I) = (CnfgInStr4Prm.DigIN38Str(2 * I + 1)) And &HFF
                MBWrRegBuf(MBRegAddr + 13 + I) = MBWrRegBuf(MBRegAddr + 13 + I) + ((CUShort(CnfgInStr4Prm.DigIN38Str(2 * I + 2)) << 8) And &HFF00US)
                MBWrRegBuf(MBRegAddr + 23 + I) = (CnfgInStr4Prm.DigIN39Str(2 * I + 0)) And &HFF
                MBWrRegBuf(MBRegAddr + 23 + I) = MBWrRegBuf(MBRegAddr + 23 + I) + ((CUShort(CnfgInStr4Prm.DigIN39Str(2 * I + 1)) << 8) And &HFF00US)
                MBWrRegBuf(MBRegAddr + 34 + I) = (CnfgInStr4Prm.DigIN40Str(2 * I + 1)) And &HFF
                MBWrRegBuf(MBRegAddr + 34 + I) = MBWrRegBuf(MBRegAddr + 34 + I) + ((CUShort(CnfgInStr4Prm.DigIN40Str(2 * I + 2)) << 8) And &HFF00US)
                MBWrRegBuf(MBRegAddr + 44 + I) = (CnfgInStr4Prm.DigIN41Str(2 * I + 0)) And &HFF
                MBWrRegBuf(MBRegAddr + 44 + I) = MBWrRegBuf(MBRegAddr + 44 + I) + ((CUShort(CnfgInStr4Prm.DigIN41Str(2 * I + 1)) << 8) And &HFF00US)
                MBWrRegBuf(MBRegAddr + 55 + I) = (CnfgInStr4Prm.DigIN42Str(2 * I + 1)) And &HFF
                MBWrRegBuf(MBRegAddr + 55 + I) = MBWrRegBuf(MBRegAddr + 55 + I) + ((CUShort(CnfgInStr4Prm.DigIN42Str(2 * I + 2)) << 8) And &HFF00US)
                MBWrRegBuf(MBRegAddr + 65 + I) = (CnfgInStr4Prm.DigIN43Str(2 * I + 0)) And &HFF
                MBWrRegBuf(MBRegAddr + 65 + I) = MBWrRegBuf(MBRegAddr + 65 + I) + ((CUShort(CnfgInStr4Prm.DigIN43Str(2 * I + 1)) << 8) And &HFF00US)
                MBWrRegBuf(MBRegAddr + 76 + I) = (CnfgInStr4Prm.DigIN44Str(2 * I + 1)) And &HFF
                MBWrRegBuf(MBRegAddr + 76 + I) = MBWrRegBuf(MBRegAddr + 76 + I) + ((CUShort(CnfgInStr4Prm.DigIN44Str(2 * I + 2)) << 8) And &HFF00US)
                ' The DNS fields are packed with the same even/odd split, so their register layout
                ' cannot be told apart from that of the digital-input strings.
                MBWrRegBuf(MBRegAddr + 86 + I) = (CnfgInStr4Prm.DNSIpConfAddress(2 * I + 0)) And &HFF
                MBWrRegBuf(MBRegAddr + 86 + I) = MBWrRegBuf(MBRegAddr + 86 + I) + ((CUShort(CnfgInStr4Prm.DNSIpConfAddress(2 * I + 1)) << 8) And &HFF00US)
                MBWrRegBuf(MBRegAddr + 97 + I) = (CnfgInStr4Prm.DNSMmbrshpAddress(2 * I + 1)) And &HFF
                MBWrRegBuf(MBRegAddr + 97 + I) = MBWrRegBuf(MBRegAddr + 97 + I) + ((CUShort(CnfgInStr4Prm.DNSMmbrshpAddress(2 * I + 2)) << 8) And &HFF00US)
                MBWrRegBuf(MBRegAddr + 107 + I) = (CnfgInStr4Prm.DNSDomainName(2 * I + 0)) And &HFF
                MBWrRegBuf(MBRegAddr + 107 + I) = MBWrRegBuf(MBRegAddr + 107 + I) + ((CUShort(CnfgInStr4Prm.DNSDomainName(2 * I + 1)) << 8) And &HFF00US)
                MBWrRegBuf(MBRegAddr + 118 + I) = (CnfgInStr4Prm.DNSUsrNmPassWord(2 * I + 1)) And &HFF
                MBWrRegBuf(MBRegAddr + 118 + I) = MBWrRegBuf(MBRegAddr + 118 + I) + ((CUShort(CnfgInStr4Prm.DNSUsrNmPassWord(2 * I + 2)) << 8) And &HFF00US)
            Next
            ' The seam registers must be written for the block to be complete, because the loop
            ' covers only 20 of the 21 bytes of each string.
            MBWrRegBuf(MBRegAddr + 12) = (CnfgInStr4Prm.DigIN37Str(20)) And &HFF
            MBWrRegBuf(MBRegAddr + 12) = MBWrRegBuf(MBRegAddr + 12) + ((CUShort(CnfgInStr4Prm.DigIN38Str(0)) << 8) And &HFF00US)
            MBWrRegBuf(MBRegAddr + 33) = (CnfgInStr4Prm.DigIN39Str(20)) And &HFF
            MBWrRegBuf(MBRegAddr + 33) = MBWrRegBuf(MBRegAddr + 33) + ((CUShort(CnfgInStr4Prm.DigIN40Str(0)) << 8) And &HFF00US)
            MBWrRegBuf(MBRegAddr + 54) = (CnfgInStr4Prm.DigIN41Str(20)) And &HFF
            MBWrRegBuf(MBRegAddr + 54) = MBWrRegBuf(MBRegAddr + 54) + ((CUShort(CnfgInStr4Prm.DigIN42Str(0)) << 8) And &HFF00US)
            MBWrRegBuf(MBRegAddr + 75) = (CnfgInStr4Prm.DigIN43Str(20)) And &HFF
            MBWrRegBuf(MBRegAddr + 75) = MBWrRegBuf(MBRegAddr + 75) + ((CUShort(CnfgInStr4Prm.DigIN44Str(0)) << 8) And &HFF00US)
            MBWrRegBuf(MBRegAddr + 96) = (CnfgInStr4Prm.DNSIpConfAddress(20)) And &HFF
            MBWrRegBuf(MBRegAddr + 96) = MBWrRegBuf(MBRegAddr + 96) + ((CUShort(CnfgInStr4Prm.DNSMmbrshpAddress(0)) << 8) And &HFF00US)
            MBWrRegBuf(MBRegAddr + 117) = (CnfgInStr4Prm.DNSDomainName(20)) And &HFF
            MBWrRegBuf(MBRegAddr + 117) = MBWrRegBuf(MBRegAddr + 117) + ((CUShort(CnfgInStr4Prm.DNSUsrNmPassWord(0)) << 8) And &HFF00US)

            ' This is the same byte sum over offsets 2..127 used for block 3, bounded by 64260, so
            ' it stays within UInt16.
            MbVarTmp = 0
            For I = 2 To 127
                MbVarTmp = MbVarTmp + ((MBWrRegBuf(MBRegAddr + I)) And &HFF)
                MbVarTmp = MbVarTmp + ((MBWrRegBuf(MBRegAddr + I) >> 8) And &HFF)
            Next
            ' Block 4 keeps its checksum in slot 15, next to block 3's slot 14.
            ChckSumBuf(15) = MbVarTmp

            InitGetCnfgInStr4Prm = 1
        Catch ex As Exception
            If DebugInfoMsg Then MsgBox("InitGetCnfgInStr4Prm() : ---> " & ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, MsgBxPrgTitleStr)
            InitGetCnfgInStr4Prm = 0
        End Try
    End Function
#End Region

#End Region
    ''' <summary>
    ''' Rebuilds the digital input names through InitDigitalInputScadaNames. Any exception stops
    ''' there and is only shown when DebugInfoMsg is set, so callers never see a failure.
    ''' </summary>
    Public Sub SetDigINLbl(ByVal lblslct As Byte)
        Try
            InitDigitalInputScadaNames()
        Catch ex As Exception
            If DebugInfoMsg Then MsgBox("SetDigINLbl : ---> excp: " & ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the digital output names through InitDigitalOutputScadaNames. Exceptions are
    ''' handled the same way as for inputs: swallowed, and shown only when DebugInfoMsg is set.
    ''' </summary>
    Public Sub SetDigOUTLbl(ByVal lblslct As Byte)
        Try
            InitDigitalOutputScadaNames()

        Catch ex As Exception
            If DebugInfoMsg Then MsgBox("SetDigOUTLbl() : ---> " & ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBxPrgTitleStr)
        End Try
    End Sub

    Public Sub CrtDigINLbl()
        Try

        Catch ex As Exception
            If DebugInfoMsg Then MsgBox("CrtDigINLbl() : ---> " & ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBxPrgTitleStr)
        End Try
    End Sub
    Public Sub CrtDigOUTLbl()
        Try

        Catch ex As Exception
            If DebugInfoMsg Then MsgBox("CrtDigOUTLbl() : ---> " & ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBxPrgTitleStr)
        End Try
    End Sub

    'INorder to make code easier to read
    Private Sub InitCnfgDigIO()
        '---------------------------------------------------------------------------------------------------------------------------
        SetPageStdInConfig()
        ' The standard and extended input pages are configured first, then the standard and
        ' extended output pages.
        SetPageExtInConfig()
        SetPageStdOutConfig()
        SetPageExtOutConfig()
        '---------------------------------------------------------------------------------------------------------------------------
        SetPageSnd1Config()
        ' The three Snd configuration pages are set up last, after all the digital I/O pages.
        SetPageSnd2Config()
        SetPageSnd3Config()
        '---------------------------------------------------------------------------------------------------------------------------

    End Sub
    'PROGRAM_DigitalIO_Labels---STOP
End Class

End Namespace
