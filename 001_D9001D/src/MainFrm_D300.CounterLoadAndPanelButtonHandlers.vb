' Handles user actions on the main configuration form and works only on form fields and controls.
' Write-to-file, read-from-device and counter-reset buttons store a request in RequestType, set
' RequestPending and set MBVariable.FastRqstRspns, rather than doing the work here.
' Connection-type combo boxes swap diagram images, and the sender graph buttons open the shared
' objSenderChart_Glb dialog and then rebuild their input-type lists. NumericUpDown and TrackBar
' pairs copy values to each other, some with scaling. The simulator panel buttons pass a
' single-bit code to PrepareSimButton and swap their background images according to
' MBVariable.DevLedSts. Most handlers do nothing unless AllEvntEnb is True.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.IO
Imports System.IO.Ports
Namespace D9001D
Partial Public Class MainFrm_D300
#Region "Tab control Selected Index changed"
    ''' <summary>
    ''' Makes the tree view follow the selected communication tab by selecting a child of root node
    ''' 7, children 0 to 4 in tab order. Nodes(7).Nodes(n) throws ArgumentOutOfRangeException unless
    ''' the tree has at least eight roots and the eighth has at least five children.
    ''' </summary>
    Private Sub TbCntrl_CommCnfg_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TbCntrl_CommCnfg.SelectedIndexChanged
        If (AllEvntEnb = True) Then
            Select Case TbCntrl_CommCnfg.SelectedTab.Name
                Case TbPg_ComCnfgOpt1.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(7).Nodes(0)
                Case TbPg_ComCnfgOpt2.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(7).Nodes(1)
                Case TbPg_ComCnfgEmail.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(7).Nodes(2)
                Case TbPg_ComCnfgGsm.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(7).Nodes(3)
                Case TbPg_ComCnfgRS485.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(7).Nodes(4)
                ' Any other tab leaves the tree's current selection as it is.
                Case Else
            End Select
            ' The tree gets focus even when the Case Else branch changed nothing.
            TrVw_MainConfig.Select()
        End If
    End Sub
#End Region
#Region "Btn Write to File"
    Private Sub Btn_WrToFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_WrToFile.Click
        ' Both conditions must hold for the write to be queued. If scan mode is off or there is no
        ' connection, WriteToFile runs at once on the UI thread.
        If ((ScanModeActive = True) And (MBVariable.ConnectStatus = True)) Then

            ' Each request button follows the same order: RequestType first, then RequestPending,
            ' then FastRqstRspns. Keep that order, so the type is already in place when the
            ' pending flag is set.
            RequestType = Requests.Wr_To_File
            RequestPending = True
            MBVariable.FastRqstRspns = True
        Else
            WriteToFile()
        End If

    End Sub
#End Region
#Region "Btn Read from Device"
    Private Sub Btn_RdFrmDev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_RdFrmDev.Click
        ' Unlike the write button, a device read is always queued, without checking ScanModeActive
        ' or ConnectStatus.
        RequestType = Requests.Rd_Frm_Dev
        RequestPending = True
        MBVariable.FastRqstRspns = True
    End Sub
#End Region
#Region "Counters"
    ''' <summary>
    ''' Each counter reset button writes its code to the single shared CounterResetIndex and then
    ''' queues a CounterReset request. A second click before the first request is served overwrites
    ''' both the index and the request. The codes used in this region are 1, 2, 4, 5, 6, 7, 9, 11
    ''' and 13.
    ''' </summary>
    Private Sub Btn_Rst_GenRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Rst_GenRun.Click
        ' The index must be set before RequestPending is raised, so the request never carries the
        ' previous button's code.
        CounterResetIndex = 1
        RequestType = Requests.CounterReset
        RequestPending = True
        MBVariable.FastRqstRspns = True
    End Sub
    Private Sub Btn_Rst_GenCrnk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Rst_GenCrnk.Click
        ' Code 2. Code 3 is not sent by any button in this file.
        CounterResetIndex = 2
        RequestType = Requests.CounterReset
        RequestPending = True
        MBVariable.FastRqstRspns = True

    End Sub
    Private Sub Btn_Rst_GenkW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Rst_GenkW.Click
        ' Code 4.
        CounterResetIndex = 4
        RequestType = Requests.CounterReset
        RequestPending = True
        MBVariable.FastRqstRspns = True

    End Sub
    Private Sub Btn_Rst_GenkVArI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Rst_GenkVArI.Click
        ' Code 5.
        CounterResetIndex = 5
        RequestType = Requests.CounterReset
        RequestPending = True
        MBVariable.FastRqstRspns = True

    End Sub
    Private Sub Btn_Rst_GenkVArC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Rst_GenkVArC.Click
        ' Code 6.
        CounterResetIndex = 6
        RequestType = Requests.CounterReset
        RequestPending = True
        MBVariable.FastRqstRspns = True

    End Sub
    Private Sub Btn_Rst_EngSrv1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Rst_EngSrv1.Click
        ' Code 7.
        CounterResetIndex = 7
        RequestType = Requests.CounterReset
        RequestPending = True
        MBVariable.FastRqstRspns = True

    End Sub
    Private Sub Btn_Rst_EngSrv2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Rst_EngSrv2.Click
        ' Code 9. The codes skip 8 here, and later skip 10 and 12.
        CounterResetIndex = 9
        RequestType = Requests.CounterReset
        RequestPending = True
        MBVariable.FastRqstRspns = True

    End Sub
    Private Sub Btn_Rst_EngHrs3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Rst_EngHrs3.Click
        ' Code 11.
        CounterResetIndex = 11
        RequestType = Requests.CounterReset
        RequestPending = True
        MBVariable.FastRqstRspns = True

    End Sub
    Private Sub Btn_Rst_AllCntrs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Rst_AllCntrs.Click
        ' Code 13, sent by the reset-all button in place of several single codes.
        CounterResetIndex = 13
        RequestType = Requests.CounterReset
        RequestPending = True
        MBVariable.FastRqstRspns = True

    End Sub
#End Region
#Region "Dynamic PictureBox"
    ''' <summary>
    ''' The SelectedIndex is mapped straight to a resource image, so the order of the combo items
    ''' must match the Case order. For example, index 5 shows CnTyp_3P4WS. Any index outside 0 to 7,
    ''' including -1 when the list is cleared, keeps the previous image.
    ''' </summary>
    Private Sub CmbBx_Cnfg_Mains_ConTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Cnfg_Mains_ConTyp.SelectedIndexChanged
        If (AllEvntEnb = True) Then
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
                Case Else
            End Select
        End If
        Dim sdfLc As Integer
    End Sub
    ''' <summary>
    ''' Uses the same index-to-image mapping as the mains combo box. If the item lists change, keep
    ''' both Select blocks in step.
    ''' </summary>
    Private Sub CmbBx_Cnfg_Gens_ConTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Cnfg_Gens_ConTyp.SelectedIndexChanged
        If (AllEvntEnb = True) Then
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
                Case Else
            End Select
        End If
        Dim sdfLc As Integer
    End Sub
