' Starts and stops periodic Modbus polling of the connected device with two WinForms timers, and
' fills the configuration combo boxes with their item lists and default selections. ScadaStart
' gates on the connection flag, prepares the device, then arms PollingTimer. Each PollingTimer
' tick fetches data, then checks the shared flags PollCancel and RequestPending in that order.
' ScadaStop only sets PollCancel, so the tick handler is what actually stops the timer. The
' DataBnd routines append item lists to the combos and pick defaults, and DataBndDigIN's
' selections feed the digital-input handler that enables or disables the matching text boxes.
Imports System.IO.Ports

Namespace D9001D
Partial Public Class MainFrm_D500LiteMK2
    Inherits System.Windows.Forms.Form

    ''''''''''''''  ScadaStart  ''''''''''''''''''''''''''''''''''''
#Region "SCADA Start"
    ''' <summary>
    ''' Returns GetDeviceCnfg's result when connected; when not connected the function-name variable
    ''' is never assigned, so the result is the Byte default 0, the same as the exception path.
    ''' </summary>
    Public Function ScadaStart() As Byte
        Try
            If MBVariable.ConnectStatus Then
                FindDevice()
                ' Reads from the device only when the saved main tab setting is 0; the
                ' configuration fetch below runs regardless.
                If My.Settings.MainTabPg = 0 Then
                    ReadFromDevice()
                End If
                ScadaStart = GetDeviceCnfg()
                ' PollCancel is cleared before the timer is enabled, otherwise the first tick
                ' would see a stale cancel and stop polling at once.
                PollingTimer.Interval = MBVariable.MBPollTimeVar
                PollCancel = False
                PollStatus = True
                PollingTimer.Enabled = True
                ScanModeActive = True
                GrpBx_Gnrl_KeyBrd.Enabled = True
                MBVariable.SimButEnb = True

            Else
                TlStrpLbl1_DataSts.Text = languageDict("Pleasechecktheconnection!")
                ScanModeActive = False
            End If

            ' Updating Windows form with Data set from Setup form 
            If FirstTimeDataReady Then
                Btn_RdFrmDev.Enabled = True
                Btn_RdFrmFile.Enabled = True
                FirstTimeDataReady = False
            End If
            Return (CByte(ScadaStart))
        Catch ex As Exception
            ' The constant False condition keeps the message box from ever showing, so a failure
            ' is reported to the caller only as the return value 0.
            If False Then
                MsgBox("MainFrm_D500/ScadaStart() : ---> " & vbCrLf & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return (0)
        End Try

    End Function

#End Region '  ScadaStart

    ''''''''''''''  ScadaStop  ''''''''''''''''''''''''''''''''''''
#Region "SCADA Stop"
    ''' <summary>
    ''' Only raises flags; the timer keeps running until the next PollingTimer tick sees PollCancel
    ''' and calls SetStopParam, so at most one more poll can happen after this call.
    ''' </summary>
    Public Sub ScadaStop()
        PollCancel = True
        ScanModeActive = False
    End Sub

    ''' <summary>
    ''' Called from the polling tick; it clears PollStatus and ScanModeActive together with
    ''' disabling the timer, so the three stay consistent after a stop.
    ''' </summary>
    Private Sub SetStopParam()
        PollingTimer.Enabled = False
        PollStatus = False
        ScanModeActive = False
    End Sub

#End Region

#Region "Delay subroutines"

    ''' <summary>
    ''' Waits for ms100cnt DelayTimer ticks while pumping messages, so the UI stays responsive and
    ''' other timer events, including PollingTimer ticks, can run during the wait. Example: ms100cnt
    ''' = 3 gives three ticks, DelayCount goes 3, 2, 1, 0 and the loop exits after the third. A
    ''' value of 0 or less skips the loop entirely.
    ''' </summary>
    Private Sub Delay100ms(ByVal ms100cnt As Integer)
        DelayTimer.Interval = MBPollTimeMin
        DelayCount = ms100cnt
        DelayTimer.Enabled = True
        While DelayCount > 0
            Application.DoEvents()
        End While
        ' Disabling here stops further decrements; the tick handler's own disable only fires if
        ' DelayCount goes below zero.
        DelayTimer.Enabled = False
    End Sub

    ''' <summary>
    ''' Each tick decrements the counter that Delay100ms is spinning on.
    ''' </summary>
    Private Sub DelayTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DelayTimer.Tick
        DelayCount -= 1
        If DelayCount < 0 Then
            DelayTimer.Enabled = False
        End If
    End Sub
#End Region

    ''' <summary>
    ''' ReturnVal starts at 0, so when bool_ScadaDataCancel is False and GetScadaData is skipped,
    ''' the tick still takes the 1200 ms branch below.
    ''' </summary>
    Private Sub PollingTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PollingTimer.Tick
        Dim ReturnVal As Byte
        If bool_ScadaDataCancel = True Then
            ReturnVal = GetScadaData()
        End If
        ' Return codes 0, 3 and 255 switch the timer to 1200 ms; only ScadaStart in this file sets
        ' the interval back to MBPollTimeVar.
        If (ReturnVal = 0) Or (ReturnVal = 3) Or (ReturnVal = 255) Then
            PollingTimer.Interval = 1200
            PollingTimer.Enabled = True
        End If

        ' Checked after the 1200 ms branch re-enables the timer, so a pending cancel still wins in
        ' the same tick.
        If PollCancel = True Then
            PollingTimer.Enabled = False
            SetStopParam()
        End If

        ' The timer is stopped before HandleRequest runs so no further poll tick starts while the
        ' request is being handled.
        If RequestPending = True Then
            PollingTimer.Stop()
            HandleRequest()
        End If
    End Sub

#Region "Handles data send to Modbus ram"

    ''' <summary>
    ''' Index 0 enables the masked text box paired with the changed digital-input function combo;
    ''' any other index disables it. Only the eight DigIN combos are wired here, so the Select
    ''' always finds a match and MaskBxSender is never left Nothing.
    ''' </summary>
    Private Sub CmbBx_Cnfg_DigIN_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
       CmbBx_Cnfg_Fnc_DigIN01.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN02.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN03.SelectedIndexChanged, _
       CmbBx_Cnfg_Fnc_DigIN04.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN05.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN06.SelectedIndexChanged, _
       CmbBx_Cnfg_Fnc_DigIN07.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN08.SelectedIndexChanged
        Dim CmbBxSender As ComboBox
        Dim MaskBxSender As MaskedTextBox = Nothing
        CmbBxSender = CType(sender, System.Windows.Forms.ComboBox)

        Select Case CmbBxSender.Name
            Case CmbBx_Cnfg_Fnc_DigIN01.Name
                MaskBxSender = Mskd_TxtBx_Cnfg_DigIN01
            Case CmbBx_Cnfg_Fnc_DigIN02.Name
                MaskBxSender = Mskd_TxtBx_Cnfg_DigIN02
            Case CmbBx_Cnfg_Fnc_DigIN03.Name
                MaskBxSender = Mskd_TxtBx_Cnfg_DigIN03
            Case CmbBx_Cnfg_Fnc_DigIN04.Name
                MaskBxSender = Mskd_TxtBx_Cnfg_DigIN04
            Case CmbBx_Cnfg_Fnc_DigIN05.Name
                MaskBxSender = Mskd_TxtBx_Cnfg_DigIN05
            Case CmbBx_Cnfg_Fnc_DigIN06.Name
                MaskBxSender = Mskd_TxtBx_Cnfg_DigIN06
            Case CmbBx_Cnfg_Fnc_DigIN07.Name
                MaskBxSender = Mskd_TxtBx_Cnfg_DigIN07
            Case CmbBx_Cnfg_Fnc_DigIN08.Name
                MaskBxSender = Mskd_TxtBx_Cnfg_DigIN08
        End Select
        If CmbBxSender.SelectedIndex = 0 Then
            MaskBxSender.Enabled = True
        Else : MaskBxSender.Enabled = False
        End If

    End Sub

#Region "Data binding with combo boxes partial called in form load"
    ''' <summary>
    ''' Resets the general configuration combos to their first entry, disables all seven exercise
    ''' schedule rows, and then refreshes the displayed values. Because one Try wraps everything, a
    ''' single failing assignment (for example SelectedIndex 0 on an empty combo throws
    ''' ArgumentOutOfRangeException) skips every later line, including RfrshDisplydVal.
    ''' </summary>
    Private Sub DataBndConfig()
        Try
            CmbBx_Cnfg_GDefDsply.SelectedIndex = 0
            CmbBx_Cnfg_Lng.SelectedIndex = 0
            ' Fills the unit functionality list for the current device type before the other
            ' defaults are set.
            SetRelatedDataBind()
            ChckBx_Cnfg_MdExrOnLd.Enabled = False
            CmbBx_Cnfg_MdExrPrd.SelectedIndex = 0
            CmbBx_Cnfg_MdExrPrd.Enabled = False
            CmbBx_Cnfg_MdExrWk1.SelectedIndex = 0
            CmbBx_Cnfg_MdExrWk1.Enabled = False
            CmbBx_Cnfg_MdExrDay1.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay1.Enabled = False
            DtTmPckr_ExrStrTm1.Enabled = False
            DtTmPckr_ExrDrtTm1.Enabled = False
            CmbBx_Cnfg_MdExrWk2.SelectedIndex = 0
            CmbBx_Cnfg_MdExrWk2.Enabled = False
            CmbBx_Cnfg_MdExrDay2.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay2.Enabled = False
            DtTmPckr_ExrStrTm2.Enabled = False
            DtTmPckr_ExrDrtTm2.Enabled = False
            CmbBx_Cnfg_MdExrWk3.SelectedIndex = 0
            CmbBx_Cnfg_MdExrWk3.Enabled = False
            CmbBx_Cnfg_MdExrDay3.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay3.Enabled = False
            DtTmPckr_ExrStrTm3.Enabled = False
            DtTmPckr_ExrDrtTm3.Enabled = False
            CmbBx_Cnfg_MdExrWk4.SelectedIndex = 0
            CmbBx_Cnfg_MdExrWk4.Enabled = False
            CmbBx_Cnfg_MdExrDay4.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay4.Enabled = False
            DtTmPckr_ExrStrTm4.Enabled = False
            DtTmPckr_ExrDrtTm4.Enabled = False
            CmbBx_Cnfg_MdExrWk5.SelectedIndex = 0
            CmbBx_Cnfg_MdExrWk5.Enabled = False
            DtTmPckr_ExrStrTm5.Enabled = False
            DtTmPckr_ExrDrtTm5.Enabled = False
            CmbBx_Cnfg_MdExrDay5.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay5.Enabled = False
            CmbBx_Cnfg_MdExrWk6.SelectedIndex = 0
            CmbBx_Cnfg_MdExrWk6.Enabled = False
            CmbBx_Cnfg_MdExrDay6.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay6.Enabled = False
            DtTmPckr_ExrStrTm6.Enabled = False
            DtTmPckr_ExrDrtTm6.Enabled = False
            CmbBx_Cnfg_MdExrWk7.SelectedIndex = 0
            CmbBx_Cnfg_MdExrWk7.Enabled = False
            CmbBx_Cnfg_MdExrDay7.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay7.Enabled = False
            DtTmPckr_ExrStrTm7.Enabled = False
            DtTmPckr_ExrDrtTm7.Enabled = False
            CmbBx_Cnfg_Mains_ConTyp.SelectedIndex = 0
            ' Both connection-type pictures are set directly to the same image, independent of any
            ' selection event.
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
            ' J1939 data bind
            CmbBx_EngBrnd_J1939.Items.Clear()
            ' Clear comes before AddRange in both J1939 lists, so repeated calls do not pile up
            ' duplicate items.
            CmbBx_EngBrnd_J1939.Items.AddRange(J1939EngineBrandStr)
            CmbBx_EcuTyp_J1939.Items.Clear()
            CmbBx_EcuTyp_J1939.Items.AddRange(J1939EngineTypeStr)
            CmbBx_EngBrnd_J1939.SelectedIndex = 0
            CmbBx_EcuTyp_J1939.SelectedIndex = 0
            CmbBx_Cnfg_HAir_J1939_AlrmL.SelectedIndex = 0
            CmbBx_Cnfg_LCol_J1939_AlrmL.SelectedIndex = 0

            ' Runs last so the display reflects all the defaults set above.
            RfrshDisplydVal()
        Catch ex As Exception
            If False Then
                MsgBox("DataBndConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Allows non-ASCII input in every masked text box on the digital-input configuration tabs by
    ''' turning AsciiOnly off.
    ''' </summary>
    Private Sub DigInStrASCII()
        Try

            Dim TbCntrl As New TabControl
            Dim MskdBx As MaskedTextBox

            TbCntrl = TbCntrl_DigINCnfg
            Dim PgIx As Byte = 0

            For Each mTabP As TabPage In TbCntrl.TabPages
                ' Only children of the first control on each page are searched; a page with no
                ' controls throws, and the catch ends the whole walk.
                For Each ctrl As Control In mTabP.Controls.Item(0).Controls
                    If TypeOf ctrl Is MaskedTextBox Then
                        MskdBx = CType(ctrl, MaskedTextBox)
                        MskdBx.AsciiOnly = False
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
    ''' Each of the five digital-input tab pages has its combos filled according to a name fragment.
    ''' Items are appended without Clear, so every further call adds the lists again.
    ''' </summary>
    Private Sub DataBndDigIN()
        Try
            ' The array has six slots, but only indices 0 to 4 are filled and visited.
            Dim TbNoneOne() As TabPage = New TabPage(5) {}
            TbNoneOne(0) = TbPg_DigINStd1Cnfg
            TbNoneOne(1) = TbPg_DigINExt1Cnfg
            TbNoneOne(2) = TbPg_DigINExt2Cnfg
            TbNoneOne(3) = TbPg_DigINExt3Cnfg
            TbNoneOne(4) = TbPg_DigINExt4Cnfg

            Dim CmbBox As ComboBox
            Dim ThisTabPage As TabPage
            Dim I As Integer

            For I = 0 To 4

                ThisTabPage = TbNoneOne(I)
                For Each ctrl As Control In ThisTabPage.Controls.Item(0).Controls
                    If TypeOf ctrl Is ComboBox Then
                        ' InStr returns the 1-based position of the fragment or 0, so any combo
                        ' whose name contains the fragment matches, e.g. CmbBx_Cnfg_Fnc_DigIN03.
                        If InStr(ctrl.Name, "CmbBx_Cnfg_Fnc_DigIN") <> 0 Then
                            CmbBox = CType(ctrl, ComboBox)
                            CmbBox.Items.AddRange(DigINDefStr)
                            ' Index 1 raises SelectedIndexChanged; for DigIN01 to DigIN08 the
                            ' handler above then disables the paired masked text box, since only
                            ' index 0 enables it.
                            CmbBox.SelectedIndex = 1
                        ElseIf InStr(ctrl.Name, "CmbBx_Cnfg_Ltch_DigIN") <> 0 Then
                            CmbBox = CType(ctrl, ComboBox)
                            ' Each setting kind takes its own InCnfgStr entry (1 to 6) and starts
                            ' on its first item.
                            CmbBox.Items.AddRange(InCnfgStr(1))
                            CmbBox.SelectedIndex = 0
                        ElseIf InStr(ctrl.Name, "CmbBx_Cnfg_Alrm_DigIN") <> 0 Then
                            CmbBox = CType(ctrl, ComboBox)
                            CmbBox.Items.AddRange(InCnfgStr(2))
                            CmbBox.SelectedIndex = 0
                        ElseIf InStr(ctrl.Name, "CmbBx_Cnfg_Smpl_DigIN") <> 0 Then
                            CmbBox = CType(ctrl, ComboBox)
                            CmbBox.Items.AddRange(InCnfgStr(3))
                            CmbBox.SelectedIndex = 0
                        ElseIf InStr(ctrl.Name, "CmbBx_Cnfg_Cntc_DigIN") <> 0 Then
                            CmbBox = CType(ctrl, ComboBox)
                            CmbBox.Items.AddRange(InCnfgStr(4))
                            CmbBox.SelectedIndex = 0
                        ElseIf InStr(ctrl.Name, "CmbBx_Cnfg_Swtc_DigIN") <> 0 Then
                            CmbBox = CType(ctrl, ComboBox)
                            CmbBox.Items.AddRange(InCnfgStr(5))
                            CmbBox.SelectedIndex = 0
                        ElseIf InStr(ctrl.Name, "CmbBx_Cnfg_IDly_DigIN") <> 0 Then
                            CmbBox = CType(ctrl, ComboBox)
                            CmbBox.Items.AddRange(InCnfgStr(6))
                            CmbBox.SelectedIndex = 0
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

    Private Sub DataBndDigOUT()
        Try
            Dim TbNoneOne() As TabPage = New TabPage(3) {}
            TbNoneOne(0) = TbPg_DigOUTStdCnfg
            TbNoneOne(1) = TbPg_DigOUTExt1Cnfg
            TbNoneOne(2) = TbPg_DigOUTExt2Cnfg

            Dim CmbBox As ComboBox
            Dim ThisTabPage As TabPage
            Dim I As Integer

            ' AlarmsStringForOutPuts gets the four lists in the same order as each output function
            ' combo below, so a combo index points at the same entry in it. Example: an index
            ' equal to the count of DigOUTDefStr lands on the first DigOUTShtDwnDefStr entry in
            ' both. Each call appends to it again.
            AlarmsStringForOutPuts.AddRange(DigOUTDefStr)
            AlarmsStringForOutPuts.AddRange(DigOUTShtDwnDefStr)
            AlarmsStringForOutPuts.AddRange(DigOUTLdDmpDefStr)
            AlarmsStringForOutPuts.AddRange(DigOUTWarnDefStr)


            ' Walks the three output tab pages, searching only the first control's children, as
            ' the input binding does.
            For I = 0 To 2
                ThisTabPage = TbNoneOne(I)
                For Each ctrl As Control In ThisTabPage.Controls.Item(0).Controls
                    If TypeOf ctrl Is ComboBox Then
                        If InStr(ctrl.Name, "CmbBx_Cnfg_Fnc_DigOUT") <> 0 Then
                            CmbBox = CType(ctrl, ComboBox)
                            CmbBox.Items.AddRange(DigOUTDefStr)
                            CmbBox.Items.AddRange(DigOUTShtDwnDefStr)
                            CmbBox.Items.AddRange(DigOUTLdDmpDefStr)
                            CmbBox.Items.AddRange(DigOUTWarnDefStr)
                            CmbBox.SelectedIndex = 0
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
    ''' Gives each of the three senders the sender name list plus alarm type, alarm handling and
    ''' open-circuit alarm lists from SndCnfgStr entries 2 to 4, all starting on their first item.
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
            CmbBx_HarmChnIx.Items.AddRange(HarmLableStr)
            ' HarmChnIx must be -1 or a valid index into HarmLableStr; any other value throws, and
            ' the catch leaves the combo with no selection.
            CmbBx_HarmChnIx.SelectedIndex = HarmChnIx
        Catch ex As Exception
            If False Then
                MsgBox("DataBndMisc() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the twelve user-page parameter combos from UsrPgPrmStr, restoring each selection
    ''' from UsrPgPrmIxBuf, and then syncs the shadow labels. An out-of-range buffer value throws
    ''' and skips the remaining combos and the label loop.
    ''' </summary>
    Private Sub DataBindUsrPg()
        Dim I As Integer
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
            ' Runs after all combos are set, so each label index is taken from the same buffer
            ' slot as its combo.
            For I = 0 To 11

                SetUsrPgSdwLblIx(I, UsrPgPrmIxBuf(I))
            Next

        Catch ex As Exception
            If False Then
                MsgBox(" DataBindUsrPg() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

#End Region


    ''' <summary>
    ''' D_Lite and D_LiteMK2 get UntFunct_D7, while D_500 and D_Lite_D500LiteMK2 get UntFunct_D5.
    ''' D_Lite_D500LiteMK1 and any type not listed leave the combo's current items untouched.
    ''' </summary>
    Private Sub SetRelatedDataBind()
        Try
            Select Case DeviceType
                Case DevTyp.D_Lite, DevTyp.D_LiteMK2
                    CmbBx_Cnfg_UntFnctntly.Items.Clear()
                    CmbBx_Cnfg_UntFnctntly.Items.AddRange(UntFunct_D7)
                    CmbBx_Cnfg_UntFnctntly.SelectedIndex = 0

                Case DevTyp.D_Lite_D500LiteMK1 ' D5Lite
                Case DevTyp.D_500, DevTyp.D_Lite_D500LiteMK2
                    CmbBx_Cnfg_UntFnctntly.Items.Clear()
                    CmbBx_Cnfg_UntFnctntly.Items.AddRange(UntFunct_D5)
                    CmbBx_Cnfg_UntFnctntly.SelectedIndex = 0
            End Select
        Catch ex As Exception
            If False Then
                MsgBox("SetRelatedDataBind() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

#End Region

End Class

End Namespace
