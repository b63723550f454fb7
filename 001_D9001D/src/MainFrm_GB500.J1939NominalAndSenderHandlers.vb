' Keeps each numeric spinner on the configuration form in step with its paired trackbar. Where a
' setting has one decimal place, the trackbar holds ten times the spinner value. Every handler
' does nothing unless AllEvntEnb is True, so clearing that flag lets values be written into the
' controls without any of these chains running. Nominal voltage, frequency and the GnVltTrns
' setting also call the limit-label routines, and the voltage handlers call RfrshDisplydVal, so
' dependent text follows the new value. Each set's phase-neutral and phase-phase voltage spinners
' feed each other. Sender check boxes enable or disable threshold controls, and the sender 1
' spinners push one another apart so the four thresholds stay ordered.
Namespace D9001D
Partial Public Class MainFrm_GB500
    Inherits System.Windows.Forms.Form


#Region "DC config"

    ''' <summary>
    ''' Unscaled pairing: the trackbar and spinner share one integer range. Setting the spinner
    ''' raises its ValueChanged, which writes the trackbar back. TrackBar raises Scroll only on user
    ''' action, not when Value is set in code, so the exchange does not loop.
    ''' </summary>
    Private Sub TrckBr_Cnfg_MtTSrvc2_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_MtTSrvc2.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_MtTSrvc2.Value = TrckBr_Cnfg_MtTSrvc2.Value
        End If
    End Sub

    ''' <summary>
    ''' One-to-one copy into the trackbar. Assigning a value outside the trackbar's Minimum..Maximum
    ''' throws, so both controls need the same range.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_HrTSrvc3_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_HrTSrvc3.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_HrTSrvc3.Value = NumUpDwn_Cnfg_HrTSrvc3.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_HrTSrvc3_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_HrTSrvc3.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_HrTSrvc3.Value = TrckBr_Cnfg_HrTSrvc3.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_MtTSrvc3_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_MtTSrvc3.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_MtTSrvc3.Value = NumUpDwn_Cnfg_MtTSrvc3.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_MtTSrvc3_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_MtTSrvc3.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_MtTSrvc3.Value = TrckBr_Cnfg_MtTSrvc3.Value
        End If
    End Sub

    ''' <summary>
    ''' Ten-times pairing for a one-decimal setting: a spinner value of 2.5 becomes trackbar
    ''' position 25. The trackbar range must be ten times the spinner range, or the assignment
    ''' throws.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_SpdAdj_J1939_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_SpdAdj_J1939.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_SpdAdj_J1939.Value = CInt(NumUpDwn_Cnfg_SpdAdj_J1939.Value * 10)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_SpdAdj_J1939_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_SpdAdj_J1939.Scroll
        If AllEvntEnb Then
            ' Dividing by 10D keeps the arithmetic in Decimal, so trackbar position 25 becomes
            ' exactly 2.5 with no floating-point step.
            NumUpDwn_Cnfg_SpdAdj_J1939.Value = TrckBr_Cnfg_SpdAdj_J1939.Value / 10D
        End If
    End Sub

    ''' <summary>
    ''' Unscaled pairing like the service-interval controls above.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_HAirWrn_J1939_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_HAirWrn_J1939.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_HAirWrn_J1939.Value = NumUpDwn_Cnfg_HAirWrn_J1939.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_HAirWrn_J1939_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_HAirWrn_J1939.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_HAirWrn_J1939.Value = TrckBr_Cnfg_HAirWrn_J1939.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_HAirShd_J1939_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_HAirShd_J1939.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_HAirShd_J1939.Value = NumUpDwn_Cnfg_HAirShd_J1939.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_HAirShd_J1939_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_HAirShd_J1939.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_HAirShd_J1939.Value = TrckBr_Cnfg_HAirShd_J1939.Value
        End If
    End Sub

    ''' <summary>
    ''' The handler name has a doubled underscore, but the Handles clause binds it to
    ''' NumUpDwn_Cnfg_LColWrn_J1939, so the name plays no part in wiring.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg__LColWrn_J1939_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_LColWrn_J1939.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_LColWrn_J1939.Value = CInt(NumUpDwn_Cnfg_LColWrn_J1939.Value * 10)
        End If
    End Sub

    Private Sub TrckBr_Cnfg__LColWrn_J1939_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_LColWrn_J1939.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_LColWrn_J1939.Value = TrckBr_Cnfg_LColWrn_J1939.Value / 10D
        End If
    End Sub

    ''' <summary>
    ''' The trackbar written here is TrckBr_Cnfg__LColShd_J1939, with a doubled underscore, while
    ''' the spinner has a single one. Both names must match the designer fields exactly.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg__LColShd_J1939_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_LColShd_J1939.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg__LColShd_J1939.Value = CInt(NumUpDwn_Cnfg_LColShd_J1939.Value * 10)
        End If
    End Sub

    Private Sub TrckBr_Cnfg__LColShd_J1939_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg__LColShd_J1939.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_LColShd_J1939.Value = TrckBr_Cnfg__LColShd_J1939.Value / 10D
        End If
    End Sub

