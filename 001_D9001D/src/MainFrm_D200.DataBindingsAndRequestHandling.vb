' Fills the configuration form's combo boxes with their item lists and default selections,
' disables the exercise schedule controls, copies sender tables, scales the THD chart and carries
' out queued requests. DataBndConfig calls SetRelatedDataBind first and RfrshDisplydVal last.
' HandleRequest branches on the shared RequestType, then clears RequestPending and, in most
' branches, restarts PollingTimer. Every binding method wraps its body in Try, and its message box
' sits under If False, so an exception ends the method silently at the failing step. Any controls
' after that step keep their previous state.
Imports System.Windows.Forms.DataVisualization.Charting
Namespace D9001D
Partial Public Class MainFrm_D200
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Setting SelectedIndex raises each combo box's SelectedIndexChanged handler, so the
    ''' assignment order here is also the order those handlers run. Index 0 needs at least one item
    ''' in the list. On an empty combo box the assignment throws, and the Catch then skips every
    ''' later control as well as RfrshDisplydVal.
    ''' </summary>
    Private Sub DataBndConfig()
        Try

            'CommonHeaderPgI
            CmbBx_Cnfg_GDefDsply.SelectedIndex = 0
            'CommonHeaderPgII
            CmbBx_Cnfg_Lng.SelectedIndex = 0
            ' Refills the unit function list for the current DeviceType before the rest of the
            ' header is set. It must run before RfrshDisplydVal so the refresh sees a populated
            ' list.
            SetRelatedDataBind()
            'CommonHeaderPgIII
            ChckBx_Cnfg_MdExrOnLd.Enabled = False
            'ButtonModeExercisePgI
            CmbBx_Cnfg_MdExrPrd.SelectedIndex = 0
            ' Each exercise schedule row has a period, week and day combo box plus start and
            ' duration pickers. All of them are reset to index 0 or left at their value, then
            ' disabled, so none can be edited after this runs.
            CmbBx_Cnfg_MdExrPrd.Enabled = False
            '-----
            'week 1
            CmbBx_Cnfg_MdExrWk1.SelectedIndex = 0
            CmbBx_Cnfg_MdExrWk1.Enabled = False
            'day 
            CmbBx_Cnfg_MdExrDay1.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay1.Enabled = False
            'time
            DtTmPckr_ExrStrTm1.Enabled = False
            DtTmPckr_ExrDrtTm1.Enabled = False
            '---
            'week 2
            CmbBx_Cnfg_MdExrWk2.SelectedIndex = 0
            CmbBx_Cnfg_MdExrWk2.Enabled = False
            'day 
            CmbBx_Cnfg_MdExrDay2.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay2.Enabled = False
            'time
            DtTmPckr_ExrStrTm2.Enabled = False
            DtTmPckr_ExrDrtTm2.Enabled = False
            '---
            'week 3
            CmbBx_Cnfg_MdExrWk3.SelectedIndex = 0
            CmbBx_Cnfg_MdExrWk3.Enabled = False
            'day 
            CmbBx_Cnfg_MdExrDay3.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay3.Enabled = False
            'time
            DtTmPckr_ExrStrTm3.Enabled = False
            DtTmPckr_ExrDrtTm3.Enabled = False
            '---
            'week 4
            CmbBx_Cnfg_MdExrWk4.SelectedIndex = 0
            CmbBx_Cnfg_MdExrWk4.Enabled = False
            'day 
            CmbBx_Cnfg_MdExrDay4.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay4.Enabled = False
            'time
            DtTmPckr_ExrStrTm4.Enabled = False
            DtTmPckr_ExrDrtTm4.Enabled = False
            '---
            'week 5
            CmbBx_Cnfg_MdExrWk5.SelectedIndex = 0
            CmbBx_Cnfg_MdExrWk5.Enabled = False
            'day 
            'time
            DtTmPckr_ExrStrTm5.Enabled = False
            DtTmPckr_ExrDrtTm5.Enabled = False
            CmbBx_Cnfg_MdExrDay5.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay5.Enabled = False
            '---
            'week 6
            CmbBx_Cnfg_MdExrWk6.SelectedIndex = 0
            CmbBx_Cnfg_MdExrWk6.Enabled = False
            'day 
            CmbBx_Cnfg_MdExrDay6.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay6.Enabled = False
            'time
            DtTmPckr_ExrStrTm6.Enabled = False
            DtTmPckr_ExrDrtTm6.Enabled = False
            '---
            'week 7
            CmbBx_Cnfg_MdExrWk7.SelectedIndex = 0
            CmbBx_Cnfg_MdExrWk7.Enabled = False
            'day 
            CmbBx_Cnfg_MdExrDay7.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay7.Enabled = False
            'time
            DtTmPckr_ExrStrTm7.Enabled = False
            DtTmPckr_ExrDrtTm7.Enabled = False
            '---
            'ButtonModeExercisePgI
            '-------------------------
            'ButtonModeEngineParameterPgII
            CmbBx_Cnfg_Mains_ConTyp.SelectedIndex = 0
            ' The picture is set directly rather than through a selection handler, so it matches
            ' index 0 even if SelectedIndexChanged did not run. The generator picture below is set
            ' the same way.
            PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_2P3WL1L2
            '----
            CmbBx_Cnfg_Gens_ConTyp.SelectedIndex = 0
            PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.CnTyp_2P3WL1L2
            '----
            CmbBx_Cnfg_GnUnBlAct.SelectedIndex = 0
            CmbBx_Cnfg_GnOvrCurAct.SelectedIndex = 0
            CmbBx_Cnfg_GnUnBlCurAct.SelectedIndex = 0
            '----
            CmbBx_Cnfg_MdmSlct.SelectedIndex = 0
            CmbBx_Cnfg_MdmBaud.SelectedIndex = 0
            '----
            CmbBx_PolNum_Rpm.SelectedIndex = 0
            '----
            CmbBx_LosSgnl_AlrmLvl.SelectedIndex = 0
            '----
            CmbBx_Cnfg_Srvc1_AlrmL.SelectedIndex = 0
            CmbBx_Cnfg_Srvc2_AlrmL.SelectedIndex = 0
            CmbBx_Cnfg_Srvc3_AlrmL.SelectedIndex = 0

            'ButtonModeEngineParameterPgII
            '-------------------------
            'ButtonModeJ1939SetPoint
            CmbBx_EngBrnd_J1939.Items.Clear()
            ' Clearing before AddRange lets this method run again without duplicating the engine
            ' brand and ECU type entries. The selections below are made only after both lists are
            ' filled.
            CmbBx_EngBrnd_J1939.Items.AddRange(J1939EngineBrandStr)
            CmbBx_EcuTyp_J1939.Items.Clear()
            CmbBx_EcuTyp_J1939.Items.AddRange(J1939EngineTypeStr)
            CmbBx_EngBrnd_J1939.SelectedIndex = 0
            CmbBx_EcuTyp_J1939.SelectedIndex = 0
            CmbBx_Cnfg_HAir_J1939_AlrmL.SelectedIndex = 0
            CmbBx_Cnfg_LCol_J1939_AlrmL.SelectedIndex = 0
            'ButtonModeJ1939SetPoint

            RfrshDisplydVal()
        Catch ex As Exception
            ' The condition is constant, so the message never shows and the error is swallowed.
            If False Then
                MsgBox("DataBndConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Walks every page of TbCntrl_DigINCnfg and sets AsciiOnly to False on each MaskedTextBox, so
    ''' those boxes accept non-ASCII characters.
    ''' </summary>
    Private Sub DigInStrASCII()
        Try
            Dim AllTabctrls As TabControl
            Dim M As Byte
            AllTabctrls = New TabControl
            AllTabctrls = TbCntrl_DigINCnfg
            M = 0
            For Each TbPg As TabPage In AllTabctrls.TabPages
                ' Only the children of the first control on each page are searched. A page with no
                ' controls throws here, which stops the walk for every remaining page.
                For Each Ctrlx As Control In TbPg.Controls(0).Controls
                    If TypeOf Ctrlx Is MaskedTextBox Then
                        Dim BtnTmp As MaskedTextBox = Ctrlx
                        BtnTmp.AsciiOnly = False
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
    ''' Only the first slot of the page array is filled and the loop runs just for M = 0, so only
    ''' TbPg_DigINStd1Cnfg is bound.
    ''' </summary>
    Private Sub DataBndDigIN()
        Try
            Dim M As Integer
            Dim AllTabctrls(5) As TabPage
            AllTabctrls(0) = TbPg_DigINStd1Cnfg
            For M = 0 To 0
                For Each Ctrlx As Control In AllTabctrls(M).Controls(0).Controls
                    If TypeOf Ctrlx Is ComboBox Then
                        ' InStr returns the 1-based match position, or 0 when there is no match,
                        ' and If treats nonzero as True. For example, "CmbBx_Cnfg_Fnc_DigIN3"
                        ' matches at position 1 and takes this branch.
                        If InStr(Ctrlx.Name, "CmbBx_Cnfg_Fnc_DigIN") Then
                            Dim BtnTmp As ComboBox = Ctrlx
                            BtnTmp.Items.AddRange(DigINDefStr)
                            ' The function combo box defaults to index 1, unlike the others, which
                            ' default to 0. Its list therefore needs at least two entries.
                            BtnTmp.SelectedIndex = 1
                        ElseIf InStr(Ctrlx.Name, "CmbBx_Cnfg_Ltch_DigIN") Then
                            Dim BtnTmp As ComboBox = Ctrlx
                            ' InCnfgStr entries 1 to 6 feed the six option combo boxes in a fixed
                            ' order. Nothing is cleared first, so a second call appends a second
                            ' copy of each list.
                            BtnTmp.Items.AddRange(InCnfgStr(1))
                            BtnTmp.SelectedIndex = 0
                        ElseIf InStr(Ctrlx.Name, "CmbBx_Cnfg_Alrm_DigIN") Then
                            Dim BtnTmp As ComboBox = Ctrlx
                            BtnTmp.Items.AddRange(InCnfgStr(2))
                            BtnTmp.SelectedIndex = 0
                        ElseIf InStr(Ctrlx.Name, "CmbBx_Cnfg_Smpl_DigIN") Then
                            Dim BtnTmp As ComboBox = Ctrlx
                            BtnTmp.Items.AddRange(InCnfgStr(3))
                            BtnTmp.SelectedIndex = 0
                        ElseIf InStr(Ctrlx.Name, "CmbBx_Cnfg_Cntc_DigIN") Then
                            Dim BtnTmp As ComboBox = Ctrlx
                            BtnTmp.Items.AddRange(InCnfgStr(4))
                            BtnTmp.SelectedIndex = 0
                        ElseIf InStr(Ctrlx.Name, "CmbBx_Cnfg_Swtc_DigIN") Then
                            Dim BtnTmp As ComboBox = Ctrlx
                            BtnTmp.Items.AddRange(InCnfgStr(5))
                            BtnTmp.SelectedIndex = 0
                        ElseIf InStr(Ctrlx.Name, "CmbBx_Cnfg_IDly_DigIN") Then
                            Dim BtnTmp As ComboBox = Ctrlx
                            BtnTmp.Items.AddRange(InCnfgStr(6))
                            BtnTmp.SelectedIndex = 0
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
    ''' Builds AlarmsStringForOutPuts from the same four arrays, in the same order, as each output
    ''' function combo box. A combo box index therefore points to the same entry in that list.
    ''' </summary>
    Private Sub DataBndDigOUT()
        Try
            Dim M As Integer
            Dim AllTabctrls(3) As TabPage
            AllTabctrls(0) = TbPg_DigOUTStdCnfg
            ' For example, if DigOUTDefStr has 10 entries, the first DigOUTShtDwnDefStr entry is
            ' at index 10 both here and in each combo box. The list is never cleared, so calling
            ' this twice doubles it and breaks that alignment.
            AlarmsStringForOutPuts.AddRange(DigOUTDefStr)
            AlarmsStringForOutPuts.AddRange(DigOUTShtDwnDefStr)
            AlarmsStringForOutPuts.AddRange(DigOUTLdDmpDefStr)
            AlarmsStringForOutPuts.AddRange(DigOUTWarnDefStr)
            For M = 0 To 0
                ' Only TbPg_DigOUTStdCnfg is bound, and only combo boxes whose names contain
                ' "CmbBx_Cnfg_Fnc_DigOUT" are filled.
                For Each Ctrlx As Control In AllTabctrls(M).Controls(0).Controls
                    If TypeOf Ctrlx Is ComboBox Then
                        If InStr(Ctrlx.Name, "CmbBx_Cnfg_Fnc_DigOUT") Then
                            Dim BtnTmp As ComboBox = Ctrlx
                            BtnTmp.Items.AddRange(DigOUTDefStr)
                            BtnTmp.Items.AddRange(DigOUTShtDwnDefStr)
                            BtnTmp.Items.AddRange(DigOUTLdDmpDefStr)
                            BtnTmp.Items.AddRange(DigOUTWarnDefStr)
                            BtnTmp.SelectedIndex = 0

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
    ''' Each of the three analog inputs gets the sender name list and SndCnfgStr entries 2, 3 and 4.
    ''' Every selection starts at index 0.
    ''' </summary>
    Private Sub DataBndAnIN()
        Try
            'ButtonModeAnalogInput
            'Analog Input 1
            CmbBx_SndTyp_Snd1.Items.AddRange(SenderNameStr)
            CmbBx_SndTyp_Snd1.SelectedIndex = 0

            ' Nothing is cleared beforehand, so repeated calls append duplicate items.
            CmbBx_AlrmTyp_Snd1.Items.AddRange(SndCnfgStr(2))
            CmbBx_AlrmTyp_Snd1.SelectedIndex = 0

            CmbBx_AlrmHndl_Snd1.Items.AddRange(SndCnfgStr(3))
            CmbBx_AlrmHndl_Snd1.SelectedIndex = 0

            CmbBx_OpnAlrm_Snd1.Items.AddRange(SndCnfgStr(4))
            CmbBx_OpnAlrm_Snd1.SelectedIndex = 0
            'Analog Input 2
            CmbBx_SndTyp_Snd2.Items.AddRange(SenderNameStr)
            CmbBx_SndTyp_Snd2.SelectedIndex = 0

            CmbBx_AlrmTyp_Snd2.Items.AddRange(SndCnfgStr(2))
            CmbBx_AlrmTyp_Snd2.SelectedIndex = 0

            CmbBx_AlrmHndl_Snd2.Items.AddRange(SndCnfgStr(3))
            CmbBx_AlrmHndl_Snd2.SelectedIndex = 0

            CmbBx_OpnAlrm_Snd2.Items.AddRange(SndCnfgStr(4))
            CmbBx_OpnAlrm_Snd2.SelectedIndex = 0
            'Analog Input 3
            CmbBx_SndTyp_Snd3.Items.AddRange(SenderNameStr)
            CmbBx_SndTyp_Snd3.SelectedIndex = 0

            CmbBx_AlrmTyp_Snd3.Items.AddRange(SndCnfgStr(2))
            CmbBx_AlrmTyp_Snd3.SelectedIndex = 0

            CmbBx_AlrmHndl_Snd3.Items.AddRange(SndCnfgStr(3))
            CmbBx_AlrmHndl_Snd3.SelectedIndex = 0

            CmbBx_OpnAlrm_Snd3.Items.AddRange(SndCnfgStr(4))
            CmbBx_OpnAlrm_Snd3.SelectedIndex = 0

            'ButtonModeAnalogInput

        Catch ex As Exception
            If False Then
                MsgBox("DataBndAnIN() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub
    Private Sub DataBndMisc()
        Try
            'ButtonModeMisc
            'HarmonicLable
            CmbBx_HarmChnIx.Items.AddRange(HarmLableStr)
            ' The selection comes from the stored HarmChnIx rather than a fixed default. A value
            ' outside HarmLableStr's range throws and leaves the box unselected.
            CmbBx_HarmChnIx.SelectedIndex = HarmChnIx
            'ButtonModeMisc
        Catch ex As Exception
            If False Then
                MsgBox("DataBndMisc() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Binds twelve user page parameter combo boxes to one shared list and restores each selection
    ''' from UsrPgPrmIxBuf(0) to (11), then updates the matching labels.
    ''' </summary>
    Private Sub DataBindUsrPg()
        Try
            Dim M As Integer
            CmbBx_Scd_UsrPg_Prm1.Items.Clear()
            CmbBx_Scd_UsrPg_Prm1.Items.AddRange(UsrPgPrmStr)
            ' If a stored index is out of range, the Catch skips all later combo boxes and the
            ' label loop.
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
            ' Runs only after all twelve selections succeed, passing the same stored indices to
            ' SetUsrPgSdwLblIx.
            For M = 0 To 11
                SetUsrPgSdwLblIx(M, UsrPgPrmIxBuf(M))
            Next
        Catch ex As Exception
            If False Then
                MsgBox(" DataBindUsrPg() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub
    'Add Unit Function
    Private Sub SetRelatedDataBind()
        Try
            ' DeviceType 1 loads UntFunct_D7, and 2 or 4 load UntFunct_D5. Any other value,
            ' including 0, leaves the list and selection unchanged.
            Select Case DeviceType
                Case 1
                    CmbBx_Cnfg_UntFnctntly.Items.Clear()
                    CmbBx_Cnfg_UntFnctntly.Items.AddRange(UntFunct_D7)
                    CmbBx_Cnfg_UntFnctntly.SelectedIndex = 0
                Case 0
                    'never Occur
                Case 2, 4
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
    ''' <summary>
    ''' Looks up the sender code whose name equals SndInpTypeStr, then copies that sender's
    ''' key/value pairs into rows 0, 1, 2 and so on of SndTable for page SndPgIxTmp.
    ''' </summary>
    Private Sub FindIndexSetSenderTable(ByVal SndInpTypeStr As String, ByVal SndPgIxTmp As Integer)
        Try

            Dim SenderCodeIx As Integer = -1
            ' The loop does not stop at a match, so if two codes share the name, the last one
            ' enumerated wins.
            For Each pair As KeyValuePair(Of Integer, String) In allSenderDict
                If pair.Value = SndInpTypeStr Then
                    SenderCodeIx = pair.Key
                End If
            Next
            ' When no name matches, SndTable is left untouched.
            If SenderCodeIx <> -1 Then
                Dim j As Integer = 0
                For Each pair As KeyValuePair(Of Integer, Integer) In listOfSenderValuesDict(SenderCodeIx)
                    ' Column 0 gets the key and column 1 the value. For example, pairs {0:10,
                    ' 50:200} fill row 0 with 0 and 10 and row 1 with 50 and 200. Rows beyond the
                    ' copied count keep their earlier contents.
                    SndTable(SndPgIxTmp, j, 0) = pair.Key
                    SndTable(SndPgIxTmp, j, 1) = pair.Value
                    j += 1
                Next
            End If
        Catch ex As Exception
            If False Then
                MessageBox.Show("MainFrm_D500/FindIndexSetSenderTable()-->" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' The Y axis maximum is ScaleIx itself. Grid spacing is 5 up to 40 and 10 above that, so a
    ''' scale of 30 gives 6 intervals and a scale of 100 gives 10.
    ''' </summary>
    Private Sub SetScale_THD_Graph(ByVal ScaleIx As Integer)
        THDChart.ChartAreas(0).AxisY.Maximum = ScaleIx
        If ScaleIx <= 40 Then
            THDChart.ChartAreas(0).AxisY.MajorGrid.Interval = 5
        ElseIf ScaleIx > 40 Then
            THDChart.ChartAreas(0).AxisY.MajorGrid.Interval = 10
        End If

    End Sub
    ''' <summary>
    ''' Carries out the action chosen by RequestType, clearing FastRqstRspns first and
    ''' RequestPending only after the action returns. There is no Try, so an exception leaves
    ''' RequestPending set and the timer stopped. A RequestType outside 0 to 17 does nothing.
    ''' </summary>
    Private Sub HandleRequest()
        Select Case RequestType
            Case 0
                FastRqstRspns = False
                ChngHarmChn()
                RequestPending = False
                PollingTimer.Start()
                ' Only the harmonic channel request re-enables the harmonic buttons.
                BtnHarmChn_Enbl(True)
            Case 1
                FastRqstRspns = False
                ' The password prompt appears only when protection is on and configuration mode is
                ' not yet enabled. After one success CnfgModeEnable stays True, so later tab
                ' changes skip the prompt.
                If PassPrtctEnbl And Not CnfgModeEnable Then
                    If CheckPassWord() Then
                        ' CheckPassWord has already selected tab 1. This call then moves to the
                        ' requested MainTabIx.
                        SlctMainTab(MainTabIx)
                    Else
                        SlctMainTab(0)
                    End If
                Else
                    SlctMainTab(MainTabIx)
                End If
                ' This branch does not restart PollingTimer.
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
                ' CounterResetIndex must be set before RequestType 6 is queued, because it is read
                ' here.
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

            Case 10
                FastRqstRspns = False
                ' The boot mode request does not restart PollingTimer either.
                SetDeviceBootMode()
                RequestPending = False

            Case 11
                FastRqstRspns = False
                OpenConnectionFrame()
                RequestPending = False
                PollingTimer.Start()

            Case 12
                FastRqstRspns = False
                ' SimButton, CounterSetAddr and CounterSetVal, the values these branches read, are
                ' all prepared by whoever queued the request.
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
    ''' Shows the password dialog modally and reads GetSetPassMatch after it closes. On a match it
    ''' selects tab 1 and enables configuration mode. Otherwise it returns to tab 0 and turns
    ''' configuration mode off. It returns whether the password matched.
    ''' </summary>
    Private Function CheckPassWord() As Boolean
        Dim StrTmp As Boolean = False
        passForm.ShowDialog()
        If passForm.GetSetPassMatch = True Then
            SlctMainTab(1)
            CnfgModeEnable = True
            StrTmp = True
        Else
            SlctMainTab(0)
            CnfgModeEnable = False
            StrTmp = False
        End If
        Return StrTmp
    End Function
End Class
End Namespace
