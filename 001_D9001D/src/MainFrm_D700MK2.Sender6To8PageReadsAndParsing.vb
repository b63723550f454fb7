' Collects the settings of sender pages 6 to 8 into the shared configuration structures, and
' provides the bit-packing and text helpers those pages rely on. Each GetPageSndNConfig method
' reads its page's combo boxes and check boxes into a SndTypDataPars and packs it into one 16-bit
' word with RevParseSndData. It then stores the alarm and warning limits as tenths, copies sixteen
' row pairs from SndTable, and writes the name and alarm texts as space-padded byte buffers
' through FlushToChr and StrToChr. Page N writes slot N-1: page 6 fills the Snd5 fields of
' CnfgSnd45Prm, and pages 7 and 8 fill the Snd6 and Snd7 fields of CnfgSnd67Prm. In both
' Parse/RevParse pairs every one of the 16 bits belongs to exactly one field, so a word decoded
' and re-encoded comes back unchanged.
Namespace D9001D
Partial Public Class MainFrm_D700MK2
    Inherits System.Windows.Forms.Form

    '#============================================================================================
    '#                       MODUELS USED IN THIS FORMS ONLY                                     '
    '#============================================================================================
    Public SndTable(,,) As Short

    '--------------------------------------------------------------------------------------------
    'Sub       : GetPageSnd6Config
    'Parameters: None
    'Returns   : Nothing
    'Synopsis  : Assemble the page provided data in structure buffer that later will be writen in
    '            controller chips.
    '-------------------------------------------------------------------------------------------- 
    Private Sub GetPageSnd6Config()
        Dim i As Integer
        Dim Cntr As Integer
        Dim SndDta As UShort
        Dim SndPrmStrctr As SndTypDataPars
        Dim StrToBuf() As Byte


        Try
            ' SelectedIndex values go straight into the bit fields, so the item order of each
            ' combo box defines the code that is packed. RevParseSndData keeps only the low bits
            ' of each: 4 for SndTyp, 1 for AlarmLvl, and 2 each for AlarmHnd and AlarmOpn. UnUsed
            ' is forced to 0 so that bits 4 to 6 of the word are clear.
            SndPrmStrctr.SndTyp = CmbBx_SndTyp_Snd6.SelectedIndex
            SndPrmStrctr.UnUsed = 0
            SndPrmStrctr.AlarmLvl = CmbBx_AlrmTyp_Snd6.SelectedIndex
            SndPrmStrctr.AlarmHnd = CmbBx_AlrmHndl_Snd6.SelectedIndex
            SndPrmStrctr.AlarmOpn = CmbBx_OpnAlrm_Snd6.SelectedIndex

            ' Each enabled limit sets its flag bit and stores the up-down value in tenths, so 12.5
            ' becomes 125. CShort rounds any finer fraction, with halves going to the even
            ' integer, so 12.25 gives 122. A value beyond the Short range throws; the Catch
            ' reports it, and every field after that point keeps its earlier contents. A disabled
            ' limit stores 0 with its flag clear.
            If ChckBx_LowAlrmEnb_Snd6.Checked = True Then
                SndPrmStrctr.LoAlrm = 1
                CnfgSnd45Prm.Snd5LowAlrmLim = CShort(NumUpDwn_LowAlrm_Snd6.Value * 10)
            Else
                SndPrmStrctr.LoAlrm = 0
                CnfgSnd45Prm.Snd5LowAlrmLim = 0S
            End If

            If ChckBx_LowWarnEnb_Snd6.Checked = True Then
                SndPrmStrctr.LoWarn = 1
                CnfgSnd45Prm.Snd5LowWarnLim = CShort(NumUpDwn_LowWarn_Snd6.Value * 10)
            Else
                SndPrmStrctr.LoWarn = 0
                CnfgSnd45Prm.Snd5LowWarnLim = 0S
            End If

            If ChckBx_HighAlrmEnb_Snd6.Checked = True Then
                SndPrmStrctr.HiAlrm = 1
                CnfgSnd45Prm.Snd5HighAlrmLim = CShort(NumUpDwn_HighAlrm_Snd6.Value * 10)
            Else
                SndPrmStrctr.HiAlrm = 0
                CnfgSnd45Prm.Snd5HighAlrmLim = 0S
            End If

            If ChckBx_HighWarnEnb_Snd6.Checked = True Then
                SndPrmStrctr.HiWarn = 1
                CnfgSnd45Prm.Snd5HighWarnLim = CShort(NumUpDwn_HighWarn_Snd6.Value * 10)
            Else
                SndPrmStrctr.HiWarn = 0
                CnfgSnd45Prm.Snd5HighWarnLim = 0S
            End If

            ' The flags and combo indices end up in one word. For example, SndTyp 2, AlarmLvl 1
            ' and AlarmHnd 1, with only the low alarm and high alarm enabled, packs to &H5182.
            SndDta = RevParseSndData(SndPrmStrctr)
            CnfgSnd45Prm.Snd5TypParam = SndDta

            '-------------
            For Cntr = 0 To 15
                ' Row pairs of SndTable slot 5 are interleaved into the flat table, so row 3 lands
                ' at indexes 6 and 7 and the 16 rows fill indexes 0 to 31. The destination must
                ' hold at least 32 entries, and SndTable must already be dimensioned up to slot 7.
                CnfgSnd45Prm.Snd5Table(2 * Cntr) = SndTable(5, Cntr, 0)
                CnfgSnd45Prm.Snd5Table(2 * Cntr + 1) = SndTable(5, Cntr, 1)
            Next Cntr

            '-------------
            FlushToChr(CnfgSnd45Prm.Snd5NameStr, Chr(32))
            FlushToChr(CnfgSnd45Prm.Snd5LowAlrmStr, Chr(32))
            FlushToChr(CnfgSnd45Prm.Snd5HighAlrmStr, Chr(32))
            '-------------
            StrToBuf = StrToChr(MskdTxtBx_SndName_Snd6.Text)
            ' All three buffers were space-filled just above, so text shorter than a buffer leaves
            ' trailing spaces instead of the previous page's characters. Text longer than its
            ' buffer throws at the first excess index; the Catch shows the message, and any later
            ' strings stay all spaces.
            For i = 0 To StrToBuf.Length - 1
                CnfgSnd45Prm.Snd5NameStr(i) = StrToBuf(i)
            Next i
            '-------------
            StrToBuf = StrToChr(MskdTxtBx_LowAlrm_Snd6.Text)
            For i = 0 To StrToBuf.Length - 1
                CnfgSnd45Prm.Snd5LowAlrmStr(i) = StrToBuf(i)
            Next i
            '-------------
            StrToBuf = StrToChr(MskdTxtBx_HighAlrm_Snd6.Text)
            For i = 0 To StrToBuf.Length - 1
                CnfgSnd45Prm.Snd5HighAlrmStr(i) = StrToBuf(i)
            Next i

        Catch ex As Exception
            ' Any exception is shown to the user and swallowed. The method returns normally with
            ' the structure filled up to the failing step.
            MsgBox("GetPageSnd6Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub


    '--------------------------------------------------------------------------------------------
    'Sub       : GetPageSnd7Config
    'Parameters: None
    'Returns   : Nothing
    'Synopsis  : Assemble the page provided data in structure buffer that later will be writen in
    '            controller chips.
    '-------------------------------------------------------------------------------------------- 
    Private Sub GetPageSnd7Config()
        Dim i As Integer
        Dim Cntr As Integer
        Dim SndDta As UShort
        Dim SndPrmStrctr As SndTypDataPars
        Dim StrToBuf() As Byte


        Try
            ' Same steps as page 6, but page 7 targets the Snd6 fields of CnfgSnd67Prm and slot 6
            ' of SndTable.
            SndPrmStrctr.SndTyp = CmbBx_SndTyp_Snd7.SelectedIndex
            SndPrmStrctr.UnUsed = 0
            SndPrmStrctr.AlarmLvl = CmbBx_AlrmTyp_Snd7.SelectedIndex
            SndPrmStrctr.AlarmHnd = CmbBx_AlrmHndl_Snd7.SelectedIndex
            SndPrmStrctr.AlarmOpn = CmbBx_OpnAlrm_Snd7.SelectedIndex

            If ChckBx_LowAlrmEnb_Snd7.Checked = True Then
                SndPrmStrctr.LoAlrm = 1
                CnfgSnd67Prm.Snd6LowAlrmLim = CShort(NumUpDwn_LowAlrm_Snd7.Value * 10)
            Else
                SndPrmStrctr.LoAlrm = 0
                CnfgSnd67Prm.Snd6LowAlrmLim = 0S
            End If

            If ChckBx_LowWarnEnb_Snd7.Checked = True Then
                SndPrmStrctr.LoWarn = 1
                CnfgSnd67Prm.Snd6LowWarnLim = CShort(NumUpDwn_LowWarn_Snd7.Value * 10)
            Else
                SndPrmStrctr.LoWarn = 0
                CnfgSnd67Prm.Snd6LowWarnLim = 0S
            End If

            If ChckBx_HighAlrmEnb_Snd7.Checked = True Then
                SndPrmStrctr.HiAlrm = 1
                CnfgSnd67Prm.Snd6HighAlrmLim = CShort(NumUpDwn_HighAlrm_Snd7.Value * 10)
            Else
                SndPrmStrctr.HiAlrm = 0
                CnfgSnd67Prm.Snd6HighAlrmLim = 0S
            End If

            If ChckBx_HighWarnEnb_Snd7.Checked = True Then
                SndPrmStrctr.HiWarn = 1
                CnfgSnd67Prm.Snd6HighWarnLim = CShort(NumUpDwn_HighWarn_Snd7.Value * 10)
            Else
                SndPrmStrctr.HiWarn = 0
                CnfgSnd67Prm.Snd6HighWarnLim = 0S
            End If

            SndDta = RevParseSndData(SndPrmStrctr)
            CnfgSnd67Prm.Snd6TypParam = SndDta

            '-------------
            For Cntr = 0 To 15
                ' Slot 6 rows are interleaved the same way, row k going to indexes 2k and 2k+1 of
                ' Snd6Table.
                CnfgSnd67Prm.Snd6Table(2 * Cntr) = SndTable(6, Cntr, 0)
                CnfgSnd67Prm.Snd6Table(2 * Cntr + 1) = SndTable(6, Cntr, 1)
            Next Cntr

            '-------------
            FlushToChr(CnfgSnd67Prm.Snd6NameStr, Chr(32))
            FlushToChr(CnfgSnd67Prm.Snd6LowAlrmStr, Chr(32))
            FlushToChr(CnfgSnd67Prm.Snd6HighAlrmStr, Chr(32))
            '-------------
            StrToBuf = StrToChr(MskdTxtBx_SndName_Snd7.Text)
            For i = 0 To StrToBuf.Length - 1
                CnfgSnd67Prm.Snd6NameStr(i) = StrToBuf(i)
            Next i
            '-------------
            StrToBuf = StrToChr(MskdTxtBx_LowAlrm_Snd7.Text)
            For i = 0 To StrToBuf.Length - 1
                CnfgSnd67Prm.Snd6LowAlrmStr(i) = StrToBuf(i)
            Next i
            '-------------
            StrToBuf = StrToChr(MskdTxtBx_HighAlrm_Snd7.Text)
            For i = 0 To StrToBuf.Length - 1
                CnfgSnd67Prm.Snd6HighAlrmStr(i) = StrToBuf(i)
            Next i

        Catch ex As Exception
            MsgBox("GetPageSnd7Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub


    '--------------------------------------------------------------------------------------------
    'Sub       : GetPageSnd8Config
    'Parameters: None
    'Returns   : Nothing
    'Synopsis  : Assemble the page provided data in structure buffer that later will be writen in
    '            controller chips.
    '-------------------------------------------------------------------------------------------- 
    Private Sub GetPageSnd8Config()
        Dim i As Integer
        Dim Cntr As Integer
        Dim SndDta As UShort
        Dim SndPrmStrctr As SndTypDataPars
        Dim StrToBuf() As Byte


        Try
            ' Page 8 writes the Snd7 fields of the same CnfgSnd67Prm that page 7 fills. The two
            ' methods share one structure but touch disjoint fields.
            SndPrmStrctr.SndTyp = CmbBx_SndTyp_Snd8.SelectedIndex
            SndPrmStrctr.UnUsed = 0
            SndPrmStrctr.AlarmLvl = CmbBx_AlrmTyp_Snd8.SelectedIndex
            SndPrmStrctr.AlarmHnd = CmbBx_AlrmHndl_Snd8.SelectedIndex
            SndPrmStrctr.AlarmOpn = CmbBx_OpnAlrm_Snd8.SelectedIndex

            If ChckBx_LowAlrmEnb_Snd8.Checked = True Then
                SndPrmStrctr.LoAlrm = 1
                CnfgSnd67Prm.Snd7LowAlrmLim = CShort(NumUpDwn_LowAlrm_Snd8.Value * 10)
            Else
                SndPrmStrctr.LoAlrm = 0
                CnfgSnd67Prm.Snd7LowAlrmLim = 0S
            End If

            If ChckBx_LowWarnEnb_Snd8.Checked = True Then
                SndPrmStrctr.LoWarn = 1
                CnfgSnd67Prm.Snd7LowWarnLim = CShort(NumUpDwn_LowWarn_Snd8.Value * 10)
            Else
                SndPrmStrctr.LoWarn = 0
                CnfgSnd67Prm.Snd7LowWarnLim = 0S
            End If

            If ChckBx_HighAlrmEnb_Snd8.Checked = True Then
                SndPrmStrctr.HiAlrm = 1
                CnfgSnd67Prm.Snd7HighAlrmLim = CShort(NumUpDwn_HighAlrm_Snd8.Value * 10)
            Else
                SndPrmStrctr.HiAlrm = 0
                CnfgSnd67Prm.Snd7HighAlrmLim = 0S
            End If

            If ChckBx_HighWarnEnb_Snd8.Checked = True Then
                SndPrmStrctr.HiWarn = 1
                CnfgSnd67Prm.Snd7HighWarnLim = CShort(NumUpDwn_HighWarn_Snd8.Value * 10)
            Else
                SndPrmStrctr.HiWarn = 0
                CnfgSnd67Prm.Snd7HighWarnLim = 0S
            End If

            SndDta = RevParseSndData(SndPrmStrctr)
            CnfgSnd67Prm.Snd7TypParam = SndDta

            '-------------
            For Cntr = 0 To 15
                ' Slot 7 of SndTable feeds Snd7Table with the same interleaving.
                CnfgSnd67Prm.Snd7Table(2 * Cntr) = SndTable(7, Cntr, 0)
                CnfgSnd67Prm.Snd7Table(2 * Cntr + 1) = SndTable(7, Cntr, 1)
            Next Cntr

            '-------------
            FlushToChr(CnfgSnd67Prm.Snd7NameStr, Chr(32))
            FlushToChr(CnfgSnd67Prm.Snd7LowAlrmStr, Chr(32))
            FlushToChr(CnfgSnd67Prm.Snd7HighAlrmStr, Chr(32))
            '-------------
            StrToBuf = StrToChr(MskdTxtBx_SndName_Snd8.Text)
            For i = 0 To StrToBuf.Length - 1
                CnfgSnd67Prm.Snd7NameStr(i) = StrToBuf(i)
            Next i
            '-------------
            StrToBuf = StrToChr(MskdTxtBx_LowAlrm_Snd8.Text)
            For i = 0 To StrToBuf.Length - 1
                CnfgSnd67Prm.Snd7LowAlrmStr(i) = StrToBuf(i)
            Next i
            '-------------
            StrToBuf = StrToChr(MskdTxtBx_HighAlrm_Snd8.Text)
            For i = 0 To StrToBuf.Length - 1
                CnfgSnd67Prm.Snd7HighAlrmStr(i) = StrToBuf(i)
            Next i

        Catch ex As Exception
            MsgBox("GetPageSnd8Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub

    ''' <summary>
    ''' Unpacks a 16-bit input word by masking the low bits for each field and then shifting them
    ''' off. The layout is bits 0-6 InpFunc, 7 LatchTyp, 8-9 AlarmTyp, 10-11 SmplTyp, 12 ContcTyp,
    ''' 13 SwtchTyp and 14-15 InpDly. For &amp;H4185 this gives InpFunc 5, LatchTyp 1, AlarmTyp 1
    ''' and InpDly 1, with all other fields 0.
    ''' </summary>
    Private Function ParseInputData(ByVal Val As UShort) As INDataPars
        Dim ParsRez As INDataPars
        Dim TmpVal As UShort

        Try
            TmpVal = Val
            ParsRez.InpFunc = TmpVal And &H7FUS : TmpVal >>= 7US
            ParsRez.LatchTyp = TmpVal And &H1US : TmpVal >>= 1US
            ParsRez.AlarmTyp = TmpVal And &H3US : TmpVal >>= 2US
            ParsRez.SmplTyp = TmpVal And &H3US : TmpVal >>= 2US
            ParsRez.ContcTyp = TmpVal And &H1US : TmpVal >>= 1US
            ParsRez.SwtchTyp = TmpVal And &H1US : TmpVal >>= 1US
            ' InpDly takes the last two bits without a further shift, so no bit of the word is
            ' left over.
            ParsRez.InpDly = TmpVal And &H3US

            Return (ParsRez)

        Catch ex As Exception
            If (1 = 0) Then
                MsgBox("ParseInputData() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            ' On any failure every field is reset to 0, so callers always receive a fully defined
            ' structure rather than a partial decode.
            ParsRez.InpFunc = 0
            ParsRez.LatchTyp = 0
            ParsRez.AlarmTyp = 0
            ParsRez.SmplTyp = 0
            ParsRez.ContcTyp = 0
            ParsRez.SwtchTyp = 0
            ParsRez.InpDly = 0
            Return (ParsRez)
        End Try

    End Function

    ''' <summary>
    ''' Rebuilds the word that ParseInputData splits: each field is shifted to its position and
    ''' masked to its width. Because the masks never overlap, the additions act as a bitwise Or and
    ''' their sum stays within a UShort. For example, InpFunc 5, LatchTyp 1, AlarmTyp 1 and InpDly 1
    ''' give &amp;H0005 + &amp;H0080 + &amp;H0100 + &amp;H4000 = &amp;H4185.
    ''' </summary>
    Private Function RevParseInputData(ByVal Strctr As INDataPars) As UShort
        Dim Result As UShort

        Try
            Result = 0
            With Strctr
                Result = Strctr.InpFunc And &H7FUS
                Result = Result + ((Strctr.LatchTyp << 7US) And &H80US)
                Result = Result + ((Strctr.AlarmTyp << 8US) And &H300US)
                Result = Result + ((Strctr.SmplTyp << 10US) And &HC00US)
                Result = Result + ((Strctr.ContcTyp << 12US) And &H1000US)
                Result = Result + ((Strctr.SwtchTyp << 13US) And &H2000US)
                Result = Result + ((Strctr.InpDly << 14US) And &HC000US)
            End With
            Return (Result)

        Catch ex As Exception
            If (1 = 0) Then
                MsgBox("RevParseInputData() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            ' A failure yields 0, the word with every field cleared.
            Return (0)
        End Try

    End Function

    ''' <summary>
    ''' Unpacks a sender word laid out as bits 0-3 SndTyp, 4-6 UnUsed, 7 AlarmLvl, 8-9 AlarmHnd and
    ''' 10-11 AlarmOpn. Bits 12 to 15 hold one flag each for LoAlrm, LoWarn, HiAlrm and HiWarn.
    ''' &amp;H5182 decodes to SndTyp 2, AlarmLvl 1, AlarmHnd 1, LoAlrm 1 and HiAlrm 1, with every
    ''' other field 0.
    ''' </summary>
    Private Function ParseSndData(ByVal Val As UShort) As SndTypDataPars
        Dim ParsRez As SndTypDataPars
        Dim TmpVal As UShort

        Try
            TmpVal = Val
            ParsRez.SndTyp = TmpVal And &HFUS : TmpVal >>= 4US
            ParsRez.UnUsed = TmpVal And &H7US : TmpVal >>= 3US
            ParsRez.AlarmLvl = TmpVal And &H1US : TmpVal >>= 1US
            ParsRez.AlarmHnd = TmpVal And &H3US : TmpVal >>= 2US
            ParsRez.AlarmOpn = TmpVal And &H3US : TmpVal >>= 2US
            ParsRez.LoAlrm = TmpVal And &H1US : TmpVal >>= 1US
            ParsRez.LoWarn = TmpVal And &H1US : TmpVal >>= 1US
            ParsRez.HiAlrm = TmpVal And &H1US : TmpVal >>= 1US
            ParsRez.HiWarn = TmpVal And &H1US

            Return (ParsRez)

        Catch ex As Exception
            If (1 = 0) Then
                MsgBox("ParseSndData() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            ' As in ParseInputData, a failure returns a structure with every field zeroed instead
            ' of a partial decode.
            ParsRez.SndTyp = 0
            ParsRez.UnUsed = 0
            ParsRez.AlarmLvl = 0
            ParsRez.AlarmHnd = 0
            ParsRez.AlarmOpn = 0
            ParsRez.LoAlrm = 0
            ParsRez.LoWarn = 0
            ParsRez.HiAlrm = 0
            ParsRez.HiWarn = 0
            Return (ParsRez)
        End Try

    End Function

    ''' <summary>
    ''' Inverse of ParseSndData, and the step the page methods use to build each TypParam. UnUsed is
    ''' packed too, so a word read with ParseSndData keeps bits 4 to 6 when written back. The masks
    ''' are disjoint, so addition here equals Or.
    ''' </summary>
    Private Function RevParseSndData(ByVal Strctr As SndTypDataPars) As UShort
        Dim Result As UShort

        Try
            Result = 0
            With Strctr
                Result = Strctr.SndTyp And &HFUS
                Result = Result + ((Strctr.UnUsed << 4US) And &H70US)
                Result = Result + ((Strctr.AlarmLvl << 7US) And &H80US)
                Result = Result + ((Strctr.AlarmHnd << 8US) And &H300US)
                Result = Result + ((Strctr.AlarmOpn << 10US) And &HC00US)
                Result = Result + ((Strctr.LoAlrm << 12US) And &H1000US)
                Result = Result + ((Strctr.LoWarn << 13US) And &H2000US)
                Result = Result + ((Strctr.HiAlrm << 14US) And &H4000US)
                Result = Result + ((Strctr.HiWarn << 15US) And &H8000US)
            End With
            Return (Result)

        Catch ex As Exception
            If (1 = 0) Then
                MsgBox("RevParseSndData() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            ' A failure returns 0, so the page method would store a TypParam with every flag and
            ' index clear.
            Return (0)
        End Try

    End Function

    ''' <summary>
    ''' Turns each byte into one character with Chr, which maps codes above 127 through the current
    ''' ANSI code page. A buffer padded by FlushToChr therefore comes back with its trailing spaces.
    ''' An empty array gives "", and any exception also gives "".
    ''' </summary>
    Private Function ChrToStr(ByVal ChrBuf() As Byte) As String
        Dim Result As String
        Dim Cntr As Integer


        Try
            Result = ""
            For Cntr = 0 To ChrBuf.Length - 1
                Result = Result & Chr(ChrBuf(Cntr))
            Next
            Return (Result)

        Catch ex As Exception
            If (1 = 0) Then
                MsgBox("ChrToStr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return ("")
        End Try

    End Function

    ''' <summary>
    ''' Inverse of ChrToStr, giving one byte per character from Asc in the current ANSI code page.
    ''' Mid is 1-based, hence the Cntr - 1 index. An empty string yields an empty array, so the page
    ''' methods' copy loops do nothing. A character whose code does not fit a Byte makes CByte
    ''' throw, and the Catch then returns an all-zero array of the string's length.
    ''' </summary>
    Private Function StrToChr(ByVal LcdStr As String) As Byte()
        Dim Cntr As Integer
        Dim ChrDta As Byte
        Dim Result() As Byte


        Try
            ReDim Result(LcdStr.Length - 1)
            For Cntr = 1 To LcdStr.Length
                ChrDta = CByte(Asc(Mid(LcdStr, Cntr, 1)))
                Result(Cntr - 1) = ChrDta
            Next
            Return (Result)

        Catch ex As Exception
            If (1 = 0) Then
                MsgBox("StrToChr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            ReDim Result(LcdStr.Length - 1)
            Return (Result)
        End Try

    End Function

    ''' <summary>
    ''' Overwrites every byte of the buffer in place with the code of FlsChr, which is 32 for the
    ''' Chr(32) the page methods pass. They call it before copying text so that shorter text ends in
    ''' padding. A zero-length buffer is left as it is.
    ''' </summary>
    Private Sub FlushToChr(ByRef ChrBuf() As Byte, ByVal FlsChr As Char)
        Dim Cntr As Integer


        Try
            For Cntr = 0 To ChrBuf.Length - 1
                ChrBuf(Cntr) = CByte(Asc(FlsChr))
            Next

        Catch ex As Exception
            If (1 = 0) Then
                MsgBox("FlushToChr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

End Class
End Namespace
