' Copies configuration values held in parameter structures into the form's configuration controls
' for six digital inputs, three digital outputs and two senders. Each input word is split by
' ParseInputData, and each sender type word by ParseSndData, into fields that become combo box
' indexes and check box states. Sender pages also copy a 32-entry flat table into
' ModBusRam.SndUsr_Define as 16 pairs, then into that sender's slice of SndTable, which
' CompareSender reads to choose the input type entry. Alarm and warning limits are clamped to each
' track bar's range and shown in the numeric control divided by ten. Sender page errors go to a
' message box instead of reaching the caller.
Imports System.IO.Ports
Imports System.Management

Namespace D9001D
Partial Public Class MainFrm_D200
    Inherits System.Windows.Forms.Form

#Region "Page Set Config Procedures"
    ''' <summary>
    ''' Input N reads DigINParam(N - 1), so the six blocks use array entries 0 to 5. Each block sets
    ''' seven combo boxes from one parsed word and the name text from CnfgInStr1Prm. There is no Try
    ''' block here, so an exception from any step reaches the caller and leaves later inputs
    ''' unfilled.
    ''' </summary>
    Private Sub SetPageStdInConfig()
        Dim D As UShort = CnfgIOPrm.DigINParam(0)
        Dim InpData As INDataPars = ParseInputData(D)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN01, InpData.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN01, InpData.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN01, InpData.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN01, InpData.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN01, InpData.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN01, InpData.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN01, InpData.InpDly)
        ' The stored name is converted by ChrToStr before it is shown in the masked text box.
        Mskd_TxtBx_Cnfg_DigIN01.Text = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN01Str)
        D = CnfgIOPrm.DigINParam(1)
        InpData = ParseInputData(D)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN02, InpData.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN02, InpData.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN02, InpData.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN02, InpData.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN02, InpData.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN02, InpData.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN02, InpData.InpDly)
        Mskd_TxtBx_Cnfg_DigIN02.Text = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN02Str)
        D = CnfgIOPrm.DigINParam(2)
        InpData = ParseInputData(D)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN03, InpData.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN03, InpData.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN03, InpData.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN03, InpData.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN03, InpData.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN03, InpData.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN03, InpData.InpDly)
        Mskd_TxtBx_Cnfg_DigIN03.Text = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN03Str)

        D = CnfgIOPrm.DigINParam(3)
        InpData = ParseInputData(D)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN04, InpData.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN04, InpData.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN04, InpData.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN04, InpData.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN04, InpData.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN04, InpData.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN04, InpData.InpDly)
        Mskd_TxtBx_Cnfg_DigIN04.Text = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN04Str)

        D = CnfgIOPrm.DigINParam(4)
        InpData = ParseInputData(D)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN05, InpData.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN05, InpData.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN05, InpData.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN05, InpData.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN05, InpData.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN05, InpData.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN05, InpData.InpDly)
        Mskd_TxtBx_Cnfg_DigIN05.Text = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN05Str)

        D = CnfgIOPrm.DigINParam(5)
        InpData = ParseInputData(D)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN06, InpData.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN06, InpData.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN06, InpData.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN06, InpData.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN06, InpData.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN06, InpData.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN06, InpData.InpDly)
        Mskd_TxtBx_Cnfg_DigIN06.Text = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN06Str)

    End Sub
    ''' <summary>
    ''' Output words are not parsed: each raw DigOUTParam value is used directly as the function
    ''' combo box index.
    ''' </summary>
    Private Sub SetPageStdOutConfig()
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT01, CnfgIOPrm.DigOUTParam(0))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT02, CnfgIOPrm.DigOUTParam(1))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT03, CnfgIOPrm.DigOUTParam(2))
    End Sub
    ''' <summary>
    ''' Sender 1 reads the Snd0 fields of CnfgSnd01Prm and writes slice 0 of SndTable. The sender
    ''' type combo must be set before CompareSender runs, because its SelectedIndex is passed in as
    ''' the sender type.
    ''' </summary>
    Private Sub SetPageSnd1Config()
        Try
            Dim D As UShort = CnfgSnd01Prm.Snd0TypParam
            Dim SndDt As SndTypDataPars = ParseSndData(D)
            SetCmbBxIndex(CmbBx_SndTyp_Snd1, SndDt.SndTyp)
            SetCmbBxIndex(CmbBx_AlrmTyp_Snd1, SndDt.AlarmLvl)
            SetCmbBxIndex(CmbBx_AlrmHndl_Snd1, SndDt.AlarmHnd)
            SetCmbBxIndex(CmbBx_OpnAlrm_Snd1, SndDt.AlarmOpn)

            For I As Integer = 0 To 15
                ModBusRam.SndUsr_Define(I, 0) = CnfgSnd01Prm.Snd0Table(2 * I)
                ModBusRam.SndUsr_Define(I, 1) = CnfgSnd01Prm.Snd0Table((2 * I) + 1)
            Next

            ' ModBusRam.SndUsr_Define is shared and is rewritten by the sender 2 page, so this
            ' copy keeps sender 1's rows in SndTable slice 0.
            For I As Integer = 0 To 15
                SndTable(0, I, 0) = ModBusRam.SndUsr_Define(I, 0)
                SndTable(0, I, 1) = ModBusRam.SndUsr_Define(I, 1)
            Next

            ' This runs before the limits are clamped, so the track bar Minimum and Maximum read
            ' below are whatever it leaves.
            SetMaxValSndCntrl(0)
            ' CompareSender gets the 16-row count, SndTable with sender index 0, the sender type
            ' just selected and the lookup dictionaries. The string it returns picks the input
            ' type item.
            Dim LookFor1 As String = CompareSender(listOfSenderValuesDict, 16, SndTable, 0, CmbBx_SndTyp_Snd1.SelectedIndex, allSenderTypeDict, allSenderDict)
            CmbBx_InpTyp_Snd1.SelectedItem = LookFor1


            MskdTxtBx_SndName_Snd1.Text = ChrToStr(CnfgSnd01Prm.Snd0NameStr)
            MskdTxtBx_LowAlrm_Snd1.Text = ChrToStr(CnfgSnd01Prm.Snd0LowAlrmStr)
            MskdTxtBx_HighAlrm_Snd1.Text = ChrToStr(CnfgSnd01Prm.Snd0HighAlrmStr)

            ' Only a flag equal to 1 checks the box; any other value unchecks it.
            If (SndDt.LoAlrm = 1US) Then
                ChckBx_LowAlrmEnb_Snd1.Checked = True
            Else
                ChckBx_LowAlrmEnb_Snd1.Checked = False
            End If

            If (SndDt.LoWarn = 1US) Then
                ChckBx_LowWarnEnb_Snd1.Checked = True
            Else
                ChckBx_LowWarnEnb_Snd1.Checked = False
            End If

            If (SndDt.HiAlrm = 1US) Then
                ChckBx_HighAlrmEnb_Snd1.Checked = True
            Else
                ChckBx_HighAlrmEnb_Snd1.Checked = False
            End If

            If (SndDt.HiWarn = 1US) Then
                ChckBx_HighWarnEnb_Snd1.Checked = True
            Else
                ChckBx_HighWarnEnb_Snd1.Checked = False
            End If

            ' A limit is loaded only when its check box is checked, so a disabled limit keeps
            ' whatever its track bar and numeric control already held.
            Dim SndLimDecmVal As Decimal = 0D
            Dim SndLimShtrtVal As Int16 = 0S
            If ChckBx_LowAlrmEnb_Snd1.Checked Then
                SndLimShtrtVal = CnfgSnd01Prm.Snd0LowAlrmLim
                ' The clamp keeps the value inside the track bar range, because setting
                ' TrackBar.Value outside Minimum..Maximum throws. For example, a stored 1250 with
                ' Maximum 1000 becomes 1000.
                If (SndLimShtrtVal > TrckBr_LowAlrm_Snd1.Maximum) Then SndLimShtrtVal = CShort(TrckBr_LowAlrm_Snd1.Maximum)
                If (SndLimShtrtVal < TrckBr_LowAlrm_Snd1.Minimum) Then SndLimShtrtVal = CShort(TrckBr_LowAlrm_Snd1.Minimum)
                TrckBr_LowAlrm_Snd1.Value = CInt(SndLimShtrtVal)
                ' The stored limit is in tenths. The integer becomes a Decimal so the division is
                ' exact: 1000 shows as 100.0 and -35 as -3.5.
                SndLimDecmVal = CInt(SndLimShtrtVal)
                NumUpDwn_LowAlrm_Snd1.Value = SndLimDecmVal / 10D
            End If

            ' Same clamp and scale as the low alarm, for the low warning limit.
            If ChckBx_LowWarnEnb_Snd1.Checked Then
                SndLimShtrtVal = CnfgSnd01Prm.Snd0LowWarnLim
                If (SndLimShtrtVal > TrckBr_LowWarn_Snd1.Maximum) Then SndLimShtrtVal = CShort(TrckBr_LowWarn_Snd1.Maximum)
                If (SndLimShtrtVal < TrckBr_LowWarn_Snd1.Minimum) Then SndLimShtrtVal = CShort(TrckBr_LowWarn_Snd1.Minimum)
                TrckBr_LowWarn_Snd1.Value = CInt(SndLimShtrtVal)
                SndLimDecmVal = CInt(SndLimShtrtVal)
                NumUpDwn_LowWarn_Snd1.Value = SndLimDecmVal / 10D
            End If

            ' Same clamp and scale, for the high alarm limit.
            If ChckBx_HighAlrmEnb_Snd1.Checked Then
                SndLimShtrtVal = CnfgSnd01Prm.Snd0HighAlrmLim
                If (SndLimShtrtVal > TrckBr_HighAlrm_Snd1.Maximum) Then SndLimShtrtVal = CShort(TrckBr_HighAlrm_Snd1.Maximum)
                If (SndLimShtrtVal < TrckBr_HighAlrm_Snd1.Minimum) Then SndLimShtrtVal = CShort(TrckBr_HighAlrm_Snd1.Minimum)
                TrckBr_HighAlrm_Snd1.Value = CInt(SndLimShtrtVal)
                SndLimDecmVal = CInt(SndLimShtrtVal)
                NumUpDwn_HighAlrm_Snd1.Value = SndLimDecmVal / 10D
            End If

            ' Same clamp and scale, for the high warning limit.
            If ChckBx_HighWarnEnb_Snd1.Checked Then
                SndLimShtrtVal = CnfgSnd01Prm.Snd0HighWarnLim
                If (SndLimShtrtVal > TrckBr_HighWarn_Snd1.Maximum) Then SndLimShtrtVal = CShort(TrckBr_HighWarn_Snd1.Maximum)
                If (SndLimShtrtVal < TrckBr_HighWarn_Snd1.Minimum) Then SndLimShtrtVal = CShort(TrckBr_HighWarn_Snd1.Minimum)
                TrckBr_HighWarn_Snd1.Value = CInt(SndLimShtrtVal)
                SndLimDecmVal = CInt(SndLimShtrtVal)
                NumUpDwn_HighWarn_Snd1.Value = SndLimDecmVal / 10D
            End If
        Catch Ex As Exception
            ' An exception stops the remaining steps. The message names this method, and the
            ' controls keep whatever was already set.
            MsgBox("SetPageSnd1Config() : ---> " & Ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
    ''' <summary>
    ''' Sender 2 repeats the sender 1 steps with the Snd1 fields and SndTable slice 1. After it
    ''' runs, ModBusRam.SndUsr_Define holds sender 2's rows.
    ''' </summary>
    Private Sub SetPageSnd2Config()
        Try
            Dim D As UShort = CnfgSnd01Prm.Snd1TypParam
            Dim SndDt As SndTypDataPars = ParseSndData(D)
            SetCmbBxIndex(CmbBx_SndTyp_Snd2, SndDt.SndTyp)
            SetCmbBxIndex(CmbBx_AlrmTyp_Snd2, SndDt.AlarmLvl)
            SetCmbBxIndex(CmbBx_AlrmHndl_Snd2, SndDt.AlarmHnd)
            SetCmbBxIndex(CmbBx_OpnAlrm_Snd2, SndDt.AlarmOpn)

            For I As Integer = 0 To 15
                ModBusRam.SndUsr_Define(I, 0) = CnfgSnd01Prm.Snd1Table(2 * I)
                ModBusRam.SndUsr_Define(I, 1) = CnfgSnd01Prm.Snd1Table((2 * I) + 1)
            Next

            ' The rows are kept in slice 1 so that CompareSender can tell them apart from sender
            ' 1's rows in slice 0.
            For I As Integer = 0 To 15
                SndTable(1, I, 0) = ModBusRam.SndUsr_Define(I, 0)
                SndTable(1, I, 1) = ModBusRam.SndUsr_Define(I, 1)
            Next

            SetMaxValSndCntrl(1)
            ' The sender index 1 and CmbBx_SndTyp_Snd2's index, set above, decide which SndTable
            ' slice and sender type are compared.
            Dim LookFor2 As String = CompareSender(listOfSenderValuesDict, 16, SndTable, 1, CmbBx_SndTyp_Snd2.SelectedIndex, allSenderTypeDict, allSenderDict)
            CmbBx_InpTyp_Snd2.SelectedItem = LookFor2

            MskdTxtBx_SndName_Snd2.Text = ChrToStr(CnfgSnd01Prm.Snd1NameStr)
            MskdTxtBx_LowAlrm_Snd2.Text = ChrToStr(CnfgSnd01Prm.Snd1LowAlrmStr)
            MskdTxtBx_HighAlrm_Snd2.Text = ChrToStr(CnfgSnd01Prm.Snd1HighAlrmStr)

            ' As for sender 1, only a value of 1 enables each limit check box.
            If (SndDt.LoAlrm = 1US) Then
                ChckBx_LowAlrmEnb_Snd2.Checked = True
            Else
                ChckBx_LowAlrmEnb_Snd2.Checked = False
            End If

            If (SndDt.LoWarn = 1US) Then
                ChckBx_LowWarnEnb_Snd2.Checked = True
            Else
                ChckBx_LowWarnEnb_Snd2.Checked = False
            End If

            If (SndDt.HiAlrm = 1US) Then
                ChckBx_HighAlrmEnb_Snd2.Checked = True
            Else
                ChckBx_HighAlrmEnb_Snd2.Checked = False
            End If

            If (SndDt.HiWarn = 1US) Then
                ChckBx_HighWarnEnb_Snd2.Checked = True
            Else
                ChckBx_HighWarnEnb_Snd2.Checked = False
            End If

            Dim SndLimDecmVal As Decimal = 0D
            Dim SndLimShtrtVal As Int16 = 0US
            ' The clamp to the track bar range comes first, then the value is divided by ten for
            ' the numeric control. A stored value below Minimum is raised to Minimum.
            If ChckBx_LowAlrmEnb_Snd2.Checked Then
                SndLimShtrtVal = CnfgSnd01Prm.Snd1LowAlrmLim
                If (SndLimShtrtVal > TrckBr_LowAlrm_Snd2.Maximum) Then SndLimShtrtVal = CShort(TrckBr_LowAlrm_Snd2.Maximum)
                If (SndLimShtrtVal < TrckBr_LowAlrm_Snd2.Minimum) Then SndLimShtrtVal = CShort(TrckBr_LowAlrm_Snd2.Minimum)
                TrckBr_LowAlrm_Snd2.Value = CInt(SndLimShtrtVal)
                SndLimDecmVal = CInt(SndLimShtrtVal)
                NumUpDwn_LowAlrm_Snd2.Value = SndLimDecmVal / 10D
            End If

            ' Low warning limit, same clamp and tenths scaling.
            If ChckBx_LowWarnEnb_Snd2.Checked Then
                SndLimShtrtVal = CnfgSnd01Prm.Snd1LowWarnLim
                If (SndLimShtrtVal > TrckBr_LowWarn_Snd2.Maximum) Then SndLimShtrtVal = CShort(TrckBr_LowWarn_Snd2.Maximum)
                If (SndLimShtrtVal < TrckBr_LowWarn_Snd2.Minimum) Then SndLimShtrtVal = CShort(TrckBr_LowWarn_Snd2.Minimum)
                TrckBr_LowWarn_Snd2.Value = CInt(SndLimShtrtVal)
                SndLimDecmVal = CInt(SndLimShtrtVal)
                NumUpDwn_LowWarn_Snd2.Value = SndLimDecmVal / 10D
            End If

            ' High alarm limit, same clamp and tenths scaling.
            If ChckBx_HighAlrmEnb_Snd2.Checked Then
                SndLimShtrtVal = CnfgSnd01Prm.Snd1HighAlrmLim
                If (SndLimShtrtVal > TrckBr_HighAlrm_Snd2.Maximum) Then SndLimShtrtVal = CShort(TrckBr_HighAlrm_Snd2.Maximum)
                If (SndLimShtrtVal < TrckBr_HighAlrm_Snd2.Minimum) Then SndLimShtrtVal = CShort(TrckBr_HighAlrm_Snd2.Minimum)
                TrckBr_HighAlrm_Snd2.Value = CInt(SndLimShtrtVal)
                SndLimDecmVal = CInt(SndLimShtrtVal)
                NumUpDwn_HighAlrm_Snd2.Value = SndLimDecmVal / 10D
            End If

            ' High warning limit, same clamp and tenths scaling.
            If ChckBx_HighWarnEnb_Snd2.Checked Then
                SndLimShtrtVal = CnfgSnd01Prm.Snd1HighWarnLim
                If (SndLimShtrtVal > TrckBr_HighWarn_Snd2.Maximum) Then SndLimShtrtVal = CShort(TrckBr_HighWarn_Snd2.Maximum)
                If (SndLimShtrtVal < TrckBr_HighWarn_Snd2.Minimum) Then SndLimShtrtVal = CShort(TrckBr_HighWarn_Snd2.Minimum)
                TrckBr_HighWarn_Snd2.Value = CInt(SndLimShtrtVal)
                SndLimDecmVal = CInt(SndLimShtrtVal)
                NumUpDwn_HighWarn_Snd2.Value = SndLimDecmVal / 10D
            End If
        Catch Ex As Exception
            ' Errors are reported with this method's name; the rest of the sender 2 page is left
            ' as it was.
            MsgBox("SetPageSnd2Config() : ---> " & Ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

#End Region

End Class
End Namespace
