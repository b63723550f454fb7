' Moves sender settings between the form's controls and packed device words, and sets the limits
' and unit labels of each sender page. GetPageSnd2Config and GetPageSnd3Config read one page each
' into the shared CnfgSnd01Prm and CnfgSnd23Prm structures. They pack the flags through
' RevParseSndData and copy text through FlushToChr and StrToChr. ParseInputData, RevParseInputData
' and ParseSndData unpack or pack the other 16-bit words field by field. Most helpers discard
' their exceptions silently, because each MsgBox sits under If (False) and never shows; they
' return zero values or stop midway instead.
Namespace D9001D
Partial Public Class MainFrm_D300
    Inherits Form

#Region "Internal Functions ---------------"

    ''' <summary>
    ''' Reads the page 2 sender controls into the Snd1-named fields of CnfgSnd01Prm and row 1 of
    ''' SndTable. Any exception ends the copy at that point and is reported in a message box.
    ''' </summary>
    Private Sub GetPageSnd2Config()
        Try
            Dim Indx As Integer
            Dim SndTypCnfg As SndTypDataPars
            ' Each combo box's SelectedIndex becomes a bit field. UnUsed is forced to 0 so the
            ' packed word always has zeros in bits 4 to 6.
            SndTypCnfg.SndTyp = CmbBx_SndTyp_Snd2.SelectedIndex
            SndTypCnfg.UnUsed = 0
            SndTypCnfg.AlarmLvl = CmbBx_AlrmTyp_Snd2.SelectedIndex
            SndTypCnfg.AlarmHnd = CmbBx_AlrmHndl_Snd2.SelectedIndex
            SndTypCnfg.AlarmOpn = CmbBx_OpnAlrm_Snd2.SelectedIndex

            ' Each enabled limit is stored in tenths, so 12.3 on the control is stored as 123. A
            ' disabled limit is stored as 0, and its flag bit tells the packed word which limits
            ' apply.
            If (ChckBx_LowAlrmEnb_Snd2.Checked = True) Then
                SndTypCnfg.LoAlrm = 1
                CnfgSnd01Prm.Snd1LowAlrmLim = NumUpDwn_LowAlrm_Snd2.Value * 10
            Else
                SndTypCnfg.LoAlrm = 0
                CnfgSnd01Prm.Snd1LowAlrmLim = 0
            End If
            If (ChckBx_LowWarnEnb_Snd2.Checked = True) Then
                SndTypCnfg.LoWarn = 1
                CnfgSnd01Prm.Snd1LowWarnLim = NumUpDwn_LowWarn_Snd2.Value * 10
            Else
                SndTypCnfg.LoWarn = 0
                CnfgSnd01Prm.Snd1LowWarnLim = 0
            End If
            If (ChckBx_HighAlrmEnb_Snd2.Checked = True) Then
                SndTypCnfg.HiAlrm = 1
                CnfgSnd01Prm.Snd1HighAlrmLim = NumUpDwn_HighAlrm_Snd2.Value * 10
            Else
                SndTypCnfg.HiAlrm = 0
                CnfgSnd01Prm.Snd1HighAlrmLim = 0
            End If
            If (ChckBx_HighWarnEnb_Snd2.Checked = True) Then
                SndTypCnfg.HiWarn = 1
                CnfgSnd01Prm.Snd1HighWarnLim = NumUpDwn_HighWarn_Snd2.Value * 10
            Else
                SndTypCnfg.HiWarn = 0
                CnfgSnd01Prm.Snd1HighWarnLim = 0
            End If

            ' All flags must be set before this point, because the packed word is built from
            ' SndTypCnfg as it stands here.
            Dim TypCnfg As UInt16 = RevParseSndData(SndTypCnfg)
            CnfgSnd01Prm.Snd1TypParam = TypCnfg

            ' The 16 rows of SndTable, each holding two values, are laid out side by side in a
            ' 32-entry table. For example, row 5 fills entries 10 and 11.
            For Indx = 0 To 15 Step 1
                CnfgSnd01Prm.Snd1Table(2 * Indx) = SndTable(1, Indx, 0)
                CnfgSnd01Prm.Snd1Table(2 * Indx + 1) = SndTable(1, Indx, 1)
            Next
            ' Filling with spaces first means text shorter than its buffer leaves space padding,
            ' not characters from an earlier value.
            FlushToChr(CnfgSnd01Prm.Snd1NameStr, " ")
            FlushToChr(CnfgSnd01Prm.Snd1LowAlrmStr, " ")
            FlushToChr(CnfgSnd01Prm.Snd1HighAlrmStr, " ")
            ' Text longer than its buffer is cut to the buffer length.
            For Indx = 0 To Math.Min(StrToChr(MskdTxtBx_SndName_Snd2.Text).Length, CnfgSnd01Prm.Snd1NameStr.Length) - 1 Step 1
                CnfgSnd01Prm.Snd1NameStr(Indx) = StrToChr(MskdTxtBx_SndName_Snd2.Text)(Indx)
            Next
            For Indx = 0 To Math.Min(StrToChr(MskdTxtBx_LowAlrm_Snd2.Text).Length, CnfgSnd01Prm.Snd1LowAlrmStr.Length) - 1 Step 1
                CnfgSnd01Prm.Snd1LowAlrmStr(Indx) = StrToChr(MskdTxtBx_LowAlrm_Snd2.Text)(Indx)
            Next
            For Indx = 0 To Math.Min(StrToChr(MskdTxtBx_HighAlrm_Snd2.Text).Length, CnfgSnd01Prm.Snd1HighAlrmStr.Length) - 1 Step 1
                CnfgSnd01Prm.Snd1HighAlrmStr(Indx) = StrToChr(MskdTxtBx_HighAlrm_Snd2.Text)(Indx)
            Next
        Catch ex As Exception
            MsgBox("GetPageSnd2Config() : ---> " & ex.Message,
                                   MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Does the same as GetPageSnd2Config for page 3. It writes the Snd2-named fields of
    ''' CnfgSnd23Prm and row 2 of SndTable.
    ''' </summary>
    Private Sub GetPageSnd3Config()
        Try
            Dim Indx As Integer
            Dim SndTypCnfg As SndTypDataPars
            SndTypCnfg.SndTyp = CmbBx_SndTyp_Snd3.SelectedIndex
            SndTypCnfg.UnUsed = 0
            SndTypCnfg.AlarmLvl = CmbBx_AlrmTyp_Snd3.SelectedIndex
            SndTypCnfg.AlarmHnd = CmbBx_AlrmHndl_Snd3.SelectedIndex
            SndTypCnfg.AlarmOpn = CmbBx_OpnAlrm_Snd3.SelectedIndex

            If (ChckBx_LowAlrmEnb_Snd3.Checked = True) Then
                SndTypCnfg.LoAlrm = 1
                CnfgSnd23Prm.Snd2LowAlrmLim = NumUpDwn_LowAlrm_Snd3.Value * 10
            Else
                SndTypCnfg.LoAlrm = 0
                CnfgSnd23Prm.Snd2LowAlrmLim = 0
            End If
            If (ChckBx_LowWarnEnb_Snd3.Checked = True) Then
                SndTypCnfg.LoWarn = 1
                CnfgSnd23Prm.Snd2LowWarnLim = NumUpDwn_LowWarn_Snd3.Value * 10
            Else
                SndTypCnfg.LoWarn = 0
                CnfgSnd23Prm.Snd2LowWarnLim = 0
            End If
            If (ChckBx_HighAlrmEnb_Snd3.Checked = True) Then
                SndTypCnfg.HiAlrm = 1
                CnfgSnd23Prm.Snd2HighAlrmLim = NumUpDwn_HighAlrm_Snd3.Value * 10
            Else
                SndTypCnfg.HiAlrm = 0
                CnfgSnd23Prm.Snd2HighAlrmLim = 0
            End If
            If (ChckBx_HighWarnEnb_Snd3.Checked = True) Then
                SndTypCnfg.HiWarn = 1
                CnfgSnd23Prm.Snd2HighWarnLim = NumUpDwn_HighWarn_Snd3.Value * 10
            Else
                SndTypCnfg.HiWarn = 0
                CnfgSnd23Prm.Snd2HighWarnLim = 0
            End If

            Dim TypCnfg As UInt16 = RevParseSndData(SndTypCnfg)
            CnfgSnd23Prm.Snd2TypParam = TypCnfg

            For Indx = 0 To 15 Step 1
                CnfgSnd23Prm.Snd2Table(2 * Indx) = SndTable(2, Indx, 0)
                CnfgSnd23Prm.Snd2Table(2 * Indx + 1) = SndTable(2, Indx, 1)
            Next
            FlushToChr(CnfgSnd23Prm.Snd2NameStr, " ")
            FlushToChr(CnfgSnd23Prm.Snd2LowAlrmStr, " ")
            FlushToChr(CnfgSnd23Prm.Snd2HighAlrmStr, " ")
            ' Math.Min keeps the copy inside the buffer. Empty text gives an upper bound of -1, so
            ' the loop does not run and the buffer stays all spaces.
            For Indx = 0 To Math.Min(StrToChr(MskdTxtBx_SndName_Snd3.Text).Length, CnfgSnd23Prm.Snd2NameStr.Length) - 1 Step 1
                CnfgSnd23Prm.Snd2NameStr(Indx) = StrToChr(MskdTxtBx_SndName_Snd3.Text)(Indx)
            Next
            For Indx = 0 To Math.Min(StrToChr(MskdTxtBx_LowAlrm_Snd3.Text).Length, CnfgSnd23Prm.Snd2LowAlrmStr.Length) - 1 Step 1
                CnfgSnd23Prm.Snd2LowAlrmStr(Indx) = StrToChr(MskdTxtBx_LowAlrm_Snd3.Text)(Indx)
            Next
            For Indx = 0 To Math.Min(StrToChr(MskdTxtBx_HighAlrm_Snd3.Text).Length, CnfgSnd23Prm.Snd2HighAlrmStr.Length) - 1 Step 1
                CnfgSnd23Prm.Snd2HighAlrmStr(Indx) = StrToChr(MskdTxtBx_HighAlrm_Snd3.Text)(Indx)
            Next
        Catch ex As Exception
            MsgBox("GetPageSnd3Config() : ---> " & ex.Message,
                                   MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Splits a 16-bit input word into fields from the lowest bit up. InpFunc is bits 0-6, LatchTyp
    ''' bit 7, AlarmTyp bits 8-9, SmplTyp bits 10-11, ContcTyp bit 12, SwtchTyp bit 13 and InpDly
    ''' bits 14-15. For example, 4226 (4096 + 128 + 2) gives InpFunc 2, LatchTyp 1 and ContcTyp 1,
    ''' with the other fields 0.
    ''' </summary>
    Private Function ParseInputData(ByVal Val As UInt16) As INDataPars
        Try
            Dim Temp5 As UInt16, InputStrctr As INDataPars
            Temp5 = Val
            ' Each step masks off the field's width and then shifts it away, so the next field
            ' sits at bit 0.
            InputStrctr.InpFunc = Temp5 And 127
            Temp5 = Temp5 >> 7
            InputStrctr.LatchTyp = Temp5 And 1
            Temp5 = Temp5 >> 1
            InputStrctr.AlarmTyp = Temp5 And 3
            Temp5 = Temp5 >> 2
            InputStrctr.SmplTyp = Temp5 And 3
            Temp5 = Temp5 >> 2
            InputStrctr.ContcTyp = Temp5 And 1
            Temp5 = Temp5 >> 1
            InputStrctr.SwtchTyp = Temp5 And 1
            Temp5 = Temp5 >> 1
            InputStrctr.InpDly = Temp5 And 3

            Return (InputStrctr)
        Catch ex As Exception
            ' The condition is constant False, so the error is never shown and the caller gets an
            ' all-zero structure.
            If (False) Then MsgBox("ParseInputData() : ---> " & ex.Message,
                                   MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Dim Temp5 As New INDataPars
            Temp5.InpFunc = 0
            Temp5.LatchTyp = 0
            Temp5.AlarmTyp = 0
            Temp5.SmplTyp = 0
            Temp5.ContcTyp = 0
            Temp5.SwtchTyp = 0
            Temp5.InpDly = 0
            Return (Temp5)
        End Try
    End Function

    ''' <summary>
    ''' Packs the fields back into the layout ParseInputData reads. Each field is shifted into place
    ''' and masked to its width, so an oversized value cannot spill into its neighbours. The masked
    ''' parts never share bits, so adding them gives the same result as OR. LatchTyp 1, ContcTyp 1
    ''' and InpFunc 2 rebuild 4226.
    ''' </summary>
    Private Function RevParseInputData(ByVal Strctr As INDataPars) As UInt16
        Try
            Dim RevPars As UInt16 = 0, InputStrctr As INDataPars
            InputStrctr = Strctr
            RevPars = Strctr.InpFunc And 127
            RevPars = RevPars + ((Strctr.LatchTyp << 7) And 128)
            RevPars = RevPars + ((Strctr.AlarmTyp << 8) And 768)
            RevPars = RevPars + ((Strctr.SmplTyp << 10) And 3072)
            RevPars = RevPars + ((Strctr.ContcTyp << 12) And 4096)
            RevPars = RevPars + ((Strctr.SwtchTyp << 13) And 8192)
            RevPars = RevPars + ((Strctr.InpDly << 14) And 49152)

            Return (RevPars)
        Catch ex As Exception
            If (False) Then MsgBox("RevParseInputData() : ---> " & ex.Message,
                                   MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ' On any exception the caller receives 0, the same as a word with every field cleared.
            Return (0)
        End Try
    End Function

    ''' <summary>
    ''' Splits a 16-bit sender word. SndTyp is bits 0-3, UnUsed bits 4-6, AlarmLvl bit 7, AlarmHnd
    ''' bits 8-9, AlarmOpn bits 10-11, and LoAlrm, LoWarn, HiAlrm and HiWarn are bits 12 to 15. For
    ''' example, 4739 gives SndTyp 3, AlarmLvl 1, AlarmHnd 2 and LoAlrm 1, with the rest 0.
    ''' </summary>
    Private Function ParseSndData(ByVal Val As UInt16) As SndTypDataPars
        Try
            Dim Temp5 As UInt16, SndStrctr As SndTypDataPars
            Temp5 = Val
            SndStrctr.SndTyp = Temp5 And 15
            Temp5 = Temp5 >> 4
            SndStrctr.UnUsed = Temp5 And 7
            Temp5 = Temp5 >> 3
            SndStrctr.AlarmLvl = Temp5 And 1
            Temp5 = Temp5 >> 1
            SndStrctr.AlarmHnd = Temp5 And 3
            Temp5 = Temp5 >> 2
            SndStrctr.AlarmOpn = Temp5 And 3
            Temp5 = Temp5 >> 2
            SndStrctr.LoAlrm = Temp5 And 1
            Temp5 = Temp5 >> 1
            SndStrctr.LoWarn = Temp5 And 1
            Temp5 = Temp5 >> 1
            SndStrctr.HiAlrm = Temp5 And 1
            Temp5 = Temp5 >> 1
            ' HiWarn is the top bit, so after fifteen bits of shifts only bit 15 is left here.
            SndStrctr.HiWarn = Temp5 And 1

            Return (SndStrctr)
        Catch ex As Exception
            If (False) Then MsgBox("ParseSndData() : ---> " & ex.Message,
                                   MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Dim Temp5 As New SndTypDataPars
            Temp5.SndTyp = 0
            Temp5.UnUsed = 0
            Temp5.AlarmLvl = 0
            Temp5.AlarmHnd = 0
            Temp5.AlarmOpn = 0
            Temp5.LoAlrm = 0
            Temp5.LoWarn = 0
            Temp5.HiAlrm = 0
            Temp5.HiWarn = 0
            Return (Temp5)
        End Try
    End Function

    ''' <summary>
    ''' Builds the word ParseSndData reads, using the same bit positions. SndTyp 3, AlarmLvl 1,
    ''' AlarmHnd 2 and LoAlrm 1 give 3 + 128 + 512 + 4096 = 4739. A combo index wider than its field
    ''' is cut by the mask; for example, AlarmOpn 5 keeps only its low two bits, giving 1.
    ''' </summary>
    Private Function RevParseSndData(ByVal Strctr As SndTypDataPars) As UInt16
        Try
            Dim RevPars As UInt16 = 0, SndStrctr As SndTypDataPars
            SndStrctr = Strctr
            RevPars = Strctr.SndTyp And 15
            RevPars = RevPars + ((Strctr.UnUsed << 4) And 112)
            RevPars = RevPars + ((Strctr.AlarmLvl << 7) And 128)
            RevPars = RevPars + ((Strctr.AlarmHnd << 8) And 768)
            RevPars = RevPars + ((Strctr.AlarmOpn << 10) And 3072)
            RevPars = RevPars + ((Strctr.LoAlrm << 12) And 4096)
            RevPars = RevPars + ((Strctr.LoWarn << 13) And 8192)
            RevPars = RevPars + ((Strctr.HiAlrm << 14) And 16384)
            RevPars = RevPars + ((Strctr.HiWarn << 15) And 32768)

            Return (RevPars)
        Catch ex As Exception
            If (False) Then MsgBox("RevParseSndData() : ---> " & ex.Message,
                                   MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return (0)
        End Try
    End Function

    ''' <summary>
    ''' Turns each byte into one character through Chr and joins them in order. An empty array gives
    ''' an empty string, and any exception also yields an empty string.
    ''' </summary>
    Private Function ChrToStr(ByVal ChrBuf() As Byte) As String
        Try
            Dim Indx As Integer, Str As String

            Str = ""
            For Indx = 0 To ChrBuf.Length - 1 Step 1
                Str = Str & Chr(ChrBuf(Indx))
            Next
            Return (Str)
        Catch ex As Exception
            If (False) Then MsgBox("ChrToStr() : ---> " & ex.Message,
                                   MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return ("")
        End Try
    End Function

    ''' <summary>
    ''' Turns each character into one byte through Asc, giving one byte per character. Mid counts
    ''' from 1, so character Indx goes into Buf(Indx - 1).
    ''' </summary>
    Private Function StrToChr(ByVal LcdStr As String) As Byte()
        Try
            ' An empty string gives bounds 0 To -1, which is a zero-length array, and the loop
            ' below does not run.
            Dim Indx As Integer, Val As Byte, Buf(0 To LcdStr.Length - 1) As Byte

            For Indx = 1 To LcdStr.Length Step 1
                Val = Asc(Mid(LcdStr, Indx, 1))
                Buf(Indx - 1) = Val
            Next
            Return (Buf)
        Catch ex As Exception
            If (False) Then MsgBox("StrToChr() : ---> " & ex.Message,
                                   MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ' After a failure the caller still gets an array as long as the string, filled with
            ' zeros, so callers that index by the text length keep working.
            Return (New Byte(0 To LcdStr.Length - 1) {})
        End Try
    End Function

    ''' <summary>
    ''' Sets every byte of the buffer to the character code of FlsChr. The array keeps its length,
    ''' so it can clear a fixed-size field before shorter text is copied in.
    ''' </summary>
    Private Sub FlushToChr(ByRef ChrBuf() As Byte, ByVal FlsChr As Char)
        Try
            Dim Indx As Integer

            For Indx = 0 To ChrBuf.Length - 1 Step 1
                ChrBuf(Indx) = Asc(FlsChr)
            Next
        Catch ex As Exception
            If (False) Then MsgBox("FlushToChr() : ---> " & ex.Message,
                                   MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the lowest and highest SndTable values for sender SndIx, saves them in SndMinValBuf
    ''' and SndMaxValBuf, and sets the ranges of that page's four spin boxes and four track bars.
    ''' SndIx 0, 1 and 2 select the Snd1, Snd2 and Snd3 controls. Any other index updates only the
    ''' two buffers.
    ''' </summary>
    Private Sub SetMaxValSndCntrl(ByVal SndIx As Integer)
        'Set HMI Control Max Value
        Try
            Dim MxValCnt As Integer = 0
            Dim MxValCntReal As Decimal = 0
            Dim TempMinVal As Short = MinValFnc(SndTable, SndIx)
            SndMinValBuf(SndIx) = TempMinVal
            MxValCnt = TempMinVal
            ' Table values are in tenths. Track bars take them as they are, and spin boxes take
            ' them divided by ten, so 250 becomes 25.0.
            MxValCntReal = (TempMinVal / 10)

            Dim MaxValReal As Decimal = 0
            Dim MaxValReall As Integer = 0
            Dim TempMaxVal As Short = MaxValFnc(SndTable, SndIx)
            SndMaxValBuf(SndIx) = TempMaxVal
            MaxValReall = TempMaxVal
            MaxValReal = (TempMaxVal / 10)

            ' The four ranges are shifted one step apart, so LowAlrm, LowWarn, HighWarn and
            ' HighAlrm can always hold distinct values in rising order. With a table range of 0 to
            ' 1000, HighAlrm gets 0.3 to 100.0, HighWarn 0.2 to 99.9, LowWarn 0.1 to 99.8 and
            ' LowAlrm 0.0 to 99.7. The track bars get 3 to 1000, 2 to 999, 1 to 998 and 0 to 997.
            Select Case SndIx
                Case 0
                    NumUpDwn_HighAlrm_Snd1.Maximum = MaxValReal
                    NumUpDwn_HighWarn_Snd1.Maximum = MaxValReal - 0.1D
                    NumUpDwn_LowWarn_Snd1.Maximum = MaxValReal - 0.2D
                    NumUpDwn_LowAlrm_Snd1.Maximum = MaxValReal - 0.3D

                    TrckBr_HighAlrm_Snd1.Maximum = MaxValReall
                    TrckBr_HighWarn_Snd1.Maximum = MaxValReall - 1
                    TrckBr_LowWarn_Snd1.Maximum = MaxValReall - 2
                    TrckBr_LowAlrm_Snd1.Maximum = MaxValReall - 3

                    NumUpDwn_HighAlrm_Snd1.Minimum = MxValCntReal + 0.3D
                    NumUpDwn_HighWarn_Snd1.Minimum = MxValCntReal + 0.2D
                    NumUpDwn_LowWarn_Snd1.Minimum = MxValCntReal + 0.1D
                    NumUpDwn_LowAlrm_Snd1.Minimum = MxValCntReal

                    TrckBr_HighAlrm_Snd1.Minimum = MxValCnt + 3
                    TrckBr_HighWarn_Snd1.Minimum = MxValCnt + 2
                    TrckBr_LowWarn_Snd1.Minimum = MxValCnt + 1
                    TrckBr_LowAlrm_Snd1.Minimum = MxValCnt

                Case 1
                    NumUpDwn_HighAlrm_Snd2.Maximum = MaxValReal
                    NumUpDwn_HighWarn_Snd2.Maximum = MaxValReal - 0.1D
                    NumUpDwn_LowWarn_Snd2.Maximum = MaxValReal - 0.2D
                    NumUpDwn_LowAlrm_Snd2.Maximum = MaxValReal - 0.3D

                    TrckBr_HighAlrm_Snd2.Maximum = MaxValReall
                    TrckBr_HighWarn_Snd2.Maximum = MaxValReall - 1
                    TrckBr_LowWarn_Snd2.Maximum = MaxValReall - 2
                    TrckBr_LowAlrm_Snd2.Maximum = MaxValReall - 3

                    NumUpDwn_HighAlrm_Snd2.Minimum = MxValCntReal + 0.3D
                    NumUpDwn_HighWarn_Snd2.Minimum = MxValCntReal + 0.2D
                    NumUpDwn_LowWarn_Snd2.Minimum = MxValCntReal + 0.1D
                    NumUpDwn_LowAlrm_Snd2.Minimum = MxValCntReal

                    TrckBr_HighAlrm_Snd2.Minimum = MxValCnt + 3
                    TrckBr_HighWarn_Snd2.Minimum = MxValCnt + 2
                    TrckBr_LowWarn_Snd2.Minimum = MxValCnt + 1
                    TrckBr_LowAlrm_Snd2.Minimum = MxValCnt

                Case 2
                    NumUpDwn_HighAlrm_Snd3.Maximum = MaxValReal
                    NumUpDwn_HighWarn_Snd3.Maximum = MaxValReal - 0.1D
                    NumUpDwn_LowWarn_Snd3.Maximum = MaxValReal - 0.2D
                    NumUpDwn_LowAlrm_Snd3.Maximum = MaxValReal - 0.3D

                    TrckBr_HighAlrm_Snd3.Maximum = MaxValReall
                    TrckBr_HighWarn_Snd3.Maximum = MaxValReall - 1
                    TrckBr_LowWarn_Snd3.Maximum = MaxValReall - 2
                    TrckBr_LowAlrm_Snd3.Maximum = MaxValReall - 3

                    NumUpDwn_HighAlrm_Snd3.Minimum = MxValCntReal + 0.3D
                    NumUpDwn_HighWarn_Snd3.Minimum = MxValCntReal + 0.2D
                    NumUpDwn_LowWarn_Snd3.Minimum = MxValCntReal + 0.1D
                    NumUpDwn_LowAlrm_Snd3.Minimum = MxValCntReal

                    TrckBr_HighAlrm_Snd3.Minimum = MxValCnt + 3
                    TrckBr_HighWarn_Snd3.Minimum = MxValCnt + 2
                    TrckBr_LowWarn_Snd3.Minimum = MxValCnt + 1
                    TrckBr_LowAlrm_Snd3.Minimum = MxValCnt

            End Select
        Catch ex As Exception
            If (False) Then MsgBox("SetMaxValSndCntrl() : ---> " & ex.Message,
                                   MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Chooses two unit strings from the sender type text and shows them on the two unit labels of
    ''' page SndIx+1.
    ''' </summary>
    Private Sub SetValLblUnitSndCntrl(ByVal SndIx As Integer, ByVal SndTyp As String)
        'Set HMI Units
        Try
            Dim FstUnit As String, SndUnit As String
            ' The tests run in order and the first one that matches wins, so text containing both
            ' the pressure and temperature words gets pressure units. InStr returns 0 when the
            ' word is absent. Text that matches none of them shows "---" on both labels.
            If (InStr(SndTyp, languageDict("Pressure")) <> 0) Then
                FstUnit = SetUnitLblStr(0)(0)
                SndUnit = SetUnitLblStr(0)(1)

            ElseIf (InStr(SndTyp, languageDict("Temperature")) <> 0) Then
                FstUnit = SetUnitLblStr(1)(0)
                SndUnit = SetUnitLblStr(1)(1)

            ElseIf (InStr(SndTyp, languageDict("Percentage")) <> 0 Or
                    InStr(SndTyp, languageDict("FuelLevel")) <> 0) Then
                FstUnit = SetUnitLblStr(2)(0)
                SndUnit = SetUnitLblStr(2)(1)

            Else
                FstUnit = "---"
                SndUnit = "---"
            End If
            Select Case SndIx
                Case 0
                    Lbl_AlrmUnit1_Snd1.Text = FstUnit
                    Lbl_AlrmUnit2_Snd1.Text = SndUnit
                Case 1
                    Lbl_AlrmUnit1_Snd2.Text = FstUnit
                    Lbl_AlrmUnit2_Snd2.Text = SndUnit
                Case 2
                    Lbl_AlrmUnit1_Snd3.Text = FstUnit
                    Lbl_AlrmUnit2_Snd3.Text = SndUnit
            End Select
        Catch ex As Exception
            If (False) Then MsgBox("MainFrm_D500/SetValLblUnitSndCntrl() : ---> " & vbCrLf & ex.Message,
                                   MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Writes ChckSumBuf(1) to ChckSumBuf(15) into MBWrRegBuf at index 1 of each 128-entry block,
    ''' using 1 + 128 × (k − 1). For example, ChckSumBuf(9) goes to 1025. Passing False sets those
    ''' same 15 slots to 0 and leaves every other register unchanged.
    ''' </summary>
    Private Sub SetWrRegBufChckSum(ByVal Sts As Boolean)
        Try
            If (Sts = True) Then
                MBWrRegBuf(1) = ChckSumBuf(1)
                MBWrRegBuf(129) = ChckSumBuf(2)
                MBWrRegBuf(257) = ChckSumBuf(3)
                MBWrRegBuf(385) = ChckSumBuf(4)
                MBWrRegBuf(513) = ChckSumBuf(5)
                MBWrRegBuf(641) = ChckSumBuf(6)
                MBWrRegBuf(769) = ChckSumBuf(7)
                MBWrRegBuf(897) = ChckSumBuf(8)
                MBWrRegBuf(1025) = ChckSumBuf(9)
                MBWrRegBuf(1153) = ChckSumBuf(10)
                MBWrRegBuf(1281) = ChckSumBuf(11)
                MBWrRegBuf(1409) = ChckSumBuf(12)
                MBWrRegBuf(1537) = ChckSumBuf(13)
                MBWrRegBuf(1665) = ChckSumBuf(14)
                MBWrRegBuf(1793) = ChckSumBuf(15)
            Else
                MBWrRegBuf(1) = 0
                MBWrRegBuf(129) = 0
                MBWrRegBuf(257) = 0
                MBWrRegBuf(385) = 0
                MBWrRegBuf(513) = 0
                MBWrRegBuf(641) = 0
                MBWrRegBuf(769) = 0
                MBWrRegBuf(897) = 0
                MBWrRegBuf(1025) = 0
                MBWrRegBuf(1153) = 0
                MBWrRegBuf(1281) = 0
                MBWrRegBuf(1409) = 0
                MBWrRegBuf(1537) = 0
                MBWrRegBuf(1665) = 0
                MBWrRegBuf(1793) = 0
            End If
        Catch ex As Exception
            If (False) Then MsgBox("SetWrRegBufChckSum() : ---> " & ex.Message,
                                   MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub


#End Region

End Class
End Namespace
