' Moves two configuration blocks of 128 16-bit registers each between flat register buffers and
' the public structures CnfgSnd45Prm and CnfgSnd67Prm. Each block holds the parameters of one pair
' of senders. The InitSet functions unpack MBRdRegBuf into a structure. The InitGet functions pack
' the structure back into MBWrRegBuf at the same offsets: 896 for senders 4–5 and 1024 for senders
' 6–7. Both directions must keep an identical layout, and each block is only processed past
' offsets 0–1 when it carries the mark &HAAAA.
Namespace D9001D
Partial Public Class MainFrm_D102
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Filled by InitSetCnfgSnd45Prm and read back by InitGetCnfgSnd45Prm, so any change made
    ''' between the two calls ends up in MBWrRegBuf at offset 896.
    ''' </summary>
    Public CnfgSnd45Prm As ConfigStrctr.Snd45PrmStrctr 'állomásnevekhez és riasztási szöveghez
    ''' <summary>
    ''' Same role as CnfgSnd45Prm for the block at offset 1024, filled by InitSetCnfgSnd67Prm and
    ''' packed again by InitGetCnfgSnd67Prm.
    ''' </summary>
    Public CnfgSnd67Prm As ConfigStrctr.Snd67PrmStrctr 'állomásnevekhez és riasztási szöveghez

