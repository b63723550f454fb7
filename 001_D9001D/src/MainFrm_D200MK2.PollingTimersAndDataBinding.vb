' Runs the form's periodic polling cycle and fills its configuration combo boxes with item lists
' and default selections. PollingTimer_Tick calls GetScadaData when bool_ScadaDataCancel is True
' and sets the timer to 1200 ms for statuses 0, 3 or 255. It stops polling through SetStopParam
' once PollCancel is set, for example by ScadaStop, and hands off to HandleRequest when
' RequestPending is set. Delay100ms waits by pumping messages while DelayTimer counts DelayCount
' down. The binding methods mostly wrap their work in one Try with an empty Catch, so the first
' exception silently skips every later step in that method.
Imports D9001D.ModBusRam
Imports D9001D.MBVariable

Namespace D9001D
Partial Public Class MainFrm_D200MK2
    Inherits Form

    ''' <summary>
    ''' Only raises flags; the timer keeps running until its next tick sees PollCancel and calls
    ''' SetStopParam. ScanModeActive is cleared at once.
    ''' </summary>
    Public Sub ScadaStop()
        PollCancel = True
        ScanModeActive = False
    End Sub
    ''' <summary>
    ''' Reached from PollingTimer_Tick when PollCancel is set. It leaves PollCancel itself
    ''' unchanged.
    ''' </summary>
    Private Sub SetStopParam()
        PollingTimer.Enabled = False
        PollStatus = False
        ScanModeActive = False
    End Sub
    ''' <summary>
    ''' Waits for ms100cnt ticks of DelayTimer at MBPollTimeMin ms each, so the real delay is
    ''' ms100cnt × MBPollTimeMin ms; with a 100 ms interval, ms100cnt = 5 gives about 500 ms. A
    ''' count of zero or less returns at once. Application.DoEvents is what lets the WinForms timer
    ''' tick on this UI thread and end the loop. It also lets other event handlers, including
    ''' PollingTimer_Tick, run during the wait.
    ''' </summary>
    Private Sub Delay100ms(ms100cnt As Integer)
        DelayTimer.Interval = MBPollTimeMin
        DelayCount = ms100cnt
        DelayTimer.Enabled = True
        ' Ends when DelayTimer_Tick has brought DelayCount down to 0.
        While DelayCount > 0
            Application.DoEvents()
        End While
        DelayTimer.Enabled = False
    End Sub
    ''' <summary>
    ''' Decrements the shared DelayCount read by Delay100ms. It turns itself off only once the count
    ''' goes below zero; at exactly 0, Delay100ms disables the timer after its loop.
    ''' </summary>
    Private Sub DelayTimer_Tick(sender As Object, e As EventArgs) Handles DelayTimer.Tick
        DelayCount -= 1
        If DelayCount < 0 Then DelayTimer.Enabled = False
    End Sub
    ''' <summary>
    ''' DatStatus starts at 0, so when bool_ScadaDataCancel is False the status test still passes
    ''' and the interval is reset to 1200 ms. Any status other than 0, 3 or 255 leaves the interval
    ''' and enabled state as they were.
    ''' </summary>
    Private Sub PollingTimer_Tick(sender As Object, e As EventArgs) Handles PollingTimer.Tick
        Dim DatStatus As Byte
        If (bool_ScadaDataCancel) Then DatStatus = GetScadaData()
        ' This re-arm runs before the PollCancel check, so a pending cancel still wins and the
        ' timer ends up disabled.
        If (DatStatus = 0 Or DatStatus = 3 Or DatStatus = 255) Then
            PollingTimer.Interval = 1200
            PollingTimer.Enabled = True
        End If
        If (PollCancel) Then
            PollingTimer.Enabled = False
            SetStopParam()
        End If
        ' Checked even after a cancel. The timer is stopped here and this method does not restart
        ' it.
        If RequestPending Then
            PollingTimer.Stop()
            HandleRequest()
        End If
    End Sub

    ''' <summary>
    ''' Shared by the six DigIN function combos. Each sender is mapped to its masked text box, which
    ''' is enabled only while the combo's index is 0. Every handled combo matches one case, so
    ''' MskdTxtBxTmp is set before use.
    ''' </summary>
    Private Sub CmbBx_Cnfg_DigIN_SelectedIndexChanged(sender As Object, _
    e As EventArgs) Handles CmbBx_Cnfg_Fnc_DigIN01.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN02.SelectedIndexChanged, _
    CmbBx_Cnfg_Fnc_DigIN03.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN04.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN05.SelectedIndexChanged, _
    CmbBx_Cnfg_Fnc_DigIN06.SelectedIndexChanged

        Dim CmbBoxTmp As ComboBox
        Dim MskdTxtBxTmp As MaskedTextBox = Nothing
        CmbBoxTmp = CType(sender, ComboBox)

        ' Matches on the control name, so a renamed combo must keep its case in step.
        Select Case CmbBoxTmp.Name
            Case CmbBx_Cnfg_Fnc_DigIN01.Name
                MskdTxtBxTmp = Mskd_TxtBx_Cnfg_DigIN01
            Case CmbBx_Cnfg_Fnc_DigIN02.Name
                MskdTxtBxTmp = Mskd_TxtBx_Cnfg_DigIN02
            Case CmbBx_Cnfg_Fnc_DigIN03.Name
                MskdTxtBxTmp = Mskd_TxtBx_Cnfg_DigIN03
            Case CmbBx_Cnfg_Fnc_DigIN04.Name
                MskdTxtBxTmp = Mskd_TxtBx_Cnfg_DigIN04
            Case CmbBx_Cnfg_Fnc_DigIN05.Name
                MskdTxtBxTmp = Mskd_TxtBx_Cnfg_DigIN05
            Case CmbBx_Cnfg_Fnc_DigIN06.Name
                MskdTxtBxTmp = Mskd_TxtBx_Cnfg_DigIN06
        End Select
        ' Index 0 enables the text box; any other index, including -1 for no selection, disables
        ' it.
        If CmbBoxTmp.SelectedIndex = 0 Then
            MskdTxtBxTmp.Enabled = True
        Else : MskdTxtBxTmp.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Resets the configuration page: index 0 on every combo and all seven exercise slots disabled.
    ''' It then fills the J1939 lists and refreshes the display. Setting SelectedIndex = 0 on an
    ''' empty combo throws ArgumentOutOfRangeException. The single empty Catch would then skip all
    ''' remaining steps, RfrshDisplydVal included.
    ''' </summary>
    Private Sub DataBndConfig()
        Try
            CmbBx_Cnfg_GDefDsply.SelectedIndex = 0
            CmbBx_Cnfg_Lng.SelectedIndex = 0
            ' Fills the unit-functionality list for the current DeviceType before the remaining
            ' defaults are applied.
            SetRelatedDataBind()
            ChckBx_Cnfg_MdExrOnLd.Enabled = False
            CmbBx_Cnfg_MdExrPrd.SelectedIndex = 0
            CmbBx_Cnfg_MdExrPrd.Enabled = False
            CmbBx_Cnfg_MdExrWk1.SelectedIndex = 0
            CmbBx_Cnfg_MdExrWk1.Enabled = False
            ' ---------------- Mode Exercise 1 ---------------
            CmbBx_Cnfg_MdExrDay1.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay1.Enabled = False
            DtTmPckr_ExrStrTm1.Enabled = False
            DtTmPckr_ExrDrtTm1.Enabled = False
            ' ---------------- Mode Exercise 2 ---------------
            CmbBx_Cnfg_MdExrWk2.SelectedIndex = 0
            CmbBx_Cnfg_MdExrWk2.Enabled = False
            CmbBx_Cnfg_MdExrDay2.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay2.Enabled = False
            DtTmPckr_ExrStrTm2.Enabled = False
            DtTmPckr_ExrDrtTm2.Enabled = False
            ' ---------------- Mode Exercise 3 ---------------
            CmbBx_Cnfg_MdExrWk3.SelectedIndex = 0
            CmbBx_Cnfg_MdExrWk3.Enabled = False
            CmbBx_Cnfg_MdExrDay3.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay3.Enabled = False
            DtTmPckr_ExrStrTm3.Enabled = False
            DtTmPckr_ExrDrtTm3.Enabled = False
            ' ---------------- Mode Exercise 4 ---------------
            CmbBx_Cnfg_MdExrWk4.SelectedIndex = 0
            CmbBx_Cnfg_MdExrWk4.Enabled = False

            CmbBx_Cnfg_MdExrDay4.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay4.Enabled = False
            DtTmPckr_ExrStrTm4.Enabled = False
            DtTmPckr_ExrDrtTm4.Enabled = False
            ' ---------------- Mode Exercise 5 ---------------
            CmbBx_Cnfg_MdExrWk5.SelectedIndex = 0
            CmbBx_Cnfg_MdExrWk5.Enabled = False
            DtTmPckr_ExrStrTm5.Enabled = False
            DtTmPckr_ExrDrtTm5.Enabled = False
            CmbBx_Cnfg_MdExrDay5.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay5.Enabled = False
            ' ---------------- Mode Exercise 6 ---------------
            CmbBx_Cnfg_MdExrWk6.SelectedIndex = 0
            CmbBx_Cnfg_MdExrWk6.Enabled = False
            CmbBx_Cnfg_MdExrDay6.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay6.Enabled = False

            DtTmPckr_ExrStrTm6.Enabled = False
            DtTmPckr_ExrDrtTm6.Enabled = False
            ' ---------------- Mode Exercise 7 ---------------
            CmbBx_Cnfg_MdExrWk7.SelectedIndex = 0
            CmbBx_Cnfg_MdExrWk7.Enabled = False
            CmbBx_Cnfg_MdExrDay7.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay7.Enabled = False

            DtTmPckr_ExrStrTm7.Enabled = False
            DtTmPckr_ExrDrtTm7.Enabled = False
            ' ------------------------------------------------
            CmbBx_Cnfg_Mains_ConTyp.SelectedIndex = 0
            ' The image is set directly to match the index 0 default, because assigning the index
            ' does not set it here. Mains and generator both start with the same resource.
            PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_2P3WL1L2
            CmbBx_Cnfg_Gens_ConTyp.SelectedIndex = 0
            PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.CnTyp_2P3WL1L2

            CmbBx_Cnfg_GnUnBlAct.SelectedIndex = 0
            CmbBx_Cnfg_GnOvrCurAct.SelectedIndex = 0
            CmbBx_Cnfg_GnUnBlCurAct.SelectedIndex = 0

            CmbBx_Cnfg_MdmSlct.SelectedIndex = 0
            CmbBx_Cnfg_MdmBaud.SelectedIndex = 0

            CmbBx_Cnfg_Rs485_Baud.SelectedIndex = 0

            CmbBx_PolNum_Rpm.SelectedIndex = 0
            CmbBx_LosSgnl_AlrmLvl.SelectedIndex = 0
            CmbBx_Cnfg_Srvc1_AlrmL.SelectedIndex = 0
            CmbBx_Cnfg_Srvc2_AlrmL.SelectedIndex = 0
            CmbBx_Cnfg_Srvc3_AlrmL.SelectedIndex = 0

            ' Fill J1939 Combo
            CmbBx_EngBrnd_J1939.Items.Clear()
            CmbBx_EngBrnd_J1939.Items.AddRange(J1939EngineBrandStr)
            CmbBx_EcuTyp_J1939.Items.Clear()
            CmbBx_EcuTyp_J1939.Items.AddRange(J1939EngineTypeStr)
            ' Both J1939 arrays must be non-empty for index 0 to be valid.
            CmbBx_EngBrnd_J1939.SelectedIndex = 0
            CmbBx_EcuTyp_J1939.SelectedIndex = 0

            CmbBx_Cnfg_HAir_J1939_AlrmL.SelectedIndex = 0
            CmbBx_Cnfg_LCol_J1939_AlrmL.SelectedIndex = 0

            ' Reached only if every earlier step succeeded.
            RfrshDisplydVal()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Visits every tab page of TbCntrl_DigINCnfg and sets AsciiOnly = False on each MaskedTextBox
    ''' found. A page with no controls throws at Controls(0), and the empty Catch then ends the walk
    ''' for the remaining pages.
    ''' </summary>
    Private Sub DigInStrASCII()
        Dim SqnsCntrl As TabControl
        Dim TbPgCntrl As TabPage
        Dim TbPgCntrlChld As Control
        Dim BndMskdBox As MaskedTextBox
        Dim SqnsCntrlCnt As Byte
        Try
            SqnsCntrl = New TabControl
            SqnsCntrl = TbCntrl_DigINCnfg
            SqnsCntrlCnt = 0
            '' DigIN Fnc ASCII
            For Each TbPgCntrl In SqnsCntrl.TabPages
                ' Only the children of the page's first control are searched. Masked boxes placed
                ' directly on the page, or nested deeper, are not reached.
                For Each TbPgCntrlChld In TbPgCntrl.Controls(0).Controls
                    If (TypeOf TbPgCntrlChld Is MaskedTextBox) Then
                        BndMskdBox = CType(TbPgCntrlChld, MaskedTextBox)
                        BndMskdBox.AsciiOnly = False
                    End If
                Next
            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The array has slots 0 to 5, but only slot 0 is filled, so only TbPg_DigINStd1Cnfg is
    ''' processed. Empty slots are skipped by the Nothing check. Items are appended without Clear,
    ''' so each extra call adds the lists again.
    ''' </summary>
    Private Sub DataBndDigIN()
        Dim SqnsCntrl() As TabPage ' TabControl
        Dim TbPgCntrlChld As Control
        Dim BndComboBox As ComboBox
        Dim SqnsCntrlCnt As Integer
        Try

            ReDim SqnsCntrl(5)
            SqnsCntrl(0) = TbPg_DigINStd1Cnfg

            ' Fill DigIN Cmbox
            For SqnsCntrlCnt = 0 To 4
                If SqnsCntrl(SqnsCntrlCnt) Is Nothing Then Continue For
                ' Like DigInStrASCII, this looks only inside the page's first container control.
                For Each TbPgCntrlChld In SqnsCntrl(SqnsCntrlCnt).Controls(0).Controls
                    If TypeOf TbPgCntrlChld Is ComboBox Then
                        ' InStr with Binary compares case-sensitively and returns a 1-based
                        ' position, or 0 when absent. For "CmbBx_Cnfg_Fnc_DigIN03" it returns 1,
                        ' which converts to True.
                        If InStr(TbPgCntrlChld.Name, "CmbBx_Cnfg_Fnc_DigIN", CompareMethod.Binary) Then
                            BndComboBox = CType(TbPgCntrlChld, ComboBox)
                            BndComboBox.Items.AddRange(DigINDefStr)
                            ' Function combos default to index 1, not 0. For DigIN01 to DigIN06
                            ' this fires CmbBx_Cnfg_DigIN_SelectedIndexChanged, which disables the
                            ' paired masked text box.
                            BndComboBox.SelectedIndex = 1
                        ElseIf InStr(TbPgCntrlChld.Name, "CmbBx_Cnfg_Ltch_DigIN", CompareMethod.Binary) Then
                            BndComboBox = CType(TbPgCntrlChld, ComboBox)
                            BndComboBox.Items.AddRange(InCnfgStr(JTint.InputCnfgIx.latch))
                            BndComboBox.SelectedIndex = 0
                        ElseIf InStr(TbPgCntrlChld.Name, "CmbBx_Cnfg_Alrm_DigIN", CompareMethod.Binary) Then
                            BndComboBox = CType(TbPgCntrlChld, ComboBox)
                            BndComboBox.Items.AddRange(InCnfgStr(JTint.InputCnfgIx.alrm))
                            BndComboBox.SelectedIndex = 0
                        ElseIf InStr(TbPgCntrlChld.Name, "CmbBx_Cnfg_Smpl_DigIN", CompareMethod.Binary) Then
                            BndComboBox = CType(TbPgCntrlChld, ComboBox)
                            BndComboBox.Items.AddRange(InCnfgStr(JTint.InputCnfgIx.NO))
                            BndComboBox.SelectedIndex = 0
                        ElseIf InStr(TbPgCntrlChld.Name, "CmbBx_Cnfg_Cntc_DigIN", CompareMethod.Binary) Then
                            BndComboBox = CType(TbPgCntrlChld, ComboBox)
                            BndComboBox.Items.AddRange(InCnfgStr(JTint.InputCnfgIx.NC))
                            BndComboBox.SelectedIndex = 0
                        ElseIf InStr(TbPgCntrlChld.Name, "CmbBx_Cnfg_Swtc_DigIN", CompareMethod.Binary) Then
                            BndComboBox = CType(TbPgCntrlChld, ComboBox)
                            BndComboBox.Items.AddRange(InCnfgStr(JTint.InputCnfgIx.tgl))
                            BndComboBox.SelectedIndex = 0
                        ElseIf InStr(TbPgCntrlChld.Name, "CmbBx_Cnfg_IDly_DigIN", CompareMethod.Binary) Then
                            BndComboBox = CType(TbPgCntrlChld, ComboBox)
                            BndComboBox.Items.AddRange(InCnfgStr(JTint.InputCnfgIx.dly))
                            BndComboBox.SelectedIndex = 0
                        End If
                    End If
                Next
            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Every function combo gets the four output lists concatenated in a fixed order.
    ''' AlarmsStringForOutPuts is built in that same order, so a combo index maps to the same index
    ''' there. If DigOUTDefStr has n entries, index n is the first DigOUTShtDwnDefStr entry. Only
    ''' slot 0 of the array is set.
    ''' </summary>
    Private Sub DataBndDigOUT()
        Dim SqnsCntrl() As TabPage ' TabControl
        Dim TbPgCntrlChld As Control
        Dim BndComboBox As ComboBox
        Dim SqnsCntrlCnt As Integer
        Try

            ReDim SqnsCntrl(3)
            SqnsCntrl(0) = TbPg_DigOUTStdCnfg

            '  Fill DigOUT Cmbox
            AlarmsStringForOutPuts.AddRange(DigOUTDefStr)
            AlarmsStringForOutPuts.AddRange(DigOUTShtDwnDefStr)
            AlarmsStringForOutPuts.AddRange(DigOUTLdDmpDefStr)
            AlarmsStringForOutPuts.AddRange(DigOUTWarnDefStr)

            For SqnsCntrlCnt = 0 To 3
                If SqnsCntrl(SqnsCntrlCnt) Is Nothing Then Continue For
                For Each TbPgCntrlChld In SqnsCntrl(SqnsCntrlCnt).Controls(0).Controls
                    If TypeOf TbPgCntrlChld Is ComboBox Then
                        If InStr(TbPgCntrlChld.Name, "CmbBx_Cnfg_Fnc_DigOUT", CompareMethod.Binary) Then
                            BndComboBox = CType(TbPgCntrlChld, ComboBox)
                            BndComboBox.Items.AddRange(DigOUTDefStr)
                            BndComboBox.Items.AddRange(DigOUTShtDwnDefStr)
                            BndComboBox.Items.AddRange(DigOUTLdDmpDefStr)
                            BndComboBox.Items.AddRange(DigOUTWarnDefStr)
                            BndComboBox.SelectedIndex = 0
                        End If
                    End If
                Next
            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Gives sender slots 1 to 3 the same four lists, each starting at index 0. Neither the sender
    ''' combos nor the alarm combos are cleared first.
    ''' </summary>
    Private Sub DataBndAnIN()
        Try
            CmbBx_SndTyp_Snd1.Items.AddRange(SenderNameStr)
            CmbBx_SndTyp_Snd1.SelectedIndex = 0
            CmbBx_AlrmTyp_Snd1.Items.AddRange(SndCnfgStr(JTint.SndCnfgIx.AlrmType))
            CmbBx_AlrmTyp_Snd1.SelectedIndex = 0
            CmbBx_AlrmHndl_Snd1.Items.AddRange(SndCnfgStr(JTint.SndCnfgIx.AlrmHndl))
            CmbBx_AlrmHndl_Snd1.SelectedIndex = 0
            CmbBx_OpnAlrm_Snd1.Items.AddRange(SndCnfgStr(JTint.SndCnfgIx.OpnAlrm))
            CmbBx_OpnAlrm_Snd1.SelectedIndex = 0

            CmbBx_SndTyp_Snd2.Items.AddRange(SenderNameStr)
            CmbBx_SndTyp_Snd2.SelectedIndex = 0
            CmbBx_AlrmTyp_Snd2.Items.AddRange(SndCnfgStr(JTint.SndCnfgIx.AlrmType))
            CmbBx_AlrmTyp_Snd2.SelectedIndex = 0
            CmbBx_AlrmHndl_Snd2.Items.AddRange(SndCnfgStr(JTint.SndCnfgIx.AlrmHndl))
            CmbBx_AlrmHndl_Snd2.SelectedIndex = 0
            CmbBx_OpnAlrm_Snd2.Items.AddRange(SndCnfgStr(JTint.SndCnfgIx.OpnAlrm))
            CmbBx_OpnAlrm_Snd2.SelectedIndex = 0

            CmbBx_SndTyp_Snd3.Items.AddRange(SenderNameStr)
            CmbBx_SndTyp_Snd3.SelectedIndex = 0
            CmbBx_AlrmTyp_Snd3.Items.AddRange(SndCnfgStr(JTint.SndCnfgIx.AlrmType))
            CmbBx_AlrmTyp_Snd3.SelectedIndex = 0
            CmbBx_AlrmHndl_Snd3.Items.AddRange(SndCnfgStr(JTint.SndCnfgIx.AlrmHndl))
            CmbBx_AlrmHndl_Snd3.SelectedIndex = 0
            CmbBx_OpnAlrm_Snd3.Items.AddRange(SndCnfgStr(JTint.SndCnfgIx.OpnAlrm))
            CmbBx_OpnAlrm_Snd3.SelectedIndex = 0

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' HarmChnIx must be -1 or a valid index into HarmLableStr. Otherwise the exception is
    ''' swallowed and the combo keeps whatever was selected before.
    ''' </summary>
    Private Sub DataBndMisc()
        Try
            CmbBx_HarmChnIx.Items.AddRange(HarmLableStr)

            CmbBx_HarmChnIx.SelectedIndex = HarmChnIx
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Refills the twelve user-page combos from UsrPgPrmStr and restores each one's selection from
    ''' UsrPgPrmIxBuf. Combo k reads buffer entry k-1, so Prm12 uses UsrPgPrmIxBuf(11). Clearing
    ''' first makes repeat calls safe from duplicates. An out-of-range buffer entry skips every
    ''' later combo as well as the label loop.
    ''' </summary>
    Private Sub DataBindUsrPg()
        Dim ArrayCount As Integer
        Try

            CmbBx_Scd_UsrPg_Prm1.Items.Clear()
            CmbBx_Scd_UsrPg_Prm1.Items.AddRange(UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm1.SelectedIndex = UsrPgPrmIxBuf(0)
            CmbBx_Scd_UsrPg_Prm2.Items.Clear()
            CmbBx_Scd_UsrPg_Prm2.Items.AddRange(UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm2.SelectedIndex = UsrPgPrmIxBuf(1)
            CmbBx_Scd_UsrPg_Prm3.Items.Clear()
            CmbBx_Scd_UsrPg_Prm3.Items.AddRange(UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm3.SelectedIndex = UsrPgPrmIxBuf(2)
            CmbBx_Scd_UsrPg_Prm4.Items.Clear()
            CmbBx_Scd_UsrPg_Prm4.Items.AddRange(UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm4.SelectedIndex = UsrPgPrmIxBuf(3)
            CmbBx_Scd_UsrPg_Prm5.Items.Clear()
            CmbBx_Scd_UsrPg_Prm5.Items.AddRange(UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm5.SelectedIndex = UsrPgPrmIxBuf(4)
            CmbBx_Scd_UsrPg_Prm6.Items.Clear()
            CmbBx_Scd_UsrPg_Prm6.Items.AddRange(UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm6.SelectedIndex = UsrPgPrmIxBuf(5)
            CmbBx_Scd_UsrPg_Prm7.Items.Clear()
            CmbBx_Scd_UsrPg_Prm7.Items.AddRange(UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm7.SelectedIndex = UsrPgPrmIxBuf(6)
            CmbBx_Scd_UsrPg_Prm8.Items.Clear()
            CmbBx_Scd_UsrPg_Prm8.Items.AddRange(UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm8.SelectedIndex = UsrPgPrmIxBuf(7)
            CmbBx_Scd_UsrPg_Prm9.Items.Clear()
            CmbBx_Scd_UsrPg_Prm9.Items.AddRange(UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm9.SelectedIndex = UsrPgPrmIxBuf(8)
            CmbBx_Scd_UsrPg_Prm10.Items.Clear()
            CmbBx_Scd_UsrPg_Prm10.Items.AddRange(UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm10.SelectedIndex = UsrPgPrmIxBuf(9)

            CmbBx_Scd_UsrPg_Prm11.Items.Clear()
            CmbBx_Scd_UsrPg_Prm11.Items.AddRange(UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm11.SelectedIndex = UsrPgPrmIxBuf(10)
            CmbBx_Scd_UsrPg_Prm12.Items.Clear()
            CmbBx_Scd_UsrPg_Prm12.Items.AddRange(UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm12.SelectedIndex = UsrPgPrmIxBuf(11)

            ' Runs after all twelve combos are set and passes the same buffer indices to
            ' SetUsrPgSdwLblIx for positions 0 to 11.
            For ArrayCount = 0 To 11
                SetUsrPgSdwLblIx(ArrayCount, UsrPgPrmIxBuf(ArrayCount))
            Next

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' D7 gets UntFunct_D7, while D5E and D5M share UntFunct_D5. For A1 and any other DeviceType,
    ''' CmbBx_Cnfg_UntFnctntly keeps its existing items and selection.
    ''' </summary>
    Private Sub SetRelatedDataBind()
        Try
            Select Case DeviceType
                Case DeviceSelectionIX.D7
                    With CmbBx_Cnfg_UntFnctntly
                        .Items.Clear()
                        .Items.AddRange(UntFunct_D7)
                        .SelectedIndex = 0
                    End With
                Case DeviceSelectionIX.A1
                Case DeviceSelectionIX.D5E, DeviceSelectionIX.D5M
                    With CmbBx_Cnfg_UntFnctntly
                        .Items.Clear()
                        .Items.AddRange(UntFunct_D5)
                        .SelectedIndex = 0
                    End With
            End Select
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Finds the allSenderDict key whose value equals SndInpTypeStr. The loop does not exit early,
    ''' so with duplicate values the last match wins. With no match, SndTable is left unchanged.
    ''' </summary>
    Private Sub FindIndexSetSenderTable(SndInpTypeStr As String, SndPgIxTmp As Integer)
        Dim indexSingleValue As Integer = -1
        Dim SndCntr As Integer
        Try
            For Each oneSenderDictionary As KeyValuePair(Of Integer, String) In allSenderDict
                If oneSenderDictionary.Value = SndInpTypeStr Then
                    indexSingleValue = oneSenderDictionary.Key
                End If
            Next
            If indexSingleValue <> -1 Then
                SndCntr = 0
                ' Copies the pairs in enumeration order into row SndPgIxTmp, with keys in column 0
                ' and values in column 1. For pairs {0→10, 50→120} it writes (p,0,0)=0,
                ' (p,0,1)=10, (p,1,0)=50 and (p,1,1)=120. Entries past the copied count are not
                ' cleared. CShort throws OverflowException outside -32768 to 32767, which leaves
                ' the row partly written.
                For Each oneSenderValueDict As KeyValuePair(Of Integer, Integer) In listOfSenderValuesDict(indexSingleValue)
                    SndTable(SndPgIxTmp, SndCntr, 0) = CShort(oneSenderValueDict.Key)
                    SndTable(SndPgIxTmp, SndCntr, 1) = CShort(oneSenderValueDict.Value)
                    SndCntr += 1
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Sets the Y-axis top to ScaleIx. Grid lines fall every 5 units up to 40 and every 10 units
    ''' above that, so a scale of 40 shows 8 divisions and 100 shows 10. The axis minimum is not
    ''' changed here.
    ''' </summary>
    Private Sub SetScale_THD_Graph(ScaleIx As Int32)
        THDChart.ChartAreas(0).AxisY.Maximum = ScaleIx
        If ScaleIx <= 40 Then
            THDChart.ChartAreas(0).AxisY.MajorGrid.Interval = 5
        ElseIf ScaleIx > 40 Then
            THDChart.ChartAreas(0).AxisY.MajorGrid.Interval = 10
        End If
    End Sub
End Class
End Namespace
