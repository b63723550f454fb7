' Moves the configuration of six senders, two per block, between the Modbus register buffers and
' the CnfgSnd structures. Each block is 128 registers, based at &H280, &H300 or &H380. Each
' InitSet method copies one block out of MBRdRegBuf into its structure. Each InitGet method packs
' a structure back into MBWrRegBuf and stores a byte-sum checksum in ChckSumBuf. Every method
' first tests the &HAAAA mark at offset 0, does nothing more when it is absent, and returns 1 on
' success and 0 otherwise.
Namespace D9001D
Partial Public Class MainFrmm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds senders 0 and 1. InitSetCnfgSnd01Prm fills it from the read buffer and
    ''' InitGetCnfgSnd01Prm serialises it into the write buffer, so both methods must keep the same
    ''' register offsets.
    ''' </summary>
    Public CnfgSnd01Prm As ConfigStrctr.Snd01PrmStrctr
    ''' <summary>
    ''' Holds senders 2 and 3 for block &amp;H300, filled and serialised by the 23 method pair with
    ''' the same offsets as CnfgSnd01Prm.
    ''' </summary>
    Public CnfgSnd23Prm As ConfigStrctr.Snd23PrmStrctr

    'Configuration Menu Elements
    Private Function InitSetCnfgSnd01Prm() As Byte

        Dim Counter As Integer
        Dim StartIndex As Integer
        ' Plain integers used as the Byte status result: 0 means not loaded or failed, and 1 means
        ' every field was read.
        Const FALSE_ = 0
        Const TRUE_ = 1

        ' An exception from any buffer access lands in the Catch and returns 0. Fields assigned
        ' before the failure keep their new values, so the structure can be partly updated.
        Try

            InitSetCnfgSnd01Prm = FALSE_
            ' Block 1 covers registers &H280 to &H2FF. Offset 0 is the mark and 1 the checksum.
            ' For sender 0, offset 2 is the type, 3 to 6 are limits, 7 to 38 are the table, 39 to
            ' 46 the name, 47 to 55 the low text and 56 to 64 the high text. Sender 1 repeats this
            ' layout from offset 65 up to 127.
            StartIndex = &H280 'Start address block 1

            'Get Confirmation Info
            CnfgSnd01Prm.BlockInitMark = MBRdRegBuf(StartIndex + 0)
            ' The stored checksum is only copied into the structure here. This method does not
            ' compare it with the data.
            CnfgSnd01Prm.BlockChckSum = MBRdRegBuf(StartIndex + 1)

            ' Any mark other than &HAAAA leaves every later field unchanged and returns 0. Only
            ' the mark and checksum are updated in that case.
            If CnfgSnd01Prm.BlockInitMark <> &HAAAAUS Then
                Return InitSetCnfgSnd01Prm
            End If

            'Get Configuration Parameters from IOT read buffer
            CnfgSnd01Prm.Snd0TypParam = MBRdRegBuf(StartIndex + 2)
            ' Turns the unsigned register into a signed value without overflow. For example,
            ' &HFFFF Xor &H8000 gives 32767, and 32767 minus 32768 gives -1. A register of 5 gives
            ' &H8005 = 32773, and 32773 minus 32768 gives 5. The result always falls in -32768 to
            ' 32767, so CShort cannot throw.
            CnfgSnd01Prm.Snd0LowAlrmLim = CShort((MBRdRegBuf(StartIndex + 3) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd0LowWarnLim = CShort((MBRdRegBuf(StartIndex + 4) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd0HighAlrmLim = CShort((MBRdRegBuf(StartIndex + 5) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd0HighWarnLim = CShort((MBRdRegBuf(StartIndex + 6) Xor &H8000) - &H8000)

            ' Thirty-two consecutive registers, offsets 7 to 38, each sign-converted the same way
            ' as the limits.
            For Counter = 0 To 31
                CnfgSnd01Prm.Snd0Table(Counter) = CShort((MBRdRegBuf(StartIndex + 7 + Counter) Xor &H8000) - &H8000)
            Next

            ' Eight registers unpack to sixteen bytes, with the low byte at the even index and the
            ' high byte at the odd index. A register of &H4241 gives index 0 = &H41 and index 1 =
            ' &H42.
            For Counter = 0 To 7
                CnfgSnd01Prm.Snd0NameStr(2 * Counter) = MBRdRegBuf(StartIndex + 39 + Counter) And &HFFUS
                CnfgSnd01Prm.Snd0NameStr(2 * Counter + 1) = MBRdRegBuf(StartIndex + 39 _
                                                                       + Counter) >> 8 And &HFFUS
            Next

            ' Nine registers at offsets 47 to 55 unpack to eighteen bytes in the same
            ' low-then-high order.
            For Counter = 0 To 8
                CnfgSnd01Prm.Snd0LowAlrmStr(2 * Counter) = MBRdRegBuf(StartIndex + 47 + Counter) And &HFFUS
                CnfgSnd01Prm.Snd0LowAlrmStr(2 * Counter + 1) = MBRdRegBuf(StartIndex + 47 _
                                                                       + Counter) >> 8 And &HFFUS
            Next

            ' Offsets 56 to 64, nine registers to eighteen bytes. This ends sender 0's part of the
            ' block.
            For Counter = 0 To 8
                CnfgSnd01Prm.Snd0HighAlrmStr(2 * Counter) = MBRdRegBuf(StartIndex + 56 + Counter) And &HFFUS
                CnfgSnd01Prm.Snd0HighAlrmStr(2 * Counter + 1) = MBRdRegBuf(StartIndex + 56 _
                                                                       + Counter) >> 8 And &HFFUS
            Next

            ' Sender 1 uses sender 0's layout shifted by 63 registers: type at 65, limits 66 to
            ' 69, table 70 to 101, name 102 to 109, low text 110 to 118, high text 119 to 127.
            CnfgSnd01Prm.Snd1TypParam = MBRdRegBuf(StartIndex + 65)
            CnfgSnd01Prm.Snd1LowAlrmLim = CShort((MBRdRegBuf(StartIndex + 66) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd1LowWarnLim = CShort((MBRdRegBuf(StartIndex + 67) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd1HighAlrmLim = CShort((MBRdRegBuf(StartIndex + 68) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd1HighWarnLim = CShort((MBRdRegBuf(StartIndex + 69) Xor &H8000) - &H8000)

            For Counter = 0 To 31
                CnfgSnd01Prm.Snd1Table(Counter) = CShort((MBRdRegBuf(StartIndex + 70 + Counter) Xor &H8000) - &H8000)
            Next

            For Counter = 0 To 7
                CnfgSnd01Prm.Snd1NameStr(2 * Counter) = MBRdRegBuf(StartIndex + 102 + Counter) And &HFFUS
                CnfgSnd01Prm.Snd1NameStr(2 * Counter + 1) = MBRdRegBuf(StartIndex + 102 _
                                                                       + Counter) >> 8 And &HFFUS
            Next

            For Counter = 0 To 8
                CnfgSnd01Prm.Snd1LowAlrmStr(2 * Counter) = MBRdRegBuf(StartIndex + 110 + Counter) And &HFFUS
                CnfgSnd01Prm.Snd1LowAlrmStr(2 * Counter + 1) = MBRdRegBuf(StartIndex + 110 _
                                                                       + Counter) >> 8 And &HFFUS
            Next

            For Counter = 0 To 8
                CnfgSnd01Prm.Snd1HighAlrmStr(2 * Counter) = MBRdRegBuf(StartIndex + 119 + Counter) And &HFFUS
                CnfgSnd01Prm.Snd1HighAlrmStr(2 * Counter + 1) = MBRdRegBuf(StartIndex + 119 _
                                                                       + Counter) >> 8 And &HFFUS
            Next


            ' Success is reported only after all 128 offsets have been read without an exception.
            InitSetCnfgSnd01Prm = TRUE_

        Catch ex As Exception
            If FALSE_ Then MsgBox("InitSetCnfgSnd01Prm() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            InitSetCnfgSnd01Prm = FALSE_
        End Try

    End Function

    ''' <summary>
    ''' Reverse direction of InitSetCnfgSnd01Prm: writes the structure into MBWrRegBuf at the same
    ''' offsets. It then sums the bytes of offsets 2 to 127 into ChckSumBuf(6).
    ''' </summary>
    Private Function InitGetCnfgSnd01Prm() As Byte

        Dim Counter As Integer
        Dim StartIndex As Integer
        Dim CheckSum As UInt16
        Const FALSE_ = 0
        Const TRUE_ = 1

        Try

            InitGetCnfgSnd01Prm = FALSE_

            StartIndex = &H280 'Start address block 1

            ' Set configuration initialization mark
            MBWrRegBuf(StartIndex + 0) = CnfgSnd01Prm.BlockInitMark
            ' The checksum register in the block is always written as 0. The computed sum is kept
            ' in ChckSumBuf instead.
            MBWrRegBuf(StartIndex + 1) = 0
            ' With no &HAAAA mark, only offsets 0 and 1 are written. Offsets 2 to 127 keep what
            ' was in the write buffer, and ChckSumBuf(6) is not updated.
            If CnfgSnd01Prm.BlockInitMark <> &HAAAAUS Then
                Return InitGetCnfgSnd01Prm
            End If

            ' Set configuration parameters 
            MBWrRegBuf(StartIndex + 2) = CnfgSnd01Prm.Snd0TypParam
            ' Inverse of the read-side sign conversion: -1 And &HFFFF gives 65535, stored as
            ' &HFFFF, and 5 stays 5. This keeps a round trip through the two buffers lossless for
            ' the full Short range.
            MBWrRegBuf(StartIndex + 3) = CUShort(CnfgSnd01Prm.Snd0LowAlrmLim And &HFFFF)
            MBWrRegBuf(StartIndex + 4) = CUShort(CnfgSnd01Prm.Snd0LowWarnLim And &HFFFF)
            MBWrRegBuf(StartIndex + 5) = CUShort(CnfgSnd01Prm.Snd0HighAlrmLim And &HFFFF)
            MBWrRegBuf(StartIndex + 6) = CUShort(CnfgSnd01Prm.Snd0HighWarnLim And &HFFFF)

            For Counter = 0 To 31
                MBWrRegBuf(StartIndex + 7 + Counter) = CUShort(CnfgSnd01Prm.Snd0Table(Counter) And &HFFFF)
            Next

            For Counter = 0 To 7
                ' The odd-index byte is shifted into the high half and masked to &HFF00, which
                ' also sets the low byte of the register to zero.
                MBWrRegBuf(StartIndex + 39 + Counter) = CType(CType(CnfgSnd01Prm.Snd0NameStr(2 * Counter + 1), UInt16) << 8 _
                                                              And &HFF00US, UInt16)
                ' Adding the even-index byte relies on the previous line having cleared the low
                ' byte. Together they rebuild the same low-then-high packing the read method
                ' unpacks.
                MBWrRegBuf(StartIndex + 39 + Counter) += CType(CnfgSnd01Prm.Snd0NameStr(2 * Counter), UInt16)
            Next

            For Counter = 0 To 8
                ' Low text, nine registers at offsets 47 to 55, packed like the name.
                MBWrRegBuf(StartIndex + 47 + Counter) = CType(CType(CnfgSnd01Prm.Snd0LowAlrmStr(2 * Counter + 1), UInt16) << 8 _
                                                              And &HFF00US, UInt16)
                MBWrRegBuf(StartIndex + 47 + Counter) += CType(CnfgSnd01Prm.Snd0LowAlrmStr(2 * Counter), UInt16)
            Next

            For Counter = 0 To 8
                ' High text, offsets 56 to 64, which completes sender 0.
                MBWrRegBuf(StartIndex + 56 + Counter) = CType(CType(CnfgSnd01Prm.Snd0HighAlrmStr(2 * Counter + 1), UInt16) << 8 _
                                                              And &HFF00US, UInt16)
                MBWrRegBuf(StartIndex + 56 + Counter) += CType(CnfgSnd01Prm.Snd0HighAlrmStr(2 * Counter), UInt16)
            Next

            ' Sender 1 is written at the same 63-register shift the read method uses, starting at
            ' offset 65.
            MBWrRegBuf(StartIndex + 65) = CnfgSnd01Prm.Snd1TypParam
            MBWrRegBuf(StartIndex + 66) = CUShort(CnfgSnd01Prm.Snd1LowAlrmLim And &HFFFF)
            MBWrRegBuf(StartIndex + 67) = CUShort(CnfgSnd01Prm.Snd1LowWarnLim And &HFFFF)
            MBWrRegBuf(StartIndex + 68) = CUShort(CnfgSnd01Prm.Snd1HighAlrmLim And &HFFFF)
            MBWrRegBuf(StartIndex + 69) = CUShort(CnfgSnd01Prm.Snd1HighWarnLim And &HFFFF)

            For Counter = 0 To 31
                MBWrRegBuf(StartIndex + 70 + Counter) = CUShort(CnfgSnd01Prm.Snd1Table(Counter) And &HFFFF)
            Next

            For Counter = 0 To 7
                MBWrRegBuf(StartIndex + 102 + Counter) = CType(CType(CnfgSnd01Prm.Snd1NameStr(2 * Counter + 1), UInt16) << 8 _
                                                              And &HFF00US, UInt16)
                MBWrRegBuf(StartIndex + 102 + Counter) += CType(CnfgSnd01Prm.Snd1NameStr(2 * Counter), UInt16)
            Next

            For Counter = 0 To 8
                MBWrRegBuf(StartIndex + 110 + Counter) = CType(CType(CnfgSnd01Prm.Snd1LowAlrmStr(2 * Counter + 1), UInt16) << 8 _
                                                              And &HFF00US, UInt16)
                MBWrRegBuf(StartIndex + 110 + Counter) += CType(CnfgSnd01Prm.Snd1LowAlrmStr(2 * Counter), UInt16)
            Next

            For Counter = 0 To 8
                MBWrRegBuf(StartIndex + 119 + Counter) = CType(CType(CnfgSnd01Prm.Snd1HighAlrmStr(2 * Counter + 1), UInt16) << 8 _
                                                              And &HFF00US, UInt16)
                MBWrRegBuf(StartIndex + 119 + Counter) += CType(CnfgSnd01Prm.Snd1HighAlrmStr(2 * Counter), UInt16)
            Next

            'Calculate Checksum
            CheckSum = 0US
            ' Adds the high and low byte of every register from offset 2 to 127, which is 126
            ' registers or 252 bytes. The largest possible sum is 252 × 255 = 64260, so the UInt16
            ' cannot overflow. For example, a register of &H0102 adds 1 + 2 = 3.
            For Counter = 2 To 127
                CheckSum += (MBWrRegBuf(StartIndex + Counter) And &HFF00US) >> 8
                CheckSum += MBWrRegBuf(StartIndex + Counter) And &HFFUS
            Next

            ' Slot 6 of ChckSumBuf belongs to the &H280 block, and InitGetCnfgSnd23Prm uses slot 7
            ' for &H300.
            ChckSumBuf(6) = CheckSum

            InitGetCnfgSnd01Prm = TRUE_

        Catch ex As Exception
            If FALSE_ Then MsgBox("InitGetCnfgSnd01Prm() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            InitGetCnfgSnd01Prm = FALSE_
        End Try

    End Function

    ''' <summary>
    ''' Same procedure as InitSetCnfgSnd01Prm, applied to senders 2 and 3 with identical offsets
    ''' inside block &amp;H300.
    ''' </summary>
    Private Function InitSetCnfgSnd23Prm() As Byte

        Dim Counter As Integer
        Dim StartIndex As Integer
        Const FALSE_ = 0
        Const TRUE_ = 1

        Try

            InitSetCnfgSnd23Prm = FALSE_
            ' Block 2 covers registers &H300 to &H37F, directly after block 1's 128 registers.
            StartIndex = &H300 'Start address Block 2

            'Get Confirmation Info
            CnfgSnd23Prm.BlockInitMark = MBRdRegBuf(StartIndex + 0)
            CnfgSnd23Prm.BlockChckSum = MBRdRegBuf(StartIndex + 1)

            ' A missing mark returns 0 and leaves every field after the checksum as it was.
            If CnfgSnd23Prm.BlockInitMark <> &HAAAAUS Then
                Return InitSetCnfgSnd23Prm
            End If

            'Get Configuration Parameters from IOT read buffer
            CnfgSnd23Prm.Snd2TypParam = MBRdRegBuf(StartIndex + 2)
            ' Same sign conversion: &H8000 becomes -32768 and &H7FFF stays 32767.
            CnfgSnd23Prm.Snd2LowAlrmLim = CShort((MBRdRegBuf(StartIndex + 3) Xor &H8000) - &H8000)
            CnfgSnd23Prm.Snd2LowWarnLim = CShort((MBRdRegBuf(StartIndex + 4) Xor &H8000) - &H8000)
            CnfgSnd23Prm.Snd2HighAlrmLim = CShort((MBRdRegBuf(StartIndex + 5) Xor &H8000) - &H8000)
            CnfgSnd23Prm.Snd2HighWarnLim = CShort((MBRdRegBuf(StartIndex + 6) Xor &H8000) - &H8000)

            For Counter = 0 To 31
                CnfgSnd23Prm.Snd2Table(Counter) = CShort((MBRdRegBuf(StartIndex + 7 + Counter) Xor &H8000) - &H8000)
            Next

            For Counter = 0 To 7
                ' Name bytes are unpacked low byte first, exactly as for senders 0 and 1.
                CnfgSnd23Prm.Snd2NameStr(2 * Counter) = MBRdRegBuf(StartIndex + 39 + Counter) And &HFFUS
                CnfgSnd23Prm.Snd2NameStr(2 * Counter + 1) = MBRdRegBuf(StartIndex + 39 _
                                                                       + Counter) >> 8 And &HFFUS
            Next

            For Counter = 0 To 8
                CnfgSnd23Prm.Snd2LowAlrmStr(2 * Counter) = MBRdRegBuf(StartIndex + 47 + Counter) And &HFFUS
                CnfgSnd23Prm.Snd2LowAlrmStr(2 * Counter + 1) = MBRdRegBuf(StartIndex + 47 _
                                                                       + Counter) >> 8 And &HFFUS
            Next

            For Counter = 0 To 8
                CnfgSnd23Prm.Snd2HighAlrmStr(2 * Counter) = MBRdRegBuf(StartIndex + 56 + Counter) And &HFFUS
                CnfgSnd23Prm.Snd2HighAlrmStr(2 * Counter + 1) = MBRdRegBuf(StartIndex + 56 _
                                                                       + Counter) >> 8 And &HFFUS
            Next

            ' Sender 3 starts at offset 65 and mirrors sender 2's layout through offset 127.
            CnfgSnd23Prm.Snd3TypParam = MBRdRegBuf(StartIndex + 65)
            CnfgSnd23Prm.Snd3LowAlrmLim = CShort((MBRdRegBuf(StartIndex + 66) Xor &H8000) - &H8000)
            CnfgSnd23Prm.Snd3LowWarnLim = CShort((MBRdRegBuf(StartIndex + 67) Xor &H8000) - &H8000)
            CnfgSnd23Prm.Snd3HighAlrmLim = CShort((MBRdRegBuf(StartIndex + 68) Xor &H8000) - &H8000)
            CnfgSnd23Prm.Snd3HighWarnLim = CShort((MBRdRegBuf(StartIndex + 69) Xor &H8000) - &H8000)

            For Counter = 0 To 31
                CnfgSnd23Prm.Snd3Table(Counter) = CShort((MBRdRegBuf(StartIndex + 70 + Counter) Xor &H8000) - &H8000)
            Next

            For Counter = 0 To 7
                CnfgSnd23Prm.Snd3NameStr(2 * Counter) = MBRdRegBuf(StartIndex + 102 + Counter) And &HFFUS
                CnfgSnd23Prm.Snd3NameStr(2 * Counter + 1) = MBRdRegBuf(StartIndex + 102 _
                                                                       + Counter) >> 8 And &HFFUS
            Next

            For Counter = 0 To 8
                CnfgSnd23Prm.Snd3LowAlrmStr(2 * Counter) = MBRdRegBuf(StartIndex + 110 + Counter) And &HFFUS
                CnfgSnd23Prm.Snd3LowAlrmStr(2 * Counter + 1) = MBRdRegBuf(StartIndex + 110 _
                                                                       + Counter) >> 8 And &HFFUS
            Next

            For Counter = 0 To 8
                CnfgSnd23Prm.Snd3HighAlrmStr(2 * Counter) = MBRdRegBuf(StartIndex + 119 + Counter) And &HFFUS
                CnfgSnd23Prm.Snd3HighAlrmStr(2 * Counter + 1) = MBRdRegBuf(StartIndex + 119 _
                                                                       + Counter) >> 8 And &HFFUS
            Next


            ' Reached only when every read in the block has succeeded.
            InitSetCnfgSnd23Prm = TRUE_

        Catch ex As Exception
            If FALSE_ Then MsgBox("InitSetCnfgSnd23Prm() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            InitSetCnfgSnd23Prm = FALSE_
        End Try

    End Function 'InitSetCnfgSnd23Prm

    ''' <summary>
    ''' Writes senders 2 and 3 into block &amp;H300 of MBWrRegBuf and stores the byte sum in
    ''' ChckSumBuf(7).
    ''' </summary>
    Private Function InitGetCnfgSnd23Prm() As Byte

        Dim Counter As Integer
        Dim StartIndex As Integer
        Dim CheckSum As UInt16
        Const FALSE_ = 0
        Const TRUE_ = 1

        Try

            InitGetCnfgSnd23Prm = FALSE_

            StartIndex = &H300 'Start address Block 2

            ' Set configuration initialization mark and block check sum
            MBWrRegBuf(StartIndex + 0) = CnfgSnd23Prm.BlockInitMark
            ' As in block 1, the in-block checksum register is zeroed and the real sum goes to
            ' ChckSumBuf.
            MBWrRegBuf(StartIndex + 1) = 0
            ' Without the mark, ChckSumBuf(7) keeps its previous value and offsets 2 to 127 are
            ' not written.
            If CnfgSnd23Prm.BlockInitMark <> &HAAAAUS Then
                Return InitGetCnfgSnd23Prm
            End If

            ' Set configuration parameters 
            MBWrRegBuf(StartIndex + 2) = CnfgSnd23Prm.Snd2TypParam
            MBWrRegBuf(StartIndex + 3) = CUShort(CnfgSnd23Prm.Snd2LowAlrmLim And &HFFFF)
            MBWrRegBuf(StartIndex + 4) = CUShort(CnfgSnd23Prm.Snd2LowWarnLim And &HFFFF)
            MBWrRegBuf(StartIndex + 5) = CUShort(CnfgSnd23Prm.Snd2HighAlrmLim And &HFFFF)
            MBWrRegBuf(StartIndex + 6) = CUShort(CnfgSnd23Prm.Snd2HighWarnLim And &HFFFF)

            For Counter = 0 To 31
                MBWrRegBuf(StartIndex + 7 + Counter) = CUShort(CnfgSnd23Prm.Snd2Table(Counter) And &HFFFF)
            Next

            For Counter = 0 To 7
                ' High byte first, masked, then the low byte added on the next line. Reversing
                ' these two steps would lose the low byte.
                MBWrRegBuf(StartIndex + 39 + Counter) = CType(CType(CnfgSnd23Prm.Snd2NameStr(2 * Counter + 1), UInt16) << 8 _
                                                              And &HFF00US, UInt16)
                MBWrRegBuf(StartIndex + 39 + Counter) += CType(CnfgSnd23Prm.Snd2NameStr(2 * Counter), UInt16)
            Next

            For Counter = 0 To 8
                MBWrRegBuf(StartIndex + 47 + Counter) = CType(CType(CnfgSnd23Prm.Snd2LowAlrmStr(2 * Counter + 1), UInt16) << 8 _
                                                              And &HFF00US, UInt16)
                MBWrRegBuf(StartIndex + 47 + Counter) += CType(CnfgSnd23Prm.Snd2LowAlrmStr(2 * Counter), UInt16)
            Next

            For Counter = 0 To 8
                MBWrRegBuf(StartIndex + 56 + Counter) = CType(CType(CnfgSnd23Prm.Snd2HighAlrmStr(2 * Counter + 1), UInt16) << 8 _
                                                              And &HFF00US, UInt16)
                MBWrRegBuf(StartIndex + 56 + Counter) += CType(CnfgSnd23Prm.Snd2HighAlrmStr(2 * Counter), UInt16)
            Next

            ' Sender 3 occupies offsets 65 to 127, which is the same shift as in block 1.
            MBWrRegBuf(StartIndex + 65) = CnfgSnd23Prm.Snd3TypParam
            MBWrRegBuf(StartIndex + 66) = CUShort(CnfgSnd23Prm.Snd3LowAlrmLim And &HFFFF)
            MBWrRegBuf(StartIndex + 67) = CUShort(CnfgSnd23Prm.Snd3LowWarnLim And &HFFFF)
            MBWrRegBuf(StartIndex + 68) = CUShort(CnfgSnd23Prm.Snd3HighAlrmLim And &HFFFF)
            MBWrRegBuf(StartIndex + 69) = CUShort(CnfgSnd23Prm.Snd3HighWarnLim And &HFFFF)

            For Counter = 0 To 31
                MBWrRegBuf(StartIndex + 70 + Counter) = CUShort(CnfgSnd23Prm.Snd3Table(Counter) And &HFFFF)
            Next

            For Counter = 0 To 7
                MBWrRegBuf(StartIndex + 102 + Counter) = CType(CType(CnfgSnd23Prm.Snd3NameStr(2 * Counter + 1), UInt16) << 8 _
                                                              And &HFF00US, UInt16)
                MBWrRegBuf(StartIndex + 102 + Counter) += CType(CnfgSnd23Prm.Snd3NameStr(2 * Counter), UInt16)
            Next

            For Counter = 0 To 8
                MBWrRegBuf(StartIndex + 110 + Counter) = CType(CType(CnfgSnd23Prm.Snd3LowAlrmStr(2 * Counter + 1), UInt16) << 8 _
                                                              And &HFF00US, UInt16)
                MBWrRegBuf(StartIndex + 110 + Counter) += CType(CnfgSnd23Prm.Snd3LowAlrmStr(2 * Counter), UInt16)
            Next

            For Counter = 0 To 8
                MBWrRegBuf(StartIndex + 119 + Counter) = CType(CType(CnfgSnd23Prm.Snd3HighAlrmStr(2 * Counter + 1), UInt16) << 8 _
                                                              And &HFF00US, UInt16)
                MBWrRegBuf(StartIndex + 119 + Counter) += CType(CnfgSnd23Prm.Snd3HighAlrmStr(2 * Counter), UInt16)
            Next

            'Calculate Checksum
            CheckSum = 0US
            ' Covers the same 126 registers as block 1, so the sum stays at or below 64260.
            For Counter = 2 To 127
                CheckSum += (MBWrRegBuf(StartIndex + Counter) And &HFF00US) >> 8
                CheckSum += MBWrRegBuf(StartIndex + Counter) And &HFFUS
            Next

            ChckSumBuf(7) = CheckSum

            InitGetCnfgSnd23Prm = TRUE_

        Catch ex As Exception
            If FALSE_ Then MsgBox("InitGetCnfgSnd23Prm() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            InitGetCnfgSnd23Prm = FALSE_
        End Try

    End Function 'InitGetCnfgSnd23Prm

    ''' <summary>
    ''' Reads block 3 into CnfgSnd45Prm for senders 4 and 5, using the same mark test, sign
    ''' conversion and byte unpacking as the other read methods.
    ''' </summary>
    Private Function InitSetCnfgSnd45Prm() As Byte

        Dim Counter As Integer
        Dim StartIndex As Integer
        Const FALSE_ = 0
        Const TRUE_ = 1

        Try

            InitSetCnfgSnd45Prm = FALSE_
            ' Block 3 covers registers &H380 to &H3FF, following block 2.
            StartIndex = &H380 'Start address block 3

            'Get Confirmation Info
            CnfgSnd45Prm.BlockInitMark = MBRdRegBuf(StartIndex + 0)
            CnfgSnd45Prm.BlockChckSum = MBRdRegBuf(StartIndex + 1)

            ' A missing mark returns 0 after updating only the mark and checksum fields.
            If CnfgSnd45Prm.BlockInitMark <> &HAAAAUS Then
                Return InitSetCnfgSnd45Prm
            End If

            'Get Configuration Parameters from IOT read buffer
            CnfgSnd45Prm.Snd4TypParam = MBRdRegBuf(StartIndex + 2)
            CnfgSnd45Prm.Snd4LowAlrmLim = CShort((MBRdRegBuf(StartIndex + 3) Xor &H8000) - &H8000)
            CnfgSnd45Prm.Snd4LowWarnLim = CShort((MBRdRegBuf(StartIndex + 4) Xor &H8000) - &H8000)
            CnfgSnd45Prm.Snd4HighAlrmLim = CShort((MBRdRegBuf(StartIndex + 5) Xor &H8000) - &H8000)
            CnfgSnd45Prm.Snd4HighWarnLim = CShort((MBRdRegBuf(StartIndex + 6) Xor &H8000) - &H8000)

            For Counter = 0 To 31
                CnfgSnd45Prm.Snd4Table(Counter) = CShort((MBRdRegBuf(StartIndex + 7 + Counter) Xor &H8000) - &H8000)
            Next

            For Counter = 0 To 7
                CnfgSnd45Prm.Snd4NameStr(2 * Counter) = MBRdRegBuf(StartIndex + 39 + Counter) And &HFFUS
                CnfgSnd45Prm.Snd4NameStr(2 * Counter + 1) = MBRdRegBuf(StartIndex + 39 _
                                                                       + Counter) >> 8 And &HFFUS
            Next

            For Counter = 0 To 8
                CnfgSnd45Prm.Snd4LowAlrmStr(2 * Counter) = MBRdRegBuf(StartIndex + 47 + Counter) And &HFFUS
                CnfgSnd45Prm.Snd4LowAlrmStr(2 * Counter + 1) = MBRdRegBuf(StartIndex + 47 _
                                                                       + Counter) >> 8 And &HFFUS
            Next

            For Counter = 0 To 8
                CnfgSnd45Prm.Snd4HighAlrmStr(2 * Counter) = MBRdRegBuf(StartIndex + 56 + Counter) And &HFFUS
                CnfgSnd45Prm.Snd4HighAlrmStr(2 * Counter + 1) = MBRdRegBuf(StartIndex + 56 _
                                                                       + Counter) >> 8 And &HFFUS
            Next

            ' Sender 5 begins at offset 65 with sender 4's layout, and its high text ends at
            ' offset 127.
            CnfgSnd45Prm.Snd5TypParam = MBRdRegBuf(StartIndex + 65)
            CnfgSnd45Prm.Snd5LowAlrmLim = CShort((MBRdRegBuf(StartIndex + 66) Xor &H8000) - &H8000)
            CnfgSnd45Prm.Snd5LowWarnLim = CShort((MBRdRegBuf(StartIndex + 67) Xor &H8000) - &H8000)
            CnfgSnd45Prm.Snd5HighAlrmLim = CShort((MBRdRegBuf(StartIndex + 68) Xor &H8000) - &H8000)
            CnfgSnd45Prm.Snd5HighWarnLim = CShort((MBRdRegBuf(StartIndex + 69) Xor &H8000) - &H8000)

            For Counter = 0 To 31
                CnfgSnd45Prm.Snd5Table(Counter) = CShort((MBRdRegBuf(StartIndex + 70 + Counter) Xor &H8000) - &H8000)
            Next

            For Counter = 0 To 7
                CnfgSnd45Prm.Snd5NameStr(2 * Counter) = MBRdRegBuf(StartIndex + 102 + Counter) And &HFFUS
                CnfgSnd45Prm.Snd5NameStr(2 * Counter + 1) = MBRdRegBuf(StartIndex + 102 _
                                                                       + Counter) >> 8 And &HFFUS
            Next

            For Counter = 0 To 8
                CnfgSnd45Prm.Snd5LowAlrmStr(2 * Counter) = MBRdRegBuf(StartIndex + 110 + Counter) And &HFFUS
                CnfgSnd45Prm.Snd5LowAlrmStr(2 * Counter + 1) = MBRdRegBuf(StartIndex + 110 _
                                                                       + Counter) >> 8 And &HFFUS
            Next

            For Counter = 0 To 8
                CnfgSnd45Prm.Snd5HighAlrmStr(2 * Counter) = MBRdRegBuf(StartIndex + 119 + Counter) And &HFFUS
                CnfgSnd45Prm.Snd5HighAlrmStr(2 * Counter + 1) = MBRdRegBuf(StartIndex + 119 _
                                                                       + Counter) >> 8 And &HFFUS
            Next

            ' Returns 1 only after every field of both senders has been read.
            InitSetCnfgSnd45Prm = TRUE_

        Catch ex As Exception
            If FALSE_ Then MsgBox("InitSetCnfgSnd45Prm() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            InitSetCnfgSnd45Prm = FALSE_
        End Try

    End Function 'InitSetCnfgSnd45Prm

End Class
End Namespace
