' Event handlers for the configuration part of the main form. Tab changes on the configuration tab
' controls select the matching child node in TrVw_MainConfig. Read, write and counter-reset
' buttons do no I/O themselves; they only set the shared fields RequestType, RequestPending and
' FastRqstRspns (plus CounterResetIndex for resets). The sender graph buttons open the shared
' objSenderChart_Glb dialog and then rebuild the input-type combo box. Paired NumericUpDown and
' TrackBar controls mirror each other's value, and almost every handler does nothing while
' AllEvntEnb is False.
Imports System.IO.Ports
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Xml.XPath
Imports System.Xml.Serialization

Namespace D9001D
Partial Public Class MainFrm_D500LiteMK2
    Inherits System.Windows.Forms.Form

#Region "Controllers Setpoints events"
#Region "Reading OUT configuration"

    ''' <summary>
    ''' Keeps the tree view in step with the generator configuration tabs. Each tab maps by name to
    ''' one child of root node 1, so the order of the Case branches must match the child order under
    ''' that root; e.g. selecting TbPg_GensCnfgVolt selects Nodes(1).Nodes(4). If the tree has fewer
    ''' children than the index used, the Nodes indexer throws ArgumentOutOfRangeException.
    ''' </summary>
    Private Sub TbCntrl_GensCnfg_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles TbCntrl_GensCnfg.SelectedIndexChanged
        If (AllEvntEnb) Then
            Dim selectedtabname = Me.TbCntrl_GensCnfg.SelectedTab.Name
            Select Case selectedtabname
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
                ' A tab without a mapping leaves the current tree selection as it is, but focus
                ' still moves to the tree below.
                Case Else
            End Select
            ' Moves keyboard focus to the tree view after every handled tab change, whether or not
            ' a node was selected.
            TrVw_MainConfig.Select()
        End If
    End Sub

    ''' <summary>
    ''' Same tab-to-node mapping as the generator handler, here for the mains tabs under root node
    ''' 2, children 0 to 4.
    ''' </summary>
    Private Sub TbCntrl_MainsCnfg_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles TbCntrl_MainsCnfg.SelectedIndexChanged
        If (AllEvntEnb) Then
            Dim selectedtabname = Me.TbCntrl_MainsCnfg.SelectedTab.Name
            Select Case selectedtabname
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
                Case Else
            End Select
            TrVw_MainConfig.Select()
        End If
    End Sub

    ''' <summary>
    ''' Engine tabs map to children 0 to 11 of root node 3, in the order of the Case branches.
    ''' </summary>
    Private Sub TbCntrl_EngineCnfg_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles TbCntrl_EngineCnfg.SelectedIndexChanged
        If (AllEvntEnb) Then
            Dim selectedtabname = Me.TbCntrl_EngineCnfg.SelectedTab.Name

            Select Case selectedtabname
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
                Case Else
            End Select
            TrVw_MainConfig.Select()
        End If
    End Sub

    ''' <summary>
    ''' The three sender tabs map to children 0 to 2 of root node 4.
    ''' </summary>
    Private Sub TbCntrl_SndCnfg_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles TbCntrl_SndCnfg.SelectedIndexChanged
        If (AllEvntEnb) Then

            Dim selectedtabname = Me.TbCntrl_SndCnfg.SelectedTab.Name
            Select Case selectedtabname
                Case TbPg_Snd1Cnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(4).Nodes(0)
                Case TbPg_Snd2Cnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(4).Nodes(1)
                Case TbPg_Snd3Cnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(4).Nodes(2)
                Case Else
            End Select
            TrVw_MainConfig.Select()
        End If
    End Sub

    ''' <summary>
    ''' The standard and the four extension digital-input tabs map to children 0 to 4 of root node
    ''' 5.
    ''' </summary>
    Private Sub TbCntrl_DigINCnfg_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles TbCntrl_DigINCnfg.SelectedIndexChanged

        If (AllEvntEnb) Then
            Dim selectedtabname = Me.TbCntrl_DigINCnfg.SelectedTab.Name
            Select Case selectedtabname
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
                Case Else
            End Select
            TrVw_MainConfig.Select()
        End If
    End Sub

    ''' <summary>
    ''' Digital-output tabs map to children 0 to 2 of root node 6.
    ''' </summary>
    Private Sub TbCntrl_DigOUTCnfg_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles TbCntrl_DigOUTCnfg.SelectedIndexChanged
        If (AllEvntEnb) Then
            Dim selectedtabname = Me.TbCntrl_DigOUTCnfg.SelectedTab.Name
            Select Case selectedtabname
                Case TbPg_DigOUTStdCnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(6).Nodes(0)
                Case TbPg_DigOUTExt1Cnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(6).Nodes(1)
                Case TbPg_DigOUTExt2Cnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(6).Nodes(2)
                Case Else
            End Select
            TrVw_MainConfig.Select()
        End If
    End Sub

    ''' <summary>
    ''' Communication tabs map to children 0 to 6 of root node 7.
    ''' </summary>
    Private Sub TbCntrl_CommCnfg_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles TbCntrl_CommCnfg.SelectedIndexChanged
        If (AllEvntEnb) Then
            Dim selectedtabname = Me.TbCntrl_CommCnfg.SelectedTab.Name
            Select Case selectedtabname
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
                Case Else
            End Select
            TrVw_MainConfig.Select()
        End If
    End Sub


    ''' <summary>
    ''' Saving takes one of two routes. While scan mode is active and the connection is up, the save
    ''' is queued as request type 5. Otherwise WriteToFile runs at once on the UI thread.
    ''' </summary>
    Private Sub Btn_WrToFile_Click(sender As Object, e As System.EventArgs) Handles Btn_WrToFile.Click

        ' And is not short-circuiting, so both flags are always read. Both must be True to take
        ' the queued route.
        If (ScanModeActive) And (ConnectStatus) Then
            RequestType = 5
            RequestPending = True
            FastRqstRspns = True
        Else
            ' Reached whenever scan mode is off or there is no connection.
            WriteToFile()
        End If

    End Sub

    ''' <summary>
    ''' Queues request type 2 with the fast-response flag set. Unlike most handlers here, it checks
    ''' neither AllEvntEnb nor the connection state before setting the flags.
    ''' </summary>
    Private Sub Btn_RdFrmDev_Click(sender As Object, e As System.EventArgs) Handles Btn_RdFrmDev.Click
        RequestType = 2
        RequestPending = True
        FastRqstRspns = True
    End Sub

