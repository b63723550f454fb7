' Keeps paired configuration controls on the main form in step. Each NumericUpDown mirrors into a
' TrackBar scaled by ten, so the bar holds tenths, and each bar's Scroll writes its position
' divided by ten back into the box. The phase-to-neutral and phase-to-phase nominal voltages of
' two generator sets are converted into each other, and voltage, frequency and GnVltTrns changes
' then refresh the limit labels. For four senders, checkboxes switch alarm and warning controls on
' or off, and the sender 1 threshold boxes are kept in ascending order. Every handler acts only
' while AllEvntEnb is True, so code that loads values with the flag False gets none of these side
' effects.
Imports System.Timers
Imports System.IO.Ports

Namespace D9001D
Partial Public Class MainFrm_D500
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Copies this bar's position back into its numeric box as tenths, so position 125 gives 12.5.
    ''' Assigning Value raises the box's ValueChanged only when the number actually changes.
    ''' </summary>
    Private Sub TrckBr_Cnfg__LColShd_J1939_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg__LColShd_J1939.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_LColShd_J1939.Value = TrckBr_Cnfg__LColShd_J1939.Value / 10D
        End If
    End Sub


    ''' <summary>
    ''' Set 1 phase-to-neutral voltage changed. The bar takes the value in tenths and the
    ''' phase-to-phase box is derived with CoefPhNTPhPh. Then both voltage limit label groups and
    ''' the displayed values are refreshed so they read the new nominal.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomVlt1_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomVlt1.ValueChanged

        If AllEvntEnb = True Then
            ' TrackBar.Value is an Integer and must lie within the bar's Minimum and Maximum, so
            ' the bar's range has to cover ten times the box's range; 230.5 becomes 2305.
            TrckBr_Cnfg_GnNomVlt1.Value = NumUpDwn_Cnfg_GnNomVlt1.Value * 10
            ' This assignment runs the phase-to-phase handler, which writes a divided value back
            ' into this box. The two handlers feed each other until an assignment leaves a value
            ' unchanged, because NumericUpDown raises ValueChanged only on a change.
            NumUpDwn_Cnfg_GnNomVltPhPh1.Value = NumUpDwn_Cnfg_GnNomVlt1.Value * CoefPhNTPhPh
            ' Every label setter call in this file passes the same argument, 255.
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub

    ''' <summary>
    ''' Scroll fires on user movement, not when code sets Value, so the ValueChanged handler above
    ''' cannot re-enter this one. Dividing by 10D keeps the result Decimal: position 2305 gives
    ''' 230.5. The assignment also runs that ValueChanged handler, which updates the phase-to-phase
    ''' box.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnNomVlt1_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnNomVlt1.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnNomVlt1.Value = TrckBr_Cnfg_GnNomVlt1.Value / 10D
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub

    ''' <summary>
    ''' Derives the set 1 phase-to-neutral voltage from the phase-to-phase entry by dividing by
    ''' 1.732, clamped to the phase-to-neutral box's range; an entry of 400 gives about 230.95.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomVltPhPh1_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomVltPhPh1.ValueChanged
        Dim GnNomVlt1Tmp As Decimal

        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnNomVltPhPh1.Value = NumUpDwn_Cnfg_GnNomVltPhPh1.Value * 10
            GnNomVlt1Tmp = NumUpDwn_Cnfg_GnNomVltPhPh1.Value / 1.732D

            ' NumericUpDown.Value rejects values outside Minimum..Maximum with
            ' ArgumentOutOfRangeException, so the derived value is clamped first. If the box's
            ' Maximum were 300, an entry of 600 would give 346.42 and be cut to 300.
            If GnNomVlt1Tmp < NumUpDwn_Cnfg_GnNomVlt1.Minimum Then
                GnNomVlt1Tmp = NumUpDwn_Cnfg_GnNomVlt1.Minimum
            End If
            If GnNomVlt1Tmp > NumUpDwn_Cnfg_GnNomVlt1.Maximum Then
                GnNomVlt1Tmp = NumUpDwn_Cnfg_GnNomVlt1.Maximum
            End If

            ' This raises the phase-to-neutral handler, which recomputes the phase-to-phase box
            ' from the clamped value and refreshes the voltage labels.
            NumUpDwn_Cnfg_GnNomVlt1.Value = GnNomVlt1Tmp

        End If
    End Sub

    ''' <summary>
    ''' Position 4000 gives 400.0; the phase-to-phase handler reached through this assignment
    ''' converts it to phase-to-neutral.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnNomVltPhPh1_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnNomVltPhPh1.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnNomVltPhPh1.Value = TrckBr_Cnfg_GnNomVltPhPh1.Value / 10D
        End If
    End Sub

    ''' <summary>
    ''' Frequency has no second form, so only the bar and the generator and mains frequency limit
    ''' labels follow the box; RfrshDisplydVal is not called here.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomFrq1_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomFrq1.ValueChanged

        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnNomFrq1.Value = NumUpDwn_Cnfg_GnNomFrq1.Value * 10
            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If
    End Sub

    ''' <summary>
    ''' Position 500 gives 50.0. The box's ValueChanged handler reached by this assignment also runs
    ''' the two frequency label setters.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnNomFrq1_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnNomFrq1.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnNomFrq1.Value = TrckBr_Cnfg_GnNomFrq1.Value / 10D
            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If
    End Sub

    ''' <summary>
    ''' Set 2 counterpart of the set 1 voltage handler. It uses the same CoefPhNTPhPh and the same
    ''' label setters with 255, so either set refreshes the same voltage limit labels.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomVlt2_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomVlt2.ValueChanged

        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnNomVlt2.Value = NumUpDwn_Cnfg_GnNomVlt2.Value * 10
            ' Starts the same back-and-forth with the set 2 phase-to-phase handler as described
            ' for set 1.
            NumUpDwn_Cnfg_GnNomVltPhPh2.Value = NumUpDwn_Cnfg_GnNomVlt2.Value * CoefPhNTPhPh
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub

    ''' <summary>
    ''' User-driven only; position 2200 gives 220.0, and the box's handler then derives the set 2
    ''' phase-to-phase value.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnNomVlt2_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnNomVlt2.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnNomVlt2.Value = TrckBr_Cnfg_GnNomVlt2.Value / 10D
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub

    ''' <summary>
    ''' Set 2 phase-to-phase entry converted back to phase-to-neutral by dividing by 1.732, with the
    ''' same clamping as set 1.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomVltPhPh2_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomVltPhPh2.ValueChanged
        Dim GnNomVlt2Tmp As Decimal
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnNomVltPhPh2.Value = NumUpDwn_Cnfg_GnNomVltPhPh2.Value * 10
            GnNomVlt2Tmp = NumUpDwn_Cnfg_GnNomVltPhPh2.Value / 1.732D

            ' Clamping guards the assignment below against ArgumentOutOfRangeException when the
            ' quotient falls outside the set 2 box's range.
            If GnNomVlt2Tmp < NumUpDwn_Cnfg_GnNomVlt2.Minimum Then
                GnNomVlt2Tmp = NumUpDwn_Cnfg_GnNomVlt2.Minimum
            End If
            If GnNomVlt2Tmp > NumUpDwn_Cnfg_GnNomVlt2.Maximum Then
                GnNomVlt2Tmp = NumUpDwn_Cnfg_GnNomVlt2.Maximum
            End If

            ' Raises the set 2 phase-to-neutral handler, which refreshes the bar, the
            ' phase-to-phase box and the voltage labels.
            NumUpDwn_Cnfg_GnNomVlt2.Value = GnNomVlt2Tmp
        End If
    End Sub

    ''' <summary>
    ''' Position 3800 gives 380.0; the conversion happens in the phase-to-phase handler.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnNomVltPhPh2_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnNomVltPhPh2.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnNomVltPhPh2.Value = TrckBr_Cnfg_GnNomVltPhPh2.Value / 10D
        End If
    End Sub

    ''' <summary>
    ''' Set 2 frequency follows the same path as set 1 and refreshes the same frequency labels.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomFrq2_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomFrq2.ValueChanged

        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnNomFrq2.Value = NumUpDwn_Cnfg_GnNomFrq2.Value * 10
            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If
    End Sub

    ''' <summary>
    ''' Position 600 gives 60.0 in the set 2 frequency box.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnNomFrq2_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnNomFrq2.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnNomFrq2.Value = TrckBr_Cnfg_GnNomFrq2.Value / 10D
            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If
    End Sub

    ''' <summary>
    ''' A GnVltTrns change refreshes both voltage limit label groups and the displayed values, as a
    ''' nominal voltage change does.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnVltTrns_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnVltTrns.ValueChanged

        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnVltTrns.Value = NumUpDwn_Cnfg_GnVltTrns.Value * 10
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub

    ''' <summary>
    ''' Position 15 gives 1.5 in the box; the box's handler also refreshes the labels.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnVltTrns_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnVltTrns.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnVltTrns.Value = TrckBr_Cnfg_GnVltTrns.Value / 10D
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub


    ''' <summary>
    ''' Sender 1 checkbox changes switch that threshold's bar, box and value label on or off. Low
    ''' alarm and low warning share MskdTxtBx_LowAlrm_Snd1, and high warning and high alarm share
    ''' MskdTxtBx_HighAlrm_Snd1. A shared text box is disabled only once both of its checkboxes are
    ''' cleared.
    ''' </summary>
    Private Sub ChckBx_Snd1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ChckBx_HighAlrmEnb_Snd1.CheckedChanged, ChckBx_LowAlrmEnb_Snd1.CheckedChanged, ChckBx_HighWarnEnb_Snd1.CheckedChanged, ChckBx_LowWarnEnb_Snd1.CheckedChanged
        If AllEvntEnb = True Then
            Dim CurChkBx As CheckBox = CType(sender, CheckBox)
            ' Cases compare against the controls' Name properties at run time, so renaming a
            ' control in the designer keeps the match.
            Select Case CurChkBx.Name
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
                        ' The still-checked low warning keeps the shared low text box usable;
                        ' clearing low alarm while low warning is ticked leaves it enabled.
                        If ChckBx_LowWarnEnb_Snd1.Checked = False Then
                            MskdTxtBx_LowAlrm_Snd1.Enabled = False
                        End If
                    End If

                Case ChckBx_LowWarnEnb_Snd1.Name
                    If ChckBx_LowWarnEnb_Snd1.Checked = True Then
                        TrckBr_LowWarn_Snd1.Enabled = True
                        NumUpDwn_LowWarn_Snd1.Enabled = True
                        Lbl_Val_LowWarn_Snd1.Enabled = True
                        ' Checking low warning enables the low alarm text box, the one box both
                        ' low thresholds use.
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
                        ' High warning enables the high alarm text box for the same reason, since
                        ' the two high thresholds share it.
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
                        ' The shared high text box goes off only when high warning is also
                        ' cleared.
                        If ChckBx_HighWarnEnb_Snd1.Checked = False Then
                            MskdTxtBx_HighAlrm_Snd1.Enabled = False
                        End If
                    End If

            End Select
        End If
    End Sub

    ''' <summary>
    ''' Same enabling rules as sender 1, applied to the sender 2 controls and their two shared text
    ''' boxes.
    ''' </summary>
    Private Sub ChckBx_Snd2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ChckBx_HighAlrmEnb_Snd2.CheckedChanged, ChckBx_LowAlrmEnb_Snd2.CheckedChanged, ChckBx_HighWarnEnb_Snd2.CheckedChanged, ChckBx_LowWarnEnb_Snd2.CheckedChanged
        If AllEvntEnb = True Then
            Dim CurChkBx As CheckBox = CType(sender, CheckBox)
            Select Case CurChkBx.Name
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
                        ' Low warning still ticked keeps the shared low text box of sender 2
                        ' enabled.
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
    ''' Same enabling rules as sender 1, applied to the sender 3 controls.
    ''' </summary>
    Private Sub ChckBx_Snd3_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ChckBx_HighAlrmEnb_Snd3.CheckedChanged, ChckBx_LowAlrmEnb_Snd3.CheckedChanged, ChckBx_HighWarnEnb_Snd3.CheckedChanged, ChckBx_LowWarnEnb_Snd3.CheckedChanged
        If AllEvntEnb = True Then
            Dim CurChkBx As CheckBox = CType(sender, CheckBox)
            Select Case CurChkBx.Name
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
                        ' The shared low text box of sender 3 stays enabled while low warning is
                        ' ticked.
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

    ''' <summary>
    ''' Same enabling rules as sender 1, applied to the sender 4 controls.
    ''' </summary>
    Private Sub ChckBx_Snd4_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ChckBx_HighAlrmEnb_Snd4.CheckedChanged, ChckBx_LowAlrmEnb_Snd4.CheckedChanged, ChckBx_HighWarnEnb_Snd4.CheckedChanged, ChckBx_LowWarnEnb_Snd4.CheckedChanged
        If AllEvntEnb = True Then
            Dim CurChkBx As CheckBox = CType(sender, CheckBox)
            Select Case CurChkBx.Name
                Case ChckBx_LowAlrmEnb_Snd4.Name
                    If ChckBx_LowAlrmEnb_Snd4.Checked = True Then
                        TrckBr_LowAlrm_Snd4.Enabled = True
                        NumUpDwn_LowAlrm_Snd4.Enabled = True
                        Lbl_Val_LowAlrm_Snd4.Enabled = True
                        MskdTxtBx_LowAlrm_Snd4.Enabled = True
                    Else
                        TrckBr_LowAlrm_Snd4.Enabled = False
                        NumUpDwn_LowAlrm_Snd4.Enabled = False
                        Lbl_Val_LowAlrm_Snd4.Enabled = False
                        If ChckBx_LowWarnEnb_Snd4.Checked = False Then
                            MskdTxtBx_LowAlrm_Snd4.Enabled = False
                        End If
                    End If

                Case ChckBx_LowWarnEnb_Snd4.Name
                    If ChckBx_LowWarnEnb_Snd4.Checked = True Then
                        TrckBr_LowWarn_Snd4.Enabled = True
                        NumUpDwn_LowWarn_Snd4.Enabled = True
                        Lbl_Val_LowWarn_Snd4.Enabled = True
                        MskdTxtBx_LowAlrm_Snd4.Enabled = True
                    Else
                        TrckBr_LowWarn_Snd4.Enabled = False
                        NumUpDwn_LowWarn_Snd4.Enabled = False
                        Lbl_Val_LowWarn_Snd4.Enabled = False
                        If ChckBx_LowAlrmEnb_Snd4.Checked = False Then
                            MskdTxtBx_LowAlrm_Snd4.Enabled = False
                        End If
                    End If

                Case ChckBx_HighWarnEnb_Snd4.Name
                    If ChckBx_HighWarnEnb_Snd4.Checked = True Then
                        TrckBr_HighWarn_Snd4.Enabled = True
                        NumUpDwn_HighWarn_Snd4.Enabled = True
                        Lbl_Val_HighWarn_Snd4.Enabled = True
                        MskdTxtBx_HighAlrm_Snd4.Enabled = True
                    Else
                        TrckBr_HighWarn_Snd4.Enabled = False
                        NumUpDwn_HighWarn_Snd4.Enabled = False
                        Lbl_Val_HighWarn_Snd4.Enabled = False
                        If ChckBx_HighAlrmEnb_Snd4.Checked = False Then
                            MskdTxtBx_HighAlrm_Snd4.Enabled = False
                        End If
                    End If

                Case ChckBx_HighAlrmEnb_Snd4.Name
                    If ChckBx_HighAlrmEnb_Snd4.Checked = True Then
                        TrckBr_HighAlrm_Snd4.Enabled = True
                        NumUpDwn_HighAlrm_Snd4.Enabled = True
                        Lbl_Val_HighAlrm_Snd4.Enabled = True
                        MskdTxtBx_HighAlrm_Snd4.Enabled = True
                    Else
                        TrckBr_HighAlrm_Snd4.Enabled = False
                        NumUpDwn_HighAlrm_Snd4.Enabled = False
                        Lbl_Val_HighAlrm_Snd4.Enabled = False
                        ' The shared high text box of sender 4 stays enabled while high warning is
                        ' ticked.
                        If ChckBx_HighWarnEnb_Snd4.Checked = False Then
                            MskdTxtBx_HighAlrm_Snd4.Enabled = False
                        End If
                    End If

            End Select
        End If
    End Sub

    ''' <summary>
    ''' Keeps the sender 1 thresholds ordered low alarm &lt; low warning &lt; high warning &lt; high
    ''' alarm whenever one of the four boxes changes, and mirrors the changed value into its label
    ''' and bar. Each nudged box raises this handler again, so the ordering cascades through its
    ''' neighbours before the outer call reads them.
    ''' </summary>
    Private Sub NumUpDwn_Snd1_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_HighAlrm_Snd1.ValueChanged, NumUpDwn_HighWarn_Snd1.ValueChanged, NumUpDwn_LowWarn_Snd1.ValueChanged, NumUpDwn_LowAlrm_Snd1.ValueChanged
        If AllEvntEnb = True Then
            Dim CurNumUpDwn As NumericUpDown = CType(sender, NumericUpDown)
            ' Decimal is widened to Double for the unit conversion and the offsets below. Results
            ' go back to Decimal on assignment; 7.0 + 0.1 is stored as 7.1.
            Dim CurVal As Double = CurNumUpDwn.Value

            ' Cases match literal control names, so renaming one of these boxes means changing its
            ' string here too.
            Select Case CurNumUpDwn.Name
                Case "NumUpDwn_LowAlrm_Snd1"
                    ' The label text comes from CnvrtUnitToUnitStr with the sender type at index 0
                    ' of objSenderChart_Glb.SndTypIx, the slot every sender 1 case uses.
                    Lbl_Val_LowAlrm_Snd1.Text = CnvrtUnitToUnitStr(CurVal, objSenderChart_Glb.SndTypIx(0))

                    ' The bar holds tenths, so 3.4 becomes 34; its range must cover ten times the
                    ' box's range.
                    TrckBr_LowAlrm_Snd1.Value = CurVal * 10.0R

                    'Need to Increase the next Parameters to avoid error
                    If CurVal >= NumUpDwn_LowWarn_Snd1.Value Then
                        ' The offsets 0.1, 0.2 and 0.3 keep tenth-sized gaps in order. Trace low
                        ' alarm 7.0 against 4.0, 6.0 and 8.0: low warning becomes 7.1 and its own
                        ' handler lifts high warning to 7.2. Back here, 7.0 is below both 7.2 and
                        ' 8.0, so the later checks change nothing.
                        NumUpDwn_LowWarn_Snd1.Value = CurVal + 0.1
                    End If

                    If CurVal >= NumUpDwn_HighWarn_Snd1.Value Then
                        NumUpDwn_HighWarn_Snd1.Value = CurVal + 0.2
                    End If

                    If CurVal >= NumUpDwn_HighAlrm_Snd1.Value Then
                        NumUpDwn_HighAlrm_Snd1.Value = CurVal + 0.3
                    End If

                ' Low warning sits second in the chain, so it lifts the two high thresholds and
                ' lowers low alarm.
                Case "NumUpDwn_LowWarn_Snd1"
                    Lbl_Val_LowWarn_Snd1.Text = CnvrtUnitToUnitStr(CurVal, objSenderChart_Glb.SndTypIx(0))

                    TrckBr_LowWarn_Snd1.Value = CurVal * 10.0R
                    'Need to Increase the next Parameters to avoid error

                    If CurVal >= NumUpDwn_HighWarn_Snd1.Value Then
                        NumUpDwn_HighWarn_Snd1.Value = CurVal + 0.1
                    End If

                    If CurVal >= NumUpDwn_HighAlrm_Snd1.Value Then
                        NumUpDwn_HighAlrm_Snd1.Value = CurVal + 0.2
                    End If

                    ' With low alarm at 2.0, setting low warning to 2.0 pushes low alarm down to
                    ' 1.9.
                    If CurVal <= NumUpDwn_LowAlrm_Snd1.Value Then
                        NumUpDwn_LowAlrm_Snd1.Value = CurVal - 0.1
                    End If

                ' High warning lifts only high alarm and lowers the two low thresholds, each check
                ' reading values that earlier nested calls may have moved.
                Case "NumUpDwn_HighWarn_Snd1"
                    Lbl_Val_HighWarn_Snd1.Text = CnvrtUnitToUnitStr(CurVal, objSenderChart_Glb.SndTypIx(0))
                    TrckBr_HighWarn_Snd1.Value = CurVal * 10.0R

                    If CurVal >= NumUpDwn_HighAlrm_Snd1.Value Then
                        NumUpDwn_HighAlrm_Snd1.Value = CurVal + 0.1
                    End If

                    If CurVal <= NumUpDwn_LowWarn_Snd1.Value Then
                        NumUpDwn_LowWarn_Snd1.Value = CurVal - 0.1
                    End If

                    If CurVal <= NumUpDwn_LowAlrm_Snd1.Value Then
                        NumUpDwn_LowAlrm_Snd1.Value = CurVal - 0.2
                    End If

                ' High alarm is the top of the chain, so it only pushes the three lower thresholds
                ' down.
                Case "NumUpDwn_HighAlrm_Snd1"
                    Lbl_Val_HighAlrm_Snd1.Text = CnvrtUnitToUnitStr(CurVal, objSenderChart_Glb.SndTypIx(0))
                    TrckBr_HighAlrm_Snd1.Value = CurVal * 10.0R

                    If CurVal <= NumUpDwn_HighWarn_Snd1.Value Then
                        ' Trace high alarm 3.0 against low alarm 1.0, low warning 2.0 and high
                        ' warning 3.5: high warning becomes 2.9, and its handler finds 2.0 and 1.0
                        ' already below. Back here, the remaining checks change nothing.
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


End Class
End Namespace