#End Region

#Region "TCP ACCS config"

#Region "Gen AC config"

    ''' <summary>
    ''' Set-1 phase-neutral voltage. Writing the phase-phase spinner runs its ValueChanged handler
    ''' synchronously before the label calls. That handler divides back by 1.732 and writes this
    ''' spinner again. The re-entry ends once a write leaves a value unchanged, because
    ''' NumericUpDown raises ValueChanged only when Value actually changes.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomVlt1_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomVlt1.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnNomVlt1.Value = CInt(NumUpDwn_Cnfg_GnNomVlt1.Value * 10)
            ' CoefPhNTPhPh scales phase-neutral to phase-phase. The product must fall within the
            ' phase-phase spinner's range, or the assignment throws.
            NumUpDwn_Cnfg_GnNomVltPhPh1.Value = NumUpDwn_Cnfg_GnNomVlt1.Value * CoefPhNTPhPh
            ' Generator and mains limit labels are both refreshed, with the same argument used by
            ' every call in this file. A change to either nominal therefore keeps both sets of
            ' labels current.
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub

    ''' <summary>
    ''' Setting the spinner fires its ValueChanged, which updates the phase-phase spinner and
    ''' refreshes the labels. The calls below then run the label and display refresh a second time.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnNomVlt1_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnNomVlt1.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnNomVlt1.Value = TrckBr_Cnfg_GnNomVlt1.Value / 10D
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub

    ''' <summary>
    ''' Derives phase-neutral from a typed phase-phase value. For example, 400 becomes the trackbar
    ''' position 4000 and a phase-neutral value of 400 / 1.732, about 230.95.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomVltPhPh1_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomVltPhPh1.ValueChanged
        Dim VltPhN As Decimal
        If AllEvntEnb Then
            TrckBr_Cnfg_GnNomVltPhPh1.Value = CInt(NumUpDwn_Cnfg_GnNomVltPhPh1.Value * 10)
            VltPhN = NumUpDwn_Cnfg_GnNomVltPhPh1.Value / (1.732D)
            ' Clamping is needed because NumericUpDown rejects values outside Minimum..Maximum.
            ' Only the phase-neutral spinner is limited; the phase-phase value the user typed is
            ' left as it is.
            If VltPhN < NumUpDwn_Cnfg_GnNomVlt1.Minimum Then
                VltPhN = NumUpDwn_Cnfg_GnNomVlt1.Minimum
            End If
            If VltPhN > NumUpDwn_Cnfg_GnNomVlt1.Maximum Then
                VltPhN = NumUpDwn_Cnfg_GnNomVlt1.Maximum
            End If
            NumUpDwn_Cnfg_GnNomVlt1.Value = VltPhN
        End If
    End Sub

    ''' <summary>
    ''' The spinner write raises its ValueChanged, which does the ten-times trackbar sync and the
    ''' phase-neutral derivation.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnNomVltPhPh1_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnNomVltPhPh1.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnNomVltPhPh1.Value = TrckBr_Cnfg_GnNomVltPhPh1.Value / 10D
        End If
    End Sub

    ''' <summary>
    ''' Frequency uses the ten-times pairing, so 50.0 maps to trackbar position 500. Only the limit
    ''' labels are refreshed here; RfrshDisplydVal is not called for frequency.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomFrq1_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomFrq1.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnNomFrq1.Value = CInt(NumUpDwn_Cnfg_GnNomFrq1.Value * 10)
            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If
    End Sub

    ''' <summary>
    ''' Keeps the frequency limit labels in step while the trackbar is dragged. The spinner write
    ''' also triggers the handler above, which refreshes them once more.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnNomFrq1_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnNomFrq1.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnNomFrq1.Value = TrckBr_Cnfg_GnNomFrq1.Value / 10D
            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If
    End Sub

