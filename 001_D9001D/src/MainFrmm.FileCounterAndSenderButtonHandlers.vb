' Button and combo-box handlers for the main form. Device reads, file writes and counter resets
' are not performed here: they are queued by setting the shared fields RequestType, RequestPending
' and FastRqstRspns, plus CounterResetIndex for resets. The only direct work is a WriteToFile call
' when scan mode or the connection is off. The connection-type combos swap a wiring picture by
' list position. The seven graph-edit buttons open the shared sender chart dialog modally and then
' rebuild their input-type combo afterwards.
Namespace D9001D
Partial Public Class MainFrmm
 
#Region "Device Access"
    ''' <summary>
    ''' Queues request type 5 only when both ScanModeActive and ConnectStatus are True. If either is
    ''' False, the file is written at once through WriteToFile and no request is queued.
    ''' </summary>
    Private Sub Btn_WrToFile_Click(sender As System.Object, e As System.EventArgs) Handles Btn_WrToFile.Click
        If ScanModeActive And ConnectStatus Then
            ' RequestType is assigned before RequestPending is raised, so the type is already in
            ' place by the time the pending flag is set. The other request handlers below keep the
            ' same order.
            RequestType = 5
            RequestPending = True
            FastRqstRspns = True
        Else
            WriteToFile()
        End If
    End Sub
    ''' <summary>
    ''' Queues request type 2 unconditionally: unlike the write button, it checks neither
    ''' ScanModeActive nor ConnectStatus.
    ''' </summary>
    Private Sub Btn_RdFrmDev_Click(sender As System.Object, e As System.EventArgs) Handles Btn_RdFrmDev.Click
        RequestType = 2
        RequestPending = True
        FastRqstRspns = True
    End Sub
#End Region


#Region "Counters"
    ''' <summary>
    ''' Each reset button queues request type 6 with its own CounterResetIndex. The values used are
    ''' 1, 2, 4, 5, 6, 7, 9, 11 and 13.
    ''' </summary>
    Private Sub Btn_Rst_GenRun_Click(sender As Object, e As EventArgs) Handles Btn_Rst_GenRun.Click
        ' CounterResetIndex is a single shared field. Clicking a second reset button before the
        ' first request is served overwrites both the index and the request fields, so only the
        ' last click is carried by them.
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
    ''' <summary>
    ''' Uses index 13, the highest value any button here sets. Only the index distinguishes this
    ''' request from the single-counter resets, since the request type stays 6.
    ''' </summary>
    Private Sub Btn_Rst_AllCntrs_Click(sender As Object, e As EventArgs) Handles Btn_Rst_AllCntrs.Click
        CounterResetIndex = 13
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub
#End Region


