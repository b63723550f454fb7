' Event handlers on the main form for its sender chart buttons, the THD chart scale buttons, the
' front-panel simulation buttons and many paired TrackBar/NumericUpDown settings controls. Panel
' button clicks pass a fixed integer code to PrepareSimButton while SimButEnb is True. Their
' MouseDown/MouseUp handlers swap background images from MyBtnImg; for Run and Stop the image set
' also depends on an LED state read from DevLedSts. Most settings pairs are kept in step both
' ways: the TrackBar's Scroll writes the NumericUpDown, and the NumericUpDown's ValueChanged
' writes the TrackBar. Some pairs scale by 10 or 1000 so an integer slider can carry decimals.
' State is shared through form fields such as SndPgIx and THDChrtSclIx and through the user
' setting THDSclIx_UsrSet.
Namespace D9001D
Partial Public Class MainFrm_D470
    Inherits System.Windows.Forms.Form

#Region "CncFrmBtn Click"

    ''' <summary>
    ''' Opens the sender chart dialog on page index 1. SndPgIx and SndTable are assigned to
    ''' objSenderChart_Glb before ShowDialog, so they are in place when the modal dialog appears.
    ''' ShowDialog blocks this handler until the dialog closes. SndPgIx is a form field, so it still
    ''' holds 1 afterwards.
    ''' </summary>
    Private Sub Btn_Snd2_GrphEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_GrphEdit_Snd2.Click
        If AllEvntEnb = True Then

            SndPgIx = 1

            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable
            ' Modal call: nothing after it in this handler runs until the user closes the dialog.
            objSenderChart_Glb.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Same sequence as the page-1 button but with page index 2. Both buttons use the same
    ''' objSenderChart_Glb instance and the same SndTable, so only the page index differs.
    ''' </summary>
    Private Sub Btn_Snd3_GrphEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_GrphEdit_Snd3.Click
        If AllEvntEnb = True Then
            SndPgIx = 2

            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable

            objSenderChart_Glb.ShowDialog()
        End If
    End Sub


    ''' <summary>
    ''' Raises the THD chart scale index by 10 per click, applies it through SetScale_THD_Graph and
    ''' records it in the user setting THDSclIx_UsrSet. Nothing happens while AllEvntEnb is False.
    ''' </summary>
    Private Sub Btn_THD_Graph_Scl_Up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_THD_Graph_Scl_Up.Click
        If AllEvntEnb = True Then

            ' With 90 the test fails and the index becomes 100; with 100 or 95 the handler exits
            ' unchanged. Starting from a multiple of 10, the index therefore tops out at 100.
            If THDChrtSclIx > 90 Then
                Exit Sub
            End If

            ' The scale is applied before the setting is written, so if SetScale_THD_Graph throws,
            ' THDSclIx_UsrSet keeps its old value.
            THDChrtSclIx = THDChrtSclIx + 10
            SetScale_THD_Graph(THDChrtSclIx)
            My.Settings.THDSclIx_UsrSet = THDChrtSclIx
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the scale-up handler: lowers the index by 10, applies it and saves it to the same
    ''' user setting.
    ''' </summary>
    Private Sub Btn_THD_Graph_Scl_Dwn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_THD_Graph_Scl_Dwn.Click

        If AllEvntEnb = True Then

            ' From 20 the index becomes 10; at 10 (or 15) a further click exits. Together with the
            ' scale-up guard, steps of 10 keep the index within 10 to 100.
            If THDChrtSclIx < 20 Then
                Exit Sub
            End If

            THDChrtSclIx = THDChrtSclIx - 10
            SetScale_THD_Graph(THDChrtSclIx)
            My.Settings.THDSclIx_UsrSet = THDChrtSclIx
        End If
    End Sub

    ''' <summary>
    ''' Copies the NumericUpDown value into its paired TrackBar. CInt rounds the Decimal to the
    ''' nearest integer with ties to even, so 2.5 becomes 2. The NumericUpDown range must lie within
    ''' the TrackBar's Minimum..Maximum, or the assignment throws ArgumentOutOfRangeException.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_DtLogPeriod_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_DtLogPeriod.ValueChanged
        If AllEvntEnb = True Then

            TrckBr_Cnfg_DtLogPeriod.Value = CInt(NumUpDwn_Cnfg_DtLogPeriod.Value)
        End If

    End Sub

    ''' <summary>
    ''' Reverse direction. Setting NumericUpDown.Value raises its ValueChanged, which writes the
    ''' same number back to the TrackBar. A TrackBar's Scroll is raised only by user input, not by
    ''' setting Value, so the two handlers do not call each other endlessly.
    ''' </summary>
    Private Sub TrckBr_Cnfg_DtLogPeriod_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_DtLogPeriod.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_DtLogPeriod.Value = TrckBr_Cnfg_DtLogPeriod.Value
        End If
    End Sub

#End Region

#Region "SimulationButton"

    ''' <summary>
    ''' Each panel click only forwards a fixed integer code to PrepareSimButton, and only while
    ''' SimButEnb is True. What a given code does is up to PrepareSimButton.
    ''' </summary>
    Private Sub Btn_Pnl_Down_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Down.Click
        If SimButEnb = True Then
            PrepareSimButton(5120)
        End If
    End Sub

    ''' <summary>
    ''' Shows frame 1 of DownBtnImg while the button is held; MouseUp restores frame 0. Any
    ''' exception, such as an index outside the image array, is swallowed and leaves the current
    ''' image in place.
    ''' </summary>
    Private Sub Btn_Pnl_Down_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Down.MouseDown
        Try
            Btn_Pnl_Down.BackgroundImage = CType(MyBtnImg.DownBtnImg(1), System.Drawing.Image)

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Restores the released frame 0 once the mouse button is let go.
    ''' </summary>
    Private Sub Btn_Pnl_Down_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Down.MouseUp
        Try
            Btn_Pnl_Down.BackgroundImage = CType(MyBtnImg.DownBtnImg(0), System.Drawing.Image)

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Left panel button: sends code 4352 while simulation buttons are enabled.
    ''' </summary>
    Private Sub Btn_Pnl_Left_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Left.Click
        If SimButEnb = True Then
            PrepareSimButton(4352)
        End If
    End Sub

    ''' <summary>
    ''' The left button's images come from MenuMnsBtnImg: frame 1 while pressed, frame 0 once
    ''' released.
    ''' </summary>
    Private Sub Btn_Pnl_Left_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Left.MouseDown

        Try
            Btn_Pnl_Left.BackgroundImage = CType(MyBtnImg.MenuMnsBtnImg(1), System.Drawing.Image)

        Catch ex As Exception

        End Try


    End Sub

    Private Sub Btn_Pnl_Left_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Left.MouseUp

        Try
            Btn_Pnl_Left.BackgroundImage = CType(MyBtnImg.MenuMnsBtnImg(0), System.Drawing.Image)

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Right panel button: sends code 4224 while simulation buttons are enabled.
    ''' </summary>
    Private Sub Btn_Pnl_Right_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Right.Click
        If SimButEnb = True Then
            PrepareSimButton(4224)
        End If
    End Sub

    ''' <summary>
    ''' The right button's images come from MenuPlsBtnImg, using the same frame 1 pressed / frame 0
    ''' released convention.
    ''' </summary>
    Private Sub Btn_Pnl_Right_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Right.MouseDown

        Try
            Btn_Pnl_Right.BackgroundImage = CType(MyBtnImg.MenuPlsBtnImg(1), System.Drawing.Image)

        Catch ex As Exception

        End Try


    End Sub

    Private Sub Btn_Pnl_Right_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Right.MouseUp
        Try
            Btn_Pnl_Right.BackgroundImage = CType(MyBtnImg.MenuPlsBtnImg(0), System.Drawing.Image)

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Up panel button: sends code 4608 while simulation buttons are enabled.
    ''' </summary>
    Private Sub Btn_Pnl_Up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Up.Click
        If SimButEnb = True Then
            PrepareSimButton(4608)
        End If
    End Sub

    ''' <summary>
    ''' The up button's images come from UpBtnImg: frame 1 while pressed, frame 0 on release.
    ''' </summary>
    Private Sub Btn_Pnl_Up_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Up.MouseDown
        Try

            Btn_Pnl_Up.BackgroundImage = CType(MyBtnImg.UpBtnImg(1), System.Drawing.Image)

        Catch ex As Exception

        End Try

    End Sub

    Private Sub Btn_Pnl_Up_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Up.MouseUp
        Try

            Btn_Pnl_Up.BackgroundImage = CType(MyBtnImg.UpBtnImg(0), System.Drawing.Image)

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Sends code 64 while simulation buttons are enabled.
    ''' </summary>
    Private Sub Btn_Pnl_MC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If SimButEnb = True Then
            PrepareSimButton(64)
        End If
    End Sub

    ''' <summary>
    ''' Passes the field GnrlSer2TimeCntrRst rather than a literal, so the code sent is whatever
    ''' that field holds at click time.
    ''' </summary>
    Private Sub Btn_Pnl_GC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If SimButEnb = True Then
            PrepareSimButton(GnrlSer2TimeCntrRst)
        End If

    End Sub

    ''' <summary>
    ''' Sends code 8 while simulation buttons are enabled.
    ''' </summary>
    Private Sub Btn_Pnl_Test_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If SimButEnb = True Then
            PrepareSimButton(8)
        End If
    End Sub

    ''' <summary>
    ''' Sends code 4 while simulation buttons are enabled.
    ''' </summary>
    Private Sub Btn_Pnl_Auto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If SimButEnb = True Then
            PrepareSimButton(4)
        End If
    End Sub

    ''' <summary>
    ''' Stop panel button: sends code 4097 while simulation buttons are enabled.
    ''' </summary>
    Private Sub Btn_Pnl_Stop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Stop.Click
        If SimButEnb = True Then
            PrepareSimButton(4097)
        End If
    End Sub

    ''' <summary>
    ''' The Stop image array has four frames in use. Frames 0 and 1 are released and pressed while
    ''' DevLedSts(11) is 0; frames 2 and 3 are released and pressed while it is nonzero. MouseDown
    ''' picks the pressed frame of the set that matches the current LED state.
    ''' </summary>
    Private Sub Btn_Pnl_Stop_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Stop.MouseDown

        Try
            Dim int_OnOff As Integer = 0

            ' The LED state is read afresh on each event. If it changes between MouseDown and
            ' MouseUp, the released frame comes from the other set.
            int_OnOff = DevLedSts(11)

            If int_OnOff = 0 Then
                Btn_Pnl_Stop.BackgroundImage = CType(MyBtnImg.StopBtnImg(1), System.Drawing.Image)
            Else
                Btn_Pnl_Stop.BackgroundImage = CType(MyBtnImg.StopBtnImg(3), System.Drawing.Image)
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Picks the released frame for the current LED state: a value of 0 gives frame 0, and any
    ''' nonzero value, for example 1, gives frame 2.
    ''' </summary>
    Private Sub Btn_Pnl_Stop_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Stop.MouseUp

        Try
            Dim int_OnOff As Integer = 0

            int_OnOff = DevLedSts(11)

            If int_OnOff = 0 Then
                Btn_Pnl_Stop.BackgroundImage = CType(MyBtnImg.StopBtnImg(0), System.Drawing.Image)
            Else
                Btn_Pnl_Stop.BackgroundImage = CType(MyBtnImg.StopBtnImg(2), System.Drawing.Image)
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Run panel button: sends code 4100 while simulation buttons are enabled.
    ''' </summary>
    Private Sub Btn_Pnl_Run_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Run.Click
        If SimButEnb = True Then
            PrepareSimButton(4100)
        End If
    End Sub

    ''' <summary>
    ''' Same four-frame scheme as Stop, keyed on DevLedSts(9) instead of DevLedSts(11): frame 1 when
    ''' that entry is 0, frame 3 otherwise.
    ''' </summary>
    Private Sub Btn_Pnl_Run_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Run.MouseDown

        Try
            Dim int_OnOff As Integer = 0

            int_OnOff = DevLedSts(9)

            If int_OnOff = 0 Then
                Btn_Pnl_Run.BackgroundImage = CType(MyBtnImg.RunBtnImg(1), System.Drawing.Image)
            Else
                Btn_Pnl_Run.BackgroundImage = CType(MyBtnImg.RunBtnImg(3), System.Drawing.Image)
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Released frame for Run: frame 0 when DevLedSts(9) is 0, frame 2 otherwise.
    ''' </summary>
    Private Sub Btn_Pnl_Run_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Run.MouseUp
        Try
            Dim int_OnOff As Integer = 0

            int_OnOff = DevLedSts(9)


            If int_OnOff = 0 Then
                Btn_Pnl_Run.BackgroundImage = CType(MyBtnImg.RunBtnImg(0), System.Drawing.Image)
            Else
                Btn_Pnl_Run.BackgroundImage = CType(MyBtnImg.RunBtnImg(2), System.Drawing.Image)
            End If


        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' Sends code 2 only when DeviceType is 1. For any other device type the click does nothing,
    ''' even with SimButEnb True.
    ''' </summary>
    Private Sub Btn_Pnl_Man_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If SimButEnb = True Then

            If DeviceType = 1 Then
                PrepareSimButton(2)
            End If
        End If

    End Sub