#End Region

#Region "Mains AC config"


    ''' <summary>
    ''' Set-2 counterpart of the set-1 phase-neutral handler. It feeds its own phase-phase spinner
    ''' and refreshes the same generator and mains labels.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomVlt2_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomVlt2.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnNomVlt2.Value = CInt(NumUpDwn_Cnfg_GnNomVlt2.Value * 10)
            NumUpDwn_Cnfg_GnNomVltPhPh2.Value = NumUpDwn_Cnfg_GnNomVlt2.Value * CoefPhNTPhPh
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnNomVlt2_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnNomVlt2.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnNomVlt2.Value = TrckBr_Cnfg_GnNomVlt2.Value / 10D
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub

    ''' <summary>
    ''' Set-2 phase-phase to phase-neutral derivation. It clamps to the set-2 phase-neutral
    ''' spinner's range before writing, for the same reason as set 1.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomVltPhPh2_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomVltPhPh2.ValueChanged
        Dim VltPhN As Decimal
        If AllEvntEnb Then
            TrckBr_Cnfg_GnNomVltPhPh2.Value = CInt(NumUpDwn_Cnfg_GnNomVltPhPh2.Value * 10)
            VltPhN = NumUpDwn_Cnfg_GnNomVltPhPh2.Value / (1.732D)
            If VltPhN < NumUpDwn_Cnfg_GnNomVlt2.Minimum Then
                VltPhN = NumUpDwn_Cnfg_GnNomVlt2.Minimum
            End If
            If VltPhN > NumUpDwn_Cnfg_GnNomVlt2.Maximum Then
                VltPhN = NumUpDwn_Cnfg_GnNomVlt2.Maximum
            End If
            NumUpDwn_Cnfg_GnNomVlt2.Value = VltPhN
        End If
    End Sub

    ''' <summary>
    ''' The spinner write triggers the set-2 phase-phase handler above.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnNomVltPhPh2_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnNomVltPhPh2.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnNomVltPhPh2.Value = TrckBr_Cnfg_GnNomVltPhPh2.Value / 10D
        End If
    End Sub

    ''' <summary>
    ''' Set-2 frequency uses the same ten-times scaling and label refresh as set 1.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomFrq2_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomFrq2.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnNomFrq2.Value = CInt(NumUpDwn_Cnfg_GnNomFrq2.Value * 10)
            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnNomFrq2_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnNomFrq2.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnNomFrq2.Value = TrckBr_Cnfg_GnNomFrq2.Value / 10D
            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If
    End Sub

#End Region

#Region "Trans config"

    ''' <summary>
    ''' GnVltTrns uses the ten-times pairing. It refreshes the same voltage labels and displayed
    ''' values as the nominal voltage handlers do.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnVltTrns_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnVltTrns.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnVltTrns.Value = CInt(NumUpDwn_Cnfg_GnVltTrns.Value * 10)
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub

    ''' <summary>
    ''' Same refresh order as the spinner path. The nested ValueChanged from the spinner write
    ''' performs it once before these calls repeat it.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnVltTrns_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnVltTrns.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnVltTrns.Value = TrckBr_Cnfg_GnVltTrns.Value / 10D
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub


