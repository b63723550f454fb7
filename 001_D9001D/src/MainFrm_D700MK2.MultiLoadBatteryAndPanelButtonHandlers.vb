' Event handlers behind the main form's configuration page, simulated front panel and user page.
' The Sender 8 edit button opens the shared sender-chart dialog on page 7 and then rebuilds that
' sender's input-type list. The THD chart scale buttons step a shared scale index and save it to
' settings. Paired numeric up-down and track-bar controls copy values to each other, sometimes
' scaled by 10 or 2 so that a whole-number track bar can show tenths or halves. Panel buttons pass
' a code to PrepareSimButton when SimButEnb is set, and swap their background image on press and
' release based on DevLedSts entries. Most handlers do nothing unless the shared AllEvntEnb flag
' is True.
Imports D9001D.GlobalVar
Imports D9001D.MBVariable
Imports D9001D.MBConst
Imports D9001D.ME_Resource
Imports My
Imports My.Resources
Imports System
Imports System.Management
Imports System.IO.File
Imports System.ComponentModel.ByteConverter
Imports System.Runtime.InteropServices.Marshal
Imports System.Buffer
Imports System.Windows
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing.Drawing2D
Imports System.Array
Imports System.Xml.XPath
Imports DK_MultiControls
Imports System.Math
Imports DT_Logo.PrintImage
Imports System.Drawing.Imaging
Imports System.Drawing.Printing

