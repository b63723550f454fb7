' Moves two 128-register parameter blocks, at base &H380 and &H400, between the register buffers
' and the CnfgSnd45Prm and CnfgSnd67Prm structures. Each block holds two Snd groups with identical
' layouts placed 63 registers apart. The InitSet functions unpack MBRdRegBuf into a structure,
' turning raw 16-bit registers into signed limits and table entries and splitting text registers
' into byte pairs. The InitGet functions pack the structure back into MBWrRegBuf the same way and
' record a byte-sum checksum in ChckSumBuf. Every function returns 0 unless register 0 of its
' block holds 43690, and returns 1 only after all fields are transferred, so any layout change
' must be made identically in all four.
Namespace D9001D
Partial Public Class MainFrm_D100
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the Snd4 and Snd5 fields of the block at &amp;H380; InitSetCnfgSnd45Prm fills it from
    ''' MBRdRegBuf and InitGetCnfgSnd45Prm packs it into MBWrRegBuf.
    ''' </summary>
    Public CnfgSnd45Prm As ConfigStrctr.Snd45PrmStrctr
    ''' <summary>
    ''' Holds the Snd6 and Snd7 fields of the block at &amp;H400, filled by InitSetCnfgSnd67Prm and
    ''' packed by InitGetCnfgSnd67Prm.
    ''' </summary>
    Public CnfgSnd67Prm As ConfigStrctr.Snd67PrmStrctr

    ''' <summary>
    ''' Returns 1 when the whole block was unpacked, and 0 when the marker check fails or an
    ''' exception occurs; in both failure cases the fields read before that point keep their new
    ''' values.
    ''' </summary>
    Private Function InitSetCnfgSnd45Prm() As Byte

        Dim BlckBas As Integer
        Dim M As Integer

        Try
            InitSetCnfgSnd45Prm = 0
            ' Block layout by offset: 0 marker, 1 stored checksum, 2 to 64 the Snd4 group, 65 to
            ' 127 the Snd5 group.
            BlckBas = &H380
            CnfgSnd45Prm.BlockInitMark = MBRdRegBuf(BlckBas + 0)
            CnfgSnd45Prm.BlockChckSum = MBRdRegBuf(BlckBas + 1)
            ' The marker and stored checksum are copied before this test, so they update even when
            ' the rest of the structure is left untouched.
            If Not CnfgSnd45Prm.BlockInitMark = 43690 Then Exit Function

            CnfgSnd45Prm.Snd4TypParam = MBRdRegBuf(BlckBas + 2)
            ' Reinterprets the unsigned register as a signed 16-bit value: 65535 Xor 32768 gives
            ' 32767, minus 32768 gives -1, while 5 gives 32773 minus 32768, which is 5.
            CnfgSnd45Prm.Snd4LowAlrmLim = CShort((MBRdRegBuf(BlckBas + 3) Xor &H8000) - &H8000)
            CnfgSnd45Prm.Snd4LowWarnLim = CShort((MBRdRegBuf(BlckBas + 4) Xor &H8000) - &H8000)
            CnfgSnd45Prm.Snd4HighAlrmLim = CShort((MBRdRegBuf(BlckBas + 5) Xor &H8000) - &H8000)
            CnfgSnd45Prm.Snd4HighWarnLim = CShort((MBRdRegBuf(BlckBas + 6) Xor &H8000) - &H8000)

            ' Offsets 7 to 38 hold 32 signed table entries, decoded the same way as the limits.
            For M = 0 To 31
                CnfgSnd45Prm.Snd4Table(M) = CShort((MBRdRegBuf(BlckBas + 7 + M) Xor &H8000) - &H8000)
            Next M

            For M = 0 To 7
                ' Each text register carries two characters, low byte first. A register of 16961
                ' (66 * 256 + 65) yields 65 at index 2*M and 66 at index 2*M+1; the 8 name
                ' registers at offsets 39 to 46 fill 16 bytes.
                CnfgSnd45Prm.Snd4NameStr(2 * M) = CType(MBRdRegBuf(BlckBas + 39 + M) And 255, Byte)
                CnfgSnd45Prm.Snd4NameStr(2 * M + 1) = (CType((MBRdRegBuf(BlckBas + 39 + M) >> 8), Byte)) And 255
            Next M
            For M = 0 To 8
                ' The two alarm texts use 9 registers each, so 18 bytes: offsets 47 to 55 for the
                ' low text and 56 to 64 for the high text.
                CnfgSnd45Prm.Snd4LowAlrmStr(2 * M) = CType(MBRdRegBuf(BlckBas + 47 + M) And 255, Byte)
                CnfgSnd45Prm.Snd4LowAlrmStr(2 * M + 1) = (CType((MBRdRegBuf(BlckBas + 47 + M) >> 8), Byte)) And 255
            Next M
            For M = 0 To 8
                CnfgSnd45Prm.Snd4HighAlrmStr(2 * M) = CType(MBRdRegBuf(BlckBas + 56 + M) And 255, Byte)
                CnfgSnd45Prm.Snd4HighAlrmStr(2 * M + 1) = (CType((MBRdRegBuf(BlckBas + 56 + M) >> 8), Byte)) And 255
            Next M

            ' The Snd5 group repeats the Snd4 layout shifted by 63 registers, ending at offset
            ' 127.
            CnfgSnd45Prm.Snd5TypParam = MBRdRegBuf(BlckBas + 65)
            CnfgSnd45Prm.Snd5LowAlrmLim = CShort((MBRdRegBuf(BlckBas + 66) Xor &H8000) - &H8000)
            CnfgSnd45Prm.Snd5LowWarnLim = CShort((MBRdRegBuf(BlckBas + 67) Xor &H8000) - &H8000)
            CnfgSnd45Prm.Snd5HighAlrmLim = CShort((MBRdRegBuf(BlckBas + 68) Xor &H8000) - &H8000)
            CnfgSnd45Prm.Snd5HighWarnLim = CShort((MBRdRegBuf(BlckBas + 69) Xor &H8000) - &H8000)

            For M = 0 To 31
                CnfgSnd45Prm.Snd5Table(M) = CShort((MBRdRegBuf(BlckBas + 70 + M) Xor &H8000) - &H8000)
            Next M

            For M = 0 To 7
                CnfgSnd45Prm.Snd5NameStr(2 * M) = CType(MBRdRegBuf(BlckBas + 102 + M) And 255, Byte)
                CnfgSnd45Prm.Snd5NameStr(2 * M + 1) = (CType((MBRdRegBuf(BlckBas + 102 + M) >> 8), Byte)) And 255
            Next M
            For M = 0 To 8
                CnfgSnd45Prm.Snd5LowAlrmStr(2 * M) = CType(MBRdRegBuf(BlckBas + 110 + M) And 255, Byte)
                CnfgSnd45Prm.Snd5LowAlrmStr(2 * M + 1) = (CType((MBRdRegBuf(BlckBas + 110 + M) >> 8), Byte)) And 255
            Next M
            For M = 0 To 8
                CnfgSnd45Prm.Snd5HighAlrmStr(2 * M) = CType(MBRdRegBuf(BlckBas + 119 + M) And 255, Byte)
                CnfgSnd45Prm.Snd5HighAlrmStr(2 * M + 1) = (CType((MBRdRegBuf(BlckBas + 119 + M) >> 8), Byte)) And 255
            Next M

            InitSetCnfgSnd45Prm = 1

        Catch ex As Exception
            ' An exception partway through leaves the structure partly updated.
            InitSetCnfgSnd45Prm = 0
        End Try
    End Function

    ''' <summary>
    ''' Inverse of InitSetCnfgSnd45Prm. It writes offsets 0 to 127 of MBWrRegBuf and keeps the
    ''' computed checksum in ChckSumBuf(8) rather than in the block. It returns 1 on success and 0
    ''' otherwise.
    ''' </summary>
    Private Function InitGetCnfgSnd45Prm() As Byte

        Dim SumTmp As UInt16
        Dim BlckBas As Integer
        Dim M As Integer

        Try

            InitGetCnfgSnd45Prm = 0
            BlckBas = &H380
            MBWrRegBuf(BlckBas + 0) = CnfgSnd45Prm.BlockInitMark
            ' Register 1 is left at 0 here and is not part of the checksum sum below.
            MBWrRegBuf(BlckBas + 1) = 0

            ' With a wrong marker, only registers 0 and 1 are written and the remaining 126 keep
            ' their previous contents.
            If Not CnfgSnd45Prm.BlockInitMark = 43690 Then Exit Function

            MBWrRegBuf(BlckBas + 2) = CnfgSnd45Prm.Snd4TypParam

            ' Masking with &HFFFF yields the two's-complement bit pattern of a negative Short, so
            ' -1 is written as 65535, which the read side decodes back to -1.
            MBWrRegBuf(BlckBas + 3) = CUShort(CnfgSnd45Prm.Snd4LowAlrmLim And &HFFFF)
            MBWrRegBuf(BlckBas + 4) = CUShort(CnfgSnd45Prm.Snd4LowWarnLim And &HFFFF)
            MBWrRegBuf(BlckBas + 5) = CUShort(CnfgSnd45Prm.Snd4HighAlrmLim And &HFFFF)
            MBWrRegBuf(BlckBas + 6) = CUShort(CnfgSnd45Prm.Snd4HighWarnLim And &HFFFF)

            For M = 0 To 31
                MBWrRegBuf(BlckBas + 7 + M) = CUShort(CnfgSnd45Prm.Snd4Table(M) And &HFFFF)
            Next M

            For M = 0 To 7
                ' The shift binds tighter than And, so the odd-index byte becomes the high byte,
                ' and the even-index byte is then added as the low byte: bytes 65 and 66 give
                ' 16961.
                MBWrRegBuf(BlckBas + 39 + M) = CType(CnfgSnd45Prm.Snd4NameStr(2 * M + 1), UInt16) << 8 And &HFF00
                MBWrRegBuf(BlckBas + 39 + M) += CnfgSnd45Prm.Snd4NameStr(2 * M)
            Next M
            For M = 0 To 8
                MBWrRegBuf(BlckBas + 47 + M) = CType(CnfgSnd45Prm.Snd4LowAlrmStr(2 * M + 1), UInt16) << 8 And &HFF00
                MBWrRegBuf(BlckBas + 47 + M) += CnfgSnd45Prm.Snd4LowAlrmStr(2 * M)
            Next M
            For M = 0 To 8
                MBWrRegBuf(BlckBas + 56 + M) = CType(CnfgSnd45Prm.Snd4HighAlrmStr(2 * M + 1), UInt16) << 8 And &HFF00
                MBWrRegBuf(BlckBas + 56 + M) += CnfgSnd45Prm.Snd4HighAlrmStr(2 * M)
            Next M

            ' Snd5 fields go to the same offsets as Snd4 plus 63.
            MBWrRegBuf(BlckBas + 65) = CnfgSnd45Prm.Snd5TypParam
            MBWrRegBuf(BlckBas + 66) = CUShort(CnfgSnd45Prm.Snd5LowAlrmLim And &HFFFF)
            MBWrRegBuf(BlckBas + 67) = CUShort(CnfgSnd45Prm.Snd5LowWarnLim And &HFFFF)
            MBWrRegBuf(BlckBas + 68) = CUShort(CnfgSnd45Prm.Snd5HighAlrmLim And &HFFFF)
            MBWrRegBuf(BlckBas + 69) = CUShort(CnfgSnd45Prm.Snd5HighWarnLim And &HFFFF)

            For M = 0 To 31
                MBWrRegBuf(BlckBas + 70 + M) = CUShort(CnfgSnd45Prm.Snd5Table(M) And &HFFFF)
            Next M

            For M = 0 To 7
                MBWrRegBuf(BlckBas + 102 + M) = CType(CnfgSnd45Prm.Snd5NameStr(2 * M + 1), UInt16) << 8 And &HFF00
                MBWrRegBuf(BlckBas + 102 + M) += CnfgSnd45Prm.Snd5NameStr(2 * M)
            Next M
            For M = 0 To 8
                MBWrRegBuf(BlckBas + 110 + M) = CType(CnfgSnd45Prm.Snd5LowAlrmStr(2 * M + 1), UInt16) << 8 And &HFF00
                MBWrRegBuf(BlckBas + 110 + M) += CnfgSnd45Prm.Snd5LowAlrmStr(2 * M)
            Next M
            For M = 0 To 8
                MBWrRegBuf(BlckBas + 119 + M) = CType(CnfgSnd45Prm.Snd5HighAlrmStr(2 * M + 1), UInt16) << 8 And &HFF00
                MBWrRegBuf(BlckBas + 119 + M) += CnfgSnd45Prm.Snd5HighAlrmStr(2 * M)
            Next M

            SumTmp = 0
            ' Adds the low and high byte of every register from offset 2 to 127 exactly as just
            ' written. The largest possible total is 126 * 510 = 64260, which fits in a UInt16, so
            ' the conversion cannot overflow.
            For M = 2 To 127
                SumTmp = CType(SumTmp + (MBWrRegBuf(BlckBas + M) And &HFF) + CType(MBWrRegBuf(BlckBas + M) >> 8, UInt16), UInt16)
            Next M
            ' Slot 8 belongs to the &H380 block and slot 9 to the &H400 block.
            ChckSumBuf(8) = SumTmp

            InitGetCnfgSnd45Prm = 1

        Catch ex As Exception
            ' An exception after the marker check can leave MBWrRegBuf partly written and
            ' ChckSumBuf(8) unchanged.
            InitGetCnfgSnd45Prm = 0
        End Try
    End Function


    ''' <summary>
    ''' Same unpacking as InitSetCnfgSnd45Prm, applied to the block at &amp;H400 and the Snd6 and
    ''' Snd7 fields; it returns 1 on success and 0 on a marker mismatch or exception.
    ''' </summary>
    Private Function InitSetCnfgSnd67Prm() As Byte

        Dim BlckBas As Integer
        Dim M As Integer

        Try
            InitSetCnfgSnd67Prm = 0
            BlckBas = &H400
            CnfgSnd67Prm.BlockInitMark = MBRdRegBuf(BlckBas + 0)
            CnfgSnd67Prm.BlockChckSum = MBRdRegBuf(BlckBas + 1)
            ' As in the &H380 block, the marker and stored checksum are already copied when this
            ' check exits early.
            If Not CnfgSnd67Prm.BlockInitMark = 43690 Then Exit Function

            CnfgSnd67Prm.Snd6TypParam = MBRdRegBuf(BlckBas + 2)
            ' Uses the same signed conversion as the other block, so register 65535 becomes -1.
            CnfgSnd67Prm.Snd6LowAlrmLim = CShort((MBRdRegBuf(BlckBas + 3) Xor &H8000) - &H8000)
            CnfgSnd67Prm.Snd6LowWarnLim = CShort((MBRdRegBuf(BlckBas + 4) Xor &H8000) - &H8000)
            CnfgSnd67Prm.Snd6HighAlrmLim = CShort((MBRdRegBuf(BlckBas + 5) Xor &H8000) - &H8000)
            CnfgSnd67Prm.Snd6HighWarnLim = CShort((MBRdRegBuf(BlckBas + 6) Xor &H8000) - &H8000)

            For M = 0 To 31
                CnfgSnd67Prm.Snd6Table(M) = CShort((MBRdRegBuf(BlckBas + 7 + M) Xor &H8000) - &H8000)
            Next M

            For M = 0 To 7
                ' Text decoding puts the low byte at the even index and the high byte at the odd
                ' index.
                CnfgSnd67Prm.Snd6NameStr(2 * M) = CType(MBRdRegBuf(BlckBas + 39 + M) And 255, Byte)
                CnfgSnd67Prm.Snd6NameStr(2 * M + 1) = (CType((MBRdRegBuf(BlckBas + 39 + M) >> 8), Byte)) And 255
            Next M
            For M = 0 To 8
                CnfgSnd67Prm.Snd6LowAlrmStr(2 * M) = CType(MBRdRegBuf(BlckBas + 47 + M) And 255, Byte)
                CnfgSnd67Prm.Snd6LowAlrmStr(2 * M + 1) = (CType((MBRdRegBuf(BlckBas + 47 + M) >> 8), Byte)) And 255
            Next M
            For M = 0 To 8
                CnfgSnd67Prm.Snd6HighAlrmStr(2 * M) = CType(MBRdRegBuf(BlckBas + 56 + M) And 255, Byte)
                CnfgSnd67Prm.Snd6HighAlrmStr(2 * M + 1) = (CType((MBRdRegBuf(BlckBas + 56 + M) >> 8), Byte)) And 255
            Next M

            ' The Snd7 group starts 63 registers after the Snd6 group.
            CnfgSnd67Prm.Snd7TypParam = MBRdRegBuf(BlckBas + 65)
            CnfgSnd67Prm.Snd7LowAlrmLim = CShort((MBRdRegBuf(BlckBas + 66) Xor &H8000) - &H8000)
            CnfgSnd67Prm.Snd7LowWarnLim = CShort((MBRdRegBuf(BlckBas + 67) Xor &H8000) - &H8000)
            CnfgSnd67Prm.Snd7HighAlrmLim = CShort((MBRdRegBuf(BlckBas + 68) Xor &H8000) - &H8000)
            CnfgSnd67Prm.Snd7HighWarnLim = CShort((MBRdRegBuf(BlckBas + 69) Xor &H8000) - &H8000)

            For M = 0 To 31
                CnfgSnd67Prm.Snd7Table(M) = CShort((MBRdRegBuf(BlckBas + 70 + M) Xor &H8000) - &H8000)
            Next M

            For M = 0 To 7
                CnfgSnd67Prm.Snd7NameStr(2 * M) = CType(MBRdRegBuf(BlckBas + 102 + M) And 255, Byte)
                CnfgSnd67Prm.Snd7NameStr(2 * M + 1) = (CType((MBRdRegBuf(BlckBas + 102 + M) >> 8), Byte)) And 255
            Next M
            For M = 0 To 8
                CnfgSnd67Prm.Snd7LowAlrmStr(2 * M) = CType(MBRdRegBuf(BlckBas + 110 + M) And 255, Byte)
                CnfgSnd67Prm.Snd7LowAlrmStr(2 * M + 1) = (CType((MBRdRegBuf(BlckBas + 110 + M) >> 8), Byte)) And 255
            Next M
            For M = 0 To 8
                CnfgSnd67Prm.Snd7HighAlrmStr(2 * M) = CType(MBRdRegBuf(BlckBas + 119 + M) And 255, Byte)
                CnfgSnd67Prm.Snd7HighAlrmStr(2 * M + 1) = (CType((MBRdRegBuf(BlckBas + 119 + M) >> 8), Byte)) And 255
            Next M

            InitSetCnfgSnd67Prm = 1

        Catch ex As Exception
            InitSetCnfgSnd67Prm = 0
        End Try
    End Function

    ''' <summary>
    ''' Packs CnfgSnd67Prm into MBWrRegBuf at &amp;H400 with the same layout and byte order as
    ''' InitGetCnfgSnd45Prm; the checksum goes to ChckSumBuf(9).
    ''' </summary>
    Private Function InitGetCnfgSnd67Prm() As Byte

        Dim SumTmp As UInt16
        Dim BlckBas As Integer
        Dim M As Integer

        Try

            InitGetCnfgSnd67Prm = 0
            BlckBas = &H400
            MBWrRegBuf(BlckBas + 0) = CnfgSnd67Prm.BlockInitMark
            MBWrRegBuf(BlckBas + 1) = 0

            ' On a marker mismatch, only the marker and a zero checksum register are written
            ' before returning 0.
            If Not CnfgSnd67Prm.BlockInitMark = 43690 Then Exit Function

            MBWrRegBuf(BlckBas + 2) = CnfgSnd67Prm.Snd6TypParam

            ' Negative limits are stored as their 16-bit two's-complement pattern, so -2 becomes
            ' 65534.
            MBWrRegBuf(BlckBas + 3) = CUShort(CnfgSnd67Prm.Snd6LowAlrmLim And &HFFFF)
            MBWrRegBuf(BlckBas + 4) = CUShort(CnfgSnd67Prm.Snd6LowWarnLim And &HFFFF)
            MBWrRegBuf(BlckBas + 5) = CUShort(CnfgSnd67Prm.Snd6HighAlrmLim And &HFFFF)
            MBWrRegBuf(BlckBas + 6) = CUShort(CnfgSnd67Prm.Snd6HighWarnLim And &HFFFF)

            For M = 0 To 31
                MBWrRegBuf(BlckBas + 7 + M) = CUShort(CnfgSnd67Prm.Snd6Table(M) And &HFFFF)
            Next M

            For M = 0 To 7
                MBWrRegBuf(BlckBas + 39 + M) = CType(CnfgSnd67Prm.Snd6NameStr(2 * M + 1), UInt16) << 8 And &HFF00
                MBWrRegBuf(BlckBas + 39 + M) += CnfgSnd67Prm.Snd6NameStr(2 * M)
            Next M
            For M = 0 To 8
                MBWrRegBuf(BlckBas + 47 + M) = CType(CnfgSnd67Prm.Snd6LowAlrmStr(2 * M + 1), UInt16) << 8 And &HFF00
                MBWrRegBuf(BlckBas + 47 + M) += CnfgSnd67Prm.Snd6LowAlrmStr(2 * M)
            Next M
            For M = 0 To 8
                MBWrRegBuf(BlckBas + 56 + M) = CType(CnfgSnd67Prm.Snd6HighAlrmStr(2 * M + 1), UInt16) << 8 And &HFF00
                MBWrRegBuf(BlckBas + 56 + M) += CnfgSnd67Prm.Snd6HighAlrmStr(2 * M)
            Next M

            MBWrRegBuf(BlckBas + 65) = CnfgSnd67Prm.Snd7TypParam

            MBWrRegBuf(BlckBas + 66) = CUShort(CnfgSnd67Prm.Snd7LowAlrmLim And &HFFFF)
            MBWrRegBuf(BlckBas + 67) = CUShort(CnfgSnd67Prm.Snd7LowWarnLim And &HFFFF)
            MBWrRegBuf(BlckBas + 68) = CUShort(CnfgSnd67Prm.Snd7HighAlrmLim And &HFFFF)
            MBWrRegBuf(BlckBas + 69) = CUShort(CnfgSnd67Prm.Snd7HighWarnLim And &HFFFF)

            For M = 0 To 31
                MBWrRegBuf(BlckBas + 70 + M) = CUShort(CnfgSnd67Prm.Snd7Table(M) And &HFFFF)
            Next M

            For M = 0 To 7
                ' The odd-index byte goes to the high half and the even-index byte to the low
                ' half, matching the decoding in InitSetCnfgSnd67Prm.
                MBWrRegBuf(BlckBas + 102 + M) = CType(CnfgSnd67Prm.Snd7NameStr(2 * M + 1), UInt16) << 8 And &HFF00
                MBWrRegBuf(BlckBas + 102 + M) += CnfgSnd67Prm.Snd7NameStr(2 * M)
            Next M

            For M = 0 To 8
                MBWrRegBuf(BlckBas + 110 + M) = CType(CnfgSnd67Prm.Snd7LowAlrmStr(2 * M + 1), UInt16) << 8 And &HFF00
                MBWrRegBuf(BlckBas + 110 + M) += CnfgSnd67Prm.Snd7LowAlrmStr(2 * M)
            Next M

            For M = 0 To 8
                MBWrRegBuf(BlckBas + 119 + M) = CType(CnfgSnd67Prm.Snd7HighAlrmStr(2 * M + 1), UInt16) << 8 And &HFF00
                MBWrRegBuf(BlckBas + 119 + M) += CnfgSnd67Prm.Snd7HighAlrmStr(2 * M)
            Next M

            SumTmp = 0
            ' The byte sum covers offsets 2 to 127 only, so the marker and checksum registers do
            ' not affect it; the maximum of 64260 stays within UInt16.
            For M = 2 To 127
                SumTmp = CType(SumTmp + (MBWrRegBuf(BlckBas + M) And &HFF) + CType(MBWrRegBuf(BlckBas + M) >> 8, UInt16), UInt16)
            Next M

            ' This value is kept in ChckSumBuf and not stored in register 1 of the block.
            ChckSumBuf(9) = SumTmp

            InitGetCnfgSnd67Prm = 1

        Catch ex As Exception
            InitGetCnfgSnd67Prm = 0
        End Try
    End Function
End Class
End Namespace
