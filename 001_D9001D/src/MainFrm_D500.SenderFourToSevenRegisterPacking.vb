' Converts sender configuration between in-memory structures and 128-register blocks in the word
' buffers MBWrRegBuf and MBRdRegBuf. The blocks start at 768, 896 and 1024, and all three share
' one layout. Register 0 holds the marker 43690 and register 1 a checksum slot. The first sender
' of the pair takes registers 2–64 and the second takes the same 63-register pattern at 65–127.
' The InitGet functions pack a structure into MBWrRegBuf and store a byte-sum checksum in
' ChckSumBuf. The InitSet functions unpack MBRdRegBuf into CnfgSnd45Prm or CnfgSnd67Prm, so an
' InitSet call that finds a valid marker leaves the structure ready for its InitGet counterpart.
Namespace D9001D
Partial Public Class MainFrm_D500
    Inherits Form

#Region "Snd23,Snd45 Config Variable"
    ''' <summary>
    ''' Shared state for the block at 896: InitSetCnfgSnd45Prm fills it from MBRdRegBuf and
    ''' InitGetCnfgSnd45Prm packs it back into MBWrRegBuf.
    ''' </summary>
    Public CnfgSnd45Prm As ConfigStrctr.Snd45PrmStrctr
    ''' <summary>
    ''' Shared state for the block at 1024, filled by InitSetCnfgSnd67Prm and packed by
    ''' InitGetCnfgSnd67Prm.
    ''' </summary>
    Public CnfgSnd67Prm As ConfigStrctr.Snd67PrmStrctr
