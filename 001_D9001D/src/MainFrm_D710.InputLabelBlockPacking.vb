' Converts two structures of input label strings to and from 128-register blocks of the register
' buffers, packing two bytes into each 16-bit register. A block holds a mark register, a checksum
' register and 126 data registers. The data registers carry bytes 0 through 20 of twelve strings,
' laid end to end in pairs, so one register in each pair straddles two strings. The Get functions
' fill MBWrRegBuf from a structure and record a byte checksum in ChckSumBuf. The Set function
' fills a structure from MBRdRegBuf. Each touches string data only when the block's mark is
' &HAAAA, returning 1 on success and 0 otherwise.
Namespace D9001D
Partial Public Class MainFrm_D710
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Image of the block that starts at register 6 * 256 = 1536; InitGetCnfgInStr2Prm copies it
    ''' into MBWrRegBuf.
    ''' </summary>
    Public CnfgInStr2Prm As ConfigStrctr.InStrPrm2Strctr
    ''' <summary>
    ''' Image of the block that directly follows, at 1536 + 128 = 1664; InitSetCnfgInStr3Prm fills
    ''' it from MBRdRegBuf and InitGetCnfgInStr3Prm writes it back to MBWrRegBuf.
    ''' </summary>
    Public CnfgInStr3Prm As ConfigStrctr.InStrPrm3Strctr


    ''' <summary>
    ''' Packs the DigIN13Str to DigIN24Str strings of CnfgInStr2Prm into registers 1538 to 1663 of
    ''' MBWrRegBuf and stores their checksum in ChckSumBuf(13).
    ''' </summary>
    Private Function InitGetCnfgInStr2Prm() As Byte

        Dim ByteCntr As Integer
        Dim BaseAdd As Integer
        Dim ChckSum As UInt16
        Dim RetVal As Byte
        Dim Ex As Exception

        Try
            RetVal = 0
            ' The block spans registers BaseAdd to BaseAdd + 127: offset 0 is the mark, offset 1
            ' the checksum slot, and offsets 2 to 127 the data.
            BaseAdd = 6 * 256

            ' The mark is written and the checksum slot cleared before the mark test, so a block
            ' with a wrong mark still overwrites these two registers but leaves the data registers
            ' and ChckSumBuf(13) as they were.
            MBWrRegBuf(BaseAdd + 0) = CnfgInStr2Prm.BlockInitMark
            MBWrRegBuf(BaseAdd + 1) = 0

            If (CnfgInStr2Prm.BlockInitMark <> &HAAAA) Then Return (RetVal)

            ' Each string pair takes 21 registers (42 bytes): the first string fills offsets 2 to
            ' 11 with bytes 0 to 19, low byte first, so with ByteCntr = 3, register BaseAdd + 5
            ' gets byte 6 low and byte 7 high. The next pairs start at 23, 44, 65, 86 and 107.
            For ByteCntr = 0 To 9
                MBWrRegBuf(BaseAdd + 2 + ByteCntr) = CnfgInStr2Prm.DigIN13Str(2 * ByteCntr) And &HFF
                MBWrRegBuf(BaseAdd + 2 + ByteCntr) += ((CUShort(CnfgInStr2Prm.DigIN13Str(2 * ByteCntr + 1)) << 8) And &HFF00)

                ' The second string of a pair starts one byte later: with ByteCntr = 3, register
                ' BaseAdd + 16 gets DigIN14Str(7) low and DigIN14Str(8) high, so offsets 13 to 22
                ' hold its bytes 1 to 20.
                MBWrRegBuf(BaseAdd + 13 + ByteCntr) = CnfgInStr2Prm.DigIN14Str(2 * ByteCntr + 1) And &HFF
                MBWrRegBuf(BaseAdd + 13 + ByteCntr) += ((CUShort(CnfgInStr2Prm.DigIN14Str(2 * ByteCntr + 2)) << 8) And &HFF00)

                MBWrRegBuf(BaseAdd + 23 + ByteCntr) = CnfgInStr2Prm.DigIN15Str(2 * ByteCntr) And &HFF
                MBWrRegBuf(BaseAdd + 23 + ByteCntr) += ((CUShort(CnfgInStr2Prm.DigIN15Str(2 * ByteCntr + 1)) << 8) And &HFF00)

                MBWrRegBuf(BaseAdd + 34 + ByteCntr) = CnfgInStr2Prm.DigIN16Str(2 * ByteCntr + 1) And &HFF
                MBWrRegBuf(BaseAdd + 34 + ByteCntr) += ((CUShort(CnfgInStr2Prm.DigIN16Str(2 * ByteCntr + 2)) << 8) And &HFF00)

                MBWrRegBuf(BaseAdd + 44 + ByteCntr) = CnfgInStr2Prm.DigIN17Str(2 * ByteCntr) And &HFF
                MBWrRegBuf(BaseAdd + 44 + ByteCntr) += ((CUShort(CnfgInStr2Prm.DigIN17Str(2 * ByteCntr + 1)) << 8) And &HFF00)

                MBWrRegBuf(BaseAdd + 55 + ByteCntr) = CnfgInStr2Prm.DigIN18Str(2 * ByteCntr + 1) And &HFF
                MBWrRegBuf(BaseAdd + 55 + ByteCntr) += ((CUShort(CnfgInStr2Prm.DigIN18Str(2 * ByteCntr + 2)) << 8) And &HFF00)

                MBWrRegBuf(BaseAdd + 65 + ByteCntr) = CnfgInStr2Prm.DigIN19Str(2 * ByteCntr) And &HFF
                MBWrRegBuf(BaseAdd + 65 + ByteCntr) += ((CUShort(CnfgInStr2Prm.DigIN19Str(2 * ByteCntr + 1)) << 8) And &HFF00)

                MBWrRegBuf(BaseAdd + 76 + ByteCntr) = CnfgInStr2Prm.DigIN20Str(2 * ByteCntr + 1) And &HFF
                MBWrRegBuf(BaseAdd + 76 + ByteCntr) += ((CUShort(CnfgInStr2Prm.DigIN20Str(2 * ByteCntr + 2)) << 8) And &HFF00)

                MBWrRegBuf(BaseAdd + 86 + ByteCntr) = CnfgInStr2Prm.DigIN21Str(2 * ByteCntr) And &HFF
                MBWrRegBuf(BaseAdd + 86 + ByteCntr) += ((CUShort(CnfgInStr2Prm.DigIN21Str(2 * ByteCntr + 1)) << 8) And &HFF00)

                MBWrRegBuf(BaseAdd + 97 + ByteCntr) = CnfgInStr2Prm.DigIN22Str(2 * ByteCntr + 1) And &HFF
                MBWrRegBuf(BaseAdd + 97 + ByteCntr) += ((CUShort(CnfgInStr2Prm.DigIN22Str(2 * ByteCntr + 2)) << 8) And &HFF00)

                MBWrRegBuf(BaseAdd + 107 + ByteCntr) = CnfgInStr2Prm.DigIN23Str(2 * ByteCntr) And &HFF
                MBWrRegBuf(BaseAdd + 107 + ByteCntr) += ((CUShort(CnfgInStr2Prm.DigIN23Str(2 * ByteCntr + 1)) << 8) And &HFF00)

                MBWrRegBuf(BaseAdd + 118 + ByteCntr) = CnfgInStr2Prm.DigIN24Str(2 * ByteCntr + 1) And &HFF
                MBWrRegBuf(BaseAdd + 118 + ByteCntr) += ((CUShort(CnfgInStr2Prm.DigIN24Str(2 * ByteCntr + 2)) << 8) And &HFF00)
            Next ByteCntr

            ' The register between the two halves of a pair joins the first string's last byte
            ' (index 20) with the second string's first byte (index 0); offsets 12, 33, 54, 75, 96
            ' and 117 are these shared registers.
            MBWrRegBuf(BaseAdd + 12) = CnfgInStr2Prm.DigIN13Str(20) And &HFF
            MBWrRegBuf(BaseAdd + 12) += ((CUShort(CnfgInStr2Prm.DigIN14Str(0)) << 8) And &HFF00)

            MBWrRegBuf(BaseAdd + 33) = CnfgInStr2Prm.DigIN15Str(20) And &HFF
            MBWrRegBuf(BaseAdd + 33) += ((CUShort(CnfgInStr2Prm.DigIN16Str(0)) << 8) And &HFF00)

            MBWrRegBuf(BaseAdd + 54) = CnfgInStr2Prm.DigIN17Str(20) And &HFF
            MBWrRegBuf(BaseAdd + 54) += ((CUShort(CnfgInStr2Prm.DigIN18Str(0)) << 8) And &HFF00)

            MBWrRegBuf(BaseAdd + 75) = CnfgInStr2Prm.DigIN19Str(20) And &HFF
            MBWrRegBuf(BaseAdd + 75) += ((CUShort(CnfgInStr2Prm.DigIN20Str(0)) << 8) And &HFF00)

            MBWrRegBuf(BaseAdd + 96) = CnfgInStr2Prm.DigIN21Str(20) And &HFF
            MBWrRegBuf(BaseAdd + 96) += ((CUShort(CnfgInStr2Prm.DigIN22Str(0)) << 8) And &HFF00)

            MBWrRegBuf(BaseAdd + 117) = CnfgInStr2Prm.DigIN23Str(20) And &HFF
            MBWrRegBuf(BaseAdd + 117) += ((CUShort(CnfgInStr2Prm.DigIN24Str(0)) << 8) And &HFF00)

            ' Sums the low and high bytes of all 126 data registers. Each register holds at most
            ' &HFFFF, so the total is at most 252 * 255 = 64260, which fits in a UInt16.
            ChckSum = 0
            For ByteCntr = 2 To 127
                ChckSum = ChckSum + (MBWrRegBuf(BaseAdd + ByteCntr) And &HFF) + (MBWrRegBuf(BaseAdd + ByteCntr) >> 8)
            Next ByteCntr

            ' The sum goes only to ChckSumBuf(13); register offset 1 of the block keeps the 0
            ' written above.
            ChckSumBuf(13) = ChckSum
            RetVal = 1
            Return (RetVal)

        Catch Ex
            If (False) Then MsgBox("InitGetCnfgInStr2Prm() : ---> " & Ex.Message, _
                MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ' Any exception ends the function with 0, and registers already written before it are
            ' not restored.
            Return (0)
        End Try

    End Function

    ''' <summary>
    ''' Unpacks registers 1664 to 1791 of MBRdRegBuf into CnfgInStr3Prm, using the same layout that
    ''' InitGetCnfgInStr3Prm packs.
    ''' </summary>
    Private Function InitSetCnfgInStr3Prm() As Byte

        Dim ByteCntr As Integer
        Dim BaseAdd As Integer
        Dim RetVal As Byte
        Dim Ex As Exception

        Try
            RetVal = 0
            BaseAdd = 6 * 256 + 128

            CnfgInStr3Prm.BlockInitMark = MBRdRegBuf(BaseAdd + 0)
            ' The checksum register is stored as read, alongside the mark.
            CnfgInStr3Prm.BlockChckSum = MBRdRegBuf(BaseAdd + 1)

            ' Both header fields are already updated when the mark test fails, but every string
            ' byte keeps its previous value.
            If (CnfgInStr3Prm.BlockInitMark <> &HAAAA) Then Return (RetVal)

            ' Mirror of the packing loop: the low byte of each register goes to the even index of
            ' the first string of a pair (or the odd index of the second string), and the high
            ' byte to the next index.
            For ByteCntr = 0 To 9
                CnfgInStr3Prm.DigIN25Str(2 * ByteCntr) = MBRdRegBuf(BaseAdd + 2 + ByteCntr) And &HFF
                ' The shift moves the high byte down, and And &HFF keeps one byte, so a register
                ' of &H4241 yields &H41 and &H42.
                CnfgInStr3Prm.DigIN25Str(2 * ByteCntr + 1) = (MBRdRegBuf(BaseAdd + 2 + ByteCntr) >> 8) And &HFF

                CnfgInStr3Prm.DigIN26Str(2 * ByteCntr + 1) = MBRdRegBuf(BaseAdd + 13 + ByteCntr) And &HFF
                CnfgInStr3Prm.DigIN26Str(2 * ByteCntr + 2) = (MBRdRegBuf(BaseAdd + 13 + ByteCntr) >> 8) And &HFF

                CnfgInStr3Prm.DigIN27Str(2 * ByteCntr) = MBRdRegBuf(BaseAdd + 23 + ByteCntr) And &HFF
                CnfgInStr3Prm.DigIN27Str(2 * ByteCntr + 1) = (MBRdRegBuf(BaseAdd + 23 + ByteCntr) >> 8) And &HFF

                CnfgInStr3Prm.DigIN28Str(2 * ByteCntr + 1) = MBRdRegBuf(BaseAdd + 34 + ByteCntr) And &HFF
                CnfgInStr3Prm.DigIN28Str(2 * ByteCntr + 2) = (MBRdRegBuf(BaseAdd + 34 + ByteCntr) >> 8) And &HFF

                CnfgInStr3Prm.DigIN29Str(2 * ByteCntr) = MBRdRegBuf(BaseAdd + 44 + ByteCntr) And &HFF
                CnfgInStr3Prm.DigIN29Str(2 * ByteCntr + 1) = (MBRdRegBuf(BaseAdd + 44 + ByteCntr) >> 8) And &HFF

                CnfgInStr3Prm.DigIN30Str(2 * ByteCntr + 1) = MBRdRegBuf(BaseAdd + 55 + ByteCntr) And &HFF
                CnfgInStr3Prm.DigIN30Str(2 * ByteCntr + 2) = (MBRdRegBuf(BaseAdd + 55 + ByteCntr) >> 8) And &HFF

                CnfgInStr3Prm.DigIN31Str(2 * ByteCntr) = MBRdRegBuf(BaseAdd + 65 + ByteCntr) And &HFF
                CnfgInStr3Prm.DigIN31Str(2 * ByteCntr + 1) = (MBRdRegBuf(BaseAdd + 65 + ByteCntr) >> 8) And &HFF

                CnfgInStr3Prm.DigIN32Str(2 * ByteCntr + 1) = MBRdRegBuf(BaseAdd + 76 + ByteCntr) And &HFF
                CnfgInStr3Prm.DigIN32Str(2 * ByteCntr + 2) = (MBRdRegBuf(BaseAdd + 76 + ByteCntr) >> 8) And &HFF

                CnfgInStr3Prm.DigIN33Str(2 * ByteCntr) = MBRdRegBuf(BaseAdd + 86 + ByteCntr) And &HFF
                CnfgInStr3Prm.DigIN33Str(2 * ByteCntr + 1) = (MBRdRegBuf(BaseAdd + 86 + ByteCntr) >> 8) And &HFF

                CnfgInStr3Prm.DigIN34Str(2 * ByteCntr + 1) = MBRdRegBuf(BaseAdd + 97 + ByteCntr) And &HFF
                CnfgInStr3Prm.DigIN34Str(2 * ByteCntr + 2) = (MBRdRegBuf(BaseAdd + 97 + ByteCntr) >> 8) And &HFF

                CnfgInStr3Prm.DigIN35Str(2 * ByteCntr) = MBRdRegBuf(BaseAdd + 107 + ByteCntr) And &HFF
                CnfgInStr3Prm.DigIN35Str(2 * ByteCntr + 1) = (MBRdRegBuf(BaseAdd + 107 + ByteCntr) >> 8) And &HFF

                CnfgInStr3Prm.DigIN36Str(2 * ByteCntr + 1) = MBRdRegBuf(BaseAdd + 118 + ByteCntr) And &HFF
                CnfgInStr3Prm.DigIN36Str(2 * ByteCntr + 2) = (MBRdRegBuf(BaseAdd + 118 + ByteCntr) >> 8) And &HFF
            Next ByteCntr

            ' Splits each shared register: its low byte becomes index 20 of the first string and
            ' its high byte index 0 of the second.
            CnfgInStr3Prm.DigIN25Str(20) = MBRdRegBuf(BaseAdd + 12) And &HFF
            CnfgInStr3Prm.DigIN26Str(0) = (MBRdRegBuf(BaseAdd + 12) >> 8) And &HFF

            CnfgInStr3Prm.DigIN27Str(20) = MBRdRegBuf(BaseAdd + 33) And &HFF
            CnfgInStr3Prm.DigIN28Str(0) = (MBRdRegBuf(BaseAdd + 33) >> 8) And &HFF

            CnfgInStr3Prm.DigIN29Str(20) = MBRdRegBuf(BaseAdd + 54) And &HFF
            CnfgInStr3Prm.DigIN30Str(0) = (MBRdRegBuf(BaseAdd + 54) >> 8) And &HFF

            CnfgInStr3Prm.DigIN31Str(20) = MBRdRegBuf(BaseAdd + 75) And &HFF
            CnfgInStr3Prm.DigIN32Str(0) = (MBRdRegBuf(BaseAdd + 75) >> 8) And &HFF

            CnfgInStr3Prm.DigIN33Str(20) = MBRdRegBuf(BaseAdd + 96) And &HFF
            CnfgInStr3Prm.DigIN34Str(0) = (MBRdRegBuf(BaseAdd + 96) >> 8) And &HFF

            CnfgInStr3Prm.DigIN35Str(20) = MBRdRegBuf(BaseAdd + 117) And &HFF
            CnfgInStr3Prm.DigIN36Str(0) = (MBRdRegBuf(BaseAdd + 117) >> 8) And &HFF

            ' 1 is returned only after all twelve strings have been filled.
            RetVal = 1
            Return (RetVal)

        Catch Ex
            If (False) Then MsgBox("InitSetCnfgInStr3Prm() : ---> " & Ex.Message, _
                MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return (0)
        End Try

    End Function

    ''' <summary>
    ''' Packs DigIN25Str to DigIN36Str of CnfgInStr3Prm into registers 1666 to 1791 of MBWrRegBuf,
    ''' the exact inverse of InitSetCnfgInStr3Prm, and stores their checksum in ChckSumBuf(14).
    ''' </summary>
    Private Function InitGetCnfgInStr3Prm() As Byte

        Dim ByteCntr As Integer
        Dim BaseAdd As Integer
        Dim ChckSum As UInt16
        Dim RetVal As Byte
        Dim Ex As Exception

        Try
            RetVal = 0
            ' 128 registers past the InStr2 block, so the two blocks lie end to end from 1536 to
            ' 1791.
            BaseAdd = 6 * 256 + 128

            ' As in the InStr2 block, the mark and a zero checksum register are written even when
            ' the mark test below rejects the block.
            MBWrRegBuf(BaseAdd + 0) = CnfgInStr3Prm.BlockInitMark
            MBWrRegBuf(BaseAdd + 1) = 0

            If (CnfgInStr3Prm.BlockInitMark <> &HAAAA) Then Return (RetVal)

            ' Same pairing as the InStr2 block: even strings start at a pair's first register, odd
            ' strings start one byte later and end at the pair's last register.
            For ByteCntr = 0 To 9
                MBWrRegBuf(BaseAdd + 2 + ByteCntr) = CnfgInStr3Prm.DigIN25Str(2 * ByteCntr) And &HFF
                MBWrRegBuf(BaseAdd + 2 + ByteCntr) += ((CUShort(CnfgInStr3Prm.DigIN25Str(2 * ByteCntr + 1)) << 8) And &HFF00)

                MBWrRegBuf(BaseAdd + 13 + ByteCntr) = CnfgInStr3Prm.DigIN26Str(2 * ByteCntr + 1) And &HFF
                MBWrRegBuf(BaseAdd + 13 + ByteCntr) += ((CUShort(CnfgInStr3Prm.DigIN26Str(2 * ByteCntr + 2)) << 8) And &HFF00)

                MBWrRegBuf(BaseAdd + 23 + ByteCntr) = CnfgInStr3Prm.DigIN27Str(2 * ByteCntr) And &HFF
                MBWrRegBuf(BaseAdd + 23 + ByteCntr) += ((CUShort(CnfgInStr3Prm.DigIN27Str(2 * ByteCntr + 1)) << 8) And &HFF00)

                MBWrRegBuf(BaseAdd + 34 + ByteCntr) = CnfgInStr3Prm.DigIN28Str(2 * ByteCntr + 1) And &HFF
                MBWrRegBuf(BaseAdd + 34 + ByteCntr) += ((CUShort(CnfgInStr3Prm.DigIN28Str(2 * ByteCntr + 2)) << 8) And &HFF00)

                MBWrRegBuf(BaseAdd + 44 + ByteCntr) = CnfgInStr3Prm.DigIN29Str(2 * ByteCntr) And &HFF
                MBWrRegBuf(BaseAdd + 44 + ByteCntr) += ((CUShort(CnfgInStr3Prm.DigIN29Str(2 * ByteCntr + 1)) << 8) And &HFF00)

                MBWrRegBuf(BaseAdd + 55 + ByteCntr) = CnfgInStr3Prm.DigIN30Str(2 * ByteCntr + 1) And &HFF
                MBWrRegBuf(BaseAdd + 55 + ByteCntr) += ((CUShort(CnfgInStr3Prm.DigIN30Str(2 * ByteCntr + 2)) << 8) And &HFF00)

                MBWrRegBuf(BaseAdd + 65 + ByteCntr) = CnfgInStr3Prm.DigIN31Str(2 * ByteCntr) And &HFF
                MBWrRegBuf(BaseAdd + 65 + ByteCntr) += ((CUShort(CnfgInStr3Prm.DigIN31Str(2 * ByteCntr + 1)) << 8) And &HFF00)

                MBWrRegBuf(BaseAdd + 76 + ByteCntr) = CnfgInStr3Prm.DigIN32Str(2 * ByteCntr + 1) And &HFF
                MBWrRegBuf(BaseAdd + 76 + ByteCntr) += ((CUShort(CnfgInStr3Prm.DigIN32Str(2 * ByteCntr + 2)) << 8) And &HFF00)

                MBWrRegBuf(BaseAdd + 86 + ByteCntr) = CnfgInStr3Prm.DigIN33Str(2 * ByteCntr) And &HFF
                MBWrRegBuf(BaseAdd + 86 + ByteCntr) += ((CUShort(CnfgInStr3Prm.DigIN33Str(2 * ByteCntr + 1)) << 8) And &HFF00)

                MBWrRegBuf(BaseAdd + 97 + ByteCntr) = CnfgInStr3Prm.DigIN34Str(2 * ByteCntr + 1) And &HFF
                MBWrRegBuf(BaseAdd + 97 + ByteCntr) += ((CUShort(CnfgInStr3Prm.DigIN34Str(2 * ByteCntr + 2)) << 8) And &HFF00)

                MBWrRegBuf(BaseAdd + 107 + ByteCntr) = CnfgInStr3Prm.DigIN35Str(2 * ByteCntr) And &HFF
                MBWrRegBuf(BaseAdd + 107 + ByteCntr) += ((CUShort(CnfgInStr3Prm.DigIN35Str(2 * ByteCntr + 1)) << 8) And &HFF00)

                MBWrRegBuf(BaseAdd + 118 + ByteCntr) = CnfgInStr3Prm.DigIN36Str(2 * ByteCntr + 1) And &HFF
                MBWrRegBuf(BaseAdd + 118 + ByteCntr) += ((CUShort(CnfgInStr3Prm.DigIN36Str(2 * ByteCntr + 2)) << 8) And &HFF00)
            Next ByteCntr

            ' Fills the six shared registers, each joining byte 20 of one string with byte 0 of
            ' the next.
            MBWrRegBuf(BaseAdd + 12) = CnfgInStr3Prm.DigIN25Str(20) And &HFF
            MBWrRegBuf(BaseAdd + 12) += ((CUShort(CnfgInStr3Prm.DigIN26Str(0)) << 8) And &HFF00)

            MBWrRegBuf(BaseAdd + 33) = CnfgInStr3Prm.DigIN27Str(20) And &HFF
            MBWrRegBuf(BaseAdd + 33) += ((CUShort(CnfgInStr3Prm.DigIN28Str(0)) << 8) And &HFF00)

            MBWrRegBuf(BaseAdd + 54) = CnfgInStr3Prm.DigIN29Str(20) And &HFF
            MBWrRegBuf(BaseAdd + 54) += ((CUShort(CnfgInStr3Prm.DigIN30Str(0)) << 8) And &HFF00)

            MBWrRegBuf(BaseAdd + 75) = CnfgInStr3Prm.DigIN31Str(20) And &HFF
            MBWrRegBuf(BaseAdd + 75) += ((CUShort(CnfgInStr3Prm.DigIN32Str(0)) << 8) And &HFF00)

            MBWrRegBuf(BaseAdd + 96) = CnfgInStr3Prm.DigIN33Str(20) And &HFF
            MBWrRegBuf(BaseAdd + 96) += ((CUShort(CnfgInStr3Prm.DigIN34Str(0)) << 8) And &HFF00)

            MBWrRegBuf(BaseAdd + 117) = CnfgInStr3Prm.DigIN35Str(20) And &HFF
            MBWrRegBuf(BaseAdd + 117) += ((CUShort(CnfgInStr3Prm.DigIN36Str(0)) << 8) And &HFF00)

            ' Same byte sum over offsets 2 to 127 as for the InStr2 block, bounded by 64260.
            ChckSum = 0
            For ByteCntr = 2 To 127
                ChckSum = ChckSum + (MBWrRegBuf(BaseAdd + ByteCntr) And &HFF) + (MBWrRegBuf(BaseAdd + ByteCntr) >> 8)
            Next ByteCntr

            ' Stored in the slot after the InStr2 block's sum, so the two checksums sit side by
            ' side at ChckSumBuf(13) and ChckSumBuf(14).
            ChckSumBuf(14) = ChckSum
            RetVal = 1
            Return (RetVal)

        Catch Ex
            If (False) Then MsgBox("InitGetCnfgInStr3Prm() : ---> " & Ex.Message, _
                MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return (0)
        End Try

    End Function

End Class
End Namespace