#End Region

#End Region

#Region "SnsCntrl config"

#Region "Snd 1 config"

    ''' <summary>
    ''' One handler serves all four sender 1 enable boxes and finds the one that changed by
    ''' comparing names. Each threshold owns a trackbar, spinner and label that follow its box
    ''' directly. The low pair shares MskdTxtBx_LowAlrm_Snd1 and the high pair shares
    ''' MskdTxtBx_HighAlrm_Snd1, so a shared box is disabled only when both boxes of its pair are
    ''' unchecked.
    ''' </summary>
    Private Sub ChckBx_Snd1_CheckedChanged(sender As Object, e As System.EventArgs) Handles ChckBx_LowAlrmEnb_Snd1.CheckedChanged, ChckBx_LowWarnEnb_Snd1.CheckedChanged, _
        ChckBx_HighWarnEnb_Snd1.CheckedChanged, ChckBx_HighAlrmEnb_Snd1.CheckedChanged
        Dim BoxChkd As CheckBox
        Dim BoxNam As String
        If AllEvntEnb Then
            ' Every event bound by the Handles clause comes from a CheckBox, so the cast holds.
            ' Matching on Name relies on control names being unique on the form.
            BoxChkd = CType(sender, CheckBox)
            BoxNam = BoxChkd.Name
            If BoxNam = ChckBx_LowAlrmEnb_Snd1.Name Then
                If ChckBx_LowAlrmEnb_Snd1.Checked Then
                    TrckBr_LowAlrm_Snd1.Enabled = True
                    NumUpDwn_LowAlrm_Snd1.Enabled = True
                    Lbl_Val_LowAlrm_Snd1.Enabled = True
                    MskdTxtBx_LowAlrm_Snd1.Enabled = True
                Else
                    TrckBr_LowAlrm_Snd1.Enabled = False
                    NumUpDwn_LowAlrm_Snd1.Enabled = False
                    Lbl_Val_LowAlrm_Snd1.Enabled = False
                    ' The shared low text box stays enabled while low warning is still checked.
                    If Not ChckBx_LowWarnEnb_Snd1.Checked Then
                        MskdTxtBx_LowAlrm_Snd1.Enabled = False
                    End If
                End If
            ElseIf BoxNam = ChckBx_LowWarnEnb_Snd1.Name Then
                If ChckBx_LowWarnEnb_Snd1.Checked Then
                    TrckBr_LowWarn_Snd1.Enabled = True
                    NumUpDwn_LowWarn_Snd1.Enabled = True
                    Lbl_Val_LowWarn_Snd1.Enabled = True
                    ' Checking low warning enables the shared low text box, which bears the
                    ' LowAlrm name.
                    MskdTxtBx_LowAlrm_Snd1.Enabled = True
                Else
                    TrckBr_LowWarn_Snd1.Enabled = False
                    NumUpDwn_LowWarn_Snd1.Enabled = False
                    Lbl_Val_LowWarn_Snd1.Enabled = False
                    If Not ChckBx_LowAlrmEnb_Snd1.Checked Then
                        MskdTxtBx_LowAlrm_Snd1.Enabled = False
                    End If
                End If
            ElseIf BoxNam = ChckBx_HighWarnEnb_Snd1.Name Then
                If ChckBx_HighWarnEnb_Snd1.Checked Then
                    TrckBr_HighWarn_Snd1.Enabled = True
                    NumUpDwn_HighWarn_Snd1.Enabled = True
                    Lbl_Val_HighWarn_Snd1.Enabled = True
                    MskdTxtBx_HighAlrm_Snd1.Enabled = True
                Else
                    TrckBr_HighWarn_Snd1.Enabled = False
                    NumUpDwn_HighWarn_Snd1.Enabled = False
                    Lbl_Val_HighWarn_Snd1.Enabled = False
                    ' Mirror of the low rule: the shared high box stays enabled while high alarm
                    ' is checked.
                    If Not ChckBx_HighAlrmEnb_Snd1.Checked Then
                        MskdTxtBx_HighAlrm_Snd1.Enabled = False
                    End If
                End If
            ElseIf BoxNam = ChckBx_HighAlrmEnb_Snd1.Name Then
                If ChckBx_HighAlrmEnb_Snd1.Checked Then
                    TrckBr_HighAlrm_Snd1.Enabled = True
                    NumUpDwn_HighAlrm_Snd1.Enabled = True
                    Lbl_Val_HighAlrm_Snd1.Enabled = True
                    MskdTxtBx_HighAlrm_Snd1.Enabled = True
                Else
                    TrckBr_HighAlrm_Snd1.Enabled = False
                    NumUpDwn_HighAlrm_Snd1.Enabled = False
                    Lbl_Val_HighAlrm_Snd1.Enabled = False
                    If Not ChckBx_HighWarnEnb_Snd1.Checked Then
                        MskdTxtBx_HighAlrm_Snd1.Enabled = False
                    End If
                End If
            End If
        End If
    End Sub

#End Region

#Region "Snd 2 config"

    ''' <summary>
    ''' Sender 2 follows the same rules as sender 1. Its low and high text boxes are shared between
    ''' the alarm and warning of the same side.
    ''' </summary>
    Private Sub ChckBx_Snd2_CheckedChanged(sender As Object, e As System.EventArgs) Handles _
        ChckBx_HighAlrmEnb_Snd2.CheckedChanged, ChckBx_LowAlrmEnb_Snd2.CheckedChanged, _
        ChckBx_HighWarnEnb_Snd2.CheckedChanged, ChckBx_LowWarnEnb_Snd2.CheckedChanged

        Dim BoxChkd As CheckBox
        Dim BoxNam As String
        If AllEvntEnb Then
            BoxChkd = CType(sender, CheckBox)
            BoxNam = BoxChkd.Name
            If BoxNam = ChckBx_LowAlrmEnb_Snd2.Name Then
                If ChckBx_LowAlrmEnb_Snd2.Checked Then
                    TrckBr_LowAlrm_Snd2.Enabled = True
                    NumUpDwn_LowAlrm_Snd2.Enabled = True
                    Lbl_Val_LowAlrm_Snd2.Enabled = True
                    MskdTxtBx_LowAlrm_Snd2.Enabled = True
                Else
                    TrckBr_LowAlrm_Snd2.Enabled = False
                    NumUpDwn_LowAlrm_Snd2.Enabled = False
                    Lbl_Val_LowAlrm_Snd2.Enabled = False
                    If Not ChckBx_LowWarnEnb_Snd2.Checked Then
                        MskdTxtBx_LowAlrm_Snd2.Enabled = False
                    End If
                End If
            ElseIf BoxNam = ChckBx_LowWarnEnb_Snd2.Name Then
                If ChckBx_LowWarnEnb_Snd2.Checked Then
                    TrckBr_LowWarn_Snd2.Enabled = True
                    NumUpDwn_LowWarn_Snd2.Enabled = True
                    Lbl_Val_LowWarn_Snd2.Enabled = True
                    MskdTxtBx_LowAlrm_Snd2.Enabled = True
                Else
                    TrckBr_LowWarn_Snd2.Enabled = False
                    NumUpDwn_LowWarn_Snd2.Enabled = False
                    Lbl_Val_LowWarn_Snd2.Enabled = False
                    If Not ChckBx_LowAlrmEnb_Snd2.Checked Then
                        MskdTxtBx_LowAlrm_Snd2.Enabled = False
                    End If
                End If
            ElseIf BoxNam = ChckBx_HighWarnEnb_Snd2.Name Then
                If ChckBx_HighWarnEnb_Snd2.Checked Then
                    TrckBr_HighWarn_Snd2.Enabled = True
                    NumUpDwn_HighWarn_Snd2.Enabled = True
                    Lbl_Val_HighWarn_Snd2.Enabled = True
                    MskdTxtBx_HighAlrm_Snd2.Enabled = True
                Else
                    TrckBr_HighWarn_Snd2.Enabled = False
                    NumUpDwn_HighWarn_Snd2.Enabled = False
                    Lbl_Val_HighWarn_Snd2.Enabled = False
                    If Not ChckBx_HighAlrmEnb_Snd2.Checked Then
                        MskdTxtBx_HighAlrm_Snd2.Enabled = False
                    End If
                End If
            ElseIf BoxNam = ChckBx_HighAlrmEnb_Snd2.Name Then
                If ChckBx_HighAlrmEnb_Snd2.Checked Then
                    TrckBr_HighAlrm_Snd2.Enabled = True
                    NumUpDwn_HighAlrm_Snd2.Enabled = True
                    Lbl_Val_HighAlrm_Snd2.Enabled = True
                    MskdTxtBx_HighAlrm_Snd2.Enabled = True
                Else
                    TrckBr_HighAlrm_Snd2.Enabled = False
                    NumUpDwn_HighAlrm_Snd2.Enabled = False
                    Lbl_Val_HighAlrm_Snd2.Enabled = False
                    If Not ChckBx_HighWarnEnb_Snd2.Checked Then
                        MskdTxtBx_HighAlrm_Snd2.Enabled = False
                    End If
                End If
            End If
        End If
    End Sub

#End Region

#Region "Snd 3 config"

    ''' <summary>
    ''' Sender 3 repeats the same enable logic on its own controls.
    ''' </summary>
    Private Sub ChckBx_Snd3_CheckedChanged(sender As Object, e As System.EventArgs) Handles _
        ChckBx_HighAlrmEnb_Snd3.CheckedChanged, ChckBx_LowAlrmEnb_Snd3.CheckedChanged, _
        ChckBx_HighWarnEnb_Snd3.CheckedChanged, ChckBx_LowWarnEnb_Snd3.CheckedChanged
        Dim BoxChkd As CheckBox
        Dim BoxNam As String
        If AllEvntEnb Then
            BoxChkd = CType(sender, CheckBox)
            BoxNam = BoxChkd.Name
            If BoxNam = ChckBx_LowAlrmEnb_Snd3.Name Then
                If ChckBx_LowAlrmEnb_Snd3.Checked Then
                    TrckBr_LowAlrm_Snd3.Enabled = True
                    NumUpDwn_LowAlrm_Snd3.Enabled = True
                    Lbl_Val_LowAlrm_Snd3.Enabled = True
                    MskdTxtBx_LowAlrm_Snd3.Enabled = True
                Else
                    TrckBr_LowAlrm_Snd3.Enabled = False
                    NumUpDwn_LowAlrm_Snd3.Enabled = False
                    Lbl_Val_LowAlrm_Snd3.Enabled = False
                    If Not ChckBx_LowWarnEnb_Snd3.Checked Then
                        MskdTxtBx_LowAlrm_Snd3.Enabled = False
                    End If
                End If
            ElseIf BoxNam = ChckBx_LowWarnEnb_Snd3.Name Then
                If ChckBx_LowWarnEnb_Snd3.Checked Then
                    TrckBr_LowWarn_Snd3.Enabled = True
                    NumUpDwn_LowWarn_Snd3.Enabled = True
                    Lbl_Val_LowWarn_Snd3.Enabled = True
                    MskdTxtBx_LowAlrm_Snd3.Enabled = True
                Else
                    TrckBr_LowWarn_Snd3.Enabled = False
                    NumUpDwn_LowWarn_Snd3.Enabled = False
                    Lbl_Val_LowWarn_Snd3.Enabled = False
                    If Not ChckBx_LowAlrmEnb_Snd3.Checked Then
                        MskdTxtBx_LowAlrm_Snd3.Enabled = False
                    End If
                End If
            ElseIf BoxNam = ChckBx_HighWarnEnb_Snd3.Name Then
                If ChckBx_HighWarnEnb_Snd3.Checked Then
                    TrckBr_HighWarn_Snd3.Enabled = True
                    NumUpDwn_HighWarn_Snd3.Enabled = True
                    Lbl_Val_HighWarn_Snd3.Enabled = True
                    MskdTxtBx_HighAlrm_Snd3.Enabled = True
                Else
                    TrckBr_HighWarn_Snd3.Enabled = False
                    NumUpDwn_HighWarn_Snd3.Enabled = False
                    Lbl_Val_HighWarn_Snd3.Enabled = False
                    If Not ChckBx_HighAlrmEnb_Snd3.Checked Then
                        MskdTxtBx_HighAlrm_Snd3.Enabled = False
                    End If
                End If
            ElseIf BoxNam = ChckBx_HighAlrmEnb_Snd3.Name Then
                If ChckBx_HighAlrmEnb_Snd3.Checked Then
                    TrckBr_HighAlrm_Snd3.Enabled = True
                    NumUpDwn_HighAlrm_Snd3.Enabled = True
                    Lbl_Val_HighAlrm_Snd3.Enabled = True
                    MskdTxtBx_HighAlrm_Snd3.Enabled = True
                Else
                    TrckBr_HighAlrm_Snd3.Enabled = False
                    NumUpDwn_HighAlrm_Snd3.Enabled = False
                    Lbl_Val_HighAlrm_Snd3.Enabled = False
                    If Not ChckBx_HighWarnEnb_Snd3.Checked Then
                        MskdTxtBx_HighAlrm_Snd3.Enabled = False
                    End If
                End If
            End If
        End If
    End Sub

