' Keeps the main configuration form's navigation tree in step with its tab pages, turns button
' clicks into queued device requests, swaps wiring-diagram images for the connection-type combos
' and opens the sender curve editor for senders 1 to 4. Each tab handler maps the selected tab's
' Name to a fixed child of a fixed top-level node of TrVw_MainConfig and then focuses the tree.
' The request buttons do no I/O themselves: they only set the shared fields RequestType,
' CounterResetIndex, RequestPending and MBVariable.FastRqstRspns. Most handlers are gated on
' MBVariable.AllEvntEnb, so while it is False, changing a tab or combo only changes that control.
Namespace D9001D
Partial Public Class MainFrm_D510
    Inherits Form

    '===============================================================================
    '   EVENT:  Index Changed event used for Navigation Tree View Indexing.
    '========================================================================
    Private Sub TbCntrl_DevCnfg_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TbCntrl_DevCnfg.SelectedIndexChanged
        ' While AllEvntEnb is False nothing happens, not even focusing the tree. Matching is by
        ' tab Name, so reordering pages in the tab control is harmless. Reordering or removing
        ' children of tree node 0 is not harmless: case k selects Nodes(0).Nodes(k), so node 0
        ' needs at least nine children or the indexer throws ArgumentOutOfRangeException.
        ' SelectedTab is Nothing when the control has no pages, so this assumes at least one page
        ' exists.
        If (MBVariable.AllEvntEnb = True) Then
            ' A tab whose name is not listed leaves the tree selection as it was, but the tree
            ' still receives focus below.
            Select Case TbCntrl_DevCnfg.SelectedTab.Name
                Case TbPg_DevCnfgFnct.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(0)
                Case TbPg_DevCnfgScr.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(1)
                Case TbPg_DevCnfgOpt.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(2)
                Case TbPg_DevCnfgTmr.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(3)
                Case TbPg_DevCnfgExc.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(4)
                Case TbPg_DevCnfgSchdl.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(5)
                Case TbPg_DevCnfgRmtBattery.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(6)
                Case TbPg_DevCnfgTime.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(7)
                Case TbPg_DevCnfgDataLog.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(8)
            End Select
            ' With the TreeView default HideSelection, the selected node is only highlighted while
            ' the tree has focus, so focusing it makes the newly chosen node visible.
            TrVw_MainConfig.Select()
        End If
    End Sub

    ''' <summary>
    ''' Same mapping pattern as the device tabs, using top-level node 1. Its ten tabs map in order
    ''' to children 0 through 9, so that node needs at least ten children.
    ''' </summary>
    Private Sub TbCntrl_GensCnfg_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TbCntrl_GensCnfg.SelectedIndexChanged
        If (MBVariable.AllEvntEnb = True) Then
            ' For example, selecting the load tab picks Nodes(1).Nodes(7). The circuit breaker tab
            ' is last and picks child 9.
            Select Case TbCntrl_GensCnfg.SelectedTab.Name
                Case TbPg_GensCnfgCnt.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(1).Nodes(0)
                Case TbPg_GensCnfgOpt.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(1).Nodes(1)
                Case TbPg_GensCnfgDsp.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(1).Nodes(2)
                Case TbPg_GensCnfgTmr.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(1).Nodes(3)
                Case TbPg_GensCnfgVolt.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(1).Nodes(4)
                Case TbPg_GensCnfgFrq.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(1).Nodes(5)
                Case TbPg_GensCnfgCur.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(1).Nodes(6)
                Case TbPg_GensCnfgLoad.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(1).Nodes(7)
                Case TbPg_GensCnfgMulLoad.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(1).Nodes(8)
                Case TbPg_GensetCnfgCircuitBraker.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(1).Nodes(9)
            End Select
            TrVw_MainConfig.Select()
        End If
    End Sub

    ''' <summary>
    ''' Mains tabs map to top-level node 1's neighbour, node 2, using children 0 to 4. The contactor
    ''' block page is the fifth entry, at index 4.
    ''' </summary>
    Private Sub TbCntrl_MainsCnfg_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TbCntrl_MainsCnfg.SelectedIndexChanged
        If (MBVariable.AllEvntEnb = True) Then
            Select Case TbCntrl_MainsCnfg.SelectedTab.Name
                Case TbPg_MainsCnfgCnt.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(2).Nodes(0)
                Case TbPg_MainsCnfgTmr.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(2).Nodes(1)
                Case TbPg_MainsCnfgVolt.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(2).Nodes(2)
                Case TbPg_MainsCnfgFrq.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(2).Nodes(3)
                Case TbPg_MainsContactorBlock.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(2).Nodes(4)
            End Select
            TrVw_MainConfig.Select()
        End If
    End Sub

    ''' <summary>
    ''' Engine tabs map to top-level node 3. This is the largest group, with twelve children indexed
    ''' 0 to 11; the CAN page is the last one, at 11.
    ''' </summary>
    Private Sub TbCntrl_EngineCnfg_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TbCntrl_EngineCnfg.SelectedIndexChanged
        If (MBVariable.AllEvntEnb = True) Then
            Select Case TbCntrl_EngineCnfg.SelectedTab.Name
                Case TbPg_EngineCnfgOpt.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(0)
                Case TbPg_EngineCnfgTmr.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(1)
                Case TbPg_EngineCnfgSpd.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(2)
                Case TbPg_EngineCnfgMpu.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(3)
                Case TbPg_EngineCnfgBat.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(4)
                Case TbPg_EngineCnfgChrg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(5)
                Case TbPg_EngineCnfgCrnk.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(6)
                Case TbPg_EngineCnfgFuel.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(7)
                Case TbPg_EngineCnfgCool.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(8)
                Case TbPg_EngineCnfgFan.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(9)
                Case TbPg_EngineCnfgSrvc.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(10)
                Case TbPg_EngineCnfgCan.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(11)
            End Select
            TrVw_MainConfig.Select()
        End If
    End Sub

    ''' <summary>
    ''' Sender tabs map to top-level node 4. Page SndN uses child N-1, so sender 7 selects
    ''' Nodes(4).Nodes(6).
    ''' </summary>
    Private Sub TbCntrl_SndCnfg_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TbCntrl_SndCnfg.SelectedIndexChanged
        If (MBVariable.AllEvntEnb = True) Then
            Select Case TbCntrl_SndCnfg.SelectedTab.Name
                Case TbPg_Snd1Cnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(4).Nodes(0)
                Case TbPg_Snd2Cnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(4).Nodes(1)
                Case TbPg_Snd3Cnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(4).Nodes(2)
                Case TbPg_Snd4Cnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(4).Nodes(3)
                Case TbPg_Snd5Cnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(4).Nodes(4)
                Case TbPg_Snd6Cnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(4).Nodes(5)
                Case TbPg_Snd7Cnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(4).Nodes(6)
            End Select
            TrVw_MainConfig.Select()
        End If
    End Sub

    ''' <summary>
    ''' Digital input tabs map to top-level node 5. The two standard pages come first (children 0
    ''' and 1), followed by extension pages 1 to 4 (children 2 to 5).
    ''' </summary>
    Private Sub TbCntrl_DigINCnfg_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TbCntrl_DigINCnfg.SelectedIndexChanged
        If (MBVariable.AllEvntEnb = True) Then
            Select Case TbCntrl_DigINCnfg.SelectedTab.Name
                Case TbPg_DigINStd1Cnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(5).Nodes(0)
                Case TbPg_DigINStd2Cnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(5).Nodes(1)
                Case TbPg_DigINExt1Cnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(5).Nodes(2)
                Case TbPg_DigINExt2Cnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(5).Nodes(3)
                Case TbPg_DigINExt3Cnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(5).Nodes(4)
                Case TbPg_DigINExt4Cnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(5).Nodes(5)
            End Select
            TrVw_MainConfig.Select()
        End If
    End Sub

    ''' <summary>
    ''' Digital output tabs map to top-level node 6: the standard page, two extension pages and the
    ''' LED page, in child order 0 to 3.
    ''' </summary>
    Private Sub TbCntrl_DigOUTCnfg_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TbCntrl_DigOUTCnfg.SelectedIndexChanged
        If (MBVariable.AllEvntEnb = True) Then
            Select Case TbCntrl_DigOUTCnfg.SelectedTab.Name
                Case TbPg_DigOUTStdCnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(6).Nodes(0)
                Case TbPg_DigOUTExt1Cnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(6).Nodes(1)
                Case TbPg_DigOUTExt2Cnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(6).Nodes(2)
                Case TbPg_DigOUTLedCnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(6).Nodes(3)
            End Select
            TrVw_MainConfig.Select()
        End If
    End Sub

    ''' <summary>
    ''' Communication tabs map to top-level node 7 with seven children. For example, the RS485 page
    ''' selects child 6.
    ''' </summary>
    Private Sub TbCntrl_CommCnfg_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TbCntrl_CommCnfg.SelectedIndexChanged
        If (MBVariable.AllEvntEnb = True) Then
            Select Case TbCntrl_CommCnfg.SelectedTab.Name
                Case TbPg_ComCnfgOpt1.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(7).Nodes(0)
                Case TbPg_ComCnfgOpt2.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(7).Nodes(1)
                Case TbPg_ComCnfgEmail.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(7).Nodes(2)
                Case TbPg_ComCnfgDns.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(7).Nodes(3)
                Case TbPg_ComCnfgGsm.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(7).Nodes(4)
                Case TbPg_ComCnfgEthr.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(7).Nodes(5)
                Case TbPg_ComCnfgRS485.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(7).Nodes(6)
            End Select
            TrVw_MainConfig.Select()
        End If
    End Sub

    ''' <summary>
    ''' This handler is not gated on AllEvntEnb. VB's And evaluates both operands; the write is
    ''' deferred only when scan mode is active and the connection flag is True. In every other case
    ''' WriteToFile runs immediately, on the UI thread, before the click returns.
    ''' </summary>
    Private Sub Btn_WrToFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_WrToFile.Click
        If (ScanModeActive And MBVariable.ConnectStatus = True) Then
            ' Request type 5 is the deferred form of the file write. RequestType is assigned
            ' before RequestPending is raised, so the pending flag only goes up once the request
            ' is fully described.
            RequestType = 5
            RequestPending = True
            ' FastRqstRspns is raised together with every request queued in this file.
            MBVariable.FastRqstRspns = True
        Else
            WriteToFile()
        End If
    End Sub

    ''' <summary>
    ''' Queues request type 2 unconditionally. Unlike the write button, it does not check
    ''' ScanModeActive or ConnectStatus before setting the pending flag.
    ''' </summary>
    Private Sub Btn_RdFrmDev_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_RdFrmDev.Click
        RequestType = 2
        RequestPending = True
        MBVariable.FastRqstRspns = True
    End Sub

    ''' <summary>
    ''' Counter resets all share request type 6 and differ only in CounterResetIndex. The indexes
    ''' used by these buttons are 1, 2, 4, 5, 6, 7, 9, 11 and 13; none of them sets 3, 8, 10 or 12.
    ''' Both are shared fields, so a second reset click made before the first is consumed overwrites
    ''' the index, and only the most recent counter remains requested.
    ''' </summary>
    Private Sub Btn_Rst_GenRun_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Rst_GenRun.Click
        CounterResetIndex = 1
        RequestType = 6
        RequestPending = True
        MBVariable.FastRqstRspns = True
    End Sub

    ''' <summary>
    ''' Index 2 follows the same request-6 pattern as the run counter.
    ''' </summary>
    Private Sub Btn_Rst_GenCrnk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Rst_GenCrnk.Click
        CounterResetIndex = 2
        RequestType = 6
        RequestPending = True
        MBVariable.FastRqstRspns = True
    End Sub

    ''' <summary>
    ''' Index 4; no button in this file uses index 3.
    ''' </summary>
    Private Sub Btn_Rst_GenkW_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Rst_GenkW.Click
        CounterResetIndex = 4
        RequestType = 6
        RequestPending = True
        MBVariable.FastRqstRspns = True

    End Sub

    ''' <summary>
    ''' Index 5, next to the capacitive counter's 6.
    ''' </summary>
    Private Sub Btn_Rst_GenkVArI_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Rst_GenkVArI.Click
        CounterResetIndex = 5
        RequestType = 6
        RequestPending = True
        MBVariable.FastRqstRspns = True

    End Sub

    Private Sub Btn_Rst_GenkVArC_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Rst_GenkVArC.Click
        CounterResetIndex = 6
        RequestType = 6
        RequestPending = True
        MBVariable.FastRqstRspns = True

    End Sub

    ''' <summary>
    ''' The first service reset uses index 7 and the second uses 9, skipping 8.
    ''' </summary>
    Private Sub Btn_Rst_EngSrv1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Rst_EngSrv1.Click
        CounterResetIndex = 7
        RequestType = 6
        RequestPending = True
        MBVariable.FastRqstRspns = True

    End Sub

    Private Sub Btn_Rst_EngSrv2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Rst_EngSrv2.Click
        CounterResetIndex = 9
        RequestType = 6
        RequestPending = True
        MBVariable.FastRqstRspns = True

    End Sub

    ''' <summary>
    ''' Index 11; this handler skips 10 in the same way.
    ''' </summary>
    Private Sub Btn_Rst_EngHrs3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Rst_EngHrs3.Click
        CounterResetIndex = 11
        RequestType = 6
        RequestPending = True
        MBVariable.FastRqstRspns = True

    End Sub

    ''' <summary>
    ''' Index 13 is the value this button sends for resetting every counter. It is still a single
    ''' request of type 6, not a series of individual resets.
    ''' </summary>
    Private Sub Btn_Rst_AllCntrs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Rst_AllCntrs.Click
        CounterResetIndex = 13
        RequestType = 6
        RequestPending = True
        MBVariable.FastRqstRspns = True

    End Sub

    ''' <summary>
    ''' Combo positions 0 to 7 select a wiring-diagram image. Any other index, including -1 when the
    ''' combo has no selection, leaves the previous image in place. The genset combo below uses the
    ''' same eight images in the same order, so the item order of both combos must match this list.
    ''' </summary>
    Private Sub CmbBx_Cnfg_Mains_ConTyp_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbBx_Cnfg_Mains_ConTyp.SelectedIndexChanged
        If (MBVariable.AllEvntEnb = True) Then
            ' For example, index 5 shows CnTyp_3P4WS and index 7 shows CnTyp_1P2W.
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

    ''' <summary>
    ''' Mirrors the mains handler for the genset picture box, index for index. An edit to one
    ''' mapping needs the same edit in the other.
    ''' </summary>
    Private Sub CmbBx_Cnfg_Gens_ConTyp_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbBx_Cnfg_Gens_ConTyp.SelectedIndexChanged
        If (MBVariable.AllEvntEnb = True) Then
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

    ''' <summary>
    ''' Opens the shared sender chart dialog for sender page 0, then rebuilds this sender's
    ''' input-type list and restores its selection. Both the previous selection and the input
    ''' category are read before the dialog opens, so they reflect the combos as they were at the
    ''' moment of the click.
    ''' </summary>
    Private Sub Btn_Snd1_GrphEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_GrphEdit_Snd1.Click
        If MBVariable.AllEvntEnb Then
            Dim _iSlctdIndx As Integer = CmbBx_InpTyp_Snd1.SelectedIndex
            Dim _SlctdSndTyp As Integer = CmbBx_SndTyp_Snd1.SelectedIndex
            ' The category comes from the sender type combo, not from the input-type combo. Values
            ' 0, 1 and 2 choose one of the three string lists below; any other value leaves the
            ' input-type combo empty after the Clear.
            Dim _SlctdInptTyp As Integer = FindSelectAnalogInputType(_SlctdSndTyp)

            ' SndPgIx is a shared field and the same form instance is reused by all four sender
            ' buttons. The page index and SndTable must therefore be reassigned before each
            ' ShowDialog.
            SndPgIx = 0
            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable
            ' ShowDialog is modal, so the combo rebuild below runs only after the chart dialog has
            ' been closed.
            objSenderChart_Glb.ShowDialog()

            ' The item list is rebuilt from the string list as it stands after the dialog closes.
            ' Restoring the saved index throws ArgumentOutOfRangeException if that list is now
            ' shorter than the old position; a saved -1 simply clears the selection. Because
            ' AllEvntEnb is True here, setting SelectedIndex raises the combo's
            ' SelectedIndexChanged event.
            CmbBx_InpTyp_Snd1.Items.Clear()
            If (_SlctdInptTyp = 0) Then
                CmbBx_InpTyp_Snd1.Items.AddRange(SndPresTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd1.SelectedIndex = _iSlctdIndx
            ElseIf (_SlctdInptTyp = 1) Then
                CmbBx_InpTyp_Snd1.Items.AddRange(SndTempTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd1.SelectedIndex = _iSlctdIndx
            ElseIf (_SlctdInptTyp = 2) Then
                CmbBx_InpTyp_Snd1.Items.AddRange(SndPercTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd1.SelectedIndex = _iSlctdIndx
            End If

            ' Runs only after the input-type combo has been restored, and uses the same page index
            ' that was passed to the dialog.
            SetMaxValSndCntrl(SndPgIx)
        End If
    End Sub
    ''' <summary>
    ''' Same sequence as sender 1, applied to sender 2's combos with page index 1.
    ''' </summary>
    Private Sub Btn_Snd2_GrphEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_GrphEdit_Snd2.Click
        If MBVariable.AllEvntEnb Then
            Dim _iSlctdIndx As Integer = CmbBx_InpTyp_Snd2.SelectedIndex
            Dim _SlctdSndTyp As Integer = CmbBx_SndTyp_Snd2.SelectedIndex
            Dim _SlctdInptTyp As Integer = FindSelectAnalogInputType(_SlctdSndTyp)

            ' The dialog and SetMaxValSndCntrl both receive 1, which matches the position of the
            ' Snd2 tab under tree node 4.
            SndPgIx = 1
            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable
            objSenderChart_Glb.ShowDialog()

            CmbBx_InpTyp_Snd2.Items.Clear()
            If (_SlctdInptTyp = 0) Then
                CmbBx_InpTyp_Snd2.Items.AddRange(SndPresTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd2.SelectedIndex = _iSlctdIndx
            ElseIf (_SlctdInptTyp = 1) Then
                CmbBx_InpTyp_Snd2.Items.AddRange(SndTempTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd2.SelectedIndex = _iSlctdIndx
            ElseIf (_SlctdInptTyp = 2) Then
                CmbBx_InpTyp_Snd2.Items.AddRange(SndPercTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd2.SelectedIndex = _iSlctdIndx
            End If

            SetMaxValSndCntrl(SndPgIx)
        End If
    End Sub
    ''' <summary>
    ''' Same sequence for sender 3, with page index 2.
    ''' </summary>
    Private Sub Btn_Snd3_GrphEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_GrphEdit_Snd3.Click
        If MBVariable.AllEvntEnb Then
            Dim _iSlctdIndx As Integer = CmbBx_InpTyp_Snd3.SelectedIndex
            Dim _SlctdSndTyp As Integer = CmbBx_SndTyp_Snd3.SelectedIndex
            Dim _SlctdInptTyp As Integer = FindSelectAnalogInputType(_SlctdSndTyp)

            ' Page index 2 is passed to both the chart dialog and SetMaxValSndCntrl.
            SndPgIx = 2
            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable
            objSenderChart_Glb.ShowDialog()

            CmbBx_InpTyp_Snd3.Items.Clear()
            If (_SlctdInptTyp = 0) Then
                CmbBx_InpTyp_Snd3.Items.AddRange(SndPresTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd3.SelectedIndex = _iSlctdIndx
            ElseIf (_SlctdInptTyp = 1) Then
                CmbBx_InpTyp_Snd3.Items.AddRange(SndTempTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd3.SelectedIndex = _iSlctdIndx
            ElseIf (_SlctdInptTyp = 2) Then
                CmbBx_InpTyp_Snd3.Items.AddRange(SndPercTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd3.SelectedIndex = _iSlctdIndx
            End If

            SetMaxValSndCntrl(SndPgIx)
        End If
    End Sub
    ''' <summary>
    ''' Same sequence for sender 4, with page index 3. Senders 5 to 7 have tabs but no graph-edit
    ''' handler here.
    ''' </summary>
    Private Sub Btn_Snd4_GrphEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_GrphEdit_Snd4.Click
        If MBVariable.AllEvntEnb Then
            Dim _iSlctdIndx As Integer = CmbBx_InpTyp_Snd4.SelectedIndex
            Dim _SlctdSndTyp As Integer = CmbBx_SndTyp_Snd4.SelectedIndex
            Dim _SlctdInptTyp As Integer = FindSelectAnalogInputType(_SlctdSndTyp)

            ' Page index 3 follows the pattern of sender number minus one.
            SndPgIx = 3
            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable
            objSenderChart_Glb.ShowDialog()

            CmbBx_InpTyp_Snd4.Items.Clear()
            If (_SlctdInptTyp = 0) Then
                CmbBx_InpTyp_Snd4.Items.AddRange(SndPresTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd4.SelectedIndex = _iSlctdIndx
            ElseIf (_SlctdInptTyp = 1) Then
                CmbBx_InpTyp_Snd4.Items.AddRange(SndTempTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd4.SelectedIndex = _iSlctdIndx
            ElseIf (_SlctdInptTyp = 2) Then
                CmbBx_InpTyp_Snd4.Items.AddRange(SndPercTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd4.SelectedIndex = _iSlctdIndx
            End If

            ' As with the other senders, the limits are applied only after the combo list has been
            ' rebuilt and its selection restored.
            SetMaxValSndCntrl(SndPgIx)
        End If
    End Sub

End Class
End Namespace
