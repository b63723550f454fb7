' Handles the form's front-panel buttons, the user-page parameter selectors, the weekly schedule
' shortcuts and the mains, refresh and J1939 configuration controls. Most handlers first check
' AllEvntEnb, so while it is False, setting these controls in code saves nothing, mirrors nothing
' and pushes no limits. The panel button image handlers instead read DevLedSts and swallow any
' exception. Paired NumericUpDown and TrackBar controls mirror each other, and values in tenths
' are scaled by 10 to fit the track bar's integer positions. A numeric change made from a track
' bar scroll runs the numeric handler again. Selector choices go both into UsrPgPrmIxBuf and into
' My.Settings.
Namespace D9001D
Partial Public Class MainFrm_D200MK2
    Inherits System.Windows.Forms.Form
    '---------------------------------------------------------------------------------------------------------------------------
    Private Sub Btn_Pnl_Auto_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Auto.MouseUp
        ' Picks the released-state image for the Auto button from DevLedSts slot 10, with no
        ' AllEvntEnb check. The Try with an empty Catch drops any failure, such as an index
        ' outside DevLedSts or the image array, and the previous image stays in place.
        Try
            Dim AutoLedSts As Integer = 0
            AutoLedSts = DevLedSts(10)
            ' Any nonzero status counts as lit, so a status of 1 or 255 both select AutoBtnImg(2),
            ' and only exactly 0 selects AutoBtnImg(0).
            If AutoLedSts = 0 Then Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(0) Else Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(2)
        Catch ex As Exception

        End Try
    End Sub
    '---------------------------------------------------------------------------------------------------------------------------
    Private Sub Btn_Pnl_Stop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Stop.Click
        ' Passes code 1 to PrepareSimButton only while SimButEnb is True. With it False, a click
        ' on Stop does nothing here.
        If SimButEnb Then PrepareSimButton(1)
    End Sub
    '---------------------------------------------------------------------------------------------------------------------------
    Private Sub Btn_Pnl_Stop_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Stop.MouseDown
        ' The button image arrays come in pairs per LED state. Index 1 is the pressed image for
        ' status 0 and index 3 is the pressed image for any other status, matching the released
        ' images 0 and 2 chosen on mouse-up. Stop reads slot 11 of DevLedSts.
        Try
            Dim StopLedSts As Integer = 0
            StopLedSts = DevLedSts(11)
            If StopLedSts = 0 Then Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(1) Else Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(3)
        Catch ex As Exception

        End Try
    End Sub
    '---------------------------------------------------------------------------------------------------------------------------
    Private Sub Btn_Pnl_Stop_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Stop.MouseUp
        ' The status is read again at release rather than remembered from mouse-down. If slot 11
        ' changed while the button was held, the released image follows the new value: status 0 at
        ' release gives StopBtnImg(0), anything else StopBtnImg(2).
        Try
            Dim StopLedSts As Integer = 0
            StopLedSts = DevLedSts(11)
            If StopLedSts = 0 Then Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(0) Else Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(2)
        Catch ex As Exception

        End Try
    End Sub
    '---------------------------------------------------------------------------------------------------------------------------
    Private Sub Btn_Pnl_Run_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Run.Click
        ' Run sends code 18 under the same SimButEnb gate as Stop.
        If SimButEnb Then PrepareSimButton(18)
    End Sub
    '---------------------------------------------------------------------------------------------------------------------------
    Private Sub Btn_Pnl_Run_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Run.MouseDown
        ' Uses the same pressed-image rule as Stop, but the status comes from slot 9: 0 gives
        ' RunBtnImg(1), anything else RunBtnImg(3).
        Try
            Dim RunLedSts As Integer = 0
            RunLedSts = DevLedSts(9)
            If RunLedSts = 0 Then Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(1) Else Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(3)
        Catch ex As Exception

        End Try
    End Sub
    '---------------------------------------------------------------------------------------------------------------------------
    Private Sub Btn_Pnl_Run_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Run.MouseUp
        ' Released image for Run: status 0 in slot 9 gives RunBtnImg(0), otherwise RunBtnImg(2).
        Try
            Dim RunLedSts As Integer = 0
            RunLedSts = DevLedSts(9)
            If RunLedSts = 0 Then Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(0) Else Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(2)
        Catch ex As Exception

        End Try
    End Sub
    '---------------------------------------------------------------------------------------------------------------------------
    Private Sub Btn_Pnl_Man_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Both conditions must hold before PrepareSimButton(2) runs: SimButEnb True and DeviceType
        ' equal to 1. Any other device type makes the click do nothing.
        If SimButEnb Then
            If DeviceType = 1 Then
                PrepareSimButton(2)
            End If
        End If
    End Sub
    '---------------------------------------------------------------------------------------------------------------------------
    Private Sub CmbBx_Scd_UsrPg_Prm1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm1.SelectedIndexChanged
        ' Each of the twelve selector handlers follows one pattern. Selector n writes slot n-1 of
        ' UsrPgPrmIxBuf and the matching UsrPgPrmIxn setting, then calls SetUsrPgSdwLblIx with
        ' that slot and the index. Selections made while AllEvntEnb is False leave both the buffer
        ' and the settings untouched.
        If AllEvntEnb Then
            ' SelectedIndex is -1 when nothing is selected, and that value is stored unchanged.
            ' Picking the fourth entry stores 3.
            UsrPgPrmIxBuf(0) = CmbBx_Scd_UsrPg_Prm1.SelectedIndex
            My.Settings.UsrPgPrmIx1 = UsrPgPrmIxBuf(0)
            ' The buffer is written before SetUsrPgSdwLblIx runs, so the call sees the new value
            ' whether it uses its arguments or reads UsrPgPrmIxBuf.
            SetUsrPgSdwLblIx((0), (UsrPgPrmIxBuf(0)))
        End If
    End Sub
    '-----------------------------------------------------------------------------------------------------------------------------
    Private Sub CmbBx_Scd_UsrPg_Prm2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm2.SelectedIndexChanged
        If AllEvntEnb Then
            ' Slot 1 and UsrPgPrmIx2 belong to the second selector. In every selector handler
            ' here, the slot is one less than the number in the control and setting names.
            UsrPgPrmIxBuf(1) = CmbBx_Scd_UsrPg_Prm2.SelectedIndex
            My.Settings.UsrPgPrmIx2 = UsrPgPrmIxBuf(1)
            SetUsrPgSdwLblIx((1), (UsrPgPrmIxBuf(1)))
        End If
    End Sub
    '-----------------------------------------------------------------------------------------------------------------------------
    Private Sub CmbBx_Scd_UsrPg_Prm3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm3.SelectedIndexChanged
        If AllEvntEnb Then
            ' Worked example: choosing entry 5 gives UsrPgPrmIxBuf(2) = 5, UsrPgPrmIx3 = 5 and
            ' SetUsrPgSdwLblIx(2, 5).
            UsrPgPrmIxBuf(2) = CmbBx_Scd_UsrPg_Prm3.SelectedIndex
            My.Settings.UsrPgPrmIx3 = UsrPgPrmIxBuf(2)
            SetUsrPgSdwLblIx((2), (UsrPgPrmIxBuf(2)))
        End If

    End Sub
    '-----------------------------------------------------------------------------------------------------------------------------
    Private Sub CmbBx_Scd_UsrPg_Prm4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm4.SelectedIndexChanged
        If AllEvntEnb Then
            UsrPgPrmIxBuf(3) = CmbBx_Scd_UsrPg_Prm4.SelectedIndex
            My.Settings.UsrPgPrmIx4 = UsrPgPrmIxBuf(3)
            SetUsrPgSdwLblIx((3), (UsrPgPrmIxBuf(3)))
        End If
    End Sub
    '-----------------------------------------------------------------------------------------------------------------------------
    Private Sub CmbBx_Scd_UsrPg_Prm5_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm5.SelectedIndexChanged
        If AllEvntEnb Then
            UsrPgPrmIxBuf(4) = CmbBx_Scd_UsrPg_Prm5.SelectedIndex
            My.Settings.UsrPgPrmIx5 = UsrPgPrmIxBuf(4)
            SetUsrPgSdwLblIx((4), (UsrPgPrmIxBuf(4)))
        End If
    End Sub
    '-----------------------------------------------------------------------------------------------------------------------------
    Private Sub CmbBx_Scd_UsrPg_Prm6_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm6.SelectedIndexChanged
        If AllEvntEnb Then
            ' Sixth selector: slot 5 and UsrPgPrmIx6. If the buffer holds fewer than six entries,
            ' this assignment throws IndexOutOfRangeException, because the handler has no Try.
            UsrPgPrmIxBuf(5) = CmbBx_Scd_UsrPg_Prm6.SelectedIndex
            My.Settings.UsrPgPrmIx6 = UsrPgPrmIxBuf(5)
            SetUsrPgSdwLblIx((5), (UsrPgPrmIxBuf(5)))
        End If
    End Sub
    '-----------------------------------------------------------------------------------------------------------------------------
    Private Sub CmbBx_Scd_UsrPg_Prm7_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm7.SelectedIndexChanged
        If AllEvntEnb Then
            UsrPgPrmIxBuf(6) = CmbBx_Scd_UsrPg_Prm7.SelectedIndex
            My.Settings.UsrPgPrmIx7 = UsrPgPrmIxBuf(6)
            SetUsrPgSdwLblIx((6), (UsrPgPrmIxBuf(6)))
        End If
    End Sub
    '-----------------------------------------------------------------------------------------------------------------------------
    Private Sub CmbBx_Scd_UsrPg_Prm8_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm8.SelectedIndexChanged
        If AllEvntEnb Then
            UsrPgPrmIxBuf(7) = CmbBx_Scd_UsrPg_Prm8.SelectedIndex
            My.Settings.UsrPgPrmIx8 = UsrPgPrmIxBuf(7)
            SetUsrPgSdwLblIx((7), (UsrPgPrmIxBuf(7)))
        End If
    End Sub
    '-----------------------------------------------------------------------------------------------------------------------------
    Private Sub CmbBx_Scd_UsrPg_Prm9_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm9.SelectedIndexChanged
        If AllEvntEnb Then
            ' Ninth selector: slot 8 and UsrPgPrmIx9, with the same store-then-call order.
            UsrPgPrmIxBuf(8) = CmbBx_Scd_UsrPg_Prm9.SelectedIndex
            My.Settings.UsrPgPrmIx9 = UsrPgPrmIxBuf(8)
            SetUsrPgSdwLblIx((8), (UsrPgPrmIxBuf(8)))
        End If
    End Sub
    '-----------------------------------------------------------------------------------------------------------------------------
    Private Sub CmbBx_Scd_UsrPg_Prm10_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm10.SelectedIndexChanged
        If AllEvntEnb Then
            UsrPgPrmIxBuf(9) = CmbBx_Scd_UsrPg_Prm10.SelectedIndex
            My.Settings.UsrPgPrmIx10 = UsrPgPrmIxBuf(9)
            SetUsrPgSdwLblIx((9), (UsrPgPrmIxBuf(9)))
        End If
    End Sub
    '-----------------------------------------------------------------------------------------------------------------------------
    Private Sub CmbBx_Scd_UsrPg_Prm11_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm11.SelectedIndexChanged
        If AllEvntEnb Then
            UsrPgPrmIxBuf(10) = CmbBx_Scd_UsrPg_Prm11.SelectedIndex
            My.Settings.UsrPgPrmIx11 = UsrPgPrmIxBuf(10)
            SetUsrPgSdwLblIx((10), (UsrPgPrmIxBuf(10)))
        End If
    End Sub
    '-----------------------------------------------------------------------------------------------------------------------------
    Private Sub CmbBx_Scd_UsrPg_Prm12_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm12.SelectedIndexChanged
        If AllEvntEnb Then
            ' Last selector, slot 11, so UsrPgPrmIxBuf must hold at least 12 entries or this
            ' assignment throws IndexOutOfRangeException.
            UsrPgPrmIxBuf(11) = CmbBx_Scd_UsrPg_Prm12.SelectedIndex
            My.Settings.UsrPgPrmIx12 = UsrPgPrmIxBuf(11)
            SetUsrPgSdwLblIx((11), (UsrPgPrmIxBuf(11)))
        End If
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------
    Private Sub Btn_Schdl_MonAllOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_MonAllOn.Click
        ' Checks entries 0 to 23 of the Monday list, 24 in all. The list must hold at least 24
        ' items or SetItemChecked throws ArgumentOutOfRangeException. Items beyond 23 are left as
        ' they are.
        If AllEvntEnb Then
            Dim Chckint As Integer = 0
            For Chckint = 0 To 23
                ChckdLBx_Cnfg_WklySch_Mon.SetItemChecked(Chckint, True)
            Next
        End If
    End Sub
    '-------------------------------------------------------------------------------------------------------------------------------
    Private Sub Btn_Schdl_MonAllOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_MonAllOff.Click
        If AllEvntEnb Then
            Dim Chckint As Integer = 0
            For Chckint = 0 To 23
                ' Clears the same 24 Monday entries. Entries that are already unchecked stay
                ' unchecked.
                ChckdLBx_Cnfg_WklySch_Mon.SetItemChecked(Chckint, False)
            Next
        End If
    End Sub
    '-----------------------------------------------------------------------------------------------------------------------------
    Private Sub Btn_Schdl_TueAllOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_TueAllOn.Click
        If AllEvntEnb Then
            Dim Chckint As Integer = 0
            For Chckint = 0 To 23
                ' Same 0 to 23 sweep, applied to the Tuesday list.
                ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked(Chckint, True)
            Next
        End If
    End Sub
    '--------------------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub Btn_Schdl_TueAllOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_TueAllOff.Click
        If AllEvntEnb Then
            Dim Chckint As Integer = 0
            For Chckint = 0 To 23
                ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked(Chckint, False)
            Next
        End If
    End Sub
    '---------------------------------------------------------------------------------------------------------------------------------------
    Private Sub Btn_Schdl_WedAllOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_WedAllOn.Click
        If AllEvntEnb Then
            Dim Chckint As Integer = 0
            For Chckint = 0 To 23
                ' Wednesday uses the same fixed range of 24 items, whatever the list actually
                ' contains.
                ChckdLBx_Cnfg_WklySch_Wed.SetItemChecked(Chckint, True)
            Next
        End If
    End Sub
    '--------------------------------------------------------------------------------------------------------------------------------------
    Private Sub Btn_Schdl_WedAllOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_WedAllOff.Click
        If AllEvntEnb Then
            Dim Chckint As Integer = 0
            For Chckint = 0 To 23
                ChckdLBx_Cnfg_WklySch_Wed.SetItemChecked(Chckint, False)
            Next
        End If
    End Sub
    '--------------------------------------------------------------------------------------------------------------------------------------
    Private Sub Btn_Schdl_ThuAllOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_ThuAllOn.Click
        If AllEvntEnb Then
            Dim Chckint As Integer = 0
            For Chckint = 0 To 23
                ChckdLBx_Cnfg_WklySch_Thu.SetItemChecked(Chckint, True)
            Next
        End If
    End Sub
    '----------------------------------------------------------------------------
    Private Sub Btn_Schdl_ThuAllOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_ThuAllOff.Click
        If AllEvntEnb Then
            Dim Chckint As Integer = 0
            For Chckint = 0 To 23
                ChckdLBx_Cnfg_WklySch_Thu.SetItemChecked(Chckint, False)
            Next
        End If
    End Sub
    '----------------------------------------------------------------------------
    Private Sub Btn_Schdl_FriAllOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_FriAllOn.Click
        If AllEvntEnb Then
            Dim Chckint As Integer = 0
            For Chckint = 0 To 23
                ' Friday all-on. Each day has its own button pair and list, and no handler touches
                ' another day's list.
                ChckdLBx_Cnfg_WklySch_Fri.SetItemChecked(Chckint, True)
            Next
        End If
    End Sub
    '-------------------------------------------------------------------------------
    Private Sub Btn_Schdl_FriAllOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_FriAllOff.Click
        If AllEvntEnb Then
            Dim Chckint As Integer = 0
            For Chckint = 0 To 23
                ChckdLBx_Cnfg_WklySch_Fri.SetItemChecked(Chckint, False)
            Next
        End If
    End Sub
    '-------------------------------------------------------------------------------
    Private Sub Btn_Schdl_SatAllOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_SatAllOn.Click
        If AllEvntEnb Then
            Dim Chckint As Integer = 0
            For Chckint = 0 To 23
                ChckdLBx_Cnfg_WklySch_Sat.SetItemChecked(Chckint, True)
            Next
        End If
    End Sub
    '--------------------------------------------------------------------------------------------------
    Private Sub Btn_Schdl_SatAllOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_SatAllOff.Click
        If AllEvntEnb Then
            Dim Chckint As Integer = 0
            For Chckint = 0 To 23
                ChckdLBx_Cnfg_WklySch_Sat.SetItemChecked(Chckint, False)
            Next
        End If
    End Sub
    '---------------------------------------------------------------------------------
    Private Sub Btn_Schdl_SunAllOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_SunAllOn.Click
        If AllEvntEnb Then
            Dim Chckint As Integer = 0
            For Chckint = 0 To 23
                ' Sunday all-on, with the same 24-item precondition as the other days.
                ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked(Chckint, True)
            Next
        End If
    End Sub
    '-----------------------------------------------------------------------------------
    Private Sub Btn_Schdl_SunAllOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_SunAllOff.Click
        If AllEvntEnb Then
            Dim Chckint As Integer = 0
            For Chckint = 0 To 23
                ' Sunday all-off ends the fourteen day handlers, and each of them is gated by
                ' AllEvntEnb.
                ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked(Chckint, False)
            Next
        End If
    End Sub
    '------------------------------------------------------------------------------------------------
    Private Sub NumUpDwn_Cnfg_VltLim_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_MnLVltLim.ValueChanged, NumUpDwn_Cnfg_MnHVltLim.ValueChanged
        ' Serves both the low and the high voltage limit boxes and tells them apart by control
        ' Name, so a control with any other name matches no Case and nothing happens.
        If AllEvntEnb Then
            ' The implicit conversion of sender to NumericUpDown works because both handled events
            ' come from NumericUpDown controls.
            Dim nud As NumericUpDown = sender
            Dim Vlt As Double = Convert.ToDouble(nud.Value)
            Select Case nud.Name
                Case "NumUpDwn_Cnfg_MnLVltLim"
                    ' Track bars hold integers, so the value in tenths is scaled by 10: 207.5
                    ' becomes 2075. The track bar's Minimum and Maximum must cover the box range
                    ' times 10, or this assignment throws ArgumentOutOfRangeException.
                    TrckBr_Cnfg_MnLVltLim.Value = CInt(Vlt * 10)
                    ' Keeps low strictly below high. With low raised to 240.0 while high is 239.5,
                    ' high becomes 240.1. That change raises ValueChanged for the high box and
                    ' re-enters this handler, which moves the high track bar to 2401 and refreshes
                    ' label 1. Its own check then finds 240.1 above 240.0 and stops. A value above
                    ' the high box's Maximum throws.
                    If Vlt >= Convert.ToDouble(NumUpDwn_Cnfg_MnHVltLim.Value) Then NumUpDwn_Cnfg_MnHVltLim.Value = Vlt + 0.1
                    ' Label 2 is also refreshed by both drop handlers below, so it is redrawn
                    ' whenever either the low limit or the drop value changes.
                    MainsVoltLimLblSet(0)
                    MainsVoltLimLblSet(2)
                Case "NumUpDwn_Cnfg_MnHVltLim"
                    TrckBr_Cnfg_MnHVltLim.Value = CInt(Vlt * 10)
                    ' Mirror rule for the high box. Lowering high to 190.0 while low is 190.0
                    ' pushes low to 189.9. The low box's ValueChanged then re-enters here, sets
                    ' the low track bar to 1899 and refreshes labels 0 and 2.
                    If Vlt <= Convert.ToDouble(NumUpDwn_Cnfg_MnLVltLim.Value) Then NumUpDwn_Cnfg_MnLVltLim.Value = Vlt - 0.1
                    ' Only label 1 is refreshed directly for a high-limit change.
                    MainsVoltLimLblSet(1)
            End Select
        End If
    End Sub
    '-----------------------------------------------------------------------------------------------------
    Private Sub TrckBr_Cnfg_VltLim_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_MnLVltLim.Scroll, TrckBr_Cnfg_MnHVltLim.Scroll
        If AllEvntEnb Then
            ' As in the numeric handler, the two track bars are told apart by Name.
            Dim trk As TrackBar = sender
            Dim Vlt As Double = trk.Value
            Select Case trk.Name
                Case "TrckBr_Cnfg_MnLVltLim"
                    ' Dividing by 10 turns the position back into tenths: 2305 gives 230.5. When
                    ' the value differs, setting the box raises its ValueChanged, so the numeric
                    ' handler writes the same position back to this track bar and applies the
                    ' low/high push. This handler does no crossing check of its own.
                    NumUpDwn_Cnfg_MnLVltLim.Value = Vlt / 10
                    ' For a scroll that changes the value, the labels are refreshed twice: once
                    ' through the numeric handler and once here.
                    MainsVoltLimLblSet(0)
                    MainsVoltLimLblSet(2)
                Case "TrckBr_Cnfg_MnHVltLim"
                    NumUpDwn_Cnfg_MnHVltLim.Value = Vlt / 10
                    MainsVoltLimLblSet(1)
            End Select
        End If
    End Sub
    '---------------------------------------------------------------------------------------------------
    Private Sub NumUpDwn_Cnfg_MnVltDrp_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_MnVltDrp.ValueChanged
        If AllEvntEnb Then
            ' Drop uses the same tenths scaling: 12.5 becomes track position 125. Setting a track
            ' bar's Value in code does not raise Scroll, so the pair does not loop.
            TrckBr_Cnfg_MnVltDrp.Value = NumUpDwn_Cnfg_MnVltDrp.Value * 10
            MainsVoltLimLblSet(2)
        End If
    End Sub
    '--------------------------------------------------------------------------------------------------
    Private Sub TrckBr_Cnfg_MnVltDrp_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_MnVltDrp.Scroll
        If AllEvntEnb Then
            ' The 10D literal keeps the division in Decimal, so position 125 gives exactly 12.5
            ' for the box.
            NumUpDwn_Cnfg_MnVltDrp.Value = TrckBr_Cnfg_MnVltDrp.Value / 10D
            MainsVoltLimLblSet(2)
        End If
    End Sub
    '---------------------------------------------------------------------------------------------------
    Private Sub NumUpDwn_Cnfg_MnVltFl_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_MnVltFl.ValueChanged
        If AllEvntEnb Then
            ' This pair is not scaled: a box value of 5 moves the track bar to 5. The same value
            ' is copied into NumUpDwn_Cnfg_MnVltFl_Tmr, so the second box shows it too.
            TrckBr_Cnfg_MnVltFl.Value = NumUpDwn_Cnfg_MnVltFl.Value
            NumUpDwn_Cnfg_MnVltFl_Tmr.Value = NumUpDwn_Cnfg_MnVltFl.Value
        End If
    End Sub
    '---------------------------------------------------------------------------------------------------
    Private Sub TrckBr_Cnfg_MnVltFl_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_MnVltFl.Scroll
        If AllEvntEnb Then
            ' Scrolling copies the position into both boxes. The first box's own ValueChanged then
            ' writes the same value back to the track bar and the second box, which changes
            ' nothing further.
            NumUpDwn_Cnfg_MnVltFl.Value = TrckBr_Cnfg_MnVltFl.Value
            NumUpDwn_Cnfg_MnVltFl_Tmr.Value = TrckBr_Cnfg_MnVltFl.Value
        End If
    End Sub
    '--------------------------------------------------------------------------------------------------------------------------
    Private Sub NumUpDwn_Cnfg_MnFrqLim_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FrqLLim.ValueChanged, NumUpDwn_Cnfg_FrqHLim.ValueChanged
        If AllEvntEnb Then
            Dim nud As NumericUpDown = sender
            Dim Frq As Double = Convert.ToDouble(nud.Value)
            Select Case nud.Name
                Case "NumUpDwn_Cnfg_FrqLLim"
                    ' Frequency limits reuse the voltage scheme in tenths: 49.5 becomes 495.
                    TrckBr_Cnfg_FrqLLim.Value = CInt(Frq * 10)
                    ' Low at 50.0 with high at 50.0 pushes high to 50.1. The high box's re-entered
                    ' handler sets its track bar to 501 and refreshes label 1. Unlike the voltage
                    ' limits, there is no third label here.
                    If Frq >= Convert.ToDouble(NumUpDwn_Cnfg_FrqHLim.Value) Then NumUpDwn_Cnfg_FrqHLim.Value = Frq + 0.1
                    MainsFrqLimLblSet(0)
                Case "NumUpDwn_Cnfg_FrqHLim"
                    TrckBr_Cnfg_FrqHLim.Value = CInt(Frq * 10)
                    ' Lowering high to 45.0 with low at 45.2 pushes low to 44.9, and the low track
                    ' bar then follows at 449.
                    If Frq <= Convert.ToDouble(NumUpDwn_Cnfg_FrqLLim.Value) Then NumUpDwn_Cnfg_FrqLLim.Value = Frq - 0.1
                    MainsFrqLimLblSet(1)
            End Select
        End If
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------
    Private Sub TrckBr_Cnfg_MnFrqLim_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FrqLLim.Scroll, TrckBr_Cnfg_FrqHLim.Scroll
        If AllEvntEnb Then
            Dim trk As TrackBar = sender
            Dim Frq As Double = trk.Value
            Select Case trk.Name
                Case "TrckBr_Cnfg_FrqLLim"
                    ' Position 495 sets the low box to 49.5. The push that keeps low below high
                    ' happens in the numeric handler this assignment triggers.
                    NumUpDwn_Cnfg_FrqLLim.Value = Frq / 10
                    MainsFrqLimLblSet(0)
                Case "TrckBr_Cnfg_FrqHLim"
                    ' Position 501 sets the high box to 50.1, and its numeric handler then lowers
                    ' the low box if needed.
                    NumUpDwn_Cnfg_FrqHLim.Value = Frq / 10
                    MainsFrqLimLblSet(1)
            End Select
        End If
    End Sub
    '--------------------------------------------------------------------------------------------------------------------------------
    Private Sub NumUpDwn_Cnfg_FrqFlTmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FrqFlTmr.ValueChanged
        If AllEvntEnb Then
            ' A whole-unit pair, mirrored into NumUpDwn_Cnfg_MnFrqFl_Tmr in the same way as the
            ' NumUpDwn_Cnfg_MnVltFl pair above.
            TrckBr_Cnfg_FrqFlTmr.Value = NumUpDwn_Cnfg_FrqFlTmr.Value
            NumUpDwn_Cnfg_MnFrqFl_Tmr.Value = NumUpDwn_Cnfg_FrqFlTmr.Value
        End If
    End Sub
    '----------------------------------------------------------------------------------------------------
    Private Sub TrckBr_Cnfg_FrqFlTmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FrqFlTmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_FrqFlTmr.Value = TrckBr_Cnfg_FrqFlTmr.Value
            NumUpDwn_Cnfg_MnFrqFl_Tmr.Value = TrckBr_Cnfg_FrqFlTmr.Value
        End If
    End Sub
    '------------------------------------------------------------------------------------------------------------------
    Private Sub NumUpDwn_Cnfg_RbwRfrsh_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_RbwRfrsh.ValueChanged
        ' One-to-one mirror with no scaling. The box range must fit within the track bar range, or
        ' this assignment throws.
        If AllEvntEnb Then TrckBr_Cnfg_RbwRfrsh.Value = NumUpDwn_Cnfg_RbwRfrsh.Value
    End Sub
    '------------------------------------------------------------------------------------------------------------------
    Private Sub TrckBr_Cnfg_RbwRfrsh_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_RbwRfrsh.Scroll
        ' Moving the slider sets the box. The box's ValueChanged then writes the same value back
        ' to the track bar without raising Scroll.
        If AllEvntEnb Then NumUpDwn_Cnfg_RbwRfrsh.Value = TrckBr_Cnfg_RbwRfrsh.Value
    End Sub
    '-----------------------------------------------------------------------------------------------------------------
    Private Sub NumUpDwn_Cnfg_SNTP_RfrshRt_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_SNTP_RfrshRt.ValueChanged
        ' SNTP refresh pair, mirrored one to one in the same way.
        If AllEvntEnb Then TrckBr_Cnfg_SNTP_RfrshRt.Value = NumUpDwn_Cnfg_SNTP_RfrshRt.Value
    End Sub
    '---------------------------------------------------------------------------------------------------------
    Private Sub TrckBr_Cnfg_SNTP_RfrshRt_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Reverse direction of the SNTP pair, gated by AllEvntEnb like the rest.
        If AllEvntEnb Then NumUpDwn_Cnfg_SNTP_RfrshRt.Value = TrckBr_Cnfg_SNTP_RfrshRt.Value
    End Sub
    '--------------------------------------------------------------------------------------------------------
    Private Sub CmbBx_EngBrnd_J1939_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_EngBrnd_J1939.SelectedIndexChanged
        ' Rebuilds the ECU type list from the brand chosen in the engine brand box. The match is
        ' on the exact item text, so text that differs in case or spelling falls to the default
        ' list.
        If AllEvntEnb Then
            ' CType yields Nothing when no item is selected, which matches no brand and goes to
            ' Case Else.
            Dim EngBrndTxt As String = CType(CmbBx_EngBrnd_J1939.SelectedItem, String)
            ' Clearing first means each brand change replaces the list instead of appending to it.
            ' The clear also drops the previous selection.
            CmbBx_EcuTyp_J1939.Items.Clear()
            Select Case EngBrndTxt
                Case "Volvo"
                    CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939VolvoTypeStr)
                Case "Scania"
                    CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939ScaniaTypeStr)
                Case "Cummins"
                    CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939CumminsStr)
                Case "Perkins"
                    CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939PerkinsStr)
                Case "Deutz"
                    CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939DeutzStr)
                Case "MTU/MDEC"
                    CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939MTUMDECStr)
                Case "Iveco"
                    CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939IvecoStr)
                Case "Bosch"
                    CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939BoschStr)
                Case "Baudouin"
                    CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939BaudouinStr)
                Case "Hatz"
                    CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939HatzStr)
                Case "Doosan"
                    CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939DoosanStr)
                Case "Yanmar"
                    CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939YanmarStr)
                Case "Kohler"
                    CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939KohlerStr)
                Case "Wildcat"
                    CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939ZenithStr)
                Case "Kubota"
                    CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939KubotaStr)
                Case "SDEC"
                    CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939SdecStr)
                Case "TEDOM"
                    CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939TedomStr)
                Case "C.Greaves"
                    CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939CGreavesStr)
                Case "Hyundai"
                    CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939HyundaiStr)
                Case "Lister Petter"
                    CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939ListerPetterStr)
                Case "Grupel"
                    CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939GrupelStr)
                Case Else
                    ' Any brand not listed above, and no selection, gets
                    ' ModBusRam.J1939EngineTypeStr.
                    CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939EngineTypeStr)
            End Select
            ' Selects the first entry of the new list. The chosen array must therefore be
            ' non-empty, or this throws ArgumentOutOfRangeException.
            CmbBx_EcuTyp_J1939.SelectedIndex = 0
        End If
    End Sub
    '---------------------------------------------------------------------------------------------------
    Private Sub CmbBx_Cnfg_MdExrPrd_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Cnfg_MdExrPrd.SelectedIndexChanged
        ' Index 0 turns the week options off through ExrcsWeekEnable(False). Every other index,
        ' including -1 when nothing is selected, turns them on.
        If AllEvntEnb Then
            Select Case CmbBx_Cnfg_MdExrPrd.SelectedIndex
                Case 0
                    ExrcsWeekEnable(False)
                Case Else
                    ExrcsWeekEnable(True)
            End Select
        End If
    End Sub
    '-----------------------------------------------------------------------------------------------

End Class
End Namespace
