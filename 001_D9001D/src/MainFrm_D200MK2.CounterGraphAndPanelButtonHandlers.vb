' Event handlers on the main form turn user actions into work for the rest of the form. Selecting
' a communication tab moves the configuration tree's selection. Action buttons queue device work
' by setting the shared fields RequestType, RequestPending and FastRqstRspns, with
' CounterResetIndex choosing which counter a reset applies to. Combo boxes swap wiring pictures,
' and the sender graph buttons open one shared chart dialog and then rebuild the input-type list.
' Paired numeric up-downs and track bars copy values to each other. Most handlers act only while
' AllEvntEnb is True, and the panel buttons act only while SimButEnb is True, passing a bit value
' to PrepareSimButton and choosing images from DevLedSts.
Imports System.Xml.Serialization
Namespace D9001D
Partial Public Class MainFrm_D200MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Maps each communication tab to a child of the top-level tree node at index 7, in tab order 0
    ''' to 6. A tab that matches none of the names leaves SelectedNode unchanged, but the tree still
    ''' gets focus.
    ''' </summary>
    Private Sub TbCntrl_CommCnfg_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles TbCntrl_CommCnfg.SelectedIndexChanged
        If AllEvntEnb = True Then
            Dim strSlctdTbName As String = TbCntrl_CommCnfg.SelectedTab.Name
            If strSlctdTbName = TbPg_ComCnfgOpt1.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(7).Nodes.Item(0)
            ElseIf strSlctdTbName = TbPg_ComCnfgOpt2.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(7).Nodes.Item(1)
            ElseIf strSlctdTbName = TbPg_ComCnfgEmail.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(7).Nodes.Item(2)
            ElseIf strSlctdTbName = TbPg_ComCnfgGsm.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(7).Nodes.Item(3)
            ElseIf strSlctdTbName = TbPg_ComCnfgRS485.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(7).Nodes.Item(4)
            ElseIf strSlctdTbName = TbPg_ComCnfgWifi.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(7).Nodes.Item(5)
            ElseIf strSlctdTbName = TbPg_ComCnfgEthr.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(7).Nodes.Item(6)
            End If
            ' Moves focus to the tree so the node picked above becomes the active selection there.
            TrVw_MainConfig.Select()
        End If
    End Sub

    ''' <summary>
    ''' `=` binds tighter than `And`, so the test reads ScanModeActive And (ConnectStatus = True),
    ''' and both sides are evaluated. When both hold, the write is queued as request type 5 instead
    ''' of running at once. Otherwise WriteToFile runs directly on the UI thread.
    ''' </summary>
    Private Sub Btn_WrToFile_Click(sender As System.Object, e As System.EventArgs) Handles Btn_WrToFile.Click
        If ScanModeActive And ConnectStatus = True Then
            RequestType = 5
            RequestPending = True
            FastRqstRspns = True
        Else
            WriteToFile()
        End If
    End Sub
    ''' <summary>
    ''' Unlike the write button, reading always queues request type 2, whatever the scan or
    ''' connection state.
    ''' </summary>
    Private Sub Btn_RdFrmDev_Click(sender As System.Object, e As System.EventArgs) Handles Btn_RdFrmDev.Click
        RequestType = 2
        RequestPending = True
        FastRqstRspns = True
    End Sub
    ' =================================================================================================================================
    ' REST GEN & ENGINE COUNTERS
    ' =================================================================================================================================
    Private Sub Btn_Rst_GenRun_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Rst_GenRun.Click
        ' Every reset button sends request type 6 and differs only in CounterResetIndex. The index
        ' is written first, so it is already in place when RequestPending turns True.
        CounterResetIndex = 1
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub
    Private Sub Btn_Rst_GenCrnk_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Rst_GenCrnk.Click
        CounterResetIndex = 2
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub
    Private Sub Btn_Rst_GenkW_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Rst_GenkW.Click
        ' Index 3 is skipped: the run and crank buttons send 1 and 2, and this one sends 4.
        CounterResetIndex = 4
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub
    Private Sub Btn_Rst_GenkVArI_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Rst_GenkVArI.Click
        CounterResetIndex = 5
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub

    Private Sub Btn_Rst_GenkVArC_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Rst_GenkVArC.Click
        CounterResetIndex = 6
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub
    Private Sub Btn_Rst_EngSrv1_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Rst_EngSrv1.Click
        CounterResetIndex = 7
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub
    Private Sub Btn_Rst_EngSrv2_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Rst_EngSrv2.Click
        ' No button here sends index 8; the first service button sends 7 and this one sends 9.
        CounterResetIndex = 9
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub
    Private Sub Btn_Rst_EngHrs3_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Rst_EngHrs3.Click
        ' No button here sends index 10; this one sends 11.
        CounterResetIndex = 11
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub
    Private Sub Btn_Rst_AllCntrs_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Rst_AllCntrs.Click
        ' The all-counters button sends 13; indices 3, 8, 10 and 12 are not sent by any button in
        ' this file.
        CounterResetIndex = 13
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub

    ' =================================================================================================================================
    ' Configuration: Mains Selection
    ' =================================================================================================================================
    Private Sub CmbBx_Cnfg_Mains_ConTyp_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_Cnfg_Mains_ConTyp.SelectedIndexChanged
        If AllEvntEnb = True Then
            ' Selected index 0 to 7 picks a wiring picture. An index of -1 (nothing selected), or
            ' any index above 7, matches no Case, so the previous picture stays.
            Select Case CmbBx_Cnfg_Mains_ConTyp.SelectedIndex
                Case 0
                    PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_2P3WL1L2
                Case 1
                    PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_2P3WL1L3
                Case 2
                    PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_3P3W
                Case 3
                    PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_3P3WL1L2CT
                Case 4
                    PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_3P3WL1L3CT
                Case 5
                    PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_3P4WS
                Case 6
                    PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_3P4WD
                Case 7
                    PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_1P2W
            End Select
        End If
    End Sub
    Private Sub CmbBx_Cnfg_Gens_ConTyp_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_Cnfg_Gens_ConTyp.SelectedIndexChanged
        If AllEvntEnb = True Then
            ' Uses the same index-to-picture table as the mains combo box. The generator list
            ' therefore has to keep the same item order as the mains list for its pictures to
            ' match.
            Select Case CmbBx_Cnfg_Gens_ConTyp.SelectedIndex
                Case 0
                    PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.CnTyp_2P3WL1L2
                Case 1
                    PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.CnTyp_2P3WL1L3
                Case 2
                    PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.CnTyp_3P3W
                Case 3
                    PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.CnTyp_3P3WL1L2CT
                Case 4
                    PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.CnTyp_3P3WL1L3CT
                Case 5
                    PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.CnTyp_3P4WS
                Case 6
                    PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.CnTyp_3P4WD
                Case 7
                    PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.CnTyp_1P2W
            End Select
        End If
    End Sub
    Private Sub Btn_Snd1_GrphEdit_Click(sender As System.Object, e As System.EventArgs) Handles Btn_GrphEdit_Snd1.Click
        If AllEvntEnb = True Then
            ' Both indices are saved before the dialog opens, because the input-type list is
            ' cleared and refilled afterwards. The saved input-type index is then restored into
            ' the new list.
            Dim intInpTypIndx As Integer = CmbBx_InpTyp_Snd1.SelectedIndex
            Dim intSndrTypIndx As Integer = CmbBx_SndTyp_Snd1.SelectedIndex
            ' The kind code is worked out from the sender type selected before the dialog opens. 0
            ' picks the SndPresTypeStrXML list, 1 picks SndTempTypeStrXML and 2 picks
            ' SndPercTypeStrXML.
            Dim intAnlgTyp As Integer = FindSelectAnalogInputType(intSndrTypIndx)
            ' SndPgIx 0 marks the first sender. The page index and SndTable are handed to the
            ' shared objSenderChart_Glb before ShowDialog.
            SndPgIx = 0
            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable
            ' ShowDialog is modal, so the list rebuild below runs only after the chart dialog is
            ' closed.
            objSenderChart_Glb.ShowDialog()
            ' If the kind code is not 0, 1 or 2, the list is left empty and no index is restored.
            CmbBx_InpTyp_Snd1.Items.Clear()
            If intAnlgTyp = 0 Then
                CmbBx_InpTyp_Snd1.Items.AddRange((SndPresTypeStrXML.ToArray))
                CmbBx_InpTyp_Snd1.SelectedIndex = intInpTypIndx
            ElseIf intAnlgTyp = 1 Then
                CmbBx_InpTyp_Snd1.Items.AddRange((SndTempTypeStrXML.ToArray))
                CmbBx_InpTyp_Snd1.SelectedIndex = intInpTypIndx
            ElseIf intAnlgTyp = 2 Then
                CmbBx_InpTyp_Snd1.Items.AddRange((SndPercTypeStrXML.ToArray))
                CmbBx_InpTyp_Snd1.SelectedIndex = intInpTypIndx
            End If
            ' Called with the same page index, so it applies to the sender whose chart was just
            ' edited.
            SetMaxValSndCntrl(SndPgIx)
        End If
    End Sub
    ''' <summary>
    ''' Same flow as the first sender, with SndPgIx 1 and the second sender's combo boxes.
    ''' </summary>
    Private Sub Btn_Snd2_GrphEdit_Click(sender As System.Object, e As System.EventArgs) Handles Btn_GrphEdit_Snd2.Click
        If AllEvntEnb = True Then
            Dim intInpTypIndx As Integer = CmbBx_InpTyp_Snd2.SelectedIndex
            Dim intSndrTypIndx As Integer = CmbBx_SndTyp_Snd2.SelectedIndex
            Dim intAnlgTyp As Integer = FindSelectAnalogInputType(intSndrTypIndx)
            SndPgIx = 1
            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable
            objSenderChart_Glb.ShowDialog()
            CmbBx_InpTyp_Snd2.Items.Clear()
            If intAnlgTyp = 0 Then
                CmbBx_InpTyp_Snd2.Items.AddRange((SndPresTypeStrXML.ToArray))
                CmbBx_InpTyp_Snd2.SelectedIndex = intInpTypIndx
            ElseIf intAnlgTyp = 1 Then
                CmbBx_InpTyp_Snd2.Items.AddRange((SndTempTypeStrXML.ToArray))
                CmbBx_InpTyp_Snd2.SelectedIndex = intInpTypIndx
            ElseIf intAnlgTyp = 2 Then
                CmbBx_InpTyp_Snd2.Items.AddRange((SndPercTypeStrXML.ToArray))
                CmbBx_InpTyp_Snd2.SelectedIndex = intInpTypIndx
            End If
            SetMaxValSndCntrl(SndPgIx)
        End If
    End Sub
    ''' <summary>
    ''' Same flow as the first sender, with SndPgIx 2 and the third sender's combo boxes.
    ''' </summary>
    Private Sub Btn_Snd3_GrphEdit_Click(sender As System.Object, e As System.EventArgs) Handles Btn_GrphEdit_Snd3.Click
        If AllEvntEnb = True Then
            Dim intInpTypIndx As Integer = CmbBx_InpTyp_Snd3.SelectedIndex
            Dim intSndrTypIndx As Integer = CmbBx_SndTyp_Snd3.SelectedIndex
            Dim intAnlgTyp As Integer = FindSelectAnalogInputType(intSndrTypIndx)
            SndPgIx = 2
            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable
            objSenderChart_Glb.ShowDialog()
            CmbBx_InpTyp_Snd3.Items.Clear()
            If intAnlgTyp = 0 Then
                CmbBx_InpTyp_Snd3.Items.AddRange((SndPresTypeStrXML.ToArray))
                CmbBx_InpTyp_Snd3.SelectedIndex = intInpTypIndx
            ElseIf intAnlgTyp = 1 Then
                CmbBx_InpTyp_Snd3.Items.AddRange((SndTempTypeStrXML.ToArray))
                CmbBx_InpTyp_Snd3.SelectedIndex = intInpTypIndx
            ElseIf intAnlgTyp = 2 Then
                CmbBx_InpTyp_Snd3.Items.AddRange((SndPercTypeStrXML.ToArray))
                CmbBx_InpTyp_Snd3.SelectedIndex = intInpTypIndx
            End If
            SetMaxValSndCntrl(SndPgIx)
        End If
    End Sub
    ''' <summary>
    ''' The scale rises in steps of 10. The `&lt;= 90` guard makes 100 the highest value reached
    ''' from multiples of 10: 90 goes to 100, and at 100 nothing happens. The new value is applied
    ''' to the graph and stored in My.Settings.THDSclIx_UsrSet.
    ''' </summary>
    Private Sub Btn_THD_Graph_Scl_Up_Click(sender As System.Object, e As System.EventArgs) Handles Btn_THD_Graph_Scl_Up.Click
        If AllEvntEnb = True Then
            If THDChrtSclIx <= 90 Then
                THDChrtSclIx += 10
                SetScale_THD_Graph(THDChrtSclIx)
                My.Settings.THDSclIx_UsrSet = THDChrtSclIx
            End If
        End If
    End Sub
    Private Sub Btn_THD_Graph_Scl_Dwn_Click(sender As System.Object, e As System.EventArgs) Handles Btn_THD_Graph_Scl_Dwn.Click
        If AllEvntEnb = True Then
            ' The scale falls in steps of 10, and the `>= 20` guard stops at 10: 20 goes to 10,
            ' and at 10 nothing happens. A value that is not a multiple of 10, such as 95, cannot
            ' go up and goes down to 85.
            If THDChrtSclIx >= 20 Then
                THDChrtSclIx -= 10
                SetScale_THD_Graph(THDChrtSclIx)
                My.Settings.THDSclIx_UsrSet = THDChrtSclIx
            End If
        End If
    End Sub
    ''' <summary>
    ''' The handler name does not match the control; the Handles clause decides which control it
    ''' serves. The up-down's ValueChanged sets the bar, and the bar's Scroll sets the up-down.
    ''' Scroll fires only when the user moves the slider, not when Value is set in code, so the copy
    ''' does not bounce back.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdAd1_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_MultiLoadSubstract.ValueChanged
        If AllEvntEnb = True Then
            ' Assigning the up-down's Decimal value to the track bar's Integer Value relies on
            ' implicit conversion, which rounds any fraction to the nearest even whole number.
            trcBrCntrl_MultiLoadSubstraction.Value = NumUpDwn_MultiLoadSubstract.Value
        End If
    End Sub
    ''' <summary>
    ''' Writing the up-down here raises its ValueChanged, which sets the bar to the value it already
    ''' has. That raises no Scroll, so the exchange ends.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnLdAd1_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBrCntrl_MultiLoadSubstraction.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_MultiLoadSubstract.Value = trcBrCntrl_MultiLoadSubstraction.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_PriorToTransfer_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_PriorToTransfer_Tmr.ValueChanged
        If AllEvntEnb = True Then
            ' Sets the bar, which raises the bar's ValueChanged below and writes the same value
            ' back into the up-down.
            TrckBr_Cnfg_PriorToTransfer_Tmr.Value = NumUpDwn_Cnfg_PriorToTransfer_Tmr.Value
        End If
    End Sub
    ''' <summary>
    ''' Uses ValueChanged instead of Scroll and has no AllEvntEnb check. It therefore also runs when
    ''' the bar is set from code, including from the handler above. The loop stops because writing
    ''' an equal value into the up-down raises no further ValueChanged.
    ''' </summary>
    Private Sub TrckBr_Cnfg_PriorToTransfer_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_PriorToTransfer_Tmr.ValueChanged
        NumUpDwn_Cnfg_PriorToTransfer_Tmr.Value = TrckBr_Cnfg_PriorToTransfer_Tmr.Value
    End Sub
    ''' <summary>
    ''' Again the handler name differs from the control; this pair serves the multi-load add up-down
    ''' and bar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdSb1_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_MultiLoadAdd.ValueChanged
        If AllEvntEnb = True Then
            trcBrCntrl_MultiLoadAdd.Value = NumUpDwn_MultiLoadAdd.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnLdSb1_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBrCntrl_MultiLoadAdd.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_MultiLoadAdd.Value = trcBrCntrl_MultiLoadAdd.Value
        End If
    End Sub
    ''' <summary>
    ''' Same mirroring for the subtraction start pair, served by a handler whose name does not match
    ''' it.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdSb4_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_MultiLoadSubstractionStart.ValueChanged
        If AllEvntEnb = True Then
            trcBrCntrl_MultiLoadSubstractionStart.Value = NumUpDwn_MultiLoadSubstractionStart.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnLdSb4_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBrCntrl_MultiLoadSubstractionStart.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_MultiLoadSubstractionStart.Value = trcBrCntrl_MultiLoadSubstractionStart.Value
        End If
    End Sub
    ''' <summary>
    ''' Same mirroring for the subtraction wait pair.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdAd5_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_MultiLoadSubstractionWait.ValueChanged
        If AllEvntEnb = True Then
            trcBrCntrl_MultiLoadSubstractionWait.Value = NumUpDwn_MultiLoadSubstractionWait.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnLdAd5_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBrCntrl_MultiLoadSubstractionWait.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_MultiLoadSubstractionWait.Value = trcBrCntrl_MultiLoadSubstractionWait.Value
        End If
    End Sub
    ''' <summary>
    ''' Same mirroring for the add start pair.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdSb5_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_MultiLoadAddStart.ValueChanged
        If AllEvntEnb = True Then
            trcBrCntrl_MultiLoadAddStart.Value = NumUpDwn_MultiLoadAddStart.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnLdSb5_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBrCntrl_MultiLoadAddStart.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_MultiLoadAddStart.Value = trcBrCntrl_MultiLoadAddStart.Value
        End If
    End Sub
    ''' <summary>
    ''' Same mirroring for the add wait pair.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnMulLdDly_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_MultiLoadAddWait.ValueChanged
        If AllEvntEnb = True Then
            trcBrCntrl_MultiLoadAddWait.Value = NumUpDwn_MultiLoadAddWait.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnMulLdDly_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBrCntrl_MultiLoadAddWait.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_MultiLoadAddWait.Value = trcBrCntrl_MultiLoadAddWait.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_DtLogPeriod_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_DtLogPeriod.ValueChanged
        If AllEvntEnb = True Then
            ' Same one-to-one mirroring, but with explicit CInt and CDec conversions in place of
            ' implicit ones.
            TrckBr_Cnfg_DtLogPeriod.Value = CInt(NumUpDwn_Cnfg_DtLogPeriod.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_DtLogPeriod_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_DtLogPeriod.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_DtLogPeriod.Value = CDec(TrckBr_Cnfg_DtLogPeriod.Value)
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_Eng_BatChrgVlt_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_BatChrgVlt.ValueChanged
        If AllEvntEnb = True Then
            ' The bar holds tenths of the up-down value: 13.5 in the up-down becomes 135 on the
            ' bar.
            TrckBr_Cnfg_Eng_BatChrgVlt.Value = NumUpDwn_Cnfg_Eng_BatChrgVlt.Value * 10
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Eng_BatChrgVlt_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_Eng_BatChrgVlt.Scroll
        If AllEvntEnb = True Then
            ' CDec keeps the division in Decimal, so bar value 135 gives back exactly 13.5 in the
            ' up-down.
            NumUpDwn_Cnfg_Eng_BatChrgVlt.Value = CDec(TrckBr_Cnfg_Eng_BatChrgVlt.Value) / 10
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_Eng_BatChrgTmr_Leave(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_BatChrgTmr.Leave
        If AllEvntEnb = True Then
            ' Runs on Leave, so the value is adjusted only when focus leaves the box, not on every
            ' keystroke. The value is passed to ClmpValue with 0.5D and 1, and the result is
            ' written back, which then updates the bar through ValueChanged below.
            NumUpDwn_Cnfg_Eng_BatChrgTmr.Value = ClmpValue(NumUpDwn_Cnfg_Eng_BatChrgTmr.Value, 0.5D, 1)
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_Eng_BatChrgTmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_BatChrgTmr.ValueChanged
        If AllEvntEnb = True Then
            ' The bar holds twice the up-down value: 2.5 becomes 5 on the bar.
            TrckBr_Cnfg_Eng_BatChrgTmr.Value = NumUpDwn_Cnfg_Eng_BatChrgTmr.Value * 2
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Eng_BatChrgTmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_Eng_BatChrgTmr.Scroll
        If AllEvntEnb = True Then
            ' Divides by 2 in Decimal, so bar value 5 gives back 2.5 in the up-down.
            NumUpDwn_Cnfg_Eng_BatChrgTmr.Value = CDec(TrckBr_Cnfg_Eng_BatChrgTmr.Value) / 2
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_FillOutTmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_FillOutTmr.ValueChanged
        If AllEvntEnb = True Then
            ' This pair copies values one-to-one, with no scaling.
            TrckBr_Cnfg_FillOutTmr.Value = NumUpDwn_Cnfg_FillOutTmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_FillOutTmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_FillOutTmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_FillOutTmr.Value = TrckBr_Cnfg_FillOutTmr.Value
        End If
    End Sub
    ' =====================================================================
    ' BUTTON SIMULATION
    ' =======================================================================
    ' DOWN BUTTON
    Private Sub Btn_Pnl_Down_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Pnl_Down.Click
        If SimButEnb = True Then
            ' Each panel button passes a different single-bit value: Down 1024, Up 512, Left 256,
            ' Right 128, MC 64, GC 32, Test 8 and Auto 4. Value 16 is not sent by any button in
            ' this file.
            PrepareSimButton(1024)
        End If
    End Sub
    Private Sub Btn_Pnl_Down_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Down.MouseDown
        Try
            ' The image handlers do not check SimButEnb, so the pressed image shows even when the
            ' click itself is ignored. Image index 1 is the pressed image and 0 the released one.
            ' Any exception from the image lookup is caught and discarded, so the previous image
            ' stays.
            Btn_Pnl_Down.BackgroundImage = MyBtnImg.DownBtnImg(1)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub Btn_Pnl_Down_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Down.MouseUp
        Try
            Btn_Pnl_Down.BackgroundImage = MyBtnImg.DownBtnImg(0)
        Catch ex As Exception

        End Try
    End Sub
    ' LEFT BUTTON
    Private Sub Btn_Pnl_Left_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Pnl_Left.Click
        If SimButEnb = True Then
            PrepareSimButton(256)
        End If
    End Sub
    Private Sub Btn_Pnl_Left_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Left.MouseDown
        Try
            ' Left uses the MenuMnsBtnImg set, with index 1 for pressed and 0 for released.
            Btn_Pnl_Left.BackgroundImage = MyBtnImg.MenuMnsBtnImg(1)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub Btn_Pnl_Left_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Left.MouseUp
        Try
            Btn_Pnl_Left.BackgroundImage = MyBtnImg.MenuMnsBtnImg(0)
        Catch ex As Exception

        End Try
    End Sub
    ' RIGHT BUTTON
    Private Sub Btn_Pnl_Right_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Pnl_Right.Click
        If SimButEnb = True Then
            PrepareSimButton(128)
        End If
    End Sub
    Private Sub Btn_Pnl_Right_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Right.MouseDown
        Try
            ' Right uses the MenuPlsBtnImg set, with the same pressed and released indices.
            Btn_Pnl_Right.BackgroundImage = MyBtnImg.MenuPlsBtnImg(1)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub Btn_Pnl_Right_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Right.MouseUp
        Try
            Btn_Pnl_Right.BackgroundImage = MyBtnImg.MenuPlsBtnImg(0)
        Catch ex As Exception

        End Try
    End Sub
    ' UP BUTTON
    Private Sub Btn_Pnl_Up_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Pnl_Up.Click
        If SimButEnb = True Then
            PrepareSimButton(512)
        End If
    End Sub
    Private Sub Btn_Pnl_Up_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Up.MouseDown
        Try
            ' Up uses the UpBtnImg set, with index 1 for pressed and 0 for released.
            Btn_Pnl_Up.BackgroundImage = MyBtnImg.UpBtnImg(1)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub Btn_Pnl_Up_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Up.MouseUp
        Try
            Btn_Pnl_Up.BackgroundImage = MyBtnImg.UpBtnImg(0)
        Catch ex As Exception

        End Try
    End Sub
    ' MC BUTTON
    Private Sub Btn_Pnl_MC_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Pnl_MC.Click
        If SimButEnb = True Then
            PrepareSimButton(64)
        End If
    End Sub
    Private Sub Btn_Pnl_MC_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_MC.MouseDown
        Try
            Dim intMCInd As Integer = 0
            Dim intOFFInd As Integer = 0
            ' MC chooses from six images. If DevLedSts(14) is nonzero, that case takes priority
            ' and gives image 5 pressed and 4 released. Otherwise DevLedSts(12) decides: 0 gives
            ' images 1 and 0, and any other value gives 3 and 2. For example, DevLedSts(14)=0 and
            ' DevLedSts(12)=1 gives 3 on mouse down and 2 on mouse up.
            intMCInd = DevLedSts(12)
            intOFFInd = DevLedSts(14)
            If intOFFInd <> 0 Then
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(5)
            ElseIf intMCInd = 0 Then
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(1)
            Else
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(3)
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub Btn_Pnl_MC_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_MC.MouseUp
        Try
            Dim intMCInd As Integer = 0
            Dim intOFFInd As Integer = 0
            ' Repeats the MouseDown checks in the same order, picking the even (released) image of
            ' the matching pair.
            intMCInd = DevLedSts(12)
            intOFFInd = DevLedSts(14)
            If intOFFInd <> 0 Then
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(4)
            ElseIf intMCInd = 0 Then
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(0)
            Else
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(2)
            End If
        Catch ex As Exception

        End Try
    End Sub
    ' GC BUTTON
    Private Sub Btn_Pnl_GC_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Pnl_GC.Click
        If SimButEnb = True Then
            PrepareSimButton(32)
        End If
    End Sub
    Private Sub Btn_Pnl_GC_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_GC.MouseDown
        Try
            Dim intGCInd As Integer = 0
            ' GC reads DevLedSts(7). A value of 0 gives images 1 pressed and 0 released; any other
            ' value gives 3 and 2.
            intGCInd = DevLedSts(7)
            If intGCInd = 0 Then
                Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(1)
            Else
                Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(3)
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub Btn_Pnl_GC_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_GC.MouseUp
        Try
            Dim intGCInd As Integer = 0
            ' Reads DevLedSts(7) again at release, so the image follows any change in that value
            ' made while the button was held.
            intGCInd = DevLedSts(7)
            If intGCInd = 0 Then
                Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(0)
            Else
                Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(2)
            End If
        Catch ex As Exception

        End Try
    End Sub
    ' TEST BUTTON
    Private Sub Btn_Pnl_Test_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Pnl_Test.Click
        If SimButEnb = True Then
            PrepareSimButton(8)
        End If
    End Sub
    Private Sub Btn_Pnl_Test_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Test.MouseDown
        Try
            Dim intTestInd As Integer = 0
            ' Test follows the same pattern as GC, but reads DevLedSts(8).
            intTestInd = DevLedSts(8)
            If intTestInd = 0 Then
                Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(1)
            Else
                Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(3)
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub Btn_Pnl_Test_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Test.MouseUp
        Try
            Dim intTestInd As Integer = 0
            intTestInd = DevLedSts(8)
            If intTestInd = 0 Then
                Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(0)
            Else
                Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(2)
            End If
        Catch ex As Exception

        End Try
    End Sub
    ' AUTO BUTTON
    Private Sub Btn_Pnl_Auto_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Pnl_Auto.Click
        If SimButEnb = True Then
            PrepareSimButton(4)
        End If
    End Sub
    Private Sub Btn_Pnl_Auto_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Auto.MouseDown
        Try
            Dim intAutoInd As Integer = 0
            ' Auto follows the same pattern, reading DevLedSts(10): 0 gives AutoBtnImg(1) when
            ' pressed, and any other value gives AutoBtnImg(3).
            intAutoInd = DevLedSts(10)
            If intAutoInd = 0 Then
                Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(1)
            Else
                Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(3)
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
End Namespace
