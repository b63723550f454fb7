' Copies the settings entered on sound pages 6, 7 and 8 of the form into the shared configuration
' structures, and provides the helpers that pack and unpack the 16-bit input and sound parameter
' words and convert between text and byte buffers. Each GetPageSndNConfig reads its page's
' controls into a SndTypDataPars and packs it with RevParseSndData. It then stores enabled limits
' scaled by ten and copies that sound's rows of SndTable into a flat table. Last, it blanks the
' name and alarm text buffers with FlushToChr and overwrites them with StrToChr output. SndTable
' must already be sized to hold first index 7, second index 15 and third index 1 before any of
' these run.
Namespace D9001D
Partial Public Class MainFrmm
    Inherits System.Windows.Forms.Form

    ' Holds the Current Sound Table Value . 
    Public SndTable(,,) As Int16


    ''' <summary>
    ''' Receives the page 6 settings, which are stored in the Snd5-prefixed members, so the page
    ''' number is one higher than the member prefix.
    ''' </summary>
    Public CnfgSnd45Prm As ConfigStrctr.Snd45PrmStrctr
    ''' <summary>
    ''' Receives the page 7 settings in the Snd6-prefixed members and the page 8 settings in the
    ''' Snd7-prefixed members.
    ''' </summary>
    Public CnfgSnd67Prm As ConfigStrctr.Snd67PrmStrctr
    ''' <summary>
    ''' Fills the Snd5 members of CnfgSnd45Prm from page 6; the steps run in order inside one Try,
    ''' so an exception part way leaves the fields written before it updated and the rest unchanged,
    ''' then shows a message box.
    ''' </summary>
    Private Sub GetPageSnd6Config()
        Try

            Dim SndTypeStrctrtmp As SndTypDataPars
            Dim RevSndTypeStrctrtmp As UInt16
            ' Combo box indexes are stored directly as field values; RevParseSndData later keeps
            ' only each field's bit width, so an index wider than its field is truncated (SndTyp
            ' 17 becomes 1).
            SndTypeStrctrtmp.SndTyp = CmbBx_SndTyp_Snd6.SelectedIndex
            SndTypeStrctrtmp.UnUsed = &H0
            SndTypeStrctrtmp.AlarmLvl = CmbBx_AlrmTyp_Snd6.SelectedIndex
            SndTypeStrctrtmp.AlarmHnd = CmbBx_AlrmHndl_Snd6.SelectedIndex
            SndTypeStrctrtmp.AlarmOpn = CmbBx_OpnAlrm_Snd6.SelectedIndex
            Dim SndChkBxState As Boolean = ChckBx_LowAlrmEnb_Snd6.Checked
            ' Each limit's check box sets its flag bit and decides the stored limit: when
            ' unchecked the limit is forced to 0 so the stored word and limit agree.
            If SndChkBxState Then
                SndTypeStrctrtmp.LoAlrm = 1
                ' The Decimal value is scaled by ten and rounded to an Int16, so 12.3 is stored as
                ' 123; a value whose scaled result is outside the Int16 range throws and ends the
                ' method through the Catch.
                CnfgSnd45Prm.Snd5LowAlrmLim = Convert.ToInt16(NumUpDwn_LowAlrm_Snd6.Value * 10)
            Else
                SndTypeStrctrtmp.LoAlrm = 0
                CnfgSnd45Prm.Snd5LowAlrmLim = 0
            End If
            SndChkBxState = ChckBx_LowWarnEnb_Snd6.Checked
            If SndChkBxState Then
                SndTypeStrctrtmp.LoWarn = 1
                CnfgSnd45Prm.Snd5LowWarnLim = Convert.ToInt16(NumUpDwn_LowWarn_Snd6.Value * 10)
            Else
                SndTypeStrctrtmp.LoWarn = 0
                CnfgSnd45Prm.Snd5LowWarnLim = 0
            End If
            SndChkBxState = ChckBx_HighAlrmEnb_Snd6.Checked
            If SndChkBxState Then
                SndTypeStrctrtmp.HiAlrm = 1
                CnfgSnd45Prm.Snd5HighAlrmLim = Convert.ToInt16(NumUpDwn_HighAlrm_Snd6.Value * 10)
            Else
                SndTypeStrctrtmp.HiAlrm = 0
                CnfgSnd45Prm.Snd5HighAlrmLim = 0
            End If
            SndChkBxState = ChckBx_HighWarnEnb_Snd6.Checked
            If SndChkBxState Then
                SndTypeStrctrtmp.HiWarn = 1
                CnfgSnd45Prm.Snd5HighWarnLim = Convert.ToInt16(NumUpDwn_HighWarn_Snd6.Value * 10)
            Else
                SndTypeStrctrtmp.HiWarn = 0
                CnfgSnd45Prm.Snd5HighWarnLim = 0
            End If
            ' Packs the flags into one word, for example SndTyp 3, AlarmLvl 1, AlarmHnd 2, LoAlrm
            ' 1 and HiWarn 1 give 3 + &H80 + &H200 + &H1000 + &H8000 = &H9283.
            RevSndTypeStrctrtmp = RevParseSndData(SndTypeStrctrtmp)
            ' Parse back to the System Config Structure Array.... 
            CnfgSnd45Prm.Snd5TypParam = RevSndTypeStrctrtmp
            ' Flattens 16 rows of two values into 32 slots: row Index goes to slots 2*Index and
            ' 2*Index+1, so row 3 fills slots 6 and 7; the flat table needs at least 32 elements.
            For Index As Int32 = 0 To 15
                CnfgSnd45Prm.Snd5Table(2 * Index) = SndTable(5, Index, 0)
                CnfgSnd45Prm.Snd5Table((2 * Index) + 1) = SndTable(5, Index, 1)
            Next
            ' Blanking with spaces first means shorter new text leaves trailing spaces rather than
            ' characters from the previous name or alarm text.
            FlushToChr(CnfgSnd45Prm.Snd5NameStr, " ")
            FlushToChr(CnfgSnd45Prm.Snd5LowAlrmStr, " ")
            FlushToChr(CnfgSnd45Prm.Snd5HighAlrmStr, " ")
            ' Text is copied byte by byte from the start of the buffer; text longer than the
            ' buffer raises an index exception, and empty text copies nothing so the buffer stays
            ' all spaces.
            Dim StrTmp() As Byte = StrToChr(MskdTxtBx_SndName_Snd6.Text)
            For Index As Int32 = 0 To StrTmp.Length - 1
                CnfgSnd45Prm.Snd5NameStr(Index) = StrTmp(Index)
            Next
            StrTmp = StrToChr(MskdTxtBx_LowAlrm_Snd6.Text)
            For Index As Int32 = 0 To StrTmp.Length - 1
                CnfgSnd45Prm.Snd5LowAlrmStr(Index) = StrTmp(Index)
            Next
            StrTmp = StrToChr(MskdTxtBx_HighAlrm_Snd6.Text)
            For Index As Int32 = 0 To StrTmp.Length - 1
                CnfgSnd45Prm.Snd5HighAlrmStr(Index) = StrTmp(Index)
            Next
        Catch ex As Exception
            ' Errors are reported with the method name prefixed so the failing page can be
            ' identified.
            MsgBox("GetPageSnd6Config() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as page 6, but the results go to the Snd6 members of CnfgSnd67Prm and to SndTable
    ''' first index 6.
    ''' </summary>
    Private Sub GetPageSnd7Config()
        Try

            Dim SndTypeStrctrtmp As SndTypDataPars
            Dim RevSndTypeStrctrtmp As UInt16
            SndTypeStrctrtmp.SndTyp = CmbBx_SndTyp_Snd7.SelectedIndex
            SndTypeStrctrtmp.UnUsed = &H0
            SndTypeStrctrtmp.AlarmLvl = CmbBx_AlrmTyp_Snd7.SelectedIndex
            SndTypeStrctrtmp.AlarmHnd = CmbBx_AlrmHndl_Snd7.SelectedIndex
            SndTypeStrctrtmp.AlarmOpn = CmbBx_OpnAlrm_Snd7.SelectedIndex
            Dim SndChkBxState As Boolean = ChckBx_LowAlrmEnb_Snd7.Checked
            If SndChkBxState Then
                SndTypeStrctrtmp.LoAlrm = 1
                ' Scaled by ten as on page 6, so 5.0 is stored as 50.
                CnfgSnd67Prm.Snd6LowAlrmLim = Convert.ToInt16(NumUpDwn_LowAlrm_Snd7.Value * 10)
            Else
                SndTypeStrctrtmp.LoAlrm = 0
                CnfgSnd67Prm.Snd6LowAlrmLim = 0
            End If
            SndChkBxState = ChckBx_LowWarnEnb_Snd7.Checked
            If SndChkBxState Then
                SndTypeStrctrtmp.LoWarn = 1
                CnfgSnd67Prm.Snd6LowWarnLim = Convert.ToInt16(NumUpDwn_LowWarn_Snd7.Value * 10)
            Else
                SndTypeStrctrtmp.LoWarn = 0
                CnfgSnd67Prm.Snd6LowWarnLim = 0
            End If
            SndChkBxState = ChckBx_HighAlrmEnb_Snd7.Checked
            If SndChkBxState Then
                SndTypeStrctrtmp.HiAlrm = 1
                CnfgSnd67Prm.Snd6HighAlrmLim = Convert.ToInt16(NumUpDwn_HighAlrm_Snd7.Value * 10)
            Else
                SndTypeStrctrtmp.HiAlrm = 0
                CnfgSnd67Prm.Snd6HighAlrmLim = 0
            End If
            SndChkBxState = ChckBx_HighWarnEnb_Snd7.Checked
            If SndChkBxState Then
                SndTypeStrctrtmp.HiWarn = 1
                CnfgSnd67Prm.Snd6HighWarnLim = Convert.ToInt16(NumUpDwn_HighWarn_Snd7.Value * 10)
            Else
                SndTypeStrctrtmp.HiWarn = 0
                CnfgSnd67Prm.Snd6HighWarnLim = 0
            End If
            RevSndTypeStrctrtmp = RevParseSndData(SndTypeStrctrtmp)
            ' Parse back to the System Config Structure Array.... 
            CnfgSnd67Prm.Snd6TypParam = RevSndTypeStrctrtmp
            For Index As Int32 = 0 To 15
                CnfgSnd67Prm.Snd6Table(2 * Index) = SndTable(6, Index, 0)
                CnfgSnd67Prm.Snd6Table((2 * Index) + 1) = SndTable(6, Index, 1)
            Next
            FlushToChr(CnfgSnd67Prm.Snd6NameStr, " ")
            FlushToChr(CnfgSnd67Prm.Snd6LowAlrmStr, " ")
            FlushToChr(CnfgSnd67Prm.Snd6HighAlrmStr, " ")
            Dim StrTmp() As Byte = StrToChr(MskdTxtBx_SndName_Snd7.Text)
            For Index As Int32 = 0 To StrTmp.Length - 1
                CnfgSnd67Prm.Snd6NameStr(Index) = StrTmp(Index)
            Next
            StrTmp = StrToChr(MskdTxtBx_LowAlrm_Snd7.Text)
            For Index As Int32 = 0 To StrTmp.Length - 1
                CnfgSnd67Prm.Snd6LowAlrmStr(Index) = StrTmp(Index)
            Next
            StrTmp = StrToChr(MskdTxtBx_HighAlrm_Snd7.Text)
            For Index As Int32 = 0 To StrTmp.Length - 1
                CnfgSnd67Prm.Snd6HighAlrmStr(Index) = StrTmp(Index)
            Next
        Catch ex As Exception
            MsgBox("GetPageSnd7Config() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Same steps again for page 8, writing the Snd7 members of CnfgSnd67Prm and reading SndTable
    ''' first index 7.
    ''' </summary>
    Private Sub GetPageSnd8Config()
        Try

            Dim SndTypeStrctrtmp As SndTypDataPars
            Dim RevSndTypeStrctrtmp As UInt16
            SndTypeStrctrtmp.SndTyp = CmbBx_SndTyp_Snd8.SelectedIndex
            SndTypeStrctrtmp.UnUsed = &H0
            SndTypeStrctrtmp.AlarmLvl = CmbBx_AlrmTyp_Snd8.SelectedIndex
            SndTypeStrctrtmp.AlarmHnd = CmbBx_AlrmHndl_Snd8.SelectedIndex
            SndTypeStrctrtmp.AlarmOpn = CmbBx_OpnAlrm_Snd8.SelectedIndex
            Dim SndChkBxState As Boolean = ChckBx_LowAlrmEnb_Snd8.Checked
            If SndChkBxState Then
                SndTypeStrctrtmp.LoAlrm = 1
                CnfgSnd67Prm.Snd7LowAlrmLim = Convert.ToInt16(NumUpDwn_LowAlrm_Snd8.Value * 10)
            Else
                SndTypeStrctrtmp.LoAlrm = 0
                CnfgSnd67Prm.Snd7LowAlrmLim = 0
            End If
            SndChkBxState = ChckBx_LowWarnEnb_Snd8.Checked
            If SndChkBxState Then
                SndTypeStrctrtmp.LoWarn = 1
                CnfgSnd67Prm.Snd7LowWarnLim = Convert.ToInt16(NumUpDwn_LowWarn_Snd8.Value * 10)
            Else
                SndTypeStrctrtmp.LoWarn = 0
                CnfgSnd67Prm.Snd7LowWarnLim = 0
            End If
            SndChkBxState = ChckBx_HighAlrmEnb_Snd8.Checked
            If SndChkBxState Then
                SndTypeStrctrtmp.HiAlrm = 1
                CnfgSnd67Prm.Snd7HighAlrmLim = Convert.ToInt16(NumUpDwn_HighAlrm_Snd8.Value * 10)
            Else
                SndTypeStrctrtmp.HiAlrm = 0
                CnfgSnd67Prm.Snd7HighAlrmLim = 0
            End If
            SndChkBxState = ChckBx_HighWarnEnb_Snd8.Checked
            If SndChkBxState Then
                SndTypeStrctrtmp.HiWarn = 1
                CnfgSnd67Prm.Snd7HighWarnLim = Convert.ToInt16(NumUpDwn_HighWarn_Snd8.Value * 10)
            Else
                SndTypeStrctrtmp.HiWarn = 0
                CnfgSnd67Prm.Snd7HighWarnLim = 0
            End If
            RevSndTypeStrctrtmp = RevParseSndData(SndTypeStrctrtmp)
            ' Parse back to the System Config Structure Array.... 
            CnfgSnd67Prm.Snd7TypParam = RevSndTypeStrctrtmp
            For Index As Int32 = 0 To 15
                ' Row data for this page comes from first index 7 of SndTable, matching the Snd7
                ' members.
                CnfgSnd67Prm.Snd7Table(2 * Index) = SndTable(7, Index, 0)
                CnfgSnd67Prm.Snd7Table((2 * Index) + 1) = SndTable(7, Index, 1)
            Next
            FlushToChr(CnfgSnd67Prm.Snd7NameStr, " ")
            FlushToChr(CnfgSnd67Prm.Snd7LowAlrmStr, " ")
            FlushToChr(CnfgSnd67Prm.Snd7HighAlrmStr, " ")
            Dim StrTmp() As Byte = StrToChr(MskdTxtBx_SndName_Snd8.Text)
            For Index As Int32 = 0 To StrTmp.Length - 1
                CnfgSnd67Prm.Snd7NameStr(Index) = StrTmp(Index)
            Next
            StrTmp = StrToChr(MskdTxtBx_LowAlrm_Snd8.Text)
            For Index As Int32 = 0 To StrTmp.Length - 1
                CnfgSnd67Prm.Snd7LowAlrmStr(Index) = StrTmp(Index)
            Next
            StrTmp = StrToChr(MskdTxtBx_HighAlrm_Snd8.Text)
            For Index As Int32 = 0 To StrTmp.Length - 1
                CnfgSnd67Prm.Snd7HighAlrmStr(Index) = StrTmp(Index)
            Next
        Catch ex As Exception
            MsgBox("GetPageSnd8Config() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub
#Region "Funtions for Parsing Data into Sound and input config structures."

    ''' <summary>
    ''' Splits a 16-bit input word into fields from the lowest bits upward: InpFunc bits 0-6,
    ''' LatchTyp bit 7, AlarmTyp bits 8-9, SmplTyp bits 10-11, ContcTyp bit 12, SwtchTyp bit 13 and
    ''' InpDly bits 14-15; RevParseInputData is its inverse.
    ''' </summary>
    Private Function ParseInputData(ByVal Val As UInt16) As INDataPars
        Try
            Dim InpCfgStrctrtmp As INDataPars
            Dim TmpVal As UInt16
            TmpVal = Val
            ' Each step masks the field's width and then shifts it away, so &H8283 gives InpFunc
            ' 3, LatchTyp 1, AlarmTyp 2, SmplTyp 0, ContcTyp 0, SwtchTyp 0 and InpDly 2.
            InpCfgStrctrtmp.InpFunc = (TmpVal And &H7F)
            TmpVal = TmpVal >> 7
            InpCfgStrctrtmp.LatchTyp = (TmpVal And &H1)
            TmpVal = TmpVal >> 1
            InpCfgStrctrtmp.AlarmTyp = (TmpVal And &H3)
            TmpVal = TmpVal >> 2
            InpCfgStrctrtmp.SmplTyp = (TmpVal And &H3)
            TmpVal = TmpVal >> 2
            InpCfgStrctrtmp.ContcTyp = (TmpVal And &H1)
            TmpVal = TmpVal >> 1
            InpCfgStrctrtmp.SwtchTyp = (TmpVal And &H1)
            TmpVal = TmpVal >> 1
            InpCfgStrctrtmp.InpDly = (TmpVal And &H3)
            Return InpCfgStrctrtmp
        Catch ex As Exception
            ' On any exception no message is shown and a structure with every field zero is
            ' returned.
            If False Then MsgBox("ParseInputData() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            Dim CfgParsStrc As INDataPars
            CfgParsStrc.InpFunc = 0
            CfgParsStrc.LatchTyp = 0
            CfgParsStrc.AlarmTyp = 0
            CfgParsStrc.SmplTyp = 0
            CfgParsStrc.ContcTyp = 0
            CfgParsStrc.SwtchTyp = 0
            CfgParsStrc.InpDly = 0
            Return CfgParsStrc
        End Try
    End Function

    ''' <summary>
    ''' Rebuilds the input word by shifting each field into place and masking it to its bit range;
    ''' since the masks do not overlap, adding the parts gives the same result as OR-ing them.
    ''' </summary>
    Private Function RevParseInputData(ByVal Strctr As INDataPars) As UInt16
        Try
            Dim RValue As UInt16
            Dim TmpStrtVar As INDataPars
            RValue = 0
            TmpStrtVar = Strctr
            ' Fields wider than their range lose their upper bits here, so a later ParseInputData
            ' returns the masked value, not the original.
            RValue = (Strctr.InpFunc And &H7F)
            RValue = RValue + (Strctr.LatchTyp << 7 And &H80)
            RValue = RValue + (Strctr.AlarmTyp << 8 And &H300)
            RValue = RValue + (Strctr.SmplTyp << 10 And &HC00)
            RValue = RValue + (Strctr.ContcTyp << 12 And &H1000)
            RValue = RValue + (Strctr.SwtchTyp << 13 And &H2000)
            RValue = RValue + (Strctr.InpDly << 14 And &HC000)
            Return RValue
        Catch ex As Exception
            If False Then MsgBox("RevParseInputData() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Splits a 16-bit sound parameter word: SndTyp bits 0-3, UnUsed bits 4-6, AlarmLvl bit 7,
    ''' AlarmHnd bits 8-9, AlarmOpn bits 10-11, then LoAlrm, LoWarn, HiAlrm and HiWarn in bits 12 to
    ''' 15.
    ''' </summary>
    Private Function ParseSndData(ByVal Val As UInt16) As SndTypDataPars
        Try
            Dim CfgPrmStrc As SndTypDataPars
            Dim Val1 As UInt16
            Val1 = Val
            ' Fields are taken lowest first and the working copy is shifted right after each, so
            ' &H9283 gives SndTyp 3, AlarmLvl 1, AlarmHnd 2, LoAlrm 1 and HiWarn 1.
            CfgPrmStrc.SndTyp = Val1 And &HF
            Val1 = Val1 >> 4
            CfgPrmStrc.UnUsed = Val1 And &H7
            Val1 = Val1 >> 3
            CfgPrmStrc.AlarmLvl = Val1 And &H1
            Val1 = Val1 >> 1
            CfgPrmStrc.AlarmHnd = Val1 And &H3
            Val1 = Val1 >> 2
            CfgPrmStrc.AlarmOpn = Val1 And &H3
            Val1 = Val1 >> 2
            CfgPrmStrc.LoAlrm = Val1 And &H1
            Val1 = Val1 >> 1
            CfgPrmStrc.LoWarn = Val1 And &H1
            Val1 = Val1 >> 1
            CfgPrmStrc.HiAlrm = Val1 And &H1
            Val1 = Val1 >> 1
            CfgPrmStrc.HiWarn = Val1 And &H1
            Return CfgPrmStrc
        Catch ex As Exception
            ' On any exception no message is shown and an all-zero structure is returned.
            If False Then MsgBox("ParseSndData() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            Dim CfgParsStrc As SndTypDataPars
            CfgParsStrc.SndTyp = 0
            CfgParsStrc.UnUsed = 0
            CfgParsStrc.AlarmLvl = 0
            CfgParsStrc.AlarmHnd = 0
            CfgParsStrc.AlarmOpn = 0
            CfgParsStrc.LoAlrm = 0
            CfgParsStrc.LoWarn = 0
            CfgParsStrc.HiAlrm = 0
            CfgParsStrc.HiWarn = 0
            Return CfgParsStrc
        End Try
    End Function

    ''' <summary>
    ''' Inverse of ParseSndData using the same bit positions; on exception it returns 0 without a
    ''' message.
    ''' </summary>
    Private Function RevParseSndData(ByVal Strctr As SndTypDataPars) As UInt16
        Try
            Dim RValue As UInt16
            Dim TmpStrtVar As SndTypDataPars
            RValue = 0
            TmpStrtVar = Strctr
            ' Shifts take place before the And masks, and the masks do not overlap, so each field
            ' lands only in its own bits.
            RValue = Strctr.SndTyp And &HF
            RValue = RValue + (Strctr.UnUsed << 4 And &H70)
            RValue = RValue + (Strctr.AlarmLvl << 7 And &H80)
            RValue = RValue + (Strctr.AlarmHnd << 8 And &H300)
            RValue = RValue + (Strctr.AlarmOpn << 10 And &HC00)
            RValue = RValue + (Strctr.LoAlrm << 12 And &H1000)
            RValue = RValue + (Strctr.LoWarn << 13 And &H2000)
            RValue = RValue + (Strctr.HiAlrm << 14 And &H4000)
            RValue = RValue + (Strctr.HiWarn << 15 And &H8000)
            Return RValue
        Catch ex As Exception
            If False Then MsgBox("RevParseSndData() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function

#End Region

#Region "Functions Defined for Speaking Byte Arrays into Characters and vice-versa"
    ''' <summary>
    ''' Builds a string with one character per byte, converting each byte with Chr; an empty array
    ''' gives an empty string.
    ''' </summary>
    Private Function ChrToStr(ByVal ChrBuf() As Byte) As String
        Try
            ChrToStr = ""
            For INDEX1 As Int32 = 0 To ChrBuf.Length - 1
                ChrToStr = ChrToStr & Chr(ChrBuf(INDEX1))
            Next
            Return ChrToStr
        Catch ex As Exception
            If False Then MsgBox("ChrToStr() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Converts each character of the text to one byte with Asc, producing an array exactly as long
    ''' as the text; this is the reverse of ChrToStr.
    ''' </summary>
    Private Function StrToChr(ByVal LcdStr As String) As Byte()
        Try
            Dim TmpChr As Byte
            Dim Index As Int32
            ' ReDim to an upper bound of Length - 1 gives a zero-length array for empty text, so
            ' callers' copy loops do nothing.
            ReDim StrToChr((LcdStr.Length - 1))
            For Index = 1 To LcdStr.Length
                TmpChr = Asc(Mid(LcdStr, Index, 1))
                StrToChr.SetValue(TmpChr, Index - 1)
            Next
            Return StrToChr
        Catch ex As Exception
            If False Then MsgBox("StrToChr() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            ' After an exception the function returns an array of the text's length with every
            ' byte zero.
            ReDim StrToChr(LcdStr.Length - 1)
        End Try
    End Function


    ''' <summary>
    ''' Overwrites every element of the buffer with the character code of FlsChr; an empty buffer is
    ''' left as it is.
    ''' </summary>
    Private Sub FlushToChr(ByRef ChrBuf() As Byte, ByVal FlsChr As Char)
        Try
            For INDEX As Int32 = 0 To ChrBuf.Length - 1
                ChrBuf(INDEX) = Asc(FlsChr)
            Next
        Catch ex As Exception
            If False Then MsgBox("FlushToChr() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

#End Region
End Class
End Namespace
