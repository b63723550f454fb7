' Converts the configuration of senders 4 to 7 between flat 16-bit register buffers and two
' parameter records, each record holding one pair of senders. Each pair takes a 128-register
' block: senders 4 and 5 start at 896, and senders 6 and 7 start at 1024, so the two blocks sit
' back to back. The InitSet functions decode MBRdRegBuf into CnfgSnd45Prm or CnfgSnd67Prm. The
' InitGet functions encode those records into MBWrRegBuf at the same offsets and store a byte
' checksum in ChckSumBuf. Both directions stop after the header unless the block's init mark is
' &HAAAA, and each returns 1 on success and 0 otherwise.
Namespace D9001D
Partial Public Class MainFrm_D200
    Inherits Form

    ''' <summary>
    ''' Holds the parameters of senders 4 and 5, decoded from registers 896 to 1023.
    ''' InitGetCnfgSnd45Prm encodes this same record back, so the record must carry a valid init
    ''' mark before that call writes anything past the header.
    ''' </summary>
    Public CnfgSnd45Prm As ConfigStrctr.Snd45PrmStrctr
    ''' <summary>
    ''' Holds the parameters of senders 6 and 7, decoded from registers 1024 to 1151 with the same
    ''' layout as CnfgSnd45Prm.
    ''' </summary>
    Public CnfgSnd67Prm As ConfigStrctr.Snd67PrmStrctr

#Region "グローバル定数定義(DK_AD_Unit初期設定版)"
    '
    '==================================
    '=== Snd45用構造体の初期設定
    '==================================
    Private Function InitSetCnfgSnd45Prm() As Byte

        Dim Wk_i As Integer
        Dim Wk_Index As Integer
        Dim Result As Byte

        Try
            Result = 0
            ' Block layout relative to this base: the type is at +2 and four limits at +3..+6. A
            ' 32-entry table fills +7..+38, and a 16-byte name packed into 8 registers fills
            ' +39..+46. Two 18-byte alarm texts of 9 registers each follow at +47..+55 and
            ' +56..+64. The second sender repeats this layout from +65 to +127.
            Wk_Index = 896

            CnfgSnd45Prm.BlockInitMark = MBRdRegBuf(Wk_Index + 0)
            CnfgSnd45Prm.BlockChckSum = MBRdRegBuf(Wk_Index + 1)

            ' Without the &HAAAA mark the block counts as uninitialized. The function returns 0
            ' with only the mark and checksum fields refreshed, and every other field keeps
            ' whatever it held before.
            If (CnfgSnd45Prm.BlockInitMark = &HAAAA) = False Then Return Result

            ' The type parameter is copied without the signed conversion that the limits and table
            ' entries get.
            CnfgSnd45Prm.Snd4TypParam = MBRdRegBuf(Wk_Index + 2)
            ' Limits and table entries are signed: a register above 32767 reads as a negative value.
            CnfgSnd45Prm.Snd4LowAlrmLim = ToSigned16(MBRdRegBuf(Wk_Index + 3))
            CnfgSnd45Prm.Snd4LowWarnLim = ToSigned16(MBRdRegBuf(Wk_Index + 4))
            CnfgSnd45Prm.Snd4HighAlrmLim = ToSigned16(MBRdRegBuf(Wk_Index + 5))
            CnfgSnd45Prm.Snd4HighWarnLim = ToSigned16(MBRdRegBuf(Wk_Index + 6))
            '
            For Wk_i = 0 To 31
                ' Index 31 lands on register +38, just before the name starts at +39.
                CnfgSnd45Prm.Snd4Table(Wk_i) = ToSigned16(MBRdRegBuf(Wk_Index + 7 + Wk_i))
            Next
            '
            For Wk_i = 0 To 7
                ' Each register carries two characters, low byte first. A register of &H4241
                ' yields &H41 at the even index and &H42 at the odd index.
                CnfgSnd45Prm.Snd4NameStr(2 * Wk_i) = CByte(MBRdRegBuf(Wk_Index + 39 + Wk_i) And &HFF)
                CnfgSnd45Prm.Snd4NameStr(2 * Wk_i + 1) = CByte((MBRdRegBuf(Wk_Index + 39 + Wk_i) >> 8) And &HFF)
            Next
            '
            For Wk_i = 0 To 8
                ' Nine registers give the alarm text 18 bytes, indices 0 to 17.
                CnfgSnd45Prm.Snd4LowAlrmStr(2 * Wk_i) = CByte(MBRdRegBuf(Wk_Index + 47 + Wk_i) And &HFF)
                CnfgSnd45Prm.Snd4LowAlrmStr(2 * Wk_i + 1) = CByte((MBRdRegBuf(Wk_Index + 47 + Wk_i) >> 8) And &HFF)
            Next
            '
            For Wk_i = 0 To 8
                CnfgSnd45Prm.Snd4HighAlrmStr(2 * Wk_i) = CByte(MBRdRegBuf(Wk_Index + 56 + Wk_i) And &HFF)
                CnfgSnd45Prm.Snd4HighAlrmStr(2 * Wk_i + 1) = CByte((MBRdRegBuf(Wk_Index + 56 + Wk_i) >> 8) And &HFF)
            Next

            ' The second sender's fields use the first sender's layout shifted by 63 registers, so
            ' the type at +2 becomes +65.
            CnfgSnd45Prm.Snd5TypParam = MBRdRegBuf(Wk_Index + 65)
            CnfgSnd45Prm.Snd5LowAlrmLim = ToSigned16(MBRdRegBuf(Wk_Index + 66))
            CnfgSnd45Prm.Snd5LowWarnLim = ToSigned16(MBRdRegBuf(Wk_Index + 67))
            CnfgSnd45Prm.Snd5HighAlrmLim = ToSigned16(MBRdRegBuf(Wk_Index + 68))
            CnfgSnd45Prm.Snd5HighWarnLim = ToSigned16(MBRdRegBuf(Wk_Index + 69))
            '
            For Wk_i = 0 To 31
                CnfgSnd45Prm.Snd5Table(Wk_i) = ToSigned16(MBRdRegBuf(Wk_Index + 70 + Wk_i))
            Next
            '
            For Wk_i = 0 To 7
                CnfgSnd45Prm.Snd5NameStr(2 * Wk_i) = CByte(MBRdRegBuf(Wk_Index + 102 + Wk_i) And &HFF)
                CnfgSnd45Prm.Snd5NameStr(2 * Wk_i + 1) = CByte((MBRdRegBuf(Wk_Index + 102 + Wk_i) >> 8) And &HFF)
            Next
            '
            For Wk_i = 0 To 8
                CnfgSnd45Prm.Snd5LowAlrmStr(2 * Wk_i) = CByte(MBRdRegBuf(Wk_Index + 110 + Wk_i) And &HFF)
                CnfgSnd45Prm.Snd5LowAlrmStr(2 * Wk_i + 1) = CByte((MBRdRegBuf(Wk_Index + 110 + Wk_i) >> 8) And &HFF)
            Next
            '
            For Wk_i = 0 To 8
                CnfgSnd45Prm.Snd5HighAlrmStr(2 * Wk_i) = CByte(MBRdRegBuf(Wk_Index + 119 + Wk_i) And &HFF)
                CnfgSnd45Prm.Snd5HighAlrmStr(2 * Wk_i + 1) = CByte((MBRdRegBuf(Wk_Index + 119 + Wk_i) >> 8) And &HFF)
            Next
            '
            Result = 1
            Return Result

        Catch ex As Exception
            ' The message box sits behind If False, so any exception only becomes a return of 0.
            ' An example is an index outside MBRdRegBuf or a field array too short for its loop.
            ' Fields assigned before the failure keep their new values.
            If False Then MsgBox("InitSetCnfgSnd45Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function

    '
    '==================================
    '=== Snd45用バッファの設定
    '==================================
    Private Function InitGetCnfgSnd45Prm() As Byte

        Dim Wk_CheckSum As UInt16
        Dim Wk_i As Integer
        Dim Wk_Index As Integer
        Dim Result As Byte

        Try
            Result = 0
            ' This must be the same base as in InitSetCnfgSnd45Prm, so that a record decoded from
            ' MBRdRegBuf goes back into the matching registers of MBWrRegBuf.
            Wk_Index = 896

            MBWrRegBuf(Wk_Index + 0) = CnfgSnd45Prm.BlockInitMark
            ' The checksum register is written as 0 here, and the computed sum goes to ChckSumBuf
            ' instead. The sum below starts at +2, so neither header register counts toward it.
            MBWrRegBuf(Wk_Index + 1) = 0
            '
            If (CnfgSnd45Prm.BlockInitMark = &HAAAA) = False Then Return Result

            ' The type parameter goes across unconverted, unlike the limits and tables.
            MBWrRegBuf(Wk_Index + 2) = CnfgSnd45Prm.Snd4TypParam
            ' A negative limit keeps its 16 bits in the register.
            MBWrRegBuf(Wk_Index + 3) = ToUnsigned16(CnfgSnd45Prm.Snd4LowAlrmLim)
            MBWrRegBuf(Wk_Index + 4) = ToUnsigned16(CnfgSnd45Prm.Snd4LowWarnLim)
            MBWrRegBuf(Wk_Index + 5) = ToUnsigned16(CnfgSnd45Prm.Snd4HighAlrmLim)
            MBWrRegBuf(Wk_Index + 6) = ToUnsigned16(CnfgSnd45Prm.Snd4HighWarnLim)
            '
            For Wk_i = 0 To 31
                ' The index and register ranges mirror the decode side, so a table written here
                ' reads back unchanged at the same positions.
                MBWrRegBuf(Wk_Index + 7 + Wk_i) = ToUnsigned16(CnfgSnd45Prm.Snd4Table(Wk_i))
            Next

            For Wk_i = 0 To 7
                ' The odd-index byte becomes the high byte, and the even-index byte is then added.
                ' The low byte is zero after the shift, so the addition cannot carry. For example,
                ' bytes &H41 and &H42 give &H4200 + &H41 = &H4241, the same register that
                ' InitSetCnfgSnd45Prm splits back.
                MBWrRegBuf(Wk_Index + 39 + Wk_i) = CUShort((CUShort(CnfgSnd45Prm.Snd4NameStr(2 * Wk_i + 1)) << 8) And &HFF00)
                MBWrRegBuf(Wk_Index + 39 + Wk_i) += CnfgSnd45Prm.Snd4NameStr(2 * Wk_i)
            Next
            '
            For Wk_i = 0 To 8
                ' Nine registers carry the 18 bytes of the alarm text, indices 0 to 17.
                MBWrRegBuf(Wk_Index + 47 + Wk_i) = CUShort((CUShort(CnfgSnd45Prm.Snd4LowAlrmStr(2 * Wk_i + 1)) << 8) And &HFF00)
                MBWrRegBuf(Wk_Index + 47 + Wk_i) += CnfgSnd45Prm.Snd4LowAlrmStr(2 * Wk_i)
            Next
            '
            For Wk_i = 0 To 8
                MBWrRegBuf(Wk_Index + 56 + Wk_i) = CUShort((CUShort(CnfgSnd45Prm.Snd4HighAlrmStr(2 * Wk_i + 1)) << 8) And &HFF00)
                MBWrRegBuf(Wk_Index + 56 + Wk_i) += CnfgSnd45Prm.Snd4HighAlrmStr(2 * Wk_i)
            Next

            ' The second sender's half starts 63 registers after the first sender's.
            MBWrRegBuf(Wk_Index + 65) = CnfgSnd45Prm.Snd5TypParam
            MBWrRegBuf(Wk_Index + 66) = ToUnsigned16(CnfgSnd45Prm.Snd5LowAlrmLim)
            MBWrRegBuf(Wk_Index + 67) = ToUnsigned16(CnfgSnd45Prm.Snd5LowWarnLim)
            MBWrRegBuf(Wk_Index + 68) = ToUnsigned16(CnfgSnd45Prm.Snd5HighAlrmLim)
            MBWrRegBuf(Wk_Index + 69) = ToUnsigned16(CnfgSnd45Prm.Snd5HighWarnLim)
            '
            For Wk_i = 0 To 31
                MBWrRegBuf(Wk_Index + 70 + Wk_i) = ToUnsigned16(CnfgSnd45Prm.Snd5Table(Wk_i))
            Next

            For Wk_i = 0 To 7
                MBWrRegBuf(Wk_Index + 102 + Wk_i) = CUShort((CUShort(CnfgSnd45Prm.Snd5NameStr(2 * Wk_i + 1)) << 8) And &HFF00)
                MBWrRegBuf(Wk_Index + 102 + Wk_i) += CnfgSnd45Prm.Snd5NameStr(2 * Wk_i)
            Next
            '
            For Wk_i = 0 To 8
                MBWrRegBuf(Wk_Index + 110 + Wk_i) = CUShort((CUShort(CnfgSnd45Prm.Snd5LowAlrmStr(2 * Wk_i + 1)) << 8) And &HFF00)
                MBWrRegBuf(Wk_Index + 110 + Wk_i) += CnfgSnd45Prm.Snd5LowAlrmStr(2 * Wk_i)
            Next
            '
            For Wk_i = 0 To 8
                MBWrRegBuf(Wk_Index + 119 + Wk_i) = CUShort((CUShort(CnfgSnd45Prm.Snd5HighAlrmStr(2 * Wk_i + 1)) << 8) And &HFF00)
                MBWrRegBuf(Wk_Index + 119 + Wk_i) += CnfgSnd45Prm.Snd5HighAlrmStr(2 * Wk_i)
            Next
            '
            Wk_CheckSum = 0

            ' Sums every byte of registers +2 to +127, which is 126 registers or 252 bytes. The
            ' largest possible total, 252 × 255 = 64260, stays below 65535, so the UInt16
            ' accumulator cannot overflow. The result goes to ChckSumBuf(8), and the 6/7 block
            ' uses ChckSumBuf(9).
            For Wk_i = 2 To 127
                ' Each register adds its low and high byte, so a register of &H1234 adds &H34 +
                ' &H12 = 52 + 18 = 70.
                Wk_CheckSum += (MBWrRegBuf(Wk_Index + Wk_i) And &HFF) + (MBWrRegBuf(Wk_Index + Wk_i) >> 8)
            Next
            '
            ChckSumBuf(8) = Wk_CheckSum
            '
            Result = 1
            Return Result
            '
        Catch ex As Exception
            If False Then MsgBox("InitGetCnfgSnd45Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ' Returns 0 on any exception. Registers written before the failure keep their new
            ' values, and ChckSumBuf(8) is not updated.
            Return 0
        End Try
    End Function

    '
    '==================================
    '=== Snd67用構造体の初期設定
    '==================================
    Private Function InitSetCnfgSnd67Prm() As Byte

        Dim Wk_i As Integer
        Dim Wk_Index As Integer
        Dim Result As Byte

        Try
            Result = 0
            ' This base sits right after the 128-register block of senders 4 and 5 at 896 and uses
            ' the identical layout.
            Wk_Index = 1024

            CnfgSnd67Prm.BlockInitMark = MBRdRegBuf(Wk_Index + 0)
            CnfgSnd67Prm.BlockChckSum = MBRdRegBuf(Wk_Index + 1)

            ' Without the &HAAAA mark, only the two header fields are refreshed and the function
            ' returns 0.
            If (CnfgSnd67Prm.BlockInitMark = &HAAAA) = False Then Return Result

            CnfgSnd67Prm.Snd6TypParam = MBRdRegBuf(Wk_Index + 2)
            CnfgSnd67Prm.Snd6LowAlrmLim = ToSigned16(MBRdRegBuf(Wk_Index + 3))
            CnfgSnd67Prm.Snd6LowWarnLim = ToSigned16(MBRdRegBuf(Wk_Index + 4))
            CnfgSnd67Prm.Snd6HighAlrmLim = ToSigned16(MBRdRegBuf(Wk_Index + 5))
            CnfgSnd67Prm.Snd6HighWarnLim = ToSigned16(MBRdRegBuf(Wk_Index + 6))
            '
            For Wk_i = 0 To 31
                ' The table fills +7..+38, and entries read as signed values exactly as for sender
                ' 4.
                CnfgSnd67Prm.Snd6Table(Wk_i) = ToSigned16(MBRdRegBuf(Wk_Index + 7 + Wk_i))
            Next
            '
            For Wk_i = 0 To 7
                ' Two characters per register, low byte at the even index.
                CnfgSnd67Prm.Snd6NameStr(2 * Wk_i) = CByte(MBRdRegBuf(Wk_Index + 39 + Wk_i) And &HFF)
                CnfgSnd67Prm.Snd6NameStr(2 * Wk_i + 1) = CByte((MBRdRegBuf(Wk_Index + 39 + Wk_i) >> 8) And &HFF)
            Next
            '
            For Wk_i = 0 To 8
                CnfgSnd67Prm.Snd6LowAlrmStr(2 * Wk_i) = CByte(MBRdRegBuf(Wk_Index + 47 + Wk_i) And &HFF)
                CnfgSnd67Prm.Snd6LowAlrmStr(2 * Wk_i + 1) = CByte((MBRdRegBuf(Wk_Index + 47 + Wk_i) >> 8) And &HFF)
            Next
            '
            For Wk_i = 0 To 8
                CnfgSnd67Prm.Snd6HighAlrmStr(2 * Wk_i) = CByte(MBRdRegBuf(Wk_Index + 56 + Wk_i) And &HFF)
                CnfgSnd67Prm.Snd6HighAlrmStr(2 * Wk_i + 1) = CByte((MBRdRegBuf(Wk_Index + 56 + Wk_i) >> 8) And &HFF)
            Next

            ' Sender 7 repeats sender 6's layout shifted by 63 registers.
            CnfgSnd67Prm.Snd7TypParam = MBRdRegBuf(Wk_Index + 65)
            CnfgSnd67Prm.Snd7LowAlrmLim = ToSigned16(MBRdRegBuf(Wk_Index + 66))
            CnfgSnd67Prm.Snd7LowWarnLim = ToSigned16(MBRdRegBuf(Wk_Index + 67))
            CnfgSnd67Prm.Snd7HighAlrmLim = ToSigned16(MBRdRegBuf(Wk_Index + 68))
            CnfgSnd67Prm.Snd7HighWarnLim = ToSigned16(MBRdRegBuf(Wk_Index + 69))
            '
            For Wk_i = 0 To 31
                CnfgSnd67Prm.Snd7Table(Wk_i) = ToSigned16(MBRdRegBuf(Wk_Index + 70 + Wk_i))
            Next
            '
            For Wk_i = 0 To 7
                CnfgSnd67Prm.Snd7NameStr(2 * Wk_i) = CByte(MBRdRegBuf(Wk_Index + 102 + Wk_i) And &HFF)
                CnfgSnd67Prm.Snd7NameStr(2 * Wk_i + 1) = CByte((MBRdRegBuf(Wk_Index + 102 + Wk_i) >> 8) And &HFF)
            Next
            '
            For Wk_i = 0 To 8
                CnfgSnd67Prm.Snd7LowAlrmStr(2 * Wk_i) = CByte(MBRdRegBuf(Wk_Index + 110 + Wk_i) And &HFF)
                CnfgSnd67Prm.Snd7LowAlrmStr(2 * Wk_i + 1) = CByte((MBRdRegBuf(Wk_Index + 110 + Wk_i) >> 8) And &HFF)
            Next
            '
            For Wk_i = 0 To 8
                CnfgSnd67Prm.Snd7HighAlrmStr(2 * Wk_i) = CByte(MBRdRegBuf(Wk_Index + 119 + Wk_i) And &HFF)
                CnfgSnd67Prm.Snd7HighAlrmStr(2 * Wk_i + 1) = CByte((MBRdRegBuf(Wk_Index + 119 + Wk_i) >> 8) And &HFF)
            Next
            '
            Result = 1
            Return Result
            '
        Catch ex As Exception
            ' The message box never shows, so a failure only returns 0. Any fields already
            ' assigned keep their new values.
            If False Then MsgBox("InitSetCnfgSnd67Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function

    '
    '==================================
    '=== Snd67用バッファの設定
    '==================================
    Private Function InitGetCnfgSnd67Prm() As Byte

        Dim Wk_CheckSum As UInt16
        Dim Wk_i As Integer
        Dim Wk_Index As Integer
        Dim Result As Byte

        Try
            Result = 0
            ' Must match the base used in InitSetCnfgSnd67Prm.
            Wk_Index = 1024

            MBWrRegBuf(Wk_Index + 0) = CnfgSnd67Prm.BlockInitMark
            ' Zero is written here, and the real checksum goes to ChckSumBuf(9). An unmarked
            ' record leaves the rest of this block and ChckSumBuf(9) unchanged.
            MBWrRegBuf(Wk_Index + 1) = 0
            '
            If (CnfgSnd67Prm.BlockInitMark = &HAAAA) = False Then Return Result

            MBWrRegBuf(Wk_Index + 2) = CnfgSnd67Prm.Snd6TypParam
            MBWrRegBuf(Wk_Index + 3) = ToUnsigned16(CnfgSnd67Prm.Snd6LowAlrmLim)
            MBWrRegBuf(Wk_Index + 4) = ToUnsigned16(CnfgSnd67Prm.Snd6LowWarnLim)
            MBWrRegBuf(Wk_Index + 5) = ToUnsigned16(CnfgSnd67Prm.Snd6HighAlrmLim)
            MBWrRegBuf(Wk_Index + 6) = ToUnsigned16(CnfgSnd67Prm.Snd6HighWarnLim)
            '
            For Wk_i = 0 To 31
                MBWrRegBuf(Wk_Index + 7 + Wk_i) = ToUnsigned16(CnfgSnd67Prm.Snd6Table(Wk_i))
            Next

            For Wk_i = 0 To 7
                ' Packs the odd-index byte high and the even-index byte low, mirroring the split
                ' in InitSetCnfgSnd67Prm.
                MBWrRegBuf(Wk_Index + 39 + Wk_i) = CUShort((CUShort(CnfgSnd67Prm.Snd6NameStr(2 * Wk_i + 1)) << 8) And &HFF00)
                MBWrRegBuf(Wk_Index + 39 + Wk_i) += CnfgSnd67Prm.Snd6NameStr(2 * Wk_i)
            Next
            '
            For Wk_i = 0 To 8
                MBWrRegBuf(Wk_Index + 47 + Wk_i) = CUShort((CUShort(CnfgSnd67Prm.Snd6LowAlrmStr(2 * Wk_i + 1)) << 8) And &HFF00)
                MBWrRegBuf(Wk_Index + 47 + Wk_i) += CnfgSnd67Prm.Snd6LowAlrmStr(2 * Wk_i)
            Next
            '
            For Wk_i = 0 To 8
                MBWrRegBuf(Wk_Index + 56 + Wk_i) = CUShort((CUShort(CnfgSnd67Prm.Snd6HighAlrmStr(2 * Wk_i + 1)) << 8) And &HFF00)
                MBWrRegBuf(Wk_Index + 56 + Wk_i) += CnfgSnd67Prm.Snd6HighAlrmStr(2 * Wk_i)
            Next

            ' Sender 7's fields start at +65, the same offsets as sender 5 in the other block.
            MBWrRegBuf(Wk_Index + 65) = CnfgSnd67Prm.Snd7TypParam
            MBWrRegBuf(Wk_Index + 66) = ToUnsigned16(CnfgSnd67Prm.Snd7LowAlrmLim)
            MBWrRegBuf(Wk_Index + 67) = ToUnsigned16(CnfgSnd67Prm.Snd7LowWarnLim)
            MBWrRegBuf(Wk_Index + 68) = ToUnsigned16(CnfgSnd67Prm.Snd7HighAlrmLim)
            MBWrRegBuf(Wk_Index + 69) = ToUnsigned16(CnfgSnd67Prm.Snd7HighWarnLim)
            '
            For Wk_i = 0 To 31
                MBWrRegBuf(Wk_Index + 70 + Wk_i) = ToUnsigned16(CnfgSnd67Prm.Snd7Table(Wk_i))
            Next

            For Wk_i = 0 To 7
                MBWrRegBuf(Wk_Index + 102 + Wk_i) = CUShort((CUShort(CnfgSnd67Prm.Snd7NameStr(2 * Wk_i + 1)) << 8) And &HFF00)
                MBWrRegBuf(Wk_Index + 102 + Wk_i) += CnfgSnd67Prm.Snd7NameStr(2 * Wk_i)
            Next
            '
            For Wk_i = 0 To 8
                MBWrRegBuf(Wk_Index + 110 + Wk_i) = CUShort((CUShort(CnfgSnd67Prm.Snd7LowAlrmStr(2 * Wk_i + 1)) << 8) And &HFF00)
                MBWrRegBuf(Wk_Index + 110 + Wk_i) += CnfgSnd67Prm.Snd7LowAlrmStr(2 * Wk_i)
            Next
            '
            For Wk_i = 0 To 8
                MBWrRegBuf(Wk_Index + 119 + Wk_i) = CUShort((CUShort(CnfgSnd67Prm.Snd7HighAlrmStr(2 * Wk_i + 1)) << 8) And &HFF00)
                MBWrRegBuf(Wk_Index + 119 + Wk_i) += CnfgSnd67Prm.Snd7HighAlrmStr(2 * Wk_i)
            Next
            '
            Wk_CheckSum = 0

            For Wk_i = 2 To 127
                ' Uses the same byte sum over +2..+127 as the 4/5 block, with the same 64260
                ' ceiling, and the result is stored in ChckSumBuf(9).
                Wk_CheckSum += (MBWrRegBuf(Wk_Index + Wk_i) And &HFF) + (MBWrRegBuf(Wk_Index + Wk_i) >> 8)
            Next
            '
            ChckSumBuf(9) = Wk_CheckSum
            '
            Result = 1
            Return Result
            '
        Catch ex As Exception
            If False Then MsgBox("InitGetCnfgSnd67Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ' Returns 0 on any exception, leaving partly written registers in MBWrRegBuf and
            ' ChckSumBuf(9) unchanged.
            Return 0
        End Try
    End Function
#End Region

End Class
End Namespace
