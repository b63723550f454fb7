' Event handlers for the control, simulation, user, schedule and limits pages of the form.
' Handlers outside the simulation region act only while AllEvntEnb is True, so control changes
' made while the flag is cleared cause no side effects here. Paired NumericUpDown and TrackBar
' controls mirror each other through fixed scale factors. The MnLVltLim and MnHVltLim values are
' pushed 0.1 apart when they would cross, and MainsVoltLimLblSet then refreshes the labels.
' Simulation buttons pass a per-button code to PrepareSimButton while SimButEnb is True, and they
' swap pressed and released images chosen from DevLedSts entries. Option Strict Off allows the
' implicit Decimal, Double and Boolean-to-Integer conversions used throughout.
Option Strict Off
Option Explicit On

Namespace D9001D
Partial Public Class MainFrm_D500LiteMK2
    Inherits System.Windows.Forms.Form

#Region "Control Page"
    ''' <summary>
    ''' When focus leaves, the value is passed with 0.5D and 1 to ClmpValue and the result is
    ''' written back. A changed value raises ValueChanged, which carries it on to the track bar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Eng_BatChrgTmr_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_BatChrgTmr.Leave
        If (AllEvntEnb = True) Then NumUpDwn_Cnfg_Eng_BatChrgTmr.Value = ClmpValue(NumUpDwn_Cnfg_Eng_BatChrgTmr.Value, 0.5D, 1)
    End Sub
    ''' <summary>
    ''' The track bar holds twice the numeric value so that half steps land on whole ticks, e.g. 2.5
    ''' gives tick 5. The Decimal product is narrowed to Integer implicitly, so a value off the half
    ''' grid is rounded. A doubled value outside the track bar's Minimum..Maximum makes the setter
    ''' throw ArgumentOutOfRangeException. Writing TrackBar.Value does not raise Scroll, so this
    ''' does not bounce back.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Eng_BatChrgTmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_BatChrgTmr.ValueChanged
        If (AllEvntEnb = True) Then TrckBr_Cnfg_Eng_BatChrgTmr.Value = NumUpDwn_Cnfg_Eng_BatChrgTmr.Value * 2
    End Sub
    ''' <summary>
    ''' CDec keeps the division in Decimal, so tick 5 becomes exactly 2.5. The new value raises the
    ''' ValueChanged handler above, which rewrites the same tick.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Eng_BatChrgTmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_BatChrgTmr.Scroll
        If (AllEvntEnb = True) Then NumUpDwn_Cnfg_Eng_BatChrgTmr.Value = CDec(TrckBr_Cnfg_Eng_BatChrgTmr.Value) / 2
    End Sub
    ''' <summary>
    ''' These two controls share one scale, so the value passes across unchanged and is rounded to a
    ''' whole tick if it has a fraction.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FillOutTmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FillOutTmr.ValueChanged
        If (AllEvntEnb = True) Then TrckBr_Cnfg_FillOutTmr.Value = NumUpDwn_Cnfg_FillOutTmr.Value
    End Sub
    ''' <summary>
    ''' Reverse direction of the 1:1 pairing. The tick must lie within the numeric control's
    ''' Minimum..Maximum or the setter throws.
    ''' </summary>
    Private Sub TrckBr_Cnfg_FillOutTmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FillOutTmr.Scroll
        If (AllEvntEnb = True) Then NumUpDwn_Cnfg_FillOutTmr.Value = TrckBr_Cnfg_FillOutTmr.Value
    End Sub
#End Region

#Region "Simulation Page"
    ''' <summary>
    ''' Each panel button passes its own fixed code to PrepareSimButton, here 1024, and only while
    ''' SimButEnb is True. The image swaps in the mouse handlers run whatever that flag holds.
    ''' </summary>
    Private Sub Btn_Pnl_Down_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Down.Click
        If (SimButEnb = True) Then PrepareSimButton(1024)
    End Sub

    ''' <summary>
    ''' Element 1 of the image array is the pressed look, and element 0, set on MouseUp, is the
    ''' released one. Any exception from the lookup or assignment is discarded, so the button keeps
    ''' its previous image and input handling carries on.
    ''' </summary>
    Private Sub Btn_Pnl_Down_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Down.MouseDown
        Try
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
    ''' Code 256 for this button.
    ''' </summary>
    Private Sub Btn_Pnl_Left_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Left.Click
        If (SimButEnb = True) Then PrepareSimButton(256)
    End Sub

    ''' <summary>
    ''' Same pressed/released swap as the down button, using MenuMnsBtnImg.
    ''' </summary>
    Private Sub Btn_Pnl_Left_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Left.MouseDown
        Try
            Btn_Pnl_Left.BackgroundImage = MyBtnImg.MenuMnsBtnImg(1)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Btn_Pnl_Left_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Left.MouseUp
        Try
            Btn_Pnl_Left.BackgroundImage = MyBtnImg.MenuMnsBtnImg(0)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Code 128 for this button.
    ''' </summary>
    Private Sub Btn_Pnl_Right_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Right.Click
        If (SimButEnb = True) Then PrepareSimButton(128)
    End Sub

    ''' <summary>
    ''' Uses MenuPlsBtnImg: element 1 while held and element 0 after release.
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
    ''' Code 512 for this button.
    ''' </summary>
    Private Sub Btn_Pnl_Up_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Up.Click
        If (SimButEnb = True) Then PrepareSimButton(512)
    End Sub
    ''' <summary>
    ''' Same swap using UpBtnImg.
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
    ''' Code 64 for this button.
    ''' </summary>
    Private Sub Btn_Pnl_MC_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Pnl_MC.Click
        If (SimButEnb = True) Then PrepareSimButton(64)
    End Sub
    ''' <summary>
    ''' Picks one of three pressed images from two status entries. A non-zero DevLedSts(14) wins and
    ''' gives element 5. Otherwise a zero DevLedSts(12) gives element 1, and any other value gives
    ''' element 3. For example, 14 = 0 and 12 = 0 gives element 1 here and element 0 on release.
    ''' </summary>
    Private Sub Btn_Pnl_MC_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_MC.MouseDown
        Try
            Dim IntLS, IntRmt As Integer
            IntLS = False
            IntRmt = False
            IntLS = DevLedSts(12)
            IntRmt = DevLedSts(14)
            ' With Option Strict Off, the False assigned to these locals becomes 0 and is
            ' overwritten at once. Comparing an Integer with False compares it with zero, so any
            ' non-zero status counts as lit.
            If (IntRmt <> 0) Then
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(5)
            ElseIf (IntLS = False) Then
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(1)
            Else
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(3)
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Released counterpart: the same status tests choose elements 4, 0 and 2. Each is one below
    ''' the pressed element chosen on MouseDown, so images pair as 5/4, 1/0 and 3/2.
    ''' </summary>
    Private Sub Btn_Pnl_MC_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_MC.MouseUp
        Try
            Dim IntLS, IntRmt As Integer
            IntLS = False
            IntRmt = False
            IntLS = DevLedSts(12)
            IntRmt = DevLedSts(14)
            If (IntRmt <> 0) Then
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(4)
            ElseIf (IntLS = False) Then
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(0)
            Else
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(2)
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Code 32 for this button.
    ''' </summary>
    Private Sub Btn_Pnl_GC_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Pnl_GC.Click
        If (SimButEnb = True) Then PrepareSimButton(32)
    End Sub
    ''' <summary>
    ''' Two-state form of the MC logic, driven only by DevLedSts(7). Zero shows element 1 and
    ''' non-zero shows element 3. MouseUp uses 0 and 2.
    ''' </summary>
    Private Sub Btn_Pnl_GC_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_GC.MouseDown
        Try
            Dim IntLS As Integer
            IntLS = False
            IntLS = DevLedSts(7)
            If (IntLS = False) Then
                Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(1)
            Else
                Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(3)
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The status is read again at release, so if DevLedSts(7) changed while the button was held,
    ''' the released image follows the new state.
    ''' </summary>
    Private Sub Btn_Pnl_GC_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_GC.MouseUp
        Try
            Dim IntLS As Integer
            IntLS = False
            IntLS = DevLedSts(7)
            If (IntLS = False) Then
                Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(0)
            Else
                Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(2)
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Code 8 for this button.
    ''' </summary>
    Private Sub Btn_Pnl_Test_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Test.Click
        If (SimButEnb = True) Then PrepareSimButton(8)
    End Sub
    ''' <summary>
    ''' Same two-state scheme, keyed on DevLedSts(8).
    ''' </summary>
    Private Sub Btn_Pnl_Test_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Test.MouseDown
        Try
            Dim IntLS As Integer
            IntLS = False
            IntLS = DevLedSts(8)
            If (IntLS = False) Then
                Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(1)
            Else
                Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(3)
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Btn_Pnl_Test_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Test.MouseUp
        Try
            Dim IntLS As Integer
            IntLS = False
            IntLS = DevLedSts(8)
            If (IntLS = False) Then
                Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(0)
            Else
                Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(2)
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Code 4 for this button.
    ''' </summary>
    Private Sub Btn_Pnl_Auto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Auto.Click
        If (SimButEnb = True) Then PrepareSimButton(4)
    End Sub
    ''' <summary>
    ''' Same two-state scheme, keyed on DevLedSts(10).
    ''' </summary>
    Private Sub Btn_Pnl_Auto_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Auto.MouseDown
        Try
            Dim IntLS As Integer
            IntLS = False
            IntLS = DevLedSts(10)
            If (IntLS = False) Then
                Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(1)
            Else
                Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(3)
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Btn_Pnl_Auto_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Auto.MouseUp
        Try
            Dim IntLS As Integer
            IntLS = False
            IntLS = DevLedSts(10)
            If (IntLS = False) Then
                Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(0)
            Else
                Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(2)
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Code 1 for this button.
    ''' </summary>
    Private Sub Btn_Pnl_Stop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Stop.Click
        If (SimButEnb = True) Then PrepareSimButton(1)
    End Sub
    ''' <summary>
    ''' Same two-state scheme, keyed on DevLedSts(11).
    ''' </summary>
    Private Sub Btn_Pnl_Stop_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Stop.MouseDown
        Try
            Dim IntLS As Integer
            IntLS = False
            IntLS = DevLedSts(11)
            If (IntLS = False) Then
                Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(1)
            Else
                Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(3)
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Btn_Pnl_Stop_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Stop.MouseUp
        Try
            Dim IntLS As Integer
            IntLS = False
            IntLS = DevLedSts(11)
            If (IntLS = False) Then
                Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(0)
            Else
                Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(2)
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Code 18 for this button.
    ''' </summary>
    Private Sub Btn_Pnl_Run_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Run.Click
        If (SimButEnb = True) Then PrepareSimButton(18)
    End Sub
    ''' <summary>
    ''' Same two-state scheme, keyed on DevLedSts(9).
    ''' </summary>
    Private Sub Btn_Pnl_Run_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Run.MouseDown
        Try
            Dim IntLS As Integer
            IntLS = False
            IntLS = DevLedSts(9)
            If (IntLS = False) Then
                Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(1)
            Else
                Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(3)
            End If

        Catch ex As Exception
        End Try
    End Sub
    Private Sub Btn_Pnl_Run_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Run.MouseUp
        Try
            Dim IntLS As Integer
            IntLS = False
            IntLS = DevLedSts(9)
            If (IntLS = False) Then
                Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(0)
            Else
                Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(2)
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Code 2 is sent only when SimButEnb is True and DeviceType equals 1. For any other DeviceType
    ''' a click does nothing.
    ''' </summary>
    Private Sub Btn_Pnl_Man_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        If (SimButEnb = True) Then
            If (DeviceType = 1) Then
                PrepareSimButton(2)
            End If
        End If
    End Sub
