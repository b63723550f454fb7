' Keeps the configuration tree view, the configuration tab pages and several paired input controls
' in step with each other. It also turns button clicks into requests for the device link, either
' by setting RequestType, RequestPending, FastRqstRspns and, for resets, CounterResetIndex, or by
' writing the file directly. Every tab page handler maps the selected page to a fixed child of a
' fixed root node of TrVw_MainConfig, so the tab order and the tree order have to stay aligned.
' Most handlers do nothing unless the shared flag AllEvntEnb is True. The slider and numeric pairs
' copy values in both directions, and Option Strict Off lets their Decimal values narrow to
' Integer implicitly.
Option Strict Off
Option Explicit On
Imports DK_Multi_Controls.clsMultiControls
Imports System
Imports DT_Logo
Imports System.Drawing.Image
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Security.Cryptography
Imports System.Resources
Imports System.Data
Imports System.Windows.Forms.DataVisualization.Charting

Namespace D9001D
Partial Public Class MainFrm_GB500
    Inherits System.Windows.Forms.Form

    'Make sure we Handle the SelectedIndexChanged event only when the page was clicked by the User
    Private Sub TbCntrl_GensCnfg_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbCntrl_GensCnfg.SelectedIndexChanged
        ' When AllEvntEnb is False the tab change is ignored, so a tab switch made while the flag
        ' is cleared never moves the tree selection.
        If AllEvntEnb = True Then
            ' The selected page is matched by its Name against each known page, and the matching
            ' case picks a child of root node 1. A page not listed here matches no case and leaves
            ' the tree selection as it was.
            Select Case TbCntrl_GensCnfg.SelectedTab.Name
                Case TbPg_GensCnfgCnt.Name
                    ' Child indexes 0 to 9 of Nodes(1) must sit in the same order as these cases.
                    ' Reordering the tree or the tabs points a page at the wrong node, and a
                    ' missing child makes the indexer throw ArgumentOutOfRangeException.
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
            ' The focus moves to the tree even when no case matched, so the highlighted node
            ' becomes visible to the user.
            TrVw_MainConfig.Select()
        End If
    End Sub

    'Make sure we Handle the SelectedIndexChanged event only when the page was clicked by the User
    Private Sub TbCntrl_MainsCnfg_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbCntrl_MainsCnfg.SelectedIndexChanged
        ' This uses the same AllEvntEnb gate as the other tab handlers, so a tab change made while
        ' the flag is False does nothing.
        If AllEvntEnb = True Then
            ' Mains pages map to the children of root node 2, at indexes 0 to 4 in the order of
            ' the cases.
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
            ' The tree gets the focus after the selection is set, whether or not a case matched.
            TrVw_MainConfig.Select()
        End If
    End Sub

    'Make sure we Handle the SelectedIndexChanged event only when the page was clicked by the User
    Private Sub TbCntrl_EngineCnfg_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbCntrl_EngineCnfg.SelectedIndexChanged
        ' When AllEvntEnb is False the engine tab change is ignored.
        If AllEvntEnb = True Then
            ' Engine pages map to root node 3, whose children 0 to 11 must follow the twelve cases
            ' below in order.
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
            ' The focus moves to the tree after the selection has been updated.
            TrVw_MainConfig.Select()
        End If
    End Sub


    'Make sure we Handle the SelectedIndexChanged event only when the page was clicked by the User
    Private Sub TbCntrl_SndCnfg_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbCntrl_SndCnfg.SelectedIndexChanged
        ' When AllEvntEnb is False the sender tab change is ignored.
        If AllEvntEnb = True Then
            ' The three sender pages map to children 0, 1 and 2 of root node 4.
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

    'Make sure we Handle the SelectedIndexChanged event only when the page was clicked by the User
    Private Sub TbCntrl_DigINCnfg_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbCntrl_DigINCnfg.SelectedIndexChanged
        ' When AllEvntEnb is False the digital input tab change is ignored.
        If AllEvntEnb = True Then
            ' Digital input pages map to root node 5: the standard page goes to child 0 and the
            ' four extension pages go to children 1 to 4.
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

    'Make sure we Handle the SelectedIndexChanged event only when the page was clicked by the User
    Private Sub TbCntrl_DigOUTCnfg_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbCntrl_DigOUTCnfg.SelectedIndexChanged
        ' When AllEvntEnb is False the digital output tab change is ignored.
        If AllEvntEnb = True Then
            ' Digital output pages map to root node 6: the standard page goes to child 0 and the
            ' two extension pages go to children 1 and 2.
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

    'Make sure we Handle the SelectedIndexChanged event only when the page was clicked by the User
    Private Sub TbCntrl_CommCnfg_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbCntrl_CommCnfg.SelectedIndexChanged
        ' When AllEvntEnb is False the communication tab change is ignored.
        If AllEvntEnb = True Then
            ' Communication pages map to root node 7, whose children 0 to 6 follow the seven cases
            ' in order.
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

    Private Sub Btn_WrToFile_Click(sender As Object, e As System.EventArgs) Handles Btn_WrToFile.Click
        ' The VB And operator evaluates both flags, and both must be True for the write to go
        ' through the request path instead of straight to the file.
        If ScanModeActive = True And ConnectStatus = True Then
            ' Request type 5 is queued by setting the type first and then raising RequestPending,
            ' with FastRqstRspns also set.
            RequestType = 5
            RequestPending = True
            FastRqstRspns = True
        Else
            ' When not scanning or not connected, WriteToFile runs at once on the UI thread.
            Call WriteToFile()
        End If
    End Sub


    Private Sub Btn_RdFrmDev_Click(sender As Object, e As System.EventArgs) Handles Btn_RdFrmDev.Click
        ' Reading from the device only queues request type 2. Nothing here checks ConnectStatus,
        ' so whether the request is served depends on whatever consumes RequestPending.
        RequestType = 2
        RequestPending = True
        FastRqstRspns = True
    End Sub

    Private Sub Btn_Rst_GenRun_Click(sender As Object, e As System.EventArgs) Handles Btn_Rst_GenRun.Click
        ' Every reset button follows the same pattern: set a counter index, then queue request
        ' type 6. The index is written before RequestPending is raised, so it is already in place
        ' when the request is flagged. This button uses index 1.
        CounterResetIndex = 1
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub

    Private Sub Btn_Rst_GenCrnk_Click(sender As Object, e As System.EventArgs) Handles Btn_Rst_GenCrnk.Click
        ' Uses index 2. No handler in this file sets index 3, 8, 10 or 12.
        CounterResetIndex = 2
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub

    Private Sub Btn_Rst_GenkW_Click(sender As Object, e As System.EventArgs) Handles Btn_Rst_GenkW.Click
        ' Uses index 4 with the same request type 6 and fast response flag.
        CounterResetIndex = 4
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub

    Private Sub Btn_Rst_GenkVArI_Click(sender As Object, e As System.EventArgs) Handles Btn_Rst_GenkVArI.Click
        ' Uses index 5.
        CounterResetIndex = 5
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub

    Private Sub Btn_Rst_GenkVArC_Click(sender As Object, e As System.EventArgs) Handles Btn_Rst_GenkVArC.Click
        ' Uses index 6.
        CounterResetIndex = 6
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub

    Private Sub Btn_Rst_EngSrv1_Click(sender As Object, e As System.EventArgs) Handles Btn_Rst_EngSrv1.Click
        ' Uses index 7.
        CounterResetIndex = 7
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub

    Private Sub Btn_Rst_EngSrv2_Click(sender As Object, e As System.EventArgs) Handles Btn_Rst_EngSrv2.Click
        ' Uses index 9.
        CounterResetIndex = 9
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub

    Private Sub Btn_Rst_EngHrs3_Click(sender As Object, e As System.EventArgs) Handles Btn_Rst_EngHrs3.Click
        ' Uses index 11.
        CounterResetIndex = 11
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub

    Private Sub Btn_Rst_AllCntrs_Click(sender As Object, e As System.EventArgs) Handles Btn_Rst_AllCntrs.Click
        ' Uses index 13, the highest index set by any reset button in this file.
        CounterResetIndex = 13
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub

    Private Sub CmbBx_Cnfg_Mains_ConTyp_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_Cnfg_Mains_ConTyp.SelectedIndexChanged
        Dim Idx As Integer

        If AllEvntEnb = True Then
            ' Items 0 to 7 each select a wiring picture. A SelectedIndex of -1, or anything above
            ' 7, matches no case and leaves the current picture in place.
            Select Case (CmbBx_Cnfg_Mains_ConTyp.SelectedIndex)
                Case 0          'L1L2
                    ' For example, picking the first item (index 0) shows the L1L2 picture; this
                    ' handler uses the same eight resources as the generator handler.
                    PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_2P3WL1L2
                Case 1          'L1L3
                    PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_2P3WL1L3
                Case 2          '3Ph3W
                    PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_3P3W
                Case 3          '3Ph3WL1L2CT
                    PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_3P3WL1L2CT
                Case 4          '3Ph3WL1L3CT
                    PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_3P3WL1L3CT
                Case 5          'Split Phase
                    PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_3P4WS
                Case 6         '3Ph4Wire
                    PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_3P4WD
                ' Index 7 has no label comment and shows the CnTyp_1P2W picture.
                Case 7
                    PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_1P2W
            End Select
        End If
    End Sub

    Private Sub CmbBx_Cnfg_Gens_ConTyp_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_Cnfg_Gens_ConTyp.SelectedIndexChanged
        Dim Idx As Integer

        If AllEvntEnb = True Then
            ' The generator list is mapped to the same eight resources in the same order, so its
            ' items must follow the mains list order for the pictures to match.
            Select Case (CmbBx_Cnfg_Gens_ConTyp.SelectedIndex)
                Case 0          'L1L2
                    PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.CnTyp_2P3WL1L2
                Case 1          'L1L3
                    PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.CnTyp_2P3WL1L3
                Case 2          '3Ph3W
                    PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.CnTyp_3P3W
                Case 3          '3Ph3WL1L2CT
                    PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.CnTyp_3P3WL1L2CT
                Case 4          '3Ph3WL1L3CT
                    PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.CnTyp_3P3WL1L3CT
                Case 5          'Split Phase
                    PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.CnTyp_3P4WS
                Case 6         '3Ph4Wire
                    PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.CnTyp_3P4WD
                Case 7
                    ' Index 7 shows CnTyp_1P2W here as well.
                    PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.CnTyp_1P2W
            End Select
        End If
    End Sub

    Private Sub Btn_Snd1_GrphEdit_Click(sender As Object, e As System.EventArgs) Handles Btn_GrphEdit_Snd1.Click
        Dim ItemIdx As Integer
        Dim SelectIdx As Integer
        Dim AnalogInpType As Integer
        If AllEvntEnb = True Then
            ' The input type selection is captured before the dialog opens because Items.Clear
            ' below resets SelectedIndex, and this saved value is what gets restored afterwards.
            ItemIdx = CmbBx_InpTyp_Snd1.SelectedIndex
            SelectIdx = CmbBx_SndTyp_Snd1.SelectedIndex
            ' The sender type selection decides which string list refills the input type combo
            ' once the dialog closes.
            AnalogInpType = FindSelectAnalogInputType(SelectIdx)
            ' SndPgIx is a shared field. It is set to the page of this sender (0 for sender 1) and
            ' then passed to the chart form together with SndTable before the form is shown.
            SndPgIx = 0
            objSenderChart_Glb.getSenderPgIdx = SndPgIx     ' Send value to form B 
            objSenderChart_Glb.getSetSenderTable = SndTable     ' Send value to form B 
            ' ShowDialog is modal, so the rest of this handler runs only after the chart form is
            ' closed.
            objSenderChart_Glb.ShowDialog()
            ' The combo is emptied and rebuilt after the dialog, so any list content changed while
            ' the dialog was open is reloaded.
            CmbBx_InpTyp_Snd1.Items.Clear()
            ' Type 0 loads the pressure list, 1 loads SndTempTypeStrXML and 2 loads
            ' SndPercTypeStrXML. Any other value leaves the combo with no items.
            If AnalogInpType = 0 Then           'Pressure
                CmbBx_InpTyp_Snd1.Items.AddRange(SndPresTypeStrXML.ToArray)
                ' The saved index is put back. A saved value of -1 leaves nothing selected.
                CmbBx_InpTyp_Snd1.SelectedIndex = ItemIdx
            ElseIf AnalogInpType = 1 Then
                CmbBx_InpTyp_Snd1.Items.AddRange(SndTempTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd1.SelectedIndex = ItemIdx
            ElseIf AnalogInpType = 2 Then
                CmbBx_InpTyp_Snd1.Items.AddRange(SndPercTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd1.SelectedIndex = ItemIdx
            End If
            ' The limits for this sender page are applied only after the input type list has been
            ' rebuilt.
            SetMaxValSndCntrl(SndPgIx)
        End If
    End Sub

    Private Sub Btn_Snd2_GrphEdit_Click(sender As Object, e As System.EventArgs) Handles Btn_GrphEdit_Snd2.Click
        Dim ItemIdx As Integer
        Dim SelectIdx As Integer
        Dim AnalogInpType As Integer

        If AllEvntEnb = True Then
            ' The input type index is saved before the dialog, for the same reason as for sender
            ' 1.
            ItemIdx = CmbBx_InpTyp_Snd2.SelectedIndex
            SelectIdx = CmbBx_SndTyp_Snd2.SelectedIndex
            AnalogInpType = FindSelectAnalogInputType(SelectIdx)
            ' Sender 2 uses page index 1 for both the chart form and SetMaxValSndCntrl.
            SndPgIx = 1
            objSenderChart_Glb.getSenderPgIdx = SndPgIx     ' Send value to form B 
            objSenderChart_Glb.getSetSenderTable = SndTable     ' Send value to form B 
            ' The handler waits here until the modal chart form closes.
            objSenderChart_Glb.ShowDialog()
            CmbBx_InpTyp_Snd2.Items.Clear()
            If AnalogInpType = 0 Then           'Pressure
                CmbBx_InpTyp_Snd2.Items.AddRange(SndPresTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd2.SelectedIndex = ItemIdx
            ElseIf AnalogInpType = 1 Then
                CmbBx_InpTyp_Snd2.Items.AddRange(SndTempTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd2.SelectedIndex = ItemIdx
            ElseIf AnalogInpType = 2 Then
                CmbBx_InpTyp_Snd2.Items.AddRange(SndPercTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd2.SelectedIndex = ItemIdx
            End If
            ' The limits for page 1 are applied after the list has been rebuilt.
            SetMaxValSndCntrl(SndPgIx)
        End If
    End Sub

    Private Sub Btn_Snd3_GrphEdit_Click(sender As Object, e As System.EventArgs) Handles Btn_GrphEdit_Snd3.Click
        Dim ItemIdx As Integer
        Dim SelectIdx As Integer
        Dim AnalogInpType As Integer
        If AllEvntEnb = True Then
            ' The input type index is saved before Items.Clear can reset it.
            ItemIdx = CmbBx_InpTyp_Snd3.SelectedIndex
            SelectIdx = CmbBx_SndTyp_Snd3.SelectedIndex
            AnalogInpType = FindSelectAnalogInputType(SelectIdx)
            ' Sender 3 uses page index 2.
            SndPgIx = 2
            objSenderChart_Glb.getSenderPgIdx = SndPgIx     ' Send value to form B 
            objSenderChart_Glb.getSetSenderTable = SndTable           ' Send value to form B 
            ' The handler waits here until the modal chart form closes.
            objSenderChart_Glb.ShowDialog()
            CmbBx_InpTyp_Snd3.Items.Clear()
            If AnalogInpType = 0 Then           'Pressure
                CmbBx_InpTyp_Snd3.Items.AddRange(SndPresTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd3.SelectedIndex = ItemIdx
            ElseIf AnalogInpType = 1 Then
                CmbBx_InpTyp_Snd3.Items.AddRange(SndTempTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd3.SelectedIndex = ItemIdx
            ElseIf AnalogInpType = 2 Then
                CmbBx_InpTyp_Snd3.Items.AddRange(SndPercTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd3.SelectedIndex = ItemIdx
            End If
            ' The limits for page 2 are applied last, as for the other senders.
            SetMaxValSndCntrl(SndPgIx)
        End If
    End Sub

    Private Sub Btn_THD_Graph_Scl_Up_Click(sender As Object, e As System.EventArgs) Handles Btn_THD_Graph_Scl_Up.Click
        If AllEvntEnb = True Then
            ' The scale moves in steps of 10 and the guard caps it at 100. For example, 90 becomes
            ' 100, and at 100 a click does nothing.
            If THDChrtSclIx <= 90 Then
                THDChrtSclIx += 10
                SetScale_THD_Graph(THDChrtSclIx)
                ' The new scale is stored in the user setting THDSclIx_UsrSet after the graph has
                ' been rescaled.
                My.Settings.THDSclIx_UsrSet = THDChrtSclIx
            End If
        End If
    End Sub

    Private Sub Btn_THD_Graph_Scl_Dwn_Click(sender As Object, e As System.EventArgs) Handles Btn_THD_Graph_Scl_Dwn.Click
        If AllEvntEnb = True Then
            ' The guard keeps the lower limit at 10. For example, 20 becomes 10, and at 10 a click
            ' does nothing.
            If THDChrtSclIx >= 20 Then
                THDChrtSclIx -= 10
                SetScale_THD_Graph(THDChrtSclIx)
                My.Settings.THDSclIx_UsrSet = THDChrtSclIx
            End If
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnLdAd1_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_MultiLoadSubstract.ValueChanged
        If AllEvntEnb = True Then
            ' The decimal value narrows to Integer under Option Strict Off. Setting TrackBar.Value
            ' does not raise Scroll, so this copy does not bounce back into the numeric box, but
            ' the numeric range must stay within the slider range or the assignment throws.
            trcBrCntrl_MultiLoadSubstraction.Value = NumUpDwn_MultiLoadSubstract.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnLdAd1_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBrCntrl_MultiLoadSubstraction.Scroll
        If AllEvntEnb = True Then
            ' Scroll fires only when the user moves the slider, so this is the only path from the
            ' slider to the numeric box.
            NumUpDwn_MultiLoadSubstract.Value = trcBrCntrl_MultiLoadSubstraction.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_PriorToTransfer_Tmr_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_PriorToTransfer_Tmr.ValueChanged
        If AllEvntEnb = True Then
            ' The numeric box updates the slider only when AllEvntEnb is True.
            TrckBr_Cnfg_PriorToTransfer_Tmr.Value = NumUpDwn_Cnfg_PriorToTransfer_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_PriorToTransfer_Tmr_ValueChanged(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_PriorToTransfer_Tmr.ValueChanged
        ' Unlike the other pairs, this handler reacts to ValueChanged and has no AllEvntEnb guard,
        ' so slider values set from code also reach the numeric box. The echo from the numeric
        ' handler stops because both controls raise ValueChanged only when the value actually
        ' differs.
        NumUpDwn_Cnfg_PriorToTransfer_Tmr.Value = TrckBr_Cnfg_PriorToTransfer_Tmr.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_GnLdSb1_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_MultiLoadAdd.ValueChanged
        If AllEvntEnb = True Then
            ' As with the other pairs, the slider is set from the narrowed numeric value only when
            ' AllEvntEnb is True.
            trcBrCntrl_MultiLoadAdd.Value = NumUpDwn_MultiLoadAdd.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnLdSb1_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBrCntrl_MultiLoadAdd.Scroll
        If AllEvntEnb = True Then
            ' This copy runs only when the user moves the add slider.
            NumUpDwn_MultiLoadAdd.Value = trcBrCntrl_MultiLoadAdd.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnLdSb4_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_MultiLoadSubstractionStart.ValueChanged
        If AllEvntEnb = True Then
            ' The numeric box updates the substraction start slider only when AllEvntEnb is True.
            trcBrCntrl_MultiLoadSubstractionStart.Value = NumUpDwn_MultiLoadSubstractionStart.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnLdSb4_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBrCntrl_MultiLoadSubstractionStart.Scroll
        If AllEvntEnb = True Then
            ' This copy runs only when the user moves the substraction start slider.
            NumUpDwn_MultiLoadSubstractionStart.Value = trcBrCntrl_MultiLoadSubstractionStart.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnLdAd5_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_MultiLoadSubstractionWait.ValueChanged
        If AllEvntEnb = True Then
            ' The numeric box updates the substraction wait slider only when AllEvntEnb is True.
            trcBrCntrl_MultiLoadSubstractionWait.Value = NumUpDwn_MultiLoadSubstractionWait.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnLdAd5_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBrCntrl_MultiLoadSubstractionWait.Scroll
        If AllEvntEnb = True Then
            ' This copy runs only when the user moves the substraction wait slider.
            NumUpDwn_MultiLoadSubstractionWait.Value = trcBrCntrl_MultiLoadSubstractionWait.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnLdSb5_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_MultiLoadAddStart.ValueChanged
        If AllEvntEnb = True Then
            ' The numeric box updates the add start slider only when AllEvntEnb is True.
            trcBrCntrl_MultiLoadAddStart.Value = NumUpDwn_MultiLoadAddStart.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnLdSb5_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBrCntrl_MultiLoadAddStart.Scroll
        If AllEvntEnb = True Then
            ' This copy runs only when the user moves the add start slider.
            NumUpDwn_MultiLoadAddStart.Value = trcBrCntrl_MultiLoadAddStart.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnMulLdDly_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_MultiLoadAddWait.ValueChanged
        If AllEvntEnb = True Then
            ' The numeric box updates the add wait slider only when AllEvntEnb is True.
            trcBrCntrl_MultiLoadAddWait.Value = NumUpDwn_MultiLoadAddWait.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnMulLdDly_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBrCntrl_MultiLoadAddWait.Scroll
        If AllEvntEnb = True Then
            ' This copy runs only when the user moves the add wait slider.
            NumUpDwn_MultiLoadAddWait.Value = trcBrCntrl_MultiLoadAddWait.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_DtLogPeriod_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_DtLogPeriod.ValueChanged
        If AllEvntEnb = True Then
            ' The log period slider follows the numeric box only when AllEvntEnb is True.
            TrckBr_Cnfg_DtLogPeriod.Value = NumUpDwn_Cnfg_DtLogPeriod.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_DtLogPeriod_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_DtLogPeriod.Scroll
        If AllEvntEnb = True Then
            ' This copy runs only when the user moves the log period slider.
            NumUpDwn_Cnfg_DtLogPeriod.Value = TrckBr_Cnfg_DtLogPeriod.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_Eng_BatChrgVlt_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_BatChrgVlt.ValueChanged
        If AllEvntEnb = True Then
            ' The slider holds tenths of a volt. For example, 13.8 in the numeric box becomes 138
            ' on the slider, so the slider range must be ten times the numeric range.
            TrckBr_Cnfg_Eng_BatChrgVlt.Value = NumUpDwn_Cnfg_Eng_BatChrgVlt.Value * 10
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Eng_BatChrgVlt_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_Eng_BatChrgVlt.Scroll
        If AllEvntEnb = True Then
            ' CDec keeps the division in Decimal, so a slider value of 138 gives exactly 13.8
            ' rather than a floating point approximation.
            NumUpDwn_Cnfg_Eng_BatChrgVlt.Value = CDec(TrckBr_Cnfg_Eng_BatChrgVlt.Value) / 10
        End If
    End Sub

End Class
End Namespace
