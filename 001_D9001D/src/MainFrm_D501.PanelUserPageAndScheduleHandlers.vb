' Handles user input on the form's configuration, soft key pad and schedule controls, with every
' handler reading flags or arrays from MBVariable. Numeric up-down and track bar pairs mirror each
' other through scale factors of 1, 2 or 10. The volt-limit pair also keeps the low limit below
' the high one and refreshes labels through MainsVoltLimLblSet. Key pad clicks pass a bit code to
' PrepareSimButton, while mouse down and up swap pressed and released images from MyBtnImg
' according to LED states in MBVariable.DevLedSts. User-page combo boxes feed UsrPgPrmIxBuf,
' My.Settings and SetUsrPgSdwLblIx, and the schedule buttons tick or clear all 24 hours of one
' day.
Imports System.IO.Ports

Namespace D9001D
Partial Public Class MainFrm_D501
    Inherits System.Windows.Forms.Form


#Region "Cnfg Tab controls"
    ''' <summary>
    ''' Runs on leaving the field. The current value and the bounds 0.5 and 1 go to ClmpValue, and
    ''' the result is written back. Writing it back raises ValueChanged, so the track bar follows
    ''' too.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Eng_BatChrgTmr_Leave(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_BatChrgTmr.Leave
        ' Every handler in the two Cnfg regions and the SCND region is gated on
        ' MBVariable.AllEvntEnb. While it is not set, changes are ignored and the paired control
        ' keeps its old value.
        If MBVariable.AllEvntEnb Then
            NumUpDwn_Cnfg_Eng_BatChrgTmr.Value = ClmpValue(NumUpDwn_Cnfg_Eng_BatChrgTmr.Value, 0.5D, 1)
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_Eng_BatChrgTmr_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_BatChrgTmr.ValueChanged
        If MBVariable.AllEvntEnb Then
            ' The track bar counts half steps, so 0.5 maps to 1 and 1.0 maps to 2. CInt rounds
            ' half to even, so 0.75 gives 1.5 and then 2. TrackBar.Value throws if the result is
            ' outside the bar's Minimum and Maximum, so the up-down range, doubled, must fit the
            ' bar.
            TrckBr_Cnfg_Eng_BatChrgTmr.Value = CInt(NumUpDwn_Cnfg_Eng_BatChrgTmr.Value * 2)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Eng_BatChrgTmr_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_Eng_BatChrgTmr.Scroll
        If MBVariable.AllEvntEnb Then
            ' Reverses the half-step scale, so position 3 becomes 1.5. CDec is applied first so
            ' the division stays in Decimal. Setting Value raises ValueChanged, which writes the
            ' bar back. This does not loop, because TrackBar raises Scroll only for user moves,
            ' not for a Value set in code.
            NumUpDwn_Cnfg_Eng_BatChrgTmr.Value = CDec(TrckBr_Cnfg_Eng_BatChrgTmr.Value) / 2
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_FillOutTmr_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_FillOutTmr.ValueChanged
        If MBVariable.AllEvntEnb Then
            ' Scale here is 1:1. A fractional up-down value would be rounded by CInt before it
            ' reaches the bar.
            TrckBr_Cnfg_FillOutTmr.Value = CInt(NumUpDwn_Cnfg_FillOutTmr.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_FillOutTmr_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_FillOutTmr.Scroll
        If MBVariable.AllEvntEnb Then
            ' The integer position widens to Decimal without loss. NumericUpDown throws
            ' ArgumentOutOfRangeException if the position lies outside its Minimum and Maximum.
            NumUpDwn_Cnfg_FillOutTmr.Value = TrckBr_Cnfg_FillOutTmr.Value
        End If
    End Sub

#End Region

#Region "Soft Key Pad"
    Private Sub Btn_Pnl_Down_Click(sender As Object, e As System.EventArgs) Handles Btn_Pnl_Down.Click
        ' A click sends its code only when MBVariable.SimButEnb is set. The mouse handlers do not
        ' check that flag, so the pressed image changes even when it is off. Codes in this region
        ' are Stop &H1, Auto &H4, Test &H8, GC &H20, MC &H40, Right &H80, Left &H100, Up &H200,
        ' Down &H400 and Run &H12.
        If MBVariable.SimButEnb Then
            PrepareSimButton(&H400)
        End If
    End Sub
    ''' <summary>
    ''' Shows the pressed image, index 1, and MouseUp restores index 0. Any exception, such as a
    ''' missing image slot, is swallowed and the previous image stays.
    ''' </summary>
    Private Sub Btn_Pnl_Down_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Down.MouseDown
        Try
            Btn_Pnl_Down.BackgroundImage = MyBtnImg.DownBtnImg(1)
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    Private Sub Btn_Pnl_Down_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Down.MouseUp
        Try
            Btn_Pnl_Down.BackgroundImage = MyBtnImg.DownBtnImg(0)
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    Private Sub Btn_Pnl_Left_Click(sender As Object, e As System.EventArgs) Handles Btn_Pnl_Left.Click
        If MBVariable.SimButEnb Then
            PrepareSimButton(&H100)
        End If
    End Sub
    ''' <summary>
    ''' Left and Right use the menu minus and plus image arrays, with the same rule: 0 when released
    ''' and 1 when pressed.
    ''' </summary>
    Private Sub Btn_Pnl_Left_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Left.MouseDown
        Try
            Btn_Pnl_Left.BackgroundImage = MyBtnImg.MenuMnsBtnImg(1)
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    Private Sub Btn_Pnl_Left_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Left.MouseUp
        Try
            Btn_Pnl_Left.BackgroundImage = MyBtnImg.MenuMnsBtnImg(0)
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    Private Sub Btn_Pnl_Right_Click(sender As Object, e As System.EventArgs) Handles Btn_Pnl_Right.Click
        If MBVariable.SimButEnb Then
            PrepareSimButton(&H80)
        End If
    End Sub
    Private Sub Btn_Pnl_Right_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Right.MouseDown
        Try
            Btn_Pnl_Right.BackgroundImage = MyBtnImg.MenuPlsBtnImg(1)
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    Private Sub Btn_Pnl_Right_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Right.MouseUp
        Try
            Btn_Pnl_Right.BackgroundImage = MyBtnImg.MenuPlsBtnImg(0)
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    Private Sub Btn_Pnl_Up_Click(sender As Object, e As System.EventArgs) Handles Btn_Pnl_Up.Click
        If MBVariable.SimButEnb Then
            PrepareSimButton(&H200)
        End If
    End Sub
    Private Sub Btn_Pnl_Up_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Up.MouseDown
        Try
            Btn_Pnl_Up.BackgroundImage = MyBtnImg.UpBtnImg(1)
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    Private Sub Btn_Pnl_Up_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Up.MouseUp
        Try
            Btn_Pnl_Up.BackgroundImage = MyBtnImg.UpBtnImg(0)
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    Private Sub Btn_Pnl_MC_Click(sender As Object, e As System.EventArgs) Handles Btn_Pnl_MC.Click
        If MBVariable.SimButEnb Then
            PrepareSimButton(&H40)
        End If
    End Sub
    ''' <summary>
    ''' MC images come in three pairs, with even indexes for released and odd for pressed: 0/1 for
    ''' lamp off, 2/3 for lamp on and 4/5 for blinking. Blinking in DevLedSts(14) takes priority
    ''' over the lamp in DevLedSts(12). A lit lamp that is also blinking therefore shows 5 on press
    ''' and 4 on release.
    ''' </summary>
    Private Sub Btn_Pnl_MC_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_MC.MouseDown
        Dim lampValue As Integer = 0
        Dim blinkValue As Integer = 0

        Try
            ' LED state is sampled only at the moment of the mouse event. This handler does not
            ' change the image again before the next press or release.
            lampValue = MBVariable.DevLedSts(12)
            blinkValue = MBVariable.DevLedSts(14)

            If blinkValue <> 0 Then
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(5)
            ElseIf lampValue = 0 Then
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(1)
            Else
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(3)
            End If
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors MouseDown but picks the even, released image of the same pair. A press and release
    ''' therefore leave the button matching the LED state at release time.
    ''' </summary>
    Private Sub Btn_Pnl_MC_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_MC.MouseUp
        Dim lampValue As Integer = 0
        Dim blinkValue As Integer = 0

        Try
            lampValue = MBVariable.DevLedSts(12)
            blinkValue = MBVariable.DevLedSts(14)

            If blinkValue <> 0 Then
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(4)
            ElseIf lampValue = 0 Then
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(0)
            Else
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(2)
            End If
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    Private Sub Btn_Pnl_GC_Click(sender As Object, e As System.EventArgs) Handles Btn_Pnl_GC.Click
        If MBVariable.SimButEnb Then
            PrepareSimButton(&H20)
        End If
    End Sub
    ''' <summary>
    ''' Uses the same scheme without blinking: DevLedSts(7) equal to zero picks pair 0/1, and any
    ''' nonzero value picks pair 2/3. Test reads entry 8, Run entry 9, Auto entry 10 and Stop entry
    ''' 11 in the same way.
    ''' </summary>
    Private Sub Btn_Pnl_GC_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_GC.MouseDown
        Dim lampValue As Integer = 0

        Try
            lampValue = MBVariable.DevLedSts(7)
            If lampValue = 0 Then
                Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(1)
            Else
                Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(3)
            End If
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Picks image 0 or 2 from the same lamp entry as MouseDown, so a press and release use the
    ''' same pair.
    ''' </summary>
    Private Sub Btn_Pnl_GC_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_GC.MouseUp
        Dim lampValue As Integer = 0

        Try
            lampValue = MBVariable.DevLedSts(7)
            If lampValue = 0 Then
                Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(0)
            Else
                Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(2)
            End If
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    Private Sub Btn_Pnl_Test_Click(sender As Object, e As System.EventArgs) Handles Btn_Pnl_Test.Click
        If MBVariable.SimButEnb Then
            PrepareSimButton(&H8)
        End If
    End Sub
    ''' <summary>
    ''' DevLedSts(8) drives this key; for example, a value of 1 gives image 3 on press and image 2
    ''' on release.
    ''' </summary>
    Private Sub Btn_Pnl_Test_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Test.MouseDown
        Dim lampValue As Integer = 0

        Try
            lampValue = MBVariable.DevLedSts(8)
            If lampValue = 0 Then
                Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(1)
            Else
                Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(3)
            End If
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    Private Sub Btn_Pnl_Test_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Test.MouseUp
        Dim lampValue As Integer = 0

        Try
            lampValue = MBVariable.DevLedSts(8)
            If lampValue = 0 Then
                Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(0)
            Else
                Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(2)
            End If
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub
    Private Sub Btn_Pnl_Auto_Click(sender As Object, e As System.EventArgs) Handles Btn_Pnl_Auto.Click
        If MBVariable.SimButEnb Then
            PrepareSimButton(&H4)
        End If
    End Sub
    ''' <summary>
    ''' Auto follows DevLedSts(10) with the pairs 0/1 for unlit and 2/3 for lit.
    ''' </summary>
    Private Sub Btn_Pnl_Auto_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Auto.MouseDown
        Dim lampValue As Integer = 0

        Try
            lampValue = MBVariable.DevLedSts(10)
            If lampValue = 0 Then
                Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(1)
            Else
                Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(3)
            End If
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    Private Sub Btn_Pnl_Auto_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Auto.MouseUp
        Dim lampValue As Integer = 0

        Try
            lampValue = MBVariable.DevLedSts(10)
            If lampValue = 0 Then
                Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(0)
            Else
                Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(2)
            End If
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    Private Sub Btn_Pnl_Stop_Click(sender As Object, e As System.EventArgs) Handles Btn_Pnl_Stop.Click
        If MBVariable.SimButEnb Then
            PrepareSimButton(&H1)
        End If
    End Sub
    ''' <summary>
    ''' Stop follows DevLedSts(11) with the same pairing rule.
    ''' </summary>
    Private Sub Btn_Pnl_Stop_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Stop.MouseDown
        Dim lampValue As Integer = 0

        Try
            lampValue = MBVariable.DevLedSts(11)
            If lampValue = 0 Then
                Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(1)
            Else
                Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(3)
            End If
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    Private Sub Btn_Pnl_Stop_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Stop.MouseUp
        Dim lampValue As Integer = 0

        Try
            lampValue = MBVariable.DevLedSts(11)
            If lampValue = 0 Then
                Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(0)
            Else
                Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(2)
            End If
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' &amp;H12 has two bits set, &amp;H10 and &amp;H2, while every other key code in this region
    ''' has exactly one.
    ''' </summary>
    Private Sub Btn_Pnl_Run_Click(sender As Object, e As System.EventArgs) Handles Btn_Pnl_Run.Click
        If MBVariable.SimButEnb Then
            PrepareSimButton(&H12)
        End If
    End Sub
    ''' <summary>
    ''' Run follows DevLedSts(9) with the same pairing rule.
    ''' </summary>
    Private Sub Btn_Pnl_Run_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Run.MouseDown
        Dim lampValue As Integer = 0

        Try
            lampValue = MBVariable.DevLedSts(9)
            If lampValue = 0 Then
                Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(1)
            Else
                Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(3)
            End If
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub
    Private Sub Btn_Pnl_Run_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Run.MouseUp
        Dim lampValue As Integer = 0

        Try
            lampValue = MBVariable.DevLedSts(9)
            If lampValue = 0 Then
                Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(0)
            Else
                Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(2)
            End If
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub
#End Region

#Region "SCND Tab controls"


    ''' <summary>
    ''' Stores the chosen index for user-page slot 1 in UsrPgPrmIxBuf(0), copies it to
    ''' My.Settings.UsrPgPrmIx1 and passes the slot and index to SetUsrPgSdwLblIx. Slots 1 to 12 map
    ''' to buffer entries 0 to 11 in the handlers below. SelectedIndex is -1 when the selection is
    ''' cleared, and that -1 is stored and passed on unchanged. No Save call on My.Settings is made
    ''' here.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm1_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm1.SelectedIndexChanged
        If MBVariable.AllEvntEnb Then
            UsrPgPrmIxBuf(0) = CmbBx_Scd_UsrPg_Prm1.SelectedIndex
            My.Settings.UsrPgPrmIx1 = UsrPgPrmIxBuf(0)
            SetUsrPgSdwLblIx(0, UsrPgPrmIxBuf(0))
        End If
    End Sub
    Private Sub CmbBx_Scd_UsrPg_Prm2_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm2.SelectedIndexChanged
        If MBVariable.AllEvntEnb Then
            UsrPgPrmIxBuf(1) = CmbBx_Scd_UsrPg_Prm2.SelectedIndex
            My.Settings.UsrPgPrmIx2 = UsrPgPrmIxBuf(1)
            SetUsrPgSdwLblIx(1, UsrPgPrmIxBuf(1))
        End If
    End Sub
    Private Sub CmbBx_Scd_UsrPg_Prm3_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm3.SelectedIndexChanged
        If MBVariable.AllEvntEnb Then
            UsrPgPrmIxBuf(2) = CmbBx_Scd_UsrPg_Prm3.SelectedIndex
            My.Settings.UsrPgPrmIx3 = UsrPgPrmIxBuf(2)
            SetUsrPgSdwLblIx(2, UsrPgPrmIxBuf(2))
        End If
    End Sub
    Private Sub CmbBx_Scd_UsrPg_Prm4_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm4.SelectedIndexChanged
        If MBVariable.AllEvntEnb Then
            UsrPgPrmIxBuf(3) = CmbBx_Scd_UsrPg_Prm4.SelectedIndex
            My.Settings.UsrPgPrmIx4 = UsrPgPrmIxBuf(3)
            SetUsrPgSdwLblIx(3, UsrPgPrmIxBuf(3))
        End If
    End Sub
    ''' <summary>
    ''' Slot 5 uses buffer entry 4, keeping the rule that the entry is one less than the slot
    ''' number.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm5_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm5.SelectedIndexChanged
        If MBVariable.AllEvntEnb Then
            UsrPgPrmIxBuf(4) = CmbBx_Scd_UsrPg_Prm5.SelectedIndex
            My.Settings.UsrPgPrmIx5 = UsrPgPrmIxBuf(4)
            SetUsrPgSdwLblIx(4, UsrPgPrmIxBuf(4))
        End If
    End Sub
    Private Sub CmbBx_Scd_UsrPg_Prm6_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm6.SelectedIndexChanged
        If MBVariable.AllEvntEnb Then
            UsrPgPrmIxBuf(5) = CmbBx_Scd_UsrPg_Prm6.SelectedIndex
            My.Settings.UsrPgPrmIx6 = UsrPgPrmIxBuf(5)
            SetUsrPgSdwLblIx(5, UsrPgPrmIxBuf(5))
        End If
    End Sub
    Private Sub CmbBx_Scd_UsrPg_Prm7_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm7.SelectedIndexChanged
        If MBVariable.AllEvntEnb Then
            UsrPgPrmIxBuf(6) = CmbBx_Scd_UsrPg_Prm7.SelectedIndex
            My.Settings.UsrPgPrmIx7 = UsrPgPrmIxBuf(6)
            SetUsrPgSdwLblIx(6, UsrPgPrmIxBuf(6))
        End If
    End Sub
    Private Sub CmbBx_Scd_UsrPg_Prm8_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm8.SelectedIndexChanged
        If MBVariable.AllEvntEnb Then
            UsrPgPrmIxBuf(7) = CmbBx_Scd_UsrPg_Prm8.SelectedIndex
            My.Settings.UsrPgPrmIx8 = UsrPgPrmIxBuf(7)
            SetUsrPgSdwLblIx(7, UsrPgPrmIxBuf(7))
        End If
    End Sub
    Private Sub CmbBx_Scd_UsrPg_Prm9_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm9.SelectedIndexChanged
        If MBVariable.AllEvntEnb Then
            UsrPgPrmIxBuf(8) = CmbBx_Scd_UsrPg_Prm9.SelectedIndex
            My.Settings.UsrPgPrmIx9 = UsrPgPrmIxBuf(8)
            SetUsrPgSdwLblIx(8, UsrPgPrmIxBuf(8))
        End If
    End Sub
    Private Sub CmbBx_Scd_UsrPg_Prm10_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm10.SelectedIndexChanged
        If MBVariable.AllEvntEnb Then
            UsrPgPrmIxBuf(9) = CmbBx_Scd_UsrPg_Prm10.SelectedIndex
            My.Settings.UsrPgPrmIx10 = UsrPgPrmIxBuf(9)
            SetUsrPgSdwLblIx(9, UsrPgPrmIxBuf(9))
        End If
    End Sub
    Private Sub CmbBx_Scd_UsrPg_Prm11_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm11.SelectedIndexChanged
        If MBVariable.AllEvntEnb Then
            UsrPgPrmIxBuf(10) = CmbBx_Scd_UsrPg_Prm11.SelectedIndex
            My.Settings.UsrPgPrmIx11 = UsrPgPrmIxBuf(10)
            SetUsrPgSdwLblIx(10, UsrPgPrmIxBuf(10))
        End If
    End Sub
    ''' <summary>
    ''' The last slot uses entry 11 and UsrPgPrmIx12, so UsrPgPrmIxBuf must hold at least 12
    ''' entries.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm12_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm12.SelectedIndexChanged
        If MBVariable.AllEvntEnb Then
            UsrPgPrmIxBuf(11) = CmbBx_Scd_UsrPg_Prm12.SelectedIndex
            My.Settings.UsrPgPrmIx12 = UsrPgPrmIxBuf(11)
            SetUsrPgSdwLblIx(11, UsrPgPrmIxBuf(11))
        End If
    End Sub

    ''' <summary>
    ''' Ticks hours 0 to 23 of the Monday list. The list must hold at least 24 items, or
    ''' SetItemChecked throws ArgumentOutOfRangeException. Each item whose state actually changes
    ''' raises the list's ItemCheck event.
    ''' </summary>
    Private Sub Btn_Schdl_MonAllOn_Click(sender As Object, e As System.EventArgs) Handles Btn_Schdl_MonAllOn.Click
        If MBVariable.AllEvntEnb Then
            Dim hour As Integer
            For hour = 0 To 23 Step 1
                ChckdLBx_Cnfg_WklySch_Mon.SetItemChecked(hour, True)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Clears all 24 Monday hours, the inverse of the button above. Each later day repeats this
    ''' on/off pair against its own list.
    ''' </summary>
    Private Sub Btn_Schdl_MonAllOff_Click(sender As Object, e As System.EventArgs) Handles Btn_Schdl_MonAllOff.Click
        If MBVariable.AllEvntEnb Then
            Dim hour As Integer
            For hour = 0 To 23 Step 1
                ChckdLBx_Cnfg_WklySch_Mon.SetItemChecked(hour, False)
            Next
        End If
    End Sub

    ''' <summary>
    ''' The Tuesday pair uses the same hour indices, 0 to 23.
    ''' </summary>
    Private Sub Btn_Schdl_TueAllOn_Click(sender As Object, e As System.EventArgs) Handles Btn_Schdl_TueAllOn.Click
        If MBVariable.AllEvntEnb Then
            Dim hour As Integer
            For hour = 0 To 23 Step 1
                ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked(hour, True)
            Next
        End If
    End Sub

    Private Sub Btn_Schdl_TueAllOff_Click(sender As Object, e As System.EventArgs) Handles Btn_Schdl_TueAllOff.Click
        If MBVariable.AllEvntEnb Then
            Dim hour As Integer
            For hour = 0 To 23 Step 1
                ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked(hour, False)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Wednesday follows the same rule against its own checked list.
    ''' </summary>
    Private Sub Btn_Schdl_WedAllOn_Click(sender As Object, e As System.EventArgs) Handles Btn_Schdl_WedAllOn.Click
        If MBVariable.AllEvntEnb Then
            Dim hour As Integer
            For hour = 0 To 23 Step 1
                ChckdLBx_Cnfg_WklySch_Wed.SetItemChecked(hour, True)
            Next
        End If
    End Sub

    Private Sub Btn_Schdl_WedAllOff_Click(sender As Object, e As System.EventArgs) Handles Btn_Schdl_WedAllOff.Click
        If MBVariable.AllEvntEnb Then
            Dim hour As Integer
            For hour = 0 To 23 Step 1
                ChckdLBx_Cnfg_WklySch_Wed.SetItemChecked(hour, False)
            Next
        End If
    End Sub

    Private Sub Btn_Schdl_ThuAllOn_Click(sender As Object, e As System.EventArgs) Handles Btn_Schdl_ThuAllOn.Click
        If MBVariable.AllEvntEnb Then
            Dim hour As Integer
            For hour = 0 To 23 Step 1
                ChckdLBx_Cnfg_WklySch_Thu.SetItemChecked(hour, True)
            Next
        End If
    End Sub

    Private Sub Btn_Schdl_ThuAllOff_Click(sender As Object, e As System.EventArgs) Handles Btn_Schdl_ThuAllOff.Click
        If MBVariable.AllEvntEnb Then
            Dim hour As Integer
            For hour = 0 To 23 Step 1
                ChckdLBx_Cnfg_WklySch_Thu.SetItemChecked(hour, False)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Friday: ticks all 24 hours of its own list.
    ''' </summary>
    Private Sub Btn_Schdl_FriAllOn_Click(sender As Object, e As System.EventArgs) Handles Btn_Schdl_FriAllOn.Click
        If MBVariable.AllEvntEnb Then
            Dim hour As Integer
            For hour = 0 To 23 Step 1
                ChckdLBx_Cnfg_WklySch_Fri.SetItemChecked(hour, True)
            Next
        End If
    End Sub

    Private Sub Btn_Schdl_FriAllOff_Click(sender As Object, e As System.EventArgs) Handles Btn_Schdl_FriAllOff.Click
        If MBVariable.AllEvntEnb Then
            Dim hour As Integer
            For hour = 0 To 23 Step 1
                ChckdLBx_Cnfg_WklySch_Fri.SetItemChecked(hour, False)
            Next
        End If
    End Sub

    Private Sub Btn_Schdl_SatAllOn_Click(sender As Object, e As System.EventArgs) Handles Btn_Schdl_SatAllOn.Click
        If MBVariable.AllEvntEnb Then
            Dim hour As Integer
            For hour = 0 To 23 Step 1
                ChckdLBx_Cnfg_WklySch_Sat.SetItemChecked(hour, True)
            Next
        End If
    End Sub

    Private Sub Btn_Schdl_SatAllOff_Click(sender As Object, e As System.EventArgs) Handles Btn_Schdl_SatAllOff.Click
        If MBVariable.AllEvntEnb Then
            Dim hour As Integer
            For hour = 0 To 23 Step 1
                ChckdLBx_Cnfg_WklySch_Sat.SetItemChecked(hour, False)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Sunday: ticks every hour; it needs the same 24-item minimum as the other days.
    ''' </summary>
    Private Sub Btn_Schdl_SunAllOn_Click(sender As Object, e As System.EventArgs) Handles Btn_Schdl_SunAllOn.Click
        If MBVariable.AllEvntEnb Then
            Dim hour As Integer
            For hour = 0 To 23 Step 1
                ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked(hour, True)
            Next
        End If
    End Sub

    Private Sub Btn_Schdl_SunAllOff_Click(sender As Object, e As System.EventArgs) Handles Btn_Schdl_SunAllOff.Click
        If MBVariable.AllEvntEnb Then
            Dim hour As Integer
            For hour = 0 To 23 Step 1
                ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked(hour, False)
            Next
        End If
    End Sub

#End Region


#Region "Cnfg Tab controls"
    ''' <summary>
    ''' One handler serves both mains volt-limit up-downs and picks a branch by control Name.
    ''' Renaming either control in the designer makes it fall through Select Case and do nothing.
    ''' Values are compared as Double and scaled by 10 for the bars, so 21.5 becomes position 215.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_VltLim_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_MnHVltLim.ValueChanged, NumUpDwn_Cnfg_MnLVltLim.ValueChanged
        Dim senderCtrl As NumericUpDown
        Dim Convertvalue As Double
        Dim sendername As String

        If MBVariable.AllEvntEnb Then
            senderCtrl = DirectCast(sender, NumericUpDown)
            Convertvalue = Convert.ToDouble(senderCtrl.Value)
            sendername = senderCtrl.Name
            Select Case sendername
                Case "NumUpDwn_Cnfg_MnLVltLim"
                    TrckBr_Cnfg_MnLVltLim.Value = CInt(Convertvalue * 10)
                    ' Keeps the low limit strictly below the high one. If low is raised to 24.0
                    ' while high is 23.8, high becomes 24.1. That assignment re-enters this
                    ' handler in the high branch, where 24.1 <= 24.0 is false, so it stops after
                    ' moving the high bar and calling MainsVoltLimLblSet(1). NumericUpDown throws
                    ' if the pushed value exceeds the high control's Maximum.
                    If Convertvalue >= Convert.ToDouble(NumUpDwn_Cnfg_MnHVltLim.Value) Then
                        NumUpDwn_Cnfg_MnHVltLim.Value = CDec(Convertvalue + 0.1)
                    End If
                    ' Label 0 follows the low limit. Label 2 is refreshed here and also whenever
                    ' the drop value changes below.
                    MainsVoltLimLblSet(0)
                    MainsVoltLimLblSet(2)
                Case "NumUpDwn_Cnfg_MnHVltLim"
                    TrckBr_Cnfg_MnHVltLim.Value = CInt(Convertvalue * 10)
                    ' Mirrors the low-branch rule. With high at 20.0 and low at 20.0, low is
                    ' pushed to 19.9. That re-enters the low branch, which moves its bar and
                    ' refreshes labels 0 and 2 before control returns here.
                    If Convertvalue <= Convert.ToDouble(NumUpDwn_Cnfg_MnLVltLim.Value) Then
                        NumUpDwn_Cnfg_MnLVltLim.Value = CDec(Convertvalue - 0.1)
                    End If
                    MainsVoltLimLblSet(1)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Shared Scroll handler, again dispatched by control Name. Dividing by 10 turns position 215
    ''' back into 21.5.
    ''' </summary>
    Private Sub TrckBr_Cnfg_VltLim_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_MnHVltLim.Scroll, TrckBr_Cnfg_MnLVltLim.Scroll

        Dim senderCtrl As TrackBar
        Dim Trckbarvalue As Double
        Dim sendername As String


        If MBVariable.AllEvntEnb Then
            senderCtrl = DirectCast(sender, TrackBar)
            Trckbarvalue = senderCtrl.Value
            sendername = senderCtrl.Name
            Select Case sendername
                Case "TrckBr_Cnfg_MnLVltLim"
                    ' Setting Value raises ValueChanged only if the value differs. That handler
                    ' then enforces the low-below-high rule and refreshes the labels. The calls
                    ' after it repeat the refresh, and they are the only refresh when the value
                    ' did not change.
                    NumUpDwn_Cnfg_MnLVltLim.Value = CDec(Trckbarvalue / 10)
                    MainsVoltLimLblSet(0)
                    MainsVoltLimLblSet(2)
                Case "TrckBr_Cnfg_MnHVltLim"
                    NumUpDwn_Cnfg_MnHVltLim.Value = CDec(Trckbarvalue / 10)
                    MainsVoltLimLblSet(1)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Drop uses the same tenths scale as the limits, so 1.5 maps to bar position 15.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MnVltDrp_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_MnVltDrp.ValueChanged
        If MBVariable.AllEvntEnb Then
            TrckBr_Cnfg_MnVltDrp.Value = CInt(NumUpDwn_Cnfg_MnVltDrp.Value * 10)
            MainsVoltLimLblSet(2)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_MnVltDrp_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_MnVltDrp.Scroll

        If MBVariable.AllEvntEnb Then
            ' CDec is applied before dividing so the result stays exact in Decimal: position 15
            ' gives 1.5.
            NumUpDwn_Cnfg_MnVltDrp.Value = CDec(TrckBr_Cnfg_MnVltDrp.Value) / 10
            MainsVoltLimLblSet(2)
        End If

    End Sub

    ''' <summary>
    ''' Copies the value 1:1 to the track bar and also to NumUpDwn_Cnfg_MnVltFl_Tmr. Both
    ''' assignments throw ArgumentOutOfRangeException if the value is outside the target's range.
    ''' The second also raises that control's own ValueChanged when its value changes.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MnVltFl_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_MnVltFl.ValueChanged
        If MBVariable.AllEvntEnb Then
            TrckBr_Cnfg_MnVltFl.Value = CInt(NumUpDwn_Cnfg_MnVltFl.Value)
            NumUpDwn_Cnfg_MnVltFl_Tmr.Value = NumUpDwn_Cnfg_MnVltFl.Value
        End If
    End Sub

#End Region

End Class
End Namespace