#End Region

#Region "User Page#"
    ''' <summary>
    ''' Slot 0 of UsrPgPrmIxBuf belongs to the first combo box. The same index is written to the
    ''' UsrPgPrmIx1 setting, which My.Settings holds in memory until settings are saved, and is
    ''' handed to SetUsrPgSdwLblIx with the slot number. SelectedIndex is -1 when nothing is
    ''' selected and is stored as it is.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm1.SelectedIndexChanged
        If (AllEvntEnb = True) Then
            UsrPgPrmIxBuf(0) = CmbBx_Scd_UsrPg_Prm1.SelectedIndex
            My.Settings.UsrPgPrmIx1 = UsrPgPrmIxBuf(0)
            SetUsrPgSdwLblIx(0, UsrPgPrmIxBuf(0))
        End If
    End Sub
    ''' <summary>
    ''' Combo n uses buffer slot n-1 and setting UsrPgPrmIxn, so this one is slot 1.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm2.SelectedIndexChanged
        If (AllEvntEnb = True) Then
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
    ''' <summary>
    ''' Slot 3. The buffer slot and the setting must be updated together so that the persisted
    ''' choice matches what SetUsrPgSdwLblIx was given.
    ''' </summary>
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
    ''' <summary>
    ''' Slot 7, following the same n-1 mapping.
    ''' </summary>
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
    ''' Last of the twelve, slot 11, so UsrPgPrmIxBuf must have at least 12 elements or the store
    ''' throws IndexOutOfRangeException.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm12_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm12.SelectedIndexChanged
        If (AllEvntEnb = True) Then
            UsrPgPrmIxBuf(11) = CmbBx_Scd_UsrPg_Prm12.SelectedIndex
            My.Settings.UsrPgPrmIx12 = UsrPgPrmIxBuf(11)
            SetUsrPgSdwLblIx(11, UsrPgPrmIxBuf(11))
        End If
    End Sub
