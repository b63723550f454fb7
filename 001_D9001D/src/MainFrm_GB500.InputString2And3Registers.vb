' Converts two 128-register configuration blocks between the register buffers in MBVariable and
' the CnfgInStr2Prm and CnfgInStr3Prm structures, each holding twelve 21-byte strings. The InitSet
' functions copy from MBVariable.MBRdRegBuf into a structure, and the InitGet functions copy a
' structure back into MBVariable.MBWrRegBuf and then store a byte checksum in ChckSumBuf. Both
' directions share one layout. Register 0 holds the &HAAAA marker and register 1 the checksum.
' Registers 2 to 127 hold the strings as one continuous 252-byte stream, low byte first, so every
' second string starts in the high half of a register. Each function returns 1 on success and 0 on
' a marker mismatch or an exception.
Namespace D9001D
Partial Public Class MainFrm_GB500
    Inherits Form

    ''' <summary>
    ''' Filled by InitSetCnfgInStr2Prm from registers 1536 to 1663 and read back by
    ''' InitGetCnfgInStr2Prm. Its twelve string arrays, DigIN13Str to DigIN24Str, are accessed at
    ''' indexes 0 to 20.
    ''' </summary>
    Public CnfgInStr2Prm As ConfigStrctr.InStrPrm2Strctr
    ''' <summary>
    ''' Counterpart for the block at registers 1664 to 1791, holding the strings DigIN25Str to
    ''' DigIN36Str and using the same layout.
    ''' </summary>
    Public CnfgInStr3Prm As ConfigStrctr.InStrPrm3Strctr


#Region "INPUT---------------------------------------------------------------------------------------------------"
    ''' <summary>
    ''' Reads registers 1536 to 1663 of the read buffer into CnfgInStr2Prm. If the marker is not
    ''' &amp;HAAAA it returns 0 before touching any string array, so the arrays keep their earlier
    ''' contents. The checksum is copied into the structure but never compared with the data here.
    ''' </summary>
    Private Function InitSetCnfgInStr2Prm() As Byte
        Const rtrnOK As Byte = 1
        Const rtrnERR As Byte = 0

        Try
            Dim rtrnVal As Byte = rtrnERR

            ' First register of the block. The block spans 128 registers (marker, checksum and 126
            ' data registers), which is why block 3 starts at 1536 + 128 = 1664.
            Dim baseAdd As Integer = 1536
            Dim i As Integer

            ' Marker and checksum are stored before the test, so after a mismatch the structure
            ' still shows the values that were read.
            CnfgInStr2Prm.BlockInitMark = MBVariable.MBRdRegBuf(baseAdd + 0)
            CnfgInStr2Prm.BlockChckSum = MBVariable.MBRdRegBuf(baseAdd + 1)
            If CnfgInStr2Prm.BlockInitMark <> &HAAAA Then Return rtrnERR

            ' Each pair of strings starts at register 2 + 21k, giving 2, 23, 44, 65, 86 and 107.
            ' The first string of a pair fills ten full registers plus the low byte of the
            ' eleventh. The second string takes that eleventh register's high byte plus the next
            ' ten registers. Each pass fills bytes 2i and 2i+1 of the first strings (13, 15 … 23)
            ' and bytes 2i+1 and 2i+2 of the second strings (14, 16 … 24).
            For i = 0 To 9
                ' Low byte goes to the even index and high byte to the next one. For example, i =
                ' 3 reads register 1541, and a value of &H1234 gives DigIN13Str(6) = &H34 and
                ' DigIN13Str(7) = &H12.
                CnfgInStr2Prm.DigIN13Str(2 * i) = (MBVariable.MBRdRegBuf(baseAdd + 2 + i) And &HFF)
                CnfgInStr2Prm.DigIN13Str((2 * i) + 1) = ((MBVariable.MBRdRegBuf(baseAdd + 2 + i) >> 8) And &HFF)
                ' The second string's offset is 13 + i, one past the shared register. With i = 0,
                ' register 1549 supplies DigIN14Str(1) and DigIN14Str(2), and i = 9 reaches index
                ' 20. Index 0 is filled after the loop.
                CnfgInStr2Prm.DigIN14Str((2 * i) + 1) = (MBVariable.MBRdRegBuf(baseAdd + 13 + i) And &HFF)
                CnfgInStr2Prm.DigIN14Str((2 * i) + 2) = ((MBVariable.MBRdRegBuf(baseAdd + 13 + i) >> 8) And &HFF)
                CnfgInStr2Prm.DigIN15Str(2 * i) = (MBVariable.MBRdRegBuf(baseAdd + 23 + i) And &HFF)
                CnfgInStr2Prm.DigIN15Str((2 * i) + 1) = ((MBVariable.MBRdRegBuf(baseAdd + 23 + i) >> 8) And &HFF)
                CnfgInStr2Prm.DigIN16Str((2 * i) + 1) = (MBVariable.MBRdRegBuf(baseAdd + 34 + i) And &HFF)
                CnfgInStr2Prm.DigIN16Str((2 * i) + 2) = ((MBVariable.MBRdRegBuf(baseAdd + 34 + i) >> 8) And &HFF)
                CnfgInStr2Prm.DigIN17Str(2 * i) = (MBVariable.MBRdRegBuf(baseAdd + 44 + i) And &HFF)
                CnfgInStr2Prm.DigIN17Str((2 * i) + 1) = ((MBVariable.MBRdRegBuf(baseAdd + 44 + i) >> 8) And &HFF)
                CnfgInStr2Prm.DigIN18Str((2 * i) + 1) = (MBVariable.MBRdRegBuf(baseAdd + 55 + i) And &HFF)
                CnfgInStr2Prm.DigIN18Str((2 * i) + 2) = ((MBVariable.MBRdRegBuf(baseAdd + 55 + i) >> 8) And &HFF)
                CnfgInStr2Prm.DigIN19Str(2 * i) = (MBVariable.MBRdRegBuf(baseAdd + 65 + i) And &HFF)
                CnfgInStr2Prm.DigIN19Str((2 * i) + 1) = ((MBVariable.MBRdRegBuf(baseAdd + 65 + i) >> 8) And &HFF)
                CnfgInStr2Prm.DigIN20Str((2 * i) + 1) = (MBVariable.MBRdRegBuf(baseAdd + 76 + i) And &HFF)
                CnfgInStr2Prm.DigIN20Str((2 * i) + 2) = ((MBVariable.MBRdRegBuf(baseAdd + 76 + i) >> 8) And &HFF)
                CnfgInStr2Prm.DigIN21Str(2 * i) = (MBVariable.MBRdRegBuf(baseAdd + 86 + i) And &HFF)
                CnfgInStr2Prm.DigIN21Str((2 * i) + 1) = ((MBVariable.MBRdRegBuf(baseAdd + 86 + i) >> 8) And &HFF)
                CnfgInStr2Prm.DigIN22Str((2 * i) + 1) = (MBVariable.MBRdRegBuf(baseAdd + 97 + i) And &HFF)
                CnfgInStr2Prm.DigIN22Str((2 * i) + 2) = ((MBVariable.MBRdRegBuf(baseAdd + 97 + i) >> 8) And &HFF)
                CnfgInStr2Prm.DigIN23Str(2 * i) = (MBVariable.MBRdRegBuf(baseAdd + 107 + i) And &HFF)
                CnfgInStr2Prm.DigIN23Str((2 * i) + 1) = ((MBVariable.MBRdRegBuf(baseAdd + 107 + i) >> 8) And &HFF)
                CnfgInStr2Prm.DigIN24Str((2 * i) + 1) = (MBVariable.MBRdRegBuf(baseAdd + 118 + i) And &HFF)
                CnfgInStr2Prm.DigIN24Str((2 * i) + 2) = ((MBVariable.MBRdRegBuf(baseAdd + 118 + i) >> 8) And &HFF)
            Next

            ' The shared registers 12, 33, 54, 75, 96 and 117 hold byte 20 of one string in the
            ' low half and byte 0 of the next string in the high half. These supply the two bytes
            ' per pair that the loop skips.
            CnfgInStr2Prm.DigIN13Str(20) = (MBVariable.MBRdRegBuf(baseAdd + 12) And &HFF)
            CnfgInStr2Prm.DigIN14Str(0) = ((MBVariable.MBRdRegBuf(baseAdd + 12) >> 8) And &HFF)
            CnfgInStr2Prm.DigIN15Str(20) = (MBVariable.MBRdRegBuf(baseAdd + 33) And &HFF)
            CnfgInStr2Prm.DigIN16Str(0) = ((MBVariable.MBRdRegBuf(baseAdd + 33) >> 8) And &HFF)
            CnfgInStr2Prm.DigIN17Str(20) = (MBVariable.MBRdRegBuf(baseAdd + 54) And &HFF)
            CnfgInStr2Prm.DigIN18Str(0) = ((MBVariable.MBRdRegBuf(baseAdd + 54) >> 8) And &HFF)
            CnfgInStr2Prm.DigIN19Str(20) = (MBVariable.MBRdRegBuf(baseAdd + 75) And &HFF)
            CnfgInStr2Prm.DigIN20Str(0) = ((MBVariable.MBRdRegBuf(baseAdd + 75) >> 8) And &HFF)
            CnfgInStr2Prm.DigIN21Str(20) = (MBVariable.MBRdRegBuf(baseAdd + 96) And &HFF)
            CnfgInStr2Prm.DigIN22Str(0) = ((MBVariable.MBRdRegBuf(baseAdd + 96) >> 8) And &HFF)
            CnfgInStr2Prm.DigIN23Str(20) = (MBVariable.MBRdRegBuf(baseAdd + 117) And &HFF)
            CnfgInStr2Prm.DigIN24Str(0) = ((MBVariable.MBRdRegBuf(baseAdd + 117) >> 8) And &HFF)

            ' Success is reached only after all 126 data registers have been unpacked without an
            ' exception.
            rtrnVal = rtrnOK

            Return rtrnVal
        Catch ex As Exception
            ' An exception is shown to the user only when diagMainMsg is 1. Either way it ends
            ' with the same 0 as a marker mismatch, so callers cannot tell the two cases apart.
            If diagMainMsg = 1 Then MsgBox("InitSetCnfgInStr2Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Inverse of InitSetCnfgInStr2Prm: it writes CnfgInStr2Prm into registers 1536 to 1663 of the
    ''' write buffer using identical byte positions. It then sums the data bytes into
    ''' ChckSumBuf(13).
    ''' </summary>
    Private Function InitGetCnfgInStr2Prm() As Byte
        Const rtrnOK As Byte = 1
        Const rtrnERR As Byte = 0

        Try
            Dim rtrnVal As Byte = rtrnERR
            Dim calCHKSum As UShort

            Dim baseAdd As Integer = 1536
            Dim i As Integer

            ' The marker is written even when it is wrong. Register 1 is set to 0, while the
            ' computed sum goes only to ChckSumBuf.
            MBVariable.MBWrRegBuf(baseAdd + 0) = CnfgInStr2Prm.BlockInitMark
            MBVariable.MBWrRegBuf(baseAdd + 1) = 0

            ' On a mismatch, registers 2 to 127 keep whatever the write buffer held before, and
            ' ChckSumBuf(13) keeps its previous value.
            If CnfgInStr2Prm.BlockInitMark <> &HAAAA Then Return rtrnERR

            ' Same register offsets as the read loop, so reading back a block written here
            ' restores every string byte at the same index.
            For i = 0 To 9
                MBVariable.MBWrRegBuf(baseAdd + 2 + i) = (CnfgInStr2Prm.DigIN13Str(2 * i) And &HFF)
                ' The low byte is assigned first and the high byte added afterwards. Because the
                ' first part is at most &HFF and the second is a multiple of &H100 masked to
                ' &HFF00, the sum equals a bitwise Or and cannot carry. Converting to UShort
                ' before the shift gives the shifted byte a 16-bit width to move into.
                MBVariable.MBWrRegBuf(baseAdd + 2 + i) += ((CUShort(CnfgInStr2Prm.DigIN13Str((2 * i) + 1)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(baseAdd + 13 + i) = (CnfgInStr2Prm.DigIN14Str((2 * i) + 1) And &HFF)
                MBVariable.MBWrRegBuf(baseAdd + 13 + i) += ((CUShort(CnfgInStr2Prm.DigIN14Str((2 * i) + 2)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(baseAdd + 23 + i) = (CnfgInStr2Prm.DigIN15Str(2 * i) And &HFF)
                MBVariable.MBWrRegBuf(baseAdd + 23 + i) += ((CUShort(CnfgInStr2Prm.DigIN15Str((2 * i) + 1)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(baseAdd + 34 + i) = (CnfgInStr2Prm.DigIN16Str((2 * i) + 1) And &HFF)
                MBVariable.MBWrRegBuf(baseAdd + 34 + i) += ((CUShort(CnfgInStr2Prm.DigIN16Str((2 * i) + 2)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(baseAdd + 44 + i) = (CnfgInStr2Prm.DigIN17Str(2 * i) And &HFF)
                MBVariable.MBWrRegBuf(baseAdd + 44 + i) += ((CUShort(CnfgInStr2Prm.DigIN17Str((2 * i) + 1)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(baseAdd + 55 + i) = (CnfgInStr2Prm.DigIN18Str((2 * i) + 1) And &HFF)
                MBVariable.MBWrRegBuf(baseAdd + 55 + i) += ((CUShort(CnfgInStr2Prm.DigIN18Str((2 * i) + 2)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(baseAdd + 65 + i) = (CnfgInStr2Prm.DigIN19Str(2 * i) And &HFF)
                MBVariable.MBWrRegBuf(baseAdd + 65 + i) += ((CUShort(CnfgInStr2Prm.DigIN19Str((2 * i) + 1)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(baseAdd + 76 + i) = (CnfgInStr2Prm.DigIN20Str((2 * i) + 1) And &HFF)
                MBVariable.MBWrRegBuf(baseAdd + 76 + i) += ((CUShort(CnfgInStr2Prm.DigIN20Str((2 * i) + 2)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(baseAdd + 86 + i) = (CnfgInStr2Prm.DigIN21Str(2 * i) And &HFF)
                MBVariable.MBWrRegBuf(baseAdd + 86 + i) += ((CUShort(CnfgInStr2Prm.DigIN21Str((2 * i) + 1)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(baseAdd + 97 + i) = (CnfgInStr2Prm.DigIN22Str((2 * i) + 1) And &HFF)
                MBVariable.MBWrRegBuf(baseAdd + 97 + i) += ((CUShort(CnfgInStr2Prm.DigIN22Str((2 * i) + 2)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(baseAdd + 107 + i) = (CnfgInStr2Prm.DigIN23Str(2 * i) And &HFF)
                MBVariable.MBWrRegBuf(baseAdd + 107 + i) += ((CUShort(CnfgInStr2Prm.DigIN23Str((2 * i) + 1)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(baseAdd + 118 + i) = (CnfgInStr2Prm.DigIN24Str((2 * i) + 1) And &HFF)
                MBVariable.MBWrRegBuf(baseAdd + 118 + i) += ((CUShort(CnfgInStr2Prm.DigIN24Str((2 * i) + 2)) << 8) And &HFF00)
            Next

            ' Rebuilds the six shared registers from byte 20 of one string in the low half and
            ' byte 0 of the next string in the high half. This mirrors the reads after the loop in
            ' InitSetCnfgInStr2Prm.
            MBVariable.MBWrRegBuf(baseAdd + 12) = (CnfgInStr2Prm.DigIN13Str(20) And &HFF)
            MBVariable.MBWrRegBuf(baseAdd + 12) += ((CUShort(CnfgInStr2Prm.DigIN14Str(0)) << 8) And &HFF00)
            MBVariable.MBWrRegBuf(baseAdd + 33) = (CnfgInStr2Prm.DigIN15Str(20) And &HFF)
            MBVariable.MBWrRegBuf(baseAdd + 33) += ((CUShort(CnfgInStr2Prm.DigIN16Str(0)) << 8) And &HFF00)
            MBVariable.MBWrRegBuf(baseAdd + 54) = (CnfgInStr2Prm.DigIN17Str(20) And &HFF)
            MBVariable.MBWrRegBuf(baseAdd + 54) += ((CUShort(CnfgInStr2Prm.DigIN18Str(0)) << 8) And &HFF00)
            MBVariable.MBWrRegBuf(baseAdd + 75) = (CnfgInStr2Prm.DigIN19Str(20) And &HFF)
            MBVariable.MBWrRegBuf(baseAdd + 75) += ((CUShort(CnfgInStr2Prm.DigIN20Str(0)) << 8) And &HFF00)
            MBVariable.MBWrRegBuf(baseAdd + 96) = (CnfgInStr2Prm.DigIN21Str(20) And &HFF)
            MBVariable.MBWrRegBuf(baseAdd + 96) += ((CUShort(CnfgInStr2Prm.DigIN22Str(0)) << 8) And &HFF00)
            MBVariable.MBWrRegBuf(baseAdd + 117) = (CnfgInStr2Prm.DigIN23Str(20) And &HFF)
            MBVariable.MBWrRegBuf(baseAdd + 117) += ((CUShort(CnfgInStr2Prm.DigIN24Str(0)) << 8) And &HFF00)

            ' The sum adds both bytes of each of the 126 data registers, 252 bytes in all. The
            ' largest possible total, 252 × 255 = 64260, fits in a UShort, so the additions cannot
            ' overflow. The marker and checksum registers are left out of the sum.
            calCHKSum = 0
            For i = 2 To 127
                ' The And &HFF takes the low byte and the shift by 8 takes the high byte. For
                ' example, a register holding &H1234 adds &H34 + &H12 = 70.
                calCHKSum += (MBVariable.MBWrRegBuf(baseAdd + i) And &HFF)
                calCHKSum += (MBVariable.MBWrRegBuf(baseAdd + i) >> 8)
            Next
            ' Slot 13 of ChckSumBuf receives the sum for this block, and InitGetCnfgInStr3Prm
            ' fills slot 14 in the same way.
            ChckSumBuf(13) = calCHKSum


            rtrnVal = rtrnOK

            Return rtrnVal

        Catch ex As Exception
            If diagMainMsg = 1 Then MsgBox("InitGetCnfgInStr2Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Same procedure as InitSetCnfgInStr2Prm for the next block, registers 1664 to 1791. It fills
    ''' DigIN25Str to DigIN36Str using identical offsets relative to baseAdd.
    ''' </summary>
    Private Function InitSetCnfgInStr3Prm() As Byte
        Const rtrnOK As Byte = 1
        Const rtrnERR As Byte = 0

        Try
            Dim rtrnVal As Byte = rtrnERR

            ' 128 registers after block 2's base of 1536, so the two blocks are adjacent and do
            ' not overlap.
            Dim baseAdd As Integer = 1664
            Dim i As Integer

            CnfgInStr3Prm.BlockInitMark = MBVariable.MBRdRegBuf(baseAdd + 0)
            CnfgInStr3Prm.BlockChckSum = MBVariable.MBRdRegBuf(baseAdd + 1)
            ' On a mismatch, the string arrays of CnfgInStr3Prm are left unchanged, as in the
            ' block 2 reader.
            If CnfgInStr3Prm.BlockInitMark <> &HAAAA Then Return rtrnERR

            ' Pairs start at offsets 2, 23, 44, 65, 86 and 107, with the second string of each
            ' pair shifted one byte into the shared register.
            For i = 0 To 9
                CnfgInStr3Prm.DigIN25Str(2 * i) = (MBVariable.MBRdRegBuf(baseAdd + 2 + i) And &HFF)
                CnfgInStr3Prm.DigIN25Str((2 * i) + 1) = ((MBVariable.MBRdRegBuf(baseAdd + 2 + i) >> 8) And &HFF)
                CnfgInStr3Prm.DigIN26Str((2 * i) + 1) = (MBVariable.MBRdRegBuf(baseAdd + 13 + i) And &HFF)
                CnfgInStr3Prm.DigIN26Str((2 * i) + 2) = ((MBVariable.MBRdRegBuf(baseAdd + 13 + i) >> 8) And &HFF)
                CnfgInStr3Prm.DigIN27Str(2 * i) = (MBVariable.MBRdRegBuf(baseAdd + 23 + i) And &HFF)
                CnfgInStr3Prm.DigIN27Str((2 * i) + 1) = ((MBVariable.MBRdRegBuf(baseAdd + 23 + i) >> 8) And &HFF)
                CnfgInStr3Prm.DigIN28Str((2 * i) + 1) = (MBVariable.MBRdRegBuf(baseAdd + 34 + i) And &HFF)
                CnfgInStr3Prm.DigIN28Str((2 * i) + 2) = ((MBVariable.MBRdRegBuf(baseAdd + 34 + i) >> 8) And &HFF)
                CnfgInStr3Prm.DigIN29Str(2 * i) = (MBVariable.MBRdRegBuf(baseAdd + 44 + i) And &HFF)
                CnfgInStr3Prm.DigIN29Str((2 * i) + 1) = ((MBVariable.MBRdRegBuf(baseAdd + 44 + i) >> 8) And &HFF)
                CnfgInStr3Prm.DigIN30Str((2 * i) + 1) = (MBVariable.MBRdRegBuf(baseAdd + 55 + i) And &HFF)
                CnfgInStr3Prm.DigIN30Str((2 * i) + 2) = ((MBVariable.MBRdRegBuf(baseAdd + 55 + i) >> 8) And &HFF)
                CnfgInStr3Prm.DigIN31Str(2 * i) = (MBVariable.MBRdRegBuf(baseAdd + 65 + i) And &HFF)
                CnfgInStr3Prm.DigIN31Str((2 * i) + 1) = ((MBVariable.MBRdRegBuf(baseAdd + 65 + i) >> 8) And &HFF)
                CnfgInStr3Prm.DigIN32Str((2 * i) + 1) = (MBVariable.MBRdRegBuf(baseAdd + 76 + i) And &HFF)
                CnfgInStr3Prm.DigIN32Str((2 * i) + 2) = ((MBVariable.MBRdRegBuf(baseAdd + 76 + i) >> 8) And &HFF)
                CnfgInStr3Prm.DigIN33Str(2 * i) = (MBVariable.MBRdRegBuf(baseAdd + 86 + i) And &HFF)
                CnfgInStr3Prm.DigIN33Str((2 * i) + 1) = ((MBVariable.MBRdRegBuf(baseAdd + 86 + i) >> 8) And &HFF)
                CnfgInStr3Prm.DigIN34Str((2 * i) + 1) = (MBVariable.MBRdRegBuf(baseAdd + 97 + i) And &HFF)
                CnfgInStr3Prm.DigIN34Str((2 * i) + 2) = ((MBVariable.MBRdRegBuf(baseAdd + 97 + i) >> 8) And &HFF)
                CnfgInStr3Prm.DigIN35Str(2 * i) = (MBVariable.MBRdRegBuf(baseAdd + 107 + i) And &HFF)
                CnfgInStr3Prm.DigIN35Str((2 * i) + 1) = ((MBVariable.MBRdRegBuf(baseAdd + 107 + i) >> 8) And &HFF)
                CnfgInStr3Prm.DigIN36Str((2 * i) + 1) = (MBVariable.MBRdRegBuf(baseAdd + 118 + i) And &HFF)
                CnfgInStr3Prm.DigIN36Str((2 * i) + 2) = ((MBVariable.MBRdRegBuf(baseAdd + 118 + i) >> 8) And &HFF)
            Next

            ' Shared registers at offsets 12, 33, 54, 75, 96 and 117 supply byte 20 of DigIN25, 27
            ' … 35 and byte 0 of DigIN26, 28 … 36.
            CnfgInStr3Prm.DigIN25Str(20) = (MBVariable.MBRdRegBuf(baseAdd + 12) And &HFF)
            CnfgInStr3Prm.DigIN26Str(0) = ((MBVariable.MBRdRegBuf(baseAdd + 12) >> 8) And &HFF)
            CnfgInStr3Prm.DigIN27Str(20) = (MBVariable.MBRdRegBuf(baseAdd + 33) And &HFF)
            CnfgInStr3Prm.DigIN28Str(0) = ((MBVariable.MBRdRegBuf(baseAdd + 33) >> 8) And &HFF)
            CnfgInStr3Prm.DigIN29Str(20) = (MBVariable.MBRdRegBuf(baseAdd + 54) And &HFF)
            CnfgInStr3Prm.DigIN30Str(0) = ((MBVariable.MBRdRegBuf(baseAdd + 54) >> 8) And &HFF)
            CnfgInStr3Prm.DigIN31Str(20) = (MBVariable.MBRdRegBuf(baseAdd + 75) And &HFF)
            CnfgInStr3Prm.DigIN32Str(0) = ((MBVariable.MBRdRegBuf(baseAdd + 75) >> 8) And &HFF)
            CnfgInStr3Prm.DigIN33Str(20) = (MBVariable.MBRdRegBuf(baseAdd + 96) And &HFF)
            CnfgInStr3Prm.DigIN34Str(0) = ((MBVariable.MBRdRegBuf(baseAdd + 96) >> 8) And &HFF)
            CnfgInStr3Prm.DigIN35Str(20) = (MBVariable.MBRdRegBuf(baseAdd + 117) And &HFF)
            CnfgInStr3Prm.DigIN36Str(0) = ((MBVariable.MBRdRegBuf(baseAdd + 117) >> 8) And &HFF)

            rtrnVal = rtrnOK

            Return rtrnVal
        Catch ex As Exception
            ' Reported only when diagMainMsg is 1, and the function returns the same 0 as a marker
            ' mismatch.
            If diagMainMsg = 1 Then MsgBox("InitSetCnfgInStr3Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Inverse of InitSetCnfgInStr3Prm, writing registers 1664 to 1791 and storing the byte sum in
    ''' ChckSumBuf(14).
    ''' </summary>
    Private Function InitGetCnfgInStr3Prm() As Byte
        Const rtrnOK As Byte = 1
        Const rtrnERR As Byte = 0

        Try
            Dim rtrnVal As Byte = rtrnERR
            Dim calCHKSum As UShort

            Dim baseAdd As Integer = 1664
            Dim i As Integer

            ' As in block 2, the marker is written before it is checked and register 1 is set to
            ' 0. The computed checksum does not go into the register block.
            MBVariable.MBWrRegBuf(baseAdd + 0) = CnfgInStr3Prm.BlockInitMark
            MBVariable.MBWrRegBuf(baseAdd + 1) = 0
            ' A mismatch leaves the data registers and ChckSumBuf(14) unchanged from earlier
            ' calls.
            If CnfgInStr3Prm.BlockInitMark <> &HAAAA Then Return rtrnERR

            For i = 0 To 9
                MBVariable.MBWrRegBuf(baseAdd + 2 + i) = (CnfgInStr3Prm.DigIN25Str(2 * i) And &HFF)
                MBVariable.MBWrRegBuf(baseAdd + 2 + i) += ((CUShort(CnfgInStr3Prm.DigIN25Str((2 * i) + 1)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(baseAdd + 13 + i) = (CnfgInStr3Prm.DigIN26Str((2 * i) + 1) And &HFF)
                MBVariable.MBWrRegBuf(baseAdd + 13 + i) += ((CUShort(CnfgInStr3Prm.DigIN26Str((2 * i) + 2)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(baseAdd + 23 + i) = (CnfgInStr3Prm.DigIN27Str(2 * i) And &HFF)
                MBVariable.MBWrRegBuf(baseAdd + 23 + i) += ((CUShort(CnfgInStr3Prm.DigIN27Str((2 * i) + 1)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(baseAdd + 34 + i) = (CnfgInStr3Prm.DigIN28Str((2 * i) + 1) And &HFF)
                MBVariable.MBWrRegBuf(baseAdd + 34 + i) += ((CUShort(CnfgInStr3Prm.DigIN28Str((2 * i) + 2)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(baseAdd + 44 + i) = (CnfgInStr3Prm.DigIN29Str(2 * i) And &HFF)
                MBVariable.MBWrRegBuf(baseAdd + 44 + i) += ((CUShort(CnfgInStr3Prm.DigIN29Str((2 * i) + 1)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(baseAdd + 55 + i) = (CnfgInStr3Prm.DigIN30Str((2 * i) + 1) And &HFF)
                MBVariable.MBWrRegBuf(baseAdd + 55 + i) += ((CUShort(CnfgInStr3Prm.DigIN30Str((2 * i) + 2)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(baseAdd + 65 + i) = (CnfgInStr3Prm.DigIN31Str(2 * i) And &HFF)
                MBVariable.MBWrRegBuf(baseAdd + 65 + i) += ((CUShort(CnfgInStr3Prm.DigIN31Str((2 * i) + 1)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(baseAdd + 76 + i) = (CnfgInStr3Prm.DigIN32Str((2 * i) + 1) And &HFF)
                MBVariable.MBWrRegBuf(baseAdd + 76 + i) += ((CUShort(CnfgInStr3Prm.DigIN32Str((2 * i) + 2)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(baseAdd + 86 + i) = (CnfgInStr3Prm.DigIN33Str(2 * i) And &HFF)
                MBVariable.MBWrRegBuf(baseAdd + 86 + i) += ((CUShort(CnfgInStr3Prm.DigIN33Str((2 * i) + 1)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(baseAdd + 97 + i) = (CnfgInStr3Prm.DigIN34Str((2 * i) + 1) And &HFF)
                MBVariable.MBWrRegBuf(baseAdd + 97 + i) += ((CUShort(CnfgInStr3Prm.DigIN34Str((2 * i) + 2)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(baseAdd + 107 + i) = (CnfgInStr3Prm.DigIN35Str(2 * i) And &HFF)
                MBVariable.MBWrRegBuf(baseAdd + 107 + i) += ((CUShort(CnfgInStr3Prm.DigIN35Str((2 * i) + 1)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(baseAdd + 118 + i) = (CnfgInStr3Prm.DigIN36Str((2 * i) + 1) And &HFF)
                MBVariable.MBWrRegBuf(baseAdd + 118 + i) += ((CUShort(CnfgInStr3Prm.DigIN36Str((2 * i) + 2)) << 8) And &HFF00)
            Next


            ' Packing each shared register here keeps the 252-byte stream continuous across string
            ' boundaries.
            MBVariable.MBWrRegBuf(baseAdd + 12) = (CnfgInStr3Prm.DigIN25Str(20) And &HFF)
            MBVariable.MBWrRegBuf(baseAdd + 12) += ((CUShort(CnfgInStr3Prm.DigIN26Str(0)) << 8) And &HFF00)
            MBVariable.MBWrRegBuf(baseAdd + 33) = (CnfgInStr3Prm.DigIN27Str(20) And &HFF)
            MBVariable.MBWrRegBuf(baseAdd + 33) += ((CUShort(CnfgInStr3Prm.DigIN28Str(0)) << 8) And &HFF00)
            MBVariable.MBWrRegBuf(baseAdd + 54) = (CnfgInStr3Prm.DigIN29Str(20) And &HFF)
            MBVariable.MBWrRegBuf(baseAdd + 54) += ((CUShort(CnfgInStr3Prm.DigIN30Str(0)) << 8) And &HFF00)
            MBVariable.MBWrRegBuf(baseAdd + 75) = (CnfgInStr3Prm.DigIN31Str(20) And &HFF)
            MBVariable.MBWrRegBuf(baseAdd + 75) += ((CUShort(CnfgInStr3Prm.DigIN32Str(0)) << 8) And &HFF00)
            MBVariable.MBWrRegBuf(baseAdd + 96) = (CnfgInStr3Prm.DigIN33Str(20) And &HFF)
            MBVariable.MBWrRegBuf(baseAdd + 96) += ((CUShort(CnfgInStr3Prm.DigIN34Str(0)) << 8) And &HFF00)
            MBVariable.MBWrRegBuf(baseAdd + 117) = (CnfgInStr3Prm.DigIN35Str(20) And &HFF)
            MBVariable.MBWrRegBuf(baseAdd + 117) += ((CUShort(CnfgInStr3Prm.DigIN36Str(0)) << 8) And &HFF00)

            ' Sums the 252 data bytes of registers 1666 to 1791. The maximum of 64260 stays within
            ' UShort range.
            calCHKSum = 0
            For i = 2 To 127
                calCHKSum += (MBVariable.MBWrRegBuf(baseAdd + i) And &HFF)
                calCHKSum += (MBVariable.MBWrRegBuf(baseAdd + i) >> 8)
            Next
            ' Slot 14 belongs to this block, next to slot 13 used for block 2.
            ChckSumBuf(14) = calCHKSum

            rtrnVal = rtrnOK

            Return rtrnVal

        Catch ex As Exception
            ' Exceptions end with 0, so a 0 from this function does not by itself mean that the
            ' marker was wrong.
            If diagMainMsg = 1 Then MsgBox("InitGetCnfgInStr3Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function
#End Region


End Class
End Namespace
