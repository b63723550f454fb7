' Event handlers for the main configuration form that keep its controls consistent and queue
' device requests. A tab change in each configuration tab control moves the TrVw_MainConfig tree
' selection to the matching child node, and the two connection-type combo boxes swap a wiring
' picture. Buttons do not talk to the device themselves. They only set the shared fields
' RequestType, RequestPending and FastRqstRspns, plus CounterResetIndex for counter resets.
' Up-down boxes and track bars are paired so each mirrors the other, and most handlers do nothing
' while AllEvntEnb is False.
Namespace D9001D
Partial Public Class MainFrm_D501
    Inherits System.Windows.Forms.Form

    'Find the tab name and select appropriate 
#Region "Tab Control Selected Index Changed"

    ''' <summary>
    ''' Maps the selected tab to a child of tree node 1 by position, so TbPg_GensetCnfgCircuitBraker
    ''' selects Nodes(1).Nodes(9). The mapping depends on the tree keeping its child order, so
    ''' inserting or reordering tree nodes or tab pages must be mirrored in this Select Case.
    ''' </summary>
    Private Sub TbCntrl_GensCnfg_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TbCntrl_GensCnfg.SelectedIndexChanged
        ' With AllEvntEnb False the handler does nothing, so tab changes made while the flag is
        ' off leave the tree selection and focus alone.
        If AllEvntEnb = True Then
            Select Case TbCntrl_GensCnfg.SelectedTab.Name
                Case TbPg_GensCnfgCnt.Name
                    ' Indexing a child the tree lacks raises an exception, so node 1 must already
                    ' hold at least ten children when tabs change with AllEvntEnb True.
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
            ' Focus moves to the tree even when no Case matched, and in that case the previously
            ' selected node stays selected.
            TrVw_MainConfig.Select()
        End If
    End Sub

    ''' <summary>
    ''' Same tab-to-node scheme for TbCntrl_MainsCnfg, using children 0 to 4 of tree node 2.
    ''' </summary>
    Private Sub TbCntrl_MainsCnfg_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TbCntrl_MainsCnfg.SelectedIndexChanged
        If AllEvntEnb = True Then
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
    ''' TbCntrl_EngineCnfg tabs map to children 0 to 11 of tree node 3, so TbPg_EngineCnfgCan
    ''' selects the twelfth child, Nodes(3).Nodes(11).
    ''' </summary>
    Private Sub TbCntrl_EngineCnfg_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TbCntrl_EngineCnfg.SelectedIndexChanged
        If AllEvntEnb = True Then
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
    ''' TbCntrl_SndCnfg tabs map to children 0 to 2 of tree node 4, one per sender page.
    ''' </summary>
    Private Sub TbCntrl_SndCnfg_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TbCntrl_SndCnfg.SelectedIndexChanged
        If AllEvntEnb = True Then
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

    ''' <summary>
    ''' TbCntrl_DigINCnfg tabs map to children 0 to 4 of tree node 5. The Std1 page is child 0 and
    ''' the four Ext pages follow in order.
    ''' </summary>
    Private Sub TbCntrl_DigINCnfg_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TbCntrl_DigINCnfg.SelectedIndexChanged
        If AllEvntEnb = True Then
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
    ''' TbCntrl_DigOUTCnfg tabs map to children 0 to 3 of tree node 6, ending with the Led page.
    ''' </summary>
    Private Sub TbCntrl_DigOUTCnfg_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TbCntrl_DigOUTCnfg.SelectedIndexChanged
        If AllEvntEnb = True Then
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
    ''' TbCntrl_CommCnfg tabs map to children 0 to 5 of tree node 7, with RS485 as the last child.
    ''' </summary>
    Private Sub TbCntrl_CommCnfg_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TbCntrl_CommCnfg.SelectedIndexChanged
        If AllEvntEnb = True Then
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
                Case TbPg_ComCnfgRS485.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(7).Nodes(5)
            End Select
            TrVw_MainConfig.Select()
        End If
    End Sub

#End Region

#Region "Button Click Event"

    ''' <summary>
    ''' The path depends on mode. When ScanModeActive and ConnectStatus are both True, the handler
    ''' only sets the request fields for type 5 and returns. Otherwise WriteToFile runs at once.
    ''' </summary>
    Private Sub Btn_WrToFile_Click(sender As Object, e As EventArgs) Handles Btn_WrToFile.Click
        'ScanMode Active Mode
        If ScanModeActive And ConnectStatus Then
            RequestType = 5
            RequestPending = True
            FastRqstRspns = True
        Else               'offline Mode
            ' This path leaves RequestType and RequestPending untouched, so no request is posted
            ' when either flag is False.
            WriteToFile()
        End If
    End Sub

    ''' <summary>
    ''' Posts request type 2 with no AllEvntEnb or connection check. Nothing is read here; only the
    ''' shared request fields change.
    ''' </summary>
    Private Sub Btn_RdFrmDev_Click(sender As Object, e As EventArgs) Handles Btn_RdFrmDev.Click
        RequestType = 2
        RequestPending = True
        FastRqstRspns = True
    End Sub

    ''' <summary>
    ''' Each reset button stores its own CounterResetIndex and then posts request type 6. The
    ''' buttons here use the indices 1, 2, 4, 5, 6, 7, 9, 11 and 13, one each.
    ''' </summary>
    Private Sub Btn_Rst_GenRun_Click(sender As Object, e As EventArgs) Handles Btn_Rst_GenRun.Click
        ' The index is written before RequestPending is raised, so by the time the flag is set the
        ' pending type 6 request already has its counter chosen.
        CounterResetIndex = 1
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub
    Private Sub Btn_Rst_GenCrnk_Click(sender As Object, e As EventArgs) Handles Btn_Rst_GenCrnk.Click
        CounterResetIndex = 2
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub
    ''' <summary>
    ''' No button here uses index 3; this one skips from 2 to 4.
    ''' </summary>
    Private Sub Btn_Rst_GenkW_Click(sender As Object, e As EventArgs) Handles Btn_Rst_GenkW.Click
        CounterResetIndex = 4
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub

    Private Sub Btn_Rst_GenkVArI_Click(sender As Object, e As EventArgs) Handles Btn_Rst_GenkVArI.Click
        CounterResetIndex = 5
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub

    Private Sub Btn_Rst_GenkVArC_Click(sender As Object, e As EventArgs) Handles Btn_Rst_GenkVArC.Click
        CounterResetIndex = 6
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub

    Private Sub Btn_Rst_EngSrv1_Click(sender As Object, e As EventArgs) Handles Btn_Rst_EngSrv1.Click
        CounterResetIndex = 7
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub
    Private Sub Btn_Rst_EngSrv2_Click(sender As Object, e As EventArgs) Handles Btn_Rst_EngSrv2.Click
        CounterResetIndex = 9
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub

    Private Sub Btn_Rst_EngHrs3_Click(sender As Object, e As EventArgs) Handles Btn_Rst_EngHrs3.Click
        CounterResetIndex = 11
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub

    Private Sub Btn_Rst_AllCntrs_Click(sender As Object, e As EventArgs) Handles Btn_Rst_AllCntrs.Click
        CounterResetIndex = 13
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub

#End Region

#Region "Configuration Mains/Gens Selected Index Changed=Connection Transfer"

    ''' <summary>
    ''' Shows the wiring picture for list positions 0 to 7. A SelectedIndex of -1 or above 7 matches
    ''' no Case and keeps the previous image. The combo's item order must follow this table; for
    ''' example, index 5 shows CnTyp_3P4WS.
    ''' </summary>
    Private Sub CmbBx_Cnfg_Mains_ConTyp_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBx_Cnfg_Mains_ConTyp.SelectedIndexChanged
        Dim Index As Integer
        If AllEvntEnb = True Then
            Index = CmbBx_Cnfg_Mains_ConTyp.SelectedIndex
            Select Case Index
                Case 0
                    PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.Resources.CnTyp_2P3WL1L2
                Case 1
                    PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.Resources.CnTyp_2P3WL1L3
                Case 2
                    PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.Resources.CnTyp_3P3W
                Case 3
                    PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.Resources.CnTyp_3P3WL1L2CT
                Case 4
                    PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.Resources.CnTyp_3P3WL1L3CT
                Case 5
                    PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.Resources.CnTyp_3P4WS
                Case 6
                    PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.Resources.CnTyp_3P4WD
                Case 7
                    PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.Resources.CnTyp_1P2W
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Uses the same position-to-picture table as the mains combo, so both combos must list
    ''' connection types in one order for their pictures to agree.
    ''' </summary>
    Private Sub CmbBx_Cnfg_Gens_ConTyp_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBx_Cnfg_Gens_ConTyp.SelectedIndexChanged
        Dim Index As Integer
        If AllEvntEnb = True Then
            Index = CmbBx_Cnfg_Gens_ConTyp.SelectedIndex
            Select Case Index
                Case 0
                    PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.Resources.CnTyp_2P3WL1L2
                Case 1
                    PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.Resources.CnTyp_2P3WL1L3
                Case 2
                    PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.Resources.CnTyp_3P3W
                Case 3
                    PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.Resources.CnTyp_3P3WL1L2CT
                Case 4
                    PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.Resources.CnTyp_3P3WL1L3CT
                Case 5
                    PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.Resources.CnTyp_3P4WS
                Case 6
                    PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.Resources.CnTyp_3P4WD
                Case 7
                    PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.Resources.CnTyp_1P2W
            End Select
        End If
    End Sub

#End Region

#Region "Graph Edit Button Click"

    ''' <summary>
    ''' Opens the shared sender chart dialog for sender page 0 and afterwards rebuilds the
    ''' input-type list. The current input-type index and sender type are read before the dialog
    ''' opens, because the list is cleared after it closes and the old position is restored from
    ''' selVoltVal.
    ''' </summary>
    Private Sub Btn_Snd1_GrphEdit_Click(sender As Object, e As EventArgs) Handles Btn_GrphEdit_Snd1.Click
        Dim SndIp, SelIpTyp, selVoltVal As Integer
        If AllEvntEnb = True Then
            'Temp,Pres,Reset
            selVoltVal = CmbBx_InpTyp_Snd1.SelectedIndex
            SndIp = CmbBx_SndTyp_Snd1.SelectedIndex
            'Which Type Temp
            SelIpTyp = FindSelectAnalogInputType(SndIp)
            ' SndPgIx is a shared field, set to this sender's page before the dialog so the same
            ' value reaches the chart and SetMaxValSndCntrl.
            SndPgIx = 0
            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable
            ' ShowDialog is modal, so the code below runs only after the chart window closes. The
            ' dialog object is shared by all three sender buttons and is handed SndTable each
            ' time.
            objSenderChart_Glb.ShowDialog()
            'Sender Graph Form close
            'Add the value to the Combo Box with Selected Index
            CmbBx_InpTyp_Snd1.Items.Clear()
            ' The three branches differ only in which string list fills the combo. Each list is
            ' read as it stands when the dialog closes.
            If (SelIpTyp = 0) Then 'Presure
                CmbBx_InpTyp_Snd1.Items.AddRange(SndPresTypeStrXML.ToArray())
                ' Restoring selVoltVal needs the rebuilt list to have more than that many items,
                ' since an index past the end raises an exception, while -1 just leaves nothing
                ' selected.
                CmbBx_InpTyp_Snd1.SelectedIndex = selVoltVal
            ElseIf (SelIpTyp = 1) Then 'Temperature
                CmbBx_InpTyp_Snd1.Items.AddRange(SndTempTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd1.SelectedIndex = selVoltVal
            ElseIf (SelIpTyp = 2) Then ' Percentage
                CmbBx_InpTyp_Snd1.Items.AddRange(SndPercTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd1.SelectedIndex = selVoltVal
            End If

            'Update the Selected Value from the Send Graph Update to the Ending Value Update
            SetMaxValSndCntrl(SndPgIx)

        End If
    End Sub

    ''' <summary>
    ''' Same sequence for sender page 1, using the Snd2 controls.
    ''' </summary>
    Private Sub Btn_Snd2_GrphEdit_Click(sender As Object, e As EventArgs) Handles Btn_GrphEdit_Snd2.Click
        Dim SndIp, SelIpTyp, selVoltVal As Integer
        If AllEvntEnb = True Then
            'Temp,Pres,Reset
            selVoltVal = CmbBx_InpTyp_Snd2.SelectedIndex
            SndIp = CmbBx_SndTyp_Snd2.SelectedIndex
            'Which Type Temp
            SelIpTyp = FindSelectAnalogInputType(SndIp)
            SndPgIx = 1
            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable
            objSenderChart_Glb.ShowDialog()
            'Sender Graph Form close
            'Add the value to the Combo Box with Selected Index
            CmbBx_InpTyp_Snd2.Items.Clear()
            If (SelIpTyp = 0) Then 'Presure
                CmbBx_InpTyp_Snd2.Items.AddRange(SndPresTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd2.SelectedIndex = selVoltVal
            ElseIf (SelIpTyp = 1) Then 'Temperature
                CmbBx_InpTyp_Snd2.Items.AddRange(SndTempTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd2.SelectedIndex = selVoltVal
            ElseIf (SelIpTyp = 2) Then ' Percentage
                CmbBx_InpTyp_Snd2.Items.AddRange(SndPercTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd2.SelectedIndex = selVoltVal
            End If
            'Update the Selected Value from the Send Graph Update to the Ending Value Update
            SetMaxValSndCntrl(SndPgIx)
        End If
    End Sub

    ''' <summary>
    ''' Same sequence for sender page 2, using the Snd3 controls.
    ''' </summary>
    Private Sub Btn_Snd3_GrphEdit_Click(sender As Object, e As EventArgs) Handles Btn_GrphEdit_Snd3.Click
        Dim SndIp, SelIpTyp, selVoltVal As Integer
        If AllEvntEnb = True Then
            'Temp,Pres,Reset
            selVoltVal = CmbBx_InpTyp_Snd3.SelectedIndex
            SndIp = CmbBx_SndTyp_Snd3.SelectedIndex
            'Which Type Temp
            SelIpTyp = FindSelectAnalogInputType(SndIp)
            SndPgIx = 2
            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable
            objSenderChart_Glb.ShowDialog()
            'Sender Graph Form close
            'Add the value to the Combo Box with Selected Index
            CmbBx_InpTyp_Snd3.Items.Clear()
            If (SelIpTyp = 0) Then 'Presure
                CmbBx_InpTyp_Snd3.Items.AddRange(SndPresTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd3.SelectedIndex = selVoltVal
            ElseIf (SelIpTyp = 1) Then 'Temperature
                CmbBx_InpTyp_Snd3.Items.AddRange(SndTempTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd3.SelectedIndex = selVoltVal
            ElseIf (SelIpTyp = 2) Then ' Percentage
                CmbBx_InpTyp_Snd3.Items.AddRange(SndPercTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd3.SelectedIndex = selVoltVal
            End If
            'Update the Selected Value from the Send Graph Update to the Ending Value Update
            SetMaxValSndCntrl(SndPgIx)
        End If
    End Sub

#End Region

#Region "THD Graph Scaling Up Down"

    ''' <summary>
    ''' Raises THDChrtSclIx in steps of 10, applies it to the chart and saves it to user settings. A
    ''' step is allowed only from 90 or below, so 90 becomes 100 and a further click does nothing; a
    ''' start value of 95 would reach 105.
    ''' </summary>
    Private Sub Btn_THD_Graph_Scl_Up_Click(sender As Object, e As EventArgs) Handles Btn_THD_Graph_Scl_Up.Click
        If AllEvntEnb = True Then
            If THDChrtSclIx <= 90 Then 'Upper Limit
                THDChrtSclIx = THDChrtSclIx + 10
                SetScale_THD_Graph(THDChrtSclIx)
                My.Settings.THDSclIx_UsrSet = THDChrtSclIx
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lowers the index by 10 only from 20 or above, so 20 becomes 10 and 10 is the floor. The new
    ''' value is applied and saved the same way as on the up button.
    ''' </summary>
    Private Sub Btn_THD_Graph_Scl_Dwn_Click(sender As Object, e As EventArgs) Handles Btn_THD_Graph_Scl_Dwn.Click
        If AllEvntEnb = True Then
            If THDChrtSclIx >= 20 Then 'Lower Limit
                THDChrtSclIx = THDChrtSclIx - 10
                SetScale_THD_Graph(THDChrtSclIx)
                My.Settings.THDSclIx_UsrSet = THDChrtSclIx
            End If
        End If
    End Sub

#End Region

#Region "Config Genset MultiLoad SubStraction Start ad Wait"
    'Label Name
    ' AutoLoadAdd
    Private Sub NumUpDwn_Cnfg_GnLdAd1_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_MultiLoadSubstract.ValueChanged
        ' Mirrors the MultiLoadSubstract up-down into its track bar. The Decimal Value is
        ' converted to the track bar's Integer, and a value outside the track bar's Minimum to
        ' Maximum raises an exception, so both controls need matching ranges.
        If AllEvntEnb = True Then
            trcBrCntrl_MultiLoadSubstraction.Value = NumUpDwn_MultiLoadSubstract.Value
        End If
    End Sub


    ''' <summary>
    ''' The reverse direction listens to Scroll, which fires only when the user moves the track bar.
    ''' Setting the track bar from the up-down above therefore does not echo back.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnLdAd1_Scroll(sender As Object, e As EventArgs) Handles trcBrCntrl_MultiLoadSubstraction.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_MultiLoadSubstract.Value = trcBrCntrl_MultiLoadSubstraction.Value
        End If
    End Sub


#End Region

#Region "Genset MultiLoad Genset transfer StartTime Value Changed"
    ''' <summary>
    ''' This pair syncs both ways through ValueChanged. The exchange stops after one round, because
    ''' each control raises ValueChanged only when its value actually differs.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_PriorToTransfer_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_PriorToTransfer_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_PriorToTransfer_Tmr.Value = NumUpDwn_Cnfg_PriorToTransfer_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Unlike the other track bars here, this one reacts to ValueChanged without the AllEvntEnb
    ''' check. Any change to it, including one made by code, is copied to the up-down.
    ''' </summary>
    Private Sub TrckBr_Cnfg_PriorToTransfer_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_PriorToTransfer_Tmr.ValueChanged
        NumUpDwn_Cnfg_PriorToTransfer_Tmr.Value = TrckBr_Cnfg_PriorToTransfer_Tmr.Value
    End Sub


#End Region

#Region "Config Genset MultiLoad1 SubStraction and genset Start ad Wait"
    'Label Name
    ' AutoLoadAdd
    Private Sub NumUpDwn_Cnfg_GnLdSb1_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_MultiLoadAdd.ValueChanged
        ' Mirrors the MultiLoadAdd pair the same way as the MultiLoadSubstract pair, with Scroll
        ' driving the reverse direction.
        If AllEvntEnb = True Then
            trcBrCntrl_MultiLoadAdd.Value = NumUpDwn_MultiLoadAdd.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnLdSb1_Scroll(sender As Object, e As EventArgs) Handles trcBrCntrl_MultiLoadAdd.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_MultiLoadAdd.Value = trcBrCntrl_MultiLoadAdd.Value
        End If
    End Sub


#End Region

#Region "Config Genset MultiLoad1 Genset SubStraction Start Wait"
    ' MultiLoadSubstraction
    'Label Name
    ' MultiLoadSubstraction
    Private Sub NumUpDwn_Cnfg_GnLdSb4_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_MultiLoadSubstractionStart.ValueChanged
        ' Same mirroring for the MultiLoadSubstractionStart pair.
        If AllEvntEnb = True Then
            trcBrCntrl_MultiLoadSubstractionStart.Value = NumUpDwn_MultiLoadSubstractionStart.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnLdSb4_Scroll(sender As Object, e As EventArgs) Handles trcBrCntrl_MultiLoadSubstractionStart.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_MultiLoadSubstractionStart.Value = trcBrCntrl_MultiLoadSubstractionStart.Value
        End If
    End Sub


#End Region

#Region "Config Genset MultiLoad1 SubStraction and genset Start ad Wait"
    'Label Name
    ' MultiLoadSubstractionWait
    Private Sub NumUpDwn_Cnfg_GnLdAd5_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_MultiLoadSubstractionWait.ValueChanged
        ' Same mirroring for the MultiLoadSubstractionWait pair.
        If AllEvntEnb = True Then
            trcBrCntrl_MultiLoadSubstractionWait.Value = NumUpDwn_MultiLoadSubstractionWait.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnLdAd5_Scroll(sender As Object, e As EventArgs) Handles trcBrCntrl_MultiLoadSubstractionWait.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_MultiLoadSubstractionWait.Value = trcBrCntrl_MultiLoadSubstractionWait.Value
        End If
    End Sub


#End Region

#Region "Config Genset MultiLoad1 Genset SubStraction Start Wait"
    'Label Name
    ' MultiLoadAddStart
    Private Sub NumUpDwn_Cnfg_GnLdSb5_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_MultiLoadAddStart.ValueChanged
        ' Same mirroring for the MultiLoadAddStart pair.
        If AllEvntEnb = True Then
            trcBrCntrl_MultiLoadAddStart.Value = NumUpDwn_MultiLoadAddStart.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnLdSb5_Scroll(sender As Object, e As EventArgs) Handles trcBrCntrl_MultiLoadAddStart.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_MultiLoadAddStart.Value = trcBrCntrl_MultiLoadAddStart.Value
        End If
    End Sub


#End Region

#Region "Config Genset MultiLoad1 Genset Add Start Wait"


    ''' <summary>
    ''' Same mirroring for the MultiLoadAddWait pair.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnMulLdDly_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_MultiLoadAddWait.ValueChanged
        If AllEvntEnb = True Then
            trcBrCntrl_MultiLoadAddWait.Value = NumUpDwn_MultiLoadAddWait.Value
        End If
    End Sub


    Private Sub TrckBr_Cnfg_GnMulLdDly_Scroll(sender As Object, e As EventArgs) Handles trcBrCntrl_MultiLoadAddWait.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_MultiLoadAddWait.Value = trcBrCntrl_MultiLoadAddWait.Value
        End If
    End Sub

#End Region

#Region "Data Logger[s] Log Period ValueChanged"

    ''' <summary>
    ''' The log period pair uses the same one-to-one mirroring, with the track bar side driven by
    ''' Scroll.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_DtLogPeriod_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_DtLogPeriod.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_DtLogPeriod.Value = NumUpDwn_Cnfg_DtLogPeriod.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_DtLogPeriod_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_DtLogPeriod.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_DtLogPeriod.Value = TrckBr_Cnfg_DtLogPeriod.Value
        End If
    End Sub


#End Region

#Region "Battery Charge Voltage Value Changed"

    Private Sub NumUpDwn_Cnfg_Eng_BatChrgVlt_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_Eng_BatChrgVlt.ValueChanged
        ' The track bar holds tenths of the up-down's unit as an integer, so 13.5 becomes 135. Any
        ' finer fraction is rounded when the product is converted to Integer, and the product must
        ' fall inside the track bar's range.
        If AllEvntEnb = True Then
            TrckBr_Cnfg_Eng_BatChrgVlt.Value = (NumUpDwn_Cnfg_Eng_BatChrgVlt.Value * 10)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Eng_BatChrgVlt_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_Eng_BatChrgVlt.Scroll
        If AllEvntEnb = True Then
            ' CDec makes the division decimal, so 135 returns exactly 13.5 rather than going
            ' through a Double. The up-down's Minimum and Maximum must include the result, or the
            ' assignment raises an exception.
            NumUpDwn_Cnfg_Eng_BatChrgVlt.Value = (CDec(TrckBr_Cnfg_Eng_BatChrgVlt.Value) / 10)
        End If
    End Sub

#End Region

End Class

End Namespace