#End Region


#Region "CongiTab"

    ''' <summary>
    ''' Web refresh pair, using the same two-way mirroring as the data-log period and also guarded
    ''' by AllEvntEnb. While the flag is False the two controls can differ until the next change.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_WebRfrsh_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_WebRfrsh.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_WebRfrsh.Value = CInt(NumUpDwn_Cnfg_WebRfrsh.Value)
        End If
    End Sub
    ''' <summary>
    ''' Scroll is raised only by user movement of the slider, so this direction runs only for user
    ''' input.
    ''' </summary>
    Private Sub TrckBr_Cnfg_WebRfrsh_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_WebRfrsh.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_WebRfrsh.Value = TrckBr_Cnfg_WebRfrsh.Value
        End If
    End Sub

    ''' <summary>
    ''' Same mirroring for the other refresh period; CInt rounding and the range rule apply as for
    ''' the data-log pair.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_RbwRfrsh_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_RbwRfrsh.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_RbwRfrsh.Value = CInt(NumUpDwn_Cnfg_RbwRfrsh.Value)
        End If

    End Sub
    Private Sub TrckBr_Cnfg_RbwRfrsh_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_RbwRfrsh.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_RbwRfrsh.Value = TrckBr_Cnfg_RbwRfrsh.Value
        End If

    End Sub


    ''' <summary>
    ''' Ping period pair, mirrored the same way and only while AllEvntEnb is True.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_PingPeriod_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_PingPeriod.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_PingPeriod.Value = CInt(NumUpDwn_Cnfg_PingPeriod.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_PingPeriod_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_PingPeriod.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_PingPeriod.Value = TrckBr_Cnfg_PingPeriod.Value
        End If
    End Sub

    ''' <summary>
    ''' SelectedIndex 0 disables the exercise week controls through ExrcsWeekEnable(False). Any
    ''' other index enables them, including -1 when nothing is selected.
    ''' </summary>
    Private Sub CmbBx_Cnfg_MdExrPrd_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Cnfg_MdExrPrd.SelectedIndexChanged
        If AllEvntEnb = True Then

            If CmbBx_Cnfg_MdExrPrd.SelectedIndex = 0 Then

                ExrcsWeekEnable(False)

            Else

                ExrcsWeekEnable(True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The TrackBar holds tenths as an integer: position 235 becomes 23.5. CDec makes the division
    ''' a Decimal division, matching the type of NumericUpDown.Value.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnVltTrns_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnVltTrns.Scroll
        If AllEvntEnb = True Then

            NumUpDwn_Cnfg_GnVltTrns.Value = CDec(TrckBr_Cnfg_GnVltTrns.Value) / 10D
        End If
    End Sub

    ''' <summary>
    ''' Inverse scaling: 23.5 times 10 gives 235. This handler has no AllEvntEnb guard, so it runs
    ''' on every value change, including changes made from code. Values finer than 0.1 are rounded
    ''' by CInt with ties to even: 23.45 gives 234.5 and then 234.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnVltTrns_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnVltTrns.ValueChanged

        TrckBr_Cnfg_GnVltTrns.Value = CInt(NumUpDwn_Cnfg_GnVltTrns.Value * 10D)

    End Sub


#End Region

#Region "Trackbar Scrolling"

    ''' <summary>
    ''' The electrical alarm pairs below use the same two-way mirroring but check no enable flag, so
    ''' each event is mirrored at once. The NumericUpDown and TrackBar ranges must match, or a
    ''' programmatic set throws ArgumentOutOfRangeException.
    ''' </summary>
    Private Sub TrckBr_Elc_KWTickPulse_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Elc_KWTickPulse.Scroll
        NumUpDwn_Elc_KWTickPulse.Value = TrckBr_Elc_KWTickPulse.Value
    End Sub

    Private Sub NumUpDwn_Elc_KWTickPulse_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Elc_KWTickPulse.ValueChanged
        TrckBr_Elc_KWTickPulse.Value = CInt(NumUpDwn_Elc_KWTickPulse.Value)
    End Sub

    Private Sub TrckBr_Cnfg_Elc_InpVoltLowAlrm_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Elc_InpVoltLowAlrm.Scroll
        NumUpDwn_Cnfg_Elc_InpVoltLowAlrm.Value = TrckBr_Cnfg_Elc_InpVoltLowAlrm.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_Elc_InpVoltLowAlrm_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Elc_InpVoltLowAlrm.ValueChanged
        TrckBr_Cnfg_Elc_InpVoltLowAlrm.Value = CInt(NumUpDwn_Cnfg_Elc_InpVoltLowAlrm.Value)
    End Sub

    Private Sub TrckBr_Cnfg_Elc_InpVoltHighAlrm_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Elc_InpVoltHighAlrm.Scroll
        NumUpDwn_Cnfg_Elc_InpVoltHighAlrm.Value = TrckBr_Cnfg_Elc_InpVoltHighAlrm.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_Elc_InpVoltHighAlrm_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Elc_InpVoltHighAlrm.ValueChanged
        TrckBr_Cnfg_Elc_InpVoltHighAlrm.Value = CInt(NumUpDwn_Cnfg_Elc_InpVoltHighAlrm.Value)
    End Sub

    ''' <summary>
    ''' The names of this pair differ: NumUpDwn_Cnfg_Elc_InpAlrmTime is paired with
    ''' TrckBr_Cnfg_Elc_InpVoltAlrmTime, so a search by one name will not find the other.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Elc_InpVoltAlrmTime_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Elc_InpVoltAlrmTime.Scroll
        NumUpDwn_Cnfg_Elc_InpAlrmTime.Value = TrckBr_Cnfg_Elc_InpVoltAlrmTime.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_Elc_InpAlrmTime_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Elc_InpAlrmTime.ValueChanged
        TrckBr_Cnfg_Elc_InpVoltAlrmTime.Value = CInt(NumUpDwn_Cnfg_Elc_InpAlrmTime.Value)
    End Sub

    ''' <summary>
    ''' Numbered input-voltage pairs repeat the unscaled integer copy used for the unnumbered low
    ''' and high alarms.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Elc_InpVoltLowAlrm1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Elc_InpVoltLowAlrm1.Scroll
        NumUpDwn_Cnfg_Elc_InpVoltLowAlrm1.Value = TrckBr_Cnfg_Elc_InpVoltLowAlrm1.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_Elc_InpVoltLowAlrm1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Elc_InpVoltLowAlrm1.ValueChanged
        TrckBr_Cnfg_Elc_InpVoltLowAlrm1.Value = CInt(NumUpDwn_Cnfg_Elc_InpVoltLowAlrm1.Value)
    End Sub

    Private Sub TrckBr_Cnfg_Elc_InpVoltHighAlrm1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Elc_InpVoltHighAlrm1.Scroll
        NumUpDwn_Cnfg_Elc_InpVoltHighAlrm1.Value = TrckBr_Cnfg_Elc_InpVoltHighAlrm1.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_Elc_InpVoltHighAlrm1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Elc_InpVoltHighAlrm1.ValueChanged
        TrckBr_Cnfg_Elc_InpVoltHighAlrm1.Value = CInt(NumUpDwn_Cnfg_Elc_InpVoltHighAlrm1.Value)
    End Sub

    Private Sub TrckBr_Cnfg_Elc_InpVoltLowAlrm2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Elc_InpVoltLowAlrm2.Scroll
        NumUpDwn_Cnfg_Elc_InpVoltLowAlrm2.Value = TrckBr_Cnfg_Elc_InpVoltLowAlrm2.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_Elc_InpVoltLowAlrm2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Elc_InpVoltLowAlrm2.ValueChanged
        TrckBr_Cnfg_Elc_InpVoltLowAlrm2.Value = CInt(NumUpDwn_Cnfg_Elc_InpVoltLowAlrm2.Value)
    End Sub

    Private Sub TrckBr_Cnfg_Elc_InpVoltHighAlrm2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Elc_InpVoltHighAlrm2.Scroll
        NumUpDwn_Cnfg_Elc_InpVoltHighAlrm2.Value = TrckBr_Cnfg_Elc_InpVoltHighAlrm2.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_Elc_InpVoltHighAlrm2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Elc_InpVoltHighAlrm2.ValueChanged
        TrckBr_Cnfg_Elc_InpVoltHighAlrm2.Value = CInt(NumUpDwn_Cnfg_Elc_InpVoltHighAlrm2.Value)
    End Sub

    ''' <summary>
    ''' Frequency alarm pairs copy values one to one; any decimal part of the NumericUpDown is
    ''' rounded away by CInt before it reaches the TrackBar.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Elc_FreqLowAlrm1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Elc_FreqLowAlrm1.Scroll
        NumUpDwn_Cnfg_Elc_FreqLowAlrm1.Value = TrckBr_Cnfg_Elc_FreqLowAlrm1.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_Elc_FreqLowAlrm1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Elc_FreqLowAlrm1.ValueChanged
        TrckBr_Cnfg_Elc_FreqLowAlrm1.Value = CInt(NumUpDwn_Cnfg_Elc_FreqLowAlrm1.Value)
    End Sub

    Private Sub TrckBr_Cnfg_Elc_FreqHighAlrm1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Elc_FreqHighAlrm1.Scroll
        NumUpDwn_Cnfg_Elc_FreqHighAlrm1.Value = TrckBr_Cnfg_Elc_FreqHighAlrm1.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_Elc_FreqHighAlrm1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Elc_FreqHighAlrm1.ValueChanged
        TrckBr_Cnfg_Elc_FreqHighAlrm1.Value = CInt(NumUpDwn_Cnfg_Elc_FreqHighAlrm1.Value)
    End Sub

    Private Sub TrckBr_Cnfg_Elc_FreqAlrmTime1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Elc_FreqAlrmTime1.Scroll, TrckBr_Cnfg_Elc_FreqLowAlrm1.Scroll
        NumUpDwn_Cnfg_Elc_FreqAlrmTime1.Value = TrckBr_Cnfg_Elc_FreqAlrmTime1.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_Elc_FreqAlrmTime1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Elc_FreqAlrmTime1.ValueChanged
        TrckBr_Cnfg_Elc_FreqAlrmTime1.Value = CInt(NumUpDwn_Cnfg_Elc_FreqAlrmTime1.Value)
    End Sub

    ''' <summary>
    ''' Current alarm pairs, including the numbered ones below, copy values one to one with no
    ''' scaling.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Elc_CurrHighAlrm_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Elc_CurrHighAlrm.Scroll
        NumUpDwn_Cnfg_Elc_CurrHighAlrm.Value = TrckBr_Cnfg_Elc_CurrHighAlrm.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_Elc_CurrHighAlrm_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Elc_CurrHighAlrm.ValueChanged
        TrckBr_Cnfg_Elc_CurrHighAlrm.Value = CInt(NumUpDwn_Cnfg_Elc_CurrHighAlrm.Value)
    End Sub

    ''' <summary>
    ''' Duration pairs, here and for the power and THD alarms, keep whole-unit values on both
    ''' controls.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Elc_CurrAlrmTime_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Elc_CurrAlrmTime.Scroll
        NumUpDwn_Cnfg_Elc_CurrAlrmTime.Value = TrckBr_Cnfg_Elc_CurrAlrmTime.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_Elc_CurrAlrmTime_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Elc_CurrAlrmTime.ValueChanged
        TrckBr_Cnfg_Elc_CurrAlrmTime.Value = CInt(NumUpDwn_Cnfg_Elc_CurrAlrmTime.Value)
    End Sub

    Private Sub TrckBr_Cnfg_Elc_CurrHighAlrm1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Elc_CurrHighAlrm1.Scroll
        NumUpDwn_Cnfg_Elc_CurrHighAlrm1.Value = TrckBr_Cnfg_Elc_CurrHighAlrm1.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_Elc_CurrHighAlrm1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Elc_CurrHighAlrm1.ValueChanged
        TrckBr_Cnfg_Elc_CurrHighAlrm1.Value = CInt(NumUpDwn_Cnfg_Elc_CurrHighAlrm1.Value)
    End Sub

    Private Sub TrckBr_Cnfg_Elc_CurrHighAlrm2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Elc_CurrHighAlrm2.Scroll
        NumUpDwn_Cnfg_Elc_CurrHighAlrm2.Value = TrckBr_Cnfg_Elc_CurrHighAlrm2.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_Elc_CurrHighAlrm2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Elc_CurrHighAlrm2.ValueChanged
        TrckBr_Cnfg_Elc_CurrHighAlrm2.Value = CInt(NumUpDwn_Cnfg_Elc_CurrHighAlrm2.Value)
    End Sub

    Private Sub TrckBr_Cnfg_Elc_CurrHighAlrm3_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Elc_CurrHighAlrm3.Scroll
        NumUpDwn_Cnfg_Elc_CurrHighAlrm3.Value = TrckBr_Cnfg_Elc_CurrHighAlrm3.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_Elc_CurrHighAlrm3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Elc_CurrHighAlrm3.ValueChanged
        TrckBr_Cnfg_Elc_CurrHighAlrm3.Value = CInt(NumUpDwn_Cnfg_Elc_CurrHighAlrm3.Value)
    End Sub

    ''' <summary>
    ''' AC power low and high alarm pairs use the plain integer copy, unlike the power factor pairs
    ''' further down.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Elc_AcPowLowAlrm_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Elc_AcPowLowAlrm.Scroll
        NumUpDwn_Cnfg_Elc_AcPowLowAlrm.Value = TrckBr_Cnfg_Elc_AcPowLowAlrm.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_Elc_AcPowLowAlrm_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Elc_AcPowLowAlrm.ValueChanged
        TrckBr_Cnfg_Elc_AcPowLowAlrm.Value = CInt(NumUpDwn_Cnfg_Elc_AcPowLowAlrm.Value)
    End Sub

    Private Sub TrckBr_Cnfg_Elc_AcPowhighAlrm_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Elc_AcPowhighAlrm.Scroll
        NumUpDwn_Cnfg_Elc_AcPowhighAlrm.Value = TrckBr_Cnfg_Elc_AcPowhighAlrm.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_Elc_AcPowhighAlrm_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Elc_AcPowhighAlrm.ValueChanged
        TrckBr_Cnfg_Elc_AcPowhighAlrm.Value = CInt(NumUpDwn_Cnfg_Elc_AcPowhighAlrm.Value)
    End Sub

    Private Sub TrckBr_Cnfg_Elc_AcAlrmDur_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Elc_AcAlrmDur.Scroll
        NumUpDwn_Cnfg_Elc_AcAlrmDur.Value = TrckBr_Cnfg_Elc_AcAlrmDur.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_Elc_AcAlrmDur_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Elc_AcAlrmDur.ValueChanged
        TrckBr_Cnfg_Elc_AcAlrmDur.Value = CInt(NumUpDwn_Cnfg_Elc_AcAlrmDur.Value)
    End Sub

    ''' <summary>
    ''' Reactive power pairs follow the same unscaled pattern as the AC power pairs.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Elc_RactPowLowAlrm_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Elc_RactPowLowAlrm.Scroll
        NumUpDwn_Cnfg_Elc_RactPowLowAlrm.Value = TrckBr_Cnfg_Elc_RactPowLowAlrm.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_Elc_RactPowLowAlrm_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Elc_RactPowLowAlrm.ValueChanged
        TrckBr_Cnfg_Elc_RactPowLowAlrm.Value = CInt(NumUpDwn_Cnfg_Elc_RactPowLowAlrm.Value)
    End Sub

    Private Sub TrckBr_Cnfg_Elc_RactPowhighAlrm_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Elc_RactPowhighAlrm.Scroll
        NumUpDwn_Cnfg_Elc_RactPowhighAlrm.Value = TrckBr_Cnfg_Elc_RactPowhighAlrm.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_Elc_RactPowhighAlrm_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Elc_RactPowhighAlrm.ValueChanged
        TrckBr_Cnfg_Elc_RactPowhighAlrm.Value = CInt(NumUpDwn_Cnfg_Elc_RactPowhighAlrm.Value)
    End Sub

    Private Sub TrckBr_Cnfg_Elc_RactAlrmDur_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Elc_RactAlrmDur.Scroll
        NumUpDwn_Cnfg_Elc_RactAlrmDur.Value = TrckBr_Cnfg_Elc_RactAlrmDur.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_Elc_RactAlrmDur_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Elc_RactAlrmDur.ValueChanged
        TrckBr_Cnfg_Elc_RactAlrmDur.Value = CInt(NumUpDwn_Cnfg_Elc_RactAlrmDur.Value)
    End Sub

    ''' <summary>
    ''' Power factor is carried in thousandths on the TrackBar: position 850 becomes 0.850.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Elc_PFLowAlrm_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Elc_PFLowAlrm.Scroll
        NumUpDwn_Cnfg_Elc_PFLowAlrm.Value = CDec(TrckBr_Cnfg_Elc_PFLowAlrm.Value) / 1000D
    End Sub

    ''' <summary>
    ''' 0.85 times 1000 gives 850. A value with more than three decimals is rounded by CInt with
    ''' ties to even before it is written to the TrackBar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Elc_PFLowAlrm_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Elc_PFLowAlrm.ValueChanged
        TrckBr_Cnfg_Elc_PFLowAlrm.Value = CInt(NumUpDwn_Cnfg_Elc_PFLowAlrm.Value * 1000D)
    End Sub

    ''' <summary>
    ''' High power factor alarm uses the same thousandths scaling as the low alarm.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Elc_PFhighAlrm_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Elc_PFhighAlrm.Scroll
        NumUpDwn_Cnfg_Elc_PFhighAlrm.Value = CDec(TrckBr_Cnfg_Elc_PFhighAlrm.Value) / 1000D
    End Sub

    ''' <summary>
    ''' Inverse of the scaling above: 0.95 becomes position 950.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Elc_PFhighAlrm_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Elc_PFhighAlrm.ValueChanged
        TrckBr_Cnfg_Elc_PFhighAlrm.Value = CInt(NumUpDwn_Cnfg_Elc_PFhighAlrm.Value * 1000D)
    End Sub

    ''' <summary>
    ''' The power factor duration is not scaled, unlike the two power factor thresholds.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Elc_PFAlrmDur_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Elc_PFAlrmDur.Scroll
        NumUpDwn_Cnfg_Elc_PFAlrmDur.Value = TrckBr_Cnfg_Elc_PFAlrmDur.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_Elc_PFAlrmDur_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Elc_PFAlrmDur.ValueChanged
        TrckBr_Cnfg_Elc_PFAlrmDur.Value = CInt(NumUpDwn_Cnfg_Elc_PFAlrmDur.Value)
    End Sub

    ''' <summary>
    ''' THD voltage alarm pairs use the plain integer copy.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Elc_ThdvHighAlrm_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Elc_ThdvHighAlrm.Scroll
        NumUpDwn_Cnfg_Elc_ThdvHighAlrm.Value = TrckBr_Cnfg_Elc_ThdvHighAlrm.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_Elc_ThdvHighAlrm_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Elc_ThdvHighAlrm.ValueChanged
        TrckBr_Cnfg_Elc_ThdvHighAlrm.Value = CInt(NumUpDwn_Cnfg_Elc_ThdvHighAlrm.Value)
    End Sub

    Private Sub TrckBr_Cnfg_Elc_ThdvAlrmDur_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Elc_ThdvAlrmDur.Scroll
        NumUpDwn_Cnfg_Elc_ThdvAlrmDur.Value = TrckBr_Cnfg_Elc_ThdvAlrmDur.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_Elc_ThdvAlrmDur_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Elc_ThdvAlrmDur.ValueChanged
        'Change Value of Linked Trackbar
        TrckBr_Cnfg_Elc_ThdvAlrmDur.Value = CInt(NumUpDwn_Cnfg_Elc_ThdvAlrmDur.Value)
    End Sub

    ''' <summary>
    ''' THD current alarm pairs use the plain integer copy.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Elc_ThdiHighAlrm_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Elc_ThdiHighAlrm.Scroll
        NumUpDwn_Cnfg_Elc_ThdiHighAlrm.Value = TrckBr_Cnfg_Elc_ThdiHighAlrm.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_Elc_ThdiHighAlrm_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Elc_ThdiHighAlrm.ValueChanged
        'Change Value of Linked Trackbar
        TrckBr_Cnfg_Elc_ThdiHighAlrm.Value = CInt(NumUpDwn_Cnfg_Elc_ThdiHighAlrm.Value)
    End Sub

    Private Sub TrckBr_Cnfg_Elc_ThdiAlrmDur_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Elc_ThdiAlrmDur.Scroll
        NumUpDwn_Cnfg_Elc_ThdiAlrmDur.Value = TrckBr_Cnfg_Elc_ThdiAlrmDur.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_Elc_ThdiAlrmDur_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Elc_ThdiAlrmDur.ValueChanged
        'Change Value of Linked Trackbar
        TrckBr_Cnfg_Elc_ThdiAlrmDur.Value = CInt(NumUpDwn_Cnfg_Elc_ThdiAlrmDur.Value)
    End Sub




    ''' <summary>
    ''' Copies the slider position into the NumericUpDown. Its Minimum..Maximum must cover the full
    ''' TrackBar range, or the assignment throws ArgumentOutOfRangeException.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Elc_VoltUnbAlrm_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Elc_VoltUnbAlrm.Scroll
        NumUpDwn_Cnfg_Elc_VoltUnbAlrm.Value = TrckBr_Cnfg_Elc_VoltUnbAlrm.Value
    End Sub

#End Region

End Class
End Namespace
