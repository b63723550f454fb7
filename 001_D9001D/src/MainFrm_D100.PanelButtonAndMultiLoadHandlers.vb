' Handles the form's control events: connection-type pictures, the sender chart editor, the THD
' chart scale, linked numeric and slider pairs, the simulated front-panel buttons and the
' user-page parameter pickers. Most handlers do nothing while the form field AllEvntEnb is False,
' so controls set from code at that time are neither mirrored nor stored. Front-panel clicks
' instead depend on SimButEnb and pass a fixed code to PrepareSimButton. Their mouse-down and
' mouse-up handlers pick a pressed or released image from the LED states in DevLedSts. Settings
' chosen here are written to My.Settings as soon as they change.
Imports System.Math
Imports System.Array
Imports System.IO.Ports
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Management
Imports System.Security.Permissions
Imports Microsoft.Win32
Imports System.Threading.Timer
Imports System.Drawing.Drawing2D

Namespace D9001D
Partial Public Class MainFrm_D100
    Inherits System.Windows.Forms.Form

#Region " Control Events "

    ''' <summary>
    ''' Shows the mains wiring picture for the selected connection type, where combo index 0 to 7
    ''' maps to one resource image each; an index of -1 or above 7 leaves the current picture in
    ''' place.
    ''' </summary>
    Private Sub CmbBx_Cnfg_Mains_ConTyp_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbBx_Cnfg_Mains_ConTyp.SelectedIndexChanged
        Dim usWhich As Integer = 0
        If (AllEvntEnb = True) Then
            usWhich = CmbBx_Cnfg_Mains_ConTyp.SelectedIndex
            Select Case usWhich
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
        usWhich = Nothing
    End Sub

    ''' <summary>
    ''' Same mapping as the mains handler but for the generator picture; both combo lists must keep
    ''' the same item order for index n to show the same diagram.
    ''' </summary>
    Private Sub CmbBx_Cnfg_Gens_ConTyp_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbBx_Cnfg_Gens_ConTyp.SelectedIndexChanged
        Dim usWhich As Integer = 0
        If (AllEvntEnb = True) Then
            usWhich = CmbBx_Cnfg_Gens_ConTyp.SelectedIndex
            Select Case usWhich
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
        usWhich = Nothing
    End Sub

    ''' <summary>
    ''' Opens the shared sender chart dialog on page 0 and then reloads this sender's input-type
    ''' list. Both combo indices are read before the dialog opens because clearing Items afterwards
    ''' resets SelectedIndex to -1.
    ''' </summary>
    Private Sub Btn_Snd1_GrphEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_GrphEdit_Snd1.Click
        If AllEvntEnb = True Then

            Dim usWhich As Integer = 0
            Dim wbyInpTyp As Integer = 0
            Dim wbySndTyp As Integer = 0
            Dim wbySndTypGrp As Integer = 0
            Dim wbyCbmBxInp As Integer = 0

            wbyCbmBxInp = CmbBx_InpTyp_Snd1.SelectedIndex
            wbySndTyp = CmbBx_SndTyp_Snd1.SelectedIndex
            ' Turns the sender-type index into a list group: 0 reloads from SndPresTypeStrXML, 1
            ' from SndTempTypeStrXML and 2 from SndPercTypeStrXML; any other group leaves the
            ' cleared list empty.
            wbySndTypGrp = FindSelectAnalogInputType(wbySndTyp)
            ' SndPgIx is a form field shared by all three sender buttons and tells both the dialog
            ' and SetMaxValSndCntrl which sender page is active.
            SndPgIx = 0
            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable
            ' ShowDialog is modal and returns only after the dialog closes, so the list reload and
            ' the maximum-value update below see the result of the edit.
            objSenderChart_Glb.ShowDialog()
            CmbBx_InpTyp_Snd1.Items.Clear()
            If (wbySndTypGrp = 0) Then
                CmbBx_InpTyp_Snd1.Items.AddRange(SndPresTypeStrXML.ToArray)
                ' Restores the earlier selection, so the saved index must still be -1 or below the
                ' reloaded item count; a list of 4 items accepts 0 to 3.
                CmbBx_InpTyp_Snd1.SelectedIndex = wbyCbmBxInp
            ElseIf (wbySndTypGrp = 1) Then
                CmbBx_InpTyp_Snd1.Items.AddRange(SndTempTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd1.SelectedIndex = wbyCbmBxInp
            ElseIf (wbySndTypGrp = 2) Then
                CmbBx_InpTyp_Snd1.Items.AddRange(SndPercTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd1.SelectedIndex = wbyCbmBxInp
            End If
            ' Runs after the dialog so the sender controls' limits follow the table as edited for
            ' this page.
            SetMaxValSndCntrl(SndPgIx)
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the first sender button but for sender page 1 and the second sender's combo
    ''' boxes.
    ''' </summary>
    Private Sub Btn_Snd2_GrphEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_GrphEdit_Snd2.Click
        If AllEvntEnb = True Then

            Dim usWhich As Integer = 0
            Dim wbyInpTyp As Integer = 0
            Dim wbySndTyp As Integer = 0
            Dim wbySndTypGrp As Integer = 0
            Dim wbyCbmBxInp As Integer = 0

            wbyCbmBxInp = CmbBx_InpTyp_Snd2.SelectedIndex
            wbySndTyp = CmbBx_SndTyp_Snd2.SelectedIndex
            wbySndTypGrp = FindSelectAnalogInputType(wbySndTyp)
            ' Page index 1 selects the second sender's page in the shared dialog and in
            ' SetMaxValSndCntrl.
            SndPgIx = 1
            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable
            objSenderChart_Glb.ShowDialog()
            CmbBx_InpTyp_Snd2.Items.Clear()
            If (wbySndTypGrp = 0) Then
                CmbBx_InpTyp_Snd2.Items.AddRange(SndPresTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd2.SelectedIndex = wbyCbmBxInp
            ElseIf (wbySndTypGrp = 1) Then
                CmbBx_InpTyp_Snd2.Items.AddRange(SndTempTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd2.SelectedIndex = wbyCbmBxInp
            ElseIf (wbySndTypGrp = 2) Then
                CmbBx_InpTyp_Snd2.Items.AddRange(SndPercTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd2.SelectedIndex = wbyCbmBxInp
            End If
            SetMaxValSndCntrl(SndPgIx)
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the first sender button but for sender page 2 and the third sender's combo
    ''' boxes.
    ''' </summary>
    Private Sub Btn_Snd3_GrphEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_GrphEdit_Snd3.Click
        If AllEvntEnb = True Then

            Dim usWhich As Integer = 0
            Dim wbyInpTyp As Integer = 0
            Dim wbySndTyp As Integer = 0
            Dim wbySndTypGrp As Integer = 0
            Dim wbyCbmBxInp As Integer = 0

            wbyCbmBxInp = CmbBx_InpTyp_Snd3.SelectedIndex
            wbySndTyp = CmbBx_SndTyp_Snd3.SelectedIndex
            wbySndTypGrp = FindSelectAnalogInputType(wbySndTyp)
            ' Page index 2 selects the third sender's page in the shared dialog and in
            ' SetMaxValSndCntrl.
            SndPgIx = 2
            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable
            objSenderChart_Glb.ShowDialog()
            CmbBx_InpTyp_Snd3.Items.Clear()
            If (wbySndTypGrp = 0) Then
                CmbBx_InpTyp_Snd3.Items.AddRange(SndPresTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd3.SelectedIndex = wbyCbmBxInp
            ElseIf (wbySndTypGrp = 1) Then
                CmbBx_InpTyp_Snd3.Items.AddRange(SndTempTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd3.SelectedIndex = wbyCbmBxInp
            ElseIf (wbySndTypGrp = 2) Then
                CmbBx_InpTyp_Snd3.Items.AddRange(SndPercTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd3.SelectedIndex = wbyCbmBxInp
            End If
            SetMaxValSndCntrl(SndPgIx)
        End If
    End Sub

    ''' <summary>
    ''' Raises the THD chart scale index in steps of 10 and stores it in My.Settings. The guard
    ''' allows a step only from 90 or below, so starting from a multiple of 10 the index stops at
    ''' 100 (90 becomes 100, and at 100 nothing happens).
    ''' </summary>
    Private Sub Btn_THD_Graph_Scl_Up_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_THD_Graph_Scl_Up.Click
        If AllEvntEnb = True Then
            If (THDChrtSclIx <= 90) Then
                THDChrtSclIx = THDChrtSclIx + 10
                SetScale_THD_Graph(THDChrtSclIx)
                My.Settings.THDSclIx_UsrSet = THDChrtSclIx
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lowers the THD chart scale index in steps of 10 and stores it. The guard allows a step only
    ''' from 20 or above, so from a multiple of 10 it stops at 10 (20 becomes 10, and at 10 nothing
    ''' happens).
    ''' </summary>
    Private Sub Btn_THD_Graph_Scl_Dwn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_THD_Graph_Scl_Dwn.Click
        If AllEvntEnb = True Then
            If (THDChrtSclIx >= 20) Then
                THDChrtSclIx = THDChrtSclIx - 10
                SetScale_THD_Graph(THDChrtSclIx)
                My.Settings.THDSclIx_UsrSet = THDChrtSclIx
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the numeric box into its slider. The Decimal is narrowed to the slider's Integer, and
    ''' a value outside the slider's Minimum to Maximum range throws.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdAd1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_MultiLoadSubstract.ValueChanged
        If (AllEvntEnb = True) Then
            ' Setting a slider's Value from code does not raise Scroll, so the two paired handlers
            ' cannot call each other in a loop.
            trcBrCntrl_MultiLoadSubstraction.Value = NumUpDwn_MultiLoadSubstract.Value
        End If
    End Sub

    ''' <summary>
    ''' Scroll fires only when the user moves the slider. Assigning the numeric box raises its
    ''' ValueChanged, which writes the same value back to the slider and changes nothing.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnLdAd1_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trcBrCntrl_MultiLoadSubstraction.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_MultiLoadSubstract.Value = trcBrCntrl_MultiLoadSubstraction.Value
        End If
    End Sub

    ''' <summary>
    ''' Copies the numeric box into the slider. The reverse direction, below, is not gated by
    ''' AllEvntEnb.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_PriorToTransfer_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_PriorToTransfer_Tmr.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_PriorToTransfer_Tmr.Value = NumUpDwn_Cnfg_PriorToTransfer_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Listens to ValueChanged rather than Scroll and ignores AllEvntEnb, so even a slider value
    ''' set from code is copied to the numeric box. The echo back to the slider stops because a
    ''' control raises ValueChanged only when its value actually changes.
    ''' </summary>
    Private Sub TrckBr_Cnfg_PriorToTransfer_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_PriorToTransfer_Tmr.ValueChanged
        NumUpDwn_Cnfg_PriorToTransfer_Tmr.Value = TrckBr_Cnfg_PriorToTransfer_Tmr.Value
    End Sub

    ''' <summary>
    ''' Keeps NumUpDwn_MultiLoadAdd and its slider equal, in the same way as the other plain
    ''' one-to-one pairs.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdSb1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_MultiLoadAdd.ValueChanged
        If (AllEvntEnb = True) Then
            trcBrCntrl_MultiLoadAdd.Value = NumUpDwn_MultiLoadAdd.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnLdSb1_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trcBrCntrl_MultiLoadAdd.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_MultiLoadAdd.Value = trcBrCntrl_MultiLoadAdd.Value
        End If
    End Sub

    ''' <summary>
    ''' Keeps the multi-load subtraction start box and its slider equal.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdSb4_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_MultiLoadSubstractionStart.ValueChanged
        If (AllEvntEnb = True) Then
            trcBrCntrl_MultiLoadSubstractionStart.Value = NumUpDwn_MultiLoadSubstractionStart.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnLdSb4_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trcBrCntrl_MultiLoadSubstractionStart.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_MultiLoadSubstractionStart.Value = trcBrCntrl_MultiLoadSubstractionStart.Value
        End If
    End Sub

    ''' <summary>
    ''' Keeps the multi-load subtraction wait box and its slider equal.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdAd5_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_MultiLoadSubstractionWait.ValueChanged
        If (AllEvntEnb = True) Then
            trcBrCntrl_MultiLoadSubstractionWait.Value = NumUpDwn_MultiLoadSubstractionWait.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnLdAd5_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trcBrCntrl_MultiLoadSubstractionWait.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_MultiLoadSubstractionWait.Value = trcBrCntrl_MultiLoadSubstractionWait.Value
        End If
    End Sub

    ''' <summary>
    ''' Keeps the multi-load add start box and its slider equal.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdSb5_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_MultiLoadAddStart.ValueChanged
        If (AllEvntEnb = True) Then
            trcBrCntrl_MultiLoadAddStart.Value = NumUpDwn_MultiLoadAddStart.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnLdSb5_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trcBrCntrl_MultiLoadAddStart.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_MultiLoadAddStart.Value = trcBrCntrl_MultiLoadAddStart.Value
        End If
    End Sub

    ''' <summary>
    ''' Keeps the multi-load add wait box and its slider equal.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnMulLdDly_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_MultiLoadAddWait.ValueChanged
        If (AllEvntEnb = True) Then
            trcBrCntrl_MultiLoadAddWait.Value = NumUpDwn_MultiLoadAddWait.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnMulLdDly_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trcBrCntrl_MultiLoadAddWait.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_MultiLoadAddWait.Value = trcBrCntrl_MultiLoadAddWait.Value
        End If
    End Sub

    ''' <summary>
    ''' The slider works in tenths of the numeric value, because a TrackBar holds only integers; for
    ''' example 13.5 in the box becomes 135 on the slider.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Eng_BatChrgVlt_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_BatChrgVlt.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_Eng_BatChrgVlt.Value = NumUpDwn_Cnfg_Eng_BatChrgVlt.Value * 10
        End If
    End Sub

    ''' <summary>
    ''' Divides by the Decimal literal 10D so the result is an exact Decimal; slider position 135
    ''' gives 13.5 in the box.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Eng_BatChrgVlt_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_BatChrgVlt.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_Eng_BatChrgVlt.Value = TrckBr_Cnfg_Eng_BatChrgVlt.Value / 10D
        End If
    End Sub

    ''' <summary>
    ''' When focus leaves the box, its value is passed to ClmpValue with 0.5 and 1 and the result is
    ''' written back. If the value changes, ValueChanged then moves the slider.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Eng_BatChrgTmr_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_BatChrgTmr.Leave
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_Eng_BatChrgTmr.Value = ClmpValue(NumUpDwn_Cnfg_Eng_BatChrgTmr.Value, 0.5D, 1)
        End If
    End Sub

    ''' <summary>
    ''' The slider works in half units, so box value 2.5 gives slider 5. A value such as 2.3 gives
    ''' 4.6, which is rounded to 5 when narrowed to Integer.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Eng_BatChrgTmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_BatChrgTmr.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_Eng_BatChrgTmr.Value = NumUpDwn_Cnfg_Eng_BatChrgTmr.Value * 2
        End If
    End Sub

    ''' <summary>
    ''' Divides by 2D to turn slider steps back into half units; slider 5 gives 2.5, so the box can
    ''' only be set to multiples of 0.5 from the slider.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Eng_BatChrgTmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_BatChrgTmr.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_Eng_BatChrgTmr.Value = TrckBr_Cnfg_Eng_BatChrgTmr.Value / 2D
        End If
    End Sub

    ''' <summary>
    ''' One-to-one pair with no scaling; the slider range has to cover the numeric box's range or
    ''' the assignment throws.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FillOutTmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FillOutTmr.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_FillOutTmr.Value = NumUpDwn_Cnfg_FillOutTmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_FillOutTmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FillOutTmr.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_FillOutTmr.Value = TrckBr_Cnfg_FillOutTmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Front-panel Down button: a click sends code 1024 to PrepareSimButton, but only while
    ''' SimButEnb is True. The mouse handlers change only the picture.
    ''' </summary>
    Private Sub Btn_Pnl_Down_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Down.Click
        If SimButEnb = True Then
            PrepareSimButton(1024)
        End If
    End Sub

    ''' <summary>
    ''' Shows the pressed image at index 1. Any exception from the image array is caught and
    ''' ignored, so the button keeps its old picture.
    ''' </summary>
    Private Sub Btn_Pnl_Down_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Down.MouseDown
        Try
            Btn_Pnl_Down.BackgroundImage = DownBtnImg(1)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Restores the released image at index 0 when the mouse button is let go.
    ''' </summary>
    Private Sub Btn_Pnl_Down_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Down.MouseUp
        Try
            Btn_Pnl_Down.BackgroundImage = DownBtnImg(0)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it runs only if it is attached with AddHandler; its code is 256.
    ''' </summary>
    Private Sub Btn_Pnl_Left_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If SimButEnb = True Then
            PrepareSimButton(256)
        End If
    End Sub

    ''' <summary>
    ''' Also has no Handles clause; its code is 128.
    ''' </summary>
    Private Sub Btn_Pnl_Right_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If SimButEnb = True Then
            PrepareSimButton(128)
        End If
    End Sub

    ''' <summary>
    ''' Front-panel Up button: sends code 512 when simulated buttons are enabled.
    ''' </summary>
    Private Sub Btn_Pnl_Up_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Up.Click
        If SimButEnb = True Then
            PrepareSimButton(512)
        End If
    End Sub

    ''' <summary>
    ''' Pressed and released images use indices 1 and 0, the same as the Down button.
    ''' </summary>
    Private Sub Btn_Pnl_Up_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Up.MouseDown
        Try
            Btn_Pnl_Up.BackgroundImage = UpBtnImg(1)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Btn_Pnl_Up_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Up.MouseUp
        Try
            Btn_Pnl_Up.BackgroundImage = UpBtnImg(0)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Sends code 64. The codes in this file are single powers of two except the Run button's 18,
    ''' so they are distinct values for PrepareSimButton.
    ''' </summary>
    Private Sub Btn_Pnl_MC_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Pnl_MC.Click
        If SimButEnb = True Then
            PrepareSimButton(64)
        End If
    End Sub

    ''' <summary>
    ''' Picks the pressed image from two LED states read at press time. A nonzero DevLedSts(14) wins
    ''' and gives image 5; otherwise DevLedSts(12) gives 1 when zero and 3 when set.
    ''' </summary>
    Private Sub Btn_Pnl_MC_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_MC.MouseDown
        Dim wbyMCCLedSts As Integer = 0
        Dim wbyMCOLedSts As Integer = 0
        Try
            wbyMCCLedSts = DevLedSts(12)
            wbyMCOLedSts = DevLedSts(14)
            If (wbyMCOLedSts <> 0) Then
                Btn_Pnl_MC.BackgroundImage = MCBBtnImg(5)
            Else
                If (wbyMCCLedSts = 0) Then
                    Btn_Pnl_MC.BackgroundImage = MCBBtnImg(1)
                Else
                    Btn_Pnl_MC.BackgroundImage = MCBBtnImg(3)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the mouse-down choice with the released images: 4 when DevLedSts(14) is set,
    ''' otherwise 0 or 2 from DevLedSts(12). Each pressed image is therefore the released index plus
    ''' one.
    ''' </summary>
    Private Sub Btn_Pnl_MC_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_MC.MouseUp
        Dim wbyMCCLedSts As Integer = 0
        Dim wbyMCOLedSts As Integer = 0
        Try
            wbyMCCLedSts = DevLedSts(12)
            wbyMCOLedSts = DevLedSts(14)
            If (wbyMCOLedSts <> 0) Then
                Btn_Pnl_MC.BackgroundImage = MCBBtnImg(4)
            Else
                If (wbyMCCLedSts = 0) Then
                    Btn_Pnl_MC.BackgroundImage = MCBBtnImg(0)
                Else
                    Btn_Pnl_MC.BackgroundImage = MCBBtnImg(2)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Sends code 32 when simulated buttons are enabled.
    ''' </summary>
    Private Sub Btn_Pnl_GC_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Pnl_GC.Click
        If SimButEnb = True Then
            PrepareSimButton(32)
        End If
    End Sub

    ''' <summary>
    ''' Uses DevLedSts(7): LED off gives pressed image 1, LED on gives pressed image 3.
    ''' </summary>
    Private Sub Btn_Pnl_GC_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_GC.MouseDown
        Try
            Dim wbyMCBLedSts As Integer = 0
            wbyMCBLedSts = DevLedSts(7)
            If (wbyMCBLedSts = 0) Then
                Btn_Pnl_GC.BackgroundImage = GCBBtnImg(1)
            Else
                Btn_Pnl_GC.BackgroundImage = GCBBtnImg(3)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Released images for the same LED states are 0 and 2; the picture follows the LED state at
    ''' release, which may differ from the state at press.
    ''' </summary>
    Private Sub Btn_Pnl_GC_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_GC.MouseUp
        Try
            Dim wbyMCBLedSts As Integer = 0
            wbyMCBLedSts = DevLedSts(7)
            If (wbyMCBLedSts = 0) Then
                Btn_Pnl_GC.BackgroundImage = GCBBtnImg(0)
            Else
                Btn_Pnl_GC.BackgroundImage = GCBBtnImg(2)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Sends code 8 when simulated buttons are enabled.
    ''' </summary>
    Private Sub Btn_Pnl_Test_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Test.Click
        If SimButEnb = True Then
            PrepareSimButton(8)
        End If
    End Sub

    ''' <summary>
    ''' Uses DevLedSts(8): LED off gives pressed image 1, LED on gives pressed image 3.
    ''' </summary>
    Private Sub Btn_Pnl_Test_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Test.MouseDown
        Try
            Dim wbyDevLedSts As Integer = 0
            wbyDevLedSts = DevLedSts(8)
            If (wbyDevLedSts = 0) Then
                Btn_Pnl_Test.BackgroundImage = TestBtnImg(1)
            Else
                Btn_Pnl_Test.BackgroundImage = TestBtnImg(3)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Released image 0 when DevLedSts(8) is zero, otherwise 2.
    ''' </summary>
    Private Sub Btn_Pnl_Test_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Test.MouseUp
        Try
            Dim wbyDevLedSts As Integer = 0

            wbyDevLedSts = DevLedSts(8)

            If (wbyDevLedSts = 0) Then
                Btn_Pnl_Test.BackgroundImage = TestBtnImg(0)
            Else
                Btn_Pnl_Test.BackgroundImage = TestBtnImg(2)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Sends code 4 when simulated buttons are enabled.
    ''' </summary>
    Private Sub Btn_Pnl_Auto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Auto.Click
        If SimButEnb = True Then
            PrepareSimButton(4)
        End If
    End Sub

    ''' <summary>
    ''' Uses DevLedSts(10): LED off gives pressed image 1, LED on gives pressed image 3.
    ''' </summary>
    Private Sub Btn_Pnl_Auto_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Auto.MouseDown
        Try
            Dim wbyDevLedSts As Integer = 0
            wbyDevLedSts = DevLedSts(10)
            If (wbyDevLedSts = 0) Then
                Btn_Pnl_Auto.BackgroundImage = AutoBtnImg(1)
            Else
                Btn_Pnl_Auto.BackgroundImage = AutoBtnImg(3)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Released image 0 when DevLedSts(10) is zero, otherwise 2.
    ''' </summary>
    Private Sub Btn_Pnl_Auto_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Auto.MouseUp
        Try
            Dim wbyDevLedSts As Integer = 0
            wbyDevLedSts = DevLedSts(10)
            If (wbyDevLedSts = 0) Then
                Btn_Pnl_Auto.BackgroundImage = AutoBtnImg(0)
            Else
                Btn_Pnl_Auto.BackgroundImage = AutoBtnImg(2)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Sends code 1 when simulated buttons are enabled.
    ''' </summary>
    Private Sub Btn_Pnl_Stop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Stop.Click
        If SimButEnb = True Then
            PrepareSimButton(1)
        End If
    End Sub

    ''' <summary>
    ''' Uses DevLedSts(11): LED off gives pressed image 1, LED on gives pressed image 3.
    ''' </summary>
    Private Sub Btn_Pnl_Stop_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Stop.MouseDown
        Try
            Dim wbyDevLedSts As Integer = 0
            wbyDevLedSts = DevLedSts(11)
            If (wbyDevLedSts = 0) Then
                Btn_Pnl_Stop.BackgroundImage = StopBtnImg(1)
            Else
                Btn_Pnl_Stop.BackgroundImage = StopBtnImg(3)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Released image 0 when DevLedSts(11) is zero, otherwise 2.
    ''' </summary>
    Private Sub Btn_Pnl_Stop_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Stop.MouseUp
        Try
            Dim wbyDevLedSts As Integer = 0
            wbyDevLedSts = DevLedSts(11)
            If (wbyDevLedSts = 0) Then
                Btn_Pnl_Stop.BackgroundImage = StopBtnImg(0)
            Else
                Btn_Pnl_Stop.BackgroundImage = StopBtnImg(2)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Sends code 18, the only code in this file that is not a single power of two.
    ''' </summary>
    Private Sub Btn_Pnl_Run_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Run.Click
        If SimButEnb = True Then
            PrepareSimButton(18)
        End If
    End Sub

    ''' <summary>
    ''' Uses DevLedSts(9): LED off gives pressed image 1, LED on gives pressed image 3.
    ''' </summary>
    Private Sub Btn_Pnl_Run_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Run.MouseDown
        Try
            Dim wbyDevLedSts As Integer = 0
            wbyDevLedSts = DevLedSts(9)
            If (wbyDevLedSts = 0) Then
                Btn_Pnl_Run.BackgroundImage = RunBtnImg(1)
            Else
                Btn_Pnl_Run.BackgroundImage = RunBtnImg(3)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Released image 0 when DevLedSts(9) is zero, otherwise 2.
    ''' </summary>
    Private Sub Btn_Pnl_Run_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Run.MouseUp
        Try
            Dim wbyDevLedSts As Integer = 0
            wbyDevLedSts = DevLedSts(9)
            If (wbyDevLedSts = 0) Then
                Btn_Pnl_Run.BackgroundImage = RunBtnImg(0)
            Else
                Btn_Pnl_Run.BackgroundImage = RunBtnImg(2)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' User-page slot 0 takes the first picker's index. It is kept in UsrPgPrmIxBuf, saved to
    ''' My.Settings, then passed to SetUsrPgSdwLblIx, so the buffer must be set before that call. An
    ''' emptied picker stores -1.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm1.SelectedIndexChanged
        If (AllEvntEnb = True) Then

            UsrPgPrmIxBuf(0) = CmbBx_Scd_UsrPg_Prm1.SelectedIndex
            My.Settings.UsrPgPrmIx1 = UsrPgPrmIxBuf(0)
            SetUsrPgSdwLblIx(0, UsrPgPrmIxBuf(0))
        End If
    End Sub

    ''' <summary>
    ''' Same steps for slot 1 and setting UsrPgPrmIx2.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm2.SelectedIndexChanged
        If (AllEvntEnb = True) Then

            UsrPgPrmIxBuf(1) = CmbBx_Scd_UsrPg_Prm2.SelectedIndex
            My.Settings.UsrPgPrmIx2 = UsrPgPrmIxBuf(1)
            SetUsrPgSdwLblIx(1, UsrPgPrmIxBuf(1))
        End If
    End Sub

    ''' <summary>
    ''' Same steps for slot 2 and setting UsrPgPrmIx3.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm3_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm3.SelectedIndexChanged
        If (AllEvntEnb = True) Then

            UsrPgPrmIxBuf(2) = CmbBx_Scd_UsrPg_Prm3.SelectedIndex
            My.Settings.UsrPgPrmIx3 = UsrPgPrmIxBuf(2)
            SetUsrPgSdwLblIx(2, UsrPgPrmIxBuf(2))
        End If
    End Sub

    ''' <summary>
    ''' Same steps for slot 3 and setting UsrPgPrmIx4.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm4_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm4.SelectedIndexChanged
        If (AllEvntEnb = True) Then

            UsrPgPrmIxBuf(3) = CmbBx_Scd_UsrPg_Prm4.SelectedIndex
            My.Settings.UsrPgPrmIx4 = UsrPgPrmIxBuf(3)
            SetUsrPgSdwLblIx(3, UsrPgPrmIxBuf(3))
        End If
    End Sub

    ''' <summary>
    ''' Same steps for slot 4 and setting UsrPgPrmIx5.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm5_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm5.SelectedIndexChanged
        If (AllEvntEnb = True) Then

            UsrPgPrmIxBuf(4) = CmbBx_Scd_UsrPg_Prm5.SelectedIndex
            My.Settings.UsrPgPrmIx5 = UsrPgPrmIxBuf(4)
            SetUsrPgSdwLblIx(4, UsrPgPrmIxBuf(4))
        End If
    End Sub

    ''' <summary>
    ''' Same steps for slot 5 and setting UsrPgPrmIx6. Picker n always writes slot n minus 1, so
    ''' UsrPgPrmIxBuf needs at least six entries.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm6_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm6.SelectedIndexChanged
        If (AllEvntEnb = True) Then

            UsrPgPrmIxBuf(5) = CmbBx_Scd_UsrPg_Prm6.SelectedIndex
            My.Settings.UsrPgPrmIx6 = UsrPgPrmIxBuf(5)
            SetUsrPgSdwLblIx(5, UsrPgPrmIxBuf(5))
        End If
    End Sub

#End Region

End Class
End Namespace