Namespace D9001D
Partial Public Class MainFrm_D700MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the sender-chart dialog for sender 8 and then refreshes that sender's input-type combo
    ''' box, keeping the user's previous selection.
    ''' </summary>
    Private Sub Btn_Snd8_GrphEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_GrphEdit_Snd8.Click
        Dim sndGrfCmbCnix As Integer
        Dim snd8InputTypeComboIx As Integer
        Dim smpVlTypComboIx As Integer

        ' AllEvntEnb is the shared gate that stops these handlers from running while other code is
        ' filling controls.
        If (AllEvntEnb = True) Then
            ' Both combo indices are captured before the modal dialog opens, because the list is
            ' cleared and refilled afterwards and would lose its selection.
            snd8InputTypeComboIx = CmbBx_InpTyp_Snd8.SelectedIndex
            sndGrfCmbCnix = CmbBx_SndTyp_Snd8.SelectedIndex
            ' FindSelectAnalogInputType turns the sender-type index into the list family chosen
            ' below: 0, 1 or 2. Any other result leaves the input-type list empty.
            smpVlTypComboIx = FindSelectAnalogInputType(sndGrfCmbCnix)
            ' Page index 7 is the eighth sender when counting from zero. The same value is handed
            ' to the dialog and to SetMaxValSndCntrl, so both act on the same sender.
            SndPgIx = 7
            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            ' The dialog receives SndTable before ShowDialog, which blocks until the user closes
            ' it.
            objSenderChart_Glb.getSetSenderTable = SndTable
            objSenderChart_Glb.ShowDialog()

            'that is to change the senser type on the combo box as the user defined
            CmbBx_InpTyp_Snd8.Items.Clear()
            ' The saved index is put back after the refill. If the new list is shorter than the
            ' old one, setting SelectedIndex throws an ArgumentOutOfRangeException. An index of -1
            ' clears the selection.
            If smpVlTypComboIx = 0 Then
                CmbBx_InpTyp_Snd8.Items.AddRange(SndPresTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd8.SelectedIndex = snd8InputTypeComboIx
            ElseIf smpVlTypComboIx = 1 Then
                CmbBx_InpTyp_Snd8.Items.AddRange(SndTempTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd8.SelectedIndex = snd8InputTypeComboIx
            ElseIf smpVlTypComboIx = 2 Then
                CmbBx_InpTyp_Snd8.Items.AddRange(SndPercTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd8.SelectedIndex = snd8InputTypeComboIx
            End If

            ' Runs only after the dialog has closed and the list is rebuilt, so the maximum-value
            ' limits follow whatever the dialog changed.
            SetMaxValSndCntrl(SndPgIx)
        End If
    End Sub

    ''' <summary>
    ''' Increases the THD chart scale index in steps of 10 and stores the new index in the user
    ''' settings.
    ''' </summary>
    Private Sub Btn_THD_Graph_Scl_Up_Click(sender As Object, e As EventArgs) Handles Btn_THD_Graph_Scl_Up.Click
        If (AllEvntEnb = True) Then
            ' Adding is allowed only from 90 or below, so starting from a multiple of 10 the index
            ' stops at 100. For example, 90 becomes 100, and a second press at 100 does nothing.
            If (THDChrtSclIx <= 90) Then
                THDChrtSclIx = THDChrtSclIx + 10
                SetScale_THD_Graph(THDChrtSclIx)
                ' The value is written to My.Settings only after SetScale_THD_Graph has applied
                ' it, so the stored value matches the chart.
                My.Settings.THDSclIx_UsrSet = THDChrtSclIx
            Else
                'nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Decreases the THD chart scale index in steps of 10, mirroring the up button.
    ''' </summary>
    Private Sub Btn_THD_Graph_Scl_Dwn_Click(sender As Object, e As EventArgs) Handles Btn_THD_Graph_Scl_Dwn.Click
        If (AllEvntEnb = True) Then
            ' Subtracting is allowed only from 20 or above, so the index stops at 10. For example,
            ' 20 becomes 10, and a press at 10 leaves it unchanged.
            If (THDChrtSclIx >= 20) Then
                THDChrtSclIx = THDChrtSclIx - 10
                SetScale_THD_Graph(THDChrtSclIx)
                My.Settings.THDSclIx_UsrSet = THDChrtSclIx
            Else
                'nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the numeric value to its track bar. Setting TrackBar.Value in code raises
    ''' ValueChanged but not Scroll, so the Scroll handler below does not echo the value back.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdAd1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_MultiLoadSubstract.ValueChanged
        If (AllEvntEnb = True) Then
            ' The Decimal is converted to the Integer track-bar value, so any fraction is rounded.
            ' Both controls need the same range, or the assignment throws an
            ' ArgumentOutOfRangeException.
            trcBrCntrl_MultiLoadSubstraction.Value = NumUpDwn_MultiLoadSubstract.Value
        End If
    End Sub

    ''' <summary>
    ''' Scroll fires only when the user drags the bar. Writing back to the up-down raises its
    ''' ValueChanged, which sets the bar to the value it already holds.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnLdAd1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBrCntrl_MultiLoadSubstraction.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_MultiLoadSubstract.Value = trcBrCntrl_MultiLoadSubstraction.Value
        End If
    End Sub

    ''' <summary>
    ''' Keeps this pair in step from the up-down side, in the same way as the pairs above.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_PriorToTransfer_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_PriorToTransfer_Tmr.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_PriorToTransfer_Tmr.Value = NumUpDwn_Cnfg_PriorToTransfer_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' This pair listens to the track bar's ValueChanged rather than Scroll, and it is not gated by
    ''' AllEvntEnb, so code that sets the bar also updates the up-down. The two handlers stop
    ''' calling each other because neither control raises ValueChanged when the value does not
    ''' change.
    ''' </summary>
    Private Sub TrckBr_Cnfg_PriorToTransfer_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_PriorToTransfer_Tmr.ValueChanged
        NumUpDwn_Cnfg_PriorToTransfer_Tmr.Value = TrckBr_Cnfg_PriorToTransfer_Tmr.Value
    End Sub

    ''' <summary>
    ''' Same one-to-one synchronisation for the value that trcBrCntrl_MultiLoadAdd tracks.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdSb1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_MultiLoadAdd.ValueChanged
        If (AllEvntEnb = True) Then
            trcBrCntrl_MultiLoadAdd.Value = NumUpDwn_MultiLoadAdd.Value
        End If
    End Sub

    ''' <summary>
    ''' User drags on the add track bar update the up-down. The up-down's own handler then sets the
    ''' bar to the same value.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnLdSb1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBrCntrl_MultiLoadAdd.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_MultiLoadAdd.Value = trcBrCntrl_MultiLoadAdd.Value
        End If
    End Sub

    ''' <summary>
    ''' One-to-one pair for the subtraction start value. The control ranges must match, or the
    ''' assignment throws an exception.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdSb4_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_MultiLoadSubstractionStart.ValueChanged
        If (AllEvntEnb = True) Then
            trcBrCntrl_MultiLoadSubstractionStart.Value = NumUpDwn_MultiLoadSubstractionStart.Value
        End If
    End Sub

    ''' <summary>
    ''' Reverse direction of the subtraction start pair, triggered only by the user scrolling.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnLdSb4_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBrCntrl_MultiLoadSubstractionStart.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_MultiLoadSubstractionStart.Value = trcBrCntrl_MultiLoadSubstractionStart.Value
        End If
    End Sub

    ''' <summary>
    ''' One-to-one pair for the subtraction wait value.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdAd5_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_MultiLoadSubstractionWait.ValueChanged
        If (AllEvntEnb = True) Then
            trcBrCntrl_MultiLoadSubstractionWait.Value = NumUpDwn_MultiLoadSubstractionWait.Value
        End If
    End Sub

    ''' <summary>
    ''' Reverse direction of the subtraction wait pair.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnLdAd5_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBrCntrl_MultiLoadSubstractionWait.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_MultiLoadSubstractionWait.Value = trcBrCntrl_MultiLoadSubstractionWait.Value
        End If
    End Sub

    ''' <summary>
    ''' One-to-one pair for the add start value.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdSb5_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_MultiLoadAddStart.ValueChanged
        If (AllEvntEnb = True) Then
            trcBrCntrl_MultiLoadAddStart.Value = NumUpDwn_MultiLoadAddStart.Value
        End If
    End Sub

    ''' <summary>
    ''' Reverse direction of the add start pair.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnLdSb5_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBrCntrl_MultiLoadAddStart.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_MultiLoadAddStart.Value = trcBrCntrl_MultiLoadAddStart.Value
        End If
    End Sub

    ''' <summary>
    ''' One-to-one pair for the add wait value.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnMulLdDly_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_MultiLoadAddWait.ValueChanged
        If (AllEvntEnb = True) Then
            trcBrCntrl_MultiLoadAddWait.Value = NumUpDwn_MultiLoadAddWait.Value
        End If
    End Sub

    ''' <summary>
    ''' Reverse direction of the add wait pair.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnMulLdDly_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBrCntrl_MultiLoadAddWait.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_MultiLoadAddWait.Value = trcBrCntrl_MultiLoadAddWait.Value
        End If
    End Sub

    ''' <summary>
    ''' One-to-one pair for the data log period.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_DtLogPeriod_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_DtLogPeriod.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_DtLogPeriod.Value = NumUpDwn_Cnfg_DtLogPeriod.Value
        End If
    End Sub

    ''' <summary>
    ''' Reverse direction of the data log period pair.
    ''' </summary>
    Private Sub TrckBr_Cnfg_DtLogPeriod_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_DtLogPeriod.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_DtLogPeriod.Value = TrckBr_Cnfg_DtLogPeriod.Value
        End If
    End Sub

    ''' <summary>
    ''' The track bar holds ten times the up-down value so that a step of one on the bar equals 0.1.
    ''' For example, 11.5 becomes 115.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_ShtDwnLVLim_BatII_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If (AllEvntEnb = True) Then
            ' The product is rounded when it becomes the Integer track-bar value, so digits after
            ' the first decimal place are lost.
            TrckBr_Cnfg_ShtDwnLVLim_BatII.Value = NumUpDwn_Cnfg_ShtDwnLVLim_BatII.Value * 10
        End If
    End Sub

    ''' <summary>
    ''' CDec makes the division decimal, so a bar value of 115 gives exactly 11.5 rather than a
    ''' binary double.
    ''' </summary>
    Private Sub TrckBr_Cnfg_ShtDwnLVLim_BatII_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_ShtDwnLVLim_BatII.Value = CDec(TrckBr_Cnfg_ShtDwnLVLim_BatII.Value) / 10
        End If
    End Sub

    ''' <summary>
    ''' Same tenths scaling for the warning low limit: an up-down value of 10.8 puts the bar at 108.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_WrnLVLim_BatII_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_WrnLVLim_BatII.Value = NumUpDwn_Cnfg_WrnLVLim_BatII.Value * 10
        End If
    End Sub

    ''' <summary>
    ''' A bar value of 108 becomes 10.8 on the up-down.
    ''' </summary>
    Private Sub TrckBr_Cnfg_WrnLVLim_BatII_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_WrnLVLim_BatII.Value = CDec(TrckBr_Cnfg_WrnLVLim_BatII.Value) / 10
        End If
    End Sub

    ''' <summary>
    ''' Tenths scaling for the warning high limit. The bar's range must be ten times the up-down's
    ''' range.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_WrnHVLim_BatII_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_WrnHVLim_BatII.Value = NumUpDwn_Cnfg_WrnHVLim_BatII.Value * 10
        End If
    End Sub

    ''' <summary>
    ''' Reverse of the warning high pair: the bar value is divided by 10.
    ''' </summary>
    Private Sub TrckBr_Cnfg_WrnHVLim_BatII_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_WrnHVLim_BatII.Value = CDec(TrckBr_Cnfg_WrnHVLim_BatII.Value) / 10
        End If
    End Sub

    ''' <summary>
    ''' Tenths scaling for the shutdown high limit.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_ShtDwnHVLim_BatII_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_ShtDwnHVLim_BatII.Value = NumUpDwn_Cnfg_ShtDwnHVLim_BatII.Value * 10
        End If
    End Sub

    ''' <summary>
    ''' Reverse of the shutdown high pair.
    ''' </summary>
    Private Sub TrckBr_Cnfg_ShtDwnHVLim_BatII_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_ShtDwnHVLim_BatII.Value = CDec(TrckBr_Cnfg_ShtDwnHVLim_BatII.Value) / 10
        End If
    End Sub

    ''' <summary>
    ''' Tenths scaling for the engine battery charge voltage. These handlers are connected to their
    ''' controls with Handles, so the scaling applies whenever the user edits either control.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Eng_BatChrgVlt_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_BatChrgVlt.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_Eng_BatChrgVlt.Value = NumUpDwn_Cnfg_Eng_BatChrgVlt.Value * 10
        End If
    End Sub

    ''' <summary>
    ''' A bar value of 138 gives 13.8 on the up-down, which in turn raises ValueChanged and sets the
    ''' bar back to 138.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Eng_BatChrgVlt_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_BatChrgVlt.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_Eng_BatChrgVlt.Value = CDec(TrckBr_Cnfg_Eng_BatChrgVlt.Value) / 10
        End If
    End Sub

    ''' <summary>
    ''' When focus leaves the charge timer, its value is passed to ClmpValue with 0.5 and 1 and the
    ''' result is written back. This happens before the value is doubled for the track bar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Eng_BatChrgTmr_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_BatChrgTmr.Leave
        If (AllEvntEnb = True) Then
            ' Writing the result back raises ValueChanged, which then updates the track bar as
            ' well.
            NumUpDwn_Cnfg_Eng_BatChrgTmr.Value = ClmpValue(NumUpDwn_Cnfg_Eng_BatChrgTmr.Value, 0.5D, 1)
        End If
    End Sub

    ''' <summary>
    ''' The track bar counts in halves: the up-down value is multiplied by 2, so 1.5 puts the bar at
    ''' 3.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Eng_BatChrgTmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_BatChrgTmr.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_Eng_BatChrgTmr.Value = NumUpDwn_Cnfg_Eng_BatChrgTmr.Value * 2
        End If
    End Sub

    ''' <summary>
    ''' A bar value of 3 becomes CDec(3) / 2, which is 1.5, a Decimal with no rounding.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Eng_BatChrgTmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_BatChrgTmr.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_Eng_BatChrgTmr.Value = CDec(TrckBr_Cnfg_Eng_BatChrgTmr.Value) / 2
        End If
    End Sub

    ''' <summary>
    ''' One-to-one pair for the fill-out timer.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FillOutTmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FillOutTmr.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_FillOutTmr.Value = NumUpDwn_Cnfg_FillOutTmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Reverse direction of the fill-out timer pair.
    ''' </summary>
    Private Sub TrckBr_Cnfg_FillOutTmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FillOutTmr.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_FillOutTmr.Value = TrckBr_Cnfg_FillOutTmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Panel buttons act only while SimButEnb is set. Each one passes its own code to
    ''' PrepareSimButton.
    ''' </summary>
    Private Sub Btn_Pnl_Down_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Down.Click
        If (SimButEnb = True) Then
            ' The codes used in this file are 1, 2, 4, 8, 32, 64, 128, 256, 512, 1024 and 18. Each
            ' is a single power of two except Run's 18, which contains both 16 and the 2 that Man
            ' sends.
            PrepareSimButton(1024)
        End If
    End Sub

    ''' <summary>
    ''' Pressed images use odd indices (1 or 3) and released images use even indices (0 or 2) in
    ''' each MyBtnImg array.
    ''' </summary>
    Private Sub Btn_Pnl_Down_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Down.MouseDown
        Try
            ' Any exception from the image lookup is swallowed, so the button keeps its previous
            ' image.
            Btn_Pnl_Down.BackgroundImage = MyBtnImg.DownBtnImg(1)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Restores the released image at index 0.
    ''' </summary>
    Private Sub Btn_Pnl_Down_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Down.MouseUp
        Try
            Btn_Pnl_Down.BackgroundImage = MyBtnImg.DownBtnImg(0)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Left sends 256 to PrepareSimButton.
    ''' </summary>
    Private Sub Btn_Pnl_Left_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Left.Click
        If (SimButEnb = True) Then
            PrepareSimButton(256)
        End If
    End Sub

    ''' <summary>
    ''' The Left button uses the MenuMnsBtnImg images.
    ''' </summary>
    Private Sub Btn_Pnl_Left_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Left.MouseDown
        Try
            Btn_Pnl_Left.BackgroundImage = MyBtnImg.MenuMnsBtnImg(1)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Released state is index 0 of the same array.
    ''' </summary>
    Private Sub Btn_Pnl_Left_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Left.MouseUp
        Try
            Btn_Pnl_Left.BackgroundImage = MyBtnImg.MenuMnsBtnImg(0)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Right sends 128 to PrepareSimButton.
    ''' </summary>
    Private Sub Btn_Pnl_Right_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Right.Click
        If (SimButEnb = True) Then
            PrepareSimButton(128)
        End If
    End Sub

    ''' <summary>
    ''' The Right button uses the MenuPlsBtnImg images: index 1 when pressed and 0 when released.
    ''' </summary>
    Private Sub Btn_Pnl_Right_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Right.MouseDown
        Try
            Btn_Pnl_Right.BackgroundImage = MyBtnImg.MenuPlsBtnImg(1)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Btn_Pnl_Right_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Right.MouseUp
        Try
            Btn_Pnl_Right.BackgroundImage = MyBtnImg.MenuPlsBtnImg(0)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Up sends 512 to PrepareSimButton.
    ''' </summary>
    Private Sub Btn_Pnl_Up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Up.Click
        If (SimButEnb = True) Then
            PrepareSimButton(512)
        End If
    End Sub

    ''' <summary>
    ''' Pressed image at index 1 of UpBtnImg.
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
    ''' The MC button sends 64 to PrepareSimButton.
    ''' </summary>
    Private Sub Btn_Pnl_MC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Pnl_MC.Click
        If (SimButEnb = True) Then
            PrepareSimButton(64)
        End If
    End Sub

    ''' <summary>
    ''' Picks the pressed image from two status entries. A nonzero DevLedSts(14) takes priority and
    ''' gives index 5. Otherwise DevLedSts(12) chooses 1 when it is zero and 3 when it is not.
    ''' </summary>
    Private Sub Btn_Pnl_MC_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_MC.MouseDown
        Dim mcbLedSts As Integer
        Dim gcbLedSts As Integer
        Try
            ' Zero is preset so that the branch test still has a defined value if the DevLedSts
            ' read throws and is caught.
            mcbLedSts = 0
            gcbLedSts = 0
            mcbLedSts = DevLedSts(12)
            gcbLedSts = DevLedSts(14)
            If (gcbLedSts <> 0) Then
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(5)
            ElseIf (mcbLedSts = 0) Then
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(1)
            Else
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(3)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Released counterpart of the MC press logic, with each index one lower: 4, then 0 or 2. For
    ''' example, DevLedSts(14) = 0 and DevLedSts(12) = 1 gives image 2.
    ''' </summary>
    Private Sub Btn_Pnl_MC_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_MC.MouseUp
        Dim mcbLedSts As Integer
        Dim gcbLedSts As Integer
        Try
            mcbLedSts = 0
            gcbLedSts = 0
            mcbLedSts = DevLedSts(12)
            gcbLedSts = DevLedSts(14)
            If (gcbLedSts <> 0) Then
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(4)
            ElseIf (mcbLedSts = 0) Then
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(0)
            Else
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(2)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The GC button sends 32 to PrepareSimButton.
    ''' </summary>
    Private Sub Btn_Pnl_GC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Pnl_GC.Click
        If (SimButEnb = True) Then
            PrepareSimButton(32)
        End If
    End Sub

    ''' <summary>
    ''' The GC pressed image depends only on DevLedSts(7): 1 when it is zero and 3 otherwise. The
    ''' variable name is reused from the MC handler.
    ''' </summary>
    Private Sub Btn_Pnl_GC_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_GC.MouseDown
        Dim mcbLedSts As Integer
        Try
            mcbLedSts = 0
            mcbLedSts = DevLedSts(7)
            If (mcbLedSts = 0) Then
                Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(1)
            Else
                Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(3)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Released GC image: 0 when DevLedSts(7) is zero and 2 otherwise.
    ''' </summary>
    Private Sub Btn_Pnl_GC_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_GC.MouseUp
        Dim mcbLedSts As Integer
        Try
            mcbLedSts = 0
            mcbLedSts = DevLedSts(7)
            If (mcbLedSts = 0) Then
                Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(0)
            Else
                Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(2)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Test sends 8 to PrepareSimButton.
    ''' </summary>
    Private Sub Btn_Pnl_Test_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Test.Click
        If (SimButEnb = True) Then
            PrepareSimButton(8)
        End If
    End Sub

    ''' <summary>
    ''' The Test pressed image is chosen by DevLedSts(8): index 1 when it is zero and 3 otherwise.
    ''' </summary>
    Private Sub Btn_Pnl_Test_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Test.MouseDown
        Dim mcbLedSts As Integer
        Try
            mcbLedSts = 0
            mcbLedSts = DevLedSts(8)
            If (mcbLedSts = 0) Then
                Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(1)
            Else
                Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(3)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Released Test image: 0 or 2, chosen by the same DevLedSts(8) entry.
    ''' </summary>
    Private Sub Btn_Pnl_Test_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Test.MouseUp
        Dim mcbLedSts As Integer
        Try
            mcbLedSts = 0
            mcbLedSts = DevLedSts(8)
            If (mcbLedSts = 0) Then
                Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(0)
            Else
                Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(2)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Auto sends 4 to PrepareSimButton.
    ''' </summary>
    Private Sub Btn_Pnl_Auto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Auto.Click
        If (SimButEnb = True) Then
            PrepareSimButton(4)
        End If
    End Sub

    ''' <summary>
    ''' The Auto image is chosen by DevLedSts(10): 1 or 3 when pressed.
    ''' </summary>
    Private Sub Btn_Pnl_Auto_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Auto.MouseDown
        Dim mcbLedSts As Integer
        Try
            mcbLedSts = 0
            mcbLedSts = DevLedSts(10)
            If (mcbLedSts = 0) Then
                Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(1)
            Else
                Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(3)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Released Auto image: 0 or 2, chosen by DevLedSts(10).
    ''' </summary>
    Private Sub Btn_Pnl_Auto_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Auto.MouseUp
        Dim mcbLedSts As Integer
        Try
            mcbLedSts = 0
            mcbLedSts = DevLedSts(10)
            If (mcbLedSts = 0) Then
                Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(0)
            Else
                Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(2)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Stop sends 1 to PrepareSimButton.
    ''' </summary>
    Private Sub Btn_Pnl_Stop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Stop.Click
        If (SimButEnb = True) Then
            PrepareSimButton(1)
        End If
    End Sub

    ''' <summary>
    ''' The Stop image is chosen by DevLedSts(11): 1 or 3 when pressed.
    ''' </summary>
    Private Sub Btn_Pnl_Stop_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Stop.MouseDown
        Dim mcbLedSts As Integer
        Try
            mcbLedSts = 0
            mcbLedSts = DevLedSts(11)
            If (mcbLedSts = 0) Then
                Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(1)
            Else
                Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(3)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Released Stop image: 0 or 2, chosen by DevLedSts(11).
    ''' </summary>
    Private Sub Btn_Pnl_Stop_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Stop.MouseUp
        Dim mcbLedSts As Integer
        Try
            mcbLedSts = 0
            mcbLedSts = DevLedSts(11)
            If (mcbLedSts = 0) Then
                Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(0)
            Else
                Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(2)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Run sends 18 to PrepareSimButton.
    ''' </summary>
    Private Sub Btn_Pnl_Run_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Run.Click
        If (SimButEnb = True) Then
            PrepareSimButton(18)
        End If
    End Sub

    ''' <summary>
    ''' The Run image is chosen by DevLedSts(9): 1 or 3 when pressed.
    ''' </summary>
    Private Sub Btn_Pnl_Run_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Run.MouseDown
        Dim mcbLedSts As Integer
        Try
            mcbLedSts = 0
            mcbLedSts = DevLedSts(9)
            If (mcbLedSts = 0) Then
                Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(1)
            Else
                Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(3)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Released Run image: 0 or 2, chosen by DevLedSts(9).
    ''' </summary>
    Private Sub Btn_Pnl_Run_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Run.MouseUp
        Dim mcbLedSts As Integer
        Try
            mcbLedSts = 0
            mcbLedSts = DevLedSts(9)
            If (mcbLedSts = 0) Then
                Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(0)
            Else
                Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(2)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Man has a second condition: PrepareSimButton(2) is called only when DeviceType is 1. For any
    ''' other device type the click does nothing.
    ''' </summary>
    Private Sub Btn_Pnl_Man_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Man.Click
        If (SimButEnb = True) Then
            If (DeviceType = 1) Then
                PrepareSimButton(2)
            End If
        End If
    End Sub

    ''' <summary>
    ''' swManLedSts is set to 0 just before it is tested, so the pressed image is ManBtnImg(1)
    ''' regardless of device state.
    ''' </summary>
    Private Sub Btn_Pnl_Man_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Man.MouseDown
        Dim swManLedSts As Integer
        Try
            swManLedSts = 0
            If (swManLedSts = 0) Then
                Btn_Pnl_Man.BackgroundImage = MyBtnImg.ManBtnImg(1)
            Else
                Btn_Pnl_Man.BackgroundImage = MyBtnImg.ManBtnImg(3)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' For the same reason, releasing the button always shows ManBtnImg(0).
    ''' </summary>
    Private Sub Btn_Pnl_Man_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Man.MouseUp
        Dim swManLedSts As Integer
        Try
            swManLedSts = 0
            If (swManLedSts = 0) Then
                Btn_Pnl_Man.BackgroundImage = MyBtnImg.ManBtnImg(0)
            Else
                Btn_Pnl_Man.BackgroundImage = MyBtnImg.ManBtnImg(2)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Each of the five user-page combo boxes owns one slot of UsrPgPrmIxBuf. Prm1 uses slot 0 and
    ''' Prm5 uses slot 4.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBx_Scd_UsrPg_Prm1.SelectedIndexChanged
        Dim forLoopCntr As Integer

        If (AllEvntEnb = True) Then
            forLoopCntr = 0

            ' The selected index goes into the shared buffer first, then into the matching
            ' My.Settings entry, and then to SetUsrPgSdwLblIx. If the box has no selection, the
            ' value -1 is stored in all three.
            UsrPgPrmIxBuf(forLoopCntr) = CmbBx_Scd_UsrPg_Prm1.SelectedIndex
            My.Settings.UsrPgPrmIx1 = UsrPgPrmIxBuf(forLoopCntr)

            SetUsrPgSdwLblIx(forLoopCntr, UsrPgPrmIxBuf(forLoopCntr))
        End If

    End Sub

    ''' <summary>
    ''' Second user-page parameter, stored in buffer slot 1 and in the UsrPgPrmIx2 setting.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBx_Scd_UsrPg_Prm2.SelectedIndexChanged
        Dim forLoopCntr As Integer

        If (AllEvntEnb = True) Then
            forLoopCntr = 1

            UsrPgPrmIxBuf(forLoopCntr) = CmbBx_Scd_UsrPg_Prm2.SelectedIndex
            My.Settings.UsrPgPrmIx2 = UsrPgPrmIxBuf(forLoopCntr)
            SetUsrPgSdwLblIx(forLoopCntr, UsrPgPrmIxBuf(forLoopCntr))
        End If

    End Sub

    ''' <summary>
    ''' Third user-page parameter, stored in slot 2 and in UsrPgPrmIx3.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBx_Scd_UsrPg_Prm3.SelectedIndexChanged
        Dim forLoopCntr As Integer

        If (AllEvntEnb = True) Then
            forLoopCntr = 2

            UsrPgPrmIxBuf(forLoopCntr) = CmbBx_Scd_UsrPg_Prm3.SelectedIndex
            My.Settings.UsrPgPrmIx3 = UsrPgPrmIxBuf(forLoopCntr)
            SetUsrPgSdwLblIx(forLoopCntr, UsrPgPrmIxBuf(forLoopCntr))
        End If

    End Sub

    ''' <summary>
    ''' Fourth user-page parameter, stored in slot 3 and in UsrPgPrmIx4.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBx_Scd_UsrPg_Prm4.SelectedIndexChanged
        Dim forLoopCntr As Integer

        If (AllEvntEnb = True) Then
            forLoopCntr = 3

            UsrPgPrmIxBuf(forLoopCntr) = CmbBx_Scd_UsrPg_Prm4.SelectedIndex
            My.Settings.UsrPgPrmIx4 = UsrPgPrmIxBuf(forLoopCntr)
            SetUsrPgSdwLblIx(forLoopCntr, UsrPgPrmIxBuf(forLoopCntr))
        End If

    End Sub

    ''' <summary>
    ''' Fifth user-page parameter, stored in slot 4 and in UsrPgPrmIx5. The buffer must have at
    ''' least five entries, or this write throws an IndexOutOfRangeException.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm5_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBx_Scd_UsrPg_Prm5.SelectedIndexChanged
        Dim forLoopCntr As Integer

        If (AllEvntEnb = True) Then
            forLoopCntr = 4

            UsrPgPrmIxBuf(forLoopCntr) = CmbBx_Scd_UsrPg_Prm5.SelectedIndex
            My.Settings.UsrPgPrmIx5 = UsrPgPrmIxBuf(forLoopCntr)
            SetUsrPgSdwLblIx(forLoopCntr, UsrPgPrmIxBuf(forLoopCntr))
        End If

    End Sub
End Class
End Namespace