#End Region

#Region "Schdl Page"
    ''' <summary>
    ''' Checks items 0 through 23 of the Mon list. The list must hold at least 24 items or
    ''' SetItemChecked throws ArgumentOutOfRangeException. Items past 23 are left as they are.
    ''' </summary>
    Private Sub Btn_Schdl_MonAllOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_MonAllOn.Click
        If (AllEvntEnb = True) Then
            Dim SchdlIx As Integer
            For SchdlIx = 0 To 23
                ChckdLBx_Cnfg_WklySch_Mon.SetItemChecked(SchdlIx, True)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Clears the same 24 items. Items already cleared are simply set to False again.
    ''' </summary>
    Private Sub Btn_Schdl_MonAllOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_MonAllOff.Click
        If (AllEvntEnb = True) Then
            Dim SchdlIx As Integer
            For SchdlIx = 0 To 23
                ChckdLBx_Cnfg_WklySch_Mon.SetItemChecked(SchdlIx, False)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Same 0 to 23 loop for the Tue list.
    ''' </summary>
    Private Sub Btn_Schdl_TueAllOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_TueAllOn.Click
        If (AllEvntEnb = True) Then
            Dim SchdlIx As Integer
            For SchdlIx = 0 To 23
                ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked(SchdlIx, True)
            Next
        End If
    End Sub
    Private Sub Btn_Schdl_TueAllOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_TueAllOff.Click
        If (AllEvntEnb = True) Then
            Dim SchdlIx As Integer
            For SchdlIx = 0 To 23
                ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked(SchdlIx, False)
            Next
        End If
    End Sub
    Private Sub Btn_Schdl_WedAllOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_WedAllOn.Click
        If (AllEvntEnb = True) Then
            Dim SchdlIx As Integer
            For SchdlIx = 0 To 23
                ChckdLBx_Cnfg_WklySch_Wed.SetItemChecked(SchdlIx, True)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Clears items 0 through 23 of the Wed list, with the same 24-item minimum.
    ''' </summary>
    Private Sub Btn_Schdl_WedAllOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_WedAllOff.Click
        If (AllEvntEnb = True) Then
            Dim SchdlIx As Integer
            For SchdlIx = 0 To 23
                ChckdLBx_Cnfg_WklySch_Wed.SetItemChecked(SchdlIx, False)
            Next
        End If
    End Sub
    Private Sub Btn_Schdl_ThuAllOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_ThuAllOn.Click
        If (AllEvntEnb = True) Then
            Dim SchdlIx As Integer
            For SchdlIx = 0 To 23
                ChckdLBx_Cnfg_WklySch_Thu.SetItemChecked(SchdlIx, True)
            Next
        End If
    End Sub
    Private Sub Btn_Schdl_ThuAllOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_ThuAllOff.Click
        If (AllEvntEnb = True) Then
            Dim SchdlIx As Integer
            For SchdlIx = 0 To 23
                ChckdLBx_Cnfg_WklySch_Thu.SetItemChecked(SchdlIx, False)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Same loop for the Fri list.
    ''' </summary>
    Private Sub Btn_Schdl_FriAllOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_FriAllOn.Click
        If (AllEvntEnb = True) Then
            Dim SchdlIx As Integer
            For SchdlIx = 0 To 23
                ChckdLBx_Cnfg_WklySch_Fri.SetItemChecked(SchdlIx, True)
            Next
        End If
    End Sub
    Private Sub Btn_Schdl_FriAllOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_FriAllOff.Click
        If (AllEvntEnb = True) Then
            Dim SchdlIx As Integer
            For SchdlIx = 0 To 23
                ChckdLBx_Cnfg_WklySch_Fri.SetItemChecked(SchdlIx, False)
            Next
        End If
    End Sub
    Private Sub Btn_Schdl_SatAllOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_SatAllOn.Click
        If (AllEvntEnb = True) Then
            Dim SchdlIx As Integer
            For SchdlIx = 0 To 23
                ChckdLBx_Cnfg_WklySch_Sat.SetItemChecked(SchdlIx, True)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Clears the Sat list's first 24 items.
    ''' </summary>
    Private Sub Btn_Schdl_SatAllOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_SatAllOff.Click
        If (AllEvntEnb = True) Then
            Dim SchdlIx As Integer
            For SchdlIx = 0 To 23
                ChckdLBx_Cnfg_WklySch_Sat.SetItemChecked(SchdlIx, False)
            Next
        End If
    End Sub
    Private Sub Btn_Schdl_SunAllOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_SunAllOn.Click
        If (AllEvntEnb = True) Then
            Dim SchdlIx As Integer
            For SchdlIx = 0 To 23
                ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked(SchdlIx, True)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Clears the Sun list's first 24 items, the last of the seven on/off pairs.
    ''' </summary>
    Private Sub Btn_Schdl_SunAllOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_SunAllOff.Click
        If (AllEvntEnb = True) Then
            Dim SchdlIx As Integer
            For SchdlIx = 0 To 23
                ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked(SchdlIx, False)
            Next
        End If
    End Sub

