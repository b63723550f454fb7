' Copies two 128-word configuration blocks between the register buffers and the form's structures:
' the Send4/Send5 block at register 896 and the Send6/Send7 block at 1024. Each block has two
' methods. The InitSet method unpacks MBRdRegBuf into the public structure, and the InitGet method
' packs that structure into MBWrRegBuf and stores a byte checksum in ChckSumBuf. Both blocks use
' one layout: word 0 holds the mark &HAAAA, word 1 holds a checksum, and two 63-word sections
' follow at offsets 2 and 65. Each method returns 1 on success and 0 when the mark is missing or
' an exception is caught.
Namespace D9001D

    Partial Public Class MainFrm_D510
        Inherits System.Windows.Forms.Form

#Region "--- Configuration - Send4 & Send5 ---"

        ' Configuration Send4 & Send5
        Public CnfgSnd45Prm As ConfigStrctr.Snd45PrmStrctr
        ''' <summary>
        ''' Filled by InitSetCnfgSnd67Prm and read by InitGetCnfgSnd67Prm. Like CnfgSnd45Prm it is
        ''' public, so other code can change it between those two calls and the changes reach
        ''' MBWrRegBuf.
        ''' </summary>
        Public CnfgSnd67Prm As ConfigStrctr.Snd67PrmStrctr

        ''' <summary>
        ''' Unpacks words 896..1023 of MBRdRegBuf into CnfgSnd45Prm. Unsigned registers become
        ''' signed Shorts, and text words are split into byte arrays.
        ''' </summary>
        Private Function InitSetCnfgSnd45Prm() As Byte

            Dim n As Integer
            Dim i As Integer

            Try
                ' Default result, so both the early Exit Function and a failure part way through
                ' report 0.
                InitSetCnfgSnd45Prm = 0

                ' Start Address 0x380
                n = 896

                CnfgSnd45Prm.BlockInitMark = MBVariable.MBRdRegBuf(n + 0)
                CnfgSnd45Prm.BlockChckSum = MBVariable.MBRdRegBuf(n + 1)

                ' The mark is checked only after both header words are stored. A rejected block
                ' therefore still updates BlockInitMark and BlockChckSum, but no parameter field.
                If (CnfgSnd45Prm.BlockInitMark <> &HAAAA) Then Exit Function

                CnfgSnd45Prm.Snd4TypParam = CType(MBVariable.MBRdRegBuf(n + 2), UShort)
                ' Reinterprets the 16-bit register as signed. 65534 Xor &H8000 is 32766, and 32766
                ' - 32768 gives -2. For 5, the Xor gives 32773, and subtracting 32768 gives 5
                ' again.
                CnfgSnd45Prm.Snd4LowAlrmLim = CShort((MBVariable.MBRdRegBuf(n + 3) Xor &H8000) - &H8000)
                CnfgSnd45Prm.Snd4LowWarnLim = CShort((MBVariable.MBRdRegBuf(n + 4) Xor &H8000) - &H8000)
                CnfgSnd45Prm.Snd4HighAlrmLim = CShort((MBVariable.MBRdRegBuf(n + 5) Xor &H8000) - &H8000)
                CnfgSnd45Prm.Snd4HighWarnLim = CShort((MBVariable.MBRdRegBuf(n + 6) Xor &H8000) - &H8000)
                ' Words 7..38 hold the 32 table entries, each converted to signed in the same way.
                For i = 0 To 31
                    CnfgSnd45Prm.Snd4Table(i) = CShort((MBVariable.MBRdRegBuf(n + 7 + i) Xor &H8000) - &H8000)
                Next

                For i = 0 To 7
                    ' Text is stored two bytes per word, low byte first. A word of &H4241 puts 65
                    ' at the even index and 66 at the odd one, so 8 words fill 16 name bytes.
                    CnfgSnd45Prm.Snd4NameStr(i * 2 + 0) = (MBVariable.MBRdRegBuf(n + 39 + i) And &HFF)
                    CnfgSnd45Prm.Snd4NameStr(i * 2 + 1) = ((MBVariable.MBRdRegBuf(n + 39 + i) >> 8) And &HFF)
                Next
                For i = 0 To 8
                    ' Words 47..55 give 18 bytes. The high alarm text then starts right after, at
                    ' word 56.
                    CnfgSnd45Prm.Snd4LowAlrmStr(i * 2 + 0) = (MBVariable.MBRdRegBuf(n + 47 + i) And &HFF)
                    CnfgSnd45Prm.Snd4LowAlrmStr(i * 2 + 1) = ((MBVariable.MBRdRegBuf(n + 47 + i) >> 8) And &HFF)
                Next
                For i = 0 To 8
                    CnfgSnd45Prm.Snd4HighAlrmStr(i * 2 + 0) = (MBVariable.MBRdRegBuf(n + 56 + i) And &HFF)
                    CnfgSnd45Prm.Snd4HighAlrmStr(i * 2 + 1) = ((MBVariable.MBRdRegBuf(n + 56 + i) >> 8) And &HFF)
                Next

                ' The Send5 section repeats the Send4 layout 63 words later (2 + 63 = 65), so
                ' every Snd5 offset is its Snd4 offset plus 63. The section ends at word 127, the
                ' last word of the block.
                CnfgSnd45Prm.Snd5TypParam = CType(MBVariable.MBRdRegBuf(n + 65), UShort)
                CnfgSnd45Prm.Snd5LowAlrmLim = CShort((MBVariable.MBRdRegBuf(n + 66) Xor &H8000) - &H8000)
                CnfgSnd45Prm.Snd5LowWarnLim = CShort((MBVariable.MBRdRegBuf(n + 67) Xor &H8000) - &H8000)
                CnfgSnd45Prm.Snd5HighAlrmLim = CShort((MBVariable.MBRdRegBuf(n + 68) Xor &H8000) - &H8000)
                CnfgSnd45Prm.Snd5HighWarnLim = CShort((MBVariable.MBRdRegBuf(n + 69) Xor &H8000) - &H8000)
                For i = 0 To 31
                    CnfgSnd45Prm.Snd5Table(i) = CShort((MBVariable.MBRdRegBuf(n + 70 + i) Xor &H8000) - &H8000)
                Next

                For i = 0 To 7
                    CnfgSnd45Prm.Snd5NameStr(i * 2 + 0) = (MBVariable.MBRdRegBuf(n + 102 + i) And &HFF)
                    CnfgSnd45Prm.Snd5NameStr(i * 2 + 1) = ((MBVariable.MBRdRegBuf(n + 102 + i) >> 8) And &HFF)
                Next
                For i = 0 To 8
                    CnfgSnd45Prm.Snd5LowAlrmStr(i * 2 + 0) = (MBVariable.MBRdRegBuf(n + 110 + i) And &HFF)
                    CnfgSnd45Prm.Snd5LowAlrmStr(i * 2 + 1) = ((MBVariable.MBRdRegBuf(n + 110 + i) >> 8) And &HFF)
                Next
                For i = 0 To 8
                    CnfgSnd45Prm.Snd5HighAlrmStr(i * 2 + 0) = (MBVariable.MBRdRegBuf(n + 119 + i) And &HFF)
                    CnfgSnd45Prm.Snd5HighAlrmStr(i * 2 + 1) = ((MBVariable.MBRdRegBuf(n + 119 + i) >> 8) And &HFF)
                Next

                ' Reached only when every word of the block was read without an exception.
                InitSetCnfgSnd45Prm = 1

                Exit Function

            Catch ex As Exception
                ' An exception, such as a structure array that is unallocated or shorter than the
                ' indexes used, returns 0. Fields assigned before it keep their new values.
                Return 0
            End Try

        End Function

        ''' <summary>
        ''' Inverse of InitSetCnfgSnd45Prm. It writes CnfgSnd45Prm to MBWrRegBuf at the same
        ''' offsets, then sums the written bytes into ChckSumBuf(8).
        ''' </summary>
        Private Function InitGetCnfgSnd45Prm() As Byte

            Dim n As Integer
            Dim i As Integer
            Dim ChckSum As UShort

            Try
                InitGetCnfgSnd45Prm = 0

                ' Start Address 0x380
                n = 896

                MBVariable.MBWrRegBuf(n + 0) = Me.CnfgSnd45Prm.BlockInitMark
                ' Word 1 is always written as 0. The computed sum goes only to ChckSumBuf(8).
                MBVariable.MBWrRegBuf(n + 1) = 0

                ' With no mark, only words 0 and 1 are written, ChckSumBuf(8) keeps its previous
                ' value, and 0 is returned.
                If (Me.CnfgSnd45Prm.BlockInitMark <> &HAAAA) Then Exit Function

                MBVariable.MBWrRegBuf(n + 2) = Me.CnfgSnd45Prm.Snd4TypParam
                ' The &HFFFF mask turns a negative Short into its 16-bit pattern before CUShort,
                ' so -2 becomes 65534. Converting -2 directly would overflow and end in the catch.
                MBVariable.MBWrRegBuf(n + 3) = CUShort(Me.CnfgSnd45Prm.Snd4LowAlrmLim And &HFFFF)
                MBVariable.MBWrRegBuf(n + 4) = CUShort(Me.CnfgSnd45Prm.Snd4LowWarnLim And &HFFFF)
                MBVariable.MBWrRegBuf(n + 5) = CUShort(Me.CnfgSnd45Prm.Snd4HighAlrmLim And &HFFFF)
                MBVariable.MBWrRegBuf(n + 6) = CUShort(Me.CnfgSnd45Prm.Snd4HighWarnLim And &HFFFF)
                For i = 0 To 31
                    MBVariable.MBWrRegBuf(n + 7 + i) = CUShort(Me.CnfgSnd45Prm.Snd4Table(i) And &HFFFF)
                Next

                For i = 0 To 7
                    ' The odd-index byte goes to the high half, and the even-index byte is then
                    ' added as the low half, the reverse of the read side. Bytes 65 and 66 give 66
                    ' * 256 + 65 = 16961.
                    MBVariable.MBWrRegBuf(n + 39 + i) = CUShort(Me.CnfgSnd45Prm.Snd4NameStr(i * 2 + 1)) << 8 And &HFF00US
                    MBVariable.MBWrRegBuf(n + 39 + i) += Me.CnfgSnd45Prm.Snd4NameStr(i * 2 + 0)
                Next
                For i = 0 To 8
                    MBVariable.MBWrRegBuf(n + 47 + i) = CUShort(Me.CnfgSnd45Prm.Snd4LowAlrmStr(i * 2 + 1)) << 8 And &HFF00US
                    MBVariable.MBWrRegBuf(n + 47 + i) += Me.CnfgSnd45Prm.Snd4LowAlrmStr(i * 2 + 0)
                Next
                For i = 0 To 8
                    MBVariable.MBWrRegBuf(n + 56 + i) = CUShort(Me.CnfgSnd45Prm.Snd4HighAlrmStr(i * 2 + 1)) << 8 And &HFF00US
                    MBVariable.MBWrRegBuf(n + 56 + i) += Me.CnfgSnd45Prm.Snd4HighAlrmStr(i * 2 + 0)
                Next

                ' The Send5 fields go to the same offsets plus 63, matching InitSetCnfgSnd45Prm.
                MBVariable.MBWrRegBuf(n + 65) = Me.CnfgSnd45Prm.Snd5TypParam
                MBVariable.MBWrRegBuf(n + 66) = CUShort(Me.CnfgSnd45Prm.Snd5LowAlrmLim And &HFFFF)
                MBVariable.MBWrRegBuf(n + 67) = CUShort(Me.CnfgSnd45Prm.Snd5LowWarnLim And &HFFFF)
                MBVariable.MBWrRegBuf(n + 68) = CUShort(Me.CnfgSnd45Prm.Snd5HighAlrmLim And &HFFFF)
                MBVariable.MBWrRegBuf(n + 69) = CUShort(Me.CnfgSnd45Prm.Snd5HighWarnLim And &HFFFF)
                For i = 0 To 31
                    MBVariable.MBWrRegBuf(n + 70 + i) = CUShort(Me.CnfgSnd45Prm.Snd5Table(i) And &HFFFF)
                Next

                For i = 0 To 7
                    MBVariable.MBWrRegBuf(n + 102 + i) = CUShort(Me.CnfgSnd45Prm.Snd5NameStr(i * 2 + 1)) << 8 And &HFF00US
                    MBVariable.MBWrRegBuf(n + 102 + i) += Me.CnfgSnd45Prm.Snd5NameStr(i * 2 + 0)
                Next
                For i = 0 To 8
                    MBVariable.MBWrRegBuf(n + 110 + i) = CUShort(Me.CnfgSnd45Prm.Snd5LowAlrmStr(i * 2 + 1)) << 8 And &HFF00US
                    MBVariable.MBWrRegBuf(n + 110 + i) += Me.CnfgSnd45Prm.Snd5LowAlrmStr(i * 2 + 0)
                Next
                For i = 0 To 8
                    MBVariable.MBWrRegBuf(n + 119 + i) = CUShort(Me.CnfgSnd45Prm.Snd5HighAlrmStr(i * 2 + 1)) << 8 And &HFF00US
                    MBVariable.MBWrRegBuf(n + 119 + i) += Me.CnfgSnd45Prm.Snd5HighAlrmStr(i * 2 + 0)
                Next

                ' Adds the low and high bytes of words 2..127, which leaves out the two header
                ' words. The total is at most 126 * 2 * 255 = 64260, so the UShort sum cannot
                ' overflow.
                ChckSum = 0US
                For i = 2 To 127
                    ChckSum += (MBVariable.MBWrRegBuf(n + i) And &HFF)
                    ChckSum += (MBVariable.MBWrRegBuf(n + i) >> 8)
                Next
                ' Slot 8 belongs to this block; the Send6/Send7 block uses slot 9.
                Me.ChckSumBuf(8) = ChckSum

                ' The buffer and ChckSumBuf(8) have both been fully updated by this point.
                InitGetCnfgSnd45Prm = 1

                Exit Function

            Catch ex As Exception
                Return 0
            End Try

        End Function

        ''' <summary>
        ''' Same unpacking as InitSetCnfgSnd45Prm, applied to words 1024..1151 and CnfgSnd67Prm. The
        ''' block at 896 ends at 1023, so the two blocks sit side by side without overlap.
        ''' </summary>
        Private Function InitSetCnfgSnd67Prm() As Byte

            Dim n As Integer
            Dim i As Integer

            Try
                InitSetCnfgSnd67Prm = 0

                ' Start Address 0x400
                n = 1024

                CnfgSnd67Prm.BlockInitMark = MBVariable.MBRdRegBuf(n + 0)
                CnfgSnd67Prm.BlockChckSum = MBVariable.MBRdRegBuf(n + 1)

                ' A missing mark updates only the two header fields and returns 0.
                If (CnfgSnd67Prm.BlockInitMark <> &HAAAA) Then Exit Function

                ' Send6 uses the offsets of Send4, and Send7 from word 65 uses the offsets of
                ' Send5.
                CnfgSnd67Prm.Snd6TypParam = CType(MBVariable.MBRdRegBuf(n + 2), UShort)
                CnfgSnd67Prm.Snd6LowAlrmLim = CShort((MBVariable.MBRdRegBuf(n + 3) Xor &H8000) - &H8000)
                CnfgSnd67Prm.Snd6LowWarnLim = CShort((MBVariable.MBRdRegBuf(n + 4) Xor &H8000) - &H8000)
                CnfgSnd67Prm.Snd6HighAlrmLim = CShort((MBVariable.MBRdRegBuf(n + 5) Xor &H8000) - &H8000)
                CnfgSnd67Prm.Snd6HighWarnLim = CShort((MBVariable.MBRdRegBuf(n + 6) Xor &H8000) - &H8000)
                For i = 0 To 31
                    CnfgSnd67Prm.Snd6Table(i) = CShort((MBVariable.MBRdRegBuf(n + 7 + i) Xor &H8000) - &H8000)
                Next

                For i = 0 To 7
                    CnfgSnd67Prm.Snd6NameStr(i * 2 + 0) = (MBVariable.MBRdRegBuf(n + 39 + i) And &HFF)
                    CnfgSnd67Prm.Snd6NameStr(i * 2 + 1) = ((MBVariable.MBRdRegBuf(n + 39 + i) >> 8) And &HFF)
                Next
                For i = 0 To 8
                    CnfgSnd67Prm.Snd6LowAlrmStr(i * 2 + 0) = (MBVariable.MBRdRegBuf(n + 47 + i) And &HFF)
                    CnfgSnd67Prm.Snd6LowAlrmStr(i * 2 + 1) = ((MBVariable.MBRdRegBuf(n + 47 + i) >> 8) And &HFF)
                Next
                For i = 0 To 8
                    CnfgSnd67Prm.Snd6HighAlrmStr(i * 2 + 0) = (MBVariable.MBRdRegBuf(n + 56 + i) And &HFF)
                    CnfgSnd67Prm.Snd6HighAlrmStr(i * 2 + 1) = ((MBVariable.MBRdRegBuf(n + 56 + i) >> 8) And &HFF)
                Next

                ' The Send7 section occupies words 65..127 of this block.
                CnfgSnd67Prm.Snd7TypParam = CType(MBVariable.MBRdRegBuf(n + 65), UShort)
                CnfgSnd67Prm.Snd7LowAlrmLim = CShort((MBVariable.MBRdRegBuf(n + 66) Xor &H8000) - &H8000)
                CnfgSnd67Prm.Snd7LowWarnLim = CShort((MBVariable.MBRdRegBuf(n + 67) Xor &H8000) - &H8000)
                CnfgSnd67Prm.Snd7HighAlrmLim = CShort((MBVariable.MBRdRegBuf(n + 68) Xor &H8000) - &H8000)
                CnfgSnd67Prm.Snd7HighWarnLim = CShort((MBVariable.MBRdRegBuf(n + 69) Xor &H8000) - &H8000)
                For i = 0 To 31
                    CnfgSnd67Prm.Snd7Table(i) = CShort((MBVariable.MBRdRegBuf(n + 70 + i) Xor &H8000) - &H8000)
                Next

                For i = 0 To 7
                    CnfgSnd67Prm.Snd7NameStr(i * 2 + 0) = (MBVariable.MBRdRegBuf(n + 102 + i) And &HFF)
                    CnfgSnd67Prm.Snd7NameStr(i * 2 + 1) = ((MBVariable.MBRdRegBuf(n + 102 + i) >> 8) And &HFF)
                Next
                For i = 0 To 8
                    CnfgSnd67Prm.Snd7LowAlrmStr(i * 2 + 0) = (MBVariable.MBRdRegBuf(n + 110 + i) And &HFF)
                    CnfgSnd67Prm.Snd7LowAlrmStr(i * 2 + 1) = ((MBVariable.MBRdRegBuf(n + 110 + i) >> 8) And &HFF)
                Next
                For i = 0 To 8
                    CnfgSnd67Prm.Snd7HighAlrmStr(i * 2 + 0) = (MBVariable.MBRdRegBuf(n + 119 + i) And &HFF)
                    CnfgSnd67Prm.Snd7HighAlrmStr(i * 2 + 1) = ((MBVariable.MBRdRegBuf(n + 119 + i) >> 8) And &HFF)
                Next

                InitSetCnfgSnd67Prm = 1

                Exit Function

            Catch ex As Exception
                ' Any exception returns 0, leaving the fields already assigned in their new state.
                Return 0
            End Try

        End Function

        ''' <summary>
        ''' Packs CnfgSnd67Prm into MBWrRegBuf at 1024 with the same layout, masking and byte order
        ''' as InitGetCnfgSnd45Prm, and records its byte sum in ChckSumBuf(9).
        ''' </summary>
        Private Function InitGetCnfgSnd67Prm() As Byte

            Dim n As Integer
            Dim i As Integer
            Dim ChckSum As UShort

            Try
                InitGetCnfgSnd67Prm = 0

                ' Start Address 0x400
                n = 1024

                MBVariable.MBWrRegBuf(n + 0) = Me.CnfgSnd67Prm.BlockInitMark
                MBVariable.MBWrRegBuf(n + 1) = 0

                ' Without the mark, words 2..127 of this block and ChckSumBuf(9) are left
                ' unchanged.
                If (Me.CnfgSnd67Prm.BlockInitMark <> &HAAAA) Then Exit Function

                MBVariable.MBWrRegBuf(n + 2) = Me.CnfgSnd67Prm.Snd6TypParam
                ' The mask is needed because negative limits would make CUShort overflow.
                MBVariable.MBWrRegBuf(n + 3) = CUShort(Me.CnfgSnd67Prm.Snd6LowAlrmLim And &HFFFF)
                MBVariable.MBWrRegBuf(n + 4) = CUShort(Me.CnfgSnd67Prm.Snd6LowWarnLim And &HFFFF)
                MBVariable.MBWrRegBuf(n + 5) = CUShort(Me.CnfgSnd67Prm.Snd6HighAlrmLim And &HFFFF)
                MBVariable.MBWrRegBuf(n + 6) = CUShort(Me.CnfgSnd67Prm.Snd6HighWarnLim And &HFFFF)
                For i = 0 To 31
                    MBVariable.MBWrRegBuf(n + 7 + i) = CUShort(Me.CnfgSnd67Prm.Snd6Table(i) And &HFFFF)
                Next

                For i = 0 To 7
                    ' High byte from the odd index, low byte from the even one.
                    MBVariable.MBWrRegBuf(n + 39 + i) = CUShort(Me.CnfgSnd67Prm.Snd6NameStr(i * 2 + 1)) << 8 And &HFF00US
                    MBVariable.MBWrRegBuf(n + 39 + i) += Me.CnfgSnd67Prm.Snd6NameStr(i * 2 + 0)
                Next
                For i = 0 To 8
                    MBVariable.MBWrRegBuf(n + 47 + i) = CUShort(Me.CnfgSnd67Prm.Snd6LowAlrmStr(i * 2 + 1)) << 8 And &HFF00US
                    MBVariable.MBWrRegBuf(n + 47 + i) += Me.CnfgSnd67Prm.Snd6LowAlrmStr(i * 2 + 0)
                Next
                For i = 0 To 8
                    MBVariable.MBWrRegBuf(n + 56 + i) = CUShort(Me.CnfgSnd67Prm.Snd6HighAlrmStr(i * 2 + 1)) << 8 And &HFF00US
                    MBVariable.MBWrRegBuf(n + 56 + i) += Me.CnfgSnd67Prm.Snd6HighAlrmStr(i * 2 + 0)
                Next

                MBVariable.MBWrRegBuf(n + 65) = Me.CnfgSnd67Prm.Snd7TypParam
                MBVariable.MBWrRegBuf(n + 66) = CUShort(Me.CnfgSnd67Prm.Snd7LowAlrmLim And &HFFFF)
                MBVariable.MBWrRegBuf(n + 67) = CUShort(Me.CnfgSnd67Prm.Snd7LowWarnLim And &HFFFF)
                MBVariable.MBWrRegBuf(n + 68) = CUShort(Me.CnfgSnd67Prm.Snd7HighAlrmLim And &HFFFF)
                MBVariable.MBWrRegBuf(n + 69) = CUShort(Me.CnfgSnd67Prm.Snd7HighWarnLim And &HFFFF)
                For i = 0 To 31
                    MBVariable.MBWrRegBuf(n + 70 + i) = CUShort(Me.CnfgSnd67Prm.Snd7Table(i) And &HFFFF)
                Next

                For i = 0 To 7
                    MBVariable.MBWrRegBuf(n + 102 + i) = CUShort(Me.CnfgSnd67Prm.Snd7NameStr(i * 2 + 1)) << 8 And &HFF00US
                    MBVariable.MBWrRegBuf(n + 102 + i) += Me.CnfgSnd67Prm.Snd7NameStr(i * 2 + 0)
                Next
                For i = 0 To 8
                    MBVariable.MBWrRegBuf(n + 110 + i) = CUShort(Me.CnfgSnd67Prm.Snd7LowAlrmStr(i * 2 + 1)) << 8 And &HFF00US
                    MBVariable.MBWrRegBuf(n + 110 + i) += Me.CnfgSnd67Prm.Snd7LowAlrmStr(i * 2 + 0)
                Next
                For i = 0 To 8
                    MBVariable.MBWrRegBuf(n + 119 + i) = CUShort(Me.CnfgSnd67Prm.Snd7HighAlrmStr(i * 2 + 1)) << 8 And &HFF00US
                    MBVariable.MBWrRegBuf(n + 119 + i) += Me.CnfgSnd67Prm.Snd7HighAlrmStr(i * 2 + 0)
                Next

                ' Same byte sum over words 2..127, at most 64260, so it cannot overflow.
                ChckSum = 0US
                For i = 2 To 127
                    ChckSum += (MBVariable.MBWrRegBuf(n + i) And &HFF)
                    ChckSum += (MBVariable.MBWrRegBuf(n + i) >> 8)
                Next
                ' Slot 9 belongs to this block.
                Me.ChckSumBuf(9) = ChckSum

                InitGetCnfgSnd67Prm = 1

                Exit Function

            Catch ex As Exception
                ' Any exception gives 0. Words already written to MBWrRegBuf stay written, and
                ' ChckSumBuf(9) is not updated.
                Return 0
            End Try

        End Function

#End Region

    End Class

End Namespace
