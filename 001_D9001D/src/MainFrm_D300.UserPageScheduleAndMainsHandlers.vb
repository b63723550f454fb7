' Handles the form's events for the front-panel buttons, the user-page parameter selectors, the
' weekly schedule lists and the mains voltage and frequency limit controls. Every handler other
' than the panel image swaps first checks a flag on MBVariable: AllEvntEnb gates the configuration
' handlers, and SimButEnb gates the simulated button presses sent through PrepareSimButton. Each
' NumericUpDown here is paired with a TrackBar. Setting a numeric's Value raises its ValueChanged
' handler, which writes back to the bar. A bar only raises Scroll on user input, so the mirroring
' settles after one round. Limit changes then refresh labels through MainsVoltLimLblSet or
' MainsFrqLimLblSet.
Imports D9001D.ModBusRam

Namespace D9001D
Partial Public Class MainFrm_D300
    Inherits System.Windows.Forms.Form

#Region "Panel Area"

    ''' <summary>
    ''' Restores the released image for the Auto button from LED slot 10 of MBVariable.DevLedSts.
    ''' Index 0 is used when the LED reads zero, and index 2 when it reads anything else.
    ''' </summary>
    Private Sub Btn_Pnl_Auto_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Auto.MouseUp
        Try
            Dim GnSetLED As Integer = 0

            ' Any exception in this block, such as an index outside DevLedSts or AutoBtnImg, is
            ' caught and discarded, so the button keeps its current image.
            GnSetLED = MBVariable.DevLedSts(10)
            If GnSetLED = 0 Then
                Me.Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(0)
            Else
                Me.Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(2)
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Sends simulated button code 1 only while button simulation is enabled. Otherwise the click
    ''' has no effect beyond the image swaps.
    ''' </summary>
    Private Sub Btn_Pnl_Stop_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Pnl_Stop.Click
        If MBVariable.SimButEnb Then PrepareSimButton(1)
    End Sub

    ''' <summary>
    ''' Shows the pressed image for Stop. Pressed images use indices 1 and 3 and released images use
    ''' 0 and 2. The higher index of each pair is picked when LED slot 11 is non-zero.
    ''' </summary>
    Private Sub Btn_Pnl_Stop_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Stop.MouseDown
        Try
            Dim GnSetLED As Integer = 0

            GnSetLED = MBVariable.DevLedSts(11)
            If GnSetLED = 0 Then
                Me.Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(1)
            Else
                Me.Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(3)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Returns Stop to its released image. It reads the same LED slot 11 as MouseDown, so a lit LED
    ''' yields index 2 and an unlit one yields 0.
    ''' </summary>
    Private Sub Btn_Pnl_Stop_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Stop.MouseUp
        Try
            Dim GnSetLED As Integer = 0

            GnSetLED = MBVariable.DevLedSts(11)
            If GnSetLED = 0 Then
                Me.Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(0)
            Else
                Me.Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(2)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Sends simulated button code 18 when simulation is enabled.
    ''' </summary>
    Private Sub Btn_Pnl_Run_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Pnl_Run.Click
        If MBVariable.SimButEnb Then PrepareSimButton(18)
    End Sub

    ''' <summary>
    ''' Reads LED slot 9 for Run. A reading of 0 gives pressed image 1, and any other reading gives
    ''' 3.
    ''' </summary>
    Private Sub Btn_Pnl_Run_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Run.MouseDown
        Try
            Dim GnSetLED As Integer = 0

            GnSetLED = MBVariable.DevLedSts(9)
            If GnSetLED = 0 Then
                Me.Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(1)
            Else
                Me.Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(3)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' On release, Run goes back to image 0 or 2 by the same LED slot 9 test.
    ''' </summary>
    Private Sub Btn_Pnl_Run_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Run.MouseUp
        Try
            Dim GnSetLED As Integer = 0

            GnSetLED = MBVariable.DevLedSts(9)
            If GnSetLED = 0 Then
                Me.Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(0)
            Else
                Me.Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(2)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it runs only if it is attached to an event elsewhere.
    ''' </summary>
    Private Sub Btn_Pnl_Man_Click(sender As System.Object, e As System.EventArgs)
        If MBVariable.SimButEnb Then

            ' Code 2 is sent only when DeviceType is 1. For any other device type the click sends
            ' nothing, even with simulation enabled.
            If DeviceType = 1 Then PrepareSimButton(2)


        End If
    End Sub

#End Region


#Region "User Page PrmIx1 to 12"

    ''' <summary>
    ''' Each of the twelve selectors follows the same three steps for its zero-based slot: it keeps
    ''' the index in UsrPgPrmIxBuf, copies it to the matching numbered My.Settings entry, and passes
    ''' it to SetUsrPgSdwLblIx.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm1.SelectedIndexChanged
        If MBVariable.AllEvntEnb Then
            ' SelectedIndex is stored unchanged. When the combo has no selection it is -1, and
            ' that value goes into the buffer and the setting as well.
            UsrPgPrmIxBuf(0) = CmbBx_Scd_UsrPg_Prm1.SelectedIndex
            My.Settings.UsrPgPrmIx1 = UsrPgPrmIxBuf(0)
            ' The buffer slot is 0 for selector 1, so selector n always uses slot n - 1, both here
            ' and in the setting name.
            SetUsrPgSdwLblIx(0, UsrPgPrmIxBuf(0))
        End If
    End Sub

    ''' <summary>
    ''' Slot 1 and setting UsrPgPrmIx2. The body matches selector 1 apart from the slot.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm2_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm2.SelectedIndexChanged
        If MBVariable.AllEvntEnb Then
            UsrPgPrmIxBuf(1) = CmbBx_Scd_UsrPg_Prm2.SelectedIndex
            My.Settings.UsrPgPrmIx2 = UsrPgPrmIxBuf(1)
            SetUsrPgSdwLblIx(1, UsrPgPrmIxBuf(1))
        End If
    End Sub

    Private Sub CmbBx_Scd_UsrPg_Prm3_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm3.SelectedIndexChanged
        If MBVariable.AllEvntEnb Then
            UsrPgPrmIxBuf(2) = CmbBx_Scd_UsrPg_Prm3.SelectedIndex
            My.Settings.UsrPgPrmIx3 = UsrPgPrmIxBuf(2)
            SetUsrPgSdwLblIx(2, UsrPgPrmIxBuf(2))
        End If
    End Sub

    Private Sub CmbBx_Scd_UsrPg_Prm4_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm4.SelectedIndexChanged
        If MBVariable.AllEvntEnb Then
            UsrPgPrmIxBuf(3) = CmbBx_Scd_UsrPg_Prm4.SelectedIndex
            My.Settings.UsrPgPrmIx4 = UsrPgPrmIxBuf(3)
            SetUsrPgSdwLblIx(3, UsrPgPrmIxBuf(3))
        End If
    End Sub

    Private Sub CmbBx_Scd_UsrPg_Prm5_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm5.SelectedIndexChanged
        If MBVariable.AllEvntEnb Then
            UsrPgPrmIxBuf(4) = CmbBx_Scd_UsrPg_Prm5.SelectedIndex
            My.Settings.UsrPgPrmIx5 = UsrPgPrmIxBuf(4)
            SetUsrPgSdwLblIx(4, UsrPgPrmIxBuf(4))
        End If
    End Sub

    ''' <summary>
    ''' Slot 5 and setting UsrPgPrmIx6.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm6_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm6.SelectedIndexChanged
        If MBVariable.AllEvntEnb Then
            UsrPgPrmIxBuf(5) = CmbBx_Scd_UsrPg_Prm6.SelectedIndex
            My.Settings.UsrPgPrmIx6 = UsrPgPrmIxBuf(5)
            SetUsrPgSdwLblIx(5, UsrPgPrmIxBuf(5))
        End If
    End Sub

    Private Sub CmbBx_Scd_UsrPg_Prm7_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm7.SelectedIndexChanged
        If MBVariable.AllEvntEnb Then
            UsrPgPrmIxBuf(6) = CmbBx_Scd_UsrPg_Prm7.SelectedIndex
            My.Settings.UsrPgPrmIx7 = UsrPgPrmIxBuf(6)
            SetUsrPgSdwLblIx(6, UsrPgPrmIxBuf(6))
        End If
    End Sub

    Private Sub CmbBx_Scd_UsrPg_Prm8_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm8.SelectedIndexChanged
        If MBVariable.AllEvntEnb Then
            UsrPgPrmIxBuf(7) = CmbBx_Scd_UsrPg_Prm8.SelectedIndex
            My.Settings.UsrPgPrmIx8 = UsrPgPrmIxBuf(7)
            SetUsrPgSdwLblIx(7, UsrPgPrmIxBuf(7))
        End If
    End Sub

    Private Sub CmbBx_Scd_UsrPg_Prm9_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm9.SelectedIndexChanged
        If MBVariable.AllEvntEnb Then
            UsrPgPrmIxBuf(8) = CmbBx_Scd_UsrPg_Prm9.SelectedIndex
            My.Settings.UsrPgPrmIx9 = UsrPgPrmIxBuf(8)
            SetUsrPgSdwLblIx(8, UsrPgPrmIxBuf(8))
        End If
    End Sub

    Private Sub CmbBx_Scd_UsrPg_Prm10_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm10.SelectedIndexChanged
        If MBVariable.AllEvntEnb Then
            UsrPgPrmIxBuf(9) = CmbBx_Scd_UsrPg_Prm10.SelectedIndex
            My.Settings.UsrPgPrmIx10 = UsrPgPrmIxBuf(9)
            SetUsrPgSdwLblIx(9, UsrPgPrmIxBuf(9))
        End If
    End Sub

    Private Sub CmbBx_Scd_UsrPg_Prm11_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm11.SelectedIndexChanged
        If MBVariable.AllEvntEnb Then
            UsrPgPrmIxBuf(10) = CmbBx_Scd_UsrPg_Prm11.SelectedIndex
            My.Settings.UsrPgPrmIx11 = UsrPgPrmIxBuf(10)
            SetUsrPgSdwLblIx(10, UsrPgPrmIxBuf(10))
        End If
    End Sub

    ''' <summary>
    ''' Last selector, slot 11 and setting UsrPgPrmIx12. UsrPgPrmIxBuf must have at least twelve
    ''' elements.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm12_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm12.SelectedIndexChanged
        If MBVariable.AllEvntEnb Then
            UsrPgPrmIxBuf(11) = CmbBx_Scd_UsrPg_Prm12.SelectedIndex
            My.Settings.UsrPgPrmIx12 = UsrPgPrmIxBuf(11)
            SetUsrPgSdwLblIx(11, UsrPgPrmIxBuf(11))
        End If
    End Sub

