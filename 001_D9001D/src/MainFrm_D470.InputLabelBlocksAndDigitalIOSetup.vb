' Packs and unpacks the third and fourth input-text configuration blocks to and from register
' buffers, and applies device-specific digital I/O settings. InitGetCnfgInStr3Prm and
' InitGetCnfgInStr4Prm pack byte arrays two bytes per register into MBWrRegBuf at &H680 and &H700,
' then store a byte-sum checksum in ChckSumBuf. InitSetCnfgInStr4Prm reads the &H700 block back
' from MBRdRegBuf with the same register layout, so any layout change must be made in both
' directions. Each block method works only when the block's init mark is &HAAAA, returning 1 on
' success and 0 otherwise. IOScdSetForDevice sets DigINNo, SndINNo and DigIN_Count_By_Device from
' DeviceType.
Namespace D9001D
Partial Public Class MainFrm_D470
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set by IOScdSetForDevice: 8 for DeviceType 1, 4 for DeviceType 2, and left unchanged for any
    ''' other type.
    ''' </summary>
    Public SndINNo As Byte

    ''' <summary>
    ''' Filled from MBRdRegBuf by InitSetCnfgInStr4Prm and read back out by InitGetCnfgInStr4Prm, so
    ''' it holds whatever was last loaded or edited between those two calls.
    ''' </summary>
    Public CnfgInStr4Prm As ConfigStrctr.InStrPrm4Strctr


    ''' <summary>
    ''' Set by IOScdSetForDevice to 44 for DeviceType 1 or 40 for DeviceType 2; any other type
    ''' leaves its previous value.
    ''' </summary>
    Public DigIN_Count_By_Device As Short

    ''' <summary>
    ''' Writes CnfgInStr3Prm into the 128-register block at &amp;H680. Registers 2 to 127 hold
    ''' twelve arrays in pairs, each pair taking 21 registers (42 bytes). For example, DigIN25 and
    ''' DigIN26 use registers 2 to 22: DigIN25 bytes 0–19 go to 2–11, register 12 holds DigIN25(20)
    ''' and DigIN26(0), and DigIN26 bytes 1–20 go to 13–22. Within each register the lower array
    ''' index is the low byte.
    ''' </summary>
    Private Function InitGetCnfgInStr3Prm() As Byte
        Try
            Dim stat As Byte = 0

            Dim blckstrtadd As Integer
            Dim ChcksumTmp As UShort

            ' The mark goes to +0 and +1 is cleared before the mark is checked, so an unmarked
            ' block still ends up with its mark and a zero in those two registers.
            blckstrtadd = &H680
            MBVariable.MBWrRegBuf(blckstrtadd + 0) = CnfgInStr3Prm.BlockInitMark
            MBVariable.MBWrRegBuf(blckstrtadd + 1) = 0
            If CnfgInStr3Prm.BlockInitMark <> &HAAAA Then
                Return stat
            End If
            Dim Ii As Integer

            ' Each pass fills one register in each of the twelve 10-register runs. The
            ' even-numbered arrays in each pair start at their byte 0, and the odd-numbered ones
            ' start at byte 1 because their byte 0 sits in the shared register.
            For Ii = 0 To 9
                ' Worked example: with Ii = 3, DigIN25(6) becomes the low byte and DigIN25(7) the
                ' high byte of register &H680 + 5.
                MBVariable.MBWrRegBuf(blckstrtadd + 2 + Ii) = CnfgInStr3Prm.DigIN25Str(2 * Ii) And &HFFUS
                MBVariable.MBWrRegBuf(blckstrtadd + 2 + Ii) += (CUShort(CnfgInStr3Prm.DigIN25Str((2 * Ii) + 1)) << 8) And &HFF00US
                MBVariable.MBWrRegBuf(blckstrtadd + 13 + Ii) = CnfgInStr3Prm.DigIN26Str((2 * Ii) + 1) And &HFFUS
                MBVariable.MBWrRegBuf(blckstrtadd + 13 + Ii) += (CUShort(CnfgInStr3Prm.DigIN26Str((2 * Ii) + 2)) << 8) And &HFF00US
                MBVariable.MBWrRegBuf(blckstrtadd + 23 + Ii) = CnfgInStr3Prm.DigIN27Str(2 * Ii) And &HFFUS
                MBVariable.MBWrRegBuf(blckstrtadd + 23 + Ii) += (CUShort(CnfgInStr3Prm.DigIN27Str((2 * Ii) + 1)) << 8) And &HFF00US
                MBVariable.MBWrRegBuf(blckstrtadd + 34 + Ii) = CnfgInStr3Prm.DigIN28Str((2 * Ii) + 1) And &HFFUS
                MBVariable.MBWrRegBuf(blckstrtadd + 34 + Ii) += (CUShort(CnfgInStr3Prm.DigIN28Str((2 * Ii) + 2)) << 8) And &HFF00US
                MBVariable.MBWrRegBuf(blckstrtadd + 44 + Ii) = CnfgInStr3Prm.DigIN29Str(2 * Ii) And &HFFUS
                MBVariable.MBWrRegBuf(blckstrtadd + 44 + Ii) += (CUShort(CnfgInStr3Prm.DigIN29Str((2 * Ii) + 1)) << 8) And &HFF00US
                MBVariable.MBWrRegBuf(blckstrtadd + 55 + Ii) = CnfgInStr3Prm.DigIN30Str((2 * Ii) + 1) And &HFFUS
                MBVariable.MBWrRegBuf(blckstrtadd + 55 + Ii) += (CUShort(CnfgInStr3Prm.DigIN30Str((2 * Ii) + 2)) << 8) And &HFF00US
                MBVariable.MBWrRegBuf(blckstrtadd + 65 + Ii) = CnfgInStr3Prm.DigIN31Str(2 * Ii) And &HFFUS
                MBVariable.MBWrRegBuf(blckstrtadd + 65 + Ii) += (CUShort(CnfgInStr3Prm.DigIN31Str((2 * Ii) + 1)) << 8) And &HFF00US
                MBVariable.MBWrRegBuf(blckstrtadd + 76 + Ii) = CnfgInStr3Prm.DigIN32Str((2 * Ii) + 1) And &HFFUS
                MBVariable.MBWrRegBuf(blckstrtadd + 76 + Ii) += (CUShort(CnfgInStr3Prm.DigIN32Str((2 * Ii) + 2)) << 8) And &HFF00US
                MBVariable.MBWrRegBuf(blckstrtadd + 86 + Ii) = CnfgInStr3Prm.DigIN33Str(2 * Ii) And &HFFUS
                MBVariable.MBWrRegBuf(blckstrtadd + 86 + Ii) += (CUShort(CnfgInStr3Prm.DigIN33Str((2 * Ii) + 1)) << 8) And &HFF00US
                MBVariable.MBWrRegBuf(blckstrtadd + 97 + Ii) = CnfgInStr3Prm.DigIN34Str((2 * Ii) + 1) And &HFFUS
                MBVariable.MBWrRegBuf(blckstrtadd + 97 + Ii) += (CUShort(CnfgInStr3Prm.DigIN34Str((2 * Ii) + 2)) << 8) And &HFF00US
                MBVariable.MBWrRegBuf(blckstrtadd + 107 + Ii) = CnfgInStr3Prm.DigIN35Str(2 * Ii) And &HFFUS
                MBVariable.MBWrRegBuf(blckstrtadd + 107 + Ii) += (CUShort(CnfgInStr3Prm.DigIN35Str((2 * Ii) + 1)) << 8) And &HFF00US
                MBVariable.MBWrRegBuf(blckstrtadd + 118 + Ii) = CnfgInStr3Prm.DigIN36Str((2 * Ii) + 1) And &HFFUS
                MBVariable.MBWrRegBuf(blckstrtadd + 118 + Ii) += (CUShort(CnfgInStr3Prm.DigIN36Str((2 * Ii) + 2)) << 8) And &HFF00US
            Next Ii
            ' These six registers are the seams between the arrays of each pair. Each one holds
            ' the last byte (index 20) of one array in its low byte and the first byte (index 0)
            ' of the next array in its high byte.
            MBVariable.MBWrRegBuf(blckstrtadd + 12) = CnfgInStr3Prm.DigIN25Str(20) And &HFFUS
            MBVariable.MBWrRegBuf(blckstrtadd + 12) += (CUShort(CnfgInStr3Prm.DigIN26Str(0)) << 8) And &HFF00US
            MBVariable.MBWrRegBuf(blckstrtadd + 33) = CnfgInStr3Prm.DigIN27Str(20) And &HFFUS
            MBVariable.MBWrRegBuf(blckstrtadd + 33) += (CUShort(CnfgInStr3Prm.DigIN28Str(0)) << 8) And &HFF00US
            MBVariable.MBWrRegBuf(blckstrtadd + 54) = CnfgInStr3Prm.DigIN29Str(20) And &HFFUS
            MBVariable.MBWrRegBuf(blckstrtadd + 54) += (CUShort(CnfgInStr3Prm.DigIN30Str(0)) << 8) And &HFF00US
            MBVariable.MBWrRegBuf(blckstrtadd + 75) = CnfgInStr3Prm.DigIN31Str(20) And &HFFUS
            MBVariable.MBWrRegBuf(blckstrtadd + 75) += (CUShort(CnfgInStr3Prm.DigIN32Str(0)) << 8) And &HFF00US
            MBVariable.MBWrRegBuf(blckstrtadd + 96) = CnfgInStr3Prm.DigIN33Str(20) And &HFFUS
            MBVariable.MBWrRegBuf(blckstrtadd + 96) += (CUShort(CnfgInStr3Prm.DigIN34Str(0)) << 8) And &HFF00US
            MBVariable.MBWrRegBuf(blckstrtadd + 117) = CnfgInStr3Prm.DigIN35Str(20) And &HFFUS
            MBVariable.MBWrRegBuf(blckstrtadd + 117) += (CUShort(CnfgInStr3Prm.DigIN36Str(0)) << 8) And &HFF00US

            ' Adds the low and high bytes of registers 2 to 127 separately. The maximum is 126 × 2
            ' × 255 = 64260, which fits in a UShort, so the sum cannot overflow. The mark and
            ' register +1 are not included in the sum.
            ChcksumTmp = 0
            For Ij As Integer = 2 To 127
                ChcksumTmp += (MBVariable.MBWrRegBuf(blckstrtadd + Ij) And &HFFUS) + (MBVariable.MBWrRegBuf(blckstrtadd + Ij) >> 8)
            Next Ij

            ' Slot 14 of ChckSumBuf belongs to this block; InitGetCnfgInStr4Prm uses slot 15.
            ChckSumBuf(14) = ChcksumTmp
            stat = 1
            Return stat

        Catch ex As Exception
            ' The message box sits behind a constant False, so any exception is silently turned
            ' into a 0 return, the same result as an unmarked block.
            If (False) Then
                MsgBox("InitGetCnfgInStr3Prm() : ---> " & ex.Message,
                       MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
            Return 0
        End Try

    End Function
    ''' <summary>
    ''' Reverses the &amp;H700 packing done by InitGetCnfgInStr4Prm. It reads MBRdRegBuf into
    ''' CnfgInStr4Prm using the same register-to-byte layout. The first four array pairs are
    ''' DigIN37–DigIN44, and the last two pairs are the four DNS arrays.
    ''' </summary>
    Private Function InitSetCnfgInStr4Prm() As Byte
        Try
            Dim stat As Byte = 0
            Dim blckstrtadd As Integer
            blckstrtadd = &H700
            ' The mark and checksum are copied into the structure before the mark is checked. On a
            ' mismatch the method returns 0 with only these two fields updated and all arrays left
            ' unchanged.
            CnfgInStr4Prm.BlockInitMark = MBVariable.MBRdRegBuf(blckstrtadd + 0)
            CnfgInStr4Prm.BlockChckSum = MBVariable.MBRdRegBuf(blckstrtadd + 1)
            If CnfgInStr4Prm.BlockInitMark <> &HAAAA Then
                Return stat
            End If
            For ni As Integer = 0 To 9
                ' Masking with &HFF before CByte keeps each value within 0–255, so the conversion
                ' cannot overflow whatever the register's upper bits contain.
                CnfgInStr4Prm.DigIN37Str(2 * ni) = CByte(MBVariable.MBRdRegBuf(blckstrtadd + 2 + ni) And &HFF)
                CnfgInStr4Prm.DigIN37Str((2 * ni) + 1) = CByte((MBVariable.MBRdRegBuf(blckstrtadd + 2 + ni) >> 8) And &HFF)
                CnfgInStr4Prm.DigIN38Str((2 * ni) + 1) = CByte(MBVariable.MBRdRegBuf(blckstrtadd + 13 + ni) And &HFF)
                CnfgInStr4Prm.DigIN38Str((2 * ni) + 2) = CByte((MBVariable.MBRdRegBuf(blckstrtadd + 13 + ni) >> 8) And &HFF)
                CnfgInStr4Prm.DigIN39Str(2 * ni) = CByte(MBVariable.MBRdRegBuf(blckstrtadd + 23 + ni) And &HFF)
                CnfgInStr4Prm.DigIN39Str((2 * ni) + 1) = CByte((MBVariable.MBRdRegBuf(blckstrtadd + 23 + ni) >> 8) And &HFF)
                CnfgInStr4Prm.DigIN40Str((2 * ni) + 1) = CByte(MBVariable.MBRdRegBuf(blckstrtadd + 34 + ni) And &HFF)
                CnfgInStr4Prm.DigIN40Str((2 * ni) + 2) = CByte((MBVariable.MBRdRegBuf(blckstrtadd + 34 + ni) >> 8) And &HFF)
                CnfgInStr4Prm.DigIN41Str(2 * ni) = CByte(MBVariable.MBRdRegBuf(blckstrtadd + 44 + ni) And &HFF)
                CnfgInStr4Prm.DigIN41Str((2 * ni) + 1) = CByte((MBVariable.MBRdRegBuf(blckstrtadd + 44 + ni) >> 8) And &HFF)
                CnfgInStr4Prm.DigIN42Str((2 * ni) + 1) = CByte(MBVariable.MBRdRegBuf(blckstrtadd + 55 + ni) And &HFF)
                CnfgInStr4Prm.DigIN42Str((2 * ni) + 2) = CByte((MBVariable.MBRdRegBuf(blckstrtadd + 55 + ni) >> 8) And &HFF)
                CnfgInStr4Prm.DigIN43Str(2 * ni) = CByte(MBVariable.MBRdRegBuf(blckstrtadd + 65 + ni) And &HFF)
                CnfgInStr4Prm.DigIN43Str((2 * ni) + 1) = CByte((MBVariable.MBRdRegBuf(blckstrtadd + 65 + ni) >> 8) And &HFF)
                CnfgInStr4Prm.DigIN44Str((2 * ni) + 1) = CByte(MBVariable.MBRdRegBuf(blckstrtadd + 76 + ni) And &HFF)
                CnfgInStr4Prm.DigIN44Str((2 * ni) + 2) = CByte((MBVariable.MBRdRegBuf(blckstrtadd + 76 + ni) >> 8) And &HFF)
                ' Registers 86 to 127 carry DNSIpConfAddress, DNSMmbrshpAddress, DNSDomainName and
                ' DNSUsrNmPassWord. They use the same paired 21-register layout as the DigIN
                ' arrays.
                CnfgInStr4Prm.DNSIpConfAddress(2 * ni) = CByte(MBVariable.MBRdRegBuf(blckstrtadd + 86 + ni) And &HFF)
                CnfgInStr4Prm.DNSIpConfAddress((2 * ni) + 1) = CByte((MBVariable.MBRdRegBuf(blckstrtadd + 86 + ni) >> 8) And &HFF)
                CnfgInStr4Prm.DNSMmbrshpAddress((2 * ni) + 1) = CByte(MBVariable.MBRdRegBuf(blckstrtadd + 97 + ni) And &HFF)
                CnfgInStr4Prm.DNSMmbrshpAddress((2 * ni) + 2) = CByte((MBVariable.MBRdRegBuf(blckstrtadd + 97 + ni) >> 8) And &HFF)
                CnfgInStr4Prm.DNSDomainName(2 * ni) = CByte(MBVariable.MBRdRegBuf(blckstrtadd + 107 + ni) And &HFF)
                CnfgInStr4Prm.DNSDomainName((2 * ni) + 1) = CByte((MBVariable.MBRdRegBuf(blckstrtadd + 107 + ni) >> 8) And &HFF)
                CnfgInStr4Prm.DNSUsrNmPassWord((2 * ni) + 1) = CByte(MBVariable.MBRdRegBuf(blckstrtadd + 118 + ni) And &HFF)
                CnfgInStr4Prm.DNSUsrNmPassWord((2 * ni) + 2) = CByte((MBVariable.MBRdRegBuf(blckstrtadd + 118 + ni) >> 8) And &HFF)
            Next ni
            ' Unpacks the six seam registers (12, 33, 54, 75, 96, 117). Each fills index 20 of the
            ' first array of a pair and index 0 of the second.
            CnfgInStr4Prm.DigIN37Str(20) = CByte(MBVariable.MBRdRegBuf(blckstrtadd + 12) And &HFF)
            CnfgInStr4Prm.DigIN38Str(0) = CByte((MBVariable.MBRdRegBuf(blckstrtadd + 12) >> 8) And &HFF)
            CnfgInStr4Prm.DigIN39Str(20) = CByte(MBVariable.MBRdRegBuf(blckstrtadd + 33) And &HFF)
            CnfgInStr4Prm.DigIN40Str(0) = CByte((MBVariable.MBRdRegBuf(blckstrtadd + 33) >> 8) And &HFF)
            CnfgInStr4Prm.DigIN41Str(20) = CByte(MBVariable.MBRdRegBuf(blckstrtadd + 54) And &HFF)
            CnfgInStr4Prm.DigIN42Str(0) = CByte((MBVariable.MBRdRegBuf(blckstrtadd + 54) >> 8) And &HFF)
            CnfgInStr4Prm.DigIN43Str(20) = CByte(MBVariable.MBRdRegBuf(blckstrtadd + 75) And &HFF)
            CnfgInStr4Prm.DigIN44Str(0) = CByte((MBVariable.MBRdRegBuf(blckstrtadd + 75) >> 8) And &HFF)
            CnfgInStr4Prm.DNSIpConfAddress(20) = CByte(MBVariable.MBRdRegBuf(blckstrtadd + 96) And &HFF)
            CnfgInStr4Prm.DNSMmbrshpAddress(0) = CByte((MBVariable.MBRdRegBuf(blckstrtadd + 96) >> 8) And &HFF)
            CnfgInStr4Prm.DNSDomainName(20) = CByte(MBVariable.MBRdRegBuf(blckstrtadd + 117) And &HFF)
            CnfgInStr4Prm.DNSUsrNmPassWord(0) = CByte((MBVariable.MBRdRegBuf(blckstrtadd + 117) >> 8) And &HFF)
            ' Returns 1 without checking BlockChckSum against the unpacked bytes.
            stat = 1
            Return stat
        Catch ex As Exception
            If (False) Then
                MsgBox("InitSetCnfgInStr4Prm() : ---> " & ex.Message,
                       MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Mirror of InitSetCnfgInStr4Prm. It packs CnfgInStr4Prm into MBWrRegBuf at &amp;H700, so a
    ''' structure loaded and then written back reproduces registers 2 to 127 unchanged. The packing
    ''' follows the same steps as InitGetCnfgInStr3Prm.
    ''' </summary>
    Private Function InitGetCnfgInStr4Prm() As Byte
        Try
            Dim stat As Byte = 0

            Dim blckstrtadd As Integer
            Dim ChcksumTmp As UShort

            blckstrtadd = &H700
            ' As in the &H680 block, the mark and a zero checksum register are written before the
            ' mark test, so this happens even when the method then returns 0.
            MBVariable.MBWrRegBuf(blckstrtadd + 0) = CnfgInStr4Prm.BlockInitMark
            MBVariable.MBWrRegBuf(blckstrtadd + 1) = 0
            If CnfgInStr4Prm.BlockInitMark <> &HAAAA Then
                Return stat
            End If
            Dim Ii As Integer
            For Ii = 0 To 9
                MBVariable.MBWrRegBuf(blckstrtadd + 2 + Ii) = CnfgInStr4Prm.DigIN37Str(2 * Ii) And &HFFUS
                MBVariable.MBWrRegBuf(blckstrtadd + 2 + Ii) += (CUShort(CnfgInStr4Prm.DigIN37Str((2 * Ii) + 1)) << 8) And &HFF00US
                MBVariable.MBWrRegBuf(blckstrtadd + 13 + Ii) = CnfgInStr4Prm.DigIN38Str((2 * Ii) + 1) And &HFFUS
                MBVariable.MBWrRegBuf(blckstrtadd + 13 + Ii) += (CUShort(CnfgInStr4Prm.DigIN38Str((2 * Ii) + 2)) << 8) And &HFF00US
                MBVariable.MBWrRegBuf(blckstrtadd + 23 + Ii) = CnfgInStr4Prm.DigIN39Str(2 * Ii) And &HFFUS
                MBVariable.MBWrRegBuf(blckstrtadd + 23 + Ii) += (CUShort(CnfgInStr4Prm.DigIN39Str((2 * Ii) + 1)) << 8) And &HFF00US
                MBVariable.MBWrRegBuf(blckstrtadd + 34 + Ii) = CnfgInStr4Prm.DigIN40Str((2 * Ii) + 1) And &HFFUS
                MBVariable.MBWrRegBuf(blckstrtadd + 34 + Ii) += (CUShort(CnfgInStr4Prm.DigIN40Str((2 * Ii) + 2)) << 8) And &HFF00US
                MBVariable.MBWrRegBuf(blckstrtadd + 44 + Ii) = CnfgInStr4Prm.DigIN41Str(2 * Ii) And &HFFUS
                MBVariable.MBWrRegBuf(blckstrtadd + 44 + Ii) += (CUShort(CnfgInStr4Prm.DigIN41Str((2 * Ii) + 1)) << 8) And &HFF00US
                MBVariable.MBWrRegBuf(blckstrtadd + 55 + Ii) = CnfgInStr4Prm.DigIN42Str((2 * Ii) + 1) And &HFFUS
                MBVariable.MBWrRegBuf(blckstrtadd + 55 + Ii) += (CUShort(CnfgInStr4Prm.DigIN42Str((2 * Ii) + 2)) << 8) And &HFF00US
                MBVariable.MBWrRegBuf(blckstrtadd + 65 + Ii) = CnfgInStr4Prm.DigIN43Str(2 * Ii) And &HFFUS
                MBVariable.MBWrRegBuf(blckstrtadd + 65 + Ii) += (CUShort(CnfgInStr4Prm.DigIN43Str((2 * Ii) + 1)) << 8) And &HFF00US
                MBVariable.MBWrRegBuf(blckstrtadd + 76 + Ii) = CnfgInStr4Prm.DigIN44Str((2 * Ii) + 1) And &HFFUS
                MBVariable.MBWrRegBuf(blckstrtadd + 76 + Ii) += (CUShort(CnfgInStr4Prm.DigIN44Str((2 * Ii) + 2)) << 8) And &HFF00US
                ' The DNS arrays follow the same even/odd pairing as the DigIN arrays. For
                ' example, with Ii = 0, DNSMmbrshpAddress(1) and (2) form register &H700 + 97
                ' because its byte 0 sits in register 96.
                MBVariable.MBWrRegBuf(blckstrtadd + 86 + Ii) = CnfgInStr4Prm.DNSIpConfAddress(2 * Ii) And &HFFUS
                MBVariable.MBWrRegBuf(blckstrtadd + 86 + Ii) += (CUShort(CnfgInStr4Prm.DNSIpConfAddress((2 * Ii) + 1)) << 8) And &HFF00US
                MBVariable.MBWrRegBuf(blckstrtadd + 97 + Ii) = CnfgInStr4Prm.DNSMmbrshpAddress((2 * Ii) + 1) And &HFFUS
                MBVariable.MBWrRegBuf(blckstrtadd + 97 + Ii) += (CUShort(CnfgInStr4Prm.DNSMmbrshpAddress((2 * Ii) + 2)) << 8) And &HFF00US
                MBVariable.MBWrRegBuf(blckstrtadd + 107 + Ii) = CnfgInStr4Prm.DNSDomainName(2 * Ii) And &HFFUS
                MBVariable.MBWrRegBuf(blckstrtadd + 107 + Ii) += (CUShort(CnfgInStr4Prm.DNSDomainName((2 * Ii) + 1)) << 8) And &HFF00US
                MBVariable.MBWrRegBuf(blckstrtadd + 118 + Ii) = CnfgInStr4Prm.DNSUsrNmPassWord((2 * Ii) + 1) And &HFFUS
                MBVariable.MBWrRegBuf(blckstrtadd + 118 + Ii) += (CUShort(CnfgInStr4Prm.DNSUsrNmPassWord((2 * Ii) + 2)) << 8) And &HFF00US
            Next Ii
            MBVariable.MBWrRegBuf(blckstrtadd + 12) = CnfgInStr4Prm.DigIN37Str(20) And &HFFUS
            MBVariable.MBWrRegBuf(blckstrtadd + 12) += (CUShort(CnfgInStr4Prm.DigIN38Str(0)) << 8) And &HFF00US
            MBVariable.MBWrRegBuf(blckstrtadd + 33) = CnfgInStr4Prm.DigIN39Str(20) And &HFFUS
            MBVariable.MBWrRegBuf(blckstrtadd + 33) += (CUShort(CnfgInStr4Prm.DigIN40Str(0)) << 8) And &HFF00US
            MBVariable.MBWrRegBuf(blckstrtadd + 54) = CnfgInStr4Prm.DigIN41Str(20) And &HFFUS
            MBVariable.MBWrRegBuf(blckstrtadd + 54) += (CUShort(CnfgInStr4Prm.DigIN42Str(0)) << 8) And &HFF00US
            MBVariable.MBWrRegBuf(blckstrtadd + 75) = CnfgInStr4Prm.DigIN43Str(20) And &HFFUS
            MBVariable.MBWrRegBuf(blckstrtadd + 75) += (CUShort(CnfgInStr4Prm.DigIN44Str(0)) << 8) And &HFF00US
            MBVariable.MBWrRegBuf(blckstrtadd + 96) = CnfgInStr4Prm.DNSIpConfAddress(20) And &HFFUS
            MBVariable.MBWrRegBuf(blckstrtadd + 96) += (CUShort(CnfgInStr4Prm.DNSMmbrshpAddress(0)) << 8) And &HFF00US
            MBVariable.MBWrRegBuf(blckstrtadd + 117) = CnfgInStr4Prm.DNSDomainName(20) And &HFFUS
            MBVariable.MBWrRegBuf(blckstrtadd + 117) += (CUShort(CnfgInStr4Prm.DNSUsrNmPassWord(0)) << 8) And &HFF00US
            ' The byte sum has the same range as the &H680 block, at most 64260, so it fits a
            ' UShort. It is kept in ChckSumBuf(15), not written into register +1.
            ChcksumTmp = 0
            For Ij As Integer = 2 To 127
                ChcksumTmp += (MBVariable.MBWrRegBuf(blckstrtadd + Ij) And &HFFUS) + (MBVariable.MBWrRegBuf(blckstrtadd + Ij) >> 8)
            Next Ij
            ChckSumBuf(15) = ChcksumTmp
            stat = 1
            Return stat

        Catch ex As Exception
            If (False) Then
                MsgBox("InitGetCnfgInStr4Prm() : ---> " & ex.Message,
                       MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
            Return 0
        End Try


    End Function

    ''' <summary>
    ''' Rebuilds all digital input names through InitDigitalInputScadaNames, whatever lblslct holds.
    ''' Exceptions are swallowed because the message box is disabled.
    ''' </summary>
    Public Sub SetDigINLbl(ByVal lblslct As Byte)
        Try
            InitDigitalInputScadaNames()
        Catch ex As Exception
            If (False) Then
                MsgBox("SetDigINLbl : ---> excp: " & ex.Message,
                        MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds all digital output names through InitDigitalOutputScadaNames, whatever lblslct
    ''' holds.
    ''' </summary>
    Public Sub SetDigOUTLbl(ByVal lblslct As Byte)
        Try
            InitDigitalOutputScadaNames()
        Catch ex As Exception
            If (False) Then
                MsgBox("SetDigOUTLbl() : ---> " & ex.Message,
                        MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    Public Sub CrtDigINLbl()
        Try
        Catch ex As Exception

            If (False) Then
                MsgBox("CrtDigINLbl() : ---> " & ex.Message,
                        MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)

            End If

        End Try
    End Sub
    Public Sub CrtDigOUTLbl()
        Try

        Catch ex As Exception

            If (False) Then
                MsgBox("CrtDigOUTLbl() : ---> " & ex.Message,
                        MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)

            End If

        End Try

    End Sub
    ''' <summary>
    ''' Sets the input counts for DeviceType 1 or 2. Any other value matches no Case and leaves
    ''' DigINNo, SndINNo, DigIN_Count_By_Device and the labels as they were.
    ''' </summary>
    Private Sub IOScdSetForDevice()
        Try

            Select Case DeviceType

                Case 1

                    DigINNo = 12
                    SndINNo = 8
                    DigIN_Count_By_Device = 38 + 6

                ' DeviceType 2 gets 8 digital inputs, 4 of the SndIN kind and a total of 40. It
                ' also shows CalcShdLbl(73) through CalcShdLbl(76). The code never hides those
                ' labels again if the type later changes back to 1.
                Case 2

                    DigINNo = 8
                    SndINNo = 4
                    DigIN_Count_By_Device = 34 + 6
                    For Ip As Integer = 0 To 3
                        CalcShdLbl(73 + Ip).Visible = True
                    Next Ip

            End Select
        Catch ex As Exception
            If (False) Then
                MsgBox(" IOScdSetForDevice()  : ---> " & ex.Message,
                        MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If

        End Try

    End Sub
    Private Sub DigINPageEnblForDevice(ByVal Sts As Boolean)
        Try
        Catch ex As Exception
            If (False) Then
                MsgBox("MainFrm_D500/DigINPageEnblForDevice()  : ---> " & vbNewLine &
                       ex.Message,
                        MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If

        End Try

    End Sub
    ''' <summary>
    ''' Enables or disables the two extended-output tables and the LED-output table together with
    ''' one flag, so the three panels never differ in state.
    ''' </summary>
    Private Sub DigOUTPageEnblForDevice(ByVal Sts As Boolean)
        Try
            TblLytPnl_DigOUTExt1Cnfg_Tbl.Enabled = Sts
            TblLytPnl_DigOUTExt2Cnfg_Tbl.Enabled = Sts
            TblLytPnl_DigOUTLedCnfg_Tbl.Enabled = Sts


        Catch ex As Exception
            If (False) Then
                MsgBox(" DigOUTPageEnblForDevice()  : ---> " & ex.Message,
                        MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Runs the page setup routines in a fixed sequence: standard input, then standard, extended
    ''' and LED output, then the four Snd pages in order 1 to 4.
    ''' </summary>
    Private Sub InitCnfgDigIO()

        Call SetPageStdInConfig()

        Call SetPageStdOutConfig()
        Call SetPageExtOutConfig()
        Call SetPageLedOutConfig()
        Call SetPageSnd1Config()
        Call SetPageSnd2Config()

        Call SetPageSnd3Config()
        Call SetPageSnd4Config()

    End Sub

End Class
End Namespace