#Region " Snd45 konfigurációs paraméterek feltöltése konfig. pufferba"
    ''' <summary>
    ''' Unpacks the block at 896. Each sender takes 63 registers: type at +0, four limits at +1..+4,
    ''' a 32-entry table at +5..+36, an 8-register name at +37..+44, then 9-register low and high
    ''' alarm texts at +45..+53 and +54..+62. Sender 4 starts at 2 and sender 5 at 65, so register
    ''' 127 is the last one used. Returns 1 on success, 0 otherwise.
    ''' </summary>
    Private Function InitSetCnfgSnd45Prm() As Byte
        Dim ByCnt As Int32
        Dim BufAddrOfst As Int32 = 896
        Dim RetVal As Byte = 0

        Try
            CnfgSnd45Prm.BlockInitMark = MBRdRegBuf(BufAddrOfst + 0)
            CnfgSnd45Prm.BlockChckSum = MBRdRegBuf(BufAddrOfst + 1)   'nem használt HW-ben és SW-ben

            ' On a missing mark it returns 0 after changing only the mark and checksum fields;
            ' every other field keeps what it held before.
            If CnfgSnd45Prm.BlockInitMark <> &HAAAA Then
                Return RetVal
            End If

            CnfgSnd45Prm.Snd4TypParam = MBRdRegBuf(BufAddrOfst + 2)

            ' Turns the unsigned register into a signed value: 0xFFFF gives 0x7FFF - 0x8000 = -1,
            ' while 0x0005 gives 0x8005 - 0x8000 = 5.
            CnfgSnd45Prm.Snd4LowAlrmLim = CShort((MBRdRegBuf(BufAddrOfst + 3) Xor &H8000) - &H8000)
            CnfgSnd45Prm.Snd4LowWarnLim = CShort((MBRdRegBuf(BufAddrOfst + 4) Xor &H8000) - &H8000)
            CnfgSnd45Prm.Snd4HighAlrmLim = CShort((MBRdRegBuf(BufAddrOfst + 5) Xor &H8000) - &H8000)
            CnfgSnd45Prm.Snd4HighWarnLim = CShort((MBRdRegBuf(BufAddrOfst + 6) Xor &H8000) - &H8000)

            For ByCnt = 0 To 31
                ' The 32 table entries use the same signed conversion, taken from registers 7..38.
                CnfgSnd45Prm.Snd4Table(ByCnt) = CShort((MBRdRegBuf(BufAddrOfst + 7 + ByCnt) Xor &H8000) - &H8000)
            Next

            For ByCnt = 0 To 7
                ' Each register carries two characters, low byte first: 0x1234 puts 0x34 at the
                ' even index and 0x12 at the odd one, giving 16 bytes from 8 registers.
                CnfgSnd45Prm.Snd4NameStr(2 * ByCnt) = MBRdRegBuf(BufAddrOfst + 39 + ByCnt) And &HFF
                CnfgSnd45Prm.Snd4NameStr(2 * ByCnt + 1) = (MBRdRegBuf(BufAddrOfst + 39 + ByCnt) >> 8) And &HFF
            Next

            For ByCnt = 0 To 8
                ' Nine registers yield 18 bytes for the low alarm text, packed the same way as the
                ' name.
                CnfgSnd45Prm.Snd4LowAlrmStr(2 * ByCnt) = MBRdRegBuf(BufAddrOfst + 47 + ByCnt) And &HFF
                CnfgSnd45Prm.Snd4LowAlrmStr(2 * ByCnt + 1) = (MBRdRegBuf(BufAddrOfst + 47 + ByCnt) >> 8) And &HFF
            Next

            For ByCnt = 0 To 8
                ' The high alarm text uses registers 56..64, which end sender 4's half of the
                ' block.
                CnfgSnd45Prm.Snd4HighAlrmStr(2 * ByCnt) = MBRdRegBuf(BufAddrOfst + 56 + ByCnt) And &HFF
                CnfgSnd45Prm.Snd4HighAlrmStr(2 * ByCnt + 1) = (MBRdRegBuf(BufAddrOfst + 56 + ByCnt) >> 8) And &HFF
            Next
            '--- 065 ----------------------------------------
            CnfgSnd45Prm.Snd5TypParam = MBRdRegBuf(BufAddrOfst + 65)

            ' Sender 5 repeats sender 4's decoding with every offset shifted by 63.
            CnfgSnd45Prm.Snd5LowAlrmLim = CShort((MBRdRegBuf(BufAddrOfst + 66) Xor &H8000) - &H8000)
            CnfgSnd45Prm.Snd5LowWarnLim = CShort((MBRdRegBuf(BufAddrOfst + 67) Xor &H8000) - &H8000)
            CnfgSnd45Prm.Snd5HighAlrmLim = CShort((MBRdRegBuf(BufAddrOfst + 68) Xor &H8000) - &H8000)
            CnfgSnd45Prm.Snd5HighWarnLim = CShort((MBRdRegBuf(BufAddrOfst + 69) Xor &H8000) - &H8000)

            For ByCnt = 0 To 31
                CnfgSnd45Prm.Snd5Table(ByCnt) = CShort((MBRdRegBuf(BufAddrOfst + 70 + ByCnt) Xor &H8000) - &H8000)
            Next

            For ByCnt = 0 To 7
                CnfgSnd45Prm.Snd5NameStr(2 * ByCnt) = MBRdRegBuf(BufAddrOfst + 102 + ByCnt) And &HFF
                CnfgSnd45Prm.Snd5NameStr(2 * ByCnt + 1) = (MBRdRegBuf(BufAddrOfst + 102 + ByCnt) >> 8) And &HFF
            Next

            For ByCnt = 0 To 8
                CnfgSnd45Prm.Snd5LowAlrmStr(2 * ByCnt) = MBRdRegBuf(BufAddrOfst + 110 + ByCnt) And &HFF
                CnfgSnd45Prm.Snd5LowAlrmStr(2 * ByCnt + 1) = (MBRdRegBuf(BufAddrOfst + 110 + ByCnt) >> 8) And &HFF
            Next

            For ByCnt = 0 To 8
                CnfgSnd45Prm.Snd5HighAlrmStr(2 * ByCnt) = MBRdRegBuf(BufAddrOfst + 119 + ByCnt) And &HFF
                CnfgSnd45Prm.Snd5HighAlrmStr(2 * ByCnt + 1) = (MBRdRegBuf(BufAddrOfst + 119 + ByCnt) >> 8) And &HFF
            Next

            ' Only reached when every read and array store above succeeded.
            RetVal = 1

            Return RetVal

        Catch ex As Exception

            If False Then
                MsgBox("InitSetCnfgSnd45Prm() : ---> " + ex.Message, vbInformation, MsgBxPrgTitleStr)
            End If

            ' Any exception, such as an index outside a buffer or an unallocated array in the
            ' structure, gives 0. Fields assigned before the failure keep their new values, so the
            ' structure may be partly updated.
            Return 0
        End Try
    End Function
