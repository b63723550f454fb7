' Keeps the configuration tree view in step with the configuration tab controls, and turns button
' clicks into device requests by setting shared request fields. It also shows a wiring picture for
' the chosen connection type, opens the sender table editor, steps the THD chart scale, and
' mirrors numeric boxes into their track bars and back. Each tab handler maps the newly selected
' tab page to a fixed child of one top-level tree node, from node 0 for device settings to node 7
' for communication. The tree's node order must therefore match the order written in each handler.
' The request buttons only write RequestType, RequestPending, MBVariable.FastRqstRspns and, for
' resets, CounterResetIndex; no device traffic happens inside these handlers. Most of the syncing
' handlers do nothing while AllEvntEnb is False, so code can change these controls without
' triggering them.
Imports DK_MultiControls
Imports AquaGauge
Imports System.Environment
Imports Microsoft.VisualBasic.PowerPacks
Namespace D9001D
Partial Public Class MainFrm_D300MK2
    Inherits System.Windows.Forms.Form

#Region "Declarations"
#End Region

#Region "Setting Frame Events"
#Region "Device Configuration Events"

    ''' <summary>
    ''' Mirrors the device configuration tab choice onto the tree. Each page maps to a fixed child
    ''' of top-level node 0: for example, the scheduler page selects Nodes(0).Nodes(5) and the data
    ''' log page selects Nodes(0).Nodes(8). If node 0 has fewer children than the index used, the
    ''' Nodes(i) lookup raises ArgumentOutOfRangeException. Nothing happens while AllEvntEnb is
    ''' False.
    ''' </summary>
    Private Sub TbCntrl_DevCnfg_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TbCntrl_DevCnfg.SelectedIndexChanged
        If (AllEvntEnb = True) Then
            ' Matching by page Name, not SelectedIndex, keeps the mapping correct if the tab pages
            ' are reordered. The child index written for each page must still follow the tree. A
            ' page not listed here leaves SelectedNode unchanged.
            Select Case TbCntrl_DevCnfg.SelectedTab.Name
                Case TbPg_DevCnfgFnct.Name

                    ' The function page is the first child, index 0, of the first top-level node.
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
                    'Change on indexing due to battery module in v 1.1.0 | on 18/02/2020
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(6)
                Case TbPg_DevCnfgTime.Name
                    'Change on indexing due to battery module in v 1.1.0 | on 18/02/2020
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(7)
                Case TbPg_DevCnfgDataLog.Name
                    'Change on indexing due to battery module in v 1.1.0 | on 18/02/2020
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(8)
            End Select
            ' Gives the tree input focus after every tab change, including for pages not matched
            ' above.
            TrVw_MainConfig.Select()
        End If
    End Sub
    ''' <summary>
    ''' This function is used when user changes the alternator configuration tab pages
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub TbCntrl_GensCnfg_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TbCntrl_GensCnfg.SelectedIndexChanged
        ' Same scheme as the device handler, but under top-level node 1 with ten children, 0
        ' through 9. For example, the circuit breaker page selects Nodes(1).Nodes(9).
        If (AllEvntEnb = True) Then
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
            ' Focus moves to the tree even when the selected page matched no case.
            TrVw_MainConfig.Select()
        End If
    End Sub

    ''' <summary>
    ''' Mains pages map to children 0 to 4 of top-level node 2. The contactor block page, listed
    ''' last, selects Nodes(2).Nodes(4), so node 2 must keep this child order.
    ''' </summary>
    Private Sub TbCntrl_MainsCnfg_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TbCntrl_MainsCnfg.SelectedIndexChanged
        If (AllEvntEnb = True) Then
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
    ''' Engine pages map to children 0 to 11 of top-level node 3, the largest group here. The CAN
    ''' page selects Nodes(3).Nodes(11), so node 3 needs at least twelve children in this order.
    ''' </summary>
    Private Sub TbCntrl_EngineCnfg_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TbCntrl_EngineCnfg.SelectedIndexChanged
        If (AllEvntEnb = True) Then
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
    ''' This function is used when user changes the sender configuration tab pages
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub TbCntrl_SndCnfg_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TbCntrl_SndCnfg.SelectedIndexChanged
        ' Sender pages map to children 0 to 2 of top-level node 4. These are the same numbers the
        ' sender chart buttons below store in SndPgIx for Snd1 to Snd3.
        If (AllEvntEnb = True) Then
            Select Case TbCntrl_SndCnfg.SelectedTab.Name
                Case TbPg_Snd1Cnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(4).Nodes(0)
                Case TbPg_Snd2Cnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(4).Nodes(1)
                Case TbPg_Snd3Cnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(4).Nodes(2)
            End Select
            TrVw_MainConfig.Select()
        End If
    End Sub

    Private Sub TbCntrl_DigINCnfg_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TbCntrl_DigINCnfg.SelectedIndexChanged
        ' The standard digital input page maps to Nodes(5).Nodes(0), and the four extension pages
        ' map to children 1 to 4 in order.
        If (AllEvntEnb = True) Then
            Select Case TbCntrl_DigINCnfg.SelectedTab.Name
                Case TbPg_DigINStd1Cnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(5).Nodes(0)
                Case TbPg_DigINExt1Cnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(5).Nodes(1)
                Case TbPg_DigINExt2Cnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(5).Nodes(2)
                Case TbPg_DigINExt3Cnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(5).Nodes(3)
                Case TbPg_DigINExt4Cnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(5).Nodes(4)
            End Select
            TrVw_MainConfig.Select()
        End If
    End Sub
    ''' <summary>
    ''' This function is used when user changes the Digital output configuration tab pages
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub TbCntrl_DigOUTCnfg_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TbCntrl_DigOUTCnfg.SelectedIndexChanged
        ' The standard digital output page maps to Nodes(6).Nodes(0), and the two extension pages
        ' map to children 1 and 2.
        If (AllEvntEnb = True) Then
            Select Case TbCntrl_DigOUTCnfg.SelectedTab.Name
                Case TbPg_DigOUTStdCnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(6).Nodes(0)
                Case TbPg_DigOUTExt1Cnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(6).Nodes(1)
                Case TbPg_DigOUTExt2Cnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(6).Nodes(2)
            End Select
            TrVw_MainConfig.Select()
        End If
    End Sub

    ''' <summary>
    ''' Communication pages map to children 0 to 6 of top-level node 7, the highest top-level index
    ''' any handler here uses.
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
                Case TbPg_ComCnfgWifi.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(7).Nodes(5)
                Case TbPg_ComCnfgEthr.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(7).Nodes(6)
            End Select
            TrVw_MainConfig.Select()
        End If
    End Sub

    ''' <summary>
    ''' When a scan session is live, meaning ScanModeActive and MBVariable.ConnectStatus are both
    ''' True, the write is queued as a Request_WriteToSdCard request. In every other case,
    ''' WriteToFile runs at once inside this click handler.
    ''' </summary>
    Private Sub Btn_WrToFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_WrToFile.Click
        If (ScanModeActive = True And MBVariable.ConnectStatus = True) Then
            ' RequestType is written before RequestPending, so the kind of request is already in
            ' place when the pending flag turns True.
            RequestType = RequestTypeEnum.Request_WriteToSdCard
            RequestPending = True
            MBVariable.FastRqstRspns = True
        Else
            ' This branch runs when scanning is off or the connection is down. It touches none of
            ' the request fields.
            WriteToFile()
        End If
    End Sub

    ''' <summary>
    ''' Queues a settings read with no check of ScanModeActive or ConnectStatus here, unlike the
    ''' write button above.
    ''' </summary>
    Private Sub Btn_RdFrmDev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_RdFrmDev.Click
        RequestType = RequestTypeEnum.Request_ReadSettings
        RequestPending = True
        MBVariable.FastRqstRspns = True
    End Sub

    ''' <summary>
    ''' Every counter reset button follows the same steps and differs only in CounterResetIndex: 1
    ''' here, and 2, 4, 5, 6, 7, 9, 11 and 13 for the other buttons. The index is set before the
    ''' request is flagged. A second click before the request is serviced overwrites the index, so
    ''' only the last one is kept.
    ''' </summary>
    Private Sub Btn_Rst_GenRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Rst_GenRun.Click
        CounterResetIndex = 1
        RequestType = RequestTypeEnum.Request_CountersReset
        RequestPending = True
        MBVariable.FastRqstRspns = True
    End Sub

    ''' <summary>
    ''' Index 2; otherwise the same as the run reset above.
    ''' </summary>
    Private Sub Btn_Rst_GenCrnk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Rst_GenCrnk.Click
        CounterResetIndex = 2

        RequestType = RequestTypeEnum.Request_CountersReset
        RequestPending = True
        MBVariable.FastRqstRspns = True
    End Sub

    ''' <summary>
    ''' Index 4.
    ''' </summary>
    Private Sub Btn_Rst_GenkW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Rst_GenkW.Click
        CounterResetIndex = 4
        RequestType = RequestTypeEnum.Request_CountersReset
        RequestPending = True
        MBVariable.FastRqstRspns = True
    End Sub

    ''' <summary>
    ''' Index 5.
    ''' </summary>
    Private Sub Btn_Rst_GenkVArI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Rst_GenkVArI.Click
        CounterResetIndex = 5
        RequestType = RequestTypeEnum.Request_CountersReset
        RequestPending = True
        MBVariable.FastRqstRspns = True
    End Sub

    ''' <summary>
    ''' Index 6.
    ''' </summary>
    Private Sub Btn_Rst_GenkVArC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Rst_GenkVArC.Click
        CounterResetIndex = 6
        RequestType = RequestTypeEnum.Request_CountersReset
        RequestPending = True
        MBVariable.FastRqstRspns = True
    End Sub

    ''' <summary>
    ''' Index 7.
    ''' </summary>
    Private Sub Btn_Rst_EngSrv1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Rst_EngSrv1.Click
        CounterResetIndex = 7
        RequestType = RequestTypeEnum.Request_CountersReset
        RequestPending = True
        MBVariable.FastRqstRspns = True
    End Sub

    ''' <summary>
    ''' Index 9.
    ''' </summary>
    Private Sub Btn_Rst_EngSrv2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Rst_EngSrv2.Click
        CounterResetIndex = 9
        RequestType = RequestTypeEnum.Request_CountersReset
        RequestPending = True
        MBVariable.FastRqstRspns = True
    End Sub

    ''' <summary>
    ''' Index 11.
    ''' </summary>
    Private Sub Btn_Rst_EngHrs3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Rst_EngHrs3.Click
        CounterResetIndex = 11
        RequestType = RequestTypeEnum.Request_CountersReset
        RequestPending = True
        MBVariable.FastRqstRspns = True
    End Sub

    ''' <summary>
    ''' The reset-all button uses index 13. All reset buttons share the single Request_CountersReset
    ''' type, so CounterResetIndex is the only thing that tells them apart.
    ''' </summary>
    Private Sub Btn_Rst_AllCntrs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Rst_AllCntrs.Click
        CounterResetIndex = 13
        RequestType = RequestTypeEnum.Request_CountersReset
        RequestPending = True
        MBVariable.FastRqstRspns = True
    End Sub

    ''' <summary>
    ''' Shows the wiring diagram for the selected mains connection type. The combo's item order must
    ''' match the eight cases 0 to 7. SelectedIndex -1 (no selection) or any index above 7 leaves
    ''' the current picture in place.
    ''' </summary>
    Private Sub CmbBx_Cnfg_Mains_ConTyp_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbBx_Cnfg_Mains_ConTyp.SelectedIndexChanged
        If AllEvntEnb Then
            ' For example, the third item gives index 2 and shows CnTyp_3P3W; the eighth item
            ' gives index 7 and shows CnTyp_1P2W.
            Select Case CmbBx_Cnfg_Mains_ConTyp.SelectedIndex
                Case 0 ' 'enmGenConTyp_2P3WL1L2
                    PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_2P3WL1L2
                Case 1 '  'enmGenConTyp_2P3WL1L3
                    PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_2P3WL1L3
                Case 2 ' 'enmGenConTyp_3P3W
                    PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_3P3W
                Case 3 'enmGenConTyp_3P3WL1L2CT
                    PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_3P3WL1L2CT
                Case 4 'enmGenConTyp_3P3WL1L3CT
                    PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_3P3WL1L3CT
                Case 5 'enmGenConTyp_3P4WS
                    PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_3P4WS
                Case 6 'enmGenConTyp_3P4WD
                    PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_3P4WD
                Case 7
                    PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_1P2W
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Uses the same index-to-picture table as the mains handler, applied to the generator picture
    ''' box. Both combos must therefore list connection types in the same order.
    ''' </summary>
    Private Sub CmbBx_Cnfg_Gens_ConTyp_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbBx_Cnfg_Gens_ConTyp.SelectedIndexChanged
        If AllEvntEnb Then
            ' As in the mains handler, an index outside 0 to 7 leaves the current picture
            ' unchanged.
            Select Case CmbBx_Cnfg_Gens_ConTyp.SelectedIndex
                Case 0 ' 'enmGenConTyp_2P3WL1L2
                    PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.CnTyp_2P3WL1L2
                Case 1 '  'enmGenConTyp_2P3WL1L3
                    PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.CnTyp_2P3WL1L3
                Case 2 ' 'enmGenConTyp_3P3W
                    PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.CnTyp_3P3W
                Case 3 'enmGenConTyp_3P3WL1L2CT
                    PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.CnTyp_3P3WL1L2CT
                Case 4 'enmGenConTyp_3P3WL1L3CT
                    PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.CnTyp_3P3WL1L3CT
                Case 5 'enmGenConTyp_3P4WS
                    PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.CnTyp_3P4WS
                Case 6 'enmGenConTyp_3P4WD
                    PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.CnTyp_3P4WD
                Case 7
                    PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.CnTyp_1P2W
            End Select
        End If
    End Sub

    ''' <summary>
    ''' This function is activated when btnSnd chart is clicked. It opens the sender table editor for Snd1
    ''' and afterwards refills the input type list of Snd1 and sets its maximum values.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Btn_Snd1_GrphEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_GrphEdit_Snd1.Click
        ' These three locals capture the combo state before the dialog opens, because Items.Clear
        ' further down resets SelectedIndex to -1.
        Dim InpAnalogTyp_Idx As Integer
        Dim SndTyp_Idx As Integer
        Dim InpMeasrTyp_Idx As Integer
        ' While AllEvntEnb is False, the whole sequence is skipped, including opening the editor
        ' dialog.
        If AllEvntEnb = True Then
            ' Must be commented, if you haven't set a value for SND's type memory yet
            InpMeasrTyp_Idx = CmbBx_InpTyp_Snd1.SelectedIndex
            SndTyp_Idx = CmbBx_SndTyp_Snd1.SelectedIndex

            'This piece of code finds the type of input  
            InpAnalogTyp_Idx = FindSelectAnalogInputType(SndTyp_Idx)
            ' SndPgIx is a form field shared by all three sender buttons. Its value 0 tells the
            ' chart dialog which sender page to open and is later passed to SetMaxValSndCntrl, so
            ' it must be set before either use.
            SndPgIx = 0            'sender 1 is 0
            objSenderChart_Glb.getSenderPgIdx = SndPgIx        'SndPgIx = 0
            objSenderChart_Glb.getSetSenderTable = SndTable        'getting the required table for sender
            ' ShowDialog is modal, so the list rebuild and the maximum update below run only after
            ' the editor has closed.
            objSenderChart_Glb.ShowDialog()            'opens the form for senders tables
            ' Clearing removes both the old items and the selection; the index saved before the
            ' dialog is used to restore it.
            CmbBx_InpTyp_Snd1.Items.Clear()

            ' The list is refilled for the category found earlier: pressure, temperature or
            ' percentage. If FindSelectAnalogInputType returns none of these, the list stays empty
            ' and no index is restored.
            If (InpAnalogTyp_Idx = enmSndType.Pres) Then

                CmbBx_InpTyp_Snd1.Items.AddRange(SndPresTypeStrXML.ToArray)
                ' SelectedIndex accepts -1 or an index inside the refilled list; a saved index
                ' past the end of the new list raises ArgumentOutOfRangeException.
                CmbBx_InpTyp_Snd1.SelectedIndex = InpMeasrTyp_Idx
            ElseIf (InpAnalogTyp_Idx = enmSndType.Temp) Then
                CmbBx_InpTyp_Snd1.Items.AddRange(SndTempTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd1.SelectedIndex = InpMeasrTyp_Idx
            ElseIf (InpAnalogTyp_Idx = enmSndType.Perc) Then
                CmbBx_InpTyp_Snd1.Items.AddRange(SndPercTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd1.SelectedIndex = InpMeasrTyp_Idx
            End If

            ' Runs after the refill whatever the category was, using the same SndPgIx as the
            ' dialog.
            SetMaxValSndCntrl(SndPgIx)        'setting the Snd1 maximum values
        End If
    End Sub
    ''' <summary>
    ''' This function is activated when btnsnd chart 2 is clicked. It opens the sender table editor for Snd2
    ''' and afterwards refills the input type list of Snd2 and sets its maximum values.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Btn_Snd2_GrphEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_GrphEdit_Snd2.Click
        ' Same flow as the Snd1 handler, applied to the Snd2 controls with page index 1.
        Dim InpAnalogTyp_Idx As Integer
        Dim SndTyp_Idx As Integer
        Dim InpMeasrTyp_Idx As Integer
        If AllEvntEnb = True Then
            ' Must be commented, if you haven't set a value for SND's type memory yet
            InpMeasrTyp_Idx = CmbBx_InpTyp_Snd2.SelectedIndex
            SndTyp_Idx = CmbBx_SndTyp_Snd2.SelectedIndex

            'This piece of code finds the type of input
            InpAnalogTyp_Idx = FindSelectAnalogInputType(SndTyp_Idx)
            ' Page index 1 goes both to the chart dialog and to SetMaxValSndCntrl below.
            SndPgIx = 1
            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable
            objSenderChart_Glb.ShowDialog()
            ' Reached only after the modal editor closes; clearing resets SelectedIndex, which is
            ' why it was saved above.
            CmbBx_InpTyp_Snd2.Items.Clear()

            ' If the category matches none of the three branches, the Snd2 input type list stays
            ' empty.
            If (InpAnalogTyp_Idx = enmSndType.Pres) Then
                CmbBx_InpTyp_Snd2.Items.AddRange(SndPresTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd2.SelectedIndex = InpMeasrTyp_Idx
            ElseIf (InpAnalogTyp_Idx = enmSndType.Temp) Then
                CmbBx_InpTyp_Snd2.Items.AddRange(SndTempTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd2.SelectedIndex = InpMeasrTyp_Idx
            ElseIf (InpAnalogTyp_Idx = enmSndType.Perc) Then
                CmbBx_InpTyp_Snd2.Items.AddRange(SndPercTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd2.SelectedIndex = InpMeasrTyp_Idx
            End If

            SetMaxValSndCntrl(SndPgIx)        'setting the Snd2 maximum values
        End If
    End Sub


    ''' <summary>
    ''' This function is activated when btnsnd chart 3 is clicked. It opens the sender table editor for Snd3
    ''' and afterwards refills the input type list of Snd3 and sets its maximum values.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Btn_Snd3_GrphEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
    Btn_GrphEdit_Snd3.Click
        ' Same flow again, for the Snd3 controls with page index 2.
        Dim InpAnalogTyp_Idx As Integer
        Dim SndTyp_Idx As Integer
        Dim InpMeasrTyp_Idx As Integer
        If AllEvntEnb = True Then
            ' Must be commented, if you haven't set a value for SND's type memory yet
            InpMeasrTyp_Idx = CmbBx_InpTyp_Snd3.SelectedIndex
            SndTyp_Idx = CmbBx_SndTyp_Snd3.SelectedIndex

            'This piece of code finds the type of input
            InpAnalogTyp_Idx = FindSelectAnalogInputType(SndTyp_Idx)
            SndPgIx = 2            'sender 3 is 2
            objSenderChart_Glb.getSenderPgIdx = SndPgIx        'getting the required tables for senders
            objSenderChart_Glb.getSetSenderTable = SndTable
            ' Modal again, so the Snd3 list is rebuilt only once the editor is closed.
            objSenderChart_Glb.ShowDialog()
            CmbBx_InpTyp_Snd3.Items.Clear()

            If (InpAnalogTyp_Idx = enmSndType.Pres) Then
                ' The saved index must fit the refilled list, as in the other two sender handlers.
                CmbBx_InpTyp_Snd3.Items.AddRange(SndPresTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd3.SelectedIndex = InpMeasrTyp_Idx
            ElseIf (InpAnalogTyp_Idx = enmSndType.Temp) Then
                CmbBx_InpTyp_Snd3.Items.AddRange(SndTempTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd3.SelectedIndex = InpMeasrTyp_Idx
            ElseIf (InpAnalogTyp_Idx = enmSndType.Perc) Then
                CmbBx_InpTyp_Snd3.Items.AddRange(SndPercTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd3.SelectedIndex = InpMeasrTyp_Idx
            End If

            SetMaxValSndCntrl(SndPgIx)        'setting the Snd3 maximum values
        End If
    End Sub

    ''' <summary>
    ''' Raises the THD chart scale by 10 while THDChrtSclIx is 90 or less. From 90 it reaches 100,
    ''' and a further click does nothing. Each change is applied to the chart and stored in the user
    ''' setting THDSclIx_UsrSet.
    ''' </summary>
    Private Sub Btn_THD_Graph_Scl_Up_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_THD_Graph_Scl_Up.Click
        If AllEvntEnb = True Then
            ' Starting from a multiple of 10, the value therefore stays on 10, 20 and so on up to
            ' 100.
            If THDChrtSclIx <= 90 Then
                THDChrtSclIx += 10
                SetScale_THD_Graph(THDChrtSclIx)
                My.Settings.THDSclIx_UsrSet = THDChrtSclIx
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lowers the scale by 10 while it is at least 20, so the floor is 10: from 20 it goes to 10,
    ''' and at 10 the click is ignored. Together with the up button, a value that starts on a
    ''' multiple of 10 stays between 10 and 100.
    ''' </summary>
    Private Sub Btn_THD_Graph_Scl_Dwn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_THD_Graph_Scl_Dwn.Click
        If AllEvntEnb = True Then
            If THDChrtSclIx >= 20 Then
                THDChrtSclIx -= 10
                ' The chart is rescaled before the setting is stored, in the same order as the up
                ' button.
                SetScale_THD_Graph(THDChrtSclIx)
                My.Settings.THDSclIx_UsrSet = THDChrtSclIx
            End If
        End If
    End Sub

    ''' <summary>
    ''' Bound through its Handles clause to NumUpDwn_MultiLoadSubstract; the method name does not
    ''' pick the control. The Decimal value is converted to Integer for TrackBar.Value, and a value
    ''' outside the bar's Minimum to Maximum raises ArgumentOutOfRangeException. Both controls
    ''' therefore need matching ranges.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdAd1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_MultiLoadSubstract.ValueChanged
        If AllEvntEnb = True Then
            trcBrCntrl_MultiLoadSubstraction.Value = NumUpDwn_MultiLoadSubstract.Value
        End If
    End Sub
    ''' <summary>
    ''' The reverse copy listens to Scroll, which TrackBar raises only for user movement, not when
    ''' Value is set in code. So the numeric-to-bar copy above cannot bounce back here.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnLdAd1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBrCntrl_MultiLoadSubstraction.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_MultiLoadSubstract.Value = trcBrCntrl_MultiLoadSubstraction.Value
        End If
    End Sub
    ''' <summary>
    ''' Numeric-to-bar copy for the prior-to-transfer timer, done only while AllEvntEnb is True.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_PriorToTransfer_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_PriorToTransfer_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_PriorToTransfer_Tmr.Value = NumUpDwn_Cnfg_PriorToTransfer_Tmr.Value
        End If
    End Sub
    ''' <summary>
    ''' This handler listens to ValueChanged, which also fires when Value is set in code, and it has
    ''' no AllEvntEnb check, so it copies into the numeric box on every bar change. The round trip
    ''' from the handler above ends because NumericUpDown raises ValueChanged only when its value
    ''' actually changes.
    ''' </summary>
    Private Sub TrckBr_Cnfg_PriorToTransfer_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_PriorToTransfer_Tmr.ValueChanged
        NumUpDwn_Cnfg_PriorToTransfer_Tmr.Value = TrckBr_Cnfg_PriorToTransfer_Tmr.Value
    End Sub
    ''' <summary>
    ''' Bound to NumUpDwn_MultiLoadAdd. Copies into trcBrCntrl_MultiLoadAdd with the same range rule
    ''' as the subtraction pair.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdSb1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_MultiLoadAdd.ValueChanged
        If AllEvntEnb = True Then
            trcBrCntrl_MultiLoadAdd.Value = NumUpDwn_MultiLoadAdd.Value
        End If
    End Sub
    ''' <summary>
    ''' Reverse copy on user scroll only, so setting the bar from the numeric box does not echo
    ''' back.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnLdSb1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBrCntrl_MultiLoadAdd.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_MultiLoadAdd.Value = trcBrCntrl_MultiLoadAdd.Value
        End If
    End Sub
    ''' <summary>
    ''' Bound to NumUpDwn_MultiLoadSubstractionStart; the numeric value is copied into its track
    ''' bar, whose range must cover it.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdSb4_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_MultiLoadSubstractionStart.ValueChanged
        If AllEvntEnb = True Then
            trcBrCntrl_MultiLoadSubstractionStart.Value = NumUpDwn_MultiLoadSubstractionStart.Value
        End If
    End Sub
    ''' <summary>
    ''' Reverse copy for the start pair, again triggered only by user movement of the bar.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnLdSb4_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBrCntrl_MultiLoadSubstractionStart.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_MultiLoadSubstractionStart.Value = trcBrCntrl_MultiLoadSubstractionStart.Value
        End If
    End Sub
    ''' <summary>
    ''' Copies the wait value into trcBrCntrl_MultiLoadSubstractionWait while AllEvntEnb is True;
    ''' the bar's range must cover every value the numeric box allows.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdAd5_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_MultiLoadSubstractionWait.ValueChanged
        If AllEvntEnb = True Then
            trcBrCntrl_MultiLoadSubstractionWait.Value = NumUpDwn_MultiLoadSubstractionWait.Value
        End If
    End Sub

#End Region


#End Region


End Class
End Namespace