#End Region

    ''' <summary>
    ''' Packs CnfgSnd23Prm into write registers 768–895 and records its checksum in ChckSumBuf(7);
    ''' returns 1 on success, 0 if the marker is wrong or any step throws.
    ''' </summary>
    Private Function InitGetCnfgSnd23Prm() As Byte
        Try
            Dim I As Integer
            Dim StartAdd As Integer
            Dim RetVal As Byte = 0
            Dim ChckSum As UShort
            ' Each block spans 128 registers, so the three blocks in this class sit 128 apart:
            ' 768, 896, 1024.
            StartAdd = 768
            'Config Block Initialization
            MBWrRegBuf(StartAdd + 0) = CnfgSnd23Prm.BlockInitMark
            ' Register 1 is always written as 0; the computed checksum goes to ChckSumBuf, not
            ' into the block.
            MBWrRegBuf(StartAdd + 1) = 0
            ' The marker and the zero are already written before this check; on a bad marker,
            ' registers 2–127 keep whatever they held and ChckSumBuf(7) is not touched.
            If (CnfgSnd23Prm.BlockInitMark <> 43690) Then
                Return RetVal
            End If
            'Snd-2 Config Parameters
            MBWrRegBuf(StartAdd + 2) = CnfgSnd23Prm.Snd2TypParam
            ' Masking a Short with the Integer &HFFFF yields its two's-complement bit pattern,
            ' e.g. -1 becomes 65535, so negative limits fit an unsigned register.
            MBWrRegBuf(StartAdd + 3) = CUShort(CnfgSnd23Prm.Snd2LowAlrmLim And &HFFFF)
            MBWrRegBuf(StartAdd + 4) = CUShort(CnfgSnd23Prm.Snd2LowWarnLim And &HFFFF)
            MBWrRegBuf(StartAdd + 5) = CUShort(CnfgSnd23Prm.Snd2HighAlrmLim And &HFFFF)
            MBWrRegBuf(StartAdd + 6) = CUShort(CnfgSnd23Prm.Snd2HighWarnLim And &HFFFF)
            ' The 32 table entries fill offsets 7–38; Snd2Table must have at least 32 elements or
            ' the index error is caught and 0 returned.
            For I = 0 To 31
                MBWrRegBuf(StartAdd + 7 + I) = CUShort(CnfgSnd23Prm.Snd2Table(I) And &HFFFF)
            Next I
            For I = 0 To 7
                ' Two bytes share one register with the odd-index byte in the high half and the
                ' even-index byte in the low half, e.g. bytes 0x41 at index 0 and 0x42 at index 1
                ' give 0x4241; the name uses 16 bytes in registers 39–46.
                MBWrRegBuf(StartAdd + 39 + I) = (CUShort(CnfgSnd23Prm.Snd2NameStr(2 * I + 1)) << 8) And &HFF00US
                ' Adding the low byte acts as an OR because the low half was just cleared by the
                ' &HFF00 mask.
                MBWrRegBuf(StartAdd + 39 + I) = MBWrRegBuf(StartAdd + 39 + I) + CnfgSnd23Prm.Snd2NameStr(2 * I)
            Next I
            ' Nine registers, 47–55, carry 18 bytes of the low-alarm string, so this array needs
            ' at least 18 elements.
            For I = 0 To 8
                MBWrRegBuf(StartAdd + 47 + I) = (CUShort(CnfgSnd23Prm.Snd2LowAlrmStr(2 * I + 1)) << 8) And &HFF00US
                MBWrRegBuf(StartAdd + 47 + I) = MBWrRegBuf(StartAdd + 47 + I) + CnfgSnd23Prm.Snd2LowAlrmStr(2 * I)
            Next I
            ' The high-alarm string fills registers 56–64, ending the first sender's half of the
            ' block.
            For I = 0 To 8
                MBWrRegBuf(StartAdd + 56 + I) = (CUShort(CnfgSnd23Prm.Snd2HighAlrmStr(2 * I + 1)) << 8) And &HFF00US
                MBWrRegBuf(StartAdd + 56 + I) = MBWrRegBuf(StartAdd + 56 + I) + CnfgSnd23Prm.Snd2HighAlrmStr(2 * I)
            Next I

            'Snd-3 Config Parameters
            MBWrRegBuf(StartAdd + 65) = CnfgSnd23Prm.Snd3TypParam
            ' The second sender repeats the same layout shifted by 63 registers: type at 65,
            ' limits 66–69, table 70–101, name 102–109, strings 110–118 and 119–127.
            MBWrRegBuf(StartAdd + 66) = CUShort(CnfgSnd23Prm.Snd3LowAlrmLim And &HFFFF)
            MBWrRegBuf(StartAdd + 67) = CUShort(CnfgSnd23Prm.Snd3LowWarnLim And &HFFFF)
            MBWrRegBuf(StartAdd + 68) = CUShort(CnfgSnd23Prm.Snd3HighAlrmLim And &HFFFF)
            MBWrRegBuf(StartAdd + 69) = CUShort(CnfgSnd23Prm.Snd3HighWarnLim And &HFFFF)
            For I = 0 To 31
                MBWrRegBuf(StartAdd + 70 + I) = CUShort(CnfgSnd23Prm.Snd3Table(I) And &HFFFF)
            Next I
            For I = 0 To 7
                MBWrRegBuf(StartAdd + 102 + I) = (CUShort(CnfgSnd23Prm.Snd3NameStr(2 * I + 1)) << 8) And &HFF00US
                MBWrRegBuf(StartAdd + 102 + I) = MBWrRegBuf(StartAdd + 102 + I) + CnfgSnd23Prm.Snd3NameStr(2 * I)
            Next I
            For I = 0 To 8
                MBWrRegBuf(StartAdd + 110 + I) = (CUShort(CnfgSnd23Prm.Snd3LowAlrmStr(2 * I + 1)) << 8) And &HFF00US
                MBWrRegBuf(StartAdd + 110 + I) = MBWrRegBuf(StartAdd + 110 + I) + CnfgSnd23Prm.Snd3LowAlrmStr(2 * I)
            Next I
            For I = 0 To 8
                MBWrRegBuf(StartAdd + 119 + I) = (CUShort(CnfgSnd23Prm.Snd3HighAlrmStr(2 * I + 1)) << 8) And &HFF00US
                MBWrRegBuf(StartAdd + 119 + I) = MBWrRegBuf(StartAdd + 119 + I) + CnfgSnd23Prm.Snd3HighAlrmStr(2 * I)
            Next I
            'Config Checksum
            ChckSum = 0
            ' Sums both bytes of registers 2–127, leaving out the marker and the checksum slot; at
            ' most 252 bytes of 255 each add up to 64260, so the UShort never overflows.
            For I = 2 To 127
                ChckSum = ChckSum + (MBWrRegBuf(StartAdd + I) And &HFFUS) + (MBWrRegBuf(StartAdd + I) >> 8)
            Next I
            ' ChckSumBuf slots 7, 8 and 9 hold the checksums of the blocks at 768, 896 and 1024
            ' respectively.
            ChckSumBuf(7) = ChckSum

            RetVal = 1
            Return RetVal
        Catch ex As Exception
            ' Any exception, such as an array shorter than the loops expect, yields 0 and may
            ' leave the block partly written.
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Reads registers 896–1023 of MBRdRegBuf into CnfgSnd45Prm, reversing the packing done by
    ''' InitGetCnfgSnd45Prm; returns 1 only when the marker is 43690.
    ''' </summary>
    Private Function InitSetCnfgSnd45Prm() As Byte
        Try
            Dim I As Integer
            Dim StartAdd As Integer
            Dim RetVal As Byte = 0
            StartAdd = 896
            'Config Block Initialization
            CnfgSnd45Prm.BlockInitMark = MBRdRegBuf(StartAdd + 0)
            ' The stored checksum is copied as read; this function does not recompute or compare
            ' it.
            CnfgSnd45Prm.BlockChckSum = MBRdRegBuf(StartAdd + 1)
            ' The marker and checksum fields are already overwritten, so on a bad marker the
            ' structure keeps its old parameters but a new BlockInitMark, which makes a later
            ' InitGetCnfgSnd45Prm return 0 too.
            If (CnfgSnd45Prm.BlockInitMark <> 43690) Then
                Return RetVal
            End If
            'Snd-4 Config Parameters
            CnfgSnd45Prm.Snd4TypParam = MBRdRegBuf(StartAdd + 2)
            ' Sign-extends a 16-bit register held in a wider type: 65535 Xor 32768 is 32767, minus
            ' 32768 gives -1, while 5 becomes 32773 minus 32768, i.e. 5 again.
            CnfgSnd45Prm.Snd4LowAlrmLim = CShort((MBRdRegBuf(StartAdd + 3) Xor &H8000) - &H8000)
            CnfgSnd45Prm.Snd4LowWarnLim = CShort((MBRdRegBuf(StartAdd + 4) Xor &H8000) - &H8000)
            CnfgSnd45Prm.Snd4HighAlrmLim = CShort((MBRdRegBuf(StartAdd + 5) Xor &H8000) - &H8000)
            CnfgSnd45Prm.Snd4HighWarnLim = CShort((MBRdRegBuf(StartAdd + 6) Xor &H8000) - &H8000)
            For I = 0 To 31
                CnfgSnd45Prm.Snd4Table(I) = CShort((MBRdRegBuf(StartAdd + 7 + I) Xor &H8000) - &H8000)
            Next I
            For I = 0 To 7
                ' The low byte of each register goes to the even index and the high byte to the
                ' odd index, the inverse of the InitGet packing.
                CnfgSnd45Prm.Snd4NameStr(2 * I) = MBRdRegBuf(StartAdd + 39 + I) And &HFFUS
                CnfgSnd45Prm.Snd4NameStr(2 * I + 1) = (MBRdRegBuf(StartAdd + 39 + I) >> 8) And &HFFUS
            Next I
            ' Nine registers give 18 bytes, so Snd4LowAlrmStr needs at least 18 elements.
            For I = 0 To 8
                CnfgSnd45Prm.Snd4LowAlrmStr(2 * I) = MBRdRegBuf(StartAdd + 47 + I) And &HFFUS
                CnfgSnd45Prm.Snd4LowAlrmStr(2 * I + 1) = (MBRdRegBuf(StartAdd + 47 + I) >> 8) And &HFFUS
            Next I
            For I = 0 To 8
                CnfgSnd45Prm.Snd4HighAlrmStr(2 * I) = MBRdRegBuf(StartAdd + 56 + I) And &HFFUS
                CnfgSnd45Prm.Snd4HighAlrmStr(2 * I + 1) = (MBRdRegBuf(StartAdd + 56 + I) >> 8) And &HFFUS
            Next I

            'Snd-5 Config Parameters
            CnfgSnd45Prm.Snd5TypParam = MBRdRegBuf(StartAdd + 65)
            ' The second sender in the block is read from the same offsets InitGetCnfgSnd45Prm
            ' writes it to, starting at 65.
            CnfgSnd45Prm.Snd5LowAlrmLim = CShort((MBRdRegBuf(StartAdd + 66) Xor &H8000) - &H8000)
            CnfgSnd45Prm.Snd5LowWarnLim = CShort((MBRdRegBuf(StartAdd + 67) Xor &H8000) - &H8000)
            CnfgSnd45Prm.Snd5HighAlrmLim = CShort((MBRdRegBuf(StartAdd + 68) Xor &H8000) - &H8000)
            CnfgSnd45Prm.Snd5HighWarnLim = CShort((MBRdRegBuf(StartAdd + 69) Xor &H8000) - &H8000)
            For I = 0 To 31
                CnfgSnd45Prm.Snd5Table(I) = CShort((MBRdRegBuf(StartAdd + 70 + I) Xor &H8000) - &H8000)
            Next I
            For I = 0 To 7
                CnfgSnd45Prm.Snd5NameStr(2 * I) = MBRdRegBuf(StartAdd + 102 + I) And &HFFUS
                CnfgSnd45Prm.Snd5NameStr(2 * I + 1) = (MBRdRegBuf(StartAdd + 102 + I) >> 8) And &HFFUS
            Next I
            For I = 0 To 8
                CnfgSnd45Prm.Snd5LowAlrmStr(2 * I) = MBRdRegBuf(StartAdd + 110 + I) And &HFFUS
                CnfgSnd45Prm.Snd5LowAlrmStr(2 * I + 1) = (MBRdRegBuf(StartAdd + 110 + I) >> 8) And &HFFUS
            Next I
            For I = 0 To 8
                CnfgSnd45Prm.Snd5HighAlrmStr(2 * I) = MBRdRegBuf(StartAdd + 119 + I) And &HFFUS
                CnfgSnd45Prm.Snd5HighAlrmStr(2 * I + 1) = (MBRdRegBuf(StartAdd + 119 + I) >> 8) And &HFFUS
            Next I

            ' Reaching here means every field of both senders was replaced from the read buffer.
            RetVal = 1
            Return RetVal
        Catch ex As Exception
            ' A failure part-way leaves CnfgSnd45Prm with a mix of new and old values.
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Packs CnfgSnd45Prm into write registers 896–1023 with the same layout and checksum rule as
    ''' the block at 768, storing the checksum in ChckSumBuf(8).
    ''' </summary>
    Private Function InitGetCnfgSnd45Prm() As Byte
        Try
            Dim I As Integer
            Dim StartAdd As Integer
            Dim RetVal As Byte = 0
            Dim ChckSum As UShort
            StartAdd = 896
            'Config Block Initialization
            MBWrRegBuf(StartAdd + 0) = CnfgSnd45Prm.BlockInitMark
            ' The slot is cleared here, and the sum below starts at register 2, so this zero never
            ' enters the checksum.
            MBWrRegBuf(StartAdd + 1) = 0
            ' With a bad marker the function returns 0 before any parameters or ChckSumBuf(8) are
            ' written.
            If (CnfgSnd45Prm.BlockInitMark <> 43690) Then
                Return RetVal
            End If
            'Snd-4 Config Parameters
            MBWrRegBuf(StartAdd + 2) = CnfgSnd45Prm.Snd4TypParam
            MBWrRegBuf(StartAdd + 3) = CUShort(CnfgSnd45Prm.Snd4LowAlrmLim And &HFFFF)
            MBWrRegBuf(StartAdd + 4) = CUShort(CnfgSnd45Prm.Snd4LowWarnLim And &HFFFF)
            MBWrRegBuf(StartAdd + 5) = CUShort(CnfgSnd45Prm.Snd4HighAlrmLim And &HFFFF)
            MBWrRegBuf(StartAdd + 6) = CUShort(CnfgSnd45Prm.Snd4HighWarnLim And &HFFFF)
            For I = 0 To 31
                ' Short table values go out as their bit patterns, which InitSetCnfgSnd45Prm
                ' sign-extends back to the same Short.
                MBWrRegBuf(StartAdd + 7 + I) = CUShort(CnfgSnd45Prm.Snd4Table(I) And &HFFFF)
            Next I
            For I = 0 To 7
                MBWrRegBuf(StartAdd + 39 + I) = (CUShort(CnfgSnd45Prm.Snd4NameStr(2 * I + 1)) << 8) And &HFF00US
                MBWrRegBuf(StartAdd + 39 + I) = MBWrRegBuf(StartAdd + 39 + I) + CnfgSnd45Prm.Snd4NameStr(2 * I)
            Next I
            For I = 0 To 8
                MBWrRegBuf(StartAdd + 47 + I) = (CUShort(CnfgSnd45Prm.Snd4LowAlrmStr(2 * I + 1)) << 8) And &HFF00US
                MBWrRegBuf(StartAdd + 47 + I) = MBWrRegBuf(StartAdd + 47 + I) + CnfgSnd45Prm.Snd4LowAlrmStr(2 * I)
            Next I
            For I = 0 To 8
                MBWrRegBuf(StartAdd + 56 + I) = (CUShort(CnfgSnd45Prm.Snd4HighAlrmStr(2 * I + 1)) << 8) And &HFF00US
                MBWrRegBuf(StartAdd + 56 + I) = MBWrRegBuf(StartAdd + 56 + I) + CnfgSnd45Prm.Snd4HighAlrmStr(2 * I)
            Next I

            'Snd-5 Config Parameters
            MBWrRegBuf(StartAdd + 65) = CnfgSnd45Prm.Snd5TypParam
            MBWrRegBuf(StartAdd + 66) = CUShort(CnfgSnd45Prm.Snd5LowAlrmLim And &HFFFF)
            MBWrRegBuf(StartAdd + 67) = CUShort(CnfgSnd45Prm.Snd5LowWarnLim And &HFFFF)
            MBWrRegBuf(StartAdd + 68) = CUShort(CnfgSnd45Prm.Snd5HighAlrmLim And &HFFFF)
            MBWrRegBuf(StartAdd + 69) = CUShort(CnfgSnd45Prm.Snd5HighWarnLim And &HFFFF)
            For I = 0 To 31
                MBWrRegBuf(StartAdd + 70 + I) = CUShort(CnfgSnd45Prm.Snd5Table(I) And &HFFFF)
            Next I
            For I = 0 To 7
                MBWrRegBuf(StartAdd + 102 + I) = (CUShort(CnfgSnd45Prm.Snd5NameStr(2 * I + 1)) << 8) And &HFF00US
                MBWrRegBuf(StartAdd + 102 + I) = MBWrRegBuf(StartAdd + 102 + I) + CnfgSnd45Prm.Snd5NameStr(2 * I)
            Next I
            For I = 0 To 8
                MBWrRegBuf(StartAdd + 110 + I) = (CUShort(CnfgSnd45Prm.Snd5LowAlrmStr(2 * I + 1)) << 8) And &HFF00US
                MBWrRegBuf(StartAdd + 110 + I) = MBWrRegBuf(StartAdd + 110 + I) + CnfgSnd45Prm.Snd5LowAlrmStr(2 * I)
            Next I
            For I = 0 To 8
                MBWrRegBuf(StartAdd + 119 + I) = (CUShort(CnfgSnd45Prm.Snd5HighAlrmStr(2 * I + 1)) << 8) And &HFF00US
                MBWrRegBuf(StartAdd + 119 + I) = MBWrRegBuf(StartAdd + 119 + I) + CnfgSnd45Prm.Snd5HighAlrmStr(2 * I)
            Next I
            'Config Checksum
            ChckSum = 0
            ' Same byte-sum over registers 2–127 as the other blocks, so a change to the layout
            ' must keep it within those 126 registers.
            For I = 2 To 127
                ChckSum = ChckSum + (MBWrRegBuf(StartAdd + I) And &HFFUS) + (MBWrRegBuf(StartAdd + I) >> 8)
            Next I
            ' Only a full pass with a valid marker updates this slot; failures leave the previous
            ' checksum in place.
            ChckSumBuf(8) = ChckSum

            RetVal = 1
            Return RetVal
        Catch ex As Exception
            ' Returns 0 on any exception, with MBWrRegBuf possibly partly filled.
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Reads registers 1024–1151 of MBRdRegBuf into CnfgSnd67Prm, mirroring InitSetCnfgSnd45Prm one
    ''' block higher.
    ''' </summary>
    Private Function InitSetCnfgSnd67Prm() As Byte
        Try
            Dim I As Integer
            Dim StartAdd As Integer
            Dim RetVal As Byte = 0
            ' 1024 is 896 plus the 128-register block size.
            StartAdd = 1024
            'Config Block Initialization
            CnfgSnd67Prm.BlockInitMark = MBRdRegBuf(StartAdd + 0)
            CnfgSnd67Prm.BlockChckSum = MBRdRegBuf(StartAdd + 1)
            ' As in the other reader, only BlockInitMark and BlockChckSum change when the marker
            ' is not 43690.
            If (CnfgSnd67Prm.BlockInitMark <> 43690) Then
                Return RetVal
            End If
            'Snd-6 Config Parameters
            CnfgSnd67Prm.Snd6TypParam = MBRdRegBuf(StartAdd + 2)
            ' The Xor and subtract turn the unsigned register into a signed value, so 32768
            ' becomes -32768 and 32767 stays 32767.
            CnfgSnd67Prm.Snd6LowAlrmLim = CShort((MBRdRegBuf(StartAdd + 3) Xor &H8000) - &H8000)
            CnfgSnd67Prm.Snd6LowWarnLim = CShort((MBRdRegBuf(StartAdd + 4) Xor &H8000) - &H8000)
            CnfgSnd67Prm.Snd6HighAlrmLim = CShort((MBRdRegBuf(StartAdd + 5) Xor &H8000) - &H8000)
            CnfgSnd67Prm.Snd6HighWarnLim = CShort((MBRdRegBuf(StartAdd + 6) Xor &H8000) - &H8000)
            For I = 0 To 31
                CnfgSnd67Prm.Snd6Table(I) = CShort((MBRdRegBuf(StartAdd + 7 + I) Xor &H8000) - &H8000)
            Next I
            ' Name bytes come from registers 1063–1070, split low byte first as in the other
            ' blocks.
            For I = 0 To 7
                CnfgSnd67Prm.Snd6NameStr(2 * I) = MBRdRegBuf(StartAdd + 39 + I) And &HFFUS
                CnfgSnd67Prm.Snd6NameStr(2 * I + 1) = (MBRdRegBuf(StartAdd + 39 + I) >> 8) And &HFFUS
            Next I
            For I = 0 To 8
                CnfgSnd67Prm.Snd6LowAlrmStr(2 * I) = MBRdRegBuf(StartAdd + 47 + I) And &HFFUS
                CnfgSnd67Prm.Snd6LowAlrmStr(2 * I + 1) = (MBRdRegBuf(StartAdd + 47 + I) >> 8) And &HFFUS
            Next I
            For I = 0 To 8
                CnfgSnd67Prm.Snd6HighAlrmStr(2 * I) = MBRdRegBuf(StartAdd + 56 + I) And &HFFUS
                CnfgSnd67Prm.Snd6HighAlrmStr(2 * I + 1) = (MBRdRegBuf(StartAdd + 56 + I) >> 8) And &HFFUS
            Next I

            'Snd-7 Config Parameters
            CnfgSnd67Prm.Snd7TypParam = MBRdRegBuf(StartAdd + 65)
            ' Second-sender limits use the same sign extension at offsets 66–69.
            CnfgSnd67Prm.Snd7LowAlrmLim = CShort((MBRdRegBuf(StartAdd + 66) Xor &H8000) - &H8000)
            CnfgSnd67Prm.Snd7LowWarnLim = CShort((MBRdRegBuf(StartAdd + 67) Xor &H8000) - &H8000)
            CnfgSnd67Prm.Snd7HighAlrmLim = CShort((MBRdRegBuf(StartAdd + 68) Xor &H8000) - &H8000)
            CnfgSnd67Prm.Snd7HighWarnLim = CShort((MBRdRegBuf(StartAdd + 69) Xor &H8000) - &H8000)
            For I = 0 To 31
                CnfgSnd67Prm.Snd7Table(I) = CShort((MBRdRegBuf(StartAdd + 70 + I) Xor &H8000) - &H8000)
            Next I
            For I = 0 To 7
                CnfgSnd67Prm.Snd7NameStr(2 * I) = MBRdRegBuf(StartAdd + 102 + I) And &HFFUS
                CnfgSnd67Prm.Snd7NameStr(2 * I + 1) = (MBRdRegBuf(StartAdd + 102 + I) >> 8) And &HFFUS
            Next I
            For I = 0 To 8
                CnfgSnd67Prm.Snd7LowAlrmStr(2 * I) = MBRdRegBuf(StartAdd + 110 + I) And &HFFUS
                CnfgSnd67Prm.Snd7LowAlrmStr(2 * I + 1) = (MBRdRegBuf(StartAdd + 110 + I) >> 8) And &HFFUS
            Next I
            For I = 0 To 8
                CnfgSnd67Prm.Snd7HighAlrmStr(2 * I) = MBRdRegBuf(StartAdd + 119 + I) And &HFFUS
                CnfgSnd67Prm.Snd7HighAlrmStr(2 * I + 1) = (MBRdRegBuf(StartAdd + 119 + I) >> 8) And &HFFUS
            Next I

            RetVal = 1
            ' A return of 1 means CnfgSnd67Prm now matches the read block exactly.
            Return RetVal
        Catch ex As Exception
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Packs CnfgSnd67Prm into write registers 1024–1151 and stores the byte-sum checksum in
    ''' ChckSumBuf(9).
    ''' </summary>
    Private Function InitGetCnfgSnd67Prm() As Byte
        Try
            Dim I As Integer
            Dim StartAdd As Integer
            Dim RetVal As Byte = 0
            Dim ChckSum As UShort
            StartAdd = 1024
            'Config Block Initialization
            MBWrRegBuf(StartAdd + 0) = CnfgSnd67Prm.BlockInitMark
            ' Zero goes into the checksum slot whether or not the marker check below passes.
            MBWrRegBuf(StartAdd + 1) = 0
            ' On a bad marker the function stops after writing registers 0 and 1 and returns 0.
            If (CnfgSnd67Prm.BlockInitMark <> 43690) Then
                Return RetVal
            End If
            'Snd-6 Config Parameters
            MBWrRegBuf(StartAdd + 2) = CnfgSnd67Prm.Snd6TypParam
            ' Negative limits are written as their 16-bit two's-complement pattern, e.g. -100
            ' becomes 65436.
            MBWrRegBuf(StartAdd + 3) = CUShort(CnfgSnd67Prm.Snd6LowAlrmLim And &HFFFF)
            MBWrRegBuf(StartAdd + 4) = CUShort(CnfgSnd67Prm.Snd6LowWarnLim And &HFFFF)
            MBWrRegBuf(StartAdd + 5) = CUShort(CnfgSnd67Prm.Snd6HighAlrmLim And &HFFFF)
            MBWrRegBuf(StartAdd + 6) = CUShort(CnfgSnd67Prm.Snd6HighWarnLim And &HFFFF)
            For I = 0 To 31
                MBWrRegBuf(StartAdd + 7 + I) = CUShort(CnfgSnd67Prm.Snd6Table(I) And &HFFFF)
            Next I
            For I = 0 To 7
                MBWrRegBuf(StartAdd + 39 + I) = (CUShort(CnfgSnd67Prm.Snd6NameStr(2 * I + 1)) << 8) And &HFF00US
                MBWrRegBuf(StartAdd + 39 + I) = MBWrRegBuf(StartAdd + 39 + I) + CnfgSnd67Prm.Snd6NameStr(2 * I)
            Next I
            For I = 0 To 8
                MBWrRegBuf(StartAdd + 47 + I) = (CUShort(CnfgSnd67Prm.Snd6LowAlrmStr(2 * I + 1)) << 8) And &HFF00US
                MBWrRegBuf(StartAdd + 47 + I) = MBWrRegBuf(StartAdd + 47 + I) + CnfgSnd67Prm.Snd6LowAlrmStr(2 * I)
            Next I
            For I = 0 To 8
                MBWrRegBuf(StartAdd + 56 + I) = (CUShort(CnfgSnd67Prm.Snd6HighAlrmStr(2 * I + 1)) << 8) And &HFF00US
                MBWrRegBuf(StartAdd + 56 + I) = MBWrRegBuf(StartAdd + 56 + I) + CnfgSnd67Prm.Snd6HighAlrmStr(2 * I)
            Next I

            'Snd-7 Config Parameters
            MBWrRegBuf(StartAdd + 65) = CnfgSnd67Prm.Snd7TypParam
            MBWrRegBuf(StartAdd + 66) = CUShort(CnfgSnd67Prm.Snd7LowAlrmLim And &HFFFF)
            MBWrRegBuf(StartAdd + 67) = CUShort(CnfgSnd67Prm.Snd7LowWarnLim And &HFFFF)
            MBWrRegBuf(StartAdd + 68) = CUShort(CnfgSnd67Prm.Snd7HighAlrmLim And &HFFFF)
            MBWrRegBuf(StartAdd + 69) = CUShort(CnfgSnd67Prm.Snd7HighWarnLim And &HFFFF)
            For I = 0 To 31
                MBWrRegBuf(StartAdd + 70 + I) = CUShort(CnfgSnd67Prm.Snd7Table(I) And &HFFFF)
            Next I
            For I = 0 To 7
                MBWrRegBuf(StartAdd + 102 + I) = (CUShort(CnfgSnd67Prm.Snd7NameStr(2 * I + 1)) << 8) And &HFF00US
                MBWrRegBuf(StartAdd + 102 + I) = MBWrRegBuf(StartAdd + 102 + I) + CnfgSnd67Prm.Snd7NameStr(2 * I)
            Next I
            For I = 0 To 8
                MBWrRegBuf(StartAdd + 110 + I) = (CUShort(CnfgSnd67Prm.Snd7LowAlrmStr(2 * I + 1)) << 8) And &HFF00US
                MBWrRegBuf(StartAdd + 110 + I) = MBWrRegBuf(StartAdd + 110 + I) + CnfgSnd67Prm.Snd7LowAlrmStr(2 * I)
            Next I
            For I = 0 To 8
                MBWrRegBuf(StartAdd + 119 + I) = (CUShort(CnfgSnd67Prm.Snd7HighAlrmStr(2 * I + 1)) << 8) And &HFF00US
                MBWrRegBuf(StartAdd + 119 + I) = MBWrRegBuf(StartAdd + 119 + I) + CnfgSnd67Prm.Snd7HighAlrmStr(2 * I)
            Next I
            'Config Checksum
            ChckSum = 0
            ' The 126 summed registers contribute both bytes each, e.g. a register holding 0x4241
            ' adds 0x41 plus 0x42, which is 131.
            For I = 2 To 127
                ChckSum = ChckSum + (MBWrRegBuf(StartAdd + I) And &HFFUS) + (MBWrRegBuf(StartAdd + I) >> 8)
            Next I
            ' ChckSumBuf(9) is updated only when the marker was valid and every register was
            ' packed without error.
            ChckSumBuf(9) = ChckSum

            RetVal = 1
            Return RetVal
        Catch ex As Exception
            ' An exception here leaves MBWrRegBuf partly written and ChckSumBuf(9) unchanged.
            Return 0
        End Try
    End Function

End Class
End Namespace
