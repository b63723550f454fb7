' Runs the form's SCADA polling loop and fills its configuration combo boxes with their item lists
' and default selections. PollingTimer_Tick fetches data through GetScadaData and re-arms itself
' at 1200 ms. It stops when ScadaStop has raised PollCancel, and hands off to HandleRequest when
' RequestPending is set. Delay100ms blocks its caller while still pumping window messages, so
' timer ticks and other events keep running during the wait. The DataBnd routines load item lists
' from shared string tables and select defaults. Their SelectedIndex changes raise the form's
' change handlers, for example the one that enables a digital input's name box.
Namespace D9001D
Partial Public Class MainFrm_D300MK2
    Inherits Form

#Region "SubPolling"
    ''' <summary>
    ''' Only raises flags. The polling timer keeps running until its next tick sees PollCancel and
    ''' disables itself, so one more GetScadaData call may still run after this returns.
    ''' </summary>
    Public Sub ScadaStop()
        PollCancel = True
        ScanModeActive = False
    End Sub

    ''' <summary>
    ''' Puts the polling state back to idle. Called from PollingTimer_Tick once a cancel is seen,
    ''' after any re-arm done earlier in that tick.
    ''' </summary>
    Private Sub SetStopParam()
        PollingTimer.Enabled = False
        PollStatus = False
        ScanModeActive = False
    End Sub

    ''' <summary>
    ''' Waits for ms100cnt ticks of DelayTimer, each MBPollTimeMin long. For ms100cnt = 3 the loop
    ''' ends after the third tick brings DelayCount to 0. A count of zero or less skips the loop and
    ''' returns at once. Application.DoEvents lets the tick handler run on this same UI thread, and
    ''' it also lets other handlers, including PollingTimer_Tick and user input, run before this
    ''' returns.
    ''' </summary>
    Private Sub Delay100ms(ByVal ms100cnt As Integer)
        DelayTimer.Interval = MBPollTimeMin
        DelayCount = ms100cnt
        DelayTimer.Enabled = True
        While DelayCount > 0
            Application.DoEvents()
        End While
        ' The handler only turns the timer off once the count drops below zero, so this line stops
        ' it as soon as the wait ends.
        DelayTimer.Enabled = False
    End Sub

    Private Sub DelayTimer_Tick(sender As Object, e As System.EventArgs) Handles DelayTimer.Tick
        ' DelayCount is shared with Delay100ms, whose wait loop watches it reach 0.
        DelayCount = DelayCount - 1
        If DelayCount < 0 Then
            DelayTimer.Enabled = False
        End If
    End Sub

    Private Sub PollingTimer_Tick(sender As Object, e As System.EventArgs) Handles PollingTimer.Tick
        ' A Byte starts at 0. When bool_ScadaDataCancel is False no fetch happens, RetFlag stays
        ' 0, and the timer is re-armed below.
        Dim RetFlag As Byte
        If bool_ScadaDataCancel = True Then
            RetFlag = GetScadaData()
        End If

        ' Results 0, 3 and 255 schedule the next poll 1200 ms out. Any other result leaves
        ' Interval and Enabled as GetScadaData left them.
        If RetFlag = 0 Or RetFlag = 3 Or RetFlag = 255 Then
            PollingTimer.Interval = 1200
            PollingTimer.Enabled = True
        End If

        ' Checked after the re-arm so that a cancel raised by ScadaStop overrides it within the
        ' same tick.
        If PollCancel = True Then
            PollingTimer.Enabled = False
            SetStopParam()
        End If

        ' A pending request also overrides the re-arm. The timer is stopped before HandleRequest
        ' so that no poll tick runs while the request is being served.
        If RequestPending = True Then
            PollingTimer.Stop()
            HandleRequest()
        End If
    End Sub
#End Region


#Region "Data Binding"
    ''' <summary>
    ''' One handler serves all eight function combos. The sender's Name selects the matching masked
    ''' text box, and every combo in the Handles list has a case, so a box is always found.
    ''' </summary>
    Private Sub CmbBx_Cnfg_DigIN_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbBx_Cnfg_Fnc_DigIN01.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN02.SelectedIndexChanged, _
    CmbBx_Cnfg_Fnc_DigIN03.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN04.SelectedIndexChanged, _
    CmbBx_Cnfg_Fnc_DigIN05.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN06.SelectedIndexChanged, _
    CmbBx_Cnfg_Fnc_DigIN07.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN08.SelectedIndexChanged
        Dim CmbBx_Cnfg_Fnc_DigIN As ComboBox
        Dim Mskd_TxtBx_Cnfg_DigIN As System.Windows.Forms.MaskedTextBox = Nothing
        CmbBx_Cnfg_Fnc_DigIN = sender

        Select Case CmbBx_Cnfg_Fnc_DigIN.Name
            Case CmbBx_Cnfg_Fnc_DigIN01.Name
                Mskd_TxtBx_Cnfg_DigIN = Mskd_TxtBx_Cnfg_DigIN01
            Case CmbBx_Cnfg_Fnc_DigIN02.Name
                Mskd_TxtBx_Cnfg_DigIN = Mskd_TxtBx_Cnfg_DigIN02
            Case CmbBx_Cnfg_Fnc_DigIN03.Name
                Mskd_TxtBx_Cnfg_DigIN = Mskd_TxtBx_Cnfg_DigIN03
            Case CmbBx_Cnfg_Fnc_DigIN04.Name
                Mskd_TxtBx_Cnfg_DigIN = Mskd_TxtBx_Cnfg_DigIN04
            Case CmbBx_Cnfg_Fnc_DigIN05.Name
                Mskd_TxtBx_Cnfg_DigIN = Mskd_TxtBx_Cnfg_DigIN05
            Case CmbBx_Cnfg_Fnc_DigIN06.Name
                Mskd_TxtBx_Cnfg_DigIN = Mskd_TxtBx_Cnfg_DigIN06
            Case CmbBx_Cnfg_Fnc_DigIN07.Name
                Mskd_TxtBx_Cnfg_DigIN = Mskd_TxtBx_Cnfg_DigIN07
            Case CmbBx_Cnfg_Fnc_DigIN08.Name
                Mskd_TxtBx_Cnfg_DigIN = Mskd_TxtBx_Cnfg_DigIN08
        End Select

        ' Only the first function entry allows typing into the input's text box. Any other choice,
        ' including -1 when nothing is selected, disables it. DataBndDigIN selects entry 1, so the
        ' boxes start disabled.
        If CmbBx_Cnfg_Fnc_DigIN.SelectedIndex = 0 Then
            Mskd_TxtBx_Cnfg_DigIN.Enabled = True
        Else
            Mskd_TxtBx_Cnfg_DigIN.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Sets the configuration tab to its default state, the first entry in each combo. Any
    ''' exception stops the remaining steps, and the If False guard below means nothing is shown.
    ''' </summary>
    Private Sub DataBndConfig()
        Try

            CmbBx_Cnfg_GDefDsply.SelectedIndex = 0
            CmbBx_Cnfg_Lng.SelectedIndex = 0

            ' Loads the unit functionality list for the current DeviceType before the rest of the
            ' defaults are applied.
            SetRelatedDataBind()


            ' The exercise schedule for all seven weeks starts at its first entries with every
            ' control disabled, so it cannot be edited from this initial state.
            ChckBx_Cnfg_MdExrOnLd.Enabled = False
            CmbBx_Cnfg_MdExrPrd.SelectedIndex = 0
            CmbBx_Cnfg_MdExrPrd.Enabled = False

            ' Week 1
            CmbBx_Cnfg_MdExrWk1.SelectedIndex = 0
            CmbBx_Cnfg_MdExrWk1.Enabled = False
            CmbBx_Cnfg_MdExrDay1.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay1.Enabled = False
            DtTmPckr_ExrStrTm1.Enabled = False
            DtTmPckr_ExrDrtTm1.Enabled = False

            ' Week 2
            CmbBx_Cnfg_MdExrWk2.SelectedIndex = 0
            CmbBx_Cnfg_MdExrWk2.Enabled = False
            CmbBx_Cnfg_MdExrDay2.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay2.Enabled = False
            DtTmPckr_ExrStrTm2.Enabled = False
            DtTmPckr_ExrDrtTm2.Enabled = False

            ' Week 3
            CmbBx_Cnfg_MdExrWk3.SelectedIndex = 0
            CmbBx_Cnfg_MdExrWk3.Enabled = False
            CmbBx_Cnfg_MdExrDay3.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay3.Enabled = False
            DtTmPckr_ExrStrTm3.Enabled = False
            DtTmPckr_ExrDrtTm3.Enabled = False

            ' Week 4
            CmbBx_Cnfg_MdExrWk4.SelectedIndex = 0
            CmbBx_Cnfg_MdExrWk4.Enabled = False
            CmbBx_Cnfg_MdExrDay4.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay4.Enabled = False
            DtTmPckr_ExrStrTm4.Enabled = False
            DtTmPckr_ExrDrtTm4.Enabled = False

            ' Week 5
            CmbBx_Cnfg_MdExrWk5.SelectedIndex = 0
            CmbBx_Cnfg_MdExrWk5.Enabled = False
            DtTmPckr_ExrStrTm5.Enabled = False
            DtTmPckr_ExrDrtTm5.Enabled = False
            CmbBx_Cnfg_MdExrDay5.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay5.Enabled = False

            ' Week 6
            CmbBx_Cnfg_MdExrWk6.SelectedIndex = 0
            CmbBx_Cnfg_MdExrWk6.Enabled = False
            CmbBx_Cnfg_MdExrDay6.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay6.Enabled = False
            DtTmPckr_ExrStrTm6.Enabled = False
            DtTmPckr_ExrDrtTm6.Enabled = False

            ' Week 7
            CmbBx_Cnfg_MdExrWk7.SelectedIndex = 0
            CmbBx_Cnfg_MdExrWk7.Enabled = False
            CmbBx_Cnfg_MdExrDay7.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay7.Enabled = False
            DtTmPckr_ExrStrTm7.Enabled = False
            DtTmPckr_ExrDrtTm7.Enabled = False

            ' Grid
            CmbBx_Cnfg_Mains_ConTyp.SelectedIndex = 0
            ' The picture is set directly because entry 0 is paired with this connection-type
            ' image. The same image is used for the generator at index 0 below.
            PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_2P3WL1L2

            ' Gen
            CmbBx_Cnfg_Gens_ConTyp.SelectedIndex = 0
            PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.CnTyp_2P3WL1L2
            ' Gen undervoltage blocking volatge level
            ' Gen overcurrent blocking current level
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

            ' The J1939 lists are cleared and refilled from ModBusRam before index 0 is selected.
            ' Selecting 0 on an empty list would throw and skip the rest of this routine.
            CmbBx_EngBrnd_J1939.Items.Clear()
            CmbBx_EngBrnd_J1939.Items.AddRange(ModBusRam.J1939EngineBrandStr)
            CmbBx_EcuTyp_J1939.Items.Clear()
            CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939EngineTypeStr)

            CmbBx_EngBrnd_J1939.SelectedIndex = 0
            CmbBx_EcuTyp_J1939.SelectedIndex = 0

            CmbBx_Cnfg_HAir_J1939_AlrmL.SelectedIndex = 0
            CmbBx_Cnfg_LCol_J1939_AlrmL.SelectedIndex = 0

            ' Runs last, after every default selection has been made.
            RfrshDisplydVal()

        Catch ex As Exception
            If False Then
                MsgBox("DataBndConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Sets AsciiOnly to False on each masked text box in the digital input tabs. Only the children
    ''' of each page's first control are searched, so a page with no controls throws, and the
    ''' handler ends the walk there.
    ''' </summary>
    Private Sub DigInStrASCII()
        Try

            Dim j As Byte
            Dim Mskd_TxtBx_Cnfg_DigIN As MaskedTextBox
            Dim TbCntrl_DigINCnfg_new As New TabControl
            TbCntrl_DigINCnfg_new = TbCntrl_DigINCnfg
            j = 0
            For Each TbPg As TabPage In TbCntrl_DigINCnfg_new.TabPages
                For Each ctrl As Control In TbPg.Controls.Item(0).Controls
                    If TypeOf ctrl Is MaskedTextBox Then
                        Mskd_TxtBx_Cnfg_DigIN = DirectCast(ctrl, MaskedTextBox)
                        Mskd_TxtBx_Cnfg_DigIN.AsciiOnly = False
                    End If
                Next
            Next

        Catch ex As Exception
            If False Then
                MsgBox("DigInStrASCII() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Fills the digital input combos on the five tab pages. The role of each combo comes from a
    ''' substring of its Name: InStr returns a position, and any nonzero position counts as True.
    ''' Items are appended without clearing, so a second call would double every list.
    ''' </summary>
    Private Sub DataBndDigIN()
        Try

            Dim CmbBx_Cnfg_DigIN As ComboBox
            Dim i As Integer
            Dim ctrl As Control
            Dim TbPgArray(5) As TabPage
            TbPgArray(0) = TbPg_DigINStd1Cnfg
            TbPgArray(1) = TbPg_DigINExt1Cnfg
            TbPgArray(2) = TbPg_DigINExt2Cnfg
            TbPgArray(3) = TbPg_DigINExt3Cnfg
            TbPgArray(4) = TbPg_DigINExt4Cnfg

            For i = 0 To 4
                For Each ctrl In TbPgArray(i).Controls.Item(0).Controls
                    If TypeOf ctrl Is ComboBox Then
                        If InStr(ctrl.Name, "CmbBx_Cnfg_Fnc_DigIN") Then
                            CmbBx_Cnfg_DigIN = ctrl
                            ' Selecting entry 1 raises CmbBx_Cnfg_DigIN_SelectedIndexChanged,
                            ' which disables the matching name box.
                            CmbBx_Cnfg_DigIN.Items.AddRange(DigINDefStr)
                            CmbBx_Cnfg_DigIN.SelectedIndex = 1
                        ElseIf InStr(ctrl.Name, "CmbBx_Cnfg_Ltch_DigIN") Then
                            CmbBx_Cnfg_DigIN = ctrl
                            ' InCnfgStr entries 1 through 6 give the option lists for the latch,
                            ' alarm, sample, contact, switch and delay combos, in that order.
                            CmbBx_Cnfg_DigIN.Items.AddRange(InCnfgStr(1))
                            CmbBx_Cnfg_DigIN.SelectedIndex = 0
                        ElseIf InStr(ctrl.Name, "CmbBx_Cnfg_Alrm_DigIN") Then
                            CmbBx_Cnfg_DigIN = ctrl
                            CmbBx_Cnfg_DigIN.Items.AddRange(InCnfgStr(2))
                            CmbBx_Cnfg_DigIN.SelectedIndex = 0
                        ElseIf InStr(ctrl.Name, "CmbBx_Cnfg_Smpl_DigIN") Then
                            CmbBx_Cnfg_DigIN = ctrl
                            CmbBx_Cnfg_DigIN.Items.AddRange(InCnfgStr(3))
                            CmbBx_Cnfg_DigIN.SelectedIndex = 0
                        ElseIf InStr(ctrl.Name, "CmbBx_Cnfg_Cntc_DigIN") Then
                            CmbBx_Cnfg_DigIN = ctrl
                            CmbBx_Cnfg_DigIN.Items.AddRange(InCnfgStr(4))
                            CmbBx_Cnfg_DigIN.SelectedIndex = 0
                        ElseIf InStr(ctrl.Name, "CmbBx_Cnfg_Swtc_DigIN") Then
                            CmbBx_Cnfg_DigIN = ctrl
                            CmbBx_Cnfg_DigIN.Items.AddRange(InCnfgStr(5))
                            CmbBx_Cnfg_DigIN.SelectedIndex = 0
                        ElseIf InStr(ctrl.Name, "CmbBx_Cnfg_IDly_DigIN") Then
                            CmbBx_Cnfg_DigIN = ctrl
                            CmbBx_Cnfg_DigIN.Items.AddRange(InCnfgStr(6))
                            CmbBx_Cnfg_DigIN.SelectedIndex = 0
                        End If
                    End If
                Next
            Next


        Catch ex As Exception
            If False Then
                MsgBox("DataBndDigIN() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Fills the function combo of each output on the three output tabs with four string sets
    ''' joined in a fixed order.
    ''' </summary>
    Private Sub DataBndDigOUT()
        Try

            Dim CmbBx_DigOUT As ComboBox
            Dim i As Integer
            Dim ctrl As Control
            Dim TbPgArray(3) As TabPage
            TbPgArray(0) = TbPg_DigOUTStdCnfg
            TbPgArray(1) = TbPg_DigOUTExt1Cnfg
            TbPgArray(2) = TbPg_DigOUTExt2Cnfg
            ' Built in the same order as the combo items, so a combo's SelectedIndex is also the
            ' index of its text in AlarmsStringForOutPuts. Each call appends another copy.
            AlarmsStringForOutPuts.AddRange(DigOUTDefStr)
            AlarmsStringForOutPuts.AddRange(DigOUTShtDwnDefStr)
            AlarmsStringForOutPuts.AddRange(DigOUTLdDmpDefStr)
            AlarmsStringForOutPuts.AddRange(DigOUTWarnDefStr)

            For i = 0 To 2
                For Each ctrl In TbPgArray(i).Controls.Item(0).Controls
                    If TypeOf ctrl Is ComboBox Then
                        If InStr(ctrl.Name, "CmbBx_Cnfg_Fnc_DigOUT") Then
                            CmbBx_DigOUT = ctrl
                            CmbBx_DigOUT.Items.AddRange(DigOUTDefStr)
                            CmbBx_DigOUT.Items.AddRange(DigOUTShtDwnDefStr)
                            CmbBx_DigOUT.Items.AddRange(DigOUTLdDmpDefStr)
                            CmbBx_DigOUT.Items.AddRange(DigOUTWarnDefStr)
                            CmbBx_DigOUT.SelectedIndex = 0
                        End If
                    End If
                Next
            Next

        Catch ex As Exception
            If False Then
                MsgBox("  DataBndDigOUT() : --->" & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Each of the three senders gets four combos. Sender names come from SenderNameStr and the
    ''' other three lists come from SndCnfgStr entries 2, 3 and 4. All start at index 0.
    ''' </summary>
    Private Sub DataBndAnIN()
        Try


            CmbBx_SndTyp_Snd1.Items.AddRange(SenderNameStr)
            CmbBx_SndTyp_Snd1.SelectedIndex = 0
            CmbBx_AlrmTyp_Snd1.Items.AddRange(SndCnfgStr(2))
            CmbBx_AlrmTyp_Snd1.SelectedIndex = 0
            CmbBx_AlrmHndl_Snd1.Items.AddRange(SndCnfgStr(3))
            CmbBx_AlrmHndl_Snd1.SelectedIndex = 0
            CmbBx_OpnAlrm_Snd1.Items.AddRange(SndCnfgStr(4))
            CmbBx_OpnAlrm_Snd1.SelectedIndex = 0

            CmbBx_SndTyp_Snd2.Items.AddRange(SenderNameStr)
            CmbBx_SndTyp_Snd2.SelectedIndex = 0
            CmbBx_AlrmTyp_Snd2.Items.AddRange(SndCnfgStr(2))
            CmbBx_AlrmTyp_Snd2.SelectedIndex = 0
            CmbBx_AlrmHndl_Snd2.Items.AddRange(SndCnfgStr(3))
            CmbBx_AlrmHndl_Snd2.SelectedIndex = 0
            CmbBx_OpnAlrm_Snd2.Items.AddRange(SndCnfgStr(4))
            CmbBx_OpnAlrm_Snd2.SelectedIndex = 0

            CmbBx_SndTyp_Snd3.Items.AddRange(SenderNameStr)
            CmbBx_SndTyp_Snd3.SelectedIndex = 0
            CmbBx_AlrmTyp_Snd3.Items.AddRange(SndCnfgStr(2))
            CmbBx_AlrmTyp_Snd3.SelectedIndex = 0
            CmbBx_AlrmHndl_Snd3.Items.AddRange(SndCnfgStr(3))
            CmbBx_AlrmHndl_Snd3.SelectedIndex = 0
            CmbBx_OpnAlrm_Snd3.Items.AddRange(SndCnfgStr(4))
            CmbBx_OpnAlrm_Snd3.SelectedIndex = 0

        Catch ex As Exception
            If False Then
                MsgBox("DataBndAnIN() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
    Private Sub DataBndMisc()
        Try

            ' The selection comes from HarmChnIx. An index outside the list throws, and the
            ' handler absorbs it silently.
            CmbBx_HarmChnIx.Items.AddRange(HarmLableStr)
            CmbBx_HarmChnIx.SelectedIndex = HarmChnIx

        Catch ex As Exception
            If False Then
                MsgBox("DataBndMisc() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' The twelve user page combos are cleared before loading, so this can be run again without
    ''' duplicates. Each combo takes its selection from the matching slot 0 to 11 of UsrPgPrmIxBuf.
    ''' </summary>
    Private Sub DataBindUsrPg()
        Dim i As Integer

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

            ' Runs only when all twelve selections succeed, because an out-of-range buffer value
            ' throws out of the Try before this point.
            For i = 0 To 11
                SetUsrPgSdwLblIx(i, UsrPgPrmIxBuf(i))
            Next

        Catch ex As Exception
            If False Then
                MsgBox(" DataBindUsrPg() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
    Private Sub SetRelatedDataBind()

        Try

            ' DeviceType 1 uses the UntFunct_D7 list, and 2 or 3 use ModBusRam.UntFunct_D5. Type 0
            ' and any other value leave the combo's current items untouched.
            Select Case DeviceType

                Case 1
                    CmbBx_Cnfg_UntFnctntly.Items.Clear()
                    CmbBx_Cnfg_UntFnctntly.Items.AddRange(UntFunct_D7)
                    CmbBx_Cnfg_UntFnctntly.SelectedIndex = 0
                Case 0

                Case 2, 3
                    CmbBx_Cnfg_UntFnctntly.Items.Clear()
                    CmbBx_Cnfg_UntFnctntly.Items.AddRange(ModBusRam.UntFunct_D5)
                    CmbBx_Cnfg_UntFnctntly.SelectedIndex = 0

            End Select
        Catch ex As Exception
            If False Then
                MsgBox("SetRelatedDataBind() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
        Exit Sub
    End Sub
    ''' <summary>
    ''' Finds the sender type whose name equals SndInpTypeStr, then copies its point pairs into page
    ''' SndPgIxTmp of SndTable.
    ''' </summary>
    Private Sub FindIndexSetSenderTable(ByVal SndInpTypeStr As String, ByVal SndPgIxTmp As Integer)

        Try
            Dim SndTypeIx As Integer = -1
            ' The scan does not stop at the first hit, so if two keys share the name, the one
            ' enumerated last is used. With no match SndTypeIx stays -1 and the table is left
            ' unchanged.
            For Each keyValuePair As KeyValuePair(Of Integer, String) In allSenderDict
                If keyValuePair.Value = SndInpTypeStr Then
                    SndTypeIx = keyValuePair.Key
                End If
            Next

            If SndTypeIx <> -1 Then
                Dim ix As Integer = 0
                ' Each pair becomes one row, with the key in column 0 and the value in column 1,
                ' in enumeration order. For example, {10:120, 20:90} gives rows (10,120) and
                ' (20,90). Rows past the entry count keep their earlier contents.
                For Each listOfSenderValuesPair As KeyValuePair(Of Integer, Integer) In listOfSenderValuesDict(SndTypeIx)
                    SndTable(SndPgIxTmp, ix, 0) = listOfSenderValuesPair.Key
                    SndTable(SndPgIxTmp, ix, 1) = listOfSenderValuesPair.Value
                    ix = ix + 1
                Next
            End If
        Catch ex As Exception
            If False Then
                MessageBox.Show("MainFrm_D500/FindIndexSetSenderTable()-->" & Chr(13) & Chr(10) & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

    End Sub

    'Used as the place to include the scale for THD Graph
    Private Sub SetScale_THD_Graph(ScaleIx As Integer)
        ' The Y axis runs from its minimum up to ScaleIx.
        THDChart.ChartAreas(0).AxisY.Maximum = ScaleIx
        ' Scales up to 40 get a grid line every 5, so 30 gives six lines. Larger scales use 10, so
        ' 100 gives ten lines. The ElseIf test is always true once the first test fails.
        If (ScaleIx <= 40) Then
            Me.THDChart.ChartAreas(0).AxisY.MajorGrid.Interval = 5
        ElseIf ScaleIx > 40 Then
            Me.THDChart.ChartAreas(0).AxisY.MajorGrid.Interval = 10
        End If
    End Sub
#End Region

End Class
End Namespace
