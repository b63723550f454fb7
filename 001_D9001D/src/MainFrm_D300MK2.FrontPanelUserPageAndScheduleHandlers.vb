' Keeps each pair of numeric box and slider in step, and turns clicks on the on-screen front-panel
' buttons into button codes passed to PrepareSimButton. Pressed and released panel buttons get
' images that depend on the matching DevLedSts entries. User-page parameter choices are stored and
' the weekly schedule lists can be set all on or all off. Configuration handlers return at once
' while AllEvntEnb is False, so code can fill the controls without the pairs writing into each
' other. Panel click handlers are gated by SimButEnb instead. Setting a TrackBar's Value from code
' does not raise Scroll, so a slider-to-box update ends after one round trip.
Namespace D9001D
Partial Public Class MainFrm_D300MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the slider position into its paired numeric box. Setting NumericUpDown.Value outside
    ''' its Minimum..Maximum throws ArgumentOutOfRangeException, so the slider's range must lie
    ''' inside the box's range. The resulting ValueChanged writes the same number back to the
    ''' slider, which changes nothing.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnLdAd5_Scroll(sender As Object, e As EventArgs) Handles trcBrCntrl_MultiLoadSubstractionWait.Scroll
        If AllEvntEnb = False Then Exit Sub
        NumUpDwn_MultiLoadSubstractionWait.Value = trcBrCntrl_MultiLoadSubstractionWait.Value
    End Sub

    ''' <summary>
    ''' Convert.ToInt32 on a Decimal rounds half to even, so a box value of 2.5 moves the slider to
    ''' 2 and 3.5 moves it to 4. A result outside the slider's Minimum..Maximum throws instead of
    ''' being clipped.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdSb5_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_MultiLoadAddStart.ValueChanged
        If AllEvntEnb = False Then Exit Sub
        trcBrCntrl_MultiLoadAddStart.Value = Convert.ToInt32(NumUpDwn_MultiLoadAddStart.Value)
    End Sub

    ''' <summary>
    ''' Same one-to-one copy as the other slider handlers: slider units equal box units with no
    ''' scaling.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnLdSb5_Scroll(sender As Object, e As EventArgs) Handles trcBrCntrl_MultiLoadAddStart.Scroll
        If AllEvntEnb = False Then Exit Sub
        NumUpDwn_MultiLoadAddStart.Value = trcBrCntrl_MultiLoadAddStart.Value
    End Sub

    ''' <summary>
    ''' Box-to-slider direction of the add-wait pair; the slider holds the rounded whole-number form
    ''' of the box value.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnMulLdDly_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_MultiLoadAddWait.ValueChanged
        If AllEvntEnb = False Then Exit Sub
        trcBrCntrl_MultiLoadAddWait.Value = Convert.ToInt32(NumUpDwn_MultiLoadAddWait.Value)
    End Sub

    Private Sub TrckBr_Cnfg_GnMulLdDly_Scroll(sender As Object, e As EventArgs) Handles trcBrCntrl_MultiLoadAddWait.Scroll
        If AllEvntEnb = False Then Exit Sub
        NumUpDwn_MultiLoadAddWait.Value = trcBrCntrl_MultiLoadAddWait.Value
    End Sub

    ''' <summary>
    ''' One-to-one mirror for the data log period, rounded to a whole slider step by
    ''' Convert.ToInt32.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_DtLogPeriod_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_DtLogPeriod.ValueChanged
        If AllEvntEnb = False Then Exit Sub
        TrckBr_Cnfg_DtLogPeriod.Value = Convert.ToInt32(NumUpDwn_Cnfg_DtLogPeriod.Value)
    End Sub

    Private Sub TrckBr_Cnfg_DtLogPeriod_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_DtLogPeriod.Scroll
        If AllEvntEnb = False Then Exit Sub
        NumUpDwn_Cnfg_DtLogPeriod.Value = TrckBr_Cnfg_DtLogPeriod.Value
    End Sub

    ''' <summary>
    ''' The slider works in tenths of the box value, giving a 0.1 resolution on an integer control.
    ''' For example, 13.8 becomes 138. The Decimal product is converted implicitly to Integer,
    ''' rounding half to even.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Eng_BatChrgVlt_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_Eng_BatChrgVlt.ValueChanged
        If AllEvntEnb = False Then Exit Sub
        TrckBr_Cnfg_Eng_BatChrgVlt.Value = NumUpDwn_Cnfg_Eng_BatChrgVlt.Value * 10
    End Sub

    Private Sub TrckBr_Cnfg_Eng_BatChrgVlt_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_Eng_BatChrgVlt.Scroll
        If AllEvntEnb = False Then Exit Sub
        ' CDec before dividing keeps the arithmetic in Decimal, so 138 / 10 gives exactly 13.8
        ' rather than a Double that must be converted back for the Decimal Value property.
        NumUpDwn_Cnfg_Eng_BatChrgVlt.Value = CDec(TrckBr_Cnfg_Eng_BatChrgVlt.Value) / 10
    End Sub

    ''' <summary>
    ''' When focus leaves the box, its value is passed to ClmpValue with 0.5D and 1 and the result
    ''' is written back. That raises ValueChanged, so the slider below is updated through the normal
    ''' path.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Eng_BatChrgTmr_Leave(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_Eng_BatChrgTmr.Leave
        If AllEvntEnb = False Then Exit Sub
        NumUpDwn_Cnfg_Eng_BatChrgTmr.Value = ClmpValue(NumUpDwn_Cnfg_Eng_BatChrgTmr.Value, 0.5D, 1)
    End Sub

    Private Sub NumUpDwn_Cnfg_Eng_BatChrgTmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_Eng_BatChrgTmr.ValueChanged
        If AllEvntEnb = False Then Exit Sub
        ' The slider holds twice the box value, so the box moves in half steps. For example, 1.5
        ' becomes 3. A value such as 1.25 gives 2.5, which rounds half to even to 2.
        TrckBr_Cnfg_Eng_BatChrgTmr.Value = NumUpDwn_Cnfg_Eng_BatChrgTmr.Value * 2
    End Sub

    Private Sub TrckBr_Cnfg_Eng_BatChrgTmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_Eng_BatChrgTmr.Scroll
        If AllEvntEnb = False Then Exit Sub
        ' Inverse of the doubling above: slider 3 gives CDec(3) / 2 = 1.5 in the box, computed in
        ' Decimal.
        NumUpDwn_Cnfg_Eng_BatChrgTmr.Value = CDec(TrckBr_Cnfg_Eng_BatChrgTmr.Value) / 2
    End Sub

    ''' <summary>
    ''' Plain one-to-one mirror for the fill-out timer; its slider's range must match the box's
    ''' range because neither handler clips.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FillOutTmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_FillOutTmr.ValueChanged
        If AllEvntEnb = False Then Exit Sub
        TrckBr_Cnfg_FillOutTmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_FillOutTmr.Value)
    End Sub

    Private Sub TrckBr_Cnfg_FillOutTmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_FillOutTmr.Scroll
        If AllEvntEnb = False Then Exit Sub
        NumUpDwn_Cnfg_FillOutTmr.Value = TrckBr_Cnfg_FillOutTmr.Value
    End Sub

    ''' <summary>
    ''' Each panel button sends its own code to PrepareSimButton: Down &amp;H400, Up &amp;H200, Left
    ''' &amp;H100, Right &amp;H80, MC &amp;H40, GC &amp;H20, Test &amp;H8, Auto &amp;H4 and Stop
    ''' &amp;H1, each a single bit.
    ''' </summary>
    Private Sub Btn_Pnl_Down_Click(sender As Object, e As EventArgs) Handles Btn_Pnl_Down.Click
        If SimButEnb = False Then Exit Sub
        PrepareSimButton(&H400)
    End Sub

    ''' <summary>
    ''' MouseDown shows the pressed image (index 1) and MouseUp restores index 0. Any exception
    ''' while fetching or assigning the image is swallowed, leaving the previous image on screen.
    ''' </summary>
    Private Sub Btn_Pnl_Down_MouseDown(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_Down.MouseDown
        Try
            Btn_Pnl_Down.BackgroundImage = MyBtnImg.DownBtnImg(1)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Released image for the Down button; unlike the LED-aware buttons further down, this image
    ''' does not depend on device state.
    ''' </summary>
    Private Sub Btn_Pnl_Down_MouseUp(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_Down.MouseUp
        Try
            Btn_Pnl_Down.BackgroundImage = MyBtnImg.DownBtnImg(0)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Left click sends &amp;H100. It does nothing while SimButEnb is False, even though the press
    ''' images below still change.
    ''' </summary>
    Private Sub Btn_Pnl_Left_Click(sender As Object, e As EventArgs) Handles Btn_Pnl_Left.Click
        If SimButEnb = False Then Exit Sub
        PrepareSimButton(&H100)
    End Sub

    ''' <summary>
    ''' The Left button uses the MenuMnsBtnImg set: index 1 while held, index 0 after release.
    ''' </summary>
    Private Sub Btn_Pnl_Left_MouseDown(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_Left.MouseDown
        Try
            Btn_Pnl_Left.BackgroundImage = MyBtnImg.MenuMnsBtnImg(1)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Btn_Pnl_Left_MouseUp(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_Left.MouseUp
        Try
            Btn_Pnl_Left.BackgroundImage = MyBtnImg.MenuMnsBtnImg(0)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Right click sends &amp;H80 through the same SimButEnb gate.
    ''' </summary>
    Private Sub Btn_Pnl_Right_Click(sender As Object, e As EventArgs) Handles Btn_Pnl_Right.Click
        If SimButEnb = False Then Exit Sub
        PrepareSimButton(&H80)
    End Sub

    ''' <summary>
    ''' The Right button uses the MenuPlsBtnImg set with the same 1-pressed, 0-released indexing.
    ''' </summary>
    Private Sub Btn_Pnl_Right_MouseDown(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_Right.MouseDown
        Try
            Btn_Pnl_Right.BackgroundImage = MyBtnImg.MenuPlsBtnImg(1)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Btn_Pnl_Right_MouseUp(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_Right.MouseUp
        Try
            Btn_Pnl_Right.BackgroundImage = MyBtnImg.MenuPlsBtnImg(0)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Up click sends &amp;H200.
    ''' </summary>
    Private Sub Btn_Pnl_Up_Click(sender As Object, e As EventArgs) Handles Btn_Pnl_Up.Click
        If SimButEnb = False Then Exit Sub
        PrepareSimButton(&H200)
    End Sub

    Private Sub Btn_Pnl_Up_MouseDown(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_Up.MouseDown
        Try
            Btn_Pnl_Up.BackgroundImage = MyBtnImg.UpBtnImg(1)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Btn_Pnl_Up_MouseUp(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_Up.MouseUp
        Try
            Btn_Pnl_Up.BackgroundImage = MyBtnImg.UpBtnImg(0)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' MC click sends &amp;H40; the image chosen on press and release is handled separately below
    ''' from LED status.
    ''' </summary>
    Private Sub Btn_Pnl_MC_Click(sender As Object, e As EventArgs) Handles Btn_Pnl_MC.Click
        If SimButEnb = False Then Exit Sub
        PrepareSimButton(&H40)
    End Sub

    ''' <summary>
    ''' MCBBtnImg holds three released/pressed pairs: 0/1 when both LED entries are zero, 2/3 when
    ''' only DevLedSts(12) is nonzero, and 4/5 whenever DevLedSts(14) is nonzero. For example, with
    ''' both entries at 1 the press shows image 5.
    ''' </summary>
    Private Sub Btn_Pnl_MC_MouseDown(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_MC.MouseDown
        Try
            Dim HpLeds As Integer = 0
            Dim RfLeds As Integer = 0
            HpLeds = DevLedSts(12) 'Hot Purge LED status
            RfLeds = DevLedSts(14) 'Return Fill LED status

            ' The Return Fill check comes first, so it wins over Hot Purge when both are lit.
            ' Reordering the branches would change which image shows in that case.
            If RfLeds <> 0 Then
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(5)
            ElseIf HpLeds = 0 Then
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(1)
            Else
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(3)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Uses the same decision order as MouseDown but with the even (released) indexes 4, 0 and 2,
    ''' so the button keeps showing the LED state after release.
    ''' </summary>
    Private Sub Btn_Pnl_MC_MouseUp(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_MC.MouseUp
        Try
            Dim HpLeds As Integer = 0
            Dim RfLeds As Integer = 0
            HpLeds = DevLedSts(12) 'Hot Purge LED status
            RfLeds = DevLedSts(14) 'Return Fill LED status

            If RfLeds <> 0 Then
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(4)
            ElseIf HpLeds = 0 Then
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(0)
            Else
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(2)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' GC click sends &amp;H20.
    ''' </summary>
    Private Sub Btn_Pnl_GC_Click(sender As Object, e As EventArgs) Handles Btn_Pnl_GC.Click
        If SimButEnb = False Then Exit Sub
        PrepareSimButton(&H20)
    End Sub

    ''' <summary>
    ''' GCBBtnImg pairs: 0 released and 1 pressed while DevLedSts(7) is zero, 2 released and 3
    ''' pressed while it is nonzero.
    ''' </summary>
    Private Sub Btn_Pnl_GC_MouseDown(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_GC.MouseDown
        Try
            Dim GcLeds As Integer = 0
            GcLeds = DevLedSts(7) 'GC LED status
            If GcLeds = 0 Then
                Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(1)
            Else
                Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(3)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Btn_Pnl_GC_MouseUp(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_GC.MouseUp
        Try
            Dim GcLeds As Integer = 0
            GcLeds = DevLedSts(7) 'GC LED status
            If GcLeds = 0 Then
                Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(0)
            Else
                Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(2)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Test click sends &amp;H8.
    ''' </summary>
    Private Sub Btn_Pnl_Test_Click(sender As Object, e As EventArgs) Handles Btn_Pnl_Test.Click
        If SimButEnb = False Then Exit Sub
        PrepareSimButton(&H8)
    End Sub

    ''' <summary>
    ''' Test images follow DevLedSts(8): pressed index 1 when zero and 3 when nonzero. The LED is
    ''' read at press time, so a change while the button is held shows up only on release.
    ''' </summary>
    Private Sub Btn_Pnl_Test_MouseDown(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_Test.MouseDown
        Try
            Dim TstLeds As Integer = 0
            TstLeds = DevLedSts(8) 'Test LED status
            If TstLeds = 0 Then
                Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(1)
            Else
                Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(3)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Btn_Pnl_Test_MouseUp(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_Test.MouseUp
        Try
            Dim TstLeds As Integer = 0
            TstLeds = DevLedSts(8) 'Test LED status
            If TstLeds = 0 Then
                Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(0)
            Else
                Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(2)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Auto click sends &amp;H4.
    ''' </summary>
    Private Sub Btn_Pnl_Auto_Click(sender As Object, e As EventArgs) Handles Btn_Pnl_Auto.Click
        If SimButEnb = False Then Exit Sub
        PrepareSimButton(&H4)
    End Sub

    ''' <summary>
    ''' Auto images follow DevLedSts(10) with the same 1/3 pressed and 0/2 released scheme.
    ''' </summary>
    Private Sub Btn_Pnl_Auto_MouseDown(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_Auto.MouseDown
        Try
            Dim AutoLeds As Integer = 0
            AutoLeds = DevLedSts(10)
            If AutoLeds = 0 Then
                Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(1)
            Else
                Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(3)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Btn_Pnl_Auto_MouseUp(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_Auto.MouseUp
        Try
            Dim AutoLeds As Integer = 0
            AutoLeds = DevLedSts(10)
            If AutoLeds = 0 Then
                Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(0)
            Else
                Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(2)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Stop click sends &amp;H1, the lowest bit.
    ''' </summary>
    Private Sub Btn_Pnl_Stop_Click(sender As Object, e As EventArgs) Handles Btn_Pnl_Stop.Click
        If SimButEnb = False Then Exit Sub
        PrepareSimButton(&H1)
    End Sub

    ''' <summary>
    ''' Stop images follow DevLedSts(11): 1 or 3 while pressed, 0 or 2 after release.
    ''' </summary>
    Private Sub Btn_Pnl_Stop_MouseDown(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_Stop.MouseDown
        Try
            Dim StopLeds As Integer = 0
            StopLeds = DevLedSts(11)
            If StopLeds = 0 Then
                Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(1)
            Else
                Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(3)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Btn_Pnl_Stop_MouseUp(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_Stop.MouseUp
        Try
            Dim StopLeds As Integer = 0
            StopLeds = DevLedSts(11)
            If StopLeds = 0 Then
                Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(0)
            Else
                Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(2)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Unlike the other panel codes, &amp;H12 sets two bits, &amp;H10 and &amp;H2; &amp;H2 alone is
    ''' the code the Man handler sends.
    ''' </summary>
    Private Sub Btn_Pnl_Run_Click(sender As Object, e As EventArgs) Handles Btn_Pnl_Run.Click
        If SimButEnb = False Then Exit Sub
        PrepareSimButton(&H12)
    End Sub

    ''' <summary>
    ''' Run images follow DevLedSts(9) in the same even-released, odd-pressed layout.
    ''' </summary>
    Private Sub Btn_Pnl_Run_MouseDown(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_Run.MouseDown
        Try
            Dim RunLeds As Integer = 0
            RunLeds = DevLedSts(9)
            If RunLeds = 0 Then
                Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(1)
            Else
                Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(3)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Btn_Pnl_Run_MouseUp(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_Run.MouseUp
        Try
            Dim RunLeds As Integer = 0
            RunLeds = DevLedSts(9)
            If RunLeds = 0 Then
                Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(0)
            Else
                Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(2)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it runs only when attached to an event at run time. It also needs
    ''' both SimButEnb True and DeviceType equal to 1 before sending &amp;H2.
    ''' </summary>
    Private Sub Btn_Pnl_Man_Click(sender As Object, e As EventArgs)
        If SimButEnb = False Then Exit Sub
        If DeviceType <> 1 Then Exit Sub 'IS ONLY FOR TD100
        PrepareSimButton(&H2)
    End Sub

    ''' <summary>
    ''' User-page combo N writes slot N-1 of UsrPgPrmIxBuf and setting UsrPgPrmIxN, then calls
    ''' SetUsrPgSdwLblIx with that slot and index. If nothing is selected, SelectedIndex is -1 and
    ''' that value is stored as is.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBx_Scd_UsrPg_Prm1.SelectedIndexChanged
        If AllEvntEnb = False Then Exit Sub
        UsrPgPrmIxBuf(0) = CmbBx_Scd_UsrPg_Prm1.SelectedIndex
        ' My.Settings assignments change the in-memory settings; they reach disk when the settings
        ' are saved, not at this line.
        My.Settings.UsrPgPrmIx1 = UsrPgPrmIxBuf(0)
        ' Called after the buffer and setting are updated, so the buffer already holds the new
        ' index when SetUsrPgSdwLblIx runs.
        SetUsrPgSdwLblIx(0, UsrPgPrmIxBuf(0))
    End Sub

    ''' <summary>
    ''' Second combo: buffer slot 1 and setting UsrPgPrmIx2. Slot and setting numbers stay one apart
    ''' for all twelve handlers.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBx_Scd_UsrPg_Prm2.SelectedIndexChanged
        If AllEvntEnb = False Then Exit Sub
        UsrPgPrmIxBuf(1) = CmbBx_Scd_UsrPg_Prm2.SelectedIndex
        My.Settings.UsrPgPrmIx2 = UsrPgPrmIxBuf(1)
        SetUsrPgSdwLblIx(1, UsrPgPrmIxBuf(1))
    End Sub

    Private Sub CmbBx_Scd_UsrPg_Prm3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBx_Scd_UsrPg_Prm3.SelectedIndexChanged
        If AllEvntEnb = False Then Exit Sub
        UsrPgPrmIxBuf(2) = CmbBx_Scd_UsrPg_Prm3.SelectedIndex
        My.Settings.UsrPgPrmIx3 = UsrPgPrmIxBuf(2)
        SetUsrPgSdwLblIx(2, UsrPgPrmIxBuf(2))
    End Sub

    Private Sub CmbBx_Scd_UsrPg_Prm4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBx_Scd_UsrPg_Prm4.SelectedIndexChanged
        If AllEvntEnb = False Then Exit Sub
        UsrPgPrmIxBuf(3) = CmbBx_Scd_UsrPg_Prm4.SelectedIndex
        My.Settings.UsrPgPrmIx4 = UsrPgPrmIxBuf(3)
        SetUsrPgSdwLblIx(3, UsrPgPrmIxBuf(3))
    End Sub

    Private Sub CmbBx_Scd_UsrPg_Prm5_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBx_Scd_UsrPg_Prm5.SelectedIndexChanged
        If AllEvntEnb = False Then Exit Sub
        UsrPgPrmIxBuf(4) = CmbBx_Scd_UsrPg_Prm5.SelectedIndex
        My.Settings.UsrPgPrmIx5 = UsrPgPrmIxBuf(4)
        SetUsrPgSdwLblIx(4, UsrPgPrmIxBuf(4))
    End Sub

    Private Sub CmbBx_Scd_UsrPg_Prm6_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBx_Scd_UsrPg_Prm6.SelectedIndexChanged
        If AllEvntEnb = False Then Exit Sub
        UsrPgPrmIxBuf(5) = CmbBx_Scd_UsrPg_Prm6.SelectedIndex
        My.Settings.UsrPgPrmIx6 = UsrPgPrmIxBuf(5)
        SetUsrPgSdwLblIx(5, UsrPgPrmIxBuf(5))
    End Sub

    ''' <summary>
    ''' Seventh combo maps to slot 6 and UsrPgPrmIx7; copying a handler without updating all three
    ''' indexes would overwrite another slot.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm7_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBx_Scd_UsrPg_Prm7.SelectedIndexChanged
        If AllEvntEnb = False Then Exit Sub
        UsrPgPrmIxBuf(6) = CmbBx_Scd_UsrPg_Prm7.SelectedIndex
        My.Settings.UsrPgPrmIx7 = UsrPgPrmIxBuf(6)
        SetUsrPgSdwLblIx(6, UsrPgPrmIxBuf(6))
    End Sub

    Private Sub CmbBx_Scd_UsrPg_Prm8_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBx_Scd_UsrPg_Prm8.SelectedIndexChanged
        If AllEvntEnb = False Then Exit Sub
        UsrPgPrmIxBuf(7) = CmbBx_Scd_UsrPg_Prm8.SelectedIndex
        My.Settings.UsrPgPrmIx8 = UsrPgPrmIxBuf(7)
        SetUsrPgSdwLblIx(7, UsrPgPrmIxBuf(7))
    End Sub

    Private Sub CmbBx_Scd_UsrPg_Prm9_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBx_Scd_UsrPg_Prm9.SelectedIndexChanged
        If AllEvntEnb = False Then Exit Sub
        UsrPgPrmIxBuf(8) = CmbBx_Scd_UsrPg_Prm9.SelectedIndex
        My.Settings.UsrPgPrmIx9 = UsrPgPrmIxBuf(8)
        SetUsrPgSdwLblIx(8, UsrPgPrmIxBuf(8))
    End Sub

    Private Sub CmbBx_Scd_UsrPg_Prm10_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBx_Scd_UsrPg_Prm10.SelectedIndexChanged
        If AllEvntEnb = False Then Exit Sub
        UsrPgPrmIxBuf(9) = CmbBx_Scd_UsrPg_Prm10.SelectedIndex
        My.Settings.UsrPgPrmIx10 = UsrPgPrmIxBuf(9)
        SetUsrPgSdwLblIx(9, UsrPgPrmIxBuf(9))
    End Sub

    Private Sub CmbBx_Scd_UsrPg_Prm11_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBx_Scd_UsrPg_Prm11.SelectedIndexChanged
        If AllEvntEnb = False Then Exit Sub
        UsrPgPrmIxBuf(10) = CmbBx_Scd_UsrPg_Prm11.SelectedIndex
        My.Settings.UsrPgPrmIx11 = UsrPgPrmIxBuf(10)
        SetUsrPgSdwLblIx(10, UsrPgPrmIxBuf(10))
    End Sub

    ''' <summary>
    ''' Last combo, mapping to slot 11. UsrPgPrmIxBuf therefore needs at least 12 elements.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm12_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBx_Scd_UsrPg_Prm12.SelectedIndexChanged
        If AllEvntEnb = False Then Exit Sub
        UsrPgPrmIxBuf(11) = CmbBx_Scd_UsrPg_Prm12.SelectedIndex
        My.Settings.UsrPgPrmIx12 = UsrPgPrmIxBuf(11)
        SetUsrPgSdwLblIx(11, UsrPgPrmIxBuf(11))
    End Sub

    ''' <summary>
    ''' Checks items 0 through 23 of Monday's list. The list must hold at least 24 items, or
    ''' SetItemChecked throws ArgumentOutOfRangeException. Each call raises the list's ItemCheck
    ''' event.
    ''' </summary>
    Private Sub Btn_Schdl_MonAllOn_Click(sender As Object, e As EventArgs) Handles Btn_Schdl_MonAllOn.Click
        If AllEvntEnb = False Then Exit Sub
        For i As Integer = 0 To 23
            ChckdLBx_Cnfg_WklySch_Mon.SetItemChecked(i, True)
        Next
    End Sub

    ''' <summary>
    ''' Clears the same 24 Monday items. Items past index 23 are left untouched.
    ''' </summary>
    Private Sub Btn_Schdl_MonAllOff_Click(sender As Object, e As EventArgs) Handles Btn_Schdl_MonAllOff.Click
        If AllEvntEnb = False Then Exit Sub
        For i As Integer = 0 To 23
            ChckdLBx_Cnfg_WklySch_Mon.SetItemChecked(i, False)
        Next
    End Sub

    ''' <summary>
    ''' Tuesday version; the day buttons differ only in which CheckedListBox they address.
    ''' </summary>
    Private Sub Btn_Schdl_TueAllOn_Click(sender As Object, e As EventArgs) Handles Btn_Schdl_TueAllOn.Click
        If AllEvntEnb = False Then Exit Sub
        For i As Integer = 0 To 23
            ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked(i, True)
        Next
    End Sub

    ''' <summary>
    ''' Clears Tuesday's 24 entries; the AllEvntEnb guard means the button does nothing while events
    ''' are disabled.
    ''' </summary>
    Private Sub Btn_Schdl_TueAllOff_Click(sender As Object, e As EventArgs) Handles Btn_Schdl_TueAllOff.Click
        If AllEvntEnb = False Then Exit Sub
        For i As Integer = 0 To 23
            ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked(i, False)
        Next
    End Sub

    Private Sub Btn_Schdl_WedAllOn_Click(sender As Object, e As EventArgs) Handles Btn_Schdl_WedAllOn.Click
        If AllEvntEnb = False Then Exit Sub
        For i As Integer = 0 To 23
            ChckdLBx_Cnfg_WklySch_Wed.SetItemChecked(i, True)
        Next
    End Sub

    ''' <summary>
    ''' Clears Wednesday's entries 0 to 23.
    ''' </summary>
    Private Sub Btn_Schdl_WedAllOff_Click(sender As Object, e As EventArgs) Handles Btn_Schdl_WedAllOff.Click
        If AllEvntEnb = False Then Exit Sub
        For i As Integer = 0 To 23
            ChckdLBx_Cnfg_WklySch_Wed.SetItemChecked(i, False)
        Next
    End Sub

    Private Sub Btn_Schdl_ThuAllOn_Click(sender As Object, e As EventArgs) Handles Btn_Schdl_ThuAllOn.Click
        If AllEvntEnb = False Then Exit Sub
        For i As Integer = 0 To 23
            ChckdLBx_Cnfg_WklySch_Thu.SetItemChecked(i, True)
        Next
    End Sub

    ''' <summary>
    ''' Clears Thursday's entries 0 to 23.
    ''' </summary>
    Private Sub Btn_Schdl_ThuAllOff_Click(sender As Object, e As EventArgs) Handles Btn_Schdl_ThuAllOff.Click
        If AllEvntEnb = False Then Exit Sub
        For i As Integer = 0 To 23
            ChckdLBx_Cnfg_WklySch_Thu.SetItemChecked(i, False)
        Next
    End Sub

    Private Sub Btn_Schdl_FriAllOn_Click(sender As Object, e As EventArgs) Handles Btn_Schdl_FriAllOn.Click
        If AllEvntEnb = False Then Exit Sub
        For i As Integer = 0 To 23
            ChckdLBx_Cnfg_WklySch_Fri.SetItemChecked(i, True)
        Next
    End Sub

    ''' <summary>
    ''' Clears Friday's entries 0 to 23.
    ''' </summary>
    Private Sub Btn_Schdl_FriAllOff_Click(sender As Object, e As EventArgs) Handles Btn_Schdl_FriAllOff.Click
        If AllEvntEnb = False Then Exit Sub
        For i As Integer = 0 To 23
            ChckdLBx_Cnfg_WklySch_Fri.SetItemChecked(i, False)
        Next
    End Sub

    Private Sub Btn_Schdl_SatAllOn_Click(sender As Object, e As EventArgs) Handles Btn_Schdl_SatAllOn.Click
        If AllEvntEnb = False Then Exit Sub
        For i As Integer = 0 To 23
            ChckdLBx_Cnfg_WklySch_Sat.SetItemChecked(i, True)
        Next
    End Sub

    ''' <summary>
    ''' Clears Saturday's entries 0 to 23.
    ''' </summary>
    Private Sub Btn_Schdl_SatAllOff_Click(sender As Object, e As EventArgs) Handles Btn_Schdl_SatAllOff.Click
        If AllEvntEnb = False Then Exit Sub
        For i As Integer = 0 To 23
            ChckdLBx_Cnfg_WklySch_Sat.SetItemChecked(i, False)
        Next
    End Sub

    Private Sub Btn_Schdl_SunAllOn_Click(sender As Object, e As EventArgs) Handles Btn_Schdl_SunAllOn.Click
        If AllEvntEnb = False Then Exit Sub
        For i As Integer = 0 To 23
            ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked(i, True)
        Next
    End Sub

    ''' <summary>
    ''' Clears Sunday's entries 0 to 23, completing the seven all-off handlers that match the seven
    ''' all-on ones.
    ''' </summary>
    Private Sub Btn_Schdl_SunAllOff_Click(sender As Object, e As EventArgs) Handles Btn_Schdl_SunAllOff.Click
        If AllEvntEnb = False Then Exit Sub
        For i As Integer = 0 To 23
            ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked(i, False)
        Next
    End Sub

End Class
End Namespace
