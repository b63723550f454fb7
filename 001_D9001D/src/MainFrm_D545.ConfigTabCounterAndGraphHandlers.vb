' Event handlers for the configuration screen of the main form, driven by user clicks and
' selection changes. Tab changes in the grouped configuration tab controls move the selection in
' TrVw_MainConfig to the matching child node. The device buttons do not talk to the device
' themselves: they store a request code, and for counter resets a counter index, in shared fields
' and raise RequestPending and FastRqstRspns. The connection-type combos swap a wiring picture,
' and the sender graph buttons open one shared chart dialog and then rebuild that sender's
' input-type list. Most handlers do nothing while AllEvntEnb is False, so code that fills controls
' programmatically does not set off these reactions.
Option Strict Off
Option Explicit On

Imports System.Management
Imports Microsoft.Win32
Imports System.Drawing.Printing
Imports System.Windows.Forms.DataVisualization.Charting

Namespace D9001D
Partial Public Class MainFrm_D545
    Inherits System.Windows.Forms.Form

#Region "Events"

    ''' <summary>
    ''' Maps the selected tab to a child of the fourth top-level tree node, Nodes(2). The child
    ''' index follows the order of the Case lines, so tree children and tab pages must be kept in
    ''' the same order. For example, the voltage tab selects Nodes(2).Nodes(2), the third child.
    ''' </summary>
    Private Sub TbCntrl_MainsCnfg_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbCntrl_MainsCnfg.SelectedIndexChanged

        ' With AllEvntEnb False the handler returns without touching the tree, so tabs switched
        ' from code leave the tree selection as it is.
        If AllEvntEnb Then

            ' Pages are matched by comparing control names rather than indexes. A page with no
            ' matching Case leaves the tree selection unchanged, but the tree still receives focus
            ' below.
            Select Case TbCntrl_MainsCnfg.SelectedTab.Name
                Case TbPg_MainsCnfgCnt.Name

                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(2).Nodes(0)

                Case TbPg_MainsCnfgTmr.Name

                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(2).Nodes(1)

                Case TbPg_MainsCnfgVolt.Name

                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(2).Nodes(2)

                Case TbPg_MainsCnfgFrq.Name

                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(2).Nodes(3)

                Case TbPg_MainsCnfgCurr.Name

                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(2).Nodes(4)

                Case TbPg_MainsContactorBlock.Name

                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(2).Nodes(5)

            End Select

            ' Gives focus to the tree. With the TreeView default HideSelection setting, the newly
            ' selected node only shows highlighted while the tree has focus.
            TrVw_MainConfig.Select()

        End If

    End Sub

    ''' <summary>
    ''' Engine pages map to the twelve children 0 to 11 of top-level node 3, in the order listed.
    ''' For example, the fuel tab selects Nodes(3).Nodes(7).
    ''' </summary>
    Private Sub TbCntrl_EngineCnfg_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbCntrl_EngineCnfg.SelectedIndexChanged

        If AllEvntEnb Then

            ' Same name matching as the mains handler; an unknown page changes nothing except
            ' focus.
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
    ''' Sender pages map to children of top-level node 4, with page N selecting child N-1. For
    ''' example, the sender 5 tab selects Nodes(4).Nodes(4).
    ''' </summary>
    Private Sub TbCntrl_SndCnfg_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbCntrl_SndCnfg.SelectedIndexChanged

        If AllEvntEnb Then

            ' Eight Cases cover the eight sender pages, the same eight senders that the graph edit
            ' buttons further down handle.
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

                Case TbPg_Snd8Cnfg.Name

                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(4).Nodes(7)

            End Select

            TrVw_MainConfig.Select()

        End If

    End Sub

    ''' <summary>
    ''' Digital input pages map to node 5: the standard page is child 0 and extension pages 1 to 4
    ''' are children 1 to 4.
    ''' </summary>
    Private Sub TbCntrl_DigINCnfg_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbCntrl_DigINCnfg.SelectedIndexChanged

        If AllEvntEnb Then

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
    ''' Digital output pages map to node 6 as children 0 to 3: the standard page, two extension
    ''' pages and the LED page.
    ''' </summary>
    Private Sub TbCntrl_DigOUTCnfg_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbCntrl_DigOUTCnfg.SelectedIndexChanged

        If AllEvntEnb Then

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
    ''' Communication pages map to the eight children 0 to 7 of node 7, in the order listed.
    ''' </summary>
    Private Sub TbCntrl_CommCnfg_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbCntrl_CommCnfg.SelectedIndexChanged

        If AllEvntEnb Then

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

                Case TbPg_ComCnfgWifi.Name

                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(7).Nodes(7)

            End Select

            TrVw_MainConfig.Select()

        End If

    End Sub


    ''' <summary>
    ''' Writing to file is deferred while scanning with an active connection. In that case request
    ''' code 5 is queued instead of calling WriteToFile at once; if either flag is False, the file
    ''' is written immediately on the UI thread. This handler is not gated by AllEvntEnb.
    ''' </summary>
    Private Sub Btn_WrToFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_WrToFile.Click

        If ScanModeActive And ConnectStatus Then
            ' The request code is stored before RequestPending is raised, so the code and the flag
            ' change together from the viewpoint of whatever reads the flag.
            RequestType = 5
            RequestPending = True
            ' FastRqstRspns is raised together with every request these buttons queue.
            FastRqstRspns = True
        Else
            WriteToFile()
        End If

    End Sub

    ''' <summary>
    ''' Queues request code 2 unconditionally. Unlike the write button, this handler checks neither
    ''' ScanModeActive nor ConnectStatus, and it is not gated by AllEvntEnb.
    ''' </summary>
    Private Sub Btn_RdFrmDev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_RdFrmDev.Click

        ' A second click before the request is consumed only rewrites the same values; nothing
        ' counts or stacks requests.
        RequestType = 2
        RequestPending = True
        FastRqstRspns = True

    End Sub

    ''' <summary>
    ''' Counter reset buttons all queue request code 6 and differ only in CounterResetIndex, which
    ''' selects the counter. Here the value is 1.
    ''' </summary>
    Private Sub Btn_Rst_GenRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Rst_GenRun.Click

        ' CounterResetIndex is shared by all reset buttons. If two buttons are clicked before the
        ' request is taken, only the last index survives, because the fields are overwritten
        ' rather than queued.
        CounterResetIndex = 1
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True

    End Sub

    ''' <summary>
    ''' Reset with counter index 2.
    ''' </summary>
    Private Sub Btn_Rst_GenCrnk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Rst_GenCrnk.Click

        CounterResetIndex = 2
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True

    End Sub

    ''' <summary>
    ''' Reset with counter index 4. Index 3 is not used by any button in this form section.
    ''' </summary>
    Private Sub Btn_Rst_GenkW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Rst_GenkW.Click

        CounterResetIndex = 4
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True

    End Sub

    ''' <summary>
    ''' Reset with counter index 5.
    ''' </summary>
    Private Sub Btn_Rst_GenkVArI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Rst_GenkVArI.Click

        CounterResetIndex = 5
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True

    End Sub

    ''' <summary>
    ''' Reset with counter index 6.
    ''' </summary>
    Private Sub Btn_Rst_GenkVArC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Rst_GenkVArC.Click

        CounterResetIndex = 6
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True

    End Sub

    ''' <summary>
    ''' Reset with counter index 7.
    ''' </summary>
    Private Sub Btn_Rst_EngSrv1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Rst_EngSrv1.Click

        CounterResetIndex = 7
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True

    End Sub

    ''' <summary>
    ''' Reset with counter index 9. The buttons here skip 8, just as they skip 10 after the next
    ''' one.
    ''' </summary>
    Private Sub Btn_Rst_EngSrv2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Rst_EngSrv2.Click

        CounterResetIndex = 9
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True

    End Sub

    ''' <summary>
    ''' Reset with counter index 11.
    ''' </summary>
    Private Sub Btn_Rst_EngHrs3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Rst_EngHrs3.Click

        CounterResetIndex = 11
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True

    End Sub

    ''' <summary>
    ''' Reset with counter index 13, the value this button sends for resetting all counters at once,
    ''' rather than queuing several separate requests.
    ''' </summary>
    Private Sub Btn_Rst_AllCntrs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Rst_AllCntrs.Click

        CounterResetIndex = 13
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True

    End Sub

    ''' <summary>
    ''' Shows the wiring diagram that matches the chosen mains connection type. The combo's item
    ''' order must match these eight Cases. SelectedIndex -1 (no selection) or a value above 7
    ''' leaves the previous image in place.
    ''' </summary>
    Private Sub CmbBx_Cnfg_Mains_ConTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Cnfg_Mains_ConTyp.SelectedIndexChanged

        If AllEvntEnb Then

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
    ''' Same index-to-image table as the mains combo, applied to the generator picture box. Both
    ''' sides use the same resource images, so the two combos must list the connection types in the
    ''' same order.
    ''' </summary>
    Private Sub CmbBx_Cnfg_Gens_ConTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Cnfg_Gens_ConTyp.SelectedIndexChanged

        If AllEvntEnb Then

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
    ''' Sender 1 graph edit. It saves the current combo selections, works out the analog input
    ''' category from the sender type, opens the shared chart dialog for page 0, then rebuilds the
    ''' input-type list and restores the saved selection. The sender 2 to 8 handlers below repeat
    ''' these steps with their own page index and combos.
    ''' </summary>
    Private Sub Btn_Snd1_GrphEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_GrphEdit_Snd1.Click

        Dim Indx_Snd1_InpTyp As Integer
        Dim Indx_Snd1_SndTyp As Integer
        Dim Indx_AnaInp_Type As Integer

        If AllEvntEnb Then

            ' Saved before the dialog because the list is cleared afterwards, and clearing Items
            ' resets SelectedIndex to -1.
            Indx_Snd1_InpTyp = CmbBx_InpTyp_Snd1.SelectedIndex
            Indx_Snd1_SndTyp = CmbBx_SndTyp_Snd1.SelectedIndex
            ' The category is decided from the sender type as it stands before the dialog opens.
            ' Values 0, 1 and 2 choose the pressure, temperature or percentage list below.
            Indx_AnaInp_Type = FindSelectAnalogInputType(Indx_Snd1_SndTyp)

            ' SndPgIx is a shared field. It stays at this sender's page after the handler ends and
            ' is passed on to SetMaxValSndCntrl.
            SndPgIx = 0
            ' The dialog receives the page index and the sender table through properties before it
            ' is shown.
            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable
            ' ShowDialog is modal, so the lines below run only after the user closes the chart
            ' dialog.
            objSenderChart_Glb.ShowDialog()

            ' If the category is anything other than 0, 1 or 2, the list stays empty after this
            ' Clear. Restoring the saved index needs it to be -1 or below the new item count;
            ' otherwise SelectedIndex throws ArgumentOutOfRangeException.
            CmbBx_InpTyp_Snd1.Items.Clear()
            If Indx_AnaInp_Type = 0 Then
                CmbBx_InpTyp_Snd1.Items.AddRange(SndPresTypeStrXML.ToArray)
                ' Restores the position saved before the dialog, so the selection is kept by
                ' index, not by text.
                CmbBx_InpTyp_Snd1.SelectedIndex = Indx_Snd1_InpTyp
            ElseIf Indx_AnaInp_Type = 1 Then
                CmbBx_InpTyp_Snd1.Items.AddRange(SndTempTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd1.SelectedIndex = Indx_Snd1_InpTyp
            ElseIf Indx_AnaInp_Type = 2 Then
                CmbBx_InpTyp_Snd1.Items.AddRange(SndPercTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd1.SelectedIndex = Indx_Snd1_InpTyp
            End If

            ' Runs after the list is rebuilt, using the page index of the sender whose graph was
            ' edited.
            SetMaxValSndCntrl(SndPgIx)

        End If

    End Sub

    ''' <summary>
    ''' Same steps as sender 1, using page index 1 and the sender 2 combos.
    ''' </summary>
    Private Sub Btn_Snd2_GrphEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_GrphEdit_Snd2.Click

        Dim Indx_Snd2_InpTyp As Integer
        Dim Indx_Snd2_SndTyp As Integer
        Dim Indx_AnaInp_Type As Integer

        If AllEvntEnb Then

            Indx_Snd2_InpTyp = CmbBx_InpTyp_Snd2.SelectedIndex
            Indx_Snd2_SndTyp = CmbBx_SndTyp_Snd2.SelectedIndex
            Indx_AnaInp_Type = FindSelectAnalogInputType(Indx_Snd2_SndTyp)

            ' Page index 1 selects the second sender's table page in the dialog and in
            ' SetMaxValSndCntrl.
            SndPgIx = 1
            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable
            objSenderChart_Glb.ShowDialog()

            CmbBx_InpTyp_Snd2.Items.Clear()
            If Indx_AnaInp_Type = 0 Then
                CmbBx_InpTyp_Snd2.Items.AddRange(SndPresTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd2.SelectedIndex = Indx_Snd2_InpTyp
            ElseIf Indx_AnaInp_Type = 1 Then
                CmbBx_InpTyp_Snd2.Items.AddRange(SndTempTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd2.SelectedIndex = Indx_Snd2_InpTyp
            ElseIf Indx_AnaInp_Type = 2 Then
                CmbBx_InpTyp_Snd2.Items.AddRange(SndPercTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd2.SelectedIndex = Indx_Snd2_InpTyp
            End If

            SetMaxValSndCntrl(SndPgIx)

        End If

    End Sub

    ''' <summary>
    ''' Same steps as sender 1, using page index 2 and the sender 3 combos.
    ''' </summary>
    Private Sub Btn_Snd3_GrphEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_GrphEdit_Snd3.Click

        Dim Indx_Snd3_InpTyp As Integer
        Dim Indx_Snd3_SndTyp As Integer
        Dim Indx_AnaInp_Type As Integer

        If AllEvntEnb Then

            Indx_Snd3_InpTyp = CmbBx_InpTyp_Snd3.SelectedIndex
            Indx_Snd3_SndTyp = CmbBx_SndTyp_Snd3.SelectedIndex
            Indx_AnaInp_Type = FindSelectAnalogInputType(Indx_Snd3_SndTyp)

            ' Page index 2 is shared with SetMaxValSndCntrl below through SndPgIx.
            SndPgIx = 2
            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable
            objSenderChart_Glb.ShowDialog()

            CmbBx_InpTyp_Snd3.Items.Clear()
            If Indx_AnaInp_Type = 0 Then
                CmbBx_InpTyp_Snd3.Items.AddRange(SndPresTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd3.SelectedIndex = Indx_Snd3_InpTyp
            ElseIf Indx_AnaInp_Type = 1 Then
                CmbBx_InpTyp_Snd3.Items.AddRange(SndTempTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd3.SelectedIndex = Indx_Snd3_InpTyp
            ElseIf Indx_AnaInp_Type = 2 Then
                CmbBx_InpTyp_Snd3.Items.AddRange(SndPercTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd3.SelectedIndex = Indx_Snd3_InpTyp
            End If

            SetMaxValSndCntrl(SndPgIx)

        End If

    End Sub

    ''' <summary>
    ''' Same steps as sender 1, using page index 3 and the sender 4 combos.
    ''' </summary>
    Private Sub Btn_Snd4_GrphEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_GrphEdit_Snd4.Click

        Dim Indx_Snd4_InpTyp As Integer
        Dim Indx_Snd4_SndTyp As Integer
        Dim Indx_AnaInp_Type As Integer

        If AllEvntEnb Then

            Indx_Snd4_InpTyp = CmbBx_InpTyp_Snd4.SelectedIndex
            Indx_Snd4_SndTyp = CmbBx_SndTyp_Snd4.SelectedIndex
            Indx_AnaInp_Type = FindSelectAnalogInputType(Indx_Snd4_SndTyp)

            ' Page index 3, one less than the sender number, as for every sender button.
            SndPgIx = 3
            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable
            objSenderChart_Glb.ShowDialog()

            CmbBx_InpTyp_Snd4.Items.Clear()
            If Indx_AnaInp_Type = 0 Then
                CmbBx_InpTyp_Snd4.Items.AddRange(SndPresTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd4.SelectedIndex = Indx_Snd4_InpTyp
            ElseIf Indx_AnaInp_Type = 1 Then
                CmbBx_InpTyp_Snd4.Items.AddRange(SndTempTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd4.SelectedIndex = Indx_Snd4_InpTyp
            ElseIf Indx_AnaInp_Type = 2 Then
                CmbBx_InpTyp_Snd4.Items.AddRange(SndPercTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd4.SelectedIndex = Indx_Snd4_InpTyp
            End If

            SetMaxValSndCntrl(SndPgIx)

        End If

    End Sub

    ''' <summary>
    ''' Same steps as sender 1, using page index 4 and the sender 5 combos.
    ''' </summary>
    Private Sub Btn_Snd5_GrphEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_GrphEdit_Snd5.Click

        Dim Indx_Snd5_InpTyp As Integer
        Dim Indx_Snd5_SndTyp As Integer
        Dim Indx_AnaInp_Type As Integer

        If AllEvntEnb Then

            Indx_Snd5_InpTyp = CmbBx_InpTyp_Snd5.SelectedIndex
            Indx_Snd5_SndTyp = CmbBx_SndTyp_Snd5.SelectedIndex
            Indx_AnaInp_Type = FindSelectAnalogInputType(Indx_Snd5_SndTyp)

            ' Page index 4 for sender 5.
            SndPgIx = 4
            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable
            objSenderChart_Glb.ShowDialog()

            CmbBx_InpTyp_Snd5.Items.Clear()
            If Indx_AnaInp_Type = 0 Then
                CmbBx_InpTyp_Snd5.Items.AddRange(SndPresTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd5.SelectedIndex = Indx_Snd5_InpTyp
            ElseIf Indx_AnaInp_Type = 1 Then
                CmbBx_InpTyp_Snd5.Items.AddRange(SndTempTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd5.SelectedIndex = Indx_Snd5_InpTyp
            ElseIf Indx_AnaInp_Type = 2 Then
                CmbBx_InpTyp_Snd5.Items.AddRange(SndPercTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd5.SelectedIndex = Indx_Snd5_InpTyp
            End If

            SetMaxValSndCntrl(SndPgIx)

        End If

    End Sub

    ''' <summary>
    ''' Same steps as sender 1, using page index 5 and the sender 6 combos.
    ''' </summary>
    Private Sub Btn_Snd6_GrphEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_GrphEdit_Snd6.Click

        Dim Indx_Snd6_InpTyp As Integer
        Dim Indx_Snd6_SndTyp As Integer
        Dim Indx_AnaInp_Type As Integer

        If AllEvntEnb Then

            Indx_Snd6_InpTyp = CmbBx_InpTyp_Snd6.SelectedIndex
            Indx_Snd6_SndTyp = CmbBx_SndTyp_Snd6.SelectedIndex
            Indx_AnaInp_Type = FindSelectAnalogInputType(Indx_Snd6_SndTyp)

            ' Page index 5 for sender 6.
            SndPgIx = 5
            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable
            objSenderChart_Glb.ShowDialog()

            CmbBx_InpTyp_Snd6.Items.Clear()
            If Indx_AnaInp_Type = 0 Then
                CmbBx_InpTyp_Snd6.Items.AddRange(SndPresTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd6.SelectedIndex = Indx_Snd6_InpTyp
            ElseIf Indx_AnaInp_Type = 1 Then
                CmbBx_InpTyp_Snd6.Items.AddRange(SndTempTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd6.SelectedIndex = Indx_Snd6_InpTyp
            ElseIf Indx_AnaInp_Type = 2 Then
                CmbBx_InpTyp_Snd6.Items.AddRange(SndPercTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd6.SelectedIndex = Indx_Snd6_InpTyp
            End If

            SetMaxValSndCntrl(SndPgIx)

        End If

    End Sub

    ''' <summary>
    ''' Same steps as sender 1, using page index 6 and the sender 7 combos.
    ''' </summary>
    Private Sub Btn_Snd7_GrphEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_GrphEdit_Snd7.Click

        Dim Indx_Snd7_InpTyp As Integer
        Dim Indx_Snd7_SndTyp As Integer
        Dim Indx_AnaInp_Type As Integer

        If AllEvntEnb Then

            Indx_Snd7_InpTyp = CmbBx_InpTyp_Snd7.SelectedIndex
            Indx_Snd7_SndTyp = CmbBx_SndTyp_Snd7.SelectedIndex
            Indx_AnaInp_Type = FindSelectAnalogInputType(Indx_Snd7_SndTyp)

            ' Page index 6 for sender 7.
            SndPgIx = 6
            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable
            objSenderChart_Glb.ShowDialog()

            CmbBx_InpTyp_Snd7.Items.Clear()
            If Indx_AnaInp_Type = 0 Then
                CmbBx_InpTyp_Snd7.Items.AddRange(SndPresTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd7.SelectedIndex = Indx_Snd7_InpTyp
            ElseIf Indx_AnaInp_Type = 1 Then
                CmbBx_InpTyp_Snd7.Items.AddRange(SndTempTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd7.SelectedIndex = Indx_Snd7_InpTyp
            ElseIf Indx_AnaInp_Type = 2 Then
                CmbBx_InpTyp_Snd7.Items.AddRange(SndPercTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd7.SelectedIndex = Indx_Snd7_InpTyp
            End If

            SetMaxValSndCntrl(SndPgIx)

        End If

    End Sub

    ''' <summary>
    ''' Same steps as sender 1, using page index 7 and the sender 8 combos, the last of the eight
    ''' pages.
    ''' </summary>
    Private Sub Btn_Snd8_GrphEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_GrphEdit_Snd8.Click

        Dim Indx_Snd8_InpTyp As Integer
        Dim Indx_Snd8_SndTyp As Integer
        Dim Indx_AnaInp_Type As Integer

        If AllEvntEnb Then

            Indx_Snd8_InpTyp = CmbBx_InpTyp_Snd8.SelectedIndex
            Indx_Snd8_SndTyp = CmbBx_SndTyp_Snd8.SelectedIndex
            Indx_AnaInp_Type = FindSelectAnalogInputType(Indx_Snd8_SndTyp)

            ' Page index 7, the highest page the sender handlers use.
            SndPgIx = 7
            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable
            objSenderChart_Glb.ShowDialog()

            ' Clearing resets the combo, so the saved Indx_Snd8_InpTyp is what restores the user's
            ' choice below.
            CmbBx_InpTyp_Snd8.Items.Clear()
            If Indx_AnaInp_Type = 0 Then
                CmbBx_InpTyp_Snd8.Items.AddRange(SndPresTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd8.SelectedIndex = Indx_Snd8_InpTyp
            ElseIf Indx_AnaInp_Type = 1 Then
                CmbBx_InpTyp_Snd8.Items.AddRange(SndTempTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd8.SelectedIndex = Indx_Snd8_InpTyp
            ElseIf Indx_AnaInp_Type = 2 Then
                CmbBx_InpTyp_Snd8.Items.AddRange(SndPercTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd8.SelectedIndex = Indx_Snd8_InpTyp
            End If

            ' The final step for sender 8, run only after the modal dialog has closed and the list
            ' has been rebuilt.
            SetMaxValSndCntrl(SndPgIx)

        End If

    End Sub

#End Region


End Class
End Namespace
