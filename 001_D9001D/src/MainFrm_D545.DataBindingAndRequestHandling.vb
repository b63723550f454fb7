' Fills the form's combo boxes with option lists and default selections for digital inputs,
' digital outputs, the eight sender groups, the harmonic channel, the twelve user-page parameters
' and the unit functionality, and lets the digital-input masked text boxes accept non-ASCII text.
' The digital binders scan only the first child container of each tab page and pick combo boxes by
' a substring of their name, while the other binders name each combo box directly. Every binder
' catches any exception and reports it only when verbose is set, so a failure silently stops the
' rest of that binder. HandleRequest runs the one action chosen by RequestType, then clears
' FastRqstRspns and RequestPending and, for most requests, restarts PollingTimer. Configuration
' mode is guarded by CheckPassWord, which records success in CnfgModeEnable.
Namespace D9001D
Partial Public Class MainFrm_D545
    Inherits Form


    'digital input masked text boxes ---start DigInStrASCII()
    Private Sub DigInStrASCII()
        Try
            Dim DigTab As New TabControl
            Dim DIGTabPg As TabPage
            Dim MaskTxtBx As MaskedTextBox
            DigTab = TbCntrl_DigINCnfg
            For Each DIGTabPg In DigTab.TabPages
                ' Only the direct children of each page's first control are visited; a page with
                ' no child controls throws here, which ends the whole scan through the Catch
                ' below.
                For Each Cntrl As Control In DIGTabPg.Controls(0).Controls
                    If TypeOf Cntrl Is MaskedTextBox Then
                        MaskTxtBx = Cntrl
                        ' With AsciiOnly off, the mask accepts characters outside the ASCII range.
                        MaskTxtBx.AsciiOnly = False
                    End If
                Next
            Next
        Catch ex As Exception
            If verbose Then MsgBox("DigInStrASCII() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub
    'digital input masked text boxes ---end

    'digital input ---start DataBndDigIN()
    Private Sub DataBndDigIN()
        Try
            ' VB arrays are declared by upper bound, so this holds five pages, indexes 0 to 4,
            ' matching the loop below.
            Dim TabPageBuf(4) As TabPage
            Dim CntrlGrpArr As Control
            Dim CmbBx As ComboBox

            TabPageBuf(0) = TbPg_DigINStd1Cnfg
            TabPageBuf(1) = TbPg_DigINExt1Cnfg
            TabPageBuf(2) = TbPg_DigINExt2Cnfg
            TabPageBuf(3) = TbPg_DigINExt3Cnfg
            TabPageBuf(4) = TbPg_DigINExt4Cnfg

            For TbCntr = 0 To 4
                For Each CntrlGrpArr In TabPageBuf(TbCntr).Controls(0).Controls
                    If TypeOf CntrlGrpArr Is ComboBox Then

                        ' InStr is 1-based and returns 0 only when the text is absent, so a match
                        ' anywhere in the control name counts; a name that holds more than one of
                        ' these substrings takes the first branch that matches.
                        If InStr(CntrlGrpArr.Name, "CmbBx_Cnfg_Fnc_DigIN") <> 0 Then
                            CmbBx = CntrlGrpArr
                            ' Items are appended, not replaced, so calling this binder a second
                            ' time would list every entry twice.
                            CmbBx.Items.AddRange(DigINDefStr)
                            ' The default is the second entry, so DigINDefStr needs at least two
                            ' items; with fewer, the setter throws and the Catch skips every
                            ' remaining combo box.
                            CmbBx.SelectedIndex = 1

                        ElseIf InStr(CntrlGrpArr.Name, "CmbBx_Cnfg_Ltch_DigIN") <> 0 Then
                            CmbBx = CntrlGrpArr
                            ' Each combo kind takes its own entry of InCnfgStr, indexes 1 to 6 in
                            ' the order latch, alarm, sample, contact, switch, delay; entry 0 is
                            ' not used by this binder.
                            CmbBx.Items.AddRange(InCnfgStr(1))
                            CmbBx.SelectedIndex = 0

                        ElseIf InStr(CntrlGrpArr.Name, "CmbBx_Cnfg_Alrm_DigIN") <> 0 Then
                            CmbBx = CntrlGrpArr
                            CmbBx.Items.AddRange(InCnfgStr(2))
                            CmbBx.SelectedIndex = 0

                        ElseIf InStr(CntrlGrpArr.Name, "CmbBx_Cnfg_Smpl_DigIN") <> 0 Then
                            CmbBx = CntrlGrpArr
                            CmbBx.Items.AddRange(InCnfgStr(3))
                            CmbBx.SelectedIndex = 0

                        ElseIf InStr(CntrlGrpArr.Name, "CmbBx_Cnfg_Cntc_DigIN") <> 0 Then
                            CmbBx = CntrlGrpArr
                            CmbBx.Items.AddRange(InCnfgStr(4))
                            CmbBx.SelectedIndex = 0

                        ElseIf InStr(CntrlGrpArr.Name, "CmbBx_Cnfg_Swtc_DigIN") <> 0 Then
                            CmbBx = CntrlGrpArr
                            CmbBx.Items.AddRange(InCnfgStr(5))
                            CmbBx.SelectedIndex = 0

                        ElseIf InStr(CntrlGrpArr.Name, "CmbBx_Cnfg_IDly_DigIN") <> 0 Then
                            CmbBx = CntrlGrpArr
                            CmbBx.Items.AddRange(InCnfgStr(6))
                            CmbBx.SelectedIndex = 0
                        End If



                    End If
                Next
            Next

        Catch ex As Exception
            If verbose Then MsgBox("DataBndDigIN() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub
    'digital input ---end

    'digital output ---start  DataBndDigOUT()
    Private Sub DataBndDigOUT()
        Try
            ' Upper bound 3 gives four pages: three output pages and the LED page.
            Dim TabPageBuf(3) As TabPage
            Dim CntrlGrpArr As Control
            Dim CmbBx As ComboBox

            TabPageBuf(0) = TbPg_DigOUTStdCnfg
            TabPageBuf(1) = TbPg_DigOUTExt1Cnfg
            TabPageBuf(2) = TbPg_DigOUTExt2Cnfg

            TabPageBuf(3) = TbPg_DigOUTLedCnfg

            ' AlarmsStringForOutPuts is built from the same four arrays in the same order as each
            ' function combo below, so a combo's SelectedIndex also indexes this list; for
            ' example, if DigOUTDefStr has 3 entries, the first shutdown entry sits at index 3 in
            ' both. Each call appends to the list again.
            AlarmsStringForOutPuts.AddRange(DigOUTDefStr)
            AlarmsStringForOutPuts.AddRange(DigOUTShtDwnDefStr)
            AlarmsStringForOutPuts.AddRange(DigOUTLdDmpDefStr)
            AlarmsStringForOutPuts.AddRange(DigOUTWarnDefStr)


            For TbCntr = 0 To 3
                For Each CntrlGrpArr In TabPageBuf(TbCntr).Controls(0).Controls
                    If TypeOf CntrlGrpArr Is ComboBox Then

                        If InStr(CntrlGrpArr.Name, "CmbBx_Cnfg_Fnc_DigOUT") <> 0 Then
                            CmbBx = CntrlGrpArr
                            ' Concatenating the four arrays keeps one index space for all output
                            ' functions; reordering these calls would break the match with
                            ' AlarmsStringForOutPuts.
                            CmbBx.Items.AddRange(DigOUTDefStr)
                            CmbBx.Items.AddRange(DigOUTShtDwnDefStr)
                            CmbBx.Items.AddRange(DigOUTLdDmpDefStr)
                            CmbBx.Items.AddRange(DigOUTWarnDefStr)
                            CmbBx.SelectedIndex = 0

                        End If
                    End If
                Next
            Next

        Catch ex As Exception
            If verbose Then MsgBox("  DataBndDigOUT() : --->" + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub
    'digital output ---end

    'analog input ---start  DataBndAnIN()
    Private Sub DataBndAnIN()
        Try
            ' The same pattern repeats for senders 1 to 8: sender type from SenderNameStr, then
            ' alarm type, alarm handling and open alarm from SndCnfgStr entries 2, 3 and 4, each
            ' defaulting to the first item.
            CmbBx_SndTyp_Snd1.Items.AddRange(SenderNameStr)
            CmbBx_SndTyp_Snd1.SelectedIndex = 0

            CmbBx_AlrmTyp_Snd1.Items.AddRange((SndCnfgStr(2)))
            CmbBx_AlrmTyp_Snd1.SelectedIndex = 0
            CmbBx_AlrmHndl_Snd1.Items.AddRange((SndCnfgStr(3)))
            CmbBx_AlrmHndl_Snd1.SelectedIndex = 0
            CmbBx_OpnAlrm_Snd1.Items.AddRange((SndCnfgStr(4)))
            CmbBx_OpnAlrm_Snd1.SelectedIndex = 0

            CmbBx_SndTyp_Snd2.Items.AddRange(SenderNameStr)
            CmbBx_SndTyp_Snd2.SelectedIndex = 0

            CmbBx_AlrmTyp_Snd2.Items.AddRange((SndCnfgStr(2)))
            CmbBx_AlrmTyp_Snd2.SelectedIndex = 0
            CmbBx_AlrmHndl_Snd2.Items.AddRange((SndCnfgStr(3)))
            CmbBx_AlrmHndl_Snd2.SelectedIndex = 0
            CmbBx_OpnAlrm_Snd2.Items.AddRange((SndCnfgStr(4)))
            CmbBx_OpnAlrm_Snd2.SelectedIndex = 0

            CmbBx_SndTyp_Snd3.Items.AddRange(SenderNameStr)
            CmbBx_SndTyp_Snd3.SelectedIndex = 0

            CmbBx_AlrmTyp_Snd3.Items.AddRange((SndCnfgStr(2)))
            CmbBx_AlrmTyp_Snd3.SelectedIndex = 0
            CmbBx_AlrmHndl_Snd3.Items.AddRange((SndCnfgStr(3)))
            CmbBx_AlrmHndl_Snd3.SelectedIndex = 0
            CmbBx_OpnAlrm_Snd3.Items.AddRange((SndCnfgStr(4)))
            CmbBx_OpnAlrm_Snd3.SelectedIndex = 0

            CmbBx_SndTyp_Snd4.Items.AddRange(SenderNameStr)
            CmbBx_SndTyp_Snd4.SelectedIndex = 0

            CmbBx_AlrmTyp_Snd4.Items.AddRange((SndCnfgStr(2)))
            CmbBx_AlrmTyp_Snd4.SelectedIndex = 0
            CmbBx_AlrmHndl_Snd4.Items.AddRange((SndCnfgStr(3)))
            CmbBx_AlrmHndl_Snd4.SelectedIndex = 0
            CmbBx_OpnAlrm_Snd4.Items.AddRange((SndCnfgStr(4)))
            CmbBx_OpnAlrm_Snd4.SelectedIndex = 0

            CmbBx_SndTyp_Snd5.Items.AddRange(SenderNameStr)
            CmbBx_SndTyp_Snd5.SelectedIndex = 0

            CmbBx_AlrmTyp_Snd5.Items.AddRange((SndCnfgStr(2)))
            CmbBx_AlrmTyp_Snd5.SelectedIndex = 0
            CmbBx_AlrmHndl_Snd5.Items.AddRange((SndCnfgStr(3)))
            CmbBx_AlrmHndl_Snd5.SelectedIndex = 0
            CmbBx_OpnAlrm_Snd5.Items.AddRange((SndCnfgStr(4)))
            CmbBx_OpnAlrm_Snd5.SelectedIndex = 0

            CmbBx_SndTyp_Snd6.Items.AddRange(SenderNameStr)
            CmbBx_SndTyp_Snd6.SelectedIndex = 0

            CmbBx_AlrmTyp_Snd6.Items.AddRange((SndCnfgStr(2)))
            CmbBx_AlrmTyp_Snd6.SelectedIndex = 0
            CmbBx_AlrmHndl_Snd6.Items.AddRange((SndCnfgStr(3)))
            CmbBx_AlrmHndl_Snd6.SelectedIndex = 0
            CmbBx_OpnAlrm_Snd6.Items.AddRange((SndCnfgStr(4)))
            CmbBx_OpnAlrm_Snd6.SelectedIndex = 0

            CmbBx_SndTyp_Snd7.Items.AddRange(SenderNameStr)
            CmbBx_SndTyp_Snd7.SelectedIndex = 0

            CmbBx_AlrmTyp_Snd7.Items.AddRange((SndCnfgStr(2)))
            CmbBx_AlrmTyp_Snd7.SelectedIndex = 0
            CmbBx_AlrmHndl_Snd7.Items.AddRange((SndCnfgStr(3)))
            CmbBx_AlrmHndl_Snd7.SelectedIndex = 0
            CmbBx_OpnAlrm_Snd7.Items.AddRange((SndCnfgStr(4)))
            CmbBx_OpnAlrm_Snd7.SelectedIndex = 0

            CmbBx_SndTyp_Snd8.Items.AddRange(SenderNameStr)
            CmbBx_SndTyp_Snd8.SelectedIndex = 0

            CmbBx_AlrmTyp_Snd8.Items.AddRange((SndCnfgStr(2)))
            CmbBx_AlrmTyp_Snd8.SelectedIndex = 0
            CmbBx_AlrmHndl_Snd8.Items.AddRange((SndCnfgStr(3)))
            CmbBx_AlrmHndl_Snd8.SelectedIndex = 0
            CmbBx_OpnAlrm_Snd8.Items.AddRange((SndCnfgStr(4)))
            CmbBx_OpnAlrm_Snd8.SelectedIndex = 0
        Catch ex As Exception
            If verbose Then MsgBox("DataBndAnIN() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub
    'analog input ---end

    'Miscellaneous ---start  DataBndMisc()
    Private Sub DataBndMisc()
        Try
            CmbBx_HarmChnIx.Items.AddRange(HarmLableStr)
            ' HarmChnIx must lie within HarmLableStr's range; otherwise the setter throws and the
            ' error is only shown when verbose is set.
            CmbBx_HarmChnIx.SelectedIndex = HarmChnIx
        Catch ex As Exception
            If verbose Then MsgBox("DataBndMisc() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub
    'Miscellaneous ---end

    'user pages second tab ---start  DataBindUsrPg()
    Private Sub DataBindUsrPg()
        Try
            ' Clearing first makes this binder repeatable, unlike the digital binders, which only
            ' append.
            CmbBx_Scd_UsrPg_Prm1.Items.Clear()
            CmbBx_Scd_UsrPg_Prm1.Items.AddRange(UsrPgPrmStr)
            ' UsrPgPrmIxBuf holds the saved selection for each of the twelve parameter slots,
            ' index 0 for slot 1 through index 11 for slot 12.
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
            ' Runs only after all twelve combos are set, so an exception in any combo above also
            ' skips updating every label through SetUsrPgSdwLblIx.
            For UsrPgLblCntr = 0 To 11
                SetUsrPgSdwLblIx(UsrPgLblCntr, UsrPgPrmIxBuf(UsrPgLblCntr))
            Next

        Catch ex As Exception
            If verbose Then MsgBox(" DataBindUsrPg() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub
    'user pages second tab ---end


    Private Sub SetRelatedDataBind()
        Try
            ' Only the D7 and D5 device types load a unit functionality list; D9000T1_B and any
            ' other value leave the combo box exactly as it was.
            Select Case (DeviceType)
                Case MBVariable.DeviceEnum.D9001D7
                    CmbBx_Cnfg_UntFnctntly.Items.Clear()
                    CmbBx_Cnfg_UntFnctntly.Items.AddRange(UntFunct_D7)
                    CmbBx_Cnfg_UntFnctntly.SelectedIndex = 0
                Case MBVariable.DeviceEnum.D9000T1_B  ' =0,

                Case MBVariable.DeviceEnum.D9001D5
                    CmbBx_Cnfg_UntFnctntly.Items.Clear()
                    CmbBx_Cnfg_UntFnctntly.Items.AddRange(UntFunct_D5)
                    CmbBx_Cnfg_UntFnctntly.SelectedIndex = 0

            End Select

        Catch ex As Exception
            If verbose Then MsgBox("SetRelatedDataBind() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    'Find index of related Sender name  by (Key)---START
    Private Sub FindIndexSetSenderTable(ByVal SndInpTypeStr As String, ByVal SndPgIxTmp As Integer)
        ' -1 marks that no sender group with the given name was found.
        Dim GroupIndexTmp As Integer = -1
        Try
            ' The loop does not stop at a match, so if several entries share the same name, the
            ' key of the last one enumerated wins.
            For Each item As KeyValuePair(Of Integer, String) In allSenderDict
                If item.Value = SndInpTypeStr Then
                    GroupIndexTmp = item.Key
                End If
            Next
            ' With no matching name, SndTable is left untouched for this page.
            If GroupIndexTmp <> -1 Then
                Dim SndListCntr As Integer = 0
                ' Each key/value pair fills one row of the page's table, key in column 0 and value
                ' in column 1; a group of 3 pairs fills rows 0 to 2, and later rows keep their old
                ' contents. A missing group key or more pairs than the table's second dimension
                ' throws, leaving any rows already written in place.
                For Each item As KeyValuePair(Of Integer, Integer) In listOfSenderValuesDict.Item(GroupIndexTmp)
                    SndTable(SndPgIxTmp, SndListCntr, 0) = item.Key
                    SndTable(SndPgIxTmp, SndListCntr, 1) = item.Value
                    SndListCntr = SndListCntr + 1
                Next
            End If
        Catch ex As Exception
            If verbose Then MessageBox.Show("MainFrmm/FindIndexSetSenderTable()-->" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    'Find index of related Sender name  by (Key)---END


    Private Sub SetScale_THD_Graph(ByVal ScaleIx As Integer)
        ' The scale value itself becomes the Y-axis maximum; up to and including 40 the grid steps
        ' by 5 (30 gives 6 lines), above 40 by 10 (100 gives 10 lines).
        THDChart.ChartAreas(0).AxisY.Maximum = ScaleIx
        If ScaleIx <= 40 Then
            THDChart.ChartAreas(0).AxisY.MajorGrid.Interval = 5
        ElseIf ScaleIx > 40 Then
            THDChart.ChartAreas(0).AxisY.MajorGrid.Interval = 10
        End If
    End Sub



    ''' <summary>
    ''' There is no Try here, so an exception from any handler propagates with RequestPending still
    ''' set and PollingTimer not restarted; a RequestType outside 0 to 17 does nothing and also
    ''' leaves RequestPending unchanged.
    ''' </summary>
    Private Sub HandleRequest()
        Select Case (RequestType)

            Case 0  'change harmonic channel
                ' After changing the channel, the harmonic channel buttons are re-enabled as well
                ' as polling.
                FastRqstRspns = False
                ChngHarmChn()
                RequestPending = False
                PollingTimer.Start()
                BtnHarmChn_Enbl(True)

            Case 1  'change to configuration mode
                FastRqstRspns = False
                ' The password is asked only while protection is on and configuration mode has not
                ' been unlocked; once CheckPassWord succeeds, CnfgModeEnable stays true and later
                ' requests go straight to the tab.
                If PassPrtctEnbl And Not CnfgModeEnable Then
                    If CheckPassWord() Then
                        ' CheckPassWord has already selected tab 1 or 0; this call then moves to
                        ' the requested tab MainTabIx on success.
                        SlctMainTab(MainTabIx)
                    Else
                        SlctMainTab(0)
                    End If
                Else
                    SlctMainTab(MainTabIx)
                End If
                ' Unlike most cases, this one does not restart PollingTimer.
                RequestPending = False

            Case 2

                FastRqstRspns = False
                ReadFromDevice()
                RequestPending = False
                PollingTimer.Start()

            Case 3

                FastRqstRspns = False
                ReadFromFile()
                RequestPending = False
                PollingTimer.Start()

            Case 4

                FastRqstRspns = False
                WriteToDevice()
                RequestPending = False
                PollingTimer.Start()

            Case 5

                FastRqstRspns = False
                WriteToFile()
                RequestPending = False
                PollingTimer.Start()

            Case 6
                FastRqstRspns = False
                ' CounterResetIndex must already be set by the caller before this request is
                ' raised, since the handler receives it here.
                CountersReset(CounterResetIndex)
                RequestPending = False
                PollingTimer.Start()


            Case 7
                FastRqstRspns = False
                EventRead()
                RequestPending = False
                PollingTimer.Start()


            Case 8
                FastRqstRspns = False
                EventWriteToFile()
                RequestPending = False
                PollingTimer.Start()


            Case 9
                FastRqstRspns = False
                SetDeviceTime()
                RequestPending = False
                PollingTimer.Start()




            ' Boot mode is the other case that leaves PollingTimer stopped after clearing
            ' RequestPending.
            Case 10
                FastRqstRspns = False
                SetDeviceBootMode()
                RequestPending = False


            Case 11
                FastRqstRspns = False
                OpenConnectionFrame()
                RequestPending = False
                PollingTimer.Start()

            Case 12
                FastRqstRspns = False
                ' SimButton, like CounterSetAddr and CounterSetVal below, is read from form state
                ' when the request runs, not when it is queued.
                SendSimulateButton(SimButton)
                RequestPending = False
                PollingTimer.Start()

            Case 13
                FastRqstRspns = False
                WriteMainsCounters(CounterSetAddr, CounterSetVal)
                RequestPending = False
                PollingTimer.Start()

            Case 14
                FastRqstRspns = False
                LngReadFromDevice()
                RequestPending = False
                PollingTimer.Start()

            Case 15
                FastRqstRspns = False
                WriteLngToFile()
                RequestPending = False
                PollingTimer.Start()

            Case 16
                FastRqstRspns = False
                UploadLanguage()
                RequestPending = False
                PollingTimer.Start()

            Case 17
                FastRqstRspns = False
                UploadUserOutputs()

                RequestPending = False
                PollingTimer.Start()

        End Select
    End Sub


    ''' <summary>
    ''' Shows the password dialog modally, then reads its match result once it closes; success
    ''' selects tab 1 and unlocks configuration mode, failure selects tab 0 and locks it again, and
    ''' the return value equals the new CnfgModeEnable.
    ''' </summary>
    Private Function CheckPassWord() As Boolean
        Dim PassSetCorrectly As Boolean = False

        ' ShowDialog blocks until the dialog closes, so GetSetPassMatch is read only after the
        ' user has finished.
        passForm.ShowDialog()

        If passForm.GetSetPassMatch = True Then

            SlctMainTab(1)
            CnfgModeEnable = True
            PassSetCorrectly = True
        Else

            SlctMainTab(0)
            ' A failed attempt relocks configuration mode even if it had been unlocked before.
            CnfgModeEnable = False
            PassSetCorrectly = False

        End If
        Return PassSetCorrectly
    End Function


End Class
End Namespace
