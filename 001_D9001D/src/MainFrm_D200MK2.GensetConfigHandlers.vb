' Keeps each generator setting on the configuration screen in step across two controls: a
' NumericUpDown and a TrackBar. The TrackBar holds whole numbers, tenths scaled by 10, or half
' steps scaled by 2. A NumericUpDown change writes its TrackBar, and a TrackBar Scroll writes the
' NumericUpDown, which raises that control's ValueChanged when the value differs, so ordering
' rules and mirroring run from the numeric side either way. For the four voltage and four
' frequency limits, the numeric handlers also push neighbouring limits so that low shutdown < low
' warning < high warning < high shutdown holds, then refresh labels through GensVoltLimLblSet or
' GensFrqLimLblSet. Several timers and delays are also copied into a second NumericUpDown, and
' every handler does nothing while the shared AllEvntEnb flag is False.
Namespace D9001D
Partial Public Class MainFrm_D200MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One handler serves all four generator voltage limits. Val is the new value as a Double, and
    ''' the TrackBar stores tenths, so 23.4 becomes 234 after the implicit conversion to Integer.
    ''' Each case then moves any limit that would break the order low shutdown &lt; low warning &lt;
    ''' high warning &lt; high shutdown, placing it 0.1, 0.2 or 0.3 from the changed value by its
    ''' distance in that order.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnVltLim_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnHVltWrn.ValueChanged, NumUpDwn_Cnfg_GnHVltShd.ValueChanged, NumUpDwn_Cnfg_GnLVltShd.ValueChanged, NumUpDwn_Cnfg_GnLVltWrn.ValueChanged
        ' With AllEvntEnb False nothing below runs, so code that writes these controls with the
        ' flag off changes only the control it writes to, and no limit is pushed.
        If AllEvntEnb Then
            ' The Handles list names only NumericUpDowns, so the cast holds for the events wired
            ' here.
            With CType(sender, System.Windows.Forms.NumericUpDown)
                Dim Val As Double = Convert.ToDouble(.Value)
                ' The case strings must match the designer Names exactly; a sender whose Name
                ' matches no case updates nothing.
                Select Case .Name
                    Case "NumUpDwn_Cnfg_GnLVltShd"
                        ' Each limit this case moves raises its own ValueChanged and re-enters
                        ' this handler, so pushes cascade. Example with 10 / 11 / 12 / 13: setting
                        ' low shutdown to 12.5 lifts low warning to 12.6, whose nested call lifts
                        ' high warning to 12.7; back here, the checks below find 12.7 and 13
                        ' already above 12.5, giving 12.5 / 12.6 / 12.7 / 13.
                        TrckBr_Cnfg_GnLVltShd.Value = Val * 10
                        If Val >= Convert.ToDouble(NumUpDwn_Cnfg_GnLVltWrn.Value) Then NumUpDwn_Cnfg_GnLVltWrn.Value = Val + 0.1
                        If Val >= Convert.ToDouble(NumUpDwn_Cnfg_GnHVltWrn.Value) Then NumUpDwn_Cnfg_GnHVltWrn.Value = Val + 0.2
                        If Val >= Convert.ToDouble(NumUpDwn_Cnfg_GnHVltShd.Value) Then NumUpDwn_Cnfg_GnHVltShd.Value = Val + 0.3
                        ' The index passed to GensVoltLimLblSet follows the limit order: 0 low
                        ' shutdown, 1 low warning, 2 high warning, 3 high shutdown.
                        GensVoltLimLblSet(0)
                    Case "NumUpDwn_Cnfg_GnLVltWrn"
                        TrckBr_Cnfg_GnLVltWrn.Value = Val * 10
                        If Val >= Convert.ToDouble(NumUpDwn_Cnfg_GnHVltWrn.Value) Then NumUpDwn_Cnfg_GnHVltWrn.Value = Val + 0.1
                        If Val >= Convert.ToDouble(NumUpDwn_Cnfg_GnHVltShd.Value) Then NumUpDwn_Cnfg_GnHVltShd.Value = Val + 0.2
                        ' Downward pushes subtract, so a low warning set at or below the low
                        ' shutdown drags the shutdown to 0.1 under it.
                        If Val <= Convert.ToDouble(NumUpDwn_Cnfg_GnLVltShd.Value) Then NumUpDwn_Cnfg_GnLVltShd.Value = Val - 0.1
                        GensVoltLimLblSet(1)
                    Case "NumUpDwn_Cnfg_GnHVltWrn"
                        TrckBr_Cnfg_GnHVltWrn.Value = Val * 10
                        ' A high warning can push in both directions: up to the high shutdown and
                        ' down to both low limits.
                        If Val >= Convert.ToDouble(NumUpDwn_Cnfg_GnHVltShd.Value) Then NumUpDwn_Cnfg_GnHVltShd.Value = Val + 0.1
                        If Val <= Convert.ToDouble(NumUpDwn_Cnfg_GnLVltWrn.Value) Then NumUpDwn_Cnfg_GnLVltWrn.Value = Val - 0.1
                        If Val <= Convert.ToDouble(NumUpDwn_Cnfg_GnLVltShd.Value) Then NumUpDwn_Cnfg_GnLVltShd.Value = Val - 0.2
                        GensVoltLimLblSet(2)
                    ' The high shutdown only pushes downward. The nested call for the high warning
                    ' re-checks the two low limits before the checks on the next lines run.
                    Case "NumUpDwn_Cnfg_GnHVltShd"
                        TrckBr_Cnfg_GnHVltShd.Value = Val * 10
                        If Val <= Convert.ToDouble(NumUpDwn_Cnfg_GnHVltWrn.Value) Then NumUpDwn_Cnfg_GnHVltWrn.Value = Val - 0.1
                        If Val <= Convert.ToDouble(NumUpDwn_Cnfg_GnLVltWrn.Value) Then NumUpDwn_Cnfg_GnLVltWrn.Value = Val - 0.2
                        If Val <= Convert.ToDouble(NumUpDwn_Cnfg_GnLVltShd.Value) Then NumUpDwn_Cnfg_GnLVltShd.Value = Val - 0.3
                        GensVoltLimLblSet(3)
                End Select
            End With
        End If
    End Sub

    ''' <summary>
    ''' Converts TrackBar tenths back to volts (234 becomes 23.4) and writes the matching
    ''' NumericUpDown. When the value changes, that assignment raises the ValueChanged handler
    ''' above, which applies the ordering pushes and calls GensVoltLimLblSet before the call here
    ''' runs again.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnVltLim_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnHVltShd.Scroll, TrckBr_Cnfg_GnHVltWrn.Scroll, TrckBr_Cnfg_GnLVltShd.Scroll, TrckBr_Cnfg_GnLVltWrn.Scroll
        If AllEvntEnb Then
            With CType(sender, System.Windows.Forms.TrackBar)
                Dim Val As Double = .Value
                Select Case .Name
                    Case "TrckBr_Cnfg_GnLVltShd"
                        NumUpDwn_Cnfg_GnLVltShd.Value = Val / 10
                        GensVoltLimLblSet(0)
                    Case "TrckBr_Cnfg_GnLVltWrn"
                        NumUpDwn_Cnfg_GnLVltWrn.Value = Val / 10
                        GensVoltLimLblSet(1)
                    Case "TrckBr_Cnfg_GnHVltWrn"
                        NumUpDwn_Cnfg_GnHVltWrn.Value = Val / 10
                        GensVoltLimLblSet(2)
                    Case "TrckBr_Cnfg_GnHVltShd"
                        NumUpDwn_Cnfg_GnHVltShd.Value = Val / 10
                        GensVoltLimLblSet(3)
                End Select
            End With
        End If
    End Sub

    ''' <summary>
    ''' Writes the voltage fail timer to its TrackBar and copies it into NumUpDwn_Cnfg_GnVltFl_Tmr.
    ''' Convert.ToInt32 rounds halves to even, so 2.5 would place the TrackBar at 2.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnVltFlTmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnVltFlTmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnVltFlTmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnVltFlTmr.Value)
            ' The copy receives the unrounded Decimal, not the TrackBar's Integer.
            NumUpDwn_Cnfg_GnVltFl_Tmr.Value = NumUpDwn_Cnfg_GnVltFlTmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Both NumericUpDowns receive the TrackBar's whole value. The first assignment also re-enters
    ''' the ValueChanged handler above, which writes the same value to both targets again.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnVltFlTmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnVltFlTmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnVltFlTmr.Value = TrckBr_Cnfg_GnVltFlTmr.Value
            NumUpDwn_Cnfg_GnVltFl_Tmr.Value = TrckBr_Cnfg_GnVltFlTmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Whole-number pairing for this timer, with no mirror control.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnUnbVltTmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If AllEvntEnb Then
            TrckBr_Cnfg_GnUnbVltTmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnUnbVltTmr.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnUnbVltTmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If AllEvntEnb Then NumUpDwn_Cnfg_GnUnbVltTmr.Value = TrckBr_Cnfg_GnUnbVltTmr.Value
    End Sub

    ''' <summary>
    ''' Unbalance voltage uses tenths like the limits, so 1.5 becomes 15 on the TrackBar after
    ''' Convert.ToInt32 rounds the scaled Decimal.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnUnBlVlt_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnUnBlVlt.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnUnBlVlt.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnUnBlVlt.Value * 10)
        End If
    End Sub

    ''' <summary>
    ''' Dividing by 10D keeps the result a Decimal, so 15 becomes exactly 1.5.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnUnBlVlt_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnUnBlVlt.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_GnUnBlVlt.Value = TrckBr_Cnfg_GnUnBlVlt.Value / 10D
    End Sub

    ''' <summary>
    ''' The frequency limits follow the same rules as voltage: the TrackBar is in tenths, the order
    ''' low shutdown &lt; low warning &lt; high warning &lt; high shutdown is kept by steps of 0.1,
    ''' pushes cascade through re-entry, and GensFrqLimLblSet takes index 0 to 3 in that order.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnFrqLim_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnHFrqWrn.ValueChanged, NumUpDwn_Cnfg_GnHFrqShd.ValueChanged, NumUpDwn_Cnfg_GnLFrqShd.ValueChanged, NumUpDwn_Cnfg_GnLFrqWrn.ValueChanged
        If AllEvntEnb Then
            With CType(sender, System.Windows.Forms.NumericUpDown)
                Dim Val As Double = Convert.ToDouble(.Value)
                Select Case .Name
                    Case "NumUpDwn_Cnfg_GnLFrqShd"
                        TrckBr_Cnfg_GnLFrqShd.Value = Val * 10
                        If Val >= Convert.ToDouble(NumUpDwn_Cnfg_GnLFrqWrn.Value) Then NumUpDwn_Cnfg_GnLFrqWrn.Value = Val + 0.1
                        If Val >= Convert.ToDouble(NumUpDwn_Cnfg_GnHFrqWrn.Value) Then NumUpDwn_Cnfg_GnHFrqWrn.Value = Val + 0.2
                        If Val >= Convert.ToDouble(NumUpDwn_Cnfg_GnHFrqShd.Value) Then NumUpDwn_Cnfg_GnHFrqShd.Value = Val + 0.3
                        GensFrqLimLblSet(0)
                    Case "NumUpDwn_Cnfg_GnLFrqWrn"
                        TrckBr_Cnfg_GnLFrqWrn.Value = Val * 10
                        If Val >= Convert.ToDouble(NumUpDwn_Cnfg_GnHFrqWrn.Value) Then NumUpDwn_Cnfg_GnHFrqWrn.Value = Val + 0.1
                        If Val >= Convert.ToDouble(NumUpDwn_Cnfg_GnHFrqShd.Value) Then NumUpDwn_Cnfg_GnHFrqShd.Value = Val + 0.2
                        ' Pulls the low shutdown 0.1 under a low warning that reached or passed
                        ' it.
                        If Val <= Convert.ToDouble(NumUpDwn_Cnfg_GnLFrqShd.Value) Then NumUpDwn_Cnfg_GnLFrqShd.Value = Val - 0.1
                        GensFrqLimLblSet(1)
                    Case "NumUpDwn_Cnfg_GnHFrqWrn"
                        TrckBr_Cnfg_GnHFrqWrn.Value = Val * 10
                        If Val >= Convert.ToDouble(NumUpDwn_Cnfg_GnHFrqShd.Value) Then NumUpDwn_Cnfg_GnHFrqShd.Value = Val + 0.1
                        If Val <= Convert.ToDouble(NumUpDwn_Cnfg_GnLFrqWrn.Value) Then NumUpDwn_Cnfg_GnLFrqWrn.Value = Val - 0.1
                        If Val <= Convert.ToDouble(NumUpDwn_Cnfg_GnLFrqShd.Value) Then NumUpDwn_Cnfg_GnLFrqShd.Value = Val - 0.2
                        GensFrqLimLblSet(2)
                    ' Example with 48 / 49 / 51 / 52: setting high shutdown to 48.5 drops high
                    ' warning to 48.4, whose nested call drops low warning to 48.3. Back here, the
                    ' checks against 48.3 and 48 change nothing, giving 48 / 48.3 / 48.4 / 48.5.
                    Case "NumUpDwn_Cnfg_GnHFrqShd"
                        TrckBr_Cnfg_GnHFrqShd.Value = Val * 10
                        If Val <= Convert.ToDouble(NumUpDwn_Cnfg_GnHFrqWrn.Value) Then NumUpDwn_Cnfg_GnHFrqWrn.Value = Val - 0.1
                        If Val <= Convert.ToDouble(NumUpDwn_Cnfg_GnLFrqWrn.Value) Then NumUpDwn_Cnfg_GnLFrqWrn.Value = Val - 0.2
                        If Val <= Convert.ToDouble(NumUpDwn_Cnfg_GnLFrqShd.Value) Then NumUpDwn_Cnfg_GnLFrqShd.Value = Val - 0.3
                        GensFrqLimLblSet(3)
                End Select
            End With
        End If
    End Sub

    ''' <summary>
    ''' Converts frequency TrackBar tenths back and writes the NumericUpDown, whose ValueChanged
    ''' applies the ordering pushes whenever the value changes.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnFrqLim_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnHFrqShd.Scroll, TrckBr_Cnfg_GnHFrqWrn.Scroll, TrckBr_Cnfg_GnLFrqShd.Scroll, TrckBr_Cnfg_GnLFrqWrn.Scroll
        If AllEvntEnb Then
            With CType(sender, System.Windows.Forms.TrackBar)
                Dim Val As Double = .Value
                Select Case .Name
                    Case "TrckBr_Cnfg_GnLFrqShd"
                        NumUpDwn_Cnfg_GnLFrqShd.Value = Val / 10
                        GensFrqLimLblSet(0)
                    Case "TrckBr_Cnfg_GnLFrqWrn"
                        NumUpDwn_Cnfg_GnLFrqWrn.Value = Val / 10
                        GensFrqLimLblSet(1)
                    Case "TrckBr_Cnfg_GnHFrqWrn"
                        NumUpDwn_Cnfg_GnHFrqWrn.Value = Val / 10
                        GensFrqLimLblSet(2)
                    Case "TrckBr_Cnfg_GnHFrqShd"
                        NumUpDwn_Cnfg_GnHFrqShd.Value = Val / 10
                        GensFrqLimLblSet(3)
                End Select
            End With
        End If
    End Sub

    ''' <summary>
    ''' Writes the frequency fail timer to its TrackBar and copies the Decimal into
    ''' NumUpDwn_Cnfg_GnFrqFl_Tmr.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnFrqFlTmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnFrqFlTmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnFrqFlTmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnFrqFlTmr.Value)
            NumUpDwn_Cnfg_GnFrqFl_Tmr.Value = NumUpDwn_Cnfg_GnFrqFlTmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Both NumericUpDowns take the TrackBar's whole value; the first write re-runs the handler
    ''' above.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnFrqFlTmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnFrqFlTmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnFrqFlTmr.Value = TrckBr_Cnfg_GnFrqFlTmr.Value
            NumUpDwn_Cnfg_GnFrqFl_Tmr.Value = TrckBr_Cnfg_GnFrqFlTmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Whole-number pair: the TrackBar gets the NumericUpDown value rounded half to even.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnCTPrm_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCTPrm.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_GnCTPrm.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnCTPrm.Value)
    End Sub

    Private Sub TrckBr_Cnfg_GnCTPrm_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnCTPrm.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_GnCTPrm.Value = TrckBr_Cnfg_GnCTPrm.Value
    End Sub

    ''' <summary>
    ''' Same whole-number pairing as the previous pair.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnCTSec_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCTSec.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_GnCTSec.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnCTSec.Value)
    End Sub

    Private Sub TrckBr_Cnfg_GnCTSec_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnCTSec.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_GnCTSec.Value = TrckBr_Cnfg_GnCTSec.Value
    End Sub

    ''' <summary>
    ''' Whole-number pairing; each over-current value below has its own independent pair.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnOvrCur1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrCur1.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_GnOvrCur1.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnOvrCur1.Value)
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrCur1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrCur1.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_GnOvrCur1.Value = TrckBr_Cnfg_GnOvrCur1.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_GnOvrCur2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrCur2.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_GnOvrCur2.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnOvrCur2.Value)
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrCur2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrCur2.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_GnOvrCur2.Value = TrckBr_Cnfg_GnOvrCur2.Value
    End Sub

    ''' <summary>
    ''' The multiplier is synced as a whole number, so any fraction in the NumericUpDown is rounded
    ''' on the TrackBar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnOvrCurMul_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrCurMul.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_GnOvrCurMul.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnOvrCurMul.Value)
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrCurMul_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrCurMul.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_GnOvrCurMul.Value = TrckBr_Cnfg_GnOvrCurMul.Value
    End Sub

    ''' <summary>
    ''' Unbalance current uses tenths: 0.7 becomes 7 on the TrackBar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnUnBlCur_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnUnBlCur.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_GnUnBlCur.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnUnBlCur.Value * 10)
    End Sub

    ''' <summary>
    ''' Dividing by 10D returns a Decimal tenth, so 7 becomes exactly 0.7.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnUnBlCur_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnUnBlCur.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_GnUnBlCur.Value = TrckBr_Cnfg_GnUnBlCur.Value / 10D
    End Sub

    ''' <summary>
    ''' Whole-number pair for the reverse-power warning value.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnRvPwWrn_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnRvPwWrn.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_GnRvPwWrn.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnRvPwWrn.Value)
    End Sub

    Private Sub TrckBr_Cnfg_GnRvPwWrn_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnRvPwWrn.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_GnRvPwWrn.Value = TrckBr_Cnfg_GnRvPwWrn.Value
    End Sub

    ''' <summary>
    ''' Whole-number pair for this reverse-power value.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnRvPwLdDmp_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnRvPwLdDmp.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_GnRvPwLdDmp.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnRvPwLdDmp.Value)
    End Sub

    Private Sub TrckBr_Cnfg_GnRvPwLdDmp_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnRvPwLdDmp.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_GnRvPwLdDmp.Value = TrckBr_Cnfg_GnRvPwLdDmp.Value
    End Sub

    ''' <summary>
    ''' Writes the reverse-power timer to its TrackBar and copies the Decimal into
    ''' NumUpDwn_Cnfg_GnRevPow_Tmr.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnRvPwTmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnRvPwTmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnRvPwTmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnRvPwTmr.Value)
            NumUpDwn_Cnfg_GnRevPow_Tmr.Value = NumUpDwn_Cnfg_GnRvPwTmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Both NumericUpDowns take the TrackBar value; the first write re-enters the handler above,
    ''' which sets the copy again.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnRvPwTmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnRvPwTmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnRvPwTmr.Value = TrckBr_Cnfg_GnRvPwTmr.Value
            NumUpDwn_Cnfg_GnRevPow_Tmr.Value = TrckBr_Cnfg_GnRvPwTmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Whole-number pair for this overload value.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnOvrLdLDmp_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrLdLDmp.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_GnOvrLdLDmp.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnOvrLdLDmp.Value)
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrLdLDmp_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrLdLDmp.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_GnOvrLdLDmp.Value = TrckBr_Cnfg_GnOvrLdLDmp.Value
    End Sub

    ''' <summary>
    ''' Writes the overload timer to its TrackBar and copies it into NumUpDwn_Cnfg_GnOvrLd_Tmr.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnOvrLdTmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrLdTmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnOvrLdTmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnOvrLdTmr.Value)
            NumUpDwn_Cnfg_GnOvrLd_Tmr.Value = NumUpDwn_Cnfg_GnOvrLdTmr.Value
        End If
    End Sub

    ''' <summary>
    ''' The TrackBar value goes to both NumericUpDowns, and the first write re-runs the ValueChanged
    ''' handler above.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnOvrLdTmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrLdTmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnOvrLdTmr.Value = TrckBr_Cnfg_GnOvrLdTmr.Value
            NumUpDwn_Cnfg_GnOvrLd_Tmr.Value = TrckBr_Cnfg_GnOvrLdTmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Whole-number pairing for this timer, with no mirror control.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnOverCurTmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If AllEvntEnb Then TrckBr_Cnfg_GnOverCurTmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnOverCurTmr.Value)
    End Sub

    Private Sub TrckBr_Cnfg_GnOverCurTmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If AllEvntEnb Then NumUpDwn_Cnfg_GnOverCurTmr.Value = TrckBr_Cnfg_GnOverCurTmr.Value
    End Sub

    ''' <summary>
    ''' Whole-number pairing for this timer, with no mirror control.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnUnbCurTmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If AllEvntEnb Then TrckBr_Cnfg_GnUnbCurTmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnUnbCurTmr.Value)
    End Sub

    Private Sub TrckBr_Cnfg_GnUnbCurTmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If AllEvntEnb Then NumUpDwn_Cnfg_GnUnbCurTmr.Value = TrckBr_Cnfg_GnUnbCurTmr.Value
    End Sub


    ''' <summary>
    ''' Whole-number pair for the overload warning limit.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnOvrLdWarnLimit_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrLdWarnLimit.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_GnOvrLdWarnLimit.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnOvrLdWarnLimit.Value)
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrLdWarnLimit_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrLdWarnLimit.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_GnOvrLdWarnLimit.Value = TrckBr_Cnfg_GnOvrLdWarnLimit.Value
    End Sub

    ''' <summary>
    ''' Whole-number pairing for this overload limit, with no mirror control.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnOvrLdCapacitiveLimit_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If AllEvntEnb Then TrckBr_Cnfg_GnOvrLdCapacitiveLimit.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnOvrLdCapacitiveLimit.Value)
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrLdCapacitiveLimit_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If AllEvntEnb Then NumUpDwn_Cnfg_GnOvrLdCapacitiveLimit.Value = TrckBr_Cnfg_GnOvrLdCapacitiveLimit.Value
    End Sub

    ''' <summary>
    ''' Whole-number pairing for this overload limit, with no mirror control.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnOvrLdInductiveLimit_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If AllEvntEnb Then TrckBr_Cnfg_GnOvrLdInductiveLimit.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnOvrLdInductiveLimit.Value)
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrLdInductiveLimit_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If AllEvntEnb Then NumUpDwn_Cnfg_GnOvrLdInductiveLimit.Value = TrckBr_Cnfg_GnOvrLdInductiveLimit.Value
    End Sub

    ''' <summary>
    ''' Whole-number pairing for this timer, with no mirror control.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnOvrLdReactiveTmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If AllEvntEnb Then TrckBr_Cnfg_GnOvrLdReactiveTmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnOvrLdReactiveTmr.Value)
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrLdReactiveTmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If AllEvntEnb Then NumUpDwn_Cnfg_GnOvrLdReactiveTmr.Value = TrckBr_Cnfg_GnOvrLdReactiveTmr.Value
    End Sub


    ''' <summary>
    ''' The two load-shed limits are each synced on their own; this file keeps no order between the
    ''' low and high limit.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdShLLim_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdShLLim.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_GnLdShLLim.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnLdShLLim.Value)
    End Sub

    Private Sub TrckBr_Cnfg_GnLdShLLim_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnLdShLLim.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_GnLdShLLim.Value = TrckBr_Cnfg_GnLdShLLim.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_GnLdShHLim_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdShHLim.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_GnLdShHLim.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnLdShHLim.Value)
    End Sub

    Private Sub TrckBr_Cnfg_GnLdShHLim_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnLdShHLim.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_GnLdShHLim.Value = TrckBr_Cnfg_GnLdShHLim.Value
    End Sub

    ''' <summary>
    ''' Writes the load-shed delay to its TrackBar and copies the Decimal into
    ''' NumUpDwn_Cnfg_GnLdAd_Dly.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdShAdDly_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdShAdDly.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnLdShAdDly.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnLdShAdDly.Value)
            NumUpDwn_Cnfg_GnLdAd_Dly.Value = NumUpDwn_Cnfg_GnLdShAdDly.Value
        End If
    End Sub

    ''' <summary>
    ''' Both NumericUpDowns take the TrackBar value; the first write re-runs the handler above.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnLdShAdDly_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnLdShAdDly.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnLdShAdDly.Value = TrckBr_Cnfg_GnLdShAdDly.Value
            NumUpDwn_Cnfg_GnLdAd_Dly.Value = TrckBr_Cnfg_GnLdShAdDly.Value
        End If
    End Sub

    ''' <summary>
    ''' On leaving the box, the value is passed to ClmpValue with 0.5D and 1 and the result is
    ''' written back. That assignment raises ValueChanged only when the result differs, and the
    ''' handler below then updates the TrackBar and the copy.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdShAdSbDly_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdShAdSbDly.Leave
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnLdShAdSbDly.Value = ClmpValue(NumUpDwn_Cnfg_GnLdShAdSbDly.Value, 0.5D, 1)
        End If
    End Sub

    ''' <summary>
    ''' Half-step scale: the TrackBar counts halves, so 1.5 becomes 3. A value such as 1.25 gives
    ''' 2.5, which Convert.ToInt32 rounds to 2, so the TrackBar shows 1.0 while the box keeps 1.25.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdShAdSbDly_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdShAdSbDly.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnLdShAdSbDly.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnLdShAdSbDly.Value * 2)
            NumUpDwn_Cnfg_GnLdAdSb_Dly.Value = NumUpDwn_Cnfg_GnLdShAdSbDly.Value
        End If
    End Sub

    ''' <summary>
    ''' Dividing by 2D turns TrackBar position 3 back into the Decimal 1.5. Both the box and
    ''' NumUpDwn_Cnfg_GnLdAdSb_Dly receive it, and the box's ValueChanged writes the same value to
    ''' the copy again.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnLdShAdSbDly_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnLdShAdSbDly.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnLdShAdSbDly.Value = TrckBr_Cnfg_GnLdShAdSbDly.Value / 2D
            NumUpDwn_Cnfg_GnLdAdSb_Dly.Value = TrckBr_Cnfg_GnLdShAdSbDly.Value / 2D
        End If
    End Sub

    ''' <summary>
    ''' Here the name ending in _Tmr is the source: it drives TrckBr_Cnfg_MnVltFl_Tmr and is copied
    ''' into NumUpDwn_Cnfg_MnVltFl, the reverse of the Fl_Tmr copies above.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MnVltFl_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_MnVltFl_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_MnVltFl_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_MnVltFl_Tmr.Value)
            NumUpDwn_Cnfg_MnVltFl.Value = NumUpDwn_Cnfg_MnVltFl_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' The TrackBar value goes to both NumericUpDowns, and the first write re-enters the handler
    ''' above.
    ''' </summary>
    Private Sub TrckBr_Cnfg_MnVltFl_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_MnVltFl_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_MnVltFl_Tmr.Value = TrckBr_Cnfg_MnVltFl_Tmr.Value
            NumUpDwn_Cnfg_MnVltFl.Value = TrckBr_Cnfg_MnVltFl_Tmr.Value
        End If
    End Sub
End Class
End Namespace