#End Region

#Region "Limits Page"
    ''' <summary>
    ''' One handler serves both limit controls and branches on the sender's Name string. If either
    ''' control is renamed, it falls through both branches and nothing happens. The track bars hold
    ''' ten ticks per unit, e.g. 220.5 becomes 2205.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_VltLim_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_MnHVltLim.ValueChanged, _
    NumUpDwn_Cnfg_MnLVltLim.ValueChanged
        If (AllEvntEnb = True) Then
            Dim DNumUpDwn As NumericUpDown
            Dim DValue As Double
            Dim DCtrlName As String
            DNumUpDwn = CType(sender, NumericUpDown)
            DValue = DNumUpDwn.Value
            DCtrlName = DNumUpDwn.Name
            If DCtrlName = "NumUpDwn_Cnfg_MnLVltLim" Then
                ' The Double product is narrowed to Integer implicitly, so any fraction left after
                ' scaling is rounded. A tick outside the track bar's range throws.
                TrckBr_Cnfg_MnLVltLim.Value = DValue * 10
                ' If the low value reaches or passes the high one, high is set to low + 0.1, so
                ' low 230 with high 230 makes high 230.1. That assignment re-enters this handler
                ' for the high control, which moves its track bar and refreshes label 1 before
                ' labels 0 and 2 are refreshed here. The pushed value must stay within the high
                ' control's Maximum or the setter throws.
                If (DValue >= NumUpDwn_Cnfg_MnHVltLim.Value) Then NumUpDwn_Cnfg_MnHVltLim.Value = DValue + 0.1
                ' A low change refreshes labels 0 and 2, while a high change refreshes only label
                ' 1. Label 2 therefore depends on the low limit and on MnVltDrp below.
                MainsVoltLimLblSet(0)
                MainsVoltLimLblSet(2)
            ElseIf DCtrlName = "NumUpDwn_Cnfg_MnHVltLim" Then
                TrckBr_Cnfg_MnHVltLim.Value = DValue * 10
                ' Mirror rule: a high value at or below low pushes low to high − 0.1, so high 200
                ' with low 200 gives low 199.9. That nested call refreshes labels 0 and 2 for the
                ' low side.
                If (DValue <= NumUpDwn_Cnfg_MnLVltLim.Value) Then NumUpDwn_Cnfg_MnLVltLim.Value = DValue - 0.1
                MainsVoltLimLblSet(1)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Track bar counterpart, also dispatched on Name: tick 2205 becomes 220.5. Setting the numeric
    ''' value raises its ValueChanged, which rewrites the same tick, enforces the low/high ordering
    ''' and refreshes the labels. The calls here then refresh them once more. The ordering check is
    ''' done only through that nested call.
    ''' </summary>
    Private Sub TrckBr_Cnfg_VltLim_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_MnHVltLim.Scroll, TrckBr_Cnfg_MnLVltLim.Scroll
        If (AllEvntEnb = True) Then
            Dim DTrckBr As TrackBar
            Dim DValue As Double
            Dim DCtrlName As String
            DTrckBr = CType(sender, TrackBar)
            DValue = DTrckBr.Value
            DCtrlName = DTrckBr.Name
            If DCtrlName = "TrckBr_Cnfg_MnLVltLim" Then
                NumUpDwn_Cnfg_MnLVltLim.Value = DValue / 10
                MainsVoltLimLblSet(0)
                MainsVoltLimLblSet(2)
            ElseIf DCtrlName = "TrckBr_Cnfg_MnHVltLim" Then
                NumUpDwn_Cnfg_MnHVltLim.Value = DValue / 10
                MainsVoltLimLblSet(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Ten ticks per unit, as for the limits. Every change refreshes label 2, which also follows
    ''' the low limit.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MnVltDrp_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_MnVltDrp.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_MnVltDrp.Value = NumUpDwn_Cnfg_MnVltDrp.Value * 10
            MainsVoltLimLblSet(2)
        End If
    End Sub
    ''' <summary>
    ''' CDec keeps the division in Decimal, so tick 35 becomes exactly 3.5. The nested ValueChanged
    ''' refreshes label 2 before this call does it again.
    ''' </summary>
    Private Sub TrckBr_Cnfg_MnVltDrp_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_MnVltDrp.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_MnVltDrp.Value = CDec(TrckBr_Cnfg_MnVltDrp.Value) / 10
            MainsVoltLimLblSet(2)
        End If
    End Sub
    ''' <summary>
    ''' The track bar follows 1:1, and the same value is copied into NumUpDwn_Cnfg_MnVltFl_Tmr. That
    ''' control must accept this one's full range or the setter throws ArgumentOutOfRangeException.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MnVltFl_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_MnVltFl.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_MnVltFl.Value = NumUpDwn_Cnfg_MnVltFl.Value
            NumUpDwn_Cnfg_MnVltFl_Tmr.Value = NumUpDwn_Cnfg_MnVltFl.Value
        End If
    End Sub

#End Region

End Class
End Namespace