#End Region

#Region "Schedule Checked List Box"
    ''' <summary>
    ''' Checks every hour of Monday. Item index equals the hour, so the list must hold at least 24
    ''' items or SetItemChecked throws for the missing index.
    ''' </summary>
    Private Sub Btn_Schdl_MonAllOn_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Schdl_MonAllOn.Click
        If MBVariable.AllEvntEnb Then
            Dim hrs As Integer = 0
            For hrs = 0 To 23
                ' Each SetItemChecked call can raise the list's ItemCheck event, once per hour, so
                ' any handler on it runs up to 24 times.
                ChckdLBx_Cnfg_WklySch_Mon.SetItemChecked(hrs, True)
            Next

        End If
    End Sub
    ''' <summary>
    ''' Clears all 24 hourly entries of Monday with the same index range as the All On button.
    ''' </summary>
    Private Sub Btn_Schdl_MonAllOff_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Schdl_MonAllOff.Click
        If MBVariable.AllEvntEnb Then
            Dim hrs As Integer = 0
            For hrs = 0 To 23
                ChckdLBx_Cnfg_WklySch_Mon.SetItemChecked(hrs, False)
            Next

        End If
    End Sub

    ''' <summary>
    ''' The Tuesday through Sunday On and Off buttons repeat the Monday pair against their own day's
    ''' list.
    ''' </summary>
    Private Sub Btn_Schdl_TueAllOn_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Schdl_TueAllOn.Click
        If MBVariable.AllEvntEnb Then
            Dim hrs As Integer = 0
            For hrs = 0 To 23
                ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked(hrs, True)
            Next

        End If
    End Sub
    Private Sub Btn_Schdl_TueAllOff_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Schdl_TueAllOff.Click
        If MBVariable.AllEvntEnb Then
            Dim hrs As Integer = 0
            For hrs = 0 To 23
                ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked(hrs, False)
            Next

        End If
    End Sub

    Private Sub Btn_Schdl_WedAllOn_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Schdl_WedAllOn.Click
        If MBVariable.AllEvntEnb Then
            Dim hrs As Integer = 0
            For hrs = 0 To 23
                ChckdLBx_Cnfg_WklySch_Wed.SetItemChecked(hrs, True)
            Next

        End If
    End Sub
    Private Sub Btn_Schdl_WedAllOff_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Schdl_WedAllOff.Click
        If MBVariable.AllEvntEnb Then
            Dim hrs As Integer = 0
            For hrs = 0 To 23
                ChckdLBx_Cnfg_WklySch_Wed.SetItemChecked(hrs, False)
            Next

        End If
    End Sub

    Private Sub Btn_Schdl_ThuAllOn_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Schdl_ThuAllOn.Click
        If MBVariable.AllEvntEnb Then
            Dim hrs As Integer = 0
            For hrs = 0 To 23
                ChckdLBx_Cnfg_WklySch_Thu.SetItemChecked(hrs, True)
            Next

        End If
    End Sub
    Private Sub Btn_Schdl_ThuAllOff_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Schdl_ThuAllOff.Click
        If MBVariable.AllEvntEnb Then
            Dim hrs As Integer = 0
            For hrs = 0 To 23
                ChckdLBx_Cnfg_WklySch_Thu.SetItemChecked(hrs, False)
            Next

        End If
    End Sub

    Private Sub Btn_Schdl_FriAllOn_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Schdl_FriAllOn.Click
        If MBVariable.AllEvntEnb Then
            Dim hrs As Integer = 0
            For hrs = 0 To 23
                ChckdLBx_Cnfg_WklySch_Fri.SetItemChecked(hrs, True)
            Next

        End If
    End Sub

    ''' <summary>
    ''' Clears Friday hours 0 to 23.
    ''' </summary>
    Private Sub Btn_Schdl_FriAllOff_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Schdl_FriAllOff.Click
        If MBVariable.AllEvntEnb Then
            Dim hrs As Integer = 0
            For hrs = 0 To 23
                ChckdLBx_Cnfg_WklySch_Fri.SetItemChecked(hrs, False)
            Next

        End If
    End Sub

    Private Sub Btn_Schdl_SatAllOn_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Schdl_SatAllOn.Click
        If MBVariable.AllEvntEnb Then
            Dim hrs As Integer = 0
            For hrs = 0 To 23
                ChckdLBx_Cnfg_WklySch_Sat.SetItemChecked(hrs, True)
            Next

        End If
    End Sub

    Private Sub Btn_Schdl_SatAllOff_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Schdl_SatAllOff.Click
        If MBVariable.AllEvntEnb Then
            Dim hrs As Integer = 0
            For hrs = 0 To 23
                ChckdLBx_Cnfg_WklySch_Sat.SetItemChecked(hrs, False)
            Next

        End If
    End Sub

    Private Sub Btn_Schdl_SunAllOn_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Schdl_SunAllOn.Click
        If MBVariable.AllEvntEnb Then
            Dim hrs As Integer = 0
            For hrs = 0 To 23
                ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked(hrs, True)
            Next

        End If
    End Sub

    ''' <summary>
    ''' Clears Sunday hours 0 to 23.
    ''' </summary>
    Private Sub Btn_Schdl_SunAllOff_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Schdl_SunAllOff.Click
        If MBVariable.AllEvntEnb Then
            Dim hrs As Integer = 0
            For hrs = 0 To 23
                ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked(hrs, False)
            Next

        End If
    End Sub
#End Region

#Region "Nunmeric & Track Bar Mains"

#Region "Under Volt & Over Volt"
    ''' <summary>
    ''' Shared by the low and high mains voltage numerics. It tells them apart by control name, so
    ''' renaming either control in the designer stops this branch logic from matching.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_VltLim_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_MnHVltLim.ValueChanged, NumUpDwn_Cnfg_MnLVltLim.ValueChanged
        If MBVariable.AllEvntEnb Then
            Dim LcNum As NumericUpDown
            Dim LcDblVal As Double
            Dim LcNumName As String

            ' The cast assumes the sender is a NumericUpDown. Only the two listed controls are
            ' wired to this handler.
            LcNum = sender
            LcDblVal = Convert.ToDouble(LcNum.Value)
            LcNumName = LcNum.Name
            If LcNumName = "NumUpDwn_Cnfg_MnLVltLim" Then
                ' The bar stores tenths of a volt. For example, 207.5 becomes 2075. The bar's
                ' Maximum must cover ten times the numeric's range, or the assignment throws.
                TrckBr_Cnfg_MnLVltLim.Value = LcDblVal * 10
                ' Keeps low strictly under high. With high at 240.0 and low raised to 240.0, high
                ' is pushed to 240.1. That fires this handler again for the high control, which
                ' moves its bar to 2401 and refreshes label 1. Its own check then fails, since
                ' 240.1 > 240.0.
                If LcDblVal >= Convert.ToDouble(NumUpDwn_Cnfg_MnHVltLim.Value) Then NumUpDwn_Cnfg_MnHVltLim.Value = LcDblVal + 0.1
                ' Label 0 belongs to the low limit, and label 2 is refreshed as well because a
                ' low-limit change also affects it. The voltage drop handlers use the same label
                ' 2.
                MainsVoltLimLblSet(0)
                MainsVoltLimLblSet(2)
            ElseIf LcNumName = "NumUpDwn_Cnfg_MnHVltLim" Then
                TrckBr_Cnfg_MnHVltLim.Value = LcDblVal * 10
                ' Mirror rule for the high side. Lowering high to or below low drags low to 0.1
                ' under it, and that re-enters this handler through the low branch.
                If LcDblVal <= Convert.ToDouble(NumUpDwn_Cnfg_MnLVltLim.Value) Then NumUpDwn_Cnfg_MnLVltLim.Value = LcDblVal - 0.1
                MainsVoltLimLblSet(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs only on user dragging. Setting a TrackBar's Value in code does not raise Scroll, so the
    ''' numeric-to-bar writes above cannot loop back here.
    ''' </summary>
    Private Sub TrckBr_Cnfg_VltLim_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_MnHVltLim.Scroll, TrckBr_Cnfg_MnLVltLim.Scroll
        If MBVariable.AllEvntEnb Then
            Dim LcTrkBr As TrackBar
            Dim LcDblVal As Double
            Dim LcTrkName As String

            LcTrkBr = sender
            LcDblVal = LcTrkBr.Value
            LcTrkName = LcTrkBr.Name
            If LcTrkName = "TrckBr_Cnfg_MnLVltLim" Then
                ' Dividing by 10 turns the bar position back into volts. For example, 2075 gives
                ' 207.5. This assignment raises the numeric's ValueChanged, and that handler
                ' enforces the low/high ordering, so it is not repeated here.
                NumUpDwn_Cnfg_MnLVltLim.Value = LcDblVal / 10
                MainsVoltLimLblSet(0)
                ' Labels 0 and 2 are refreshed here and then again inside the numeric's handler,
                ' which is harmless because the same values are redrawn.
                MainsVoltLimLblSet(2)
            ElseIf LcTrkName = "TrckBr_Cnfg_MnHVltLim" Then

                NumUpDwn_Cnfg_MnHVltLim.Value = LcDblVal / 10
                MainsVoltLimLblSet(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The voltage drop value also uses a ×10 bar scale and only updates label 2.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MnVltDrp_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_MnVltDrp.ValueChanged
        If MBVariable.AllEvntEnb Then
            ' Decimal times 10 is narrowed to the Integer bar position. A value of 12.3 gives 123.
            TrckBr_Cnfg_MnVltDrp.Value = NumUpDwn_Cnfg_MnVltDrp.Value * 10
            MainsVoltLimLblSet(2)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_MnVltDrp_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_MnVltDrp.Scroll
        If MBVariable.AllEvntEnb Then
            ' CDec keeps the division exact in Decimal, so 123 becomes exactly 12.3 with no
            ' floating-point residue.
            NumUpDwn_Cnfg_MnVltDrp.Value = CDec(TrckBr_Cnfg_MnVltDrp.Value) / 10
            MainsVoltLimLblSet(2)
        End If
    End Sub

    ''' <summary>
    ''' The voltage fail timer uses a 1:1 scale on its bar. The same value is also copied into
    ''' NumUpDwn_Cnfg_MnVltFl_Tmr, so two numerics show one setting.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MnVltFl_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_MnVltFl.ValueChanged
        If MBVariable.AllEvntEnb Then
            TrckBr_Cnfg_MnVltFl.Value = NumUpDwn_Cnfg_MnVltFl.Value
            NumUpDwn_Cnfg_MnVltFl_Tmr.Value = NumUpDwn_Cnfg_MnVltFl.Value
        End If

    End Sub

    ''' <summary>
    ''' Dragging the fail bar writes to both numerics. The first write re-enters the ValueChanged
    ''' handler above, which copies the value to the timer numeric again.
    ''' </summary>
    Private Sub TrckBr_Cnfg_MnVltFl_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_MnVltFl.Scroll
        If MBVariable.AllEvntEnb Then
            NumUpDwn_Cnfg_MnVltFl.Value = TrckBr_Cnfg_MnVltFl.Value
            NumUpDwn_Cnfg_MnVltFl_Tmr.Value = TrckBr_Cnfg_MnVltFl.Value
        End If

    End Sub
#End Region

#Region "Under Frq & Over Frq Limit"
    ''' <summary>
    ''' Frequency limits follow the voltage-limit pattern: they are matched by control name, shown
    ''' at ×10 on the bars, and low is kept strictly below high.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MnFrqLim_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_FrqHLim.ValueChanged, NumUpDwn_Cnfg_FrqLLim.ValueChanged
        If MBVariable.AllEvntEnb Then
            Dim LcNum As NumericUpDown
            Dim LcDblVal As Double
            Dim LcNumName As String

            LcNum = sender
            LcDblVal = Convert.ToDouble(LcNum.Value)
            LcNumName = LcNum.Name
            ' A low frequency of 49.5 sets the bar to 495. If high is 49.5 or less it is raised to
            ' 49.6, which re-enters this handler on the high branch.
            If LcNumName = "NumUpDwn_Cnfg_FrqLLim" Then
                TrckBr_Cnfg_FrqLLim.Value = LcDblVal * 10
                If LcDblVal >= Convert.ToDouble(NumUpDwn_Cnfg_FrqHLim.Value) Then NumUpDwn_Cnfg_FrqHLim.Value = LcDblVal + 0.1

                ' Only frequency label 0 changes here. Unlike the voltage handler, no shared third
                ' label is refreshed.
                MainsFrqLimLblSet(0)
            ElseIf LcNumName = "NumUpDwn_Cnfg_FrqHLim" Then
                TrckBr_Cnfg_FrqHLim.Value = LcDblVal * 10
                ' Lowering high to or below low drops low to 0.1 under it. For example, high 50.0
                ' over low 50.0 gives low 49.9.
                If LcDblVal <= Convert.ToDouble(NumUpDwn_Cnfg_FrqLLim.Value) Then NumUpDwn_Cnfg_FrqLLim.Value = LcDblVal - 0.1

                MainsFrqLimLblSet(1)
            End If

        End If
    End Sub

    ''' <summary>
    ''' User drags on either frequency bar are scaled by 1/10 into the numeric, which then enforces
    ''' the low/high ordering.
    ''' </summary>
    Private Sub TrckBr_Cnfg_MnFrqLim_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_FrqHLim.Scroll, TrckBr_Cnfg_FrqLLim.Scroll
        If MBVariable.AllEvntEnb Then
            Dim LcTrkBr As TrackBar
            Dim LcDblVal As Double
            Dim LcTrkName As String

            LcTrkBr = sender
            LcDblVal = LcTrkBr.Value
            LcTrkName = LcTrkBr.Name
            If LcTrkName = "TrckBr_Cnfg_FrqLLim" Then
                NumUpDwn_Cnfg_FrqLLim.Value = LcDblVal / 10
                MainsFrqLimLblSet(0)
            ElseIf LcTrkName = "TrckBr_Cnfg_FrqHLim" Then
                NumUpDwn_Cnfg_FrqHLim.Value = LcDblVal / 10
                MainsFrqLimLblSet(1)
            End If
        End If

    End Sub

    ''' <summary>
    ''' The frequency fail timer is mirrored 1:1 onto its bar and into NumUpDwn_Cnfg_MnFrqFl_Tmr,
    ''' like the voltage fail timer.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FrqFlTmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_FrqFlTmr.ValueChanged
        If MBVariable.AllEvntEnb Then


            TrckBr_Cnfg_FrqFlTmr.Value = NumUpDwn_Cnfg_FrqFlTmr.Value
            NumUpDwn_Cnfg_MnFrqFl_Tmr.Value = NumUpDwn_Cnfg_FrqFlTmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Writing to NumUpDwn_Cnfg_FrqFlTmr re-enters its ValueChanged handler. That handler sets the
    ''' bar to the value it already holds and copies to the second numeric again.
    ''' </summary>
    Private Sub TrckBr_Cnfg_FrqFlTmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_FrqFlTmr.Scroll
        If MBVariable.AllEvntEnb Then
            NumUpDwn_Cnfg_FrqFlTmr.Value = TrckBr_Cnfg_FrqFlTmr.Value
            NumUpDwn_Cnfg_MnFrqFl_Tmr.Value = TrckBr_Cnfg_FrqFlTmr.Value
        End If
    End Sub

    ''' <summary>
    ''' A plain 1:1 mirror with no label refresh. The numeric and bar ranges must match, or the
    ''' assignment throws when out of range.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_RbwRfrsh_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_RbwRfrsh.ValueChanged
        If MBVariable.AllEvntEnb Then

            TrckBr_Cnfg_RbwRfrsh.Value = NumUpDwn_Cnfg_RbwRfrsh.Value

        End If
    End Sub

    ''' <summary>
    ''' Copies the bar position to the numeric unchanged.
    ''' </summary>
    Private Sub TrckBr_Cnfg_RbwRfrsh_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_RbwRfrsh.Scroll
        If MBVariable.AllEvntEnb Then

            NumUpDwn_Cnfg_RbwRfrsh.Value = TrckBr_Cnfg_RbwRfrsh.Value

        End If
    End Sub

#End Region

    ''' <summary>
    ''' Rebuilds the ECU type list each time the engine brand changes. The list is cleared and
    ''' refilled from the string array for that brand.
    ''' </summary>
    Private Sub CmbBx_EngBrnd_J1939_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_EngBrnd_J1939.SelectedIndexChanged
        If MBVariable.AllEvntEnb Then

            Dim EngBrndStr As String
            ' SelectedItem is read as a String. With no selection it is Nothing, which matches no
            ' Case and so falls to the generic list.
            EngBrndStr = CmbBx_EngBrnd_J1939.SelectedItem
            ' Clearing first ensures the ECU list never mixes entries from two brands.
            CmbBx_EcuTyp_J1939.Items.Clear()
            Select Case EngBrndStr
                Case "Volvo"
                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939VolvoTypeStr)
                Case "Scania"

                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939ScaniaTypeStr)
                Case "Cummins"

                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939CumminsStr)
                Case "Perkins"

                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939PerkinsStr)
                Case "Deutz"

                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939DeutzStr)
                Case "MTU/MDEC"

                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939MTUMDECStr)
                Case "Iveco"

                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939IvecoStr)
                Case "Bosch"

                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939BoschStr)
                Case "Baudouin"

                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939BaudouinStr)
                Case "Hatz"

                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939HatzStr)
                Case "Doosan"

                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939DoosanStr)
                Case "Yanmar"

                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939YanmarStr)
                Case "Kohler"

                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939KohlerStr)
                Case "Wildcat"

                    ' The "Wildcat" brand entry loads the J1939ZenithStr array.
                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939ZenithStr)
                Case "Kubota"

                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939KubotaStr)
                Case "SDEC"

                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939SdecStr)
                Case "TEDOM"

                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939TedomStr)
                Case "C.Greaves"

                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939CGreavesStr)
                Case "Hyundai"

                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939HyundaiStr)
                Case "Lister Petter"

                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939ListerPetterStr)
                Case "Grupel"

                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939GrupelStr)
                ' Any brand text not listed, including an empty selection, gets the generic
                ' J1939EngineTypeStr list.
                Case Else

                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939EngineTypeStr)
            End Select
            ' Selecting index 0 needs the loaded array to have at least one entry, and it raises
            ' the ECU combo's own SelectedIndexChanged.
            CmbBx_EcuTyp_J1939.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Index 0 of the exercise-period combo disables the exercise-week controls, and any other
    ''' index enables them through ExrcsWeekEnable.
    ''' </summary>
    Private Sub CmbBx_Cnfg_MdExrPrd_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_Cnfg_MdExrPrd.SelectedIndexChanged
        If MBVariable.AllEvntEnb Then
            If CmbBx_Cnfg_MdExrPrd.SelectedIndex = 0 Then
                ExrcsWeekEnable(False)
            Else
                ExrcsWeekEnable(True)
            End If
        End If
    End Sub

#End Region

End Class
End Namespace
