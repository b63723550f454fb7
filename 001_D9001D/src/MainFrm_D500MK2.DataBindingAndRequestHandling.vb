' Fills the main form's configuration combo boxes from shared string tables and gives each a
' default selection. It also copies one sender's alarm table from lookup dictionaries, sets the
' THD chart's Y scale, and carries out a queued request. Data moves one way, from arrays such as
' DigINDefStr, InCnfgStr, SndCnfgStr and UsrPgPrmStr into each box's Items. Except for the
' user-page and functionality boxes, Items are appended without clearing, so a second call of an
' init method adds the lists again. HandleRequest picks one action by RequestType, then clears
' RequestPending and, in most cases, restarts PollingTimer. Every init method swallows its
' exceptions, because its message box sits behind a constant False test.
Imports System.Text
Imports System.IO.Ports
Imports System.Math
Imports D9001D.ModbusFun
Imports D9001D.MBVariable
Imports D9001D.VBMath
Imports System.Windows.Forms.DataVisualization.Charting

Namespace D9001D
Partial Public Class MainFrm_D500MK2
    Inherits Form


#Region "MAIN FORM FUNCTIONS"

    ' SET DATA 
#Region "DATA INIT FUNCTIONS"

    ' INIT ASCII DISPLAY IN MASKED BOXES
    Private Sub DigInStrASCII()

        ' Only the first child container of each tab page (Controls(0)) is searched, so masked
        ' boxes placed directly on a page or nested deeper are not changed.
        Try

            Dim ctrl As Control
            Dim mskdTxtBx As MaskedTextBox
            Dim Tbcntrl As New TabControl
            Tbcntrl = TbCntrl_DigINCnfg
            For Each tbpg As TabPage In Tbcntrl.TabPages
                For Each ctrl In tbpg.Controls(0).Controls
                    If TypeOf (ctrl) Is MaskedTextBox Then
                        mskdTxtBx = DirectCast(ctrl, MaskedTextBox)
                        ' With AsciiOnly off, the masked boxes also accept characters outside the
                        ' ASCII range.
                        mskdTxtBx.AsciiOnly = False
                    End If
                Next
            Next


        Catch ex As Exception

            ' The condition is a constant False, so no message is ever shown: an exception ends
            ' the loops silently and leaves boxes not yet reached unchanged.
            If False Then
                MsgBox("DigInStrASCII() : ---> " + ex.Message, vbInformation, MsgBxPrgTitleStr)
            End If

        End Try

    End Sub

    Private Sub DataBndDigIN()

        Try

            Dim ctrl As Control
            Dim ComBox As ComboBox
            ' An upper bound of 5 gives six slots, 0 to 5, one per input configuration page,
            ' matching the loop below.
            Dim TbPg_ary(5) As TabPage
            ' PUT TABPAGES IN ARRAY 
            TbPg_ary(0) = TbPg_DigINStd1Cnfg
            TbPg_ary(1) = TbPg_DigINStd2Cnfg
            TbPg_ary(2) = TbPg_DigINExt1Cnfg
            TbPg_ary(3) = TbPg_DigINExt2Cnfg
            TbPg_ary(4) = TbPg_DigINExt3Cnfg
            TbPg_ary(5) = TbPg_DigINExt4Cnfg

            For TbPg_Indx = 0 To 5

                ' A page with no child controls makes Controls(0) throw, and the catch then skips
                ' every remaining page.
                For Each ctrl In TbPg_ary(TbPg_Indx).Controls(0).Controls

                    If TypeOf (ctrl) Is ComboBox Then


                        ' Select Case True runs the first case whose test is True; InStr returns
                        ' the 1-based position of the pattern in the control name, or 0 when it is
                        ' absent, so any name containing the pattern matches.
                        Select Case True

                            Case InStr(ctrl.Name, "CmbBx_Cnfg_Fnc_DigIN") <> 0

                                ComBox = DirectCast(ctrl, ComboBox)
                                ComBox.Items.AddRange(DigINDefStr)
                                ' The function box defaults to the second entry (index 1), unlike
                                ' the other boxes, so DigINDefStr needs at least two entries or
                                ' this line throws.
                                ComBox.SelectedIndex = 1

                            Case InStr(ctrl.Name, "CmbBx_Cnfg_Ltch_DigIN") <> 0

                                ComBox = DirectCast(ctrl, ComboBox)
                                ' Each attribute box draws on its own entry of InCnfgStr, 1 to 6;
                                ' entry 0 is not used by this method.
                                ComBox.Items.AddRange(InCnfgStr(1))
                                ComBox.SelectedIndex = 0

                            Case InStr(ctrl.Name, "CmbBx_Cnfg_Alrm_DigIN") <> 0

                                ComBox = DirectCast(ctrl, ComboBox)
                                ComBox.Items.AddRange(InCnfgStr(2))
                                ComBox.SelectedIndex = 0

                            Case InStr(ctrl.Name, "CmbBx_Cnfg_Smpl_DigIN") <> 0

                                ComBox = DirectCast(ctrl, ComboBox)
                                ComBox.Items.AddRange(InCnfgStr(3))
                                ComBox.SelectedIndex = 0

                            Case InStr(ctrl.Name, "CmbBx_Cnfg_Cntc_DigIN") <> 0

                                ComBox = DirectCast(ctrl, ComboBox)
                                ComBox.Items.AddRange(InCnfgStr(4))
                                ComBox.SelectedIndex = 0

                            Case InStr(ctrl.Name, "CmbBx_Cnfg_Swtc_DigIN") <> 0

                                ComBox = DirectCast(ctrl, ComboBox)
                                ComBox.Items.AddRange(InCnfgStr(5))
                                ComBox.SelectedIndex = 0

                            Case InStr(ctrl.Name, "CmbBx_Cnfg_IDly_DigIN") <> 0

                                ComBox = DirectCast(ctrl, ComboBox)
                                ComBox.Items.AddRange(InCnfgStr(6))
                                ComBox.SelectedIndex = 0

                        End Select

                    End If

                Next

            Next

        Catch ex As Exception

            If False Then
                MsgBox("DataBndDigIN() : ---> " + ex.Message, vbInformation, MsgBxPrgTitleStr)
            End If

        End Try

    End Sub

    Private Sub DataBndDigOUT()

        Try


            Dim ctrl As Control
            Dim ComBox As ComboBox
            ' Four slots, 0 to 3: two extension pages plus a standard and an LED page.
            Dim TbPg_Arry(3) As TabPage

            ' PUT TABPAGES IN ARRAY 
            TbPg_Arry(0) = TbPg_DigOUTStdCnfg
            TbPg_Arry(1) = TbPg_DigOUTExt1Cnfg
            TbPg_Arry(2) = TbPg_DigOUTExt2Cnfg
            TbPg_Arry(3) = TbPg_DigOUTLedCnfg
            ' The shared list gets the same four arrays in the same order as each function box
            ' below, so a box index also indexes this list; if DigOUTDefStr has 12 entries, index
            ' 12 is the first shutdown entry in both.
            AlarmsStringForOutPuts.AddRange(DigOUTDefStr)
            AlarmsStringForOutPuts.AddRange(DigOUTShtDwnDefStr)
            AlarmsStringForOutPuts.AddRange(DigOUTLdDmpDefStr)
            AlarmsStringForOutPuts.AddRange(DigOUTWarnDefStr)
            For TbPg_Indx = 0 To 3

                For Each ctrl In TbPg_Arry(TbPg_Indx).Controls(0).Controls
                    If TypeOf (ctrl) Is ComboBox Then


                        ' Only combo boxes whose names contain the output function pattern are
                        ' filled; any other combo box on these pages is left unchanged.
                        Select Case True

                            Case InStr(ctrl.Name, "CmbBx_Cnfg_Fnc_DigOUT") <> 0

                                ComBox = DirectCast(ctrl, ComboBox)
                                ComBox.Items.AddRange(DigOUTDefStr)
                                ComBox.Items.AddRange(DigOUTShtDwnDefStr)
                                ComBox.Items.AddRange(DigOUTLdDmpDefStr)
                                ComBox.Items.AddRange(DigOUTWarnDefStr)
                                ComBox.SelectedIndex = 0

                        End Select


                    End If
                Next

            Next

        Catch ex As Exception

            If False Then
                MsgBox("  DataBndDigOUT() : --->" + ex.Message, vbInformation, MsgBxPrgTitleStr)
            End If

        End Try

    End Sub

    Private Sub DataBndAnIN()
        Try

            ' All eight senders get identical lists; SelectedIndex 0 needs non-empty arrays, and a
            ' failure partway leaves the later senders' boxes empty.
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

            CmbBx_SndTyp_Snd4.Items.AddRange(SenderNameStr)
            CmbBx_SndTyp_Snd4.SelectedIndex = 0
            CmbBx_AlrmTyp_Snd4.Items.AddRange(SndCnfgStr(2))
            CmbBx_AlrmTyp_Snd4.SelectedIndex = 0
            CmbBx_AlrmHndl_Snd4.Items.AddRange(SndCnfgStr(3))
            CmbBx_AlrmHndl_Snd4.SelectedIndex = 0
            CmbBx_OpnAlrm_Snd4.Items.AddRange(SndCnfgStr(4))
            CmbBx_OpnAlrm_Snd4.SelectedIndex = 0

            CmbBx_SndTyp_Snd5.Items.AddRange(SenderNameStr)
            CmbBx_SndTyp_Snd5.SelectedIndex = 0
            CmbBx_AlrmTyp_Snd5.Items.AddRange(SndCnfgStr(2))
            CmbBx_AlrmTyp_Snd5.SelectedIndex = 0
            CmbBx_AlrmHndl_Snd5.Items.AddRange(SndCnfgStr(3))
            CmbBx_AlrmHndl_Snd5.SelectedIndex = 0
            CmbBx_OpnAlrm_Snd5.Items.AddRange(SndCnfgStr(4))
            CmbBx_OpnAlrm_Snd5.SelectedIndex = 0

            CmbBx_SndTyp_Snd6.Items.AddRange(SenderNameStr)
            CmbBx_SndTyp_Snd6.SelectedIndex = 0
            CmbBx_AlrmTyp_Snd6.Items.AddRange(SndCnfgStr(2))
            CmbBx_AlrmTyp_Snd6.SelectedIndex = 0
            CmbBx_AlrmHndl_Snd6.Items.AddRange(SndCnfgStr(3))
            CmbBx_AlrmHndl_Snd6.SelectedIndex = 0
            CmbBx_OpnAlrm_Snd6.Items.AddRange(SndCnfgStr(4))
            CmbBx_OpnAlrm_Snd6.SelectedIndex = 0

            CmbBx_SndTyp_Snd7.Items.AddRange(SenderNameStr)
            CmbBx_SndTyp_Snd7.SelectedIndex = 0
            CmbBx_AlrmTyp_Snd7.Items.AddRange(SndCnfgStr(2))
            CmbBx_AlrmTyp_Snd7.SelectedIndex = 0
            CmbBx_AlrmHndl_Snd7.Items.AddRange(SndCnfgStr(3))
            CmbBx_AlrmHndl_Snd7.SelectedIndex = 0
            CmbBx_OpnAlrm_Snd7.Items.AddRange(SndCnfgStr(4))
            CmbBx_OpnAlrm_Snd7.SelectedIndex = 0

            CmbBx_SndTyp_Snd8.Items.AddRange(SenderNameStr)
            CmbBx_SndTyp_Snd8.SelectedIndex = 0
            CmbBx_AlrmTyp_Snd8.Items.AddRange(SndCnfgStr(2))
            CmbBx_AlrmTyp_Snd8.SelectedIndex = 0
            CmbBx_AlrmHndl_Snd8.Items.AddRange(SndCnfgStr(3))
            CmbBx_AlrmHndl_Snd8.SelectedIndex = 0
            CmbBx_OpnAlrm_Snd8.Items.AddRange(SndCnfgStr(4))
            CmbBx_OpnAlrm_Snd8.SelectedIndex = 0

        Catch ex As Exception

            If False Then
                MsgBox("DataBndAnIN() : ---> " + ex.Message, vbInformation, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    ' DATA BIND HARMONIC GRAPH CHANNEL COMBO BOX 
    Private Sub DataBndMisc()
        Try

            ' DATA BIND HARMONIC GRAPH CHANNEL COMBO BOX 
            CmbBx_HarmChnIx.Items.AddRange(HarmLableStr)
            ' HarmChnIx must be between 0 and one less than the count of HarmLableStr, or the
            ' assignment throws and the box has no selection.
            CmbBx_HarmChnIx.SelectedIndex = HarmChnIx

        Catch ex As Exception

            If False Then
                MsgBox("DataBndMisc() : ---> " + ex.Message, vbInformation, MsgBxPrgTitleStr)
            End If

        End Try
    End Sub

    Private Sub DataBindUsrPg()

        Try
            ' Clearing first lets this method run again after UsrPgPrmIxBuf changes without the
            ' lists growing.
            CmbBx_Scd_UsrPg_Prm1.Items.Clear()
            CmbBx_Scd_UsrPg_Prm1.Items.AddRange(UsrPgPrmStr)
            ' Buffer slots 0 to 11 map in order to parameter boxes 1 to 12.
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

            ' Each of the twelve slots is passed to SetUsrPgSdwLblIx with the same stored index
            ' its box got; if any SelectedIndex above throws, this loop never runs.
            For UsrPg_Indx = 0 To 11
                SetUsrPgSdwLblIx(UsrPg_Indx, UsrPgPrmIxBuf(UsrPg_Indx))
            Next

        Catch ex As Exception
            If False Then
                MsgBox(" DataBindUsrPg() : ---> " + ex.Message, vbInformation, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    Private Sub SetRelatedDataBind()

        Try

            ' Type 0 and any value other than 1 or 2 leave the functionality box as it is; types 1
            ' and 2 both load UntFunct_D7.
            Select Case DeviceType

                Case 0

                Case 1

                    CmbBx_Cnfg_UntFnctntly.Items.Clear()
                    CmbBx_Cnfg_UntFnctntly.Items.AddRange(UntFunct_D7)
                    CmbBx_Cnfg_UntFnctntly.SelectedIndex = 0

                Case 2

                    CmbBx_Cnfg_UntFnctntly.Items.Clear()
                    CmbBx_Cnfg_UntFnctntly.Items.AddRange(UntFunct_D7)
                    CmbBx_Cnfg_UntFnctntly.SelectedIndex = 0

            End Select

        Catch ex As Exception

            If False Then
                MsgBox("SetRelatedDataBind() : ---> " + ex.Message, vbInformation, MsgBxPrgTitleStr)

            End If
        End Try

    End Sub

    Private Sub FindIndexSetSenderTable(ByVal SndInpTypeStr As String, ByVal SndPgIxTmp As Integer)

        Try
            ' -1 marks "not found", so a sender stored under key -1 would also be treated as
            ' absent.
            Dim index As Integer = -1
            ' The loop does not stop at a match, so if several entries carry the same name, the
            ' last one enumerated wins.
            For Each keyValuePair As KeyValuePair(Of Integer, String) In allSenderDict
                If (keyValuePair.Value = SndInpTypeStr) Then
                    index = keyValuePair.Key
                End If
            Next
            If (index <> -1) Then
                Dim alarmIndex = 0
                ' Pairs are copied in enumeration order, key to column 0 and value to column 1;
                ' pairs {10:200, 20:150} give SndTable(p,0,0)=10, (p,0,1)=200, (p,1,0)=20,
                ' (p,1,1)=150.
                For Each keyValuePair As KeyValuePair(Of Integer, Integer) In listOfSenderValuesDict(index)
                    ' CShort throws for values outside the Int16 range, and the catch leaves the
                    ' rows written so far in place; rows beyond the pair count keep their previous
                    ' contents.
                    SndTable(SndPgIxTmp, alarmIndex, 0) = CShort(keyValuePair.Key)
                    SndTable(SndPgIxTmp, alarmIndex, 1) = CShort(keyValuePair.Value)
                    alarmIndex += 1
                Next
            End If
        Catch ex As Exception

            If False Then
                MessageBox.Show("MainFrmm/FindIndexSetSenderTable()-->" + vbCrLf + ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        End Try
    End Sub
#End Region

    ''' <summary>
    ''' The Y maximum equals ScaleIx. Gridlines fall every 5 up to 40 and every 10 above it, so 40
    ''' gives 8 bands and 100 gives 10.
    ''' </summary>
    Private Sub SetScale_THD_Graph(ByVal ScaleIx As Integer)
        THDChart.ChartAreas(0).AxisY.Maximum = ScaleIx
        If ScaleIx <= 40 Then
            THDChart.ChartAreas(0).AxisY.MajorGrid.Interval = 5
        ElseIf ScaleIx > 40 Then
            THDChart.ChartAreas(0).AxisY.MajorGrid.Interval = 10
        End If

    End Sub

    Private Sub HandleRequest()

        ' A RequestType outside 0 to 17 does nothing and leaves RequestPending unchanged. With no
        ' Try here, an exception from an action also leaves RequestPending set and the timer not
        ' restarted.
        Select Case RequestType

            Case 0

                ' Each case clears the fast-response flag before its action and clears
                ' RequestPending only after the action returns, so the action runs while the
                ' request still counts as pending.
                MBVariable.FastRqstRspns = False
                ChngHarmChn()
                RequestPending = False
                PollingTimer.Start()
                ' Only this case re-enables the harmonic channel buttons after the channel change.
                BtnHarmChn_Enbl(True)

            Case 1

                MBVariable.FastRqstRspns = False
                ' The password dialog appears only when protection is on and configuration mode is
                ' not yet active; a successful check sets CnfgModeEnable, so later tab changes
                ' skip the dialog.
                If PassPrtctEnbl = True And CnfgModeEnable = False Then
                    If CheckPassWord() = True Then
                        SlctMainTab(MainTabIx)
                    Else
                        ' A failed check forces the first main tab, whatever tab was asked for.
                        SlctMainTab(0)
                    End If
                Else
                    SlctMainTab(MainTabIx)
                End If
                ' This case does not restart PollingTimer.
                RequestPending = False

            Case 2

                MBVariable.FastRqstRspns = False
                ReadFromDevice()
                RequestPending = False
                PollingTimer.Start()

            Case 3

                MBVariable.FastRqstRspns = False
                ReadFromFile()
                RequestPending = False
                PollingTimer.Start()

            Case 4

                MBVariable.FastRqstRspns = False
                WriteToDevice()
                RequestPending = False
                PollingTimer.Start()

            Case 5

                MBVariable.FastRqstRspns = False
                WriteToFile()
                RequestPending = False
                PollingTimer.Start()

            Case 6

                MBVariable.FastRqstRspns = False
                ' CounterResetIndex must be set before request 6 is queued; this case reads it and
                ' nothing else.
                CountersReset(CounterResetIndex)
                RequestPending = False
                PollingTimer.Start()

            Case 7

                MBVariable.FastRqstRspns = False
                EventRead()
                RequestPending = False
                PollingTimer.Start()

            Case 8

                MBVariable.FastRqstRspns = False
                EventWriteToFile()
                RequestPending = False
                PollingTimer.Start()

            Case 9

                MBVariable.FastRqstRspns = False
                SetDeviceTime()
                RequestPending = False
                PollingTimer.Start()

            Case 10

                MBVariable.FastRqstRspns = False
                SetDeviceBootMode()
                ' PollingTimer is not restarted here, so polling stays stopped after the boot-mode
                ' request.
                RequestPending = False

            Case 11

                MBVariable.FastRqstRspns = False
                OpenConnectionFrame()
                RequestPending = False
                PollingTimer.Start()

            Case 12

                MBVariable.FastRqstRspns = False
                ' SimButton must hold the button to simulate before request 12 is queued.
                SendSimulateButton(MBVariable.SimButton)
                RequestPending = False
                PollingTimer.Start()

            Case 13

                MBVariable.FastRqstRspns = False
                ' CounterSetAddr and CounterSetVal must both be set before request 13 is queued.
                WriteMainsCounters(CounterSetAddr, CounterSetVal)
                RequestPending = False
                PollingTimer.Start()

            Case 14

                MBVariable.FastRqstRspns = False
                LngReadFromDevice()
                RequestPending = False
                PollingTimer.Start()

            Case 15

                MBVariable.FastRqstRspns = False
                WriteLngToFile()
                RequestPending = False
                PollingTimer.Start()

            Case 16
                MBVariable.FastRqstRspns = False
                UploadLanguage()
                RequestPending = False
                PollingTimer.Start()

            Case 17
                MBVariable.FastRqstRspns = False
                UploadUserOutputs()
                RequestPending = False
                PollingTimer.Start()

        End Select
    End Sub
    ''' <summary>
    ''' This function checks whether the password matches and returns true if it matches.
    ''' </summary>
    Private Function CheckPassWord() As Boolean
        Dim result As Boolean = False
        ' ShowDialog blocks until the password form closes; the match result is then read back
        ' from that form.
        passForm.ShowDialog()
        If passForm.GetSetPassMatch() = True Then
            ' The tab and mode are set here as side effects; in request case 1 the caller then
            ' selects MainTabIx, replacing tab 1.
            SlctMainTab(1)
            CnfgModeEnable = True
            result = True
        Else
            SlctMainTab(0)
            CnfgModeEnable = False
            result = False
        End If
        Return result
    End Function
#End Region


End Class
End Namespace