#End Region

#Region " Snd45 konfigurációs paraméterek feltöltése konfig. pufferból"
    ''' <summary>
    ''' Packs CnfgSnd45Prm into MBWrRegBuf at 896 using the layout InitSetCnfgSnd45Prm reads, then
    ''' stores a byte sum of the block in ChckSumBuf(8). Returns 1 on success, 0 otherwise.
    ''' </summary>
    Private Function InitGetCnfgSnd45Prm() As Byte
        Dim ByCnt As Int32
        Dim BufAddrOfst As Int32 = 896
        Dim ChekSum As UInt16
        Dim RetVal As Byte = 0

        Try
            ' The mark and a zero in register 1 are written before the check, so an unmarked
            ' structure still produces a block the reader rejects.
            MBWrRegBuf(BufAddrOfst + 0) = CnfgSnd45Prm.BlockInitMark
            MBWrRegBuf(BufAddrOfst + 1) = 0

            ' Leaves registers 2..127 with their previous contents and does not update ChckSumBuf.
            If CnfgSnd45Prm.BlockInitMark <> &HAAAA Then
                Return RetVal
            End If

            '-- Snd4 -----------------------------
            MBWrRegBuf(BufAddrOfst + 2) = CnfgSnd45Prm.Snd4TypParam

            ' And &HFFFF widens the Short to Integer and keeps its low 16 bits, so -1 becomes
            ' 65535 and 5 stays 5. This is the inverse of the reader's Xor/subtract step, so
            ' values survive a round trip.
            MBWrRegBuf(BufAddrOfst + 3) = CUShort(CnfgSnd45Prm.Snd4LowAlrmLim And &HFFFF)
            MBWrRegBuf(BufAddrOfst + 4) = CUShort(CnfgSnd45Prm.Snd4LowWarnLim And &HFFFF)
            MBWrRegBuf(BufAddrOfst + 5) = CUShort(CnfgSnd45Prm.Snd4HighAlrmLim And &HFFFF)
            MBWrRegBuf(BufAddrOfst + 6) = CUShort(CnfgSnd45Prm.Snd4HighWarnLim And &HFFFF)

            For ByCnt = 0 To 31
                ' Table entries get the same 16-bit two's-complement encoding in registers 7..38.
                MBWrRegBuf(BufAddrOfst + 7 + ByCnt) = CUShort(CnfgSnd45Prm.Snd4Table(ByCnt) And &HFFFF)
            Next

            For ByCnt = 0 To 7
                ' The odd-index byte goes into the high half before the even one is added: bytes
                ' 0x34 and 0x12 give 0x1200 + 0x34 = 0x1234. The plain assignment also clears any
                ' old low byte, so it must come before the +=.
                MBWrRegBuf(BufAddrOfst + 39 + ByCnt) = (CUShort(CnfgSnd45Prm.Snd4NameStr(2 * ByCnt + 1)) << 8) And &HFF00
                MBWrRegBuf(BufAddrOfst + 39 + ByCnt) += CnfgSnd45Prm.Snd4NameStr(2 * ByCnt)
            Next

            For ByCnt = 0 To 8
                MBWrRegBuf(BufAddrOfst + 47 + ByCnt) = (CUShort(CnfgSnd45Prm.Snd4LowAlrmStr(2 * ByCnt + 1)) << 8) And &HFF00
                ' The low alarm text fills 9 registers from 18 bytes, paired the same way as the
                ' name.
                MBWrRegBuf(BufAddrOfst + 47 + ByCnt) += CnfgSnd45Prm.Snd4LowAlrmStr(2 * ByCnt)
            Next

            For ByCnt = 0 To 8
                MBWrRegBuf(BufAddrOfst + 56 + ByCnt) = (CUShort(CnfgSnd45Prm.Snd4HighAlrmStr(2 * ByCnt + 1)) << 8) And &HFF00
                MBWrRegBuf(BufAddrOfst + 56 + ByCnt) += CnfgSnd45Prm.Snd4HighAlrmStr(2 * ByCnt)
            Next
            '-- Snd5 -----------------------------
            MBWrRegBuf(BufAddrOfst + 65) = CnfgSnd45Prm.Snd5TypParam

            MBWrRegBuf(BufAddrOfst + 66) = CUShort(CnfgSnd45Prm.Snd5LowAlrmLim And &HFFFF)
            MBWrRegBuf(BufAddrOfst + 67) = CUShort(CnfgSnd45Prm.Snd5LowWarnLim And &HFFFF)
            MBWrRegBuf(BufAddrOfst + 68) = CUShort(CnfgSnd45Prm.Snd5HighAlrmLim And &HFFFF)
            MBWrRegBuf(BufAddrOfst + 69) = CUShort(CnfgSnd45Prm.Snd5HighWarnLim And &HFFFF)

            For ByCnt = 0 To 31
                MBWrRegBuf(BufAddrOfst + 70 + ByCnt) = CUShort(CnfgSnd45Prm.Snd5Table(ByCnt) And &HFFFF)
            Next

            For ByCnt = 0 To 7
                MBWrRegBuf(BufAddrOfst + 102 + ByCnt) = (CUShort(CnfgSnd45Prm.Snd5NameStr(2 * ByCnt + 1)) << 8) And &HFF00
                MBWrRegBuf(BufAddrOfst + 102 + ByCnt) += CnfgSnd45Prm.Snd5NameStr(2 * ByCnt)
            Next

            For ByCnt = 0 To 8
                MBWrRegBuf(BufAddrOfst + 110 + ByCnt) = (CUShort(CnfgSnd45Prm.Snd5LowAlrmStr(2 * ByCnt + 1)) << 8) And &HFF00
                MBWrRegBuf(BufAddrOfst + 110 + ByCnt) += CnfgSnd45Prm.Snd5LowAlrmStr(2 * ByCnt)
            Next

            For ByCnt = 0 To 8
                MBWrRegBuf(BufAddrOfst + 119 + ByCnt) = (CUShort(CnfgSnd45Prm.Snd5HighAlrmStr(2 * ByCnt + 1)) << 8) And &HFF00
                MBWrRegBuf(BufAddrOfst + 119 + ByCnt) += CnfgSnd45Prm.Snd5HighAlrmStr(2 * ByCnt)
            Next
            '---- CheckSum -------------------
            ChekSum = 0
            ' The sum covers both bytes of registers 2..127 and excludes the mark and register 1.
            ' That is 252 bytes, at most 252 × 255 = 64260, which fits in UInt16 without overflow.
            For ByCnt = 2 To 127
                ChekSum += MBWrRegBuf(BufAddrOfst + ByCnt) And &HFF
                ChekSum += MBWrRegBuf(BufAddrOfst + ByCnt) >> 8
            Next

            ' The checksum is kept outside the block in slot 8 while register 1 stays 0, so
            ' ChckSumBuf and the block must be used together.
            ChckSumBuf(8) = ChekSum

            RetVal = 1

            Return RetVal

        Catch ex As Exception

            If False Then
                MsgBox("InitGetCnfgSnd45Prm() : ---> " + ex.Message, vbInformation, MsgBxPrgTitleStr)
            End If

            ' On failure the registers written so far stay changed and slot 8 keeps its old value.
            Return 0
        End Try
    End Function
