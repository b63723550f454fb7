' Synchronises pairs of configuration controls on the main form and keeps sender alarm settings
' consistent. Each numeric spinner has a track bar that stores the same quantity either one to one
' or in tenths, so spinner handlers multiply by 10 and scroll handlers divide by 10. Changing
' nominal voltage, nominal frequency or the voltage transformer value also calls the limit label
' setters with 255, and voltage changes also call RfrshDisplydVal. Sender checkboxes enable or
' disable their threshold controls, and sender spinners push their neighbours so the four
' thresholds stay ordered. Every handler is gated on the shared AllEvntEnb flag, so clearing it
' lets code set these controls without any of the cascades.
Imports System.ComponentModel.Design
Imports System.ComponentModel.Design.Serialization
Imports System.CodeDom
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.PowerPacks
Imports Disable_AllTVStrip

Namespace D9001D
Partial Public Class MainFrm_D101
    Inherits System.Windows.Forms.Form
#Region "Event Subroutines"

    ''' <summary>
    ''' Copies the track bar position into the warning spinner unchanged, so both controls share one
    ''' scale. Assigning a TrackBar's Value in code does not raise Scroll, so only user dragging
    ''' runs this handler.
    ''' </summary>
    Private Sub TrckBr_Cnfg_HAirWrn_J1939_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_HAirWrn_J1939.Scroll
        ' While AllEvntEnb is False the handler does nothing, so the partner control is left
        ' untouched.
        If AllEvntEnb Then
            NumUpDwn_Cnfg_HAirWrn_J1939.Value = TrckBr_Cnfg_HAirWrn_J1939.Value
        End If
    End Sub
    ''' <summary>
    ''' Mirrors the shutdown spinner onto its track bar at the same scale; the scroll handler that
    ''' follows does the reverse.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_HAirShd_J1939_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_HAirShd_J1939.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_HAirShd_J1939.Value = NumUpDwn_Cnfg_HAirShd_J1939.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_HAirShd_J1939_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_HAirShd_J1939.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_HAirShd_J1939.Value = TrckBr_Cnfg_HAirShd_J1939.Value
        End If
    End Sub
    ''' <summary>
    ''' The low coolant warning spinner holds tenths while its track bar holds integers, so the
    ''' value is multiplied by 10: a spinner value of 4.5 puts the bar at 45. The bar's range has to
    ''' be ten times the spinner's range for every spinner value to map onto it.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg__LColWrn_J1939_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_LColWrn_J1939.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_LColWrn_J1939.Value = NumUpDwn_Cnfg_LColWrn_J1939.Value * 10
        End If
    End Sub
    ''' <summary>
    ''' Converts the bar position back to tenths through Decimal so the division keeps its fraction,
    ''' for example 45 becomes 4.5. Setting the spinner raises its ValueChanged handler, which
    ''' writes 45 back to the bar, a value the bar already has.
    ''' </summary>
    Private Sub TrckBr_Cnfg__LColWrn_J1939_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_LColWrn_J1939.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_LColWrn_J1939.Value = CDec(TrckBr_Cnfg_LColWrn_J1939.Value) / 10
        End If
    End Sub
    ''' <summary>
    ''' Same tenths mapping as the warning pair, applied to the shutdown spinner and its bar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg__LColShd_J1939_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_LColShd_J1939.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg__LColShd_J1939.Value = NumUpDwn_Cnfg_LColShd_J1939.Value * 10
        End If
    End Sub
    Private Sub TrckBr_Cnfg__LColShd_J1939_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg__LColShd_J1939.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_LColShd_J1939.Value = CDec(TrckBr_Cnfg__LColShd_J1939.Value) / 10
        End If
    End Sub
    ''' <summary>
    ''' Handles a change of the first nominal voltage, which drives the bar, the phase to phase
    ''' spinner, both voltage limit label sets and the displayed values, in that order.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomVlt1_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_GnNomVlt1.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_GnNomVlt1.Value = NumUpDwn_Cnfg_GnNomVlt1.Value * 10
            ' Derives the phase to phase value by multiplying by CoefPhNTPhPh as a Double; the
            ' result is converted back to Decimal on assignment. The assignment raises the phase
            ' to phase handler, which recomputes this spinner by dividing by 1.732. The two
            ' handlers therefore feed each other until an assignment leaves a value unchanged,
            ' because NumericUpDown raises ValueChanged only on an actual change.
            NumUpDwn_Cnfg_GnNomVltPhPh1.Value = (CDbl(NumUpDwn_Cnfg_GnNomVlt1.Value) * CoefPhNTPhPh)
            ' Refreshes the generator and mains voltage limit labels, both with the argument 255,
            ' and then the displayed values.
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub
    ''' <summary>
    ''' Dragging the first nominal voltage bar sets the spinner in tenths. That assignment runs the
    ''' spinner handler above, which also updates the phase to phase spinner before the label and
    ''' display refreshes run again here.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnNomVlt1_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnNomVlt1.Scroll
        If AllEvntEnb Then
            ' Converting through CDec keeps the fraction: a bar position of 2305 gives 230.5.
            NumUpDwn_Cnfg_GnNomVlt1.Value = CDec(TrckBr_Cnfg_GnNomVlt1.Value) / 10
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub
    ''' <summary>
    ''' Handles the phase to phase value by updating its bar, then dividing by 1.732 to get the per
    ''' phase nominal voltage, which it writes back into the first nominal voltage spinner.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomVltPhPh1_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_GnNomVltPhPh1.ValueChanged
        Dim DummVal As Decimal
        If AllEvntEnb Then
            TrckBr_Cnfg_GnNomVltPhPh1.Value = NumUpDwn_Cnfg_GnNomVltPhPh1.Value * 10
            ' Decimal division: for example, 400 / 1.732 gives about 230.95.
            DummVal = (NumUpDwn_Cnfg_GnNomVltPhPh1.Value / 1.732D)
            ' Clamping is required because assigning a NumericUpDown a value outside Minimum to
            ' Maximum throws ArgumentOutOfRangeException. With a minimum of 100, a phase to phase
            ' entry of 150 gives about 86.6, which is raised to 100.
            If DummVal < NumUpDwn_Cnfg_GnNomVlt1.Minimum Then
                DummVal = NumUpDwn_Cnfg_GnNomVlt1.Minimum
            End If
            If DummVal > NumUpDwn_Cnfg_GnNomVlt1.Maximum Then
                DummVal = NumUpDwn_Cnfg_GnNomVlt1.Maximum
            End If
            ' If the clamped result differs from the current value, this raises the nominal
            ' voltage handler, which then recomputes the phase to phase spinner from the clamped
            ' value and so can replace what was entered here.
            NumUpDwn_Cnfg_GnNomVlt1.Value = DummVal
        End If
    End Sub
    ''' <summary>
    ''' Sets the spinner from the bar in tenths; the spinner's handler then performs the conversion
    ''' to the per phase voltage.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnNomVltPhPh1_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnNomVltPhPh1.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnNomVltPhPh1.Value = CDec(TrckBr_Cnfg_GnNomVltPhPh1.Value) / 10
        End If
    End Sub
    ''' <summary>
    ''' Nominal frequency has no derived partner. A change moves the bar in tenths, for example 50.0
    ''' to 500, and refreshes the generator and mains frequency limit labels with 255.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomFrq1_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_GnNomFrq1.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_GnNomFrq1.Value = NumUpDwn_Cnfg_GnNomFrq1.Value * 10
            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If
    End Sub
    ''' <summary>
    ''' Dragging the frequency bar sets the spinner, and the spinner's handler repeats the label
    ''' refresh that follows.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnNomFrq1_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnNomFrq1.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnNomFrq1.Value = CDec(TrckBr_Cnfg_GnNomFrq1.Value) / 10
            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If
    End Sub
    ''' <summary>
    ''' Second nominal voltage set: the same flow as the first, wired to the controls ending in 2.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomVlt2_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_GnNomVlt2.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnNomVlt2.Value = NumUpDwn_Cnfg_GnNomVlt2.Value * 10
            ' Uses the same CoefPhNTPhPh product, so both sets share one conversion factor and the
            ' same mutual update with their phase to phase handler.
            NumUpDwn_Cnfg_GnNomVltPhPh2.Value = (CDbl(NumUpDwn_Cnfg_GnNomVlt2.Value) * CoefPhNTPhPh)
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnNomVlt2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnNomVlt2.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnNomVlt2.Value = CDec(TrckBr_Cnfg_GnNomVlt2.Value) / 10
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub
    ''' <summary>
    ''' Second phase to phase handler, clamped to the second nominal voltage spinner's limits for
    ''' the same reason as the first.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomVltPhPh2_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_GnNomVltPhPh2.ValueChanged
        Dim DummVal As Decimal
        If AllEvntEnb Then
            TrckBr_Cnfg_GnNomVltPhPh2.Value = NumUpDwn_Cnfg_GnNomVltPhPh2.Value * 10
            DummVal = (NumUpDwn_Cnfg_GnNomVltPhPh2.Value / 1.732D)
            If DummVal < NumUpDwn_Cnfg_GnNomVlt2.Minimum Then
                DummVal = NumUpDwn_Cnfg_GnNomVlt2.Minimum
            End If
            If DummVal > NumUpDwn_Cnfg_GnNomVlt2.Maximum Then
                DummVal = NumUpDwn_Cnfg_GnNomVlt2.Maximum
            End If
            NumUpDwn_Cnfg_GnNomVlt2.Value = DummVal
        End If
    End Sub
    ''' <summary>
    ''' Sets the second phase to phase spinner from its bar in tenths; that spinner's handler then
    ''' updates the second nominal voltage.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnNomVltPhPh2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnNomVltPhPh2.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnNomVltPhPh2.Value = CDec(TrckBr_Cnfg_GnNomVltPhPh2.Value) / 10
        End If
    End Sub
    ''' <summary>
    ''' Second nominal frequency: the bar is kept in tenths and both frequency limit label sets are
    ''' refreshed.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomFrq2_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_GnNomFrq2.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_GnNomFrq2.Value = NumUpDwn_Cnfg_GnNomFrq2.Value * 10
            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If
    End Sub
    ''' <summary>
    ''' Sets the second frequency spinner from its bar in tenths, then refreshes the same frequency
    ''' labels.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnNomFrq2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnNomFrq2.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnNomFrq2.Value = CDec(TrckBr_Cnfg_GnNomFrq2.Value) / 10
            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If
    End Sub
    ''' <summary>
    ''' The voltage transformer value is also stored in tenths on its bar, and a change refreshes
    ''' the voltage limit labels and the displayed values, as a nominal voltage change does.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnVltTrns_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnVltTrns.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnVltTrns.Value = NumUpDwn_Cnfg_GnVltTrns.Value * 10
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub
    ''' <summary>
    ''' Reverses the transformer mapping by dividing the bar position by 10 to set the spinner.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnVltTrns_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnVltTrns.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnVltTrns.Value = CDec(TrckBr_Cnfg_GnVltTrns.Value) / 10
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub
    '-----------------------------------------------------
    Private Sub ChckBx_Snd1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ChckBx_HighAlrmEnb_Snd1.CheckedChanged, ChckBx_HighWarnEnb_Snd1.CheckedChanged, ChckBx_LowAlrmEnb_Snd1.CheckedChanged, ChckBx_LowWarnEnb_Snd1.CheckedChanged
        ' Shared handler for the four enable checkboxes of sender 1. Each checkbox enables or
        ' disables its own bar, spinner and value label. The masked text box on each side serves
        ' both the alarm and the warning of that side, so it is enabled when either is checked and
        ' disabled only when both are clear.
        If AllEvntEnb Then
            ' Only CheckBox controls are listed in Handles, so the cast always receives a
            ' CheckBox.
            Dim CB As CheckBox = CType(sender, CheckBox)
            ' The Case expressions read each control's own Name property, so renaming a checkbox
            ' in the designer keeps this matching intact.
            Select Case CB.Name
                Case ChckBx_LowAlrmEnb_Snd1.Name
                    If ChckBx_LowAlrmEnb_Snd1.Checked = True Then
                        TrckBr_LowAlrm_Snd1.Enabled = True
                        NumUpDwn_LowAlrm_Snd1.Enabled = True
                        Lbl_Val_LowAlrm_Snd1.Enabled = True
                        MskdTxtBx_LowAlrm_Snd1.Enabled = True
                    Else
                        TrckBr_LowAlrm_Snd1.Enabled = False
                        NumUpDwn_LowAlrm_Snd1.Enabled = False
                        Lbl_Val_LowAlrm_Snd1.Enabled = False
                        ' Example: with low warning still checked, unchecking low alarm greys out
                        ' its bar, spinner and label but leaves the low masked text box usable.
                        If ChckBx_LowWarnEnb_Snd1.Checked = False Then
                            MskdTxtBx_LowAlrm_Snd1.Enabled = False
                        End If
                    End If
                Case ChckBx_LowWarnEnb_Snd1.Name
                    If ChckBx_LowWarnEnb_Snd1.Checked = True Then
                        TrckBr_LowWarn_Snd1.Enabled = True
                        NumUpDwn_LowWarn_Snd1.Enabled = True
                        Lbl_Val_LowWarn_Snd1.Enabled = True
                        ' The warning case enables the box named after the alarm, because that one
                        ' box serves both low thresholds.
                        MskdTxtBx_LowAlrm_Snd1.Enabled = True
                    Else
                        TrckBr_LowWarn_Snd1.Enabled = False
                        NumUpDwn_LowWarn_Snd1.Enabled = False
                        Lbl_Val_LowWarn_Snd1.Enabled = False
                        If ChckBx_LowAlrmEnb_Snd1.Checked = False Then
                            MskdTxtBx_LowAlrm_Snd1.Enabled = False
                        End If
                    End If
                Case ChckBx_HighWarnEnb_Snd1.Name
                    If ChckBx_HighWarnEnb_Snd1.Checked = True Then
                        TrckBr_HighWarn_Snd1.Enabled = True
                        NumUpDwn_HighWarn_Snd1.Enabled = True
                        Lbl_Val_HighWarn_Snd1.Enabled = True
                        MskdTxtBx_HighAlrm_Snd1.Enabled = True
                    Else
                        TrckBr_HighWarn_Snd1.Enabled = False
                        NumUpDwn_HighWarn_Snd1.Enabled = False
                        Lbl_Val_HighWarn_Snd1.Enabled = False
                        If ChckBx_HighAlrmEnb_Snd1.Checked = False Then
                            MskdTxtBx_HighAlrm_Snd1.Enabled = False
                        End If
                    End If
                Case ChckBx_HighAlrmEnb_Snd1.Name
                    If ChckBx_HighAlrmEnb_Snd1.Checked = True Then
                        TrckBr_HighAlrm_Snd1.Enabled = True
                        NumUpDwn_HighAlrm_Snd1.Enabled = True
                        Lbl_Val_HighAlrm_Snd1.Enabled = True
                        MskdTxtBx_HighAlrm_Snd1.Enabled = True
                    Else
                        TrckBr_HighAlrm_Snd1.Enabled = False
                        NumUpDwn_HighAlrm_Snd1.Enabled = False
                        Lbl_Val_HighAlrm_Snd1.Enabled = False
                        If ChckBx_HighWarnEnb_Snd1.Checked = False Then
                            MskdTxtBx_HighAlrm_Snd1.Enabled = False
                        End If
                    End If
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Sender 2 copy of the enable logic, with the same rule for the shared masked text box on each
    ''' side.
    ''' </summary>
    Private Sub ChckBx_Snd2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ChckBx_HighAlrmEnb_Snd2.CheckedChanged, ChckBx_HighWarnEnb_Snd2.CheckedChanged, ChckBx_LowAlrmEnb_Snd2.CheckedChanged, ChckBx_LowWarnEnb_Snd2.CheckedChanged
        If AllEvntEnb Then
            Dim CB As CheckBox = CType(sender, CheckBox)
            Select Case CB.Name
                Case ChckBx_LowAlrmEnb_Snd2.Name
                    If ChckBx_LowAlrmEnb_Snd2.Checked = True Then
                        TrckBr_LowAlrm_Snd2.Enabled = True
                        NumUpDwn_LowAlrm_Snd2.Enabled = True
                        Lbl_Val_LowAlrm_Snd2.Enabled = True
                        MskdTxtBx_LowAlrm_Snd2.Enabled = True
                    Else
                        TrckBr_LowAlrm_Snd2.Enabled = False
                        NumUpDwn_LowAlrm_Snd2.Enabled = False
                        Lbl_Val_LowAlrm_Snd2.Enabled = False
                        If ChckBx_LowWarnEnb_Snd2.Checked = False Then
                            MskdTxtBx_LowAlrm_Snd2.Enabled = False
                        End If
                    End If
                Case ChckBx_LowWarnEnb_Snd2.Name
                    If ChckBx_LowWarnEnb_Snd2.Checked = True Then
                        TrckBr_LowWarn_Snd2.Enabled = True
                        NumUpDwn_LowWarn_Snd2.Enabled = True
                        Lbl_Val_LowWarn_Snd2.Enabled = True
                        MskdTxtBx_LowAlrm_Snd2.Enabled = True
                    Else
                        TrckBr_LowWarn_Snd2.Enabled = False
                        NumUpDwn_LowWarn_Snd2.Enabled = False
                        Lbl_Val_LowWarn_Snd2.Enabled = False
                        If ChckBx_LowAlrmEnb_Snd2.Checked = False Then
                            MskdTxtBx_LowAlrm_Snd2.Enabled = False
                        End If
                    End If
                Case ChckBx_HighWarnEnb_Snd2.Name
                    If ChckBx_HighWarnEnb_Snd2.Checked = True Then
                        TrckBr_HighWarn_Snd2.Enabled = True
                        NumUpDwn_HighWarn_Snd2.Enabled = True
                        Lbl_Val_HighWarn_Snd2.Enabled = True
                        MskdTxtBx_HighAlrm_Snd2.Enabled = True
                    Else
                        TrckBr_HighWarn_Snd2.Enabled = False
                        NumUpDwn_HighWarn_Snd2.Enabled = False
                        Lbl_Val_HighWarn_Snd2.Enabled = False
                        If ChckBx_HighAlrmEnb_Snd2.Checked = False Then
                            MskdTxtBx_HighAlrm_Snd2.Enabled = False
                        End If
                    End If
                Case ChckBx_HighAlrmEnb_Snd2.Name
                    If ChckBx_HighAlrmEnb_Snd2.Checked = True Then
                        TrckBr_HighAlrm_Snd2.Enabled = True
                        NumUpDwn_HighAlrm_Snd2.Enabled = True
                        Lbl_Val_HighAlrm_Snd2.Enabled = True
                        MskdTxtBx_HighAlrm_Snd2.Enabled = True
                    Else
                        TrckBr_HighAlrm_Snd2.Enabled = False
                        NumUpDwn_HighAlrm_Snd2.Enabled = False
                        Lbl_Val_HighAlrm_Snd2.Enabled = False
                        If ChckBx_HighWarnEnb_Snd2.Checked = False Then
                            MskdTxtBx_HighAlrm_Snd2.Enabled = False
                        End If
                    End If
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Sender 3 copy of the enable logic, with the same shared masked text box rule.
    ''' </summary>
    Private Sub ChckBx_Snd3_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ChckBx_HighAlrmEnb_Snd3.CheckedChanged, ChckBx_HighWarnEnb_Snd3.CheckedChanged, ChckBx_LowAlrmEnb_Snd3.CheckedChanged, ChckBx_LowWarnEnb_Snd3.CheckedChanged
        If AllEvntEnb Then
            Dim CB As CheckBox = CType(sender, CheckBox)
            Select Case CB.Name
                Case ChckBx_LowAlrmEnb_Snd3.Name
                    If ChckBx_LowAlrmEnb_Snd3.Checked = True Then
                        TrckBr_LowAlrm_Snd3.Enabled = True
                        NumUpDwn_LowAlrm_Snd3.Enabled = True
                        Lbl_Val_LowAlrm_Snd3.Enabled = True
                        MskdTxtBx_LowAlrm_Snd3.Enabled = True
                    Else
                        TrckBr_LowAlrm_Snd3.Enabled = False
                        NumUpDwn_LowAlrm_Snd3.Enabled = False
                        Lbl_Val_LowAlrm_Snd3.Enabled = False
                        If ChckBx_LowWarnEnb_Snd3.Checked = False Then
                            MskdTxtBx_LowAlrm_Snd3.Enabled = False
                        End If
                    End If
                Case ChckBx_LowWarnEnb_Snd3.Name
                    If ChckBx_LowWarnEnb_Snd3.Checked = True Then
                        TrckBr_LowWarn_Snd3.Enabled = True
                        NumUpDwn_LowWarn_Snd3.Enabled = True
                        Lbl_Val_LowWarn_Snd3.Enabled = True
                        MskdTxtBx_LowAlrm_Snd3.Enabled = True
                    Else
                        TrckBr_LowWarn_Snd3.Enabled = False
                        NumUpDwn_LowWarn_Snd3.Enabled = False
                        Lbl_Val_LowWarn_Snd3.Enabled = False
                        If ChckBx_LowAlrmEnb_Snd3.Checked = False Then
                            MskdTxtBx_LowAlrm_Snd3.Enabled = False
                        End If
                    End If
                Case ChckBx_HighWarnEnb_Snd3.Name
                    If ChckBx_HighWarnEnb_Snd3.Checked = True Then
                        TrckBr_HighWarn_Snd3.Enabled = True
                        NumUpDwn_HighWarn_Snd3.Enabled = True
                        Lbl_Val_HighWarn_Snd3.Enabled = True
                        MskdTxtBx_HighAlrm_Snd3.Enabled = True
                    Else
                        TrckBr_HighWarn_Snd3.Enabled = False
                        NumUpDwn_HighWarn_Snd3.Enabled = False
                        Lbl_Val_HighWarn_Snd3.Enabled = False
                        If ChckBx_HighAlrmEnb_Snd3.Checked = False Then
                            MskdTxtBx_HighAlrm_Snd3.Enabled = False
                        End If
                    End If
                Case ChckBx_HighAlrmEnb_Snd3.Name
                    If ChckBx_HighAlrmEnb_Snd3.Checked = True Then
                        TrckBr_HighAlrm_Snd3.Enabled = True
                        NumUpDwn_HighAlrm_Snd3.Enabled = True
                        Lbl_Val_HighAlrm_Snd3.Enabled = True
                        MskdTxtBx_HighAlrm_Snd3.Enabled = True
                    Else
                        TrckBr_HighAlrm_Snd3.Enabled = False
                        NumUpDwn_HighAlrm_Snd3.Enabled = False
                        Lbl_Val_HighAlrm_Snd3.Enabled = False
                        If ChckBx_HighWarnEnb_Snd3.Checked = False Then
                            MskdTxtBx_HighAlrm_Snd3.Enabled = False
                        End If
                    End If
            End Select
        End If
    End Sub
    '-----------------------------------------------------
    Private Sub NumUpDwn_Snd1_ValueChanged(sender As Object, e As EventArgs) Handles _