#Region "MainConfig"
    ''' <summary>
    ''' Shows the wiring picture for the mains connection type chosen in the combo, but only while
    ''' AllEvntEnb is True; changes made while it is False leave the picture as it was.
    ''' </summary>
    Private Sub CmbBx_Cnfg_Mains_ConTyp_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles CmbBx_Cnfg_Mains_ConTyp.SelectedIndexChanged
        If AllEvntEnb Then
            ' Items are mapped by position 0 through 7, so the combo's item order must match this
            ' table. A SelectedIndex of -1 or above 7 matches no case and keeps the current image.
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
    ''' Uses the same position-to-image table as the mains combo above. Editing one table without
    ''' the other makes mains and generator pictures disagree for the same index.
    ''' </summary>
    Private Sub CmbBx_Cnfg_Gens_ConTyp_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_Cnfg_Gens_ConTyp.SelectedIndexChanged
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
#End Region

#Region "SenderConfig"
    ''' <summary>
    ''' Opens the sender chart editor for sender 1 and then rebuilds that sender's input-type list.
    ''' Senders 2 to 7 below repeat these steps and differ only in their controls and page index.
    ''' </summary>
    Private Sub Btn_Snd1_GrphEdit_Click(sender As Object, e As EventArgs) Handles Btn_GrphEdit_Snd1.Click
        If AllEvntEnb Then
            Dim AnaInTyp As Integer
            Dim SelectedIndex As Integer
            Dim SndSelIdx As Integer
            ' The current input-type selection is saved before the list is cleared further down,
            ' because clearing the items resets SelectedIndex to -1 and the old value would be
            ' lost.
            SelectedIndex = CmbBx_InpTyp_Snd1.SelectedIndex
            SndSelIdx = CmbBx_SndTyp_Snd1.SelectedIndex
            ' The category is worked out from the sender-type selection as it stands before the
            ' dialog opens. Any change made inside the dialog does not affect which list is loaded
            ' afterwards.
            AnaInTyp = FindSelectAnalogInputType(SndSelIdx)

            ' SndPgIx is a shared field and stays set after this handler returns. Here it is 0 for
            ' sender 1; the other buttons use 1 through 6 for senders 2 through 7.
            SndPgIx = 0
            ' The page index and SndTable are both handed to the shared dialog instance before it
            ' is shown, so the dialog opens on this sender's page.
            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable
            ' ShowDialog is modal, so the statements below run only after the user closes the
            ' chart editor.
            objSenderChart_Glb.ShowDialog()
            CmbBx_InpTyp_Snd1.Items.Clear()
            ' The refill source follows AnaInTyp: 0 loads SndPresTypeStrXML, 1 SndTempTypeStrXML
            ' and 2 SndPercTypeStrXML. Any other value leaves the combo empty with no selection.
            If (AnaInTyp = 0) Then
                CmbBx_InpTyp_Snd1.Items.AddRange(SndPresTypeStrXML.ToArray())
                ' The saved index must lie within the refilled list. A saved -1 simply leaves
                ' nothing selected, but an index past the end makes ComboBox throw
                ' ArgumentOutOfRangeException.
                CmbBx_InpTyp_Snd1.SelectedIndex = SelectedIndex
            ElseIf (AnaInTyp = 1) Then
                CmbBx_InpTyp_Snd1.Items.AddRange(SndTempTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd1.SelectedIndex = SelectedIndex
            ElseIf (AnaInTyp = 2) Then
                CmbBx_InpTyp_Snd1.Items.AddRange(SndPercTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd1.SelectedIndex = SelectedIndex
            End If
            ' Called with the same page index the dialog used, after the input-type list has been
            ' rebuilt.
            SetMaxValSndCntrl(SndPgIx)
        End If

    End Sub

    ''' <summary>
    ''' Same sequence as sender 1, using the Snd2 controls and page index 1.
    ''' </summary>
    Private Sub Btn_Snd2_GrphEdit_Click(sender As Object, e As EventArgs) Handles Btn_GrphEdit_Snd2.Click
        If AllEvntEnb Then
            Dim AnaInTyp As Integer
            Dim SelectedIndex As Integer
            Dim SndSelIdx As Integer
            SelectedIndex = CmbBx_InpTyp_Snd2.SelectedIndex
            SndSelIdx = CmbBx_SndTyp_Snd2.SelectedIndex
            AnaInTyp = FindSelectAnalogInputType(SndSelIdx)

            SndPgIx = 1
            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable
            objSenderChart_Glb.ShowDialog()
            CmbBx_InpTyp_Snd2.Items.Clear()
            If (AnaInTyp = 0) Then
                CmbBx_InpTyp_Snd2.Items.AddRange(SndPresTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd2.SelectedIndex = SelectedIndex
            ElseIf (AnaInTyp = 1) Then
                CmbBx_InpTyp_Snd2.Items.AddRange(SndTempTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd2.SelectedIndex = SelectedIndex
            ElseIf (AnaInTyp = 2) Then
                CmbBx_InpTyp_Snd2.Items.AddRange(SndPercTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd2.SelectedIndex = SelectedIndex
            End If
            SetMaxValSndCntrl(SndPgIx)
        End If
    End Sub

    ''' <summary>
    ''' Same sequence as sender 1, using the Snd3 controls and page index 2.
    ''' </summary>
    Private Sub Btn_Snd3_GrphEdit_Click(sender As Object, e As EventArgs) Handles Btn_GrphEdit_Snd3.Click
        If AllEvntEnb Then
            Dim AnaInTyp As Integer
            Dim SelectedIndex As Integer
            Dim SndSelIdx As Integer
            SelectedIndex = CmbBx_InpTyp_Snd3.SelectedIndex
            SndSelIdx = CmbBx_SndTyp_Snd3.SelectedIndex
            AnaInTyp = FindSelectAnalogInputType(SndSelIdx)

            SndPgIx = 2
            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable
            objSenderChart_Glb.ShowDialog()
            CmbBx_InpTyp_Snd3.Items.Clear()
            If (AnaInTyp = 0) Then
                CmbBx_InpTyp_Snd3.Items.AddRange(SndPresTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd3.SelectedIndex = SelectedIndex
            ElseIf (AnaInTyp = 1) Then
                CmbBx_InpTyp_Snd3.Items.AddRange(SndTempTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd3.SelectedIndex = SelectedIndex
            ElseIf (AnaInTyp = 2) Then
                CmbBx_InpTyp_Snd3.Items.AddRange(SndPercTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd3.SelectedIndex = SelectedIndex
            End If
            SetMaxValSndCntrl(SndPgIx)
        End If
    End Sub

    ''' <summary>
    ''' Same sequence as sender 1, using the Snd4 controls and page index 3.
    ''' </summary>
    Private Sub Btn_Snd4_GrphEdit_Click(sender As Object, e As EventArgs) Handles Btn_GrphEdit_Snd4.Click
        If AllEvntEnb Then
            Dim AnaInTyp As Integer
            Dim SelectedIndex As Integer
            Dim SndSelIdx As Integer
            SelectedIndex = CmbBx_InpTyp_Snd4.SelectedIndex
            SndSelIdx = CmbBx_SndTyp_Snd4.SelectedIndex
            AnaInTyp = FindSelectAnalogInputType(SndSelIdx)

            SndPgIx = 3
            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable
            objSenderChart_Glb.ShowDialog()
            CmbBx_InpTyp_Snd4.Items.Clear()
            If (AnaInTyp = 0) Then
                CmbBx_InpTyp_Snd4.Items.AddRange(SndPresTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd4.SelectedIndex = SelectedIndex
            ElseIf (AnaInTyp = 1) Then
                CmbBx_InpTyp_Snd4.Items.AddRange(SndTempTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd4.SelectedIndex = SelectedIndex
            ElseIf (AnaInTyp = 2) Then
                CmbBx_InpTyp_Snd4.Items.AddRange(SndPercTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd4.SelectedIndex = SelectedIndex
            End If
            SetMaxValSndCntrl(SndPgIx)
        End If
    End Sub

    ''' <summary>
    ''' Same sequence as sender 1, using the Snd5 controls and page index 4.
    ''' </summary>
    Private Sub Btn_Snd5_GrphEdit_Click(sender As Object, e As EventArgs) Handles Btn_GrphEdit_Snd5.Click
        If AllEvntEnb Then
            Dim AnaInTyp As Integer
            Dim SelectedIndex As Integer
            Dim SndSelIdx As Integer
            SelectedIndex = CmbBx_InpTyp_Snd5.SelectedIndex
            SndSelIdx = CmbBx_SndTyp_Snd5.SelectedIndex
            AnaInTyp = FindSelectAnalogInputType(SndSelIdx)

            SndPgIx = 4
            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable
            objSenderChart_Glb.ShowDialog()
            CmbBx_InpTyp_Snd5.Items.Clear()
            If (AnaInTyp = 0) Then
                CmbBx_InpTyp_Snd5.Items.AddRange(SndPresTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd5.SelectedIndex = SelectedIndex
            ElseIf (AnaInTyp = 1) Then
                CmbBx_InpTyp_Snd5.Items.AddRange(SndTempTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd5.SelectedIndex = SelectedIndex
            ElseIf (AnaInTyp = 2) Then
                CmbBx_InpTyp_Snd5.Items.AddRange(SndPercTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd5.SelectedIndex = SelectedIndex
            End If
            SetMaxValSndCntrl(SndPgIx)
        End If
    End Sub

    ''' <summary>
    ''' Same sequence as sender 1, using the Snd6 controls and page index 5.
    ''' </summary>
    Private Sub Btn_Snd6_GrphEdit_Click(sender As Object, e As EventArgs) Handles Btn_GrphEdit_Snd6.Click
        If AllEvntEnb Then
            Dim AnaInTyp As Integer
            Dim SelectedIndex As Integer
            Dim SndSelIdx As Integer
            SelectedIndex = CmbBx_InpTyp_Snd6.SelectedIndex
            SndSelIdx = CmbBx_SndTyp_Snd6.SelectedIndex
            AnaInTyp = FindSelectAnalogInputType(SndSelIdx)

            SndPgIx = 5
            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable
            objSenderChart_Glb.ShowDialog()
            CmbBx_InpTyp_Snd6.Items.Clear()
            If (AnaInTyp = 0) Then
                CmbBx_InpTyp_Snd6.Items.AddRange(SndPresTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd6.SelectedIndex = SelectedIndex
            ElseIf (AnaInTyp = 1) Then
                CmbBx_InpTyp_Snd6.Items.AddRange(SndTempTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd6.SelectedIndex = SelectedIndex
            ElseIf (AnaInTyp = 2) Then
                CmbBx_InpTyp_Snd6.Items.AddRange(SndPercTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd6.SelectedIndex = SelectedIndex
            End If
            SetMaxValSndCntrl(SndPgIx)
        End If
    End Sub

    ''' <summary>
    ''' Same sequence as sender 1, using the Snd7 controls and page index 6, the highest page index
    ''' any graph-edit button here sets.
    ''' </summary>
    Private Sub Btn_Snd7_GrphEdit_Click(sender As Object, e As EventArgs) Handles Btn_GrphEdit_Snd7.Click
        If AllEvntEnb Then
            Dim AnaInTyp As Integer
            Dim SelectedIndex As Integer
            Dim SndSelIdx As Integer
            SelectedIndex = CmbBx_InpTyp_Snd7.SelectedIndex
            SndSelIdx = CmbBx_SndTyp_Snd7.SelectedIndex
            AnaInTyp = FindSelectAnalogInputType(SndSelIdx)

            SndPgIx = 6
            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable
            objSenderChart_Glb.ShowDialog()
            CmbBx_InpTyp_Snd7.Items.Clear()
            If (AnaInTyp = 0) Then
                CmbBx_InpTyp_Snd7.Items.AddRange(SndPresTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd7.SelectedIndex = SelectedIndex
            ElseIf (AnaInTyp = 1) Then
                CmbBx_InpTyp_Snd7.Items.AddRange(SndTempTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd7.SelectedIndex = SelectedIndex
            ElseIf (AnaInTyp = 2) Then
                CmbBx_InpTyp_Snd7.Items.AddRange(SndPercTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd7.SelectedIndex = SelectedIndex
            End If
            SetMaxValSndCntrl(SndPgIx)
        End If
    End Sub


#End Region

End Class
End Namespace
