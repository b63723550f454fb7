' Event handlers for a Windows Forms configuration screen: user-page parameter combos, weekly hour
' schedules, mains and generator limit controls, refresh periods, engine brand and exercise
' period. Each handler does nothing while AllEvntEnb is False, so code that loads values into
' these controls must clear it first to avoid the cascades below. Most limits are a NumericUpDown
' paired with a TrackBar. For voltage and frequency the TrackBar holds ten times the NumericUpDown
' value, so an integer can carry one decimal place. Timers and refresh periods copy the value
' unscaled. Writing a NumericUpDown value from inside a handler raises that control's own
' ValueChanged handler, which re-runs the ordering checks and label refreshes for it.
Imports System.IO.Ports ' For serial port

Imports System.Drawing.Printing.PrintDocument
Imports System.Drawing.Printing.PaperSize
Imports System.Drawing.Printing.PrinterResolution
Imports System.Drawing.Image
Imports System.Drawing.Imaging

Namespace D9001D
Partial Public Class MainFrm_D510
    Inherits System.Windows.Forms.Form

#Region "Schedule varialbes declaration"

#End Region

#Region "Autostart input variables declaration"

#End Region

#Region "Config-User Page variables declaration"

    ''' <summary>
    ''' Copies the combo's index into buffer slot 5 (combo number minus one), persists it as
    ''' UsrPgPrmIx6 and passes slot and index to SetUsrPgSdwLblIx. A cleared combo gives
    ''' SelectedIndex -1, which reaches all three unchanged.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm6_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm6.SelectedIndexChanged
        If AllEvntEnb = True Then
            ' The buffer is written first so the setting and the label call both read the same
            ' value from it.
            UsrPgPrmIxBuf(5) = CmbBx_Scd_UsrPg_Prm6.SelectedIndex
            My.Settings.UsrPgPrmIx6 = UsrPgPrmIxBuf(5)
            SetUsrPgSdwLblIx(5, UsrPgPrmIxBuf(5))
        End If
    End Sub

    ''' <summary>
    ''' Combo 7 maps to buffer slot 6 and setting UsrPgPrmIx7.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm7_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm7.SelectedIndexChanged
        If AllEvntEnb = True Then
            UsrPgPrmIxBuf(6) = CmbBx_Scd_UsrPg_Prm7.SelectedIndex
            My.Settings.UsrPgPrmIx7 = UsrPgPrmIxBuf(6)
            SetUsrPgSdwLblIx(6, UsrPgPrmIxBuf(6))
        End If
    End Sub

    ''' <summary>
    ''' Combo 8 maps to buffer slot 7 and setting UsrPgPrmIx8.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm8_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm8.SelectedIndexChanged
        If AllEvntEnb = True Then
            UsrPgPrmIxBuf(7) = CmbBx_Scd_UsrPg_Prm8.SelectedIndex
            My.Settings.UsrPgPrmIx8 = UsrPgPrmIxBuf(7)
            SetUsrPgSdwLblIx(7, UsrPgPrmIxBuf(7))
        End If
    End Sub

    ''' <summary>
    ''' Combo 9 maps to buffer slot 8 and setting UsrPgPrmIx9.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm9_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm9.SelectedIndexChanged
        If AllEvntEnb = True Then
            UsrPgPrmIxBuf(8) = CmbBx_Scd_UsrPg_Prm9.SelectedIndex
            My.Settings.UsrPgPrmIx9 = UsrPgPrmIxBuf(8)
            SetUsrPgSdwLblIx(8, UsrPgPrmIxBuf(8))
        End If
    End Sub

    ''' <summary>
    ''' Combo 10 maps to buffer slot 9 and setting UsrPgPrmIx10.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm10_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm10.SelectedIndexChanged
        If AllEvntEnb = True Then
            UsrPgPrmIxBuf(9) = CmbBx_Scd_UsrPg_Prm10.SelectedIndex
            My.Settings.UsrPgPrmIx10 = UsrPgPrmIxBuf(9)
            SetUsrPgSdwLblIx(9, UsrPgPrmIxBuf(9))
        End If
    End Sub

    ''' <summary>
    ''' Combo 11 maps to buffer slot 10 and setting UsrPgPrmIx11.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm11_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm11.SelectedIndexChanged
        If AllEvntEnb = True Then
            UsrPgPrmIxBuf(10) = CmbBx_Scd_UsrPg_Prm11.SelectedIndex
            My.Settings.UsrPgPrmIx11 = UsrPgPrmIxBuf(10)
            SetUsrPgSdwLblIx(10, UsrPgPrmIxBuf(10))
        End If
    End Sub

    ''' <summary>
    ''' Combo 12 maps to buffer slot 11 and setting UsrPgPrmIx12; a new combo needs its own slot,
    ''' setting name and label index kept in step.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm12_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm12.SelectedIndexChanged
        If AllEvntEnb = True Then
            UsrPgPrmIxBuf(11) = CmbBx_Scd_UsrPg_Prm12.SelectedIndex
            My.Settings.UsrPgPrmIx12 = UsrPgPrmIxBuf(11)
            SetUsrPgSdwLblIx(11, UsrPgPrmIxBuf(11))
        End If
    End Sub

#End Region

#Region "Config-Schedule page variables declaration"

    ''' <summary>
    ''' Checks items 0 to 23 of Monday's list, one per hour. The list must hold at least 24 items or
    ''' SetItemChecked throws ArgumentOutOfRangeException. Each call raises the list's ItemCheck
    ''' event. The handlers below repeat this for every day, on and off.
    ''' </summary>
    Private Sub Btn_Schdl_MonAllOn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Schdl_MonAllOn.Click
        If AllEvntEnb = True Then
            For hr As Integer = 0 To 23 Step 1
                ChckdLBx_Cnfg_WklySch_Mon.SetItemChecked(hr, True)
            Next hr
        End If
    End Sub

    ''' <summary>
    ''' Clears the same 24 hour items; any item past index 23 is left as it is.
    ''' </summary>
    Private Sub Btn_Schdl_MonAllOff_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Schdl_MonAllOff.Click
        If AllEvntEnb = True Then
            For hr As Integer = 0 To 23 Step 1
                ChckdLBx_Cnfg_WklySch_Mon.SetItemChecked(hr, False)
            Next hr
        End If
    End Sub

    Private Sub Btn_Schdl_TueAllOn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Schdl_TueAllOn.Click
        If AllEvntEnb = True Then
            For hr As Integer = 0 To 23 Step 1
                ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked(hr, True)
            Next hr
        End If
    End Sub

    Private Sub Btn_Schdl_TueAllOff_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Schdl_TueAllOff.Click
        If AllEvntEnb = True Then
            For hr As Integer = 0 To 23 Step 1
                ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked(hr, False)
            Next hr
        End If
    End Sub

    Private Sub Btn_Schdl_WedAllOn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Schdl_WedAllOn.Click
        If AllEvntEnb = True Then
            For hr As Integer = 0 To 23 Step 1
                ChckdLBx_Cnfg_WklySch_Wed.SetItemChecked(hr, True)
            Next hr
        End If
    End Sub

    Private Sub Btn_Schdl_WedAllOff_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Schdl_WedAllOff.Click
        If AllEvntEnb = True Then
            For hr As Integer = 0 To 23 Step 1
                ChckdLBx_Cnfg_WklySch_Wed.SetItemChecked(hr, False)
            Next hr
        End If
    End Sub

    Private Sub Btn_Schdl_ThuAllOn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Schdl_ThuAllOn.Click
        If AllEvntEnb = True Then
            For hr As Integer = 0 To 23 Step 1
                ChckdLBx_Cnfg_WklySch_Thu.SetItemChecked(hr, True)
            Next hr
        End If
    End Sub

    Private Sub Btn_Schdl_ThuAllOff_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Schdl_ThuAllOff.Click
        If AllEvntEnb = True Then
            For hr As Integer = 0 To 23 Step 1
                ChckdLBx_Cnfg_WklySch_Thu.SetItemChecked(hr, False)
            Next hr
        End If
    End Sub

    Private Sub Btn_Schdl_FriAllOn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Schdl_FriAllOn.Click
        If AllEvntEnb = True Then
            For hr As Integer = 0 To 23 Step 1
                ChckdLBx_Cnfg_WklySch_Fri.SetItemChecked(hr, True)
            Next hr
        End If
    End Sub

    Private Sub Btn_Schdl_FriAllOff_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Schdl_FriAllOff.Click
        If AllEvntEnb = True Then
            For hr As Integer = 0 To 23 Step 1
                ChckdLBx_Cnfg_WklySch_Fri.SetItemChecked(hr, False)
            Next hr
        End If
    End Sub

    Private Sub Btn_Schdl_SatAllOn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Schdl_SatAllOn.Click
        If AllEvntEnb = True Then
            For hr As Integer = 0 To 23 Step 1
                ChckdLBx_Cnfg_WklySch_Sat.SetItemChecked(hr, True)
            Next hr
        End If
    End Sub

    Private Sub Btn_Schdl_SatAllOff_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Schdl_SatAllOff.Click
        If AllEvntEnb = True Then
            For hr As Integer = 0 To 23 Step 1
                ChckdLBx_Cnfg_WklySch_Sat.SetItemChecked(hr, False)
            Next hr
        End If
    End Sub

    Private Sub Btn_Schdl_SunAllOn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Schdl_SunAllOn.Click
        If AllEvntEnb = True Then
            For hr As Integer = 0 To 23 Step 1
                ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked(hr, True)
            Next hr
        End If
    End Sub

    Private Sub Btn_Schdl_SunAllOff_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Schdl_SunAllOff.Click
        If AllEvntEnb = True Then
            For hr As Integer = 0 To 23 Step 1
                ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked(hr, False)
            Next hr
        End If
    End Sub

#End Region

#Region "Alarm limit settings variables declaration"

    ''' <summary>
    ''' Keeps the mains low voltage limit strictly below the high limit and mirrors each value into
    ''' its TrackBar at ten times scale.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_VltLim_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_MnHVltLim.ValueChanged, _
                                                                                                    NumUpDwn_Cnfg_MnLVltLim.ValueChanged
        If AllEvntEnb = True Then
            Dim Ctrl As NumericUpDown = DirectCast(sender, NumericUpDown)
            Dim NumVal As Double = Convert.ToDouble(Ctrl.Value)

            Select Case Ctrl.Name
                Case "NumUpDwn_Cnfg_MnLVltLim"
                    ' Example: 207.5 becomes 2075. The TrackBar's Minimum and Maximum must cover
                    ' ten times the NumericUpDown range, or setting Value throws.
                    TrckBr_Cnfg_MnLVltLim.Value = CInt(NumVal * 10)
                    ' If low reaches or passes high, high is pushed to low + 0.1: low 230.0 with
                    ' high 230.0 gives high 230.1. That write re-enters this handler for the high
                    ' control, which moves its TrackBar to 2301 and refreshes label 1. Its own
                    ' check then finds high above low and stops. The pushed value must lie within
                    ' the high control's Maximum, or setting Value throws.
                    If NumVal >= Convert.ToDouble(NumUpDwn_Cnfg_MnHVltLim.Value) Then NumUpDwn_Cnfg_MnHVltLim.Value = (NumVal + 0.1)
                    ' Label 2 is refreshed on low-limit changes as well as on drop changes, so its
                    ' text depends on both values.
                    MainsVoltLimLblSet(0)
                    MainsVoltLimLblSet(2)

                Case "NumUpDwn_Cnfg_MnHVltLim"
                    TrckBr_Cnfg_MnHVltLim.Value = CInt(NumVal * 10)
                    ' Mirror rule: high 200.0 with low 200.0 pushes low to 199.9, which re-enters
                    ' this handler for the low control.
                    If NumVal <= Convert.ToDouble(NumUpDwn_Cnfg_MnLVltLim.Value) Then NumUpDwn_Cnfg_MnLVltLim.Value = (NumVal - 0.1)
                    MainsVoltLimLblSet(1) ' Mains High voltage limit

            End Select
        End If
    End Sub

    ''' <summary>
    ''' Divides the TrackBar integer by ten back into the NumericUpDown, so 2301 gives 230.1. That
    ''' write raises the ValueChanged handler above, where the low/high ordering is enforced.
    ''' Setting TrackBar.Value in code raises ValueChanged, not Scroll, so the echo back into the
    ''' TrackBar does not loop.
    ''' </summary>
    Private Sub TrckBr_Cnfg_VltLim_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_MnHVltLim.Scroll, _
                                                                                                      TrckBr_Cnfg_MnLVltLim.Scroll
        If AllEvntEnb = True Then
            Dim Ctrl As TrackBar = DirectCast(sender, TrackBar)
            Dim NumVal As Double = Ctrl.Value

            Select Case Ctrl.Name
                Case "TrckBr_Cnfg_MnLVltLim"
                    NumUpDwn_Cnfg_MnLVltLim.Value = NumVal / 10
                    ' These labels are refreshed here and again in the ValueChanged handler raised
                    ' by the line above.
                    MainsVoltLimLblSet(0)
                    MainsVoltLimLblSet(2)

                Case "TrckBr_Cnfg_MnHVltLim"
                    NumUpDwn_Cnfg_MnHVltLim.Value = NumVal / 10
                    MainsVoltLimLblSet(1) ' Mains High voltage limit

            End Select
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_MnVltDrp_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_MnVltDrp.ValueChanged
        If AllEvntEnb = True Then
            ' The Decimal value times ten is narrowed to Integer for the TrackBar: 1.5 gives 15.
            TrckBr_Cnfg_MnVltDrp.Value = NumUpDwn_Cnfg_MnVltDrp.Value * 10
            MainsVoltLimLblSet(2)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_MnVltDrp_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_MnVltDrp.Scroll
        If AllEvntEnb = True Then
            ' CDec keeps the division in Decimal, so 15 gives exactly 1.5.
            NumUpDwn_Cnfg_MnVltDrp.Value = CDec(TrckBr_Cnfg_MnVltDrp.Value) / 10
            MainsVoltLimLblSet(2)
        End If
    End Sub

    ''' <summary>
    ''' The fail timer is unscaled: one TrackBar step per unit. Narrowing Decimal to Integer rounds
    ''' away any fraction. The value is also copied into NumUpDwn_Cnfg_MnVltFl_Tmr, so both
    ''' NumericUpDowns match whichever control changed.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MnVltFl_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_MnVltFl.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_MnVltFl.Value = NumUpDwn_Cnfg_MnVltFl.Value
            NumUpDwn_Cnfg_MnVltFl_Tmr.Value = NumUpDwn_Cnfg_MnVltFl.Value
        End If
    End Sub

    ''' <summary>
    ''' Reverse direction; the first write raises the ValueChanged handler above, which repeats the
    ''' same two copies.
    ''' </summary>
    Private Sub TrckBr_Cnfg_MnVltFl_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_MnVltFl.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_MnVltFl.Value = TrckBr_Cnfg_MnVltFl.Value
            NumUpDwn_Cnfg_MnVltFl_Tmr.Value = TrckBr_Cnfg_MnVltFl.Value
        End If
    End Sub

    ''' <summary>
    ''' Applies the mains voltage two-limit rule to frequency with the same 0.1 gap. Example: low
    ''' 50.0 against high 50.0 pushes high to 50.1, and its TrackBar to 501. Unlike voltage, the low
    ''' case refreshes only label 0.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MnFrqLim_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FrqHLim.ValueChanged, _
                                                                                   NumUpDwn_Cnfg_FrqLLim.ValueChanged
        If AllEvntEnb = True Then
            Dim Ctrl As NumericUpDown = DirectCast(sender, NumericUpDown)
            Dim NumVal As Double = Convert.ToDouble(Ctrl.Value)

            Select Case Ctrl.Name
                Case "NumUpDwn_Cnfg_FrqLLim"
                    TrckBr_Cnfg_FrqLLim.Value = CInt(NumVal * 10)
                    If NumVal >= Convert.ToDouble(NumUpDwn_Cnfg_FrqHLim.Value) Then NumUpDwn_Cnfg_FrqHLim.Value = (NumVal + 0.1)
                    MainsFrqLimLblSet(0)

                Case "NumUpDwn_Cnfg_FrqHLim"
                    TrckBr_Cnfg_FrqHLim.Value = CInt(NumVal * 10)
                    If NumVal <= Convert.ToDouble(NumUpDwn_Cnfg_FrqLLim.Value) Then NumUpDwn_Cnfg_FrqLLim.Value = (NumVal - 0.1)
                    MainsFrqLimLblSet(1) ' Mains High Frequency limit

            End Select
        End If
    End Sub

    ''' <summary>
    ''' TrackBar 499 becomes 49.9 in the NumericUpDown, whose ValueChanged handler then enforces the
    ''' ordering.
    ''' </summary>
    Private Sub TrckBr_Cnfg_MnFrqLim_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FrqHLim.Scroll, _
                                                                                    TrckBr_Cnfg_FrqLLim.Scroll
        If AllEvntEnb = True Then
            Dim Ctrl As TrackBar = DirectCast(sender, TrackBar)
            Dim NumVal As Double = Ctrl.Value

            Select Case Ctrl.Name
                Case "TrckBr_Cnfg_FrqLLim"
                    NumUpDwn_Cnfg_FrqLLim.Value = NumVal / 10
                    MainsFrqLimLblSet(0)

                Case "TrckBr_Cnfg_FrqHLim"
                    NumUpDwn_Cnfg_FrqHLim.Value = NumVal / 10
                    MainsFrqLimLblSet(1) ' Mains High Frequency limit

            End Select
        End If
    End Sub

    ''' <summary>
    ''' Unscaled pair for the frequency fail timer. The value is also copied into
    ''' NumUpDwn_Cnfg_MnFrqFl_Tmr, as the voltage fail timer does.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FrqFlTmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FrqFlTmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_FrqFlTmr.Value = NumUpDwn_Cnfg_FrqFlTmr.Value
            NumUpDwn_Cnfg_MnFrqFl_Tmr.Value = NumUpDwn_Cnfg_FrqFlTmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Reverse direction; the first write re-enters the ValueChanged handler above.
    ''' </summary>
    Private Sub TrckBr_Cnfg_FrqFlTmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FrqFlTmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_FrqFlTmr.Value = TrckBr_Cnfg_FrqFlTmr.Value
            NumUpDwn_Cnfg_MnFrqFl_Tmr.Value = TrckBr_Cnfg_FrqFlTmr.Value
        End If
    End Sub