NumUpDwn_LowAlrm_Snd1.ValueChanged, _
NumUpDwn_LowWarn_Snd1.ValueChanged, _
NumUpDwn_HighWarn_Snd1.ValueChanged, _
NumUpDwn_HighAlrm_Snd1.ValueChanged
        ' Keeps the four sender 1 thresholds in the order low alarm < low warning < high warning <
        ' high alarm. The changed spinner updates its label and bar, then pushes any neighbour on
        ' the wrong side just past itself, by 0.1 for each step of distance in that order.
        If AllEvntEnb Then
            Dim NUD As NumericUpDown = CType(sender, NumericUpDown)
            ' Compared as a Double against the Decimal spinner values; pushed values are converted
            ' back to Decimal on assignment.
            Dim CurVal As Double = CDbl(NUD.Value)
            ' Unlike the checkbox handlers, this matches literal name strings, so renaming a
            ' spinner would stop its case from running.
            Select Case NUD.Name
                Case "NumUpDwn_LowAlrm_Snd1"
                    ' The label text comes from CnvrtUnitToUnitStr with the sender type held at
                    ' index 0 of SndTypIx.
                    Lbl_Val_LowAlrm_Snd1.Text = CnvrtUnitToUnitStr(CurVal, objSenderChart_Glb.SndTypIx(0))
                    ' The bar holds tenths, as with the configuration pairs.
                    TrckBr_LowAlrm_Snd1.Value = CurVal * 10
                    ' Each push raises that spinner's own handler, which enforces its neighbours
                    ' before control returns here. Example: with 5, 6 and 7 for low warning, high
                    ' warning and high alarm, setting low alarm to 6.5 pushes low warning to 6.6,
                    ' whose handler pushes high warning to 6.7. Back here, 6.5 is no longer at or
                    ' above 6.7 or 7, so the result is 6.5, 6.6, 6.7, 7.
                    If CurVal >= NumUpDwn_LowWarn_Snd1.Value Then
                        NumUpDwn_LowWarn_Snd1.Value = CurVal + 0.1
                    End If
                    If CurVal >= NumUpDwn_HighWarn_Snd1.Value Then
                        NumUpDwn_HighWarn_Snd1.Value = CurVal + 0.2
                    End If
                    If CurVal >= NumUpDwn_HighAlrm_Snd1.Value Then
                        NumUpDwn_HighAlrm_Snd1.Value = CurVal + 0.3
                    End If
                ' Low warning sits between neighbours, so it pushes the two higher thresholds up
                ' and the low alarm down.
                Case "NumUpDwn_LowWarn_Snd1"
                    Lbl_Val_LowWarn_Snd1.Text = CnvrtUnitToUnitStr(CurVal, objSenderChart_Glb.SndTypIx(0))
                    TrckBr_LowWarn_Snd1.Value = CurVal * 10
                    If CurVal >= NumUpDwn_HighWarn_Snd1.Value Then
                        NumUpDwn_HighWarn_Snd1.Value = CurVal + 0.1
                    End If
                    If CurVal >= NumUpDwn_HighAlrm_Snd1.Value Then
                        NumUpDwn_HighAlrm_Snd1.Value = CurVal + 0.2
                    End If
                    ' Uses <=, so equal values are separated too: setting low warning to exactly
                    ' the low alarm value of 3 moves the alarm to 2.9.
                    If CurVal <= NumUpDwn_LowAlrm_Snd1.Value Then
                        NumUpDwn_LowAlrm_Snd1.Value = CurVal - 0.1
                    End If
                ' High warning pushes high alarm up by 0.1 and the two low thresholds down by 0.1
                ' and 0.2.
                Case "NumUpDwn_HighWarn_Snd1"
                    Lbl_Val_HighWarn_Snd1.Text = CnvrtUnitToUnitStr(CurVal, objSenderChart_Glb.SndTypIx(0))
                    TrckBr_HighWarn_Snd1.Value = CurVal * 10
                    If CurVal >= NumUpDwn_HighAlrm_Snd1.Value Then
                        NumUpDwn_HighAlrm_Snd1.Value = CurVal + 0.1
                    End If
                    If CurVal <= NumUpDwn_LowWarn_Snd1.Value Then
                        NumUpDwn_LowWarn_Snd1.Value = CurVal - 0.1
                    End If
                    If CurVal <= NumUpDwn_LowAlrm_Snd1.Value Then
                        NumUpDwn_LowAlrm_Snd1.Value = CurVal - 0.2
                    End If
                ' High alarm is the top of the order, so each check moves a lower threshold down,
                ' by 0.1, 0.2 and 0.3.
                Case "NumUpDwn_HighAlrm_Snd1"
                    Lbl_Val_HighAlrm_Snd1.Text = CnvrtUnitToUnitStr(CurVal, objSenderChart_Glb.SndTypIx(0))
                    TrckBr_HighAlrm_Snd1.Value = CurVal * 10
                    If CurVal <= NumUpDwn_HighWarn_Snd1.Value Then
                        NumUpDwn_HighWarn_Snd1.Value = CurVal - 0.1
                    End If
                    If CurVal <= NumUpDwn_LowWarn_Snd1.Value Then
                        NumUpDwn_LowWarn_Snd1.Value = CurVal - 0.2
                    End If
                    If CurVal <= NumUpDwn_LowAlrm_Snd1.Value Then
                        NumUpDwn_LowAlrm_Snd1.Value = CurVal - 0.3
                    End If
            End Select
        End If
    End Sub
    Private Sub NumUpDwn_Snd2_ValueChanged(sender As Object, e As EventArgs) Handles _
