' Form event handlers that keep paired numeric boxes and track bars in step, step the THD chart
' scale, drive the simulated front panel buttons and store the user page and weekly schedule
' choices. Most handlers do nothing unless the shared flag AllEvntEnb is True, so controls can be
' set from code while it is False without echoing into partner controls or My.Settings. Panel
' button clicks pass a per-button code to PrepareSimButton only while SimButEnb is True. Their
' MouseDown and MouseUp handlers pick a pressed or released image variant from the MyBtnImg
' arrays, using the status values held in DevLedSts. User page combo boxes write their index to
' both UsrPgPrmIxBuf and My.Settings before calling SetUsrPgSdwLblIx.
Namespace D9001D
Partial Public Class MainFrm_D545
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Raises the THD chart scale index by one step of 10, applies it to the chart and remembers it
    ''' as the user's setting.
    ''' </summary>
    Private Sub Btn_THD_Graph_Scl_Up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_THD_Graph_Scl_Up.Click
        If (AllEvntEnb = True) Then
            ' The guard caps the index at 100: 90 becomes 100, and at 100 (or anything above 90)
            ' the click changes nothing.
            If (THDChrtSclIx <= 90) Then
                THDChrtSclIx += 10

                ' The chart is rescaled before the setting is stored, so the display and the
                ' stored value always carry the same index.
                SetScale_THD_Graph(THDChrtSclIx)

                ' My.Settings holds the value in memory, and it is persisted when the application
                ' settings are saved.
                My.Settings.THDSclIx_UsrSet = THDChrtSclIx
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lowers the THD chart scale index by 10, mirroring the scale-up handler, then rescales the
    ''' chart and stores the index.
    ''' </summary>
    Private Sub Btn_THD_Graph_Scl_Dwn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_THD_Graph_Scl_Dwn.Click
        If (AllEvntEnb = True) Then
            ' The floor is 10: 20 becomes 10, and at 10 or 19 the click is ignored, so the index
            ' never drops below 10 from here.
            If (THDChrtSclIx >= 20) Then
                THDChrtSclIx -= 10

                SetScale_THD_Graph(THDChrtSclIx)

                My.Settings.THDSclIx_UsrSet = THDChrtSclIx
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the numeric box value into its track bar, the other half of the pair kept in step by
    ''' the Scroll handler below.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdAd1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_MultiLoadSubstract.ValueChanged
        If (AllEvntEnb = True) Then
            ' CInt rounds halves to even, so 2.5 gives 2. The TrackBar.Value setter throws if the
            ' result is outside the bar's Minimum to Maximum, so both controls need matching
            ' ranges.
            trcBrCntrl_MultiLoadSubstraction.Value = CInt(NumUpDwn_MultiLoadSubstract.Value)
        End If
    End Sub

    ''' <summary>
    ''' Scroll is raised only by user mouse or keyboard action, not by setting Value in code, so the
    ''' assignment in the ValueChanged handler above cannot bounce back through here.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnLdAd1_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trcBrCntrl_MultiLoadSubstraction.Scroll
        If (AllEvntEnb = True) Then
            ' Setting the numeric box raises its ValueChanged, which writes the same value back
            ' into the track bar; that causes no further change.
            NumUpDwn_MultiLoadSubstract.Value = trcBrCntrl_MultiLoadSubstraction.Value
        End If
    End Sub

    ''' <summary>
    ''' Same pairing as the other timers, but its track bar is wired to ValueChanged rather than
    ''' Scroll.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_PriorToTransfer_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_PriorToTransfer_Tmr.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_PriorToTransfer_Tmr.Value = CInt(NumUpDwn_Cnfg_PriorToTransfer_Tmr.Value)
        End If
    End Sub

    ''' <summary>
    ''' Not gated by AllEvntEnb, so any change to this track bar, including one made from code, is
    ''' copied into the numeric box.
    ''' </summary>
    Private Sub TrckBr_Cnfg_PriorToTransfer_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_PriorToTransfer_Tmr.ValueChanged
        ' NumericUpDown raises ValueChanged only when the value really changes, so the round trip
        ' between the two handlers stops after one pass.
        NumUpDwn_Cnfg_PriorToTransfer_Tmr.Value = TrckBr_Cnfg_PriorToTransfer_Tmr.Value
    End Sub

    ''' <summary>
    ''' Same box-to-bar mirroring as the pair above, for the MultiLoadAdd controls.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdSb1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_MultiLoadAdd.ValueChanged
        If (AllEvntEnb = True) Then
            trcBrCntrl_MultiLoadAdd.Value = CInt(NumUpDwn_MultiLoadAdd.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnLdSb1_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trcBrCntrl_MultiLoadAdd.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_MultiLoadAdd.Value = trcBrCntrl_MultiLoadAdd.Value
        End If
    End Sub

    ''' <summary>
    ''' Same pairing for the MultiLoadSubstractionStart controls; the numeric value is rounded to a
    ''' whole track bar position.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdSb4_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_MultiLoadSubstractionStart.ValueChanged
        If (AllEvntEnb = True) Then
            trcBrCntrl_MultiLoadSubstractionStart.Value = CInt(NumUpDwn_MultiLoadSubstractionStart.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnLdSb4_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trcBrCntrl_MultiLoadSubstractionStart.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_MultiLoadSubstractionStart.Value = trcBrCntrl_MultiLoadSubstractionStart.Value
        End If
    End Sub

    ''' <summary>
    ''' Same pairing for the MultiLoadSubstractionWait controls.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdAd5_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_MultiLoadSubstractionWait.ValueChanged
        If (AllEvntEnb = True) Then
            trcBrCntrl_MultiLoadSubstractionWait.Value = CInt(NumUpDwn_MultiLoadSubstractionWait.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnLdAd5_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trcBrCntrl_MultiLoadSubstractionWait.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_MultiLoadSubstractionWait.Value = trcBrCntrl_MultiLoadSubstractionWait.Value
        End If
    End Sub

    ''' <summary>
    ''' Same pairing for the MultiLoadAddStart controls.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdSb5_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_MultiLoadAddStart.ValueChanged
        If (AllEvntEnb = True) Then
            trcBrCntrl_MultiLoadAddStart.Value = CInt(NumUpDwn_MultiLoadAddStart.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnLdSb5_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trcBrCntrl_MultiLoadAddStart.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_MultiLoadAddStart.Value = trcBrCntrl_MultiLoadAddStart.Value
        End If
    End Sub

    ''' <summary>
    ''' Same pairing for the MultiLoadAddWait controls.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnMulLdDly_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_MultiLoadAddWait.ValueChanged
        If (AllEvntEnb = True) Then
            trcBrCntrl_MultiLoadAddWait.Value = CInt(NumUpDwn_MultiLoadAddWait.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnMulLdDly_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trcBrCntrl_MultiLoadAddWait.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_MultiLoadAddWait.Value = trcBrCntrl_MultiLoadAddWait.Value
        End If
    End Sub

    ''' <summary>
    ''' Same pairing for the data log period controls.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_DtLogPeriod_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_DtLogPeriod.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_DtLogPeriod.Value = CInt(NumUpDwn_Cnfg_DtLogPeriod.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_DtLogPeriod_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_DtLogPeriod.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_DtLogPeriod.Value = TrckBr_Cnfg_DtLogPeriod.Value
        End If
    End Sub

    ''' <summary>
    ''' This track bar works in tenths of the numeric value, so it can step in 0.1 increments.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Eng_BatChrgVlt_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_BatChrgVlt.ValueChanged
        If (AllEvntEnb = True) Then
            ' Worked example: 13.8 becomes 138 on the bar. A value with more than one decimal is
            ' rounded, so 13.85 gives 138.5 and then 138.
            TrckBr_Cnfg_Eng_BatChrgVlt.Value = CInt(NumUpDwn_Cnfg_Eng_BatChrgVlt.Value * 10)
        End If
    End Sub

    ''' <summary>
    ''' Converts the integer bar position back into the decimal numeric value.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Eng_BatChrgVlt_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_BatChrgVlt.Scroll
        If (AllEvntEnb = True) Then
            ' Decimal division keeps the result exact, so position 138 gives 13.8 with no floating
            ' point error.
            NumUpDwn_Cnfg_Eng_BatChrgVlt.Value = CDec(TrckBr_Cnfg_Eng_BatChrgVlt.Value) / 10D
        End If
    End Sub

    ''' <summary>
    ''' Runs when focus leaves the box, after a typed entry, rather than on every keystroke.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Eng_BatChrgTmr_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_BatChrgTmr.Leave
        If (AllEvntEnb = True) Then
            ' The current value is passed to ClmpValue with 0.5 and 1, and the result is written
            ' back. If that changes the value, ValueChanged fires and moves the track bar to
            ' match.
            NumUpDwn_Cnfg_Eng_BatChrgTmr.Value = ClmpValue(NumUpDwn_Cnfg_Eng_BatChrgTmr.Value, 0.5D, 1)
        End If
    End Sub

    ''' <summary>
    ''' This track bar counts in halves of the numeric value.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Eng_BatChrgTmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_BatChrgTmr.ValueChanged
        If (AllEvntEnb = True) Then
            ' Worked example: 1.5 becomes 3 on the bar. 1.25 becomes 2.5, which CInt rounds to
            ' even, giving 2.
            TrckBr_Cnfg_Eng_BatChrgTmr.Value = CInt(NumUpDwn_Cnfg_Eng_BatChrgTmr.Value * 2)
        End If
    End Sub

    ''' <summary>
    ''' Turns a half-step bar position back into the numeric value.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Eng_BatChrgTmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_BatChrgTmr.Scroll
        If (AllEvntEnb = True) Then
            ' Position 3 gives 1.5D; every position lands on a whole or half value.
            NumUpDwn_Cnfg_Eng_BatChrgTmr.Value = CDec(TrckBr_Cnfg_Eng_BatChrgTmr.Value) / 2D
        End If
    End Sub

    ''' <summary>
    ''' Same one-to-one pairing for the fill-out timer controls.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FillOutTmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FillOutTmr.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_FillOutTmr.Value = CInt(NumUpDwn_Cnfg_FillOutTmr.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_FillOutTmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FillOutTmr.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_FillOutTmr.Value = TrckBr_Cnfg_FillOutTmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Simulated panel Down button; the click does nothing unless simulated buttons are enabled.
    ''' </summary>
    Private Sub Btn_Pnl_Down_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Down.Click
        If (SimButEnb = True) Then
            ' Each panel button passes its own fixed code to PrepareSimButton: Stop 1, Man 2, Auto
            ' 4, Test 8, Run 18, GC 32, MC 64, Right 128, Left 256, Up 512, Down 1024.
            PrepareSimButton(1024)
        End If
    End Sub

    ''' <summary>
    ''' Shows the pressed image (index 1), and the MouseUp handler restores index 0. Unlike the
    ''' Click handler, the image swap does not depend on SimButEnb.
    ''' </summary>
    Private Sub Btn_Pnl_Down_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Down.MouseDown
        Try
            ' Any exception, for example a missing array entry, is swallowed, leaving the previous
            ' image in place.
            Btn_Pnl_Down.BackgroundImage = MyBtnImg.DownBtnImg(1)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Btn_Pnl_Down_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Down.MouseUp
        Try
            Btn_Pnl_Down.BackgroundImage = MyBtnImg.DownBtnImg(0)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Left button click; like the other panel buttons it is gated by SimButEnb rather than
    ''' AllEvntEnb.
    ''' </summary>
    Private Sub Btn_Pnl_Left_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Left.Click
        If (SimButEnb = True) Then
            PrepareSimButton(256)
        End If
    End Sub

    ''' <summary>
    ''' The Left button uses the MenuMnsBtnImg pair, and the Right button below uses MenuPlsBtnImg.
    ''' </summary>
    Private Sub Btn_Pnl_Left_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Left.MouseDown
        Try
            Btn_Pnl_Left.BackgroundImage = MyBtnImg.MenuMnsBtnImg(1)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Btn_Pnl_Left_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Left.MouseUp
        Try
            Btn_Pnl_Left.BackgroundImage = MyBtnImg.MenuMnsBtnImg(0)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Btn_Pnl_Right_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Right.Click
        If (SimButEnb = True) Then
            PrepareSimButton(128)
        End If
    End Sub

    Private Sub Btn_Pnl_Right_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Right.MouseDown
        Try
            Btn_Pnl_Right.BackgroundImage = MyBtnImg.MenuPlsBtnImg(1)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Btn_Pnl_Right_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Right.MouseUp
        Try
            Btn_Pnl_Right.BackgroundImage = MyBtnImg.MenuPlsBtnImg(0)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Btn_Pnl_Up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Up.Click
        If (SimButEnb = True) Then
            PrepareSimButton(512)
        End If
    End Sub

    Private Sub Btn_Pnl_Up_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Up.MouseDown
        Try
            Btn_Pnl_Up.BackgroundImage = MyBtnImg.UpBtnImg(1)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Btn_Pnl_Up_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Up.MouseUp
        Try
            Btn_Pnl_Up.BackgroundImage = MyBtnImg.UpBtnImg(0)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Btn_Pnl_MC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Pnl_MC.Click
        If (SimButEnb = True) Then
            PrepareSimButton(64)
        End If
    End Sub

    ''' <summary>
    ''' Chooses among three image pairs from two status entries: odd indices are pressed images, and
    ''' the MouseUp handler uses the even index just below each.
    ''' </summary>
    Private Sub Btn_Pnl_MC_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_MC.MouseDown
        Dim DO_Sts_Loc As Integer = 0
        Dim DI_Sts_Loc As Integer = 0
        Try
            ' Locals start at 0, so if the second read fails, the catch leaves the image as it was
            ' rather than using a half-read state.
            DO_Sts_Loc = DevLedSts(12)

            DI_Sts_Loc = DevLedSts(14)

            ' A non-zero DevLedSts(14) takes precedence, so images 5 and 4 are shown whatever
            ' DevLedSts(12) holds.
            If (DI_Sts_Loc <> 0) Then
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(5)
            Else
                ' Only when DevLedSts(14) is zero does DevLedSts(12) pick between pair 1/0 (zero)
                ' and pair 3/2 (non-zero).
                If (DO_Sts_Loc = 0) Then
                    Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(1)
                Else
                    Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(3)
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Released counterpart of the MouseDown handler above, showing image 4, 0 or 2 under the same
    ''' tests.
    ''' </summary>
    Private Sub Btn_Pnl_MC_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_MC.MouseUp
        Dim DO_Sts_Loc As Integer = 0
        Dim DI_Sts_Loc As Integer = 0
        Try
            DO_Sts_Loc = DevLedSts(12)

            DI_Sts_Loc = DevLedSts(14)

            If (DI_Sts_Loc <> 0) Then
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(4)
            Else
                If (DO_Sts_Loc = 0) Then
                    Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(0)
                Else
                    Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(2)
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Btn_Pnl_GC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Pnl_GC.Click
        If (SimButEnb = True) Then
            PrepareSimButton(32)
        End If
    End Sub

    ''' <summary>
    ''' One status entry, DevLedSts(7), picks the image pair: zero gives 1 pressed and 0 released,
    ''' non-zero gives 3 and 2.
    ''' </summary>
    Private Sub Btn_Pnl_GC_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_GC.MouseDown
        Try
            Dim DO_Sts_Loc As Integer = 0
            DO_Sts_Loc = DevLedSts(7)

            If (DO_Sts_Loc = 0) Then
                Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(1)
            Else
                Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(3)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Must read the same status entry as MouseDown, so that press and release show images from the
    ''' same pair.
    ''' </summary>
    Private Sub Btn_Pnl_GC_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_GC.MouseUp
        Try
            Dim DO_Sts_Loc As Integer = 0
            DO_Sts_Loc = DevLedSts(7)

            If (DO_Sts_Loc = 0) Then
                Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(0)
            Else
                Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(2)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Btn_Pnl_Test_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Test.Click
        If (SimButEnb = True) Then
            PrepareSimButton(8)
        End If
    End Sub

    ''' <summary>
    ''' Same two-pair scheme, keyed on DevLedSts(8).
    ''' </summary>
    Private Sub Btn_Pnl_Test_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Test.MouseDown
        Try
            Dim DO_Sts_Loc As Integer = 0
            DO_Sts_Loc = DevLedSts(8)

            If (DO_Sts_Loc = 0) Then
                Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(1)
            Else
                Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(3)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Btn_Pnl_Test_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Test.MouseUp
        Try
            Dim DO_Sts_Loc As Integer = 0
            DO_Sts_Loc = DevLedSts(8)

            If (DO_Sts_Loc = 0) Then
                Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(0)
            Else
                Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(2)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Btn_Pnl_Auto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Auto.Click
        If (SimButEnb = True) Then
            PrepareSimButton(4)
        End If
    End Sub

    ''' <summary>
    ''' Same two-pair scheme, keyed on DevLedSts(10).
    ''' </summary>
    Private Sub Btn_Pnl_Auto_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Auto.MouseDown
        Try
            Dim DO_Sts_Loc As Integer = 0
            DO_Sts_Loc = DevLedSts(10)

            If (DO_Sts_Loc = 0) Then
                Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(1)
            Else
                Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(3)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Btn_Pnl_Auto_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Auto.MouseUp
        Try
            Dim DO_Sts_Loc As Integer = 0
            DO_Sts_Loc = DevLedSts(10)

            If (DO_Sts_Loc = 0) Then
                Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(0)
            Else
                Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(2)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Btn_Pnl_Stop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Stop.Click
        If (SimButEnb = True) Then
            PrepareSimButton(1)
        End If
    End Sub

    ''' <summary>
    ''' Same two-pair scheme, keyed on DevLedSts(11).
    ''' </summary>
    Private Sub Btn_Pnl_Stop_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Stop.MouseDown
        Try
            Dim DO_Sts_Loc As Integer = 0
            DO_Sts_Loc = DevLedSts(11)

            If (DO_Sts_Loc = 0) Then
                Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(1)
            Else
                Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(3)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Btn_Pnl_Stop_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Stop.MouseUp
        Try
            Dim DO_Sts_Loc As Integer = 0
            DO_Sts_Loc = DevLedSts(11)

            If (DO_Sts_Loc = 0) Then
                Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(0)
            Else
                Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(2)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Btn_Pnl_Run_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Run.Click
        If (SimButEnb = True) Then
            PrepareSimButton(18)
        End If
    End Sub

    ''' <summary>
    ''' Same two-pair scheme, keyed on DevLedSts(9).
    ''' </summary>
    Private Sub Btn_Pnl_Run_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Run.MouseDown
        Try
            Dim DO_Sts_Loc As Integer = 0
            DO_Sts_Loc = DevLedSts(9)

            If (DO_Sts_Loc = 0) Then
                Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(1)
            Else
                Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(3)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Btn_Pnl_Run_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Run.MouseUp
        Try
            Dim DO_Sts_Loc As Integer = 0
            DO_Sts_Loc = DevLedSts(9)

            If (DO_Sts_Loc = 0) Then
                Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(0)
            Else
                Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(2)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Man is the only panel button with a second condition: its code is sent only when DeviceType
    ''' equals 1, otherwise the click is ignored.
    ''' </summary>
    Private Sub Btn_Pnl_Man_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Man.Click
        If (SimButEnb = True) Then
            If (DeviceType = 1) Then
                PrepareSimButton(2)
            End If
        End If
    End Sub

    ''' <summary>
    ''' No DevLedSts entry is read here, so the local stays 0 and the pressed image 1 is shown (0 on
    ''' release).
    ''' </summary>
    Private Sub Btn_Pnl_Man_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Man.MouseDown
        Try
            Dim DO_Sts_Loc As Integer = 0
            If (DO_Sts_Loc = 0) Then
                Btn_Pnl_Man.BackgroundImage = MyBtnImg.ManBtnImg(1)
            Else
                Btn_Pnl_Man.BackgroundImage = MyBtnImg.ManBtnImg(3)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Btn_Pnl_Man_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Man.MouseUp
        Try
            Dim DO_Sts_Loc As Integer = 0
            If (DO_Sts_Loc = 0) Then
                Btn_Pnl_Man.BackgroundImage = MyBtnImg.ManBtnImg(0)
            Else
                Btn_Pnl_Man.BackgroundImage = MyBtnImg.ManBtnImg(2)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Keeps three copies of the first user page parameter choice in step: the in-memory buffer
    ''' slot, the saved setting, and the label mapping set by SetUsrPgSdwLblIx.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm1.SelectedIndexChanged
        If (AllEvntEnb = True) Then
            ' Combo box N maps to buffer slot N - 1. If the selection is cleared, SelectedIndex is
            ' -1 and that value is stored and passed on unchanged.
            UsrPgPrmIxBuf(0) = CmbBx_Scd_UsrPg_Prm1.SelectedIndex
            My.Settings.UsrPgPrmIx1 = UsrPgPrmIxBuf(0)
            ' Called after the buffer and setting are updated, so SetUsrPgSdwLblIx can read either
            ' and find the new index.
            SetUsrPgSdwLblIx(0, UsrPgPrmIxBuf(0))
        End If
    End Sub

    ''' <summary>
    ''' Same three-way update for parameter 2, using slot 1 and UsrPgPrmIx2.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm2.SelectedIndexChanged
        If (AllEvntEnb = True) Then
            UsrPgPrmIxBuf(1) = CmbBx_Scd_UsrPg_Prm2.SelectedIndex
            My.Settings.UsrPgPrmIx2 = UsrPgPrmIxBuf(1)
            SetUsrPgSdwLblIx(1, UsrPgPrmIxBuf(1))
        End If
    End Sub

    ''' <summary>
    ''' Slot 2 and UsrPgPrmIx3; the slot number and setting name must stay paired when handlers are
    ''' added or copied.
    ''' </summary>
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
    ''' Slot 5 and UsrPgPrmIx6, same pattern.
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

    ''' <summary>
    ''' Slot 9 and UsrPgPrmIx10, same pattern.
    ''' </summary>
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
    ''' Slot 11 and UsrPgPrmIx12, the last of the twelve user page parameter handlers.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm12_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm12.SelectedIndexChanged
        If (AllEvntEnb = True) Then
            UsrPgPrmIxBuf(11) = CmbBx_Scd_UsrPg_Prm12.SelectedIndex
            My.Settings.UsrPgPrmIx12 = UsrPgPrmIxBuf(11)
            SetUsrPgSdwLblIx(11, UsrPgPrmIxBuf(11))
        End If
    End Sub

    ''' <summary>
    ''' Ticks all 24 entries of the Monday schedule list, items 0 through 23.
    ''' </summary>
    Private Sub Btn_Schdl_MonAllOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_MonAllOn.Click
        Dim I_Loc As Integer

        If (AllEvntEnb = True) Then
            ' SetItemChecked throws ArgumentOutOfRangeException if the list holds fewer than 24
            ' items, and it raises ItemCheck once for each item it changes.
            For I_Loc = 0 To 23 Step 1
                ChckdLBx_Cnfg_WklySch_Mon.SetItemChecked(I_Loc, True)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Clears the same 24 Monday entries, mirroring the all-on button.
    ''' </summary>
    Private Sub Btn_Schdl_MonAllOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_MonAllOff.Click
        Dim I_Loc As Integer

        If (AllEvntEnb = True) Then
            For I_Loc = 0 To 23 Step 1
                ChckdLBx_Cnfg_WklySch_Mon.SetItemChecked(I_Loc, False)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Ticks all 24 Tuesday entries, with the same 24-item requirement as the Monday buttons.
    ''' </summary>
    Private Sub Btn_Schdl_TueAllOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_TueAllOn.Click
        Dim I_Loc As Integer

        If (AllEvntEnb = True) Then
            For I_Loc = 0 To 23 Step 1
                ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked(I_Loc, True)
            Next
        End If
    End Sub

End Class
End Namespace
