' Event handlers for the configuration form. They keep a tree view in step with tab pages, queue
' requests to the device, show connection-type diagrams and open the sender curve editor. Each tab
' handler looks up the selected page by Name and selects a fixed child node, so the order of tree
' nodes and the case list must stay matched. The button handlers only set the shared RequestType,
' RequestPending and FastRqstRspns fields (plus CounterResetIndex for resets); nothing here sends
' data itself. Most handlers first check AllEvntEnb, and when it is False they do nothing.
Namespace D9001D
Partial Public Class MainFrm_D700MK2
    Inherits System.Windows.Forms.Form

    '============================================================================= Main Configuration Group =====================================================================================================================================================================================================================================================================================================================

    Private Sub TbCntrl_MainsCnfg_SelectedIndexChanged(sender As Object, e As EventArgs)
        ' AllEvntEnb gates the sync: with it False a tab change leaves the tree selection as it
        ' was.
        If AllEvntEnb = True Then
            ' Tabs are matched by their Name, not their index, so reordering tab pages does not
            ' change the mapping. A page that matches no case sets no node, but the tree still
            ' receives focus below.
            Select Case TbCntrl_MainsCnfg.SelectedTab.Name
                Case TbPg_MainsCnfgCnt.Name
                    ' Nodes(2) is the mains group in the tree, and its children are addressed by
                    ' position. For example, the voltage tab selects Nodes(2).Nodes(2). Inserting
                    ' or moving a child node under this group shifts every index after it.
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
            ' Focus moves to the tree after the node is set, so the newly selected node is shown
            ' as the active selection.
            TrVw_MainConfig.Select()
        End If
    End Sub

    '============================================================================= Engine Configuration Group =====================================================================================================================================================================================================================================================================================================================

    Private Sub TbCntrl_EngineCnfg_SelectedIndexChanged(sender As Object, e As EventArgs)
        ' The same AllEvntEnb gate as the mains handler: when it is False a tab change is ignored.
        If AllEvntEnb = True Then
            Select Case TbCntrl_EngineCnfg.SelectedTab.Name
                Case TbPg_EngineCnfgOpt.Name
                    ' Nodes(3) holds the engine group, whose children 0 to 11 follow the twelve
                    ' cases in order. For example, the fuel tab selects Nodes(3).Nodes(7) and the
                    ' CAN tab selects Nodes(3).Nodes(11).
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
            ' The tree takes focus even when no case matched.
            TrVw_MainConfig.Select()
        End If
    End Sub

    '============================================================================= Sender Configuration Group =====================================================================================================================================================================================================================================================================================================================

    Private Sub TbCntrl_SndCnfg_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TbCntrl_SndCnfg.SelectedIndexChanged
        ' This handler is wired with Handles, so it runs on every tab change, but it does nothing
        ' while AllEvntEnb is False.
        If AllEvntEnb = True Then
            Select Case TbCntrl_SndCnfg.SelectedTab.Name
                Case TbPg_Snd1Cnfg.Name
                    ' Nodes(4) is the sender group. Sender tabs 1 to 8 map to children 0 to 7, so
                    ' sender 5 selects Nodes(4).Nodes(4).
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

    '============================================================================= Digital Input Configuration Group =====================================================================================================================================================================================================================================================================================================================

    Private Sub TbCntrl_DigINCnfg_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TbCntrl_DigINCnfg.SelectedIndexChanged
        ' Returns at once while AllEvntEnb is False.
        If AllEvntEnb = True Then
            Select Case TbCntrl_DigINCnfg.SelectedTab.Name
                Case TbPg_DigINStd1Cnfg.Name
                    ' Nodes(5) lists the two standard input pages first and the four extension
                    ' pages after them. So Ext1 selects child 2 and Ext4 selects child 5.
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

    '============================================================ Digital Output Configuration Group ====================================================================================================================================================================================================================================================================================================================

    Private Sub TbCntrl_DigOUTCnfg_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TbCntrl_DigOUTCnfg.SelectedIndexChanged
        ' Returns at once while AllEvntEnb is False.
        If AllEvntEnb = True Then
            Select Case TbCntrl_DigOUTCnfg.SelectedTab.Name
                Case TbPg_DigOUTStdCnfg.Name
                    ' Nodes(6) has four children in the order standard, extension 1, extension 2,
                    ' LED. The LED tab selects Nodes(6).Nodes(3).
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

    '============================================================================= Communication Configuration Group =====================================================================================================================================================================================================================================================================================================================

    Private Sub TbCntrl_CommCnfg_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TbCntrl_CommCnfg.SelectedIndexChanged
        ' Returns at once while AllEvntEnb is False.
        If AllEvntEnb = True Then
            Select Case TbCntrl_CommCnfg.SelectedTab.Name
                Case TbPg_ComCnfgOpt1.Name
                    ' Nodes(7) is the communication group, with eight children matching the eight
                    ' cases in order. For example, the Ethernet tab selects Nodes(7).Nodes(5) and
                    ' the Wi-Fi tab selects Nodes(7).Nodes(7).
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
    ''' Writes the configuration at once when no scan is running, or queues the write as a request
    ''' while one is.
    ''' </summary>
    Private Sub Btn_WrToFile_Click(sender As Object, e As EventArgs) Handles Btn_WrToFile.Click
        ' Both flags must be True to queue the request; if either is False the file is written
        ' directly. And evaluates both operands, which only costs two field reads here.
        If ScanModeActive = True And ConnectStatus = True Then
            ' RequestType is stored before RequestPending is raised, so anything that acts on
            ' RequestPending already finds type 5 in place.
            RequestType = 5
            RequestPending = True
            ' Every request queued in this file sets the same three fields in the same order:
            ' type, pending flag, then FastRqstRspns.
            FastRqstRspns = True
        Else
            ' This direct path runs when scanning is off or there is no connection, and it does
            ' not touch the request fields.
            WriteToFile()
        End If
    End Sub

    ''' <summary>
    ''' Queues request type 2. Unlike most handlers here, it checks neither AllEvntEnb nor the
    ''' connection or scan state.
    ''' </summary>
    Private Sub Btn_RdFrmDev_Click(sender As Object, e As EventArgs) Handles Btn_RdFrmDev.Click
        RequestType = 2
        RequestPending = True
        FastRqstRspns = True
    End Sub

    ''' <summary>
    ''' Every counter-reset button queues request type 6 and differs only in the CounterResetIndex
    ''' it stores first.
    ''' </summary>
    Private Sub Btn_Rst_GenRun_Click(sender As Object, e As EventArgs) Handles Btn_Rst_GenRun.Click
        ' CounterResetIndex is set before RequestType and RequestPending, so the index is already
        ' in place once the request is marked pending.
        CounterResetIndex = 1
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub

    ''' <summary>
    ''' Queues reset request 6 with index 2.
    ''' </summary>
    Private Sub Btn_Rst_GenCrnk_Click(sender As Object, e As EventArgs) Handles Btn_Rst_GenCrnk.Click
        ' Index 2 is the value for this button. The buttons in this file use the indices 1, 2, 4,
        ' 5, 6, 7, 9, 11 and 13, and none of them sets 3, 8, 10 or 12.
        CounterResetIndex = 2
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub

    ''' <summary>
    ''' Queues reset request 6 with index 4.
    ''' </summary>
    Private Sub Btn_Rst_GenkW_Click(sender As Object, e As EventArgs) Handles Btn_Rst_GenkW.Click
        CounterResetIndex = 4
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub

    ''' <summary>
    ''' Queues reset request 6 with index 5.
    ''' </summary>
    Private Sub Btn_Rst_GenkVArI_Click(sender As Object, e As EventArgs) Handles Btn_Rst_GenkVArI.Click
        CounterResetIndex = 5
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub

    ''' <summary>
    ''' Queues reset request 6 with index 6.
    ''' </summary>
    Private Sub Btn_Rst_GenkVArC_Click(sender As Object, e As EventArgs) Handles Btn_Rst_GenkVArC.Click
        CounterResetIndex = 6
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub

    ''' <summary>
    ''' Queues reset request 6 with index 7.
    ''' </summary>
    Private Sub Btn_Rst_EngSrv1_Click(sender As Object, e As EventArgs) Handles Btn_Rst_EngSrv1.Click
        CounterResetIndex = 7
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub

    ''' <summary>
    ''' Queues reset request 6 with index 9.
    ''' </summary>
    Private Sub Btn_Rst_EngSrv2_Click(sender As Object, e As EventArgs) Handles Btn_Rst_EngSrv2.Click
        CounterResetIndex = 9
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub

    ''' <summary>
    ''' Queues reset request 6 with index 11.
    ''' </summary>
    Private Sub Btn_Rst_EngHrs3_Click(sender As Object, e As EventArgs) Handles Btn_Rst_EngHrs3.Click
        CounterResetIndex = 11
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub

    ''' <summary>
    ''' Queues reset request 6 with index 13. Index 13 is stored under the same request type as the
    ''' single-counter buttons, so the request type alone does not tell this button apart from the
    ''' others.
    ''' </summary>
    Private Sub Btn_Rst_AllCntrs_Click(sender As Object, e As EventArgs) Handles Btn_Rst_AllCntrs.Click
        CounterResetIndex = 13
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub

    '============================================================================= Main Configuration Mains Connection Type Group =====================================================================================================================================================================================================================================================================================================================

    Private Sub CmbBx_Cnfg_Mains_ConTyp_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBx_Cnfg_Mains_ConTyp.SelectedIndexChanged
        ' The diagram changes only while AllEvntEnb is True, so loading a value into the combo box
        ' with events disabled leaves the old picture in place.
        If AllEvntEnb = True Then
            ' Combo indices 0 to 7 each select one resource image. An index of -1 (nothing
            ' selected) or anything above 7 leaves the current image unchanged, so the combo item
            ' order must match these cases.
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
                    ' Index 7 is the last mapped entry, so a combo item added after it would show
                    ' no diagram.
                    PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_1P2W
            End Select
        End If
    End Sub

    '============================================================================= Gens Configuration Gens Connection Type Group =====================================================================================================================================================================================================================================================================================================================

    Private Sub CmbBx_Cnfg_Gens_ConTyp_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBx_Cnfg_Gens_ConTyp.SelectedIndexChanged
        ' Uses the same gate and the same eight-image mapping as the mains connection type,
        ' applied to the generator picture box.
        If AllEvntEnb = True Then
            ' Keep this case list in the same order as the mains handler; both map index N to the
            ' same resource image.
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
    ''' Opens the sender curve editor for sender 1 as a modal dialog, then rebuilds that sender's
    ''' input-type list.
    ''' </summary>
    Private Sub Btn_Snd1_GrphEdit_Click(sender As Object, e As EventArgs) Handles Btn_GrphEdit_Snd1.Click
        If AllEvntEnb = True Then
            ' Both indices are saved before the dialog opens, because the list is cleared and
            ' rebuilt afterwards and its previous selection would otherwise be lost.
            Dim SelectInpIndex As Integer = CmbBx_InpTyp_Snd1.SelectedIndex
            Dim SelectSndIndex As Integer = CmbBx_SndTyp_Snd1.SelectedIndex
            ' FindSelectAnalogInputType turns the sender-type index into a category. Results 0, 1
            ' and 2 choose the pressure, temperature or percentage type list below.
            Dim SelectTempIndex As Integer = FindSelectAnalogInputType(SelectSndIndex)
            ' SndPgIx is a shared field, 0 here for sender 1. It is stored on the form, passed to
            ' the dialog, and reused for SetMaxValSndCntrl after the dialog closes.
            SndPgIx = 0
            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            ' The page index is set before the table, and both are set before ShowDialog, so the
            ' editor opens with both values already in place.
            objSenderChart_Glb.getSetSenderTable = SndTable
            ' ShowDialog blocks until the editor closes, so the list rebuild below always runs
            ' after editing has finished.
            objSenderChart_Glb.ShowDialog()

            ' The list is cleared unconditionally. If the category is anything other than 0, 1 or
            ' 2, no branch refills it and the box stays empty.
            CmbBx_InpTyp_Snd1.Items.Clear()
            If SelectTempIndex = 0 Then
                CmbBx_InpTyp_Snd1.Items.AddRange(SndPresTypeStrXML.ToArray)
                ' The saved position is restored into the new list. A saved value of -1 leaves
                ' nothing selected; any other value must fall within the refilled list's length.
                CmbBx_InpTyp_Snd1.SelectedIndex = SelectInpIndex
            ElseIf SelectTempIndex = 1 Then
                CmbBx_InpTyp_Snd1.Items.AddRange(SndTempTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd1.SelectedIndex = SelectInpIndex
            ElseIf SelectTempIndex = 2 Then
                CmbBx_InpTyp_Snd1.Items.AddRange(SndPercTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd1.SelectedIndex = SelectInpIndex
            End If
            ' Runs after the list rebuild and uses the same page index that was passed to the
            ' editor.
            SetMaxValSndCntrl(SndPgIx)
        End If
    End Sub

    ''' <summary>
    ''' Same sequence as sender 1, using page index 1 and sender 2's combo boxes.
    ''' </summary>
    Private Sub Btn_Snd2_GrphEdit_Click(sender As Object, e As EventArgs) Handles Btn_GrphEdit_Snd2.Click
        If AllEvntEnb = True Then
            Dim SelectInpIndex As Integer = CmbBx_InpTyp_Snd2.SelectedIndex
            Dim SelectSndIndex As Integer = CmbBx_SndTyp_Snd2.SelectedIndex
            ' The category is worked out from the sender type before the dialog opens, so it
            ' reflects the selection at the moment of the click.
            Dim SelectTempIndex As Integer = FindSelectAnalogInputType(SelectSndIndex)
            ' Page index 1 corresponds to sender 2. Senders 1 to 7 use indices 0 to 6 in the
            ' handlers of this file.
            SndPgIx = 1
            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable
            objSenderChart_Glb.ShowDialog()

            ' If the category is outside 0 to 2, sender 2's list is left empty.
            CmbBx_InpTyp_Snd2.Items.Clear()
            If SelectTempIndex = 0 Then
                CmbBx_InpTyp_Snd2.Items.AddRange(SndPresTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd2.SelectedIndex = SelectInpIndex
            ElseIf SelectTempIndex = 1 Then
                CmbBx_InpTyp_Snd2.Items.AddRange(SndTempTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd2.SelectedIndex = SelectInpIndex
            ElseIf SelectTempIndex = 2 Then
                CmbBx_InpTyp_Snd2.Items.AddRange(SndPercTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd2.SelectedIndex = SelectInpIndex
            End If
            ' Applied to page 1, the same index given to the editor.
            SetMaxValSndCntrl(SndPgIx)
        End If
    End Sub

    ''' <summary>
    ''' Same sequence as sender 1, using page index 2 and sender 3's controls.
    ''' </summary>
    Private Sub Btn_Snd3_GrphEdit_Click(sender As Object, e As EventArgs) Handles Btn_GrphEdit_Snd3.Click
        If AllEvntEnb = True Then
            Dim SelectInpIndex As Integer = CmbBx_InpTyp_Snd3.SelectedIndex
            Dim SelectSndIndex As Integer = CmbBx_SndTyp_Snd3.SelectedIndex
            Dim SelectTempIndex As Integer = FindSelectAnalogInputType(SelectSndIndex)
            ' Page index 2 corresponds to sender 3.
            SndPgIx = 2
            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable
            objSenderChart_Glb.ShowDialog()

            ' The list is cleared here and refilled only for categories 0, 1 and 2.
            CmbBx_InpTyp_Snd3.Items.Clear()
            If SelectTempIndex = 0 Then
                CmbBx_InpTyp_Snd3.Items.AddRange(SndPresTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd3.SelectedIndex = SelectInpIndex
            ElseIf SelectTempIndex = 1 Then
                CmbBx_InpTyp_Snd3.Items.AddRange(SndTempTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd3.SelectedIndex = SelectInpIndex
            ElseIf SelectTempIndex = 2 Then
                CmbBx_InpTyp_Snd3.Items.AddRange(SndPercTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd3.SelectedIndex = SelectInpIndex
            End If
            ' Uses page index 2, matching the editor call.
            SetMaxValSndCntrl(SndPgIx)
        End If
    End Sub

    ''' <summary>
    ''' Same sequence as sender 1, using page index 3 and sender 4's controls.
    ''' </summary>
    Private Sub Btn_Snd4_GrphEdit_Click(sender As Object, e As EventArgs) Handles Btn_GrphEdit_Snd4.Click
        If AllEvntEnb = True Then
            Dim SelectInpIndex As Integer = CmbBx_InpTyp_Snd4.SelectedIndex
            Dim SelectSndIndex As Integer = CmbBx_SndTyp_Snd4.SelectedIndex
            Dim SelectTempIndex As Integer = FindSelectAnalogInputType(SelectSndIndex)
            ' Page index 3 corresponds to sender 4.
            SndPgIx = 3
            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable
            objSenderChart_Glb.ShowDialog()

            ' The list is cleared here and refilled only for categories 0, 1 and 2.
            CmbBx_InpTyp_Snd4.Items.Clear()
            If SelectTempIndex = 0 Then
                CmbBx_InpTyp_Snd4.Items.AddRange(SndPresTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd4.SelectedIndex = SelectInpIndex
            ElseIf SelectTempIndex = 1 Then
                CmbBx_InpTyp_Snd4.Items.AddRange(SndTempTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd4.SelectedIndex = SelectInpIndex
            ElseIf SelectTempIndex = 2 Then
                CmbBx_InpTyp_Snd4.Items.AddRange(SndPercTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd4.SelectedIndex = SelectInpIndex
            End If
            ' Uses page index 3, matching the editor call.
            SetMaxValSndCntrl(SndPgIx)
        End If
    End Sub

    ''' <summary>
    ''' Same sequence as sender 1, using page index 4 and sender 5's controls.
    ''' </summary>
    Private Sub Btn_Snd5_GrphEdit_Click(sender As Object, e As EventArgs) Handles Btn_GrphEdit_Snd5.Click
        If AllEvntEnb = True Then
            Dim SelectInpIndex As Integer = CmbBx_InpTyp_Snd5.SelectedIndex
            Dim SelectSndIndex As Integer = CmbBx_SndTyp_Snd5.SelectedIndex
            Dim SelectTempIndex As Integer = FindSelectAnalogInputType(SelectSndIndex)
            ' Page index 4 corresponds to sender 5.
            SndPgIx = 4
            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable
            objSenderChart_Glb.ShowDialog()

            ' The list is cleared here and refilled only for categories 0, 1 and 2.
            CmbBx_InpTyp_Snd5.Items.Clear()
            If SelectTempIndex = 0 Then
                CmbBx_InpTyp_Snd5.Items.AddRange(SndPresTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd5.SelectedIndex = SelectInpIndex
            ElseIf SelectTempIndex = 1 Then
                CmbBx_InpTyp_Snd5.Items.AddRange(SndTempTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd5.SelectedIndex = SelectInpIndex
            ElseIf SelectTempIndex = 2 Then
                CmbBx_InpTyp_Snd5.Items.AddRange(SndPercTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd5.SelectedIndex = SelectInpIndex
            End If
            ' Uses page index 4, matching the editor call.
            SetMaxValSndCntrl(SndPgIx)
        End If
    End Sub

    ''' <summary>
    ''' Same sequence as sender 1, using page index 5 and sender 6's controls.
    ''' </summary>
    Private Sub Btn_Snd6_GrphEdit_Click(sender As Object, e As EventArgs) Handles Btn_GrphEdit_Snd6.Click
        If AllEvntEnb = True Then
            Dim SelectInpIndex As Integer = CmbBx_InpTyp_Snd6.SelectedIndex
            Dim SelectSndIndex As Integer = CmbBx_SndTyp_Snd6.SelectedIndex
            Dim SelectTempIndex As Integer = FindSelectAnalogInputType(SelectSndIndex)
            ' Page index 5 corresponds to sender 6.
            SndPgIx = 5
            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable
            objSenderChart_Glb.ShowDialog()

            ' The list is cleared here and refilled only for categories 0, 1 and 2.
            CmbBx_InpTyp_Snd6.Items.Clear()
            If SelectTempIndex = 0 Then
                CmbBx_InpTyp_Snd6.Items.AddRange(SndPresTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd6.SelectedIndex = SelectInpIndex
            ElseIf SelectTempIndex = 1 Then
                CmbBx_InpTyp_Snd6.Items.AddRange(SndTempTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd6.SelectedIndex = SelectInpIndex
            ElseIf SelectTempIndex = 2 Then
                CmbBx_InpTyp_Snd6.Items.AddRange(SndPercTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd6.SelectedIndex = SelectInpIndex
            End If
            ' Uses page index 5, matching the editor call.
            SetMaxValSndCntrl(SndPgIx)
        End If
    End Sub

    ''' <summary>
    ''' Same sequence as sender 1, using page index 6 and sender 7's controls.
    ''' </summary>
    Private Sub Btn_Snd7_GrphEdit_Click(sender As Object, e As EventArgs) Handles Btn_GrphEdit_Snd7.Click
        If AllEvntEnb = True Then
            Dim SelectInpIndex As Integer = CmbBx_InpTyp_Snd7.SelectedIndex
            Dim SelectSndIndex As Integer = CmbBx_SndTyp_Snd7.SelectedIndex
            Dim SelectTempIndex As Integer = FindSelectAnalogInputType(SelectSndIndex)
            ' Page index 6 corresponds to sender 7, the highest page index used in this file.
            SndPgIx = 6
            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable
            objSenderChart_Glb.ShowDialog()

            ' The list is cleared here and refilled only for categories 0, 1 and 2.
            CmbBx_InpTyp_Snd7.Items.Clear()
            If SelectTempIndex = 0 Then
                CmbBx_InpTyp_Snd7.Items.AddRange(SndPresTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd7.SelectedIndex = SelectInpIndex
            ElseIf SelectTempIndex = 1 Then
                CmbBx_InpTyp_Snd7.Items.AddRange(SndTempTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd7.SelectedIndex = SelectInpIndex
            ElseIf SelectTempIndex = 2 Then
                CmbBx_InpTyp_Snd7.Items.AddRange(SndPercTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd7.SelectedIndex = SelectInpIndex
            End If
            ' Uses page index 6, matching the editor call.
            SetMaxValSndCntrl(SndPgIx)
        End If
    End Sub

End Class
End Namespace
