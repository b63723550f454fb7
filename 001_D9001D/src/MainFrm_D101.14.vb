' Handles events on the main form for one part of the configuration screen. It swaps the
' connection-type diagram, opens the sender chart editor for three senders, steps the THD chart
' scale, keeps paired numeric boxes and track bars in step, forwards simulated front-panel button
' presses and stores user-page parameter choices. Most handlers do nothing unless the form-wide
' flag AllEvntEnb is True, so code can set control values while it is False without these handlers
' reacting; the panel Click handlers test SimButEnb instead. State is shared through form fields
' such as SndPgIx, SndTable, THDChrtSclIx, DevLedSts and UsrPgPrmIxBuf, and through My.Settings
' for values kept between runs. Many handlers are copies of one another that differ only in the
' controls and the index they use.
Imports System.Threading
Imports System.IO.Ports
'****************************************************************************************
' MainForm Screen
'****************************************************************************************
Namespace D9001D
Partial Public Class MainFrm_D101
    Inherits System.Windows.Forms.Form

#Region "Function Connection Events"
    ''' <summary>
    ''' Shows the wiring diagram for the chosen connection type. Selected indexes 0 through 7 each
    ''' map to one image resource; any other index, such as -1 when nothing is selected, matches no
    ''' Case and leaves the current image in place.
    ''' </summary>
    Private Sub CmbBx_Cnfg_Gens_ConTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Cnfg_Gens_ConTyp.SelectedIndexChanged
        If AllEvntEnb = True Then
            ' The order of items in the combo box must match this Case order, or a choice shows
            ' another type's diagram.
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

#Region "Button chart edit click"
    ''' <summary>
    ''' Opens the sender chart editor for sender 1, then rebuilds its input type list.
    ''' FindSelectAnalogInputType turns the sender type index into a category: 0 picks the pressure
    ''' strings, 1 temperature and 2 percentage. Any other result matches no branch, so the list
    ''' stays empty after Clear.
    ''' </summary>
    Private Sub Btn_Snd1_GrphEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_GrphEdit_Snd1.Click
        Dim intSelIx As Integer
        Dim intSelCmbBoxIx As Integer
        Dim intOldSelCmbBoxIx As Integer
        ' The old input type index is read first because Items.Clear below drops the selection,
        ' and it is needed to restore the choice afterwards.
        If AllEvntEnb = True Then
            '*))) get current sender 1 selected combobox index
            intOldSelCmbBoxIx = CmbBx_InpTyp_Snd1.SelectedIndex
            '*))) get current sender 1 selected type index
            intSelIx = CmbBx_SndTyp_Snd1.SelectedIndex
            '*))) find selected analog input index
            intSelCmbBoxIx = FindSelectAnalogInputType(intSelIx)
            '*))) update page index
            SndPgIx = &H0

            '*))) update global variable
            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            ' Page index and the shared SndTable are handed to the dialog object before it is
            ' shown. SndPgIx keeps the page index for SetMaxValSndCntrl after the dialog closes.
            objSenderChart_Glb.getSetSenderTable = SndTable
            ' ShowDialog blocks until the editor is closed, so the list rebuild and the max value
            ' update below run only once editing is finished.
            objSenderChart_Glb.ShowDialog()

            '*))) update combobox text
            CmbBx_InpTyp_Snd1.Items.Clear()
            ' The list is refilled from the category's string list and the old position is
            ' selected again. For example, an old index of 2 selects the third entry of the
            ' refilled list, and an old index of -1 leaves nothing selected.
            If (intSelCmbBoxIx = &H0) Then
                '*))) pressure
                CmbBx_InpTyp_Snd1.Items.AddRange(SndPresTypeStrXML.ToArray())
                ' The selection is restored by position, not by text, so the refilled list must
                ' keep its entries in the same order.
                CmbBx_InpTyp_Snd1.SelectedIndex = intOldSelCmbBoxIx
            ElseIf (intSelCmbBoxIx = &H1) Then
                '*))) temperature
                CmbBx_InpTyp_Snd1.Items.AddRange(SndTempTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd1.SelectedIndex = intOldSelCmbBoxIx
            ElseIf (intSelCmbBoxIx = &H2) Then
                '*))) percentage
                CmbBx_InpTyp_Snd1.Items.AddRange(SndPercTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd1.SelectedIndex = intOldSelCmbBoxIx
            End If
            '*))) set current sender chart max value
            SetMaxValSndCntrl(SndPgIx)
        End If
    End Sub

    ''' <summary>
    ''' Same steps as the sender 1 handler, applied to the sender 2 controls with page index 1.
    ''' SndPgIx is shared, so after this handler it holds 1 until another edit button sets it.
    ''' </summary>
    Private Sub Btn_Snd2_GrphEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_GrphEdit_Snd2.Click
        Dim intSelIx As Integer
        Dim intSelCmbBoxIx As Integer
        Dim intOldSelCmbBoxIx As Integer
        If AllEvntEnb = True Then
            '*))) get current sender 2 selected combobox index
            intOldSelCmbBoxIx = CmbBx_InpTyp_Snd2.SelectedIndex
            '*))) get current sender 2 selected type index
            intSelIx = CmbBx_SndTyp_Snd2.SelectedIndex
            '*))) find selected analog input index
            intSelCmbBoxIx = FindSelectAnalogInputType(intSelIx)
            '*))) update page index
            SndPgIx = &H1

            '*))) update global variable
            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            ' The dialog sees the same SndTable for every sender; only the page index set just
            ' above tells the three senders apart.
            objSenderChart_Glb.getSetSenderTable = SndTable
            objSenderChart_Glb.ShowDialog()

            '*))) update combobox text
            CmbBx_InpTyp_Snd2.Items.Clear()
            ' Category 0, 1 or 2 refills the list from the pressure, temperature or percentage
            ' strings; any other category leaves the list empty.
            If (intSelCmbBoxIx = &H0) Then
                '*))) pressure
                CmbBx_InpTyp_Snd2.Items.AddRange(SndPresTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd2.SelectedIndex = intOldSelCmbBoxIx
            ElseIf (intSelCmbBoxIx = &H1) Then
                '*))) temperature
                CmbBx_InpTyp_Snd2.Items.AddRange(SndTempTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd2.SelectedIndex = intOldSelCmbBoxIx
            ElseIf (intSelCmbBoxIx = &H2) Then
                '*))) percentage
                CmbBx_InpTyp_Snd2.Items.AddRange(SndPercTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd2.SelectedIndex = intOldSelCmbBoxIx
            End If
            '*))) set current sender chart max value
            SetMaxValSndCntrl(SndPgIx)
        End If
    End Sub

    ''' <summary>
    ''' Same steps again for the sender 3 controls, with page index 2.
    ''' </summary>
    Private Sub Btn_Snd3_GrphEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_GrphEdit_Snd3.Click
        Dim intSelIx As Integer
        Dim intSelCmbBoxIx As Integer
        Dim intOldSelCmbBoxIx As Integer
        If AllEvntEnb = True Then
            '*))) get current sender 3 selected combobox index
            intOldSelCmbBoxIx = CmbBx_InpTyp_Snd3.SelectedIndex
            '*))) get current sender 3 selected type index
            intSelIx = CmbBx_SndTyp_Snd3.SelectedIndex
            '*))) find selected analog input index
            intSelCmbBoxIx = FindSelectAnalogInputType(intSelIx)
            '*))) update page index
            SndPgIx = &H2

            '*))) update global variable
            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            ' Both values must be assigned before ShowDialog so the dialog opens on page 2.
            objSenderChart_Glb.getSetSenderTable = SndTable
            objSenderChart_Glb.ShowDialog()

            '*))) update combobox text
            CmbBx_InpTyp_Snd3.Items.Clear()
            ' The previous selection is put back by position after each refill, as for the other
            ' two senders.
            If (intSelCmbBoxIx = &H0) Then
                '*))) pressure
                CmbBx_InpTyp_Snd3.Items.AddRange(SndPresTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd3.SelectedIndex = intOldSelCmbBoxIx
            ElseIf (intSelCmbBoxIx = &H1) Then
                '*))) temperature
                CmbBx_InpTyp_Snd3.Items.AddRange(SndTempTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd3.SelectedIndex = intOldSelCmbBoxIx
            ElseIf (intSelCmbBoxIx = &H2) Then
                '*))) percentage
                CmbBx_InpTyp_Snd3.Items.AddRange(SndPercTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd3.SelectedIndex = intOldSelCmbBoxIx
            End If
            '*))) set current sender chart max value
            SetMaxValSndCntrl(SndPgIx)
        End If
    End Sub
#End Region

#Region "THD Graph Show/Hide Control"
    ''' <summary>
    ''' Raises the THD chart scale by 10, applies it and saves it as the user setting. No Handles
    ''' clause is present, so this runs only if attached elsewhere with AddHandler.
    ''' </summary>
    Private Sub Btn_THD_Graph_Scl_Up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If AllEvntEnb = True Then
            ' The step is allowed only from 90 (&H5A) or below. Starting from a multiple of 10,
            ' the top value is 100: 90 becomes 100, and at 100 the button does nothing.
            If (THDChrtSclIx <= &H5A) Then
                THDChrtSclIx = THDChrtSclIx + 10
                SetScale_THD_Graph(THDChrtSclIx)
                ' The saved setting is written after SetScale_THD_Graph, so it always equals the
                ' value last applied to the chart.
                My.Settings.THDSclIx_UsrSet = THDChrtSclIx
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lowers the scale by 10; like the up handler, it has no Handles clause.
    ''' </summary>
    Private Sub Btn_THD_Graph_Scl_Dwn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If AllEvntEnb = True Then
            ' The step is allowed only from 20 (&H14) or above, so the bottom value is 10: 20
            ' becomes 10, and at 10 nothing changes. Together with the up button, this keeps a
            ' multiple-of-10 value within 10..100.
            If (THDChrtSclIx >= &H14) Then
                THDChrtSclIx = THDChrtSclIx - 10
                SetScale_THD_Graph(THDChrtSclIx)
                My.Settings.THDSclIx_UsrSet = THDChrtSclIx
            End If
        End If
    End Sub
#End Region

#Region "Load Setting Events"
    ''' <summary>
    ''' The two controls of each pair below mirror each other. The numeric box side uses
    ''' ValueChanged. The track bar side uses Scroll, which fires only for user moves and not when
    ''' Value is set from code, so a copy does not bounce back. The handler name does not match the
    ''' control in its Handles clause, so find handlers by that clause.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdAd1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_MultiLoadSubstract.ValueChanged
        If AllEvntEnb = True Then
            ' The track bar's Minimum and Maximum must cover the numeric box's range, because
            ' setting TrackBar.Value outside that range throws.
            trcBrCntrl_MultiLoadSubstraction.Value = NumUpDwn_MultiLoadSubstract.Value
        End If
    End Sub

    ''' <summary>
    ''' Fires only when the user drags or keys the track bar; the new position is copied into the
    ''' numeric box.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnLdAd1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBrCntrl_MultiLoadSubstraction.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_MultiLoadSubstract.Value = trcBrCntrl_MultiLoadSubstraction.Value
        End If
    End Sub

    ''' <summary>
    ''' In this pair the track bar side handles ValueChanged instead of Scroll. Setting the track
    ''' bar here raises its ValueChanged, which writes the same value back to the numeric box. The
    ''' loop stops there, because assigning an unchanged Value raises no further event.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_PriorToTransfer_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_PriorToTransfer_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_PriorToTransfer_Tmr.Value = NumUpDwn_Cnfg_PriorToTransfer_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Not gated by AllEvntEnb, and ValueChanged fires for changes made in code too. Loading a
    ''' value into this track bar while AllEvntEnb is False still updates the numeric box.
    ''' </summary>
    Private Sub TrckBr_Cnfg_PriorToTransfer_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_PriorToTransfer_Tmr.ValueChanged
        NumUpDwn_Cnfg_PriorToTransfer_Tmr.Value = TrckBr_Cnfg_PriorToTransfer_Tmr.Value
    End Sub

    ''' <summary>
    ''' Despite its name, this mirrors NumUpDwn_MultiLoadAdd into trcBrCntrl_MultiLoadAdd.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdSb1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_MultiLoadAdd.ValueChanged
        If AllEvntEnb = True Then
            trcBrCntrl_MultiLoadAdd.Value = NumUpDwn_MultiLoadAdd.Value
        End If
    End Sub

    ''' <summary>
    ''' Copies a user move of the add track bar back into its numeric box.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnLdSb1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBrCntrl_MultiLoadAdd.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_MultiLoadAdd.Value = trcBrCntrl_MultiLoadAdd.Value
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the subtraction start value into its track bar, one to one.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdSb4_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_MultiLoadSubstractionStart.ValueChanged
        If AllEvntEnb = True Then
            trcBrCntrl_MultiLoadSubstractionStart.Value = NumUpDwn_MultiLoadSubstractionStart.Value
        End If
    End Sub

    ''' <summary>
    ''' Copies a user move of the subtraction start track bar into its numeric box.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnLdSb4_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBrCntrl_MultiLoadSubstractionStart.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_MultiLoadSubstractionStart.Value = trcBrCntrl_MultiLoadSubstractionStart.Value
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the subtraction wait value into its track bar, one to one.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdAd5_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_MultiLoadSubstractionWait.ValueChanged
        If AllEvntEnb = True Then
            trcBrCntrl_MultiLoadSubstractionWait.Value = NumUpDwn_MultiLoadSubstractionWait.Value
        End If
    End Sub

    ''' <summary>
    ''' Copies a user move of the subtraction wait track bar into its numeric box.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnLdAd5_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBrCntrl_MultiLoadSubstractionWait.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_MultiLoadSubstractionWait.Value = trcBrCntrl_MultiLoadSubstractionWait.Value
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the add start value into its track bar, one to one.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdSb5_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_MultiLoadAddStart.ValueChanged
        If AllEvntEnb = True Then
            trcBrCntrl_MultiLoadAddStart.Value = NumUpDwn_MultiLoadAddStart.Value
        End If
    End Sub

    ''' <summary>
    ''' Copies a user move of the add start track bar into its numeric box.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnLdSb5_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBrCntrl_MultiLoadAddStart.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_MultiLoadAddStart.Value = trcBrCntrl_MultiLoadAddStart.Value
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the add wait value into its track bar, one to one.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnMulLdDly_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_MultiLoadAddWait.ValueChanged
        If AllEvntEnb = True Then
            trcBrCntrl_MultiLoadAddWait.Value = NumUpDwn_MultiLoadAddWait.Value
        End If
    End Sub

    ''' <summary>
    ''' Copies a user move of the add wait track bar into its numeric box.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnMulLdDly_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBrCntrl_MultiLoadAddWait.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_MultiLoadAddWait.Value = trcBrCntrl_MultiLoadAddWait.Value
        End If
    End Sub

    ''' <summary>
    ''' The track bar holds the voltage in tenths as an integer.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Eng_BatChrgVlt_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_BatChrgVlt.ValueChanged
        If AllEvntEnb = True Then
            ' For example, 13.5 becomes 135. The Decimal product is converted to Integer for
            ' TrackBar.Value, so a value with a second decimal digit is rounded to the nearest
            ' tenth step.
            TrckBr_Cnfg_Eng_BatChrgVlt.Value = (NumUpDwn_Cnfg_Eng_BatChrgVlt.Value * 10)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Eng_BatChrgVlt_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_BatChrgVlt.Scroll
        If AllEvntEnb = True Then
            ' CDec before dividing keeps the fraction, so position 135 gives 13.5.
            NumUpDwn_Cnfg_Eng_BatChrgVlt.Value = CDec(TrckBr_Cnfg_Eng_BatChrgVlt.Value) / 10
        End If
    End Sub

    ''' <summary>
    ''' When focus leaves the box, the value is passed to ClmpValue together with 0.5 and 1, and the
    ''' result is written back. If that changes the value, the ValueChanged handler below updates
    ''' the track bar as well.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Eng_BatChrgTmr_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_BatChrgTmr.Leave
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_Eng_BatChrgTmr.Value = ClmpValue(NumUpDwn_Cnfg_Eng_BatChrgTmr.Value, 0.5D, 1)
        End If
    End Sub


    ''' <summary>
    ''' The track bar counts half-steps of the numeric value.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Eng_BatChrgTmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_BatChrgTmr.ValueChanged
        If AllEvntEnb = True Then
            ' For example, 2.5 becomes 5. A finer fraction such as 2.25 gives 4.5, which the
            ' implicit conversion to Integer rounds to a whole position.
            TrckBr_Cnfg_Eng_BatChrgTmr.Value = (NumUpDwn_Cnfg_Eng_BatChrgTmr.Value * 2)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Eng_BatChrgTmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_BatChrgTmr.Scroll
        If AllEvntEnb = True Then
            ' Dividing the Decimal by 2 gives back the half value: position 5 becomes 2.5.
            NumUpDwn_Cnfg_Eng_BatChrgTmr.Value = (CDec(TrckBr_Cnfg_Eng_BatChrgTmr.Value) / 2)
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_FillOutTmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FillOutTmr.ValueChanged
        If AllEvntEnb = True Then
            ' The fill-out timer pair is a plain one-to-one mirror, like the multi-load pairs.
            TrckBr_Cnfg_FillOutTmr.Value = NumUpDwn_Cnfg_FillOutTmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_FillOutTmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FillOutTmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_FillOutTmr.Value = TrckBr_Cnfg_FillOutTmr.Value
        End If
    End Sub
#End Region

#Region "Function Pannel Events"
    ''' <summary>
    ''' A click is forwarded only while SimButEnb is True; each panel button passes its own code to
    ''' PrepareSimButton. Down and Left send the same code, 256, and Up and Right both send 128.
    ''' </summary>
    Private Sub Btn_Pnl_Down_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Down.Click
        If SimButEnb = True Then
            PrepareSimButton(256)
        End If
    End Sub
    ''' <summary>
    ''' The mouse handlers only swap the button picture: index 1 while pressed and 0 once released.
    ''' They are not gated by SimButEnb, so the picture changes even when the click itself is
    ''' ignored.
    ''' </summary>
    Private Sub Btn_Pnl_Down_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Down.MouseDown
        Try
            ' Any exception from the image lookup is swallowed, which leaves the old picture and
            ' does not interrupt mouse handling.
            Btn_Pnl_Down.BackgroundImage = MyBtnImg.DownBtnImg(1)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub Btn_Pnl_Down_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Down.MouseUp
        Try
            Btn_Pnl_Down.BackgroundImage = MyBtnImg.DownBtnImg(0)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' No Handles clause is present, so this runs only if attached elsewhere with AddHandler.
    ''' </summary>
    Private Sub Btn_Pnl_Left_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If SimButEnb = True Then
            PrepareSimButton(256)
        End If
    End Sub
    ''' <summary>
    ''' No Handles clause either; it sends the same code as the Up button.
    ''' </summary>
    Private Sub Btn_Pnl_Right_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If SimButEnb = True Then
            PrepareSimButton(128)
        End If
    End Sub
    Private Sub Btn_Pnl_Up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Up.Click
        If SimButEnb = True Then
            PrepareSimButton(128)
        End If
    End Sub
    ''' <summary>
    ''' Up uses the same pressed and released picture indexes, 1 and 0, as Down.
    ''' </summary>
    Private Sub Btn_Pnl_Up_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Up.MouseDown
        Try
            Btn_Pnl_Up.BackgroundImage = MyBtnImg.UpBtnImg(1)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub Btn_Pnl_Up_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Up.MouseUp
        Try
            Btn_Pnl_Up.BackgroundImage = MyBtnImg.UpBtnImg(0)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The main switch button sends code 64 when simulation input is enabled.
    ''' </summary>
    Private Sub Btn_Pnl_MC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Pnl_MC.Click
        If SimButEnb = True Then
            PrepareSimButton(64)
        End If
    End Sub
    ''' <summary>
    ''' The pressed picture depends on two DevLedSts entries.
    ''' </summary>
    Private Sub Btn_Pnl_MC_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_MC.MouseDown
        Try
            Dim intMainSwLedSts As Integer = &H0
            Dim intMainSwLockSts As Integer = &H0

            '*))) get main switch led sts
            intMainSwLedSts = DevLedSts(12)
            '*))) get main switch lock sts
            intMainSwLockSts = DevLedSts(14)

            ' A nonzero entry 14 takes priority and shows image 5. Otherwise entry 12 picks image
            ' 1 when it is zero and image 3 when it is not.
            If (intMainSwLockSts <> &H0) Then
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(5) '*))) lock button
            Else
                If (intMainSwLedSts = &H0) Then
                    Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(1) '*))) low button
                Else
                    Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(3) '*))) high button
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The same rule as MouseDown, but with the released images 4, 0 and 2. Each pressed image
    ''' index is its released one plus 1.
    ''' </summary>
    Private Sub Btn_Pnl_MC_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_MC.MouseUp
        Try
            Dim intMainSwLedSts As Integer = &H0
            Dim intMainSwLockSts As Integer = &H0

            '*))) get main switch led sts
            intMainSwLedSts = DevLedSts(12)
            '*))) get main switch lock sts
            intMainSwLockSts = DevLedSts(14)

            If (intMainSwLockSts <> &H0) Then
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(4) '*))) lock button
            Else
                If (intMainSwLedSts = &H0) Then
                    Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(0) '*))) low button
                Else
                    Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(2) '*))) high button
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The GC button sends code 32.
    ''' </summary>
    Private Sub Btn_Pnl_GC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Pnl_GC.Click
        If SimButEnb = True Then
            PrepareSimButton(32)
        End If
    End Sub
    ''' <summary>
    ''' The pressed picture follows DevLedSts entry 7.
    ''' </summary>
    Private Sub Btn_Pnl_GC_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_GC.MouseDown
        Try
            Dim intBtnLedSts As Integer = &H0
            '*))) get button led sts
            intBtnLedSts = DevLedSts(7)
            ' Zero gives image 1 and nonzero gives image 3. MouseUp uses 0 and 2, and Test, Auto,
            ' Stop and Run repeat this with entries 8, 10, 11 and 9.
            If (intBtnLedSts = &H0) Then
                Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(1) '*))) low button
            Else
                Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(3) '*))) high button
            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Released pictures for GC: 0 when entry 7 is zero, 2 otherwise.
    ''' </summary>
    Private Sub Btn_Pnl_GC_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_GC.MouseUp
        Try
            Dim intBtnLedSts As Integer = &H0
            '*))) get button led sts
            intBtnLedSts = DevLedSts(7)
            If (intBtnLedSts = &H0) Then
                Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(0) '*))) low button
            Else
                Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(2) '*))) high button
            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The Test button sends code 8.
    ''' </summary>
    Private Sub Btn_Pnl_Test_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Test.Click
        If SimButEnb = True Then
            PrepareSimButton(8)
        End If
    End Sub
    ''' <summary>
    ''' DevLedSts entry 8 selects between the low and high pressed pictures.
    ''' </summary>
    Private Sub Btn_Pnl_Test_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Test.MouseDown
        Try
            Dim intBtnLedSts As Integer = &H0
            '*))) get button led sts
            intBtnLedSts = DevLedSts(8)
            If (intBtnLedSts = &H0) Then
                Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(1)
            Else
                Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(3)
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub Btn_Pnl_Test_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Test.MouseUp
        Try
            Dim intBtnLedSts As Integer = &H0
            '*))) get button led sts
            intBtnLedSts = DevLedSts(8)
            If (intBtnLedSts = &H0) Then
                Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(0)
            Else
                Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(2)
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The Auto button sends code 4.
    ''' </summary>
    Private Sub Btn_Pnl_Auto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Auto.Click
        If SimButEnb = True Then
            PrepareSimButton(4)
        End If
    End Sub
    ''' <summary>
    ''' DevLedSts entry 10 selects the pressed picture.
    ''' </summary>
    Private Sub Btn_Pnl_Auto_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Auto.MouseDown
        Try
            Dim intBtnLedSts As Integer = &H0
            '*))) get button led sts
            intBtnLedSts = DevLedSts(10)
            If (intBtnLedSts = &H0) Then
                Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(1)
            Else
                Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(3)
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub Btn_Pnl_Auto_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Auto.MouseUp
        Try
            Dim intBtnLedSts As Integer = &H0
            '*))) get button led sts
            intBtnLedSts = DevLedSts(10)
            If (intBtnLedSts = &H0) Then
                Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(0)
            Else
                Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(2)
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The Stop button sends code 1.
    ''' </summary>
    Private Sub Btn_Pnl_Stop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Stop.Click
        If SimButEnb = True Then
            PrepareSimButton(1)
        End If
    End Sub
    ''' <summary>
    ''' DevLedSts entry 11 selects the pressed picture.
    ''' </summary>
    Private Sub Btn_Pnl_Stop_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Stop.MouseDown
        Try
            Dim intBtnLedSts As Integer = &H0
            '*))) get button led sts
            intBtnLedSts = DevLedSts(11)
            If (intBtnLedSts = &H0) Then
                Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(1)
            Else
                Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(3)
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub Btn_Pnl_Stop_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Stop.MouseUp
        Try
            Dim intBtnLedSts As Integer = &H0
            '*))) get button led sts
            intBtnLedSts = DevLedSts(11)
            If (intBtnLedSts = &H0) Then
                Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(0)
            Else
                Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(2)
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The Run button sends code 10.
    ''' </summary>
    Private Sub Btn_Pnl_Run_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Run.Click
        If SimButEnb = True Then
            PrepareSimButton(10)
        End If
    End Sub
    ''' <summary>
    ''' DevLedSts entry 9 selects the pressed picture.
    ''' </summary>
    Private Sub Btn_Pnl_Run_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Run.MouseDown
        Try
            Dim intBtnLedSts As Integer = &H0
            '*))) get button led sts
            intBtnLedSts = DevLedSts(9)
            If (intBtnLedSts = &H0) Then
                Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(1)
            Else
                Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(3)
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub Btn_Pnl_Run_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Run.MouseUp
        Try
            Dim intBtnLedSts As Integer = &H0
            '*))) get button led sts
            intBtnLedSts = DevLedSts(9)
            If (intBtnLedSts = &H0) Then
                Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(0)
            Else
                Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(2)
            End If
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region "Page Events Panel"
    ''' <summary>
    ''' Saves user-page slot 0 to My.Settings and passes the same index to SetUsrPgSdwLblIx with
    ''' slot 0. No Handles clause is present, so these twelve handlers run only if attached
    ''' elsewhere.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If AllEvntEnb = True Then
            ' The value is read from UsrPgPrmIxBuf, not from the combo box's SelectedIndex, so the
            ' buffer must already hold the new choice when this event fires.
            My.Settings.UsrPgPrmIx1 = UsrPgPrmIxBuf(&H0)
            '*))) set shadow label index
            SetUsrPgSdwLblIx(&H0, UsrPgPrmIxBuf(&H0))
        End If
    End Sub
    ''' <summary>
    ''' Buffer slots count from 0 while setting names count from 1, so slot 1 goes to UsrPgPrmIx2.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If AllEvntEnb = True Then
            My.Settings.UsrPgPrmIx2 = UsrPgPrmIxBuf(&H1)
            '*))) set shadow label index
            SetUsrPgSdwLblIx(&H1, UsrPgPrmIxBuf(&H1))
        End If
    End Sub
    ''' <summary>
    ''' Slot 2 is stored in UsrPgPrmIx3 and sent to the shadow label for slot 2.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If AllEvntEnb = True Then
            My.Settings.UsrPgPrmIx3 = UsrPgPrmIxBuf(&H2)
            '*))) set shadow label index
            SetUsrPgSdwLblIx(&H2, UsrPgPrmIxBuf(&H2))
        End If
    End Sub
    ''' <summary>
    ''' Slot 3 is stored in UsrPgPrmIx4.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If AllEvntEnb = True Then
            My.Settings.UsrPgPrmIx4 = UsrPgPrmIxBuf(&H3)
            '*))) set shadow label index
            SetUsrPgSdwLblIx(&H3, UsrPgPrmIxBuf(&H3))
        End If
    End Sub
    ''' <summary>
    ''' Slot 4 is stored in UsrPgPrmIx5.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm5_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If AllEvntEnb = True Then
            My.Settings.UsrPgPrmIx5 = UsrPgPrmIxBuf(&H4)
            '*))) set shadow label index
            SetUsrPgSdwLblIx(&H4, UsrPgPrmIxBuf(&H4))
        End If
    End Sub
    ''' <summary>
    ''' Slot 5 is stored in UsrPgPrmIx6.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm6_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If AllEvntEnb = True Then
            My.Settings.UsrPgPrmIx6 = UsrPgPrmIxBuf(&H5)
            '*))) set shadow label index
            SetUsrPgSdwLblIx(&H5, UsrPgPrmIxBuf(&H5))
        End If
    End Sub
    ''' <summary>
    ''' Slot 6 is stored in UsrPgPrmIx7.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm7_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If AllEvntEnb = True Then
            My.Settings.UsrPgPrmIx7 = UsrPgPrmIxBuf(&H6)
            '*))) set shadow label index
            SetUsrPgSdwLblIx(&H6, UsrPgPrmIxBuf(&H6))
        End If
    End Sub
    ''' <summary>
    ''' Slot 7 is stored in UsrPgPrmIx8.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm8_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If AllEvntEnb = True Then
            My.Settings.UsrPgPrmIx8 = UsrPgPrmIxBuf(&H7)
            '*))) set shadow label index
            SetUsrPgSdwLblIx(&H7, UsrPgPrmIxBuf(&H7))
        End If
    End Sub
    ''' <summary>
    ''' Slot 8 is stored in UsrPgPrmIx9.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm9_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If AllEvntEnb = True Then
            My.Settings.UsrPgPrmIx9 = UsrPgPrmIxBuf(&H8)
            '*))) set shadow label index
            SetUsrPgSdwLblIx(&H8, UsrPgPrmIxBuf(&H8))
        End If
    End Sub
    ''' <summary>
    ''' Slot 9 is stored in UsrPgPrmIx10.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm10_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If AllEvntEnb = True Then
            My.Settings.UsrPgPrmIx10 = UsrPgPrmIxBuf(&H9)
            '*))) set shadow label index
            SetUsrPgSdwLblIx(&H9, UsrPgPrmIxBuf(&H9))
        End If
    End Sub
    ''' <summary>
    ''' Slot &amp;HA (10) is stored in UsrPgPrmIx11.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm11_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If AllEvntEnb = True Then
            My.Settings.UsrPgPrmIx11 = UsrPgPrmIxBuf(&HA)
            '*))) set shadow label index
            SetUsrPgSdwLblIx(&HA, UsrPgPrmIxBuf(&HA))
        End If
    End Sub
    ''' <summary>
    ''' The last of the twelve slots, &amp;HB (11), is stored in UsrPgPrmIx12.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm12_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If AllEvntEnb = True Then
            My.Settings.UsrPgPrmIx12 = UsrPgPrmIxBuf(&HB)
            '*))) set shadow label index
            SetUsrPgSdwLblIx(&HB, UsrPgPrmIxBuf(&HB))
        End If
    End Sub

#End Region

End Class
End Namespace