#End Region

#Region "Configuration-Settings page variables declaration"

    ''' <summary>
    ''' The settings-page pairs below use the same units on both controls with no scaling. Both
    ''' controls need matching ranges, since each value is assigned straight into the other and a
    ''' fraction is rounded to an integer.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_WebRfrsh_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_WebRfrsh.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_WebRfrsh.Value = NumUpDwn_Cnfg_WebRfrsh.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_WebRfrsh_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_WebRfrsh.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_WebRfrsh.Value = TrckBr_Cnfg_WebRfrsh.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_RbwRfrsh_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_RbwRfrsh.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_RbwRfrsh.Value = NumUpDwn_Cnfg_RbwRfrsh.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_RbwRfrsh_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_RbwRfrsh.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_RbwRfrsh.Value = TrckBr_Cnfg_RbwRfrsh.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_PingPeriod_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_PingPeriod.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_PingPeriod.Value = NumUpDwn_Cnfg_PingPeriod.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_PingPeriod_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_PingPeriod.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_PingPeriod.Value = TrckBr_Cnfg_PingPeriod.Value
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Rebuilds the ECU type list for the chosen engine brand: clear, add that brand's string
    ''' array, select the first entry. The brand is matched by exact string. An unlisted brand, or
    ''' no selection (SelectedItem is Nothing), falls to the generic J1939EngineTypeStr list.
    ''' </summary>
    Private Sub CmbBx_EngBrnd_J1939_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbBx_EngBrnd_J1939.SelectedIndexChanged
        If AllEvntEnb = True Then
            Dim ItemSel As String = CStr(CmbBx_EngBrnd_J1939.SelectedItem)

            ' Clearing first stops lists from earlier brands from piling up.
            CmbBx_EcuTyp_J1939.Items.Clear()

            Select Case ItemSel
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

                ' Catch-all for any brand string not named above.
                Case Else
                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939EngineTypeStr)

            End Select

            ' Every array used above must be non-empty, or setting SelectedIndex 0 throws. This
            ' also discards any earlier ECU choice whenever the brand changes.
            CmbBx_EcuTyp_J1939.SelectedIndex = 0

        End If
    End Sub

    ''' <summary>
    ''' Index 0 passes False to ExrcsWeekEnable. Any other index, including -1 when nothing is
    ''' selected, passes True.
    ''' </summary>
    Private Sub CmbBx_Cnfg_MdExrPrd_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbBx_Cnfg_MdExrPrd.SelectedIndexChanged
        If AllEvntEnb = True Then
            If CmbBx_Cnfg_MdExrPrd.SelectedIndex = 0 Then
                ExrcsWeekEnable(False)
            Else
                ExrcsWeekEnable(True)
            End If
        End If
    End Sub

#Region "Gen voltage settings variables declaration"

    ''' <summary>
    ''' Keeps four generator limits in strict order: low shutdown &lt; low warning &lt; high warning
    ''' &lt; high shutdown, at least 0.1 apart per neighbour. A limit on the wrong side is pushed to
    ''' the new value plus or minus 0.1 for each step of distance. Each write re-enters this handler
    ''' for that control, so later checks here see values already moved by those nested calls.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnVltLim_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLVltShd.ValueChanged, _
                                                                                                    NumUpDwn_Cnfg_GnLVltWrn.ValueChanged, _
                                                                                                    NumUpDwn_Cnfg_GnHVltWrn.ValueChanged, _
                                                                                                    NumUpDwn_Cnfg_GnHVltShd.ValueChanged
        If AllEvntEnb = True Then
            Dim Ctrl As NumericUpDown = DirectCast(sender, NumericUpDown)
            Dim NumVal As Double = Convert.ToDouble(Ctrl.Value)

            Select Case Ctrl.Name
                Case "NumUpDwn_Cnfg_GnLVltShd"
                    TrckBr_Cnfg_GnLVltShd.Value = CInt(NumVal * 10)
                    ' Example: low shutdown 250 with low warning 240, high warning 245 and high
                    ' shutdown 260. Low warning becomes 250.1, and its nested call pushes high
                    ' warning to 250.2. The next line then sees 250.2 and does nothing; high
                    ' shutdown stays 260.
                    If NumVal >= Convert.ToDouble(NumUpDwn_Cnfg_GnLVltWrn.Value) Then NumUpDwn_Cnfg_GnLVltWrn.Value = (NumVal + 0.1)
                    If NumVal >= Convert.ToDouble(NumUpDwn_Cnfg_GnHVltWrn.Value) Then NumUpDwn_Cnfg_GnHVltWrn.Value = (NumVal + 0.2)
                    If NumVal >= Convert.ToDouble(NumUpDwn_Cnfg_GnHVltShd.Value) Then NumUpDwn_Cnfg_GnHVltShd.Value = (NumVal + 0.3)
                    GensVoltLimLblSet(0) ' Generator Low voltage shutdown limit

                Case "NumUpDwn_Cnfg_GnLVltWrn"
                    TrckBr_Cnfg_GnLVltWrn.Value = CInt(NumVal * 10)
                    If NumVal >= Convert.ToDouble(NumUpDwn_Cnfg_GnHVltWrn.Value) Then NumUpDwn_Cnfg_GnHVltWrn.Value = (NumVal + 0.1)
                    If NumVal >= Convert.ToDouble(NumUpDwn_Cnfg_GnHVltShd.Value) Then NumUpDwn_Cnfg_GnHVltShd.Value = (NumVal + 0.2)
                    ' The middle limits check both directions, so a warning limit can push
                    ' shutdown limits on either side.
                    If NumVal <= Convert.ToDouble(NumUpDwn_Cnfg_GnLVltShd.Value) Then NumUpDwn_Cnfg_GnLVltShd.Value = (NumVal - 0.1)
                    GensVoltLimLblSet(1) ' Generator Low voltage warning limit

                Case "NumUpDwn_Cnfg_GnHVltWrn"
                    TrckBr_Cnfg_GnHVltWrn.Value = CInt(NumVal * 10)
                    If NumVal >= Convert.ToDouble(NumUpDwn_Cnfg_GnHVltShd.Value) Then NumUpDwn_Cnfg_GnHVltShd.Value = (NumVal + 0.1)
                    If NumVal <= Convert.ToDouble(NumUpDwn_Cnfg_GnLVltWrn.Value) Then NumUpDwn_Cnfg_GnLVltWrn.Value = (NumVal - 0.1)
                    ' Pushes two steps down because low warning sits between this value and low
                    ' shutdown.
                    If NumVal <= Convert.ToDouble(NumUpDwn_Cnfg_GnLVltShd.Value) Then NumUpDwn_Cnfg_GnLVltShd.Value = (NumVal - 0.2)
                    GensVoltLimLblSet(2) ' Generator High voltage warning limit

                Case "NumUpDwn_Cnfg_GnHVltShd"
                    TrckBr_Cnfg_GnHVltShd.Value = CInt(NumVal * 10)
                    ' Example: high shutdown 200 with high warning 210, low warning 205 and low
                    ' shutdown 190. High warning becomes 199.9, and its nested call pushes low
                    ' warning to 199.8. Low shutdown 190 is already below, so it stays.
                    If NumVal <= Convert.ToDouble(NumUpDwn_Cnfg_GnHVltWrn.Value) Then NumUpDwn_Cnfg_GnHVltWrn.Value = (NumVal - 0.1)
                    If NumVal <= Convert.ToDouble(NumUpDwn_Cnfg_GnLVltWrn.Value) Then NumUpDwn_Cnfg_GnLVltWrn.Value = (NumVal - 0.2)
                    If NumVal <= Convert.ToDouble(NumUpDwn_Cnfg_GnLVltShd.Value) Then NumUpDwn_Cnfg_GnLVltShd.Value = (NumVal - 0.3)
                    GensVoltLimLblSet(3) ' Generator High voltage shutdown limit

            End Select
        End If
    End Sub

    ''' <summary>
    ''' Divides by ten into the matching NumericUpDown. Its ValueChanged handler above then enforces
    ''' the four-limit order and refreshes the label.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnVltLim_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnLVltShd.Scroll, _
                                                                                    TrckBr_Cnfg_GnLVltWrn.Scroll, _
                                                                                    TrckBr_Cnfg_GnHVltWrn.Scroll, _
                                                                                    TrckBr_Cnfg_GnHVltShd.Scroll
        If AllEvntEnb = True Then
            Dim Ctrl As TrackBar = DirectCast(sender, TrackBar)
            Dim NumVal As Double = Ctrl.Value

            Select Case Ctrl.Name
                Case "TrckBr_Cnfg_GnLVltShd"
                    NumUpDwn_Cnfg_GnLVltShd.Value = NumVal / 10
                    GensVoltLimLblSet(0) ' Generator Low voltage shutdown limit

                Case "TrckBr_Cnfg_GnLVltWrn"
                    NumUpDwn_Cnfg_GnLVltWrn.Value = NumVal / 10
                    GensVoltLimLblSet(1) ' Generator Low voltage warning limit

                Case "TrckBr_Cnfg_GnHVltWrn"
                    NumUpDwn_Cnfg_GnHVltWrn.Value = NumVal / 10
                    GensVoltLimLblSet(2) ' Generator High voltage warning limit

                Case "TrckBr_Cnfg_GnHVltShd"
                    NumUpDwn_Cnfg_GnHVltShd.Value = NumVal / 10
                    GensVoltLimLblSet(3) ' Generator High voltage shutdown limit

            End Select
        End If
    End Sub

    ''' <summary>
    ''' Unscaled fail timer pair. The value is also copied into NumUpDwn_Cnfg_GnVltFl_Tmr so both
    ''' NumericUpDowns stay equal.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnVltFlTmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnVltFlTmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnVltFlTmr.Value = NumUpDwn_Cnfg_GnVltFlTmr.Value
            NumUpDwn_Cnfg_GnVltFl_Tmr.Value = NumUpDwn_Cnfg_GnVltFlTmr.Value
        End If
    End Sub

#End Region

#Region "Configuration-SNMP Detail settings page variables declaration"

#End Region

#Region "Display time and slots variables details"

#End Region

 End Class
End Namespace
