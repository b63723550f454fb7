' Handles the main form's configuration sliders and numeric boxes, the on-screen pendant buttons,
' the user-page parameter pickers and the weekly schedule bulk toggles. Each numeric box is kept
' in step with its track bar by a fixed scale of 1, 2 or 10, and a track bar change always goes
' back through the box's ValueChanged handler. Almost every handler is gated on the shared
' AllEvntEnb flag, so it does nothing while that flag is False. The pendant handlers are the
' exception: a click passes a bit code to PrepareSimButton only when SimButEnb is set, and mouse
' down and up swap MyBtnImg images chosen from DevLedSts entries. With Option Strict Off, the
' Decimal-to-Integer and Object-to-control assignments below convert implicitly.
Option Strict Off
Option Explicit On

Imports System.Management
Imports System.Math
Imports System.Windows.Forms.DataVisualization.Charting
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6

Namespace D9001D
Partial Public Class MainFrm_GB500
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs when focus leaves the box, so a typed value is passed to ClmpValue with 0.5 and 1 and
    ''' the result is written back. If that changes the value, ValueChanged fires and moves the
    ''' track bar to match.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Eng_BatChrgTmr_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_BatChrgTmr.Leave
        'Keep value within limits if keyboard input was used
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_Eng_BatChrgTmr.Value = ClmpValue(NumUpDwn_Cnfg_Eng_BatChrgTmr.Value, New Decimal(0.5), 1)
        End If
    End Sub
    ''' <summary>
    ''' The track bar counts half steps, so a box value of 2.5 gives track position 5. The Decimal
    ''' product becomes an Integer through an implicit conversion that uses banker's rounding, so
    ''' 2.25 gives 4.5, which lands on 4. A product outside the track bar's Minimum..Maximum throws
    ''' ArgumentOutOfRangeException.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Eng_BatChrgTmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_BatChrgTmr.ValueChanged
        'Set TrckBr to scaled numeric
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_Eng_BatChrgTmr.Value = NumUpDwn_Cnfg_Eng_BatChrgTmr.Value * 2
        End If
    End Sub
    ''' <summary>
    ''' Reverses the ×2 mapping: track position 5 becomes 2.5. Scroll fires only when the user moves
    ''' the bar, not when Value is assigned. So when the ValueChanged handler above writes the same
    ''' position back, it does not re-enter this handler.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Eng_BatChrgTmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_BatChrgTmr.Scroll
        'Set NumUpDwn to appropritately scaled value 
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_Eng_BatChrgTmr.Value = TrckBr_Cnfg_Eng_BatChrgTmr.Value / 2
        End If
    End Sub

    ''' <summary>
    ''' The box and the track bar share one scale, so the value copies across unchanged. Any
    ''' fraction in the box is rounded to an Integer on the way.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FillOutTmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FillOutTmr.ValueChanged
        'Set TrckBr to numeric convert value
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_FillOutTmr.Value = NumUpDwn_Cnfg_FillOutTmr.Value
        End If
    End Sub
    ''' <summary>
    ''' Setting the box raises its ValueChanged, which writes this same position back to the track
    ''' bar, so the pair settles after one round.
    ''' </summary>
    Private Sub TrckBr_Cnfg_FillOutTmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FillOutTmr.Scroll
        'Set NumUpDwn to Tbar value
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_FillOutTmr.Value = TrckBr_Cnfg_FillOutTmr.Value
        End If
    End Sub
    'Process clicks on the GUI Pendant Down Button (Simulating clicking on a pendant down button)
    Private Sub Btn_Pnl_Down_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Down.Click
        ' The click is forwarded only while SimButEnb is True; otherwise it is ignored. Each
        ' pendant button sends its own code. Down sends 1024, Up 512, Left 256, Right 128, MC 64,
        ' GC 32, Test 8, Auto 4 and Stop 1, each a single bit, while Run sends 18.
        If (SimButEnb = True) Then
            PrepareSimButton(1024)
        End If
    End Sub
    Private Sub Btn_Pnl_Down_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Down.MouseDown
        ' MouseDown shows image index 1 and MouseUp restores index 0. Any exception from the image
        ' lookup or the assignment is swallowed, leaving the previous image in place.
        Try
            Btn_Pnl_Down.BackgroundImage = MyBtnImg.DownBtnImg(1)
        Catch e1 As Exception

        End Try
    End Sub

    Private Sub Btn_Pnl_Down_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Down.MouseUp
        Try
            Btn_Pnl_Down.BackgroundImage = MyBtnImg.DownBtnImg(0)
        Catch e1 As Exception

        End Try
    End Sub

    'Process clicks on the GUI Pendant Left Button (Simulating clicking on a pendant left button)
    Private Sub Btn_Pnl_Left_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Left.Click
        If (SimButEnb = True) Then
            PrepareSimButton(256)
        End If
    End Sub
    Private Sub Btn_Pnl_Left_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Left.MouseDown
        Try
            ' Left uses the MenuMnsBtnImg set with the same pairing: 1 on down, 0 on up.
            Btn_Pnl_Left.BackgroundImage = MyBtnImg.MenuMnsBtnImg(1)
        Catch e1 As Exception

        End Try
    End Sub

    Private Sub Btn_Pnl_Left_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Left.MouseUp
        Try
            Btn_Pnl_Left.BackgroundImage = MyBtnImg.MenuMnsBtnImg(0)
        Catch e1 As Exception

        End Try
    End Sub

    'Process clicks on the GUI Pendant Right Button (Simulating clicking on a pendant right button)
    Private Sub Btn_Pnl_Right_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Right.Click
        If (SimButEnb = True) Then
            PrepareSimButton(128)
        End If
    End Sub
    Private Sub Btn_Pnl_Right_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Right.MouseDown
        Try
            ' Right uses the MenuPlsBtnImg set with the same 1 on down, 0 on up pairing.
            Btn_Pnl_Right.BackgroundImage = MyBtnImg.MenuPlsBtnImg(1)
        Catch e1 As Exception

        End Try
    End Sub

    Private Sub Btn_Pnl_Right_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Right.MouseUp
        Try
            Btn_Pnl_Right.BackgroundImage = MyBtnImg.MenuPlsBtnImg(0)
        Catch e1 As Exception

        End Try
    End Sub

    'Process clicks on the GUI Pendant Up Button (Simulating clicking on a pendant up button)
    Private Sub Btn_Pnl_Up_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Up.Click
        If (SimButEnb = True) Then
            PrepareSimButton(512)
        End If
    End Sub
    Private Sub Btn_Pnl_Up_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Up.MouseDown
        Try
            ' Up follows the same two-image pattern with UpBtnImg.
            Btn_Pnl_Up.BackgroundImage = MyBtnImg.UpBtnImg(1)
        Catch e1 As Exception

        End Try
    End Sub

    Private Sub Btn_Pnl_Up_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Up.MouseUp
        Try
            Btn_Pnl_Up.BackgroundImage = MyBtnImg.UpBtnImg(0)
        Catch e1 As Exception

        End Try
    End Sub

    'Process clicks on the GUI Pendant Master Control Button (Simulating clicking on a pendant master control button)
    Private Sub Btn_Pnl_MC_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Pnl_MC.Click
        If (SimButEnb = True) Then
            ' MC's code 64 goes out on click, independent of the LED-based image choice made on
            ' mouse down and up.
            PrepareSimButton(64)
        End If
    End Sub

    ''' <summary>
    ''' MC chooses from six images using two DevLedSts entries. Both are read fresh on every mouse
    ''' event, so the image tracks the LED state at that moment.
    ''' </summary>
    Private Sub Btn_Pnl_MC_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_MC.MouseDown
        Try
            Dim Crct_LED_Sts As Integer = 0
            Dim Mot_LED_Sts As Integer = 0

            Crct_LED_Sts = DevLedSts(12)
            Mot_LED_Sts = DevLedSts(14)

            ' Entry 14 is tested first and takes precedence. Any nonzero value there gives image 5
            ' whatever entry 12 holds. Otherwise entry 12 decides: zero gives 1 and nonzero gives
            ' 3. For example, entry 14 = 0 and entry 12 = 2 gives image 3. Testing entry 12 first
            ' would hide image 5 whenever entry 12 is nonzero.
            If (Mot_LED_Sts <> 0) Then
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(5)
            ElseIf (Crct_LED_Sts = 0) Then
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(1)
            Else
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(3)
            End If

        Catch e1 As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Uses the same branch order as MouseDown, but each branch picks the even index one below the
    ''' MouseDown choice (4, 0 or 2).
    ''' </summary>
    Private Sub Btn_Pnl_MC_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_MC.MouseUp
        Try
            Dim Crct_LED_Sts As Integer = 0
            Dim Mot_LED_Sts As Integer = 0

            Crct_LED_Sts = DevLedSts(12)
            Mot_LED_Sts = DevLedSts(14)

            If (Mot_LED_Sts <> 0) Then
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(4)
            ElseIf (Crct_LED_Sts = 0) Then
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(0)
            Else
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(2)
            End If

        Catch e1 As Exception

        End Try
    End Sub

    'Process clicks on the GUI Pendant Generator Control Button (Simulating clicking on a pendant generator control button)
    Private Sub Btn_Pnl_GC_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Pnl_GC.Click
        If (SimButEnb = True) Then
            PrepareSimButton(32)
        End If
    End Sub

    ''' <summary>
    ''' Single-LED buttons use four images. A zero DevLedSts entry gives 1 on down and 0 on up; a
    ''' nonzero entry gives 3 on down and 2 on up. Because the entry is re-read on MouseUp, a state
    ''' change while the mouse is held makes the released image follow the new state.
    ''' </summary>
    Private Sub Btn_Pnl_GC_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_GC.MouseDown
        Try
            Dim LED_Sts As Integer = 0

            LED_Sts = DevLedSts(7)

            If (LED_Sts = 0) Then
                Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(1)
            Else
                Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(3)
            End If


        Catch e1 As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same test as MouseDown, using entry 7, mapped to the even images 0 and 2.
    ''' </summary>
    Private Sub Btn_Pnl_GC_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_GC.MouseUp
        Try
            Dim LED_Sts As Integer = 0

            LED_Sts = DevLedSts(7)

            If (LED_Sts = 0) Then
                Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(0)
            Else
                Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(2)
            End If


        Catch e1 As Exception

        End Try
    End Sub

    'Process clicks on the GUI Pendant Test Control Button (Simulating clicking on a pendant test control button)
    Private Sub Btn_Pnl_Test_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Test.Click
        If (SimButEnb = True) Then
            PrepareSimButton(8)
        End If
    End Sub

    Private Sub Btn_Pnl_Test_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Test.MouseDown
        Try
            Dim LED_Sts As Integer = 0

            ' Test reads DevLedSts entry 8 for the same four-image choice.
            LED_Sts = DevLedSts(8)

            If (LED_Sts = 0) Then
                Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(1)
            Else
                Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(3)
            End If


        Catch e1 As Exception

        End Try
    End Sub

    Private Sub Btn_Pnl_Test_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Test.MouseUp
        Try
            Dim LED_Sts As Integer = 0

            LED_Sts = DevLedSts(8)

            If (LED_Sts = 0) Then
                Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(0)
            Else
                Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(2)
            End If


        Catch e1 As Exception

        End Try
    End Sub

    'Process clicks on the GUI Pendant Auto Button (Simulating clicking on a pendant auto button)
    Private Sub Btn_Pnl_Auto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Auto.Click
        If (SimButEnb = True) Then
            PrepareSimButton(4)
        End If
    End Sub

    Private Sub Btn_Pnl_Auto_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Auto.MouseDown
        Try
            Dim LED_Sts As Integer = 0

            ' Auto reads DevLedSts entry 10 for its four-image choice.
            LED_Sts = DevLedSts(10)

            If (LED_Sts = 0) Then
                Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(1)
            Else
                Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(3)
            End If


        Catch e1 As Exception

        End Try
    End Sub

    Private Sub Btn_Pnl_Auto_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Auto.MouseUp
        Try
            Dim LED_Sts As Integer = 0

            LED_Sts = DevLedSts(10)

            If (LED_Sts = 0) Then
                Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(0)
            Else
                Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(2)
            End If

        Catch e1 As Exception

        End Try
    End Sub

    'Process clicks on the GUI Pendant Stop Button (Simulating clicking on a pendant stop button)
    Private Sub Btn_Pnl_Stop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Stop.Click
        If (SimButEnb = True) Then
            PrepareSimButton(1)
        End If
    End Sub

    Private Sub Btn_Pnl_Stop_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Stop.MouseDown
        Try
            Dim LED_Sts As Integer = 0

            ' Stop reads DevLedSts entry 11 for its four-image choice.
            LED_Sts = DevLedSts(11)

            If (LED_Sts = 0) Then
                Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(1)
            Else
                Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(3)
            End If


        Catch e1 As Exception

        End Try
    End Sub

    Private Sub Btn_Pnl_Stop_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Stop.MouseUp
        Try
            Dim LED_Sts As Integer = 0

            LED_Sts = DevLedSts(11)

            If (LED_Sts = 0) Then
                Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(0)
            Else
                Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(2)
            End If

        Catch e1 As Exception

        End Try
    End Sub

    'Process clicks on the GUI Pendant Run Button (Simulating clicking on a pendant run button)
    Private Sub Btn_Pnl_Run_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Run.Click
        If (SimButEnb = True) Then
            ' Run's code 18 is the only one with two bits set, 16 and 2. Bit 2 alone is what the
            ' manual handler below sends.
            PrepareSimButton(18)
        End If
    End Sub

    Private Sub Btn_Pnl_Run_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Run.MouseDown
        Try
            Dim LED_Sts As Integer = 0

            ' Run reads DevLedSts entry 9 for its four-image choice.
            LED_Sts = DevLedSts(9)

            If (LED_Sts = 0) Then
                Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(1)
            Else
                Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(3)
            End If


        Catch e1 As Exception

        End Try
    End Sub

    Private Sub Btn_Pnl_Run_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Run.MouseUp
        Try
            Dim LED_Sts As Integer = 0

            LED_Sts = DevLedSts(9)

            If (LED_Sts = 0) Then
                Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(0)
            Else
                Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(2)
            End If

        Catch e1 As Exception

        End Try
    End Sub

    'Process clicks on the GUI Pendant Manual Button (Simulating clicking on a pendant manual button)
    Private Sub Btn_Pnl_Man_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' This declaration has no Handles clause, so it runs only if attached with AddHandler. It
        ' forwards code 2 only when SimButEnb is True and DeviceType is 1; any other device type
        ' does nothing.
        If (SimButEnb = True) Then
            If (DeviceType = 1) Then       'Open/Close for Gearbox
                PrepareSimButton(2)
            End If
        End If
    End Sub
    'Scada Page 1 number 6 tab code for combo boxR
    Private Sub CmbBx_Scd_UsrPg_Prm1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm1.SelectedIndexChanged
        ' Each of the twelve parameter combo boxes handles its selection the same way. Box n+1
        ' stores its SelectedIndex in slot n of UsrPgPrmIxBuf, copies it to setting
        ' UsrPgPrmIx(n+1), then passes slot and index to SetUsrPgSdwLblIx. SelectedIndex is -1
        ' when nothing is selected, and that -1 is stored and passed on too.
        If (AllEvntEnb = True) Then
            UsrPgPrmIxBuf(0) = CmbBx_Scd_UsrPg_Prm1.SelectedIndex
            ' Assigning My.Settings changes only the in-memory value. It reaches disk when the
            ' settings are saved.
            My.Settings.UsrPgPrmIx1 = UsrPgPrmIxBuf(0)
            SetUsrPgSdwLblIx(0, UsrPgPrmIxBuf(0))
        End If
    End Sub


    Private Sub CmbBx_Scd_UsrPg_Prm2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm2.SelectedIndexChanged
        If (AllEvntEnb = True) Then
            ' Box 2 maps to slot 1; the box number is always one more than the buffer slot.
            UsrPgPrmIxBuf(1) = CmbBx_Scd_UsrPg_Prm2.SelectedIndex
            My.Settings.UsrPgPrmIx2 = UsrPgPrmIxBuf(1)
            SetUsrPgSdwLblIx(1, UsrPgPrmIxBuf(1))
        End If
    End Sub

    Private Sub CmbBx_Scd_UsrPg_Prm3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm3.SelectedIndexChanged
        If (AllEvntEnb = True) Then
            UsrPgPrmIxBuf(2) = CmbBx_Scd_UsrPg_Prm3.SelectedIndex
            My.Settings.UsrPgPrmIx3 = UsrPgPrmIxBuf(2)
            SetUsrPgSdwLblIx(2, UsrPgPrmIxBuf(2))
        End If
    End Sub

    Private Sub CmbBx_Scd_UsrPg_Prm4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm4.SelectedIndexChanged
        If (AllEvntEnb = True) Then
            UsrPgPrmIxBuf(3) = CmbBx_Scd_UsrPg_Prm4.SelectedIndex
            My.Settings.UsrPgPrmIx4 = UsrPgPrmIxBuf(3)
            SetUsrPgSdwLblIx(3, UsrPgPrmIxBuf(3))
        End If
    End Sub

    Private Sub CmbBx_Scd_UsrPg_Prm5_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm5.SelectedIndexChanged
        If (AllEvntEnb = True) Then
            UsrPgPrmIxBuf(4) = CmbBx_Scd_UsrPg_Prm5.SelectedIndex
            My.Settings.UsrPgPrmIx5 = UsrPgPrmIxBuf(4)
            SetUsrPgSdwLblIx(4, UsrPgPrmIxBuf(4))
        End If
    End Sub

    ''' <summary>
    ''' Box 6 maps to slot 5 and setting UsrPgPrmIx6.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm6_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm6.SelectedIndexChanged
        If (AllEvntEnb = True) Then
            UsrPgPrmIxBuf(5) = CmbBx_Scd_UsrPg_Prm6.SelectedIndex
            My.Settings.UsrPgPrmIx6 = UsrPgPrmIxBuf(5)
            SetUsrPgSdwLblIx(5, UsrPgPrmIxBuf(5))
        End If
    End Sub

    Private Sub CmbBx_Scd_UsrPg_Prm7_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm7.SelectedIndexChanged
        If (AllEvntEnb = True) Then
            UsrPgPrmIxBuf(6) = CmbBx_Scd_UsrPg_Prm7.SelectedIndex
            My.Settings.UsrPgPrmIx7 = UsrPgPrmIxBuf(6)
            SetUsrPgSdwLblIx(6, UsrPgPrmIxBuf(6))
        End If
    End Sub

    Private Sub CmbBx_Scd_UsrPg_Prm8_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm8.SelectedIndexChanged
        If (AllEvntEnb = True) Then
            UsrPgPrmIxBuf(7) = CmbBx_Scd_UsrPg_Prm8.SelectedIndex
            My.Settings.UsrPgPrmIx8 = UsrPgPrmIxBuf(7)
            SetUsrPgSdwLblIx(7, UsrPgPrmIxBuf(7))
        End If
    End Sub

    Private Sub CmbBx_Scd_UsrPg_Prm9_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm9.SelectedIndexChanged
        If (AllEvntEnb = True) Then
            UsrPgPrmIxBuf(8) = CmbBx_Scd_UsrPg_Prm9.SelectedIndex
            My.Settings.UsrPgPrmIx9 = UsrPgPrmIxBuf(8)
            SetUsrPgSdwLblIx(8, UsrPgPrmIxBuf(8))
        End If
    End Sub

    Private Sub CmbBx_Scd_UsrPg_Prm10_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm10.SelectedIndexChanged
        If (AllEvntEnb = True) Then
            UsrPgPrmIxBuf(9) = CmbBx_Scd_UsrPg_Prm10.SelectedIndex
            My.Settings.UsrPgPrmIx10 = UsrPgPrmIxBuf(9)
            SetUsrPgSdwLblIx(9, UsrPgPrmIxBuf(9))
        End If
    End Sub

    Private Sub CmbBx_Scd_UsrPg_Prm11_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm11.SelectedIndexChanged
        If (AllEvntEnb = True) Then
            UsrPgPrmIxBuf(10) = CmbBx_Scd_UsrPg_Prm11.SelectedIndex
            My.Settings.UsrPgPrmIx11 = UsrPgPrmIxBuf(10)
            SetUsrPgSdwLblIx(10, UsrPgPrmIxBuf(10))
        End If
    End Sub

    ''' <summary>
    ''' The last box, 12, maps to slot 11 and setting UsrPgPrmIx12, so UsrPgPrmIxBuf must have at
    ''' least 12 slots.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm12_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm12.SelectedIndexChanged
        If (AllEvntEnb = True) Then
            UsrPgPrmIxBuf(11) = CmbBx_Scd_UsrPg_Prm12.SelectedIndex
            My.Settings.UsrPgPrmIx12 = UsrPgPrmIxBuf(11)
            SetUsrPgSdwLblIx(11, UsrPgPrmIxBuf(11))
        End If
    End Sub

    ''' <summary>
    ''' Checks items 0 through 23 of the Monday list. The list needs at least 24 items, because
    ''' SetItemChecked throws ArgumentOutOfRangeException past the end. Items after index 23 are
    ''' left untouched. Each item whose state actually changes raises the list's ItemCheck event.
    ''' </summary>
    Private Sub Btn_Schdl_MonAllOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_MonAllOn.Click
        Dim i As Integer
        If (AllEvntEnb = True) Then
            For i = 0 To 23
                ChckdLBx_Cnfg_WklySch_Mon.SetItemChecked(i, True)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Clears the same 24 indexes that the On button sets.
    ''' </summary>
    Private Sub Btn_Schdl_MonAllOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_MonAllOff.Click
        Dim i As Integer
        If (AllEvntEnb = True) Then
            For i = 0 To 23
                ChckdLBx_Cnfg_WklySch_Mon.SetItemChecked(i, False)
            Next
        End If
    End Sub


    ''' <summary>
    ''' Each weekday's On/Off pair repeats the Monday logic on that day's list with the same 0 to 23
    ''' range.
    ''' </summary>
    Private Sub Btn_Schdl_TueAllOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_TueAllOn.Click
        Dim i As Integer
        If (AllEvntEnb = True) Then
            For i = 0 To 23
                ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked(i, True)
            Next
        End If
    End Sub

    Private Sub Btn_Schdl_TueAllOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_TueAllOff.Click
        Dim i As Integer
        If (AllEvntEnb = True) Then
            For i = 0 To 23
                ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked(i, False)
            Next
        End If
    End Sub


    Private Sub Btn_Schdl_WedAllOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_WedAllOn.Click
        Dim i As Integer
        If (AllEvntEnb = True) Then
            For i = 0 To 23
                ChckdLBx_Cnfg_WklySch_Wed.SetItemChecked(i, True)
            Next
        End If
    End Sub

    Private Sub Btn_Schdl_WedAllOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_WedAllOff.Click
        Dim i As Integer
        If (AllEvntEnb = True) Then
            For i = 0 To 23
                ChckdLBx_Cnfg_WklySch_Wed.SetItemChecked(i, False)
            Next
        End If
    End Sub


    Private Sub Btn_Schdl_ThuAllOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_ThuAllOn.Click
        Dim i As Integer
        If (AllEvntEnb = True) Then
            For i = 0 To 23
                ChckdLBx_Cnfg_WklySch_Thu.SetItemChecked(i, True)
            Next
        End If
    End Sub

    Private Sub Btn_Schdl_ThuAllOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_ThuAllOff.Click
        Dim i As Integer
        If (AllEvntEnb = True) Then
            For i = 0 To 23
                ChckdLBx_Cnfg_WklySch_Thu.SetItemChecked(i, False)
            Next
        End If
    End Sub


    ''' <summary>
    ''' Friday pair, same 24-item requirement.
    ''' </summary>
    Private Sub Btn_Schdl_FriAllOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_FriAllOn.Click
        Dim i As Integer
        If (AllEvntEnb = True) Then
            For i = 0 To 23
                ChckdLBx_Cnfg_WklySch_Fri.SetItemChecked(i, True)
            Next
        End If
    End Sub

    Private Sub Btn_Schdl_FriAllOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_FriAllOff.Click
        Dim i As Integer
        If (AllEvntEnb = True) Then
            For i = 0 To 23
                ChckdLBx_Cnfg_WklySch_Fri.SetItemChecked(i, False)
            Next
        End If
    End Sub

    Private Sub Btn_Schdl_SatAllOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_SatAllOn.Click
        Dim i As Integer
        If (AllEvntEnb = True) Then
            For i = 0 To 23
                ChckdLBx_Cnfg_WklySch_Sat.SetItemChecked(i, True)
            Next
        End If
    End Sub

    Private Sub Btn_Schdl_SatAllOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_SatAllOff.Click
        Dim i As Integer
        If (AllEvntEnb = True) Then
            For i = 0 To 23
                ChckdLBx_Cnfg_WklySch_Sat.SetItemChecked(i, False)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Sunday pair, same 24-item requirement.
    ''' </summary>
    Private Sub Btn_Schdl_SunAllOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_SunAllOn.Click
        Dim i As Integer
        If (AllEvntEnb = True) Then
            For i = 0 To 23
                ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked(i, True)
            Next
        End If
    End Sub

    Private Sub Btn_Schdl_SunAllOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_SunAllOff.Click
        Dim i As Integer
        If (AllEvntEnb = True) Then
            For i = 0 To 23
                ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked(i, False)
            Next
        End If
    End Sub

    ''' <summary>
    ''' One handler serves both the low and the high limit boxes, telling them apart by control
    ''' Name. If either control is renamed, its branch is silently skipped. The values are in tenths
    ''' on the track bars: a box value of 230.5 sets track position 2305.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_VltLim_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_MnHVltLim.ValueChanged, NumUpDwn_Cnfg_MnLVltLim.ValueChanged
        Dim tmp1 As NumericUpDown
        Dim tmp2 As Double
        Dim tmp3 As String

        If (AllEvntEnb = True) Then
            tmp1 = sender
            ' The Decimal value is held as a Double, so the ±0.1 arithmetic below is done in
            ' Double and converted back to Decimal on assignment.
            tmp2 = tmp1.Value
            tmp3 = tmp1.Name
            If (tmp3 = "NumUpDwn_Cnfg_MnLVltLim") Then          'Low Voltage Limit  NumUpDwn control
                TrckBr_Cnfg_MnLVltLim.Value = tmp2 * 10       'Scale set TrckBar
                ' Keeps the low limit strictly below the high limit. For example, if low becomes
                ' 230.0 while high is 229.8, high is set to 230.1. That assignment re-enters this
                ' handler for the high box before the lines below run. The nested call moves the
                ' high track bar, refreshes label 1, then sees 230.1 > 230.0 and stops. If low +
                ' 0.1 exceeds the high box's Maximum, the assignment throws.
                If (tmp2 >= NumUpDwn_Cnfg_MnHVltLim.Value) Then
                    NumUpDwn_Cnfg_MnHVltLim.Value = tmp2 + 0.1
                End If
                MainsVoltLimLblSet(0)           'Set current voltage limit label
                MainsVoltLimLblSet(2)           'Set combined voltage range label
            ElseIf (tmp3 = "NumUpDwn_Cnfg_MnHVltLim") Then      'High Voltage Limit  NumUpDwn control
                TrckBr_Cnfg_MnHVltLim.Value = tmp2 * 10       'Scale set TrckBar
                ' Mirrors the rule above: high 220.0 with low 220.3 pushes low to 219.9. The
                ' nested low call then refreshes labels 0 and 2, which this high branch never
                ' calls on its own.
                If (tmp2 <= NumUpDwn_Cnfg_MnLVltLim.Value) Then
                    NumUpDwn_Cnfg_MnLVltLim.Value = tmp2 - 0.1
                End If
                MainsVoltLimLblSet(1)           'Set current voltage limit label
            End If
        End If
    End Sub


    ''' <summary>
    ''' Shared by both limit track bars and matched by Name, like the box handler. Positions are in
    ''' tenths, so 2305 writes 230.5 to the box.
    ''' </summary>
    Private Sub TrckBr_Cnfg_VltLim_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_MnHVltLim.Scroll, TrckBr_Cnfg_MnLVltLim.Scroll
        Dim tmp1 As TrackBar
        Dim tmp2 As Double
        Dim tmp3 As String

        If (AllEvntEnb = True) Then
            tmp1 = sender
            tmp2 = tmp1.Value
            tmp3 = tmp1.Name
            If (tmp3 = "TrckBr_Cnfg_MnLVltLim") Then          'Low Voltage Limit TrackBar control
                ' When this changes the box, its ValueChanged runs the handler above. That writes
                ' the same track position back, enforces the 0.1 gap and refreshes the labels, so
                ' they are set twice per scroll. This handler makes no gap check of its own.
                NumUpDwn_Cnfg_MnLVltLim.Value = tmp2 / 10       'Scale set NumUpDwn
                MainsVoltLimLblSet(0)           'Set current voltage limit label
                MainsVoltLimLblSet(2)           'Set combined voltage range label
            ElseIf (tmp3 = "TrckBr_Cnfg_MnHVltLim") Then      'High Voltage Limit TrackBar control
                NumUpDwn_Cnfg_MnHVltLim.Value = tmp2 / 10       'Scale set NumUpDwn                
                MainsVoltLimLblSet(1)           'Set current voltage limit label
            End If
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_MnVltDrp_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_MnVltDrp.ValueChanged
        If (AllEvntEnb = True) Then
            ' The drop value also uses tenths on its track bar. Only the combined range label (2)
            ' depends on it here.
            TrckBr_Cnfg_MnVltDrp.Value = NumUpDwn_Cnfg_MnVltDrp.Value * 10
            MainsVoltLimLblSet(2)           'Set combined voltage range label
        End If
    End Sub

    Private Sub TrckBr_Cnfg_MnVltDrp_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_MnVltDrp.Scroll
        If (AllEvntEnb = True) Then
            ' Writing the box re-enters the ValueChanged handler above, so label 2 is refreshed
            ' twice on each scroll.
            NumUpDwn_Cnfg_MnVltDrp.Value = TrckBr_Cnfg_MnVltDrp.Value / 10
            MainsVoltLimLblSet(2)           'Set combined voltage range label
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_MnVltFl_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_MnVltFl.ValueChanged
        If (AllEvntEnb = True) Then
            ' The fail box maps 1:1 to its track bar, and its value is also copied into
            ' NumUpDwn_Cnfg_MnVltFl_Tmr. That second box must accept the value within its own
            ' range, or the assignment throws. A change there raises that control's own
            ' ValueChanged.
            TrckBr_Cnfg_MnVltFl.Value = NumUpDwn_Cnfg_MnVltFl.Value
            NumUpDwn_Cnfg_MnVltFl_Tmr.Value = NumUpDwn_Cnfg_MnVltFl.Value
        End If
    End Sub


End Class
End Namespace
