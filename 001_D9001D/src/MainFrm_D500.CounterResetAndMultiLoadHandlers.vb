' Handles user actions on the device configuration form: tab changes select the matching node
' under the configuration tree view, and buttons queue device requests. Combo boxes swap
' connection-diagram images, the sender edit buttons open the shared sender chart dialog, and
' paired numeric fields and track bars are kept in step. Device work is never done here: a request
' is only recorded in the shared fields RequestType, RequestPending and FastRqstRspns, with
' CounterResetIndex chosen first when needed. Most handlers do nothing while AllEvntEnb is False.
' The simulation panel buttons pass a single-bit code to PrepareSimButton and swap their own
' pressed and released images.
Imports D9001D.Modbus
Imports D9001D.Microchip24LC256
Imports D9001D.ModbusMlt
Imports System.Xml.Serialization
Imports System.Net.Sockets
Imports System.Net.Mail
Imports System.Xml.Schema
Imports System.Management
Imports D9001D.DK_HighCharts_ApplLinks

Namespace D9001D
Partial Public Class MainFrm_D500
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The tab is matched by its Name, not by its index, so the tab order can change freely, but
    ''' the child order under tree node 5 must stay Std1, Ext1, Ext2, Ext3, Ext4. A tab with no
    ''' matching case leaves the tree selection as it was.
    ''' </summary>
    Private Sub TbCntrl_DigINCnfg_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles TbCntrl_DigINCnfg.SelectedIndexChanged

        ' While AllEvntEnb is False the whole handler is skipped, so tabs changed by code do not
        ' move the tree selection.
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
            ' Focus moves to the tree view even when no case matched, so the selected node shows
            ' as active.
            TrVw_MainConfig.Select()

        End If


    End Sub

    ''' <summary>
    ''' Same mapping as the digital input tabs, but onto the four children of tree node 6, in the
    ''' order Std, Ext1, Ext2, Led.
    ''' </summary>
    Private Sub TbCntrl_DigOUTCnfg_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles TbCntrl_DigOUTCnfg.SelectedIndexChanged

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
    ''' Same mapping onto the seven children of tree node 7. The child order there must match the
    ''' case order below, from Opt1 through RS485.
    ''' </summary>
    Private Sub TbCntrl_CommCnfg_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles TbCntrl_CommCnfg.SelectedIndexChanged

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

                Case TbPg_ComCnfgEthr.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(7).Nodes(5)

                Case TbPg_ComCnfgRS485.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(7).Nodes(6)

            End Select

            TrVw_MainConfig.Select()


        End If

    End Sub

    ''' <summary>
    ''' While scanning with a live connection, the write is not done at once but queued as request
    ''' type 5, and serviced together with the other queued requests. In any other state WriteToFile
    ''' runs at once on this thread.
    ''' </summary>
    Private Sub Btn_WrToFile_Click(sender As Object, e As System.EventArgs) Handles Btn_WrToFile.Click

        ' And evaluates both flags; both must be True for the write to be deferred.
        If (ScanModeActive = True) And ConnectStatus = True Then

            RequestType = 5
            RequestPending = True
            FastRqstRspns = True
        Else
            WriteToFile()
        End If


    End Sub

    ''' <summary>
    ''' Queues request type 2 whatever the connection or scan state. Unlike the write button, it has
    ''' no direct fallback.
    ''' </summary>
    Private Sub Btn_RdFrmDev_Click(sender As Object, e As System.EventArgs) Handles Btn_RdFrmDev.Click

        RequestType = 2
        RequestPending = True
        FastRqstRspns = True
    End Sub

    ''' <summary>
    ''' Each counter reset button sets CounterResetIndex before raising RequestPending, so the index
    ''' is already in place when the pending flag is seen. The buttons use indexes 1, 2, 4, 5, 6, 7,
    ''' 9, 11 and 13; none of the handlers shown sends 3, 8, 10 or 12. All of them share request
    ''' type 6, and only the index tells them apart.
    ''' </summary>
    Private Sub Btn_Rst_GenRun_Click(sender As Object, e As System.EventArgs) Handles Btn_Rst_GenRun.Click

        CounterResetIndex = 1
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub

    Private Sub Btn_Rst_GenCrnk_Click(sender As Object, e As System.EventArgs) Handles Btn_Rst_GenCrnk.Click

        CounterResetIndex = 2
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub

    Private Sub Btn_Rst_GenkW_Click(sender As Object, e As System.EventArgs) Handles Btn_Rst_GenkW.Click

        CounterResetIndex = 4
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub

    Private Sub Btn_Rst_GenkVArI_Click(sender As Object, e As System.EventArgs) Handles Btn_Rst_GenkVArI.Click

        CounterResetIndex = 5
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub

    Private Sub Btn_Rst_GenkVArC_Click(sender As Object, e As System.EventArgs) Handles Btn_Rst_GenkVArC.Click

        CounterResetIndex = 6
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub

    Private Sub Btn_Rst_EngSrv1_Click(sender As Object, e As System.EventArgs) Handles Btn_Rst_EngSrv1.Click

        CounterResetIndex = 7
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub

    Private Sub Btn_Rst_EngSrv2_Click(sender As Object, e As System.EventArgs) Handles Btn_Rst_EngSrv2.Click

        CounterResetIndex = 9
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub

    Private Sub Btn_Rst_EngHrs3_Click(sender As Object, e As System.EventArgs) Handles Btn_Rst_EngHrs3.Click

        CounterResetIndex = 11
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub

    ''' <summary>
    ''' Index 13 is sent by the reset-all button. Like the single resets, it is queued with no
    ''' confirmation prompt.
    ''' </summary>
    Private Sub Btn_Rst_AllCntrs_Click(sender As Object, e As System.EventArgs) Handles Btn_Rst_AllCntrs.Click

        CounterResetIndex = 13
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub

    ''' <summary>
    ''' Combo indexes 0 to 7 each map to one connection diagram. If no item is selected
    ''' (SelectedIndex -1), or the index is past 7, the previous image stays. The item order in the
    ''' combo must match this case order.
    ''' </summary>
    Private Sub CmbBx_Cnfg_Mains_ConTyp_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles CmbBx_Cnfg_Mains_ConTyp.SelectedIndexChanged

        If AllEvntEnb = True Then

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
    ''' Uses the same index-to-diagram table as the mains combo, so both lists must keep the same
    ''' item order.
    ''' </summary>
    Private Sub CmbBx_Cnfg_Gens_ConTyp_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles CmbBx_Cnfg_Gens_ConTyp.SelectedIndexChanged

        If AllEvntEnb = True Then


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
    ''' The selected input type and sender type are read before the dialog opens, because
    ''' Items.Clear later resets SelectedIndex to -1. FindSelectAnalogInputType turns the sender
    ''' type into category 0, 1 or 2, which picks the pressure, temperature or percentage list.
    ''' Example: if the sender type maps to 1 and input type 3 was selected, the temperature strings
    ''' are loaded and item 3 is selected again.
    ''' </summary>
    Private Sub Btn_Snd1_GrphEdit_Click(sender As Object, e As System.EventArgs) Handles Btn_GrphEdit_Snd1.Click


        Dim tmpSndTyp As Integer
        Dim tmpSndInptTyp As Integer
        Dim tmpInptTypIdx As Integer

        If AllEvntEnb = True Then


            tmpSndInptTyp = CmbBx_InpTyp_Snd1.SelectedIndex
            tmpSndTyp = CmbBx_SndTyp_Snd1.SelectedIndex

            tmpInptTypIdx = FindSelectAnalogInputType(tmpSndTyp)

            ' SndPgIx is a shared field and is set before the dialog reads it, so the dialog and
            ' SetMaxValSndCntrl both work on sender page 0.
            SndPgIx = 0

            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable
            ' ShowDialog is modal, so the list rebuild below runs only after the chart dialog is
            ' closed.
            objSenderChart_Glb.ShowDialog()

            ' The list is rebuilt from the category captured before the dialog opened, not from
            ' the combo's state after it closed.
            CmbBx_InpTyp_Snd1.Items.Clear()


            ' If the category is not 0, 1 or 2, the list is left empty and no selection is
            ' restored.
            If tmpInptTypIdx = 0 Then
                CmbBx_InpTyp_Snd1.Items.AddRange(MainControlModule.SndPresTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd1.SelectedIndex = tmpSndInptTyp

            ElseIf tmpInptTypIdx = 1 Then
                CmbBx_InpTyp_Snd1.Items.AddRange(MainControlModule.SndTempTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd1.SelectedIndex = tmpSndInptTyp
            ElseIf tmpInptTypIdx = 2 Then
                CmbBx_InpTyp_Snd1.Items.AddRange(MainControlModule.SndPercTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd1.SelectedIndex = tmpSndInptTyp
            End If

            ' Runs after the list is rebuilt, for the same sender page that was passed to the
            ' dialog.
            SetMaxValSndCntrl(SndPgIx)
        End If


    End Sub

    ''' <summary>
    ''' Same sequence as sender 1, but for the second sender's combos, with page index 1.
    ''' </summary>
    Private Sub Btn_Snd2_GrphEdit_Click(sender As Object, e As System.EventArgs) Handles Btn_GrphEdit_Snd2.Click

        Dim tmpSndTyp As Integer
        Dim tmpSndInptTyp As Integer
        Dim tmpInptTypIdx As Integer

        If AllEvntEnb = True Then


            tmpSndInptTyp = CmbBx_InpTyp_Snd2.SelectedIndex
            tmpSndTyp = CmbBx_SndTyp_Snd2.SelectedIndex

            tmpInptTypIdx = FindSelectAnalogInputType(tmpSndTyp)

            SndPgIx = 1

            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable
            objSenderChart_Glb.ShowDialog()


            CmbBx_InpTyp_Snd2.Items.Clear()


            If tmpInptTypIdx = 0 Then
                CmbBx_InpTyp_Snd2.Items.AddRange(MainControlModule.SndPresTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd2.SelectedIndex = tmpSndInptTyp

            ElseIf tmpInptTypIdx = 1 Then

                CmbBx_InpTyp_Snd2.Items.AddRange(MainControlModule.SndTempTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd2.SelectedIndex = tmpSndInptTyp
            ElseIf tmpInptTypIdx = 2 Then
                CmbBx_InpTyp_Snd2.Items.AddRange(MainControlModule.SndPercTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd2.SelectedIndex = tmpSndInptTyp
            End If

            SetMaxValSndCntrl(SndPgIx)


        End If


    End Sub

    ''' <summary>
    ''' Same sequence for the third sender, with page index 2.
    ''' </summary>
    Private Sub Btn_Snd3_GrphEdit_Click(sender As Object, e As System.EventArgs) Handles Btn_GrphEdit_Snd3.Click

        Dim tmpSndTyp As Integer
        Dim tmpSndInptTyp As Integer
        Dim tmpInptTypIdx As Integer

        If AllEvntEnb = True Then


            tmpSndInptTyp = CmbBx_InpTyp_Snd3.SelectedIndex
            tmpSndTyp = CmbBx_SndTyp_Snd3.SelectedIndex

            tmpInptTypIdx = FindSelectAnalogInputType(tmpSndTyp)

            SndPgIx = 2

            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable
            objSenderChart_Glb.ShowDialog()

            CmbBx_InpTyp_Snd3.Items.Clear()


            If tmpInptTypIdx = 0 Then
                CmbBx_InpTyp_Snd3.Items.AddRange(MainControlModule.SndPresTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd3.SelectedIndex = tmpSndInptTyp

            ElseIf tmpInptTypIdx = 1 Then

                CmbBx_InpTyp_Snd3.Items.AddRange(MainControlModule.SndTempTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd3.SelectedIndex = tmpSndInptTyp
            ElseIf tmpInptTypIdx = 2 Then
                CmbBx_InpTyp_Snd3.Items.AddRange(MainControlModule.SndPercTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd3.SelectedIndex = tmpSndInptTyp
            End If

            SetMaxValSndCntrl(SndPgIx)


        End If


    End Sub


    ''' <summary>
    ''' Same sequence for the fourth sender, with page index 3.
    ''' </summary>
    Private Sub Btn_Snd4_GrphEdit_Click(sender As Object, e As System.EventArgs) Handles Btn_GrphEdit_Snd4.Click

        Dim tmpSndTyp As Integer
        Dim tmpSndInptTyp As Integer
        Dim tmpInptTypIdx As Integer

        If AllEvntEnb = True Then


            tmpSndInptTyp = CmbBx_InpTyp_Snd4.SelectedIndex
            tmpSndTyp = CmbBx_SndTyp_Snd4.SelectedIndex

            tmpInptTypIdx = FindSelectAnalogInputType(tmpSndTyp)

            SndPgIx = 3

            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable
            objSenderChart_Glb.ShowDialog()

            CmbBx_InpTyp_Snd4.Items.Clear()


            If tmpInptTypIdx = 0 Then
                CmbBx_InpTyp_Snd4.Items.AddRange(MainControlModule.SndPresTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd4.SelectedIndex = tmpSndInptTyp

            ElseIf tmpInptTypIdx = 1 Then

                CmbBx_InpTyp_Snd4.Items.AddRange(MainControlModule.SndTempTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd4.SelectedIndex = tmpSndInptTyp
            ElseIf tmpInptTypIdx = 2 Then
                CmbBx_InpTyp_Snd4.Items.AddRange(MainControlModule.SndPercTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd4.SelectedIndex = tmpSndInptTyp
            End If

            SetMaxValSndCntrl(SndPgIx)


        End If


    End Sub


    ''' <summary>
    ''' The scale moves in steps of 10 and can rise only from 90 or below, so the largest value it
    ''' can reach is 100. Example: 90 becomes 100, and at 100 further clicks do nothing. Each change
    ''' is applied to the chart and then stored in the user setting.
    ''' </summary>
    Private Sub Btn_THD_Graph_Scl_Up_Click(sender As Object, e As System.EventArgs) Handles Btn_THD_Graph_Scl_Up.Click

        If AllEvntEnb = True Then

            If (THDChrtSclIx <= 90) Then

                THDChrtSclIx += 10
                SetScale_THD_Graph(THDChrtSclIx)
                My.Settings.THDSclIx_UsrSet = THDChrtSclIx
            End If

        End If

    End Sub

    ''' <summary>
    ''' The scale can fall only from 20 or above, so the smallest value it can reach is 10. Example:
    ''' 20 becomes 10, and at 10 further clicks do nothing.
    ''' </summary>
    Private Sub Btn_THD_Graph_Scl_Dwn_Click(sender As Object, e As System.EventArgs) Handles Btn_THD_Graph_Scl_Dwn.Click

        If AllEvntEnb = True Then

            If THDChrtSclIx >= 20 Then

                THDChrtSclIx -= 10
                SetScale_THD_Graph(THDChrtSclIx)
                My.Settings.THDSclIx_UsrSet = THDChrtSclIx


            End If


        End If
    End Sub


    ''' <summary>
    ''' The Handles clause, not the method name, decides which control this serves; here it is the
    ''' multi-load subtract value. The numeric value goes straight into TrackBar.Value, which
    ''' rejects values outside its Minimum to Maximum range. The track bar range must therefore
    ''' cover the numeric range.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdAd1_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_MultiLoadSubstract.ValueChanged

        If AllEvntEnb = True Then

            trcBrCntrl_MultiLoadSubstraction.Value = NumUpDwn_MultiLoadSubstract.Value

        End If
    End Sub

    ''' <summary>
    ''' Scroll is raised only by user movement of the bar, not by setting Value in code. So the
    ''' numeric-to-bar update above does not echo back here, and the pair cannot loop.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnLdAd1_Scroll(sender As Object, e As System.EventArgs) Handles trcBrCntrl_MultiLoadSubstraction.Scroll

        If AllEvntEnb = True Then

            NumUpDwn_MultiLoadSubstract.Value = trcBrCntrl_MultiLoadSubstraction.Value

        End If
    End Sub

    ''' <summary>
    ''' Pushes the numeric value into the track bar. The track bar's ValueChanged then writes the
    ''' same value back, and the loop stops because an unchanged NumericUpDown value raises no
    ''' further event.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_PriorToTransfer_Tmr_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_PriorToTransfer_Tmr.ValueChanged

        If AllEvntEnb = True Then

            TrckBr_Cnfg_PriorToTransfer_Tmr.Value = NumUpDwn_Cnfg_PriorToTransfer_Tmr.Value

        End If
    End Sub

    ''' <summary>
    ''' Unlike the other pairs, this one listens to ValueChanged instead of Scroll and has no
    ''' AllEvntEnb guard. Any change to the bar, including one made in code while loading, is copied
    ''' into the numeric field.
    ''' </summary>
    Private Sub TrckBr_Cnfg_PriorToTransfer_Tmr_ValueChanged(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_PriorToTransfer_Tmr.ValueChanged

        NumUpDwn_Cnfg_PriorToTransfer_Tmr.Value = TrckBr_Cnfg_PriorToTransfer_Tmr.Value
    End Sub

    ''' <summary>
    ''' Multi-load add value pair, synced both ways in the same way as the subtract pair.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdSb1_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_MultiLoadAdd.ValueChanged

        If AllEvntEnb = True Then

            trcBrCntrl_MultiLoadAdd.Value = NumUpDwn_MultiLoadAdd.Value
        End If

    End Sub

    Private Sub TrckBr_Cnfg_GnLdSb1_Scroll(sender As Object, e As System.EventArgs) Handles trcBrCntrl_MultiLoadAdd.Scroll

        If AllEvntEnb = True Then

            NumUpDwn_MultiLoadAdd.Value = trcBrCntrl_MultiLoadAdd.Value

        End If
    End Sub


    ''' <summary>
    ''' Pair for the subtract start value; it uses the same Scroll-based two-way sync.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdSb4_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_MultiLoadSubstractionStart.ValueChanged

        If AllEvntEnb = True Then

            trcBrCntrl_MultiLoadSubstractionStart.Value = NumUpDwn_MultiLoadSubstractionStart.Value

        End If

    End Sub

    Private Sub TrckBr_Cnfg_GnLdSb4_Scroll(sender As Object, e As System.EventArgs) Handles trcBrCntrl_MultiLoadSubstractionStart.Scroll

        If AllEvntEnb = True Then

            NumUpDwn_MultiLoadSubstractionStart.Value = trcBrCntrl_MultiLoadSubstractionStart.Value

        End If
    End Sub


    ''' <summary>
    ''' Pair for the subtract wait value; it uses the same Scroll-based two-way sync.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdAd5_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_MultiLoadSubstractionWait.ValueChanged

        If AllEvntEnb = True Then

            trcBrCntrl_MultiLoadSubstractionWait.Value = NumUpDwn_MultiLoadSubstractionWait.Value

        End If

    End Sub

    Private Sub TrckBr_Cnfg_GnLdAd5_Scroll(sender As Object, e As System.EventArgs) Handles trcBrCntrl_MultiLoadSubstractionWait.Scroll

        If AllEvntEnb = True Then

            NumUpDwn_MultiLoadSubstractionWait.Value = trcBrCntrl_MultiLoadSubstractionWait.Value

        End If
    End Sub

    ''' <summary>
    ''' Pair for the add start value; it uses the same Scroll-based two-way sync.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdSb5_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_MultiLoadAddStart.ValueChanged

        If AllEvntEnb = True Then

            trcBrCntrl_MultiLoadAddStart.Value = NumUpDwn_MultiLoadAddStart.Value

        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnLdSb5_Scroll(sender As Object, e As System.EventArgs) Handles trcBrCntrl_MultiLoadAddStart.Scroll

        If AllEvntEnb = True Then

            NumUpDwn_MultiLoadAddStart.Value = trcBrCntrl_MultiLoadAddStart.Value

        End If
    End Sub

    ''' <summary>
    ''' Pair for the add wait value; it uses the same Scroll-based two-way sync.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnMulLdDly_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_MultiLoadAddWait.ValueChanged

        If AllEvntEnb = True Then

            trcBrCntrl_MultiLoadAddWait.Value = NumUpDwn_MultiLoadAddWait.Value

        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnMulLdDly_Scroll(sender As Object, e As System.EventArgs) Handles trcBrCntrl_MultiLoadAddWait.Scroll

        If AllEvntEnb = True Then

            NumUpDwn_MultiLoadAddWait.Value = trcBrCntrl_MultiLoadAddWait.Value

        End If
    End Sub

    ''' <summary>
    ''' Pair for the data log period, copied one to one with no scaling.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_DtLogPeriod_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_DtLogPeriod.ValueChanged

        If AllEvntEnb = True Then

            TrckBr_Cnfg_DtLogPeriod.Value = NumUpDwn_Cnfg_DtLogPeriod.Value

        End If

    End Sub


    Private Sub TrckBr_Cnfg_DtLogPeriod_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_DtLogPeriod.Scroll

        If AllEvntEnb = True Then

            NumUpDwn_Cnfg_DtLogPeriod.Value = TrckBr_Cnfg_DtLogPeriod.Value

        End If
    End Sub

    ''' <summary>
    ''' The track bar holds the voltage in tenths, because a track bar only takes whole numbers.
    ''' Example: 13.5 in the numeric field sets the bar to 135.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Eng_BatChrgVlt_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_BatChrgVlt.ValueChanged


        If AllEvntEnb = True Then

            TrckBr_Cnfg_Eng_BatChrgVlt.Value = NumUpDwn_Cnfg_Eng_BatChrgVlt.Value * 10
        End If

    End Sub

    Private Sub TrckBr_Cnfg_Eng_BatChrgVlt_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_Eng_BatChrgVlt.Scroll

        If AllEvntEnb = True Then

            ' CDec makes the division a Decimal one, so bar position 135 gives exactly 13.5 in the
            ' numeric field.
            NumUpDwn_Cnfg_Eng_BatChrgVlt.Value = CDec(TrckBr_Cnfg_Eng_BatChrgVlt.Value) / 10
        End If
    End Sub

    ''' <summary>
    ''' When focus leaves the field, its value is passed through ClmpValue with 0.5 and 1 and
    ''' written back. If the result differs, ValueChanged fires and the track bar follows.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Eng_BatChrgTmr_Leave(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_BatChrgTmr.Leave


        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_Eng_BatChrgTmr.Value = ClmpValue(NumUpDwn_Cnfg_Eng_BatChrgTmr.Value, 0.5D, 1)
        End If

    End Sub

    Private Sub NumUpDwn_Cnfg_Eng_BatChrgTmr_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_BatChrgTmr.ValueChanged

        If AllEvntEnb = True Then

            ' The track bar counts in half units. Example: 2.5 in the numeric field sets the bar
            ' to 5.
            TrckBr_Cnfg_Eng_BatChrgTmr.Value = NumUpDwn_Cnfg_Eng_BatChrgTmr.Value * 2

        End If


    End Sub

    Private Sub TrckBr_Cnfg_Eng_BatChrgTmr_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_Eng_BatChrgTmr.Scroll

        If AllEvntEnb = True Then

            ' Dividing by 2 as a Decimal turns odd bar positions into half values. Example:
            ' position 5 gives 2.5.
            NumUpDwn_Cnfg_Eng_BatChrgTmr.Value = CDec(TrckBr_Cnfg_Eng_BatChrgTmr.Value) / 2

        End If

    End Sub

    ''' <summary>
    ''' Fill-out timer pair, copied one to one in both directions.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FillOutTmr_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_FillOutTmr.ValueChanged

        If AllEvntEnb = True Then

            TrckBr_Cnfg_FillOutTmr.Value = NumUpDwn_Cnfg_FillOutTmr.Value

        End If
    End Sub

    Private Sub TrckBr_Cnfg_FillOutTmr_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_FillOutTmr.Scroll

        If AllEvntEnb = True Then

            NumUpDwn_Cnfg_FillOutTmr.Value = TrckBr_Cnfg_FillOutTmr.Value

        End If
    End Sub

#Region "SimulationPanel"

    ''' <summary>
    ''' Each panel button passes its own single-bit code to PrepareSimButton. Down uses &amp;H400,
    ''' Up &amp;H200, Left &amp;H100, Right &amp;H80 and MC &amp;H40. Clicks are ignored while
    ''' SimButEnb is False.
    ''' </summary>
    Private Sub Btn_Pnl_Down_Click(sender As Object, e As System.EventArgs) Handles Btn_Pnl_Down.Click

        If SimButEnb = True Then
            PrepareSimButton(&H400)
        End If

    End Sub

    ''' <summary>
    ''' The pressed image is index 1 of the button's image set, and MouseUp puts back index 0. These
    ''' image handlers do not check SimButEnb, so the button still animates when clicks are ignored.
    ''' </summary>
    Private Sub Btn_Pnl_Down_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Down.MouseDown

        ' Any failure to fetch or cast the image is ignored, and the button keeps its previous
        ' picture.
        Try

            Btn_Pnl_Down.BackgroundImage = CType(MyBtnImg.DownBtnImg(1), Image)

        Catch ex As Exception


        End Try
    End Sub


    Private Sub Btn_Pnl_Down_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Down.MouseUp

        Try
            Btn_Pnl_Down.BackgroundImage = CType(MyBtnImg.DownBtnImg(0), Image)


        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Left button, code &amp;H100; it uses the menu-minus image pair.
    ''' </summary>
    Private Sub Btn_Pnl_Left_Click(sender As Object, e As System.EventArgs) Handles Btn_Pnl_Left.Click

        If SimButEnb = True Then
            PrepareSimButton(&H100)
        End If

    End Sub

    ''' <summary>
    ''' Shows the pressed menu-minus image, index 1.
    ''' </summary>
    Private Sub Btn_Pnl_Left_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Left.MouseDown

        Try
            Btn_Pnl_Left.BackgroundImage = CType(MyBtnImg.MenuMnsBtnImg(1), Image)


        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Restores the released menu-minus image, index 0.
    ''' </summary>
    Private Sub Btn_Pnl_Left_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Left.MouseUp


        Try
            Btn_Pnl_Left.BackgroundImage = CType(MyBtnImg.MenuMnsBtnImg(0), Image)


        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Right button, code &amp;H80; it uses the menu-plus image pair.
    ''' </summary>
    Private Sub Btn_Pnl_Right_Click(sender As Object, e As System.EventArgs) Handles Btn_Pnl_Right.Click
        If SimButEnb = True Then
            PrepareSimButton(&H80)
        End If

    End Sub

    ''' <summary>
    ''' Shows the pressed menu-plus image, index 1.
    ''' </summary>
    Private Sub Btn_Pnl_Right_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Right.MouseDown

        Try
            Btn_Pnl_Right.BackgroundImage = CType(MyBtnImg.MenuPlsBtnImg(1), Image)


        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Restores the released menu-plus image, index 0.
    ''' </summary>
    Private Sub Btn_Pnl_Right_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Right.MouseUp


        Try
            Btn_Pnl_Right.BackgroundImage = CType(MyBtnImg.MenuPlsBtnImg(0), Image)


        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Up button, code &amp;H200; it uses the up image pair.
    ''' </summary>
    Private Sub Btn_Pnl_Up_Click(sender As Object, e As System.EventArgs) Handles Btn_Pnl_Up.Click

        If SimButEnb = True Then
            PrepareSimButton(&H200)
        End If

    End Sub


    ''' <summary>
    ''' Shows the pressed up image, index 1.
    ''' </summary>
    Private Sub Btn_Pnl_Up_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Up.MouseDown


        Try
            Btn_Pnl_Up.BackgroundImage = CType(MyBtnImg.UpBtnImg(1), Image)


        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Restores the released up image, index 0.
    ''' </summary>
    Private Sub Btn_Pnl_Up_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Up.MouseUp

        Try
            Btn_Pnl_Up.BackgroundImage = CType(MyBtnImg.UpBtnImg(0), Image)

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' MC button, code &amp;H40. It is sent only while SimButEnb is True.
    ''' </summary>
    Private Sub Btn_Pnl_MC_Click(sender As Object, e As System.EventArgs) Handles Btn_Pnl_MC.Click


        If SimButEnb = True Then
            PrepareSimButton(&H40)
        End If


    End Sub

    ''' <summary>
    ''' The pressed image depends on the device LED state. A nonzero DevLedSts(14) takes priority
    ''' and gives image 5. Otherwise image 1 is used when DevLedSts(12) is 0, and image 3 when it is
    ''' anything else. Example: DevLedSts(14) = 0 and DevLedSts(12) = 2 select image 3.
    ''' </summary>
    Private Sub Btn_Pnl_MC_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_MC.MouseDown

        Dim GenRunSts As Integer
        Dim AlmSts As Integer

        Try
            GenRunSts = 0
            AlmSts = 0
            GenRunSts = DevLedSts(12)   'Gens are running, No Gens Running
            AlmSts = DevLedSts(14)  ''no Alarms, Ther are Alarms

            ' The alarm state is checked before the run state, so while an alarm entry is set the
            ' run state has no effect on the image.
            If AlmSts <> 0 Then
                Btn_Pnl_MC.BackgroundImage = CType(MyBtnImg.MCBBtnImg(5), Image)

            ElseIf AlmSts = 0 Then

                If GenRunSts = 0 Then
                    Btn_Pnl_MC.BackgroundImage = CType(MyBtnImg.MCBBtnImg(1), Image)
                Else
                    Btn_Pnl_MC.BackgroundImage = CType(MyBtnImg.MCBBtnImg(3), Image)

                End If

            End If

        Catch ex As Exception

        End Try

    End Sub


#End Region


End Class


End Namespace