#End Region

#Region "Reset Buttons"

    ''' <summary>
    ''' Every reset button uses the same pattern: it stores a counter index, then queues request
    ''' type 6 with RequestPending and FastRqstRspns set. Only the index differs between buttons.
    ''' The handler itself does not wait for or check any result.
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
    ''' <summary>
    ''' The indices used by these buttons are 1, 2, 4, 5, 6, 7, 9, 11 and 13. The values 3, 8, 10
    ''' and 12 are not set by any button, so keep each value exactly as written.
    ''' </summary>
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
    ''' Uses index 13, the largest value any reset button writes to CounterResetIndex.
    ''' </summary>
    Private Sub Btn_Rst_AllCntrs_Click(sender As Object, e As System.EventArgs) Handles Btn_Rst_AllCntrs.Click
        CounterResetIndex = 13
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub

#End Region

#Region "Configuration"

    ''' <summary>
    ''' Shows the wiring diagram for the selected mains connection type. Indices 0 to 7 each pick
    ''' one resource image, so the order of the combo box items must match these cases. Any other
    ''' index, such as -1 after the list is cleared, leaves the current picture unchanged.
    ''' </summary>
    Private Sub CmbBx_Cnfg_Mains_ConTyp_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles CmbBx_Cnfg_Mains_ConTyp.SelectedIndexChanged
        If (AllEvntEnb) Then
            Select Case Me.CmbBx_Cnfg_Mains_ConTyp.SelectedIndex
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
    ''' Same index-to-image mapping as the mains handler, applied to the generator picture box. Both
    ''' combo boxes must list the connection types in the same order.
    ''' </summary>
    Private Sub CmbBx_Cnfg_Gens_ConTyp_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles CmbBx_Cnfg_Gens_ConTyp.SelectedIndexChanged
        If (AllEvntEnb) Then
            Select Case Me.CmbBx_Cnfg_Gens_ConTyp.SelectedIndex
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
    ''' Opens the sender curve editor for sender 1 (page index 0) and then rebuilds its input-type
    ''' list. The current input-type index is read before the dialog opens, because Items.Clear
    ''' later resets SelectedIndex to -1.
    ''' </summary>
    Private Sub Btn_Snd1_GrphEdit_Click(sender As Object, e As System.EventArgs) Handles Btn_GrphEdit_Snd1.Click

        If (AllEvntEnb) Then
            Dim CntFromCmbBx As Integer
            Dim SelctdInputTyp As Integer
            Dim AInpTyp As Integer
            CntFromCmbBx = CmbBx_InpTyp_Snd1.SelectedIndex
            SelctdInputTyp = CmbBx_SndTyp_Snd1.SelectedIndex
            ' The sender-type index is turned into a list selector. A result of 0, 1 or 2 picks
            ' the list to reload below; any other result leaves the combo box empty after
            ' clearing.
            AInpTyp = FindSelectAnalogInputType(SelctdInputTyp)
            ' SndPgIx is a shared field, so the dialog and SetMaxValSndCntrl both see which sender
            ' page is being edited.
            SndPgIx = 0
            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable
            ' The same dialog instance is reused for every sender. ShowDialog is modal, so the
            ' code below runs only after the user closes it.
            objSenderChart_Glb.ShowDialog()
            CmbBx_InpTyp_Snd1.Items.Clear()
            If AInpTyp = 0 Then
                CmbBx_InpTyp_Snd1.Items.AddRange(SndPresTypeStrXML.ToArray)
                ' Restores the earlier choice by position in the new list. If the saved index is
                ' beyond the new item count, the setter throws ArgumentOutOfRangeException; a
                ' saved -1 simply leaves nothing selected.
                CmbBx_InpTyp_Snd1.SelectedIndex = CntFromCmbBx
            ElseIf AInpTyp = 1 Then
                CmbBx_InpTyp_Snd1.Items.AddRange(SndTempTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd1.SelectedIndex = CntFromCmbBx
            ElseIf AInpTyp = 2 Then
                CmbBx_InpTyp_Snd1.Items.AddRange(SndPercTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd1.SelectedIndex = CntFromCmbBx
            End If
            ' Runs for the page index after the list is rebuilt, including when the list stayed
            ' empty.
            SetMaxValSndCntrl(SndPgIx)

        End If
    End Sub

    ''' <summary>
    ''' Same flow as the sender 1 button, using the sender 2 controls and page index 1.
    ''' </summary>
    Private Sub Btn_Snd2_GrphEdit_Click(sender As Object, e As System.EventArgs) Handles Btn_GrphEdit_Snd2.Click

        If (AllEvntEnb) Then
            Dim CntFromCmbBx As Integer
            Dim SelctdInputTyp As Integer
            Dim AInpTyp As Integer
            CntFromCmbBx = CmbBx_InpTyp_Snd2.SelectedIndex
            SelctdInputTyp = CmbBx_SndTyp_Snd2.SelectedIndex
            AInpTyp = FindSelectAnalogInputType(SelctdInputTyp)
            SndPgIx = 1
            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable
            objSenderChart_Glb.ShowDialog()
            CmbBx_InpTyp_Snd2.Items.Clear()
            If AInpTyp = 0 Then
                CmbBx_InpTyp_Snd2.Items.AddRange(SndPresTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd2.SelectedIndex = CntFromCmbBx
            ElseIf AInpTyp = 1 Then
                CmbBx_InpTyp_Snd2.Items.AddRange(SndTempTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd2.SelectedIndex = CntFromCmbBx
            ElseIf AInpTyp = 2 Then
                CmbBx_InpTyp_Snd2.Items.AddRange(SndPercTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd2.SelectedIndex = CntFromCmbBx
            End If
            SetMaxValSndCntrl(SndPgIx)

        End If

    End Sub

    ''' <summary>
    ''' Same flow as the sender 1 button, using the sender 3 controls and page index 2.
    ''' </summary>
    Private Sub Btn_Snd3_GrphEdit_Click(sender As Object, e As System.EventArgs) Handles Btn_GrphEdit_Snd3.Click

        If (AllEvntEnb) Then
            Dim CntFromCmbBx As Integer
            Dim SelctdInputTyp As Integer
            Dim AInpTyp As Integer
            CntFromCmbBx = CmbBx_InpTyp_Snd3.SelectedIndex
            SelctdInputTyp = CmbBx_SndTyp_Snd3.SelectedIndex
            AInpTyp = FindSelectAnalogInputType(SelctdInputTyp)
            SndPgIx = 2
            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable
            objSenderChart_Glb.ShowDialog()
            CmbBx_InpTyp_Snd3.Items.Clear()
            If AInpTyp = 0 Then
                CmbBx_InpTyp_Snd3.Items.AddRange(SndPresTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd3.SelectedIndex = CntFromCmbBx
            ElseIf AInpTyp = 1 Then
                CmbBx_InpTyp_Snd3.Items.AddRange(SndTempTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd3.SelectedIndex = CntFromCmbBx
            ElseIf AInpTyp = 2 Then
                CmbBx_InpTyp_Snd3.Items.AddRange(SndPercTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd3.SelectedIndex = CntFromCmbBx
            End If
            SetMaxValSndCntrl(SndPgIx)

        End If

    End Sub

    ''' <summary>
    ''' Raises the THD chart scale by 10 and stores the new value in user settings. The guard lets
    ''' the step happen only when the value is 90 or less, so 90 becomes 100 and 100 stays 100.
    ''' </summary>
    Private Sub Btn_THD_Graph_Scl_Up_Click(sender As Object, e As System.EventArgs) Handles Btn_THD_Graph_Scl_Up.Click
        If (AllEvntEnb) Then
            If Not (THDChrtSclIx > 90) Then
                THDChrtSclIx += 10
                SetScale_THD_Graph(THDChrtSclIx)
                ' Writes the user setting on every successful step, so the setting always matches
                ' the scale last applied.
                My.Settings.THDSclIx_UsrSet = THDChrtSclIx
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lowers the THD chart scale by 10. The step happens only when the value is 20 or more, so 20
    ''' becomes 10 and 10 stays 10. From a multiple of 10, the two buttons together keep the value
    ''' within 10 to 100.
    ''' </summary>
    Private Sub Btn_THD_Graph_Scl_Dwn_Click(sender As Object, e As System.EventArgs) Handles Btn_THD_Graph_Scl_Dwn.Click
        If (AllEvntEnb) Then
            If Not (THDChrtSclIx < 20) Then
                THDChrtSclIx -= 10
                SetScale_THD_Graph(THDChrtSclIx)
                My.Settings.THDSclIx_UsrSet = THDChrtSclIx
            End If
        End If
    End Sub

    ''' <summary>
    ''' The method name does not match the control: the Handles clause wires it to
    ''' NumUpDwn_MultiLoadSubstract. The Decimal value is converted to Integer for the track bar,
    ''' and a value outside the track bar's Minimum and Maximum throws ArgumentOutOfRangeException.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdAd1_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_MultiLoadSubstract.ValueChanged
        If (AllEvntEnb) Then
            trcBrCntrl_MultiLoadSubstraction.Value = NumUpDwn_MultiLoadSubstract.Value
        End If
    End Sub
    ''' <summary>
    ''' Scroll is raised only by user interaction, not by setting Value in code. This is why the
    ''' paired numeric handler can write the track bar without causing a loop back here.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnLdAd1_Scroll(sender As Object, e As System.EventArgs) Handles trcBrCntrl_MultiLoadSubstraction.Scroll
        If (AllEvntEnb) Then
            NumUpDwn_MultiLoadSubstract.Value = trcBrCntrl_MultiLoadSubstraction.Value
        End If
    End Sub
    ''' <summary>
    ''' This pair differs from the others: the track bar side handles ValueChanged, which also fires
    ''' when code sets Value, and that side has no AllEvntEnb check.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_PriorToTransfer_Tmr_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_PriorToTransfer_Tmr.ValueChanged
        If (AllEvntEnb) Then
            TrckBr_Cnfg_PriorToTransfer_Tmr.Value = NumUpDwn_Cnfg_PriorToTransfer_Tmr.Value
        End If
    End Sub
    ''' <summary>
    ''' This handler runs even while AllEvntEnb is False, so loading the track bar always updates
    ''' the numeric box. The loop ends because NumericUpDown raises ValueChanged only when its value
    ''' actually changes, so writing back the same number stops the round trip.
    ''' </summary>
    Private Sub TrckBr_Cnfg_PriorToTransfer_Tmr_ValueChanged(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_PriorToTransfer_Tmr.ValueChanged
        NumUpDwn_Cnfg_PriorToTransfer_Tmr.Value = TrckBr_Cnfg_PriorToTransfer_Tmr.Value
    End Sub
    ''' <summary>
    ''' Wired to NumUpDwn_MultiLoadAdd despite the method name. It mirrors the value into
    ''' trcBrCntrl_MultiLoadAdd, with the same range rule as the other pairs.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdSb1_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_MultiLoadAdd.ValueChanged
        If (AllEvntEnb) Then
            trcBrCntrl_MultiLoadAdd.Value = NumUpDwn_MultiLoadAdd.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnLdSb1_Scroll(sender As Object, e As System.EventArgs) Handles trcBrCntrl_MultiLoadAdd.Scroll
        If (AllEvntEnb) Then
            NumUpDwn_MultiLoadAdd.Value = trcBrCntrl_MultiLoadAdd.Value
        End If
    End Sub
    ''' <summary>
    ''' Mirrors the substraction start value into its track bar. The reverse direction is handled on
    ''' Scroll just below.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdSb4_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_MultiLoadSubstractionStart.ValueChanged
        If (AllEvntEnb) Then
            trcBrCntrl_MultiLoadSubstractionStart.Value = NumUpDwn_MultiLoadSubstractionStart.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnLdSb4_Scroll(sender As Object, e As System.EventArgs) Handles trcBrCntrl_MultiLoadSubstractionStart.Scroll
        If (AllEvntEnb) Then
            NumUpDwn_MultiLoadSubstractionStart.Value = trcBrCntrl_MultiLoadSubstractionStart.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_GnLdAd5_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_MultiLoadSubstractionWait.ValueChanged
        If (AllEvntEnb) Then
            trcBrCntrl_MultiLoadSubstractionWait.Value = NumUpDwn_MultiLoadSubstractionWait.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnLdAd5_Scroll(sender As Object, e As System.EventArgs) Handles trcBrCntrl_MultiLoadSubstractionWait.Scroll
        If (AllEvntEnb) Then
            NumUpDwn_MultiLoadSubstractionWait.Value = trcBrCntrl_MultiLoadSubstractionWait.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_GnLdSb5_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_MultiLoadAddStart.ValueChanged
        If (AllEvntEnb) Then
            trcBrCntrl_MultiLoadAddStart.Value = NumUpDwn_MultiLoadAddStart.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnLdSb5_Scroll(sender As Object, e As System.EventArgs) Handles trcBrCntrl_MultiLoadAddStart.Scroll
        If (AllEvntEnb) Then
            NumUpDwn_MultiLoadAddStart.Value = trcBrCntrl_MultiLoadAddStart.Value
        End If
    End Sub


    ''' <summary>
    ''' Mirrors the add-wait value into its track bar. The values are 1:1, unlike the battery charge
    ''' pair.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnMulLdDly_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_MultiLoadAddWait.ValueChanged
        If (AllEvntEnb) Then
            trcBrCntrl_MultiLoadAddWait.Value = NumUpDwn_MultiLoadAddWait.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnMulLdDly_Scroll(sender As Object, e As System.EventArgs) Handles trcBrCntrl_MultiLoadAddWait.Scroll
        If (AllEvntEnb) Then
            NumUpDwn_MultiLoadAddWait.Value = trcBrCntrl_MultiLoadAddWait.Value
        End If
    End Sub
    ''' <summary>
    ''' Data log period pair. It is mirrored 1:1 and is, like the others, ignored while AllEvntEnb
    ''' is False.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_DtLogPeriod_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_DtLogPeriod.ValueChanged
        If (AllEvntEnb) Then
            TrckBr_Cnfg_DtLogPeriod.Value = NumUpDwn_Cnfg_DtLogPeriod.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_DtLogPeriod_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_DtLogPeriod.Scroll
        If (AllEvntEnb) Then
            NumUpDwn_Cnfg_DtLogPeriod.Value = TrckBr_Cnfg_DtLogPeriod.Value
        End If
    End Sub

    ''' <summary>
    ''' The track bar holds tenths of a volt, so the value is scaled by 10. For example, 13.5
    ''' becomes 135. A value with more decimals is rounded when converted to Integer: 13.55 gives
    ''' 135.5, which rounds to the even integer 136.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Eng_BatChrgVlt_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_BatChrgVlt.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Eng_BatChrgVlt.Value = (NumUpDwn_Cnfg_Eng_BatChrgVlt.Value * 10)
        End If

    End Sub
    ''' <summary>
    ''' Converts tenths back to volts. CDec makes the division Decimal, so 135 becomes exactly 13.5
    ''' with no floating-point error.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Eng_BatChrgVlt_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_Eng_BatChrgVlt.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Eng_BatChrgVlt.Value = CDec(TrckBr_Cnfg_Eng_BatChrgVlt.Value) / 10
        End If

    End Sub

#End Region

#End Region

End Class
End Namespace