#End Region

#Region " Snd67 konfigurációs paraméterek feltöltése konfig. pufferba"
    ''' <summary>
    ''' Unpacks the block at 1024 into CnfgSnd67Prm with the same layout as InitSetCnfgSnd45Prm:
    ''' sender 6 starts at 2 and sender 7 at 65.
    ''' </summary>
    Private Function InitSetCnfgSnd67Prm() As Byte
        Dim ByCnt As Int32
        Dim BufAddrOfst As Int32 = 1024
        Dim RetVal As Byte = 0

        Try
            CnfgSnd67Prm.BlockInitMark = MBRdRegBuf(BufAddrOfst + 0)
            CnfgSnd67Prm.BlockChckSum = MBRdRegBuf(BufAddrOfst + 1)   'nem használt HW-ben és SW-ben

            ' Without the mark, only the mark and checksum fields change and 0 is returned.
            If CnfgSnd67Prm.BlockInitMark <> &HAAAA Then
                Return RetVal
            End If

            CnfgSnd67Prm.Snd6TypParam = MBRdRegBuf(BufAddrOfst + 2)

            ' Same signed conversion: 0xFFFE becomes 0x7FFE - 0x8000 = -2.
            CnfgSnd67Prm.Snd6LowAlrmLim = CShort((MBRdRegBuf(BufAddrOfst + 3) Xor &H8000) - &H8000)
            CnfgSnd67Prm.Snd6LowWarnLim = CShort((MBRdRegBuf(BufAddrOfst + 4) Xor &H8000) - &H8000)
            CnfgSnd67Prm.Snd6HighAlrmLim = CShort((MBRdRegBuf(BufAddrOfst + 5) Xor &H8000) - &H8000)
            CnfgSnd67Prm.Snd6HighWarnLim = CShort((MBRdRegBuf(BufAddrOfst + 6) Xor &H8000) - &H8000)

            For ByCnt = 0 To 31
                CnfgSnd67Prm.Snd6Table(ByCnt) = CShort((MBRdRegBuf(BufAddrOfst + 7 + ByCnt) Xor &H8000) - &H8000)
            Next

            For ByCnt = 0 To 7
                ' Low byte to the even index, high byte to the odd one, 16 name bytes from 8
                ' registers.
                CnfgSnd67Prm.Snd6NameStr(2 * ByCnt) = MBRdRegBuf(BufAddrOfst + 39 + ByCnt) And &HFF
                CnfgSnd67Prm.Snd6NameStr(2 * ByCnt + 1) = (MBRdRegBuf(BufAddrOfst + 39 + ByCnt) >> 8) And &HFF
            Next

            For ByCnt = 0 To 8
                ' Sender 6's alarm texts take 9 registers each, at 47..55 and 56..64.
                CnfgSnd67Prm.Snd6LowAlrmStr(2 * ByCnt) = MBRdRegBuf(BufAddrOfst + 47 + ByCnt) And &HFF
                CnfgSnd67Prm.Snd6LowAlrmStr(2 * ByCnt + 1) = (MBRdRegBuf(BufAddrOfst + 47 + ByCnt) >> 8) And &HFF
            Next

            For ByCnt = 0 To 8
                CnfgSnd67Prm.Snd6HighAlrmStr(2 * ByCnt) = MBRdRegBuf(BufAddrOfst + 56 + ByCnt) And &HFF
                CnfgSnd67Prm.Snd6HighAlrmStr(2 * ByCnt + 1) = (MBRdRegBuf(BufAddrOfst + 56 + ByCnt) >> 8) And &HFF
            Next
            '--- 065 ----------------------------------------
            CnfgSnd67Prm.Snd7TypParam = MBRdRegBuf(BufAddrOfst + 65)

            ' Sender 7 uses registers 66..69 for its four limits, matching sender 5's positions.
            CnfgSnd67Prm.Snd7LowAlrmLim = CShort((MBRdRegBuf(BufAddrOfst + 66) Xor &H8000) - &H8000)
            CnfgSnd67Prm.Snd7LowWarnLim = CShort((MBRdRegBuf(BufAddrOfst + 67) Xor &H8000) - &H8000)
            CnfgSnd67Prm.Snd7HighAlrmLim = CShort((MBRdRegBuf(BufAddrOfst + 68) Xor &H8000) - &H8000)
            CnfgSnd67Prm.Snd7HighWarnLim = CShort((MBRdRegBuf(BufAddrOfst + 69) Xor &H8000) - &H8000)

            For ByCnt = 0 To 31
                CnfgSnd67Prm.Snd7Table(ByCnt) = CShort((MBRdRegBuf(BufAddrOfst + 70 + ByCnt) Xor &H8000) - &H8000)
            Next

            For ByCnt = 0 To 7
                ' Sender 7's name and alarm texts occupy 102..127 in the same byte order.
                CnfgSnd67Prm.Snd7NameStr(2 * ByCnt) = MBRdRegBuf(BufAddrOfst + 102 + ByCnt) And &HFF
                CnfgSnd67Prm.Snd7NameStr(2 * ByCnt + 1) = (MBRdRegBuf(BufAddrOfst + 102 + ByCnt) >> 8) And &HFF
            Next

            For ByCnt = 0 To 8
                CnfgSnd67Prm.Snd7LowAlrmStr(2 * ByCnt) = MBRdRegBuf(BufAddrOfst + 110 + ByCnt) And &HFF
                CnfgSnd67Prm.Snd7LowAlrmStr(2 * ByCnt + 1) = (MBRdRegBuf(BufAddrOfst + 110 + ByCnt) >> 8) And &HFF
            Next

            For ByCnt = 0 To 8
                CnfgSnd67Prm.Snd7HighAlrmStr(2 * ByCnt) = MBRdRegBuf(BufAddrOfst + 119 + ByCnt) And &HFF
                CnfgSnd67Prm.Snd7HighAlrmStr(2 * ByCnt + 1) = (MBRdRegBuf(BufAddrOfst + 119 + ByCnt) >> 8) And &HFF
            Next

            RetVal = 1

            Return RetVal

        Catch ex As Exception

            If False Then
                MsgBox("InitSetCnfgSnd67Prm() : ---> " + ex.Message, vbInformation, MsgBxPrgTitleStr)
            End If

            ' As in the 4–5 reader, fields assigned before an exception stay updated.
            Return 0
        End Try
    End Function