#End Region
#Region "Graph Edit Button"
    ''' <summary>
    ''' Opens the shared sender chart dialog on page 0. When the dialog closes, it rebuilds this
    ''' sender's input-type list from the category list that fits the sender type and restores the
    ''' previous selection. Both indices are read before the dialog opens, because the list is
    ''' cleared afterwards.
    ''' </summary>
    Private Sub Btn_Snd1_GrphEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_GrphEdit_Snd1.Click
        Dim SndTypIx_Lc As Integer
        Dim OldIndex_LC As Integer
        Dim AnalogPgIx_LC As Integer

        If (AllEvntEnb = True) Then

            OldIndex_LC = CmbBx_InpTyp_Snd1.SelectedIndex
            SndTypIx_Lc = CmbBx_SndTyp_Snd1.SelectedIndex

            ' A result of 0, 1 or 2 selects SndPresTypeStrXML, SndTempTypeStrXML or
            ' SndPercTypeStrXML below. Any other value leaves the input-type list empty after the
            ' Clear.
            AnalogPgIx_LC = FindSelectAnalogInputType(SndTypIx_Lc)

            ' SndPgIx is a form field, not a local, and the same value is passed to
            ' SetMaxValSndCntrl after the dialog. Sender 1 uses page 0, sender 2 page 1 and sender
            ' 3 page 2.
            SndPgIx = 0

            ' objSenderChart_Glb is one dialog instance shared by all three buttons. The page
            ' index and the table must be set on every click, before ShowDialog.
            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable
            ' ShowDialog is modal, so the lines below run only after the dialog has closed.
            objSenderChart_Glb.ShowDialog()

            ' Clear resets SelectedIndex to -1, which is why the old index was saved first.
            CmbBx_InpTyp_Snd1.Items.Clear()

            If (AnalogPgIx_LC = 0) Then
                ' The list is rebuilt from the current contents of the category list, so any
                ' change made to it while the dialog was open now appears in the combo box.
                CmbBx_InpTyp_Snd1.Items.AddRange(SndPresTypeStrXML.ToArray)
                ' If the rebuilt list has fewer items than OldIndex_LC + 1, this assignment throws
                ' ArgumentOutOfRangeException. A saved value of -1 (nothing selected) is accepted.
                CmbBx_InpTyp_Snd1.SelectedIndex = OldIndex_LC
            ElseIf (AnalogPgIx_LC = 1) Then
                CmbBx_InpTyp_Snd1.Items.AddRange(SndTempTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd1.SelectedIndex = OldIndex_LC
            ElseIf (AnalogPgIx_LC = 2) Then
                CmbBx_InpTyp_Snd1.Items.AddRange(SndPercTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd1.SelectedIndex = OldIndex_LC
            End If
            ' Recomputes the limits for this sender's page after the dialog has had the table.
            SetMaxValSndCntrl(SndPgIx)
        End If
    End Sub
    ''' <summary>
    ''' Same steps as the sender 1 button, but with page 1 and the Snd2 controls. Keep the three
    ''' graph handlers in step when changing any one of them.
    ''' </summary>
    Private Sub Btn_Snd2_GrphEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_GrphEdit_Snd2.Click
        Dim SndTypIx_Lc As Integer
        Dim OldIndex_LC As Integer
        Dim AnalogPgIx_LC As Integer
        If (AllEvntEnb = True) Then

            OldIndex_LC = CmbBx_InpTyp_Snd2.SelectedIndex
            SndTypIx_Lc = CmbBx_SndTyp_Snd2.SelectedIndex

            AnalogPgIx_LC = FindSelectAnalogInputType(SndTypIx_Lc)

            ' Page 1 belongs to sender 2.
            SndPgIx = 1

            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable
            objSenderChart_Glb.ShowDialog()

            CmbBx_InpTyp_Snd2.Items.Clear()

            If (AnalogPgIx_LC = 0) Then
                CmbBx_InpTyp_Snd2.Items.AddRange(SndPresTypeStrXML.ToArray)
                ' Throws if the rebuilt list is shorter than the saved index. -1 is accepted.
                CmbBx_InpTyp_Snd2.SelectedIndex = OldIndex_LC
            ElseIf (AnalogPgIx_LC = 1) Then
                CmbBx_InpTyp_Snd2.Items.AddRange(SndTempTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd2.SelectedIndex = OldIndex_LC
            ElseIf (AnalogPgIx_LC = 2) Then
                CmbBx_InpTyp_Snd2.Items.AddRange(SndPercTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd2.SelectedIndex = OldIndex_LC
            End If
            SetMaxValSndCntrl(SndPgIx)
        End If
    End Sub
    ''' <summary>
    ''' Same steps as the sender 1 button, but with page 2 and the Snd3 controls.
    ''' </summary>
    Private Sub Btn_Snd3_GrphEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_GrphEdit_Snd3.Click
        Dim SndTypIx_Lc As Integer
        Dim OldIndex_LC As Integer
        Dim AnalogPgIx_LC As Integer
        If (AllEvntEnb = True) Then

            OldIndex_LC = CmbBx_InpTyp_Snd3.SelectedIndex
            SndTypIx_Lc = CmbBx_SndTyp_Snd3.SelectedIndex

            AnalogPgIx_LC = FindSelectAnalogInputType(SndTypIx_Lc)

            ' Page 2 belongs to sender 3.
            SndPgIx = 2

            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable
            objSenderChart_Glb.ShowDialog()

            CmbBx_InpTyp_Snd3.Items.Clear()

            If (AnalogPgIx_LC = 0) Then
                CmbBx_InpTyp_Snd3.Items.AddRange(SndPresTypeStrXML.ToArray)
                ' Throws if the rebuilt list is shorter than the saved index. -1 is accepted.
                CmbBx_InpTyp_Snd3.SelectedIndex = OldIndex_LC
            ElseIf (AnalogPgIx_LC = 1) Then
                CmbBx_InpTyp_Snd3.Items.AddRange(SndTempTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd3.SelectedIndex = OldIndex_LC
            ElseIf (AnalogPgIx_LC = 2) Then
                CmbBx_InpTyp_Snd3.Items.AddRange(SndPercTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd3.SelectedIndex = OldIndex_LC
            End If
            SetMaxValSndCntrl(SndPgIx)
        End If
    End Sub

#End Region
#Region "DK THD Graph configuration Button"
    ''' <summary>
    ''' Raises the THD chart scale index by 10, then applies it and stores it in
    ''' My.Settings.THDSclIx_UsrSet. The guard allows a step only from 90 or less, so from 90 it
    ''' goes to 100 and then stops. A starting value of 95 cannot step up at all.
    ''' </summary>
    Private Sub Btn_THD_Graph_Scl_Up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_THD_Graph_Scl_Up.Click
        If (AllEvntEnb = True) Then
            If (THDChrtSclIx <= 90) Then
                THDChrtSclIx = THDChrtSclIx + 10
                SetScale_THD_Graph(THDChrtSclIx)
                ' The setting is only assigned here. Nothing in this handler calls
                ' My.Settings.Save.
                My.Settings.THDSclIx_UsrSet = THDChrtSclIx
            End If

        End If
    End Sub

    ''' <summary>
    ''' Lowers the index by 10 only while it is at least 20, so from 20 it goes to 10 and then
    ''' stops. An index that starts at 95 steps down through 85, 75 and so on to 15, which is below
    ''' 20, so it stops there.
    ''' </summary>
    Private Sub Btn_THD_Graph_Scl_Dwn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_THD_Graph_Scl_Dwn.Click
        If (AllEvntEnb = True) Then
            If (THDChrtSclIx >= 20) Then
                THDChrtSclIx = THDChrtSclIx - 10
                SetScale_THD_Graph(THDChrtSclIx)
                My.Settings.THDSclIx_UsrSet = THDChrtSclIx
            End If
        End If
    End Sub
#End Region
#Region "Current changes"

    ''' <summary>
    ''' The Handles clause, not the method name, decides the control: this serves
    ''' NumUpDwn_MultiLoadSubstract. Convert.ToInt32 rounds the Decimal to the nearest whole number,
    ''' with halves going to the even number. The TrackBar throws ArgumentOutOfRangeException if the
    ''' value is outside its Minimum to Maximum, so the two controls' ranges must agree.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdAd1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_MultiLoadSubstract.ValueChanged
        If (AllEvntEnb = True) Then
            trcBrCntrl_MultiLoadSubstraction.Value = Convert.ToInt32(NumUpDwn_MultiLoadSubstract.Value)
        End If
    End Sub

    ''' <summary>
    ''' Scroll is raised only by user movement of the bar, not when Value is set in code. Because of
    ''' that, the assignment in the NumericUpDown handler does not come back through here.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnLdAd1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBrCntrl_MultiLoadSubstraction.Scroll
        If (AllEvntEnb = True) Then
            ' The Integer widens to Decimal. NumericUpDown throws if the value is outside its own
            ' Minimum to Maximum.
            NumUpDwn_MultiLoadSubstract.Value = trcBrCntrl_MultiLoadSubstraction.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_PriorToTransfer_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_PriorToTransfer_Tmr.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_PriorToTransfer_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_PriorToTransfer_Tmr.Value)
        End If
    End Sub

    ''' <summary>
    ''' Unlike the other pairs, this handler uses ValueChanged and has no AllEvntEnb check. It
    ''' therefore also runs when Value is set in code, including by the handler above. The
    ''' back-and-forth stops because setting a NumericUpDown to its current value raises no further
    ''' ValueChanged.
    ''' </summary>
    Private Sub TrckBr_Cnfg_PriorToTransfer_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_PriorToTransfer_Tmr.ValueChanged
        NumUpDwn_Cnfg_PriorToTransfer_Tmr.Value = TrckBr_Cnfg_PriorToTransfer_Tmr.Value
    End Sub
#End Region
#Region "Current ladder"
    ''' <summary>
    ''' Serves NumUpDwn_MultiLoadAdd according to the Handles clause. It uses the same rounding and
    ''' range rules as the other pairs.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdSb1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_MultiLoadAdd.ValueChanged
        If (AllEvntEnb = True) Then
            trcBrCntrl_MultiLoadAdd.Value = Convert.ToInt32(NumUpDwn_MultiLoadAdd.Value)
        End If
    End Sub

    ''' <summary>
    ''' Scroll only, so values set in code are not copied back.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnLdSb1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBrCntrl_MultiLoadAdd.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_MultiLoadAdd.Value = trcBrCntrl_MultiLoadAdd.Value
        End If
    End Sub

    ''' <summary>
    ''' Serves NumUpDwn_MultiLoadSubstractionStart according to the Handles clause.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdSb4_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_MultiLoadSubstractionStart.ValueChanged
        If (AllEvntEnb = True) Then
            trcBrCntrl_MultiLoadSubstractionStart.Value = Convert.ToInt32(NumUpDwn_MultiLoadSubstractionStart.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnLdSb4_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBrCntrl_MultiLoadSubstractionStart.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_MultiLoadSubstractionStart.Value = trcBrCntrl_MultiLoadSubstractionStart.Value
        End If
    End Sub
    ''' <summary>
    ''' Serves NumUpDwn_MultiLoadSubstractionWait according to the Handles clause.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdAd5_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_MultiLoadSubstractionWait.ValueChanged
        If (AllEvntEnb = True) Then
            trcBrCntrl_MultiLoadSubstractionWait.Value = Convert.ToInt32(NumUpDwn_MultiLoadSubstractionWait.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnLdAd5_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBrCntrl_MultiLoadSubstractionWait.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_MultiLoadSubstractionWait.Value = trcBrCntrl_MultiLoadSubstractionWait.Value
        End If
    End Sub
    ''' <summary>
    ''' Serves NumUpDwn_MultiLoadAddStart according to the Handles clause.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdSb5_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_MultiLoadAddStart.ValueChanged
        If (AllEvntEnb = True) Then
            trcBrCntrl_MultiLoadAddStart.Value = Convert.ToInt32(NumUpDwn_MultiLoadAddStart.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnLdSb5_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBrCntrl_MultiLoadAddStart.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_MultiLoadAddStart.Value = trcBrCntrl_MultiLoadAddStart.Value
        End If
    End Sub

    ''' <summary>
    ''' Serves NumUpDwn_MultiLoadAddWait according to the Handles clause.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnMulLdDly_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_MultiLoadAddWait.ValueChanged
        If (AllEvntEnb = True) Then
            trcBrCntrl_MultiLoadAddWait.Value = Convert.ToInt32(NumUpDwn_MultiLoadAddWait.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnMulLdDly_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBrCntrl_MultiLoadAddWait.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_MultiLoadAddWait.Value = trcBrCntrl_MultiLoadAddWait.Value
        End If
    End Sub

    ''' <summary>
    ''' Copies the data log period to its TrackBar one to one. The ranges must agree, or the
    ''' assignment throws.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_DtLogPeriod_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_DtLogPeriod.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_DtLogPeriod.Value = Convert.ToInt32(NumUpDwn_Cnfg_DtLogPeriod.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_DtLogPeriod_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_DtLogPeriod.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_DtLogPeriod.Value = TrckBr_Cnfg_DtLogPeriod.Value
        End If
    End Sub

#End Region
#Region "Battery Charger"
    ''' <summary>
    ''' The TrackBar holds tenths. For example, 13.5 becomes 135, and 13.55 becomes 135.5, which
    ''' rounds to 136 (halves go to the even number). The TrackBar range must therefore be ten times
    ''' the NumericUpDown range.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Eng_BatChrgVlt_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_BatChrgVlt.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_Eng_BatChrgVlt.Value = Convert.ToInt32((NumUpDwn_Cnfg_Eng_BatChrgVlt.Value * 10))
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Eng_BatChrgVlt_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_BatChrgVlt.Scroll
        If (AllEvntEnb = True) Then
            ' CDec makes this a Decimal division, so 136 gives exactly 13.6 with no Double
            ' rounding.
            NumUpDwn_Cnfg_Eng_BatChrgVlt.Value = CDec(TrckBr_Cnfg_Eng_BatChrgVlt.Value) / 10
        End If
    End Sub

    ''' <summary>
    ''' Runs only when focus leaves the control, not on each change. It writes back whatever
    ''' ClmpValue returns for the current value with 0.5D and 1.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Eng_BatChrgTmr_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_BatChrgTmr.Leave
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_Eng_BatChrgTmr.Value = ClmpValue(NumUpDwn_Cnfg_Eng_BatChrgTmr.Value, 0.5D, 1)
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_Eng_BatChrgTmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_BatChrgTmr.ValueChanged
        If (AllEvntEnb = True) Then
            ' The TrackBar holds half steps. For example, 2.5 becomes 5, and 2.25 becomes 4.5,
            ' which rounds to 4 (halves go to the even number). The TrackBar range must therefore
            ' be twice the NumericUpDown range.
            TrckBr_Cnfg_Eng_BatChrgTmr.Value = Convert.ToInt32((NumUpDwn_Cnfg_Eng_BatChrgTmr.Value * 2))
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Eng_BatChrgTmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_BatChrgTmr.Scroll
        If (AllEvntEnb = True) Then
            ' 5 becomes 2.5, again using Decimal division.
            NumUpDwn_Cnfg_Eng_BatChrgTmr.Value = CDec(TrckBr_Cnfg_Eng_BatChrgTmr.Value) / 2
        End If
    End Sub

    ''' <summary>
    ''' Plain one-to-one copy. The two ranges must agree.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FillOutTmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FillOutTmr.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_FillOutTmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_FillOutTmr.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_FillOutTmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FillOutTmr.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_FillOutTmr.Value = TrckBr_Cnfg_FillOutTmr.Value
        End If
    End Sub

#End Region
#Region "Simulator buttons"
    ''' <summary>
    ''' Sends code &amp;H400 only when MBVariable.SimButEnb is True. The MouseDown and MouseUp image
    ''' swaps below run whatever SimButEnb is. Each panel button sends one different single bit:
    ''' &amp;H400, &amp;H100, &amp;H80, &amp;H200, &amp;H40, &amp;H20, &amp;H8, &amp;H4.
    ''' </summary>
    Private Sub Btn_Pnl_Down_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Down.Click
        If (MBVariable.SimButEnb = True) Then PrepareSimButton(&H400)
    End Sub
    Private Sub Btn_Pnl_Down_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Down.MouseDown
        ' Image index 1 is used on MouseDown and index 0 on MouseUp. Any exception, for example
        ' from indexing the image table, is dropped, and the previous image stays.
        Try
            Btn_Pnl_Down.BackgroundImage = MyBtnImg.DownBtnImg(1)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Btn_Pnl_Down_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Down.MouseUp
        Try
            Btn_Pnl_Down.BackgroundImage = MyBtnImg.DownBtnImg(0)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Btn_Pnl_Left_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Left.Click
        ' Sends code &H100.
        If (MBVariable.SimButEnb = True) Then PrepareSimButton(&H100)
    End Sub
    Private Sub Btn_Pnl_Left_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Left.MouseDown
        Try
            ' Uses the MenuMnsBtnImg table: 1 on MouseDown, 0 on MouseUp.
            Btn_Pnl_Left.BackgroundImage = MyBtnImg.MenuMnsBtnImg(1)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Btn_Pnl_Left_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Left.MouseUp
        Try
            Btn_Pnl_Left.BackgroundImage = MyBtnImg.MenuMnsBtnImg(0)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Btn_Pnl_Right_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Right.Click
        ' Sends code &H80.
        If (MBVariable.SimButEnb = True) Then PrepareSimButton(&H80)
    End Sub
    Private Sub Btn_Pnl_Right_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Right.MouseDown
        Try
            ' Uses the MenuPlsBtnImg table: 1 on MouseDown, 0 on MouseUp.
            Btn_Pnl_Right.BackgroundImage = MyBtnImg.MenuPlsBtnImg(1)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Btn_Pnl_Right_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Right.MouseUp
        Try
            Btn_Pnl_Right.BackgroundImage = MyBtnImg.MenuPlsBtnImg(0)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Btn_Pnl_Up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Up.Click
        ' Sends code &H200.
        If (MBVariable.SimButEnb = True) Then PrepareSimButton(&H200)
    End Sub
    Private Sub Btn_Pnl_Up_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Up.MouseDown
        Try
            Btn_Pnl_Up.BackgroundImage = MyBtnImg.UpBtnImg(1)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Btn_Pnl_Up_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Up.MouseUp
        Try
            Btn_Pnl_Up.BackgroundImage = MyBtnImg.UpBtnImg(0)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Btn_Pnl_MC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Pnl_MC.Click
        ' Sends code &H40.
        If (MBVariable.SimButEnb = True) Then PrepareSimButton(&H40)
    End Sub
    Private Sub Btn_Pnl_MC_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_MC.MouseDown
        ' Picks one of six images from two LED states. A nonzero DevLedSts(14) takes priority and
        ' gives image 5. Otherwise DevLedSts(12) gives 1 when it is zero and 3 when it is not. For
        ' example, with (14)=0 and (12)=1, MouseDown shows 3 and MouseUp shows 2.
        Dim LegendSts_L As Integer = 0
        Dim PulseSts_L As Integer = 0
        Try
            LegendSts_L = MBVariable.DevLedSts(12)
            PulseSts_L = MBVariable.DevLedSts(14)
            If (PulseSts_L <> 0) Then
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(5)
            ElseIf (LegendSts_L = 0) Then
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(1)
            Else
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(3)
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Follows the same priority as MouseDown, but each index is one lower (4, 0, 2). In MCBBtnImg,
    ''' odd entries are used on MouseDown and even entries on MouseUp.
    ''' </summary>
    Private Sub Btn_Pnl_MC_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_MC.MouseUp
        Dim LegendSts_L As Integer = 0
        Dim PulseSts_L As Integer = 0
        Try
            LegendSts_L = MBVariable.DevLedSts(12)
            PulseSts_L = MBVariable.DevLedSts(14)
            If (PulseSts_L <> 0) Then
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(4)
            ElseIf (LegendSts_L = 0) Then
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(0)
            Else
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(2)
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Btn_Pnl_GC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Pnl_GC.Click
        ' Sends code &H20.
        If (MBVariable.SimButEnb = True) Then PrepareSimButton(&H20)
    End Sub
    ''' <summary>
    ''' Uses DevLedSts(7): image 1 when it is zero, otherwise 3.
    ''' </summary>
    Private Sub Btn_Pnl_GC_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_GC.MouseDown
        Dim LegendSts_L As Integer = 0
        Try
            LegendSts_L = MBVariable.DevLedSts(7)
            If (LegendSts_L = 0) Then
                Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(1)
            Else
                Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(3)
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Uses the same LED with the even images: 0 when it is zero, otherwise 2.
    ''' </summary>
    Private Sub Btn_Pnl_GC_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_GC.MouseUp
        Dim LegendSts_L As Integer = 0
        Try
            LegendSts_L = MBVariable.DevLedSts(7)
            If (LegendSts_L = 0) Then
                Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(0)
            Else
                Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(2)
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Btn_Pnl_Test_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Test.Click
        ' Sends code &H8.
        If (MBVariable.SimButEnb = True) Then PrepareSimButton(&H8)
    End Sub
    ''' <summary>
    ''' Uses DevLedSts(8): image 1 when it is zero, otherwise 3.
    ''' </summary>
    Private Sub Btn_Pnl_Test_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Test.MouseDown
        Dim LegendSts_L As Integer = 0
        Try
            LegendSts_L = MBVariable.DevLedSts(8)
            If (LegendSts_L = 0) Then
                Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(1)
            Else
                Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(3)
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Uses the even images, 0 and 2, for the same LED.
    ''' </summary>
    Private Sub Btn_Pnl_Test_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Test.MouseUp
        Dim LegendSts_L As Integer = 0
        Try
            LegendSts_L = MBVariable.DevLedSts(8)
            If (LegendSts_L = 0) Then
                Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(0)
            Else
                Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(2)
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Btn_Pnl_Auto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Auto.Click
        ' Sends code &H4.
        If (MBVariable.SimButEnb = True) Then PrepareSimButton(&H4)
    End Sub
    ''' <summary>
    ''' Uses DevLedSts(10): image 1 when it is zero, otherwise 3. Any exception is dropped, as in
    ''' the other handlers.
    ''' </summary>
    Private Sub Btn_Pnl_Auto_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Auto.MouseDown
        Dim LegendSts_L As Integer = 0
        Try
            LegendSts_L = MBVariable.DevLedSts(10)
            If (LegendSts_L = 0) Then
                Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(1)
            Else
                Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(3)
            End If
        Catch ex As Exception
        End Try
    End Sub

#End Region

End Class
End Namespace