#End Region

#Region "Set value for Sender 1"

    ''' <summary>
    ''' Keeps sender 1 thresholds ordered low alarm &lt; low warning &lt; high warning &lt; high
    ''' alarm. Any spinner that reaches or passes a neighbour pushes it away in 0.1 steps. Each push
    ''' sets Value and so re-enters this handler, letting the moved spinner push its own neighbours
    ''' in turn. Example: from 1.0/2.0/3.0/4.0, setting low alarm to 3.5 moves low warning to 3.6,
    ''' which moves high warning to 3.7. High alarm stays at 4.0, giving 3.5/3.6/3.7/4.0.
    ''' </summary>
    Private Sub NumUpDwn_Snd1_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_HighAlrm_Snd1.ValueChanged, _
        NumUpDwn_HighWarn_Snd1.ValueChanged, NumUpDwn_LowWarn_Snd1.ValueChanged, _
        NumUpDwn_LowAlrm_Snd1.ValueChanged
        Dim CntrlObj As NumericUpDown
        Dim CntrlValNo1 As Double
        Dim CntrlObjNam As String
        If AllEvntEnb Then
            CntrlObj = CType(sender, NumericUpDown)
            ' The value is handled as Double here, and each result is converted back to Decimal
            ' when it is assigned to a spinner.
            CntrlValNo1 = CDbl(CntrlObj.Value)
            CntrlObjNam = CntrlObj.Name
            ' Branches compare against literal control names, so renaming a spinner in the
            ' designer leaves its branch unreachable without an error.
            If CntrlObjNam = "NumUpDwn_LowAlrm_Snd1" Then
                ' The label shows the value converted for sender index 0 of the global sender
                ' chart. The trackbar keeps ten times the raw value.
                Lbl_Val_LowAlrm_Snd1.Text = CnvrtUnitToUnitStr(CntrlValNo1, objSenderChart_Glb.SndTypIx(0))
                TrckBr_LowAlrm_Snd1.Value = CInt(CntrlValNo1 * 10)
                ' Uses >= so equal thresholds are also separated. Gaps of 0.1, 0.2 and 0.3 place
                ' each higher threshold above this one in order. Every pushed value must lie
                ' within the target spinner's Minimum..Maximum, which NumericUpDown enforces.
                If CntrlValNo1 >= CDbl(NumUpDwn_LowWarn_Snd1.Value) Then
                    NumUpDwn_LowWarn_Snd1.Value = CntrlValNo1 + 0.1
                End If
                If CntrlValNo1 >= CDbl(NumUpDwn_HighWarn_Snd1.Value) Then
                    NumUpDwn_HighWarn_Snd1.Value = CntrlValNo1 + 0.2
                End If
                If CntrlValNo1 >= CDbl(NumUpDwn_HighAlrm_Snd1.Value) Then
                    NumUpDwn_HighAlrm_Snd1.Value = CntrlValNo1 + 0.3
                End If
            ElseIf CntrlObjNam = "NumUpDwn_LowWarn_Snd1" Then
                Lbl_Val_LowWarn_Snd1.Text = CnvrtUnitToUnitStr(CntrlValNo1, objSenderChart_Glb.SndTypIx(0))
                TrckBr_LowWarn_Snd1.Value = CInt(CntrlValNo1 * 10)
                If CntrlValNo1 >= CDbl(NumUpDwn_HighWarn_Snd1.Value) Then
                    NumUpDwn_HighWarn_Snd1.Value = CntrlValNo1 + 0.1
                End If
                If CntrlValNo1 >= CDbl(NumUpDwn_HighAlrm_Snd1.Value) Then
                    NumUpDwn_HighAlrm_Snd1.Value = CntrlValNo1 + 0.2
                End If
                ' Low warning can also move down, and then low alarm is pushed below it by 0.1.
                If CntrlValNo1 <= CDbl(NumUpDwn_LowAlrm_Snd1.Value) Then
                    NumUpDwn_LowAlrm_Snd1.Value = CntrlValNo1 - 0.1
                End If
            ElseIf CntrlObjNam = "NumUpDwn_HighWarn_Snd1" Then
                Lbl_Val_HighWarn_Snd1.Text = CnvrtUnitToUnitStr(CntrlValNo1, objSenderChart_Glb.SndTypIx(0))
                TrckBr_HighWarn_Snd1.Value = CInt(CntrlValNo1 * 10)
                If CntrlValNo1 >= CDbl(NumUpDwn_HighAlrm_Snd1.Value) Then
                    NumUpDwn_HighAlrm_Snd1.Value = CntrlValNo1 + 0.1
                End If
                ' High warning pushes both low thresholds down, keeping a 0.1 step between them.
                If CntrlValNo1 <= CDbl(NumUpDwn_LowWarn_Snd1.Value) Then
                    NumUpDwn_LowWarn_Snd1.Value = CntrlValNo1 - 0.1
                End If
                If CntrlValNo1 <= CDbl(NumUpDwn_LowAlrm_Snd1.Value) Then
                    NumUpDwn_LowAlrm_Snd1.Value = CntrlValNo1 - 0.2
                End If
            ElseIf CntrlObjNam = "NumUpDwn_HighAlrm_Snd1" Then
                ' High alarm can only push the others downward, at 0.1, 0.2 and 0.3 below it. For
                ' example, setting it to 1.5 from 1.0/2.0/3.0/4.0 yields 1.0/1.3/1.4/1.5, with low
                ' alarm untouched because 1.5 > 1.0.
                Lbl_Val_HighAlrm_Snd1.Text = CnvrtUnitToUnitStr(CntrlValNo1, objSenderChart_Glb.SndTypIx(0))
                TrckBr_HighAlrm_Snd1.Value = CInt(CntrlValNo1 * 10)
                If CntrlValNo1 <= CDbl(NumUpDwn_HighWarn_Snd1.Value) Then
                    NumUpDwn_HighWarn_Snd1.Value = CntrlValNo1 - 0.1
                End If
                If CntrlValNo1 <= CDbl(NumUpDwn_LowWarn_Snd1.Value) Then
                    NumUpDwn_LowWarn_Snd1.Value = CntrlValNo1 - 0.2
                End If
                If CntrlValNo1 <= CDbl(NumUpDwn_LowAlrm_Snd1.Value) Then
                    NumUpDwn_LowAlrm_Snd1.Value = CntrlValNo1 - 0.3
                End If
            End If
        End If
    End Sub

#End Region

#End Region

End Class
End Namespace