NumUpDwn_LowAlrm_Snd2.ValueChanged, _
NumUpDwn_LowWarn_Snd2.ValueChanged, _
NumUpDwn_HighWarn_Snd2.ValueChanged, _
NumUpDwn_HighAlrm_Snd2.ValueChanged
        ' Same ordering rule and cascade for sender 2's four thresholds.
        If AllEvntEnb Then
            Dim NUD As NumericUpDown = CType(sender, NumericUpDown)
            Dim CurVal As Double = CDbl(NUD.Value)
            Select Case NUD.Name
                Case "NumUpDwn_LowAlrm_Snd2"
                    ' Sender 2 formats its labels with the sender type at index 1 of SndTypIx.
                    Lbl_Val_LowAlrm_Snd2.Text = CnvrtUnitToUnitStr(CurVal, objSenderChart_Glb.SndTypIx(1))
                    TrckBr_LowAlrm_Snd2.Value = CurVal * 10
                    If CurVal >= NumUpDwn_LowWarn_Snd2.Value Then
                        NumUpDwn_LowWarn_Snd2.Value = CurVal + 0.1
                    End If
                    If CurVal >= NumUpDwn_HighWarn_Snd2.Value Then
                        NumUpDwn_HighWarn_Snd2.Value = CurVal + 0.2
                    End If
                    If CurVal >= NumUpDwn_HighAlrm_Snd2.Value Then
                        NumUpDwn_HighAlrm_Snd2.Value = CurVal + 0.3
                    End If
                Case "NumUpDwn_LowWarn_Snd2"
                    Lbl_Val_LowWarn_Snd2.Text = CnvrtUnitToUnitStr(CurVal, objSenderChart_Glb.SndTypIx(1))
                    TrckBr_LowWarn_Snd2.Value = CurVal * 10
                    If CurVal >= NumUpDwn_HighWarn_Snd2.Value Then
                        NumUpDwn_HighWarn_Snd2.Value = CurVal + 0.1
                    End If
                    If CurVal >= NumUpDwn_HighAlrm_Snd2.Value Then
                        NumUpDwn_HighAlrm_Snd2.Value = CurVal + 0.2
                    End If
                    If CurVal <= NumUpDwn_LowAlrm_Snd2.Value Then
                        NumUpDwn_LowAlrm_Snd2.Value = CurVal - 0.1
                    End If
                Case "NumUpDwn_HighWarn_Snd2"
                    Lbl_Val_HighWarn_Snd2.Text = CnvrtUnitToUnitStr(CurVal, objSenderChart_Glb.SndTypIx(1))
                    TrckBr_HighWarn_Snd2.Value = CurVal * 10
                    If CurVal >= NumUpDwn_HighAlrm_Snd2.Value Then
                        NumUpDwn_HighAlrm_Snd2.Value = CurVal + 0.1
                    End If
                    If CurVal <= NumUpDwn_LowWarn_Snd2.Value Then
                        NumUpDwn_LowWarn_Snd2.Value = CurVal - 0.1
                    End If
                    If CurVal <= NumUpDwn_LowAlrm_Snd2.Value Then
                        NumUpDwn_LowAlrm_Snd2.Value = CurVal - 0.2
                    End If
                Case "NumUpDwn_HighAlrm_Snd2"
                    Lbl_Val_HighAlrm_Snd2.Text = CnvrtUnitToUnitStr(CurVal, objSenderChart_Glb.SndTypIx(1))
                    TrckBr_HighAlrm_Snd2.Value = CurVal * 10
                    If CurVal <= NumUpDwn_HighWarn_Snd2.Value Then
                        NumUpDwn_HighWarn_Snd2.Value = CurVal - 0.1
                    End If
                    If CurVal <= NumUpDwn_LowWarn_Snd2.Value Then
                        NumUpDwn_LowWarn_Snd2.Value = CurVal - 0.2
                    End If
                    If CurVal <= NumUpDwn_LowAlrm_Snd2.Value Then
                        NumUpDwn_LowAlrm_Snd2.Value = CurVal - 0.3
                    End If
            End Select
        End If
    End Sub

#End Region

End Class
End Namespace
