' These handlers keep the configuration tree view in step with the tab pages, queue device
' requests, swap connection-type diagrams, open the sender curve editor and pair numeric boxes
' with track bars. Most of them do nothing while AllEvntEnb is False, so code can change controls
' without setting off these reactions. Device actions are never sent from here: each button only
' sets RequestType, optionally CounterResetIndex, then RequestPending and FastRqstRspns, and
' leaves the transfer to whatever acts on those shared fields. The sender editor buttons share one
' dialog object, objSenderChart_Glb, which must be told the sender page index and table before it
' is shown.
Imports System.IO
Imports System.Drawing.Printing

Namespace D9001D
Partial Public Class MainFrm_D710
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Mirrors the engine configuration tab choice into the tree view: the engine pages are the
    ''' children of root node 3, in the same order as the Case list, so the tree needs at least
    ''' twelve children there.
    ''' </summary>
    Private Sub TbCntrl_EngineCnfg_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbCntrl_EngineCnfg.SelectedIndexChanged
        ' When AllEvntEnb is False the tab change is ignored and the tree keeps its current node.
        If AllEvntEnb = True Then

            ' Pages are matched by Name rather than by tab index, so reordering the tab pages does
            ' not change the mapping, but reordering the tree's child nodes does; for example,
            ' choosing TbPg_EngineCnfgSpd selects Nodes(3).Nodes(2).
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
            ' Setting SelectedNode raises the tree's own selection events first; focus then moves
            ' to the tree so the chosen node shows as highlighted.
            TrVw_MainConfig.Select()
        End If
    End Sub

    ''' <summary>
    ''' Same mapping as the engine tabs, for the eight sender pages under root node 4, child 0 to
    ''' child 7 in page order.
    ''' </summary>
    Private Sub TbCntrl_SndCnfg_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbCntrl_SndCnfg.SelectedIndexChanged
        If AllEvntEnb = True Then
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
            ' Moves focus to the tree after the node change so the selection is visible.
            TrVw_MainConfig.Select()
        End If
    End Sub

    ''' <summary>
    ''' Digital input pages map to the children of root node 5: two standard pages first (children 0
    ''' and 1), then four extension pages (children 2 to 5).
    ''' </summary>
    Private Sub TbCntrl_DigINCnfg_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbCntrl_DigINCnfg.SelectedIndexChanged
        If AllEvntEnb = True Then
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
    ''' Digital output pages map to the children of root node 6: the standard page, two extension
    ''' pages, then the LED page as child 3.
    ''' </summary>
    Private Sub TbCntrl_DigOUTCnfg_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbCntrl_DigOUTCnfg.SelectedIndexChanged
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
    ''' Communication pages map to the seven children of root node 7; for example, TbPg_ComCnfgGsm
    ''' selects Nodes(7).Nodes(4).
    ''' </summary>
    Private Sub TbCntrl_CommCnfg_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbCntrl_CommCnfg.SelectedIndexChanged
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


#Region "DO WRITE TO FILE"

    ''' <summary>
    ''' Writes the configuration either at once or through the request fields, depending on whether
    ''' scanning is live.
    ''' </summary>
    Private Sub Btn_WrToFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_WrToFile.Click

        ' While scan mode is running on a connected device, the write is queued as request type 5
        ' rather than run here. Otherwise, with no scan or no connection, WriteToFile runs
        ' directly on the UI thread.
        If ScanModeActive = True And ConnectStatus = True Then

            ' RequestType is set before RequestPending, so the request type is already in place
            ' when the pending flag is raised.
            RequestType = 5
            RequestPending = True
            FastRqstRspns = True

        Else
            WriteToFile()
        End If


    End Sub
#End Region

#Region "DO READ FROM DEVICE"
    ''' <summary>
    ''' Queues request type 2 without checking ConnectStatus or ScanModeActive, so the request is
    ''' raised even when no device is connected.
    ''' </summary>
    Private Sub Btn_RdFrmDev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_RdFrmDev.Click

        RequestType = 2
        RequestPending = True
        FastRqstRspns = True

    End Sub

#End Region


    ''' <summary>
    ''' Counter reset buttons all raise request type 6 and differ only in CounterResetIndex; the
    ''' index is assigned first so it is in place before RequestPending is set. Here the generator
    ''' run counter uses index 1.
    ''' </summary>
    Private Sub Btn_Rst_GenRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Rst_GenRun.Click
        CounterResetIndex = 1
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub

    ''' <summary>
    ''' Cranking counter reset, index 2.
    ''' </summary>
    Private Sub Btn_Rst_GenCrnk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Rst_GenCrnk.Click
        CounterResetIndex = 2
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub

    ''' <summary>
    ''' Index 4; no button in this group uses index 3.
    ''' </summary>
    Private Sub Btn_Rst_GenkW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Rst_GenkW.Click
        CounterResetIndex = 4
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub
    ''' <summary>
    ''' Index 5.
    ''' </summary>
    Private Sub Btn_Rst_GenkVArI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Rst_GenkVArI.Click
        CounterResetIndex = 5
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub


    ''' <summary>
    ''' Index 6.
    ''' </summary>
    Private Sub Btn_Rst_GenkVArC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Rst_GenkVArC.Click
        CounterResetIndex = 6
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub

    ''' <summary>
    ''' Index 7.
    ''' </summary>
    Private Sub Btn_Rst_EngSrv1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Rst_EngSrv1.Click
        CounterResetIndex = 7
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub

    ''' <summary>
    ''' Index 9. The values used here skip 8, 10 and 12, so indexes are not simply sequential per
    ''' button.
    ''' </summary>
    Private Sub Btn_Rst_EngSrv2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Rst_EngSrv2.Click
        CounterResetIndex = 9
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub

    ''' <summary>
    ''' Index 11.
    ''' </summary>
    Private Sub Btn_Rst_EngHrs3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Rst_EngHrs3.Click
        CounterResetIndex = 11
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub

    ''' <summary>
    ''' Index 13 is the reset used for all counters together; it goes through the same request type
    ''' 6 as the single resets.
    ''' </summary>
    Private Sub Btn_Rst_AllCntrs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Rst_AllCntrs.Click
        CounterResetIndex = 13
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub


    ''' <summary>
    ''' Shows the wiring diagram for the chosen mains connection type. Combo index 0 to 7 maps to a
    ''' fixed resource image. Any other index, such as -1 after the list is cleared, leaves the
    ''' previous picture in place.
    ''' </summary>
    Private Sub CmbBx_Cnfg_Mains_ConTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Cnfg_Mains_ConTyp.SelectedIndexChanged
        If AllEvntEnb = True Then


            ' The Case order must match the order of the combo items; for example, index 5 shows
            ' CnTyp_3P4WS.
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
    ''' Same index-to-image table as the mains combo, applied to the generator picture box, so both
    ''' combos must list the connection types in the same order.
    ''' </summary>
    Private Sub CmbBx_Cnfg_Gens_ConTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Cnfg_Gens_ConTyp.SelectedIndexChanged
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
    ''' Opens the shared sender chart dialog for sender 1, then rebuilds the input type list for the
    ''' sender type chosen before the dialog opened.
    ''' </summary>
    Private Sub Btn_Snd1_GrphEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_GrphEdit_Snd1.Click
        Dim indxSnd As Integer
        Dim indx_Analog_Type As Integer
        Dim InptTypeSelectedIndex As Integer
        If AllEvntEnb = True Then

            ' The input type index is saved first because Items.Clear below drops the selection;
            ' it is reapplied afterwards and must still fit the rebuilt list.
            InptTypeSelectedIndex = CmbBx_InpTyp_Snd1.SelectedIndex
            indxSnd = CmbBx_SndTyp_Snd1.SelectedIndex
            ' The analog type (0, 1 or 2 here) picks which of the three string lists fills the
            ' combo. It is worked out before the dialog opens, so a sender type change made inside
            ' the dialog is not seen.
            indx_Analog_Type = FindSelectAnalogInputType(indxSnd)

            ' SndPgIx is shared form state; it is set to this sender's page (0 for sender 1) and
            ' passed to the dialog and to SetMaxValSndCntrl.
            SndPgIx = 0

            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            ' Both properties must be set before ShowDialog, because the dialog object is reused
            ' by all eight senders and otherwise keeps the previous sender's index.
            objSenderChart_Glb.getSetSenderTable = SndTable

            ' ShowDialog is modal, so the rebuild below waits until the user closes the chart
            ' editor.
            objSenderChart_Glb.ShowDialog()

            ' If the analog type is not 0, 1 or 2, no branch below runs and the combo is left
            ' empty with no selection.
            CmbBx_InpTyp_Snd1.Items.Clear()
            If indx_Analog_Type = 0 Then

                CmbBx_InpTyp_Snd1.Items.AddRange(SndPresTypeStrXML.ToArray())
                ' Setting SelectedIndex raises the combo's SelectedIndexChanged while AllEvntEnb
                ' is still True, so any handler on that combo runs here.
                CmbBx_InpTyp_Snd1.SelectedIndex = InptTypeSelectedIndex

            ElseIf indx_Analog_Type = 1 Then

                CmbBx_InpTyp_Snd1.Items.AddRange(SndTempTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd1.SelectedIndex = InptTypeSelectedIndex

            ElseIf indx_Analog_Type = 2 Then

                CmbBx_InpTyp_Snd1.Items.AddRange(SndPercTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd1.SelectedIndex = InptTypeSelectedIndex

            End If
            ' Runs after the dialog and the list rebuild, so it works on this sender's state as it
            ' stands after editing.
            SetMaxValSndCntrl(SndPgIx)


        End If

    End Sub

    ''' <summary>
    ''' Same flow as sender 1, with SndPgIx = 1 and the sender 2 combos.
    ''' </summary>
    Private Sub Btn_Snd2_GrphEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_GrphEdit_Snd2.Click
        Dim indxSnd As Integer
        Dim indx_Analog_Type As Integer
        Dim InptTypeSelectedIndex As Integer

        If AllEvntEnb = True Then

            InptTypeSelectedIndex = CmbBx_InpTyp_Snd2.SelectedIndex
            indxSnd = CmbBx_SndTyp_Snd2.SelectedIndex
            indx_Analog_Type = FindSelectAnalogInputType(indxSnd)

            ' Page index 1 selects sender 2 in the shared dialog and in SetMaxValSndCntrl.
            SndPgIx = 1

            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable

            objSenderChart_Glb.ShowDialog()

            CmbBx_InpTyp_Snd2.Items.Clear()
            If indx_Analog_Type = 0 Then

                CmbBx_InpTyp_Snd2.Items.AddRange(SndPresTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd2.SelectedIndex = InptTypeSelectedIndex

            ElseIf indx_Analog_Type = 1 Then

                CmbBx_InpTyp_Snd2.Items.AddRange(SndTempTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd2.SelectedIndex = InptTypeSelectedIndex

            ElseIf indx_Analog_Type = 2 Then

                CmbBx_InpTyp_Snd2.Items.AddRange(SndPercTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd2.SelectedIndex = InptTypeSelectedIndex

            End If
            SetMaxValSndCntrl(SndPgIx)
        End If
    End Sub

    ''' <summary>
    ''' Same flow as sender 1, with SndPgIx = 2 and the sender 3 combos.
    ''' </summary>
    Private Sub Btn_Snd3_GrphEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_GrphEdit_Snd3.Click
        Dim indxSnd As Integer
        Dim indx_Analog_Type As Integer
        Dim InptTypeSelectedIndex As Integer

        If AllEvntEnb = True Then

            InptTypeSelectedIndex = CmbBx_InpTyp_Snd3.SelectedIndex
            indxSnd = CmbBx_SndTyp_Snd3.SelectedIndex
            indx_Analog_Type = FindSelectAnalogInputType(indxSnd)

            SndPgIx = 2

            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable

            objSenderChart_Glb.ShowDialog()

            CmbBx_InpTyp_Snd3.Items.Clear()
            If indx_Analog_Type = 0 Then

                CmbBx_InpTyp_Snd3.Items.AddRange(SndPresTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd3.SelectedIndex = InptTypeSelectedIndex

            ElseIf indx_Analog_Type = 1 Then

                CmbBx_InpTyp_Snd3.Items.AddRange(SndTempTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd3.SelectedIndex = InptTypeSelectedIndex

            ElseIf indx_Analog_Type = 2 Then

                CmbBx_InpTyp_Snd3.Items.AddRange(SndPercTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd3.SelectedIndex = InptTypeSelectedIndex

            End If
            SetMaxValSndCntrl(SndPgIx)
        End If


    End Sub

    ''' <summary>
    ''' Same flow as sender 1, with SndPgIx = 3 and the sender 4 combos.
    ''' </summary>
    Private Sub Btn_Snd4_GrphEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_GrphEdit_Snd4.Click
        Dim indxSnd As Integer
        Dim indx_Analog_Type As Integer
        Dim InptTypeSelectedIndex As Integer

        If AllEvntEnb = True Then

            InptTypeSelectedIndex = CmbBx_InpTyp_Snd4.SelectedIndex
            indxSnd = CmbBx_SndTyp_Snd4.SelectedIndex
            indx_Analog_Type = FindSelectAnalogInputType(indxSnd)
            SndPgIx = 3

            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable

            objSenderChart_Glb.ShowDialog()

            CmbBx_InpTyp_Snd4.Items.Clear()
            If indx_Analog_Type = 0 Then

                CmbBx_InpTyp_Snd4.Items.AddRange(SndPresTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd4.SelectedIndex = InptTypeSelectedIndex

            ElseIf indx_Analog_Type = 1 Then

                CmbBx_InpTyp_Snd4.Items.AddRange(SndTempTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd4.SelectedIndex = InptTypeSelectedIndex

            ElseIf indx_Analog_Type = 2 Then

                CmbBx_InpTyp_Snd4.Items.AddRange(SndPercTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd4.SelectedIndex = InptTypeSelectedIndex

            End If
            SetMaxValSndCntrl(SndPgIx)
        End If
    End Sub

    ''' <summary>
    ''' Same flow as sender 1, with SndPgIx = 4 and the sender 5 combos.
    ''' </summary>
    Private Sub Btn_Snd5_GrphEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_GrphEdit_Snd5.Click
        Dim indxSnd As Integer
        Dim indx_Analog_Type As Integer
        Dim InptTypeSelectedIndex As Integer
        If AllEvntEnb = True Then

            InptTypeSelectedIndex = CmbBx_InpTyp_Snd5.SelectedIndex
            indxSnd = CmbBx_SndTyp_Snd5.SelectedIndex
            indx_Analog_Type = FindSelectAnalogInputType(indxSnd)
            SndPgIx = 4
            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable

            objSenderChart_Glb.ShowDialog()

            CmbBx_InpTyp_Snd5.Items.Clear()
            If indx_Analog_Type = 0 Then

                CmbBx_InpTyp_Snd5.Items.AddRange(SndPresTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd5.SelectedIndex = InptTypeSelectedIndex

            ElseIf indx_Analog_Type = 1 Then

                CmbBx_InpTyp_Snd5.Items.AddRange(SndTempTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd5.SelectedIndex = InptTypeSelectedIndex

            ElseIf indx_Analog_Type = 2 Then

                CmbBx_InpTyp_Snd5.Items.AddRange(SndPercTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd5.SelectedIndex = InptTypeSelectedIndex

            End If
            SetMaxValSndCntrl(SndPgIx)
        End If
    End Sub
    ''' <summary>
    ''' Same flow as sender 1, with SndPgIx = 5 and the sender 6 combos.
    ''' </summary>
    Private Sub Btn_Snd6_GrphEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_GrphEdit_Snd6.Click
        Dim indxSnd As Integer
        Dim indx_Analog_Type As Integer
        Dim InptTypeSelectedIndex As Integer

        If AllEvntEnb = True Then


            InptTypeSelectedIndex = CmbBx_InpTyp_Snd6.SelectedIndex
            indxSnd = CmbBx_SndTyp_Snd6.SelectedIndex
            indx_Analog_Type = FindSelectAnalogInputType(indxSnd)

            SndPgIx = 5

            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable

            objSenderChart_Glb.ShowDialog()

            CmbBx_InpTyp_Snd6.Items.Clear()
            If indx_Analog_Type = 0 Then

                CmbBx_InpTyp_Snd6.Items.AddRange(SndPresTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd6.SelectedIndex = InptTypeSelectedIndex

            ElseIf indx_Analog_Type = 1 Then

                CmbBx_InpTyp_Snd6.Items.AddRange(SndTempTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd6.SelectedIndex = InptTypeSelectedIndex

            ElseIf indx_Analog_Type = 2 Then

                CmbBx_InpTyp_Snd6.Items.AddRange(SndPercTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd6.SelectedIndex = InptTypeSelectedIndex

            End If
            SetMaxValSndCntrl(SndPgIx)
        End If

    End Sub
    ''' <summary>
    ''' Same flow as sender 1, with SndPgIx = 6 and the sender 7 combos.
    ''' </summary>
    Private Sub Btn_Snd7_GrphEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_GrphEdit_Snd7.Click
        Dim indxSnd As Integer
        Dim indx_Analog_Type As Integer
        Dim InptTypeSelectedIndex As Integer
        If AllEvntEnb = True Then


            InptTypeSelectedIndex = CmbBx_InpTyp_Snd7.SelectedIndex
            indxSnd = CmbBx_SndTyp_Snd7.SelectedIndex
            indx_Analog_Type = FindSelectAnalogInputType(indxSnd)

            SndPgIx = 6

            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable

            objSenderChart_Glb.ShowDialog()

            CmbBx_InpTyp_Snd7.Items.Clear()
            If indx_Analog_Type = 0 Then

                CmbBx_InpTyp_Snd7.Items.AddRange(SndPresTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd7.SelectedIndex = InptTypeSelectedIndex

            ElseIf indx_Analog_Type = 1 Then

                CmbBx_InpTyp_Snd7.Items.AddRange(SndTempTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd7.SelectedIndex = InptTypeSelectedIndex

            ElseIf indx_Analog_Type = 2 Then

                CmbBx_InpTyp_Snd7.Items.AddRange(SndPercTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd7.SelectedIndex = InptTypeSelectedIndex

            End If
            SetMaxValSndCntrl(SndPgIx)
        End If
    End Sub
    ''' <summary>
    ''' Same flow as sender 1, with SndPgIx = 7, the last of the eight sender pages.
    ''' </summary>
    Private Sub Btn_Snd8_GrphEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_GrphEdit_Snd8.Click
        Dim indxSnd As Integer
        Dim indx_Analog_Type As Integer
        Dim InptTypeSelectedIndex As Integer

        If AllEvntEnb = True Then


            InptTypeSelectedIndex = CmbBx_InpTyp_Snd8.SelectedIndex
            indxSnd = CmbBx_SndTyp_Snd8.SelectedIndex
            indx_Analog_Type = FindSelectAnalogInputType(indxSnd)
            SndPgIx = 7

            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable

            objSenderChart_Glb.ShowDialog()

            CmbBx_InpTyp_Snd8.Items.Clear()
            If indx_Analog_Type = 0 Then

                CmbBx_InpTyp_Snd8.Items.AddRange(SndPresTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd8.SelectedIndex = InptTypeSelectedIndex

            ElseIf indx_Analog_Type = 1 Then

                CmbBx_InpTyp_Snd8.Items.AddRange(SndTempTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd8.SelectedIndex = InptTypeSelectedIndex

            ElseIf indx_Analog_Type = 2 Then

                CmbBx_InpTyp_Snd8.Items.AddRange(SndPercTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd8.SelectedIndex = InptTypeSelectedIndex

            End If
            SetMaxValSndCntrl(SndPgIx)
        End If
    End Sub

    ''' <summary>
    ''' Raises the THD chart scale in steps of 10 and stores it in the user settings so the choice
    ''' is remembered.
    ''' </summary>
    Private Sub Btn_THD_Graph_Scl_Up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_THD_Graph_Scl_Up.Click
        If AllEvntEnb = True Then
            ' The cap is 100: 90 becomes 100, and at 100 the click does nothing. A value off the
            ' tens, such as 95, can no longer go up.
            If (THDChrtSclIx <= 90) Then
                THDChrtSclIx += 10
                SetScale_THD_Graph(THDChrtSclIx)
                My.Settings.THDSclIx_UsrSet = THDChrtSclIx
            End If
        End If
    End Sub
    ''' <summary>
    ''' Lowers the THD chart scale in steps of 10 and stores the new value in the same setting.
    ''' </summary>
    Private Sub Btn_THD_Graph_Scl_Dwn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_THD_Graph_Scl_Dwn.Click
        If AllEvntEnb = True Then
            ' The floor is 10: 20 becomes 10, and at 10 or below the click does nothing. From 15
            ' the step gives 5.
            If (THDChrtSclIx >= 20) Then
                THDChrtSclIx -= 10
                SetScale_THD_Graph(THDChrtSclIx)
                My.Settings.THDSclIx_UsrSet = THDChrtSclIx
            End If
        End If
    End Sub



    ''' <summary>
    ''' Copies the numeric box value to the track bar; CInt rounds the Decimal, so both controls
    ''' need matching ranges for the assignment to be accepted.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdAd1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_MultiLoadSubstract.ValueChanged

        If AllEvntEnb = True Then
            ' Setting TrackBar.Value from code does not raise Scroll, so this does not bounce back
            ' into the Scroll handler below.
            trcBrCntrl_MultiLoadSubstraction.Value = CInt(NumUpDwn_MultiLoadSubstract.Value)
        End If


    End Sub
    ''' <summary>
    ''' Scroll fires only for user movement of the bar; the NumericUpDown ValueChanged it triggers
    ''' writes the same value back to the bar, which then does not change.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnLdAd1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBrCntrl_MultiLoadSubstraction.Scroll

        If AllEvntEnb = True Then
            NumUpDwn_MultiLoadSubstract.Value = trcBrCntrl_MultiLoadSubstraction.Value
        End If

    End Sub

    ''' <summary>
    ''' Numeric box to track bar for the prior-to-transfer timer, gated like the other pairs.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_PriorToTransfer_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_PriorToTransfer_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_PriorToTransfer_Tmr.Value = CInt(NumUpDwn_Cnfg_PriorToTransfer_Tmr.Value)
        End If
    End Sub
    ''' <summary>
    ''' Not gated by AllEvntEnb and handling ValueChanged rather than Scroll, so every bar change,
    ''' including one made from code, reaches the numeric box. The loop back through the numeric
    ''' handler stops because setting an equal Value raises no further ValueChanged.
    ''' </summary>
    Private Sub TrckBr_Cnfg_PriorToTransfer_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_PriorToTransfer_Tmr.ValueChanged

        NumUpDwn_Cnfg_PriorToTransfer_Tmr.Value = TrckBr_Cnfg_PriorToTransfer_Tmr.Value

    End Sub
End Class
End Namespace