#End Region

#Region " Snd67 konfigurációs paraméterek feltöltése konfig. pufferból"
    ''' <summary>
    ''' Packs CnfgSnd67Prm into MBWrRegBuf at 1024 and stores the block's byte sum in ChckSumBuf(9).
    ''' It is the inverse of InitSetCnfgSnd67Prm.
    ''' </summary>
    Private Function InitGetCnfgSnd67Prm() As Byte
        Dim ByCnt As Int32
        Dim BufAddrOfst As Int32 = 1024
        Dim ChekSum As UInt16
        Dim RetVal As Byte = 0

        Try
            ' Register 1 is zeroed regardless of the structure's checksum field.
            MBWrRegBuf(BufAddrOfst + 0) = CnfgSnd67Prm.BlockInitMark
            MBWrRegBuf(BufAddrOfst + 1) = 0

            ' An unmarked structure leaves registers 2..127 and slot 9 unchanged.
            If CnfgSnd67Prm.BlockInitMark <> &HAAAA Then
                Return RetVal
            End If

            '-- Snd6 -----------------------------
            MBWrRegBuf(BufAddrOfst + 2) = CnfgSnd67Prm.Snd6TypParam

            ' Keeps the low 16 bits: -300 becomes 65236.
            MBWrRegBuf(BufAddrOfst + 3) = CUShort(CnfgSnd67Prm.Snd6LowAlrmLim And &HFFFF)
            MBWrRegBuf(BufAddrOfst + 4) = CUShort(CnfgSnd67Prm.Snd6LowWarnLim And &HFFFF)
            MBWrRegBuf(BufAddrOfst + 5) = CUShort(CnfgSnd67Prm.Snd6HighAlrmLim And &HFFFF)
            MBWrRegBuf(BufAddrOfst + 6) = CUShort(CnfgSnd67Prm.Snd6HighWarnLim And &HFFFF)

            For ByCnt = 0 To 31
                MBWrRegBuf(BufAddrOfst + 7 + ByCnt) = CUShort(CnfgSnd67Prm.Snd6Table(ByCnt) And &HFFFF)
            Next

            For ByCnt = 0 To 7
                ' High byte first, then the low byte added, so each register holds odd index × 256
                ' + even index.
                MBWrRegBuf(BufAddrOfst + 39 + ByCnt) = (CUShort(CnfgSnd67Prm.Snd6NameStr(2 * ByCnt + 1)) << 8) And &HFF00
                MBWrRegBuf(BufAddrOfst + 39 + ByCnt) += CnfgSnd67Prm.Snd6NameStr(2 * ByCnt)
            Next

            For ByCnt = 0 To 8
                MBWrRegBuf(BufAddrOfst + 47 + ByCnt) = (CUShort(CnfgSnd67Prm.Snd6LowAlrmStr(2 * ByCnt + 1)) << 8) And &HFF00
                MBWrRegBuf(BufAddrOfst + 47 + ByCnt) += CnfgSnd67Prm.Snd6LowAlrmStr(2 * ByCnt)
            Next

            For ByCnt = 0 To 8
                MBWrRegBuf(BufAddrOfst + 56 + ByCnt) = (CUShort(CnfgSnd67Prm.Snd6HighAlrmStr(2 * ByCnt + 1)) << 8) And &HFF00
                MBWrRegBuf(BufAddrOfst + 56 + ByCnt) += CnfgSnd67Prm.Snd6HighAlrmStr(2 * ByCnt)
            Next
            '-- Snd7 -----------------------------
            MBWrRegBuf(BufAddrOfst + 65) = CnfgSnd67Prm.Snd7TypParam

            ' Sender 7's limits go to 66..69, matching the reader's offsets.
            MBWrRegBuf(BufAddrOfst + 66) = CUShort(CnfgSnd67Prm.Snd7LowAlrmLim And &HFFFF)
            MBWrRegBuf(BufAddrOfst + 67) = CUShort(CnfgSnd67Prm.Snd7LowWarnLim And &HFFFF)
            MBWrRegBuf(BufAddrOfst + 68) = CUShort(CnfgSnd67Prm.Snd7HighAlrmLim And &HFFFF)
            MBWrRegBuf(BufAddrOfst + 69) = CUShort(CnfgSnd67Prm.Snd7HighWarnLim And &HFFFF)

            For ByCnt = 0 To 31
                MBWrRegBuf(BufAddrOfst + 70 + ByCnt) = CUShort(CnfgSnd67Prm.Snd7Table(ByCnt) And &HFFFF)
            Next

            For ByCnt = 0 To 7
                MBWrRegBuf(BufAddrOfst + 102 + ByCnt) = (CUShort(CnfgSnd67Prm.Snd7NameStr(2 * ByCnt + 1)) << 8) And &HFF00
                MBWrRegBuf(BufAddrOfst + 102 + ByCnt) += CnfgSnd67Prm.Snd7NameStr(2 * ByCnt)
            Next

            For ByCnt = 0 To 8
                MBWrRegBuf(BufAddrOfst + 110 + ByCnt) = (CUShort(CnfgSnd67Prm.Snd7LowAlrmStr(2 * ByCnt + 1)) << 8) And &HFF00
                MBWrRegBuf(BufAddrOfst + 110 + ByCnt) += CnfgSnd67Prm.Snd7LowAlrmStr(2 * ByCnt)
            Next

            For ByCnt = 0 To 8
                MBWrRegBuf(BufAddrOfst + 119 + ByCnt) = (CUShort(CnfgSnd67Prm.Snd7HighAlrmStr(2 * ByCnt + 1)) << 8) And &HFF00
                MBWrRegBuf(BufAddrOfst + 119 + ByCnt) += CnfgSnd67Prm.Snd7HighAlrmStr(2 * ByCnt)
            Next
            '---- CheckSum -------------------
            ChekSum = 0
            ' The same 252-byte sum over registers 2..127 stays within UInt16.
            For ByCnt = 2 To 127
                ChekSum += MBWrRegBuf(BufAddrOfst + ByCnt) And &HFF
                ChekSum += MBWrRegBuf(BufAddrOfst + ByCnt) >> 8
            Next

            ' Slot 9 pairs with this block as slot 8 does with the 4–5 block.
            ChckSumBuf(9) = ChekSum

            RetVal = 1

            Return RetVal

        Catch ex As Exception

            If False Then
                MsgBox("InitGetCnfgSnd67Prm() : ---> " + ex.Message, vbInformation, MsgBxPrgTitleStr)
            End If

            ' Registers written before a failure remain changed and slot 9 keeps its previous
            ' value.
            Return 0
        End Try
    End Function
#End Region


End Class
End Namespace
