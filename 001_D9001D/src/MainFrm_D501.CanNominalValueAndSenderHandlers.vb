' Keeps each NumericUpDown on the configuration form in step with its paired TrackBar, refreshes
' the voltage and frequency limit labels when nominal generator values change, and manages the
' sender threshold controls. Every handler does nothing unless the shared flag AllEvntEnb is True,
' so code that fills the controls can clear it and load values without starting this chain of
' updates. Where a value has one decimal place, the TrackBar holds it in tenths: it is multiplied
' by 10 on the way in and divided by 10 on the way back. NumericUpDown raises ValueChanged again
' whenever code changes its Value, so one user edit can pass through several of these handlers,
' while TrackBar.Scroll fires only for user action, so a TrackBar update from code ends that
' chain.
Imports System.Math
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.PowerPacks
Imports D9001D.MainFrm.MBFun
Imports D9001D.MainFrm.MBVariable
Imports D9001D.MainFrm.MBClass
Imports D9001D.MainFrm.MsgTxt
Imports D9001D.MainFrm.FileOps
Imports D9001D.MainFrm.DrawGrphFun
Imports D9001D.MainFrm.Globalisation

Namespace D9001D
Partial Public Class MainFrm_D501
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the bar position across with no scaling, so the bar and the box must share one range,
    ''' because a bar value outside the box's Minimum..Maximum would make the Value setter throw.
    ''' </summary>
    Private Sub TrckBr_Cnfg_MtTSrvc2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_MtTSrvc2.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_MtTSrvc2.Value = TrckBr_Cnfg_MtTSrvc2.Value
        End If
    End Sub

    ''' <summary>
    ''' Whole-unit pair, so the box value goes to the bar unchanged. Setting TrackBar.Value from
    ''' code does not raise Scroll, so this assignment does not bounce back into
    ''' TrckBr_Cnfg_HrTSrvc3_Scroll.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_HrTSrvc3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_HrTSrvc3.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_HrTSrvc3.Value = NumUpDwn_Cnfg_HrTSrvc3.Value
        End If
    End Sub

    ''' <summary>
    ''' When the user drags the bar, setting the box raises NumUpDwn_Cnfg_HrTSrvc3_ValueChanged,
    ''' which writes the same number back into the bar. The chain stops there because that
    ''' assignment raises no Scroll.
    ''' </summary>
    Private Sub TrckBr_Cnfg_HrTSrvc3_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_HrTSrvc3.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_HrTSrvc3.Value = TrckBr_Cnfg_HrTSrvc3.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_MtTSrvc3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_MtTSrvc3.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_MtTSrvc3.Value = NumUpDwn_Cnfg_MtTSrvc3.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_MtTSrvc3_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_MtTSrvc3.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_MtTSrvc3.Value = TrckBr_Cnfg_MtTSrvc3.Value
        End If
    End Sub


    ''' <summary>
    ''' The bar stores tenths, so a box value of 1.5 becomes bar position 15, and the bar's range
    ''' must be ten times the box's range.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_SpdAdj_J1939_ValueChanged(ByVal sender As System.Object, _
                                                        ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_SpdAdj_J1939.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_SpdAdj_J1939.Value = NumUpDwn_Cnfg_SpdAdj_J1939.Value * 10D
        End If
    End Sub

    Private Sub TrckBr_Cnfg_SpdAdj_J1939_Scroll(ByVal sender As Object, _
                                                ByVal e As System.EventArgs) Handles TrckBr_Cnfg_SpdAdj_J1939.Scroll
        If AllEvntEnb Then
            ' Dividing by the Decimal 10D keeps the result exact, so position 15 comes back as 1.5
            ' instead of a rounded floating value.
            NumUpDwn_Cnfg_SpdAdj_J1939.Value = TrckBr_Cnfg_SpdAdj_J1939.Value / 10D
        End If
    End Sub

    ''' <summary>
    ''' Unscaled pair, unlike the speed adjustment above: the box and the bar carry the same whole
    ''' number.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_HAirWrn_J1939_ValueChanged(ByVal sender As System.Object, _
                                                   ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_HAirWrn_J1939.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_HAirWrn_J1939.Value = NumUpDwn_Cnfg_HAirWrn_J1939.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_HAirWrn_J1939_Scroll(ByVal sender As Object, _
                                                 ByVal e As System.EventArgs) Handles TrckBr_Cnfg_HAirWrn_J1939.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_HAirWrn_J1939.Value = TrckBr_Cnfg_HAirWrn_J1939.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_HAirShd_J1939_ValueChanged(ByVal sender As System.Object, _
                                   ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_HAirShd_J1939.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_HAirShd_J1939.Value = NumUpDwn_Cnfg_HAirShd_J1939.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_HAirShd_J1939_Scroll(ByVal sender As Object, _
                                 ByVal e As System.EventArgs) Handles TrckBr_Cnfg_HAirShd_J1939.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_HAirShd_J1939.Value = TrckBr_Cnfg_HAirShd_J1939.Value
        End If
    End Sub

    ''' <summary>
    ''' The Handles clause wires this to NumUpDwn_Cnfg_LColWrn_J1939 even though the method name has
    ''' a double underscore; the event is bound by that clause, not by the name. A box value of 2.5
    ''' maps to bar position 25.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg__LColWrn_J1939_ValueChanged(ByVal sender As System.Object, _
                                 ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_LColWrn_J1939.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_LColWrn_J1939.Value = NumUpDwn_Cnfg_LColWrn_J1939.Value * 10D
        End If
    End Sub

    Private Sub TrckBr_Cnfg__LColWrn_J1939_Scroll(ByVal sender As Object, _
                               ByVal e As System.EventArgs) Handles TrckBr_Cnfg_LColWrn_J1939.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_LColWrn_J1939.Value = TrckBr_Cnfg_LColWrn_J1939.Value / 10D
        End If
    End Sub

    ''' <summary>
    ''' The bar here is TrckBr_Cnfg__LColShd_J1939, with a double underscore, while the box has a
    ''' single one. Renaming either control means updating both this handler and the Scroll handler
    ''' below.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg__LColShd_J1939_ValueChanged(ByVal sender As System.Object, _
                               ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_LColShd_J1939.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg__LColShd_J1939.Value = NumUpDwn_Cnfg_LColShd_J1939.Value * 10D
        End If
    End Sub

    Private Sub TrckBr_Cnfg__LColShd_J1939_Scroll(ByVal sender As Object, _
                               ByVal e As System.EventArgs) Handles TrckBr_Cnfg__LColShd_J1939.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_LColShd_J1939.Value = TrckBr_Cnfg__LColShd_J1939.Value / 10D
        End If
    End Sub

    ''' <summary>
    ''' A change to the first nominal voltage runs its updates in order: the bar in tenths, then the
    ''' phase-to-phase box, then the limit label setters and RfrshDisplydVal. This order means the
    ''' label and refresh calls run after both voltage boxes hold their new values.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomVlt1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomVlt1.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnNomVlt1.Value = NumUpDwn_Cnfg_GnNomVlt1.Value * 10D
            ' Writing the phase-to-phase box raises its ValueChanged, which divides by 1.732 and
            ' writes this box again. If the round trip gives back the current value, nothing more
            ' fires, because NumericUpDown raises ValueChanged only on an actual change. Otherwise
            ' this handler runs once more with that value.
            NumUpDwn_Cnfg_GnNomVltPhPh1.Value = NumUpDwn_Cnfg_GnNomVlt1.Value * CoefPhNTPhPh
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub

    ''' <summary>
    ''' Setting the box from the bar raises NumUpDwn_Cnfg_GnNomVlt1_ValueChanged, which already
    ''' updates the phase-to-phase box, the limit labels and the display. The three calls below then
    ''' run the label and refresh steps a second time after it returns.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnNomVlt1_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnNomVlt1.Scroll
        If AllEvntEnb Then
            ' Bar position 2300 gives 230.0 in the box.
            NumUpDwn_Cnfg_GnNomVlt1.Value = TrckBr_Cnfg_GnNomVlt1.Value / 10D
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub

    ''' <summary>
    ''' This is the other direction of the voltage coupling. The bar is updated in tenths, then a
    ''' phase-to-neutral value is derived and written into NumUpDwn_Cnfg_GnNomVlt1.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomVltPhPh1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomVltPhPh1.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnNomVltPhPh1.Value = NumUpDwn_Cnfg_GnNomVltPhPh1.Value * 10D
            ' 1.732 is roughly the square root of three, so an entry of 400 gives about 230.95.
            Dim Val As Decimal = NumUpDwn_Cnfg_GnNomVltPhPh1.Value / 1.732D
            ' The value is clamped to the target box's range because NumericUpDown throws
            ' ArgumentOutOfRangeException for values outside Minimum..Maximum. A phase-to-phase
            ' entry whose quotient falls outside that range therefore pins the phase-to-neutral
            ' box at its limit instead of failing.
            If Val < NumUpDwn_Cnfg_GnNomVlt1.Minimum Then
                Val = NumUpDwn_Cnfg_GnNomVlt1.Minimum
            End If
            If Val > NumUpDwn_Cnfg_GnNomVlt1.Maximum Then
                Val = NumUpDwn_Cnfg_GnNomVlt1.Maximum
            End If
            ' This assignment raises NumUpDwn_Cnfg_GnNomVlt1_ValueChanged, which recomputes this
            ' box from the phase-to-neutral value using CoefPhNTPhPh and refreshes the labels and
            ' display. That recomputation can replace the value the user typed, especially after
            ' clamping.
            NumUpDwn_Cnfg_GnNomVlt1.Value = Val
        End If
    End Sub

    ''' <summary>
    ''' Only the box is set here. The phase-to-neutral update and the label refresh follow from the
    ''' ValueChanged handler above.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnNomVltPhPh1_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnNomVltPhPh1.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnNomVltPhPh1.Value = TrckBr_Cnfg_GnNomVltPhPh1.Value / 10D
        End If
    End Sub

    ''' <summary>
    ''' Frequency pair in tenths, so 50.0 becomes bar position 500. Only the frequency limit labels
    ''' are refreshed here, not the voltage ones or RfrshDisplydVal.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomFrq1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomFrq1.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnNomFrq1.Value = NumUpDwn_Cnfg_GnNomFrq1.Value * 10D
            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnNomFrq1_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnNomFrq1.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnNomFrq1.Value = TrckBr_Cnfg_GnNomFrq1.Value / 10D
            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If
    End Sub

    ''' <summary>
    ''' The second nominal voltage set mirrors the first, with the same 1.732 round trip through
    ''' NumUpDwn_Cnfg_GnNomVltPhPh2.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomVlt2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomVlt2.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnNomVlt2.Value = NumUpDwn_Cnfg_GnNomVlt2.Value * 10D
            NumUpDwn_Cnfg_GnNomVltPhPh2.Value = NumUpDwn_Cnfg_GnNomVlt2.Value * CoefPhNTPhPh
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnNomVlt2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnNomVlt2.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnNomVlt2.Value = TrckBr_Cnfg_GnNomVlt2.Value / 10D
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub

    ''' <summary>
    ''' Same clamp as in the first set, checked against the range of NumUpDwn_Cnfg_GnNomVlt2, before
    ''' the write that re-enters NumUpDwn_Cnfg_GnNomVlt2_ValueChanged.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomVltPhPh2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomVltPhPh2.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnNomVltPhPh2.Value = NumUpDwn_Cnfg_GnNomVltPhPh2.Value * 10D
            Dim Val As Decimal = NumUpDwn_Cnfg_GnNomVltPhPh2.Value / 1.732D
            If Val < NumUpDwn_Cnfg_GnNomVlt2.Minimum Then
                Val = NumUpDwn_Cnfg_GnNomVlt2.Minimum
            End If
            If Val > NumUpDwn_Cnfg_GnNomVlt2.Maximum Then
                Val = NumUpDwn_Cnfg_GnNomVlt2.Maximum
            End If
            NumUpDwn_Cnfg_GnNomVlt2.Value = Val
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnNomVltPhPh2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnNomVltPhPh2.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnNomVltPhPh2.Value = TrckBr_Cnfg_GnNomVltPhPh2.Value / 10D
        End If
    End Sub

    ''' <summary>
    ''' Second nominal frequency, with the same tenths scaling and frequency label refresh as the
    ''' first.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomFrq2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomFrq2.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnNomFrq2.Value = NumUpDwn_Cnfg_GnNomFrq2.Value * 10D
            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnNomFrq2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnNomFrq2.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnNomFrq2.Value = TrckBr_Cnfg_GnNomFrq2.Value / 10D
            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If
    End Sub

    ''' <summary>
    ''' NumUpDwn_Cnfg_GnVltTrns also drives the voltage limit labels and the display refresh and
    ''' uses tenths on its bar, but it has no phase-to-phase companion.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnVltTrns_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnVltTrns.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnVltTrns.Value = NumUpDwn_Cnfg_GnVltTrns.Value * 10D
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub

    ''' <summary>
    ''' As with the nominal voltages, the box assignment has already run the ValueChanged handler's
    ''' label and refresh calls before these lines run.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnVltTrns_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnVltTrns.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnVltTrns.Value = TrckBr_Cnfg_GnVltTrns.Value / 10D
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub


    ''' <summary>
    ''' One handler serves all four enable check boxes of sender 1 and dispatches on the sender's
    ''' Name. Each threshold has its own bar, box and value label. Low alarm and low warning share
    ''' MskdTxtBx_LowAlrm_Snd1, and high warning and high alarm share MskdTxtBx_HighAlrm_Snd1, so a
    ''' shared text box stays enabled while either of its two check boxes is ticked.
    ''' </summary>
    Private Sub ChckBx_Snd1_CheckedChanged(ByVal sender As Object, _
                                           ByVal e As System.EventArgs) Handles ChckBx_HighAlrmEnb_Snd1.CheckedChanged, _
                                                                                ChckBx_LowAlrmEnb_Snd1.CheckedChanged, _
                                                                                ChckBx_LowWarnEnb_Snd1.CheckedChanged, _
                                                                                ChckBx_HighWarnEnb_Snd1.CheckedChanged
        If AllEvntEnb Then
            ' Assigning the Object sender to a CheckBox uses an implicit conversion. It holds
            ' because the Handles clause wires this method only to check boxes.
            Dim Chkbx As CheckBox = sender

            ' Each case compares against a control's Name property instead of a literal string, so
            ' the cases still match if a control is renamed in the designer.
            Select Case Chkbx.Name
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
                        ' The shared low text box is disabled only when the low warning is also
                        ' off. With the alarm cleared and the warning still ticked, it stays
                        ' enabled.
                        If ChckBx_LowWarnEnb_Snd1.Checked = False Then
                            MskdTxtBx_LowAlrm_Snd1.Enabled = False
                        End If
                    End If

                Case ChckBx_LowWarnEnb_Snd1.Name
                    If ChckBx_LowWarnEnb_Snd1.Checked = True Then
                        TrckBr_LowWarn_Snd1.Enabled = True
                        NumUpDwn_LowWarn_Snd1.Enabled = True
                        Lbl_Val_LowWarn_Snd1.Enabled = True
                        ' Ticking the warning enables the shared low text box even when the alarm
                        ' is off.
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
                        ' The high side follows the same rule: the shared box goes off only when
                        ' both high check boxes are clear.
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
    ''' Sender 2 uses the same logic as sender 1, sharing MskdTxtBx_LowAlrm_Snd2 and
    ''' MskdTxtBx_HighAlrm_Snd2 in the same way.
    ''' </summary>
    Private Sub ChckBx_Snd2_CheckedChanged(ByVal sender As Object, _
                                           ByVal e As System.EventArgs) Handles ChckBx_HighAlrmEnb_Snd2.CheckedChanged, _
                                                                                ChckBx_LowAlrmEnb_Snd2.CheckedChanged, _
                                                                                ChckBx_LowWarnEnb_Snd2.CheckedChanged, _
                                                                                ChckBx_HighWarnEnb_Snd2.CheckedChanged
        If AllEvntEnb Then
            Dim Chkbx As CheckBox = sender

            Select Case Chkbx.Name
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
    ''' Sender 3 uses the same logic. For example, tick both low boxes and then clear the alarm: the
    ''' shared low text box stays enabled. Clear the warning too and it is disabled.
    ''' </summary>
    Private Sub ChckBx_Snd3_CheckedChanged(ByVal sender As Object, _
                                           ByVal e As System.EventArgs) Handles ChckBx_HighAlrmEnb_Snd3.CheckedChanged, _
                                                                                ChckBx_LowAlrmEnb_Snd3.CheckedChanged, _
                                                                                ChckBx_LowWarnEnb_Snd3.CheckedChanged, _
                                                                                ChckBx_HighWarnEnb_Snd3.CheckedChanged
        If AllEvntEnb Then
            Dim Chkbx As CheckBox = sender

            Select Case Chkbx.Name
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

    ''' <summary>
    ''' Keeps the sender 1 thresholds in the order LowAlrm &lt; LowWarn &lt; HighWarn &lt; HighAlrm.
    ''' When one box reaches or passes another, the other is pushed 0.1, 0.2 or 0.3 beyond it,
    ''' depending on how far apart the two are in that order. Each pushed box re-enters this
    ''' handler, which updates its label and bar and checks its own neighbours.
    ''' </summary>
    Private Sub NumUpDwn_Snd1_ValueChanged(ByVal sender As System.Object,
                                           ByVal e As System.EventArgs) Handles NumUpDwn_HighAlrm_Snd1.ValueChanged,
                                                                                NumUpDwn_HighWarn_Snd1.ValueChanged,
                                                                                NumUpDwn_LowWarn_Snd1.ValueChanged,
                                                                                NumUpDwn_LowAlrm_Snd1.ValueChanged
        If AllEvntEnb Then
            Dim NumUpDwn As NumericUpDown = sender
            ' x is a Double copy of the Decimal value. The pushed values such as x + 0.1 are
            ' Double and are converted back to Decimal on assignment.
            Dim x As Double = NumUpDwn.Value
            Dim NumUpDwn_st As String = NumUpDwn.Name
            ' Cases match literal names, so these strings must stay equal to the controls' Name
            ' properties.
            Select Case NumUpDwn_st
                Case "NumUpDwn_LowAlrm_Snd1"
                    ' The label text comes from CnvrtUnitToUnitStr, given x and the type index at
                    ' position 0 of objSenderChart_Glb.SndTypIx, which this handler uses for
                    ' sender 1.
                    Lbl_Val_LowAlrm_Snd1.Text = CnvrtUnitToUnitStr(x, objSenderChart_Glb.SndTypIx(0))
                    ' Bar in tenths, so 4.2 becomes 42.
                    TrckBr_LowAlrm_Snd1.Value = x * 10D
                    ' Start with LowWarn 3.0, HighWarn 8.0 and HighAlrm 9.0, then raise LowAlrm to
                    ' 8.5. LowWarn is set to 8.6, and its nested call pushes HighWarn to 8.7. Back
                    ' here, 8.5 is below both 8.7 and 9.0, so HighAlrm stays at 9.0.
                    If x >= NumUpDwn_LowWarn_Snd1.Value Then
                        ' The pushed value must lie inside NumUpDwn_LowWarn_Snd1's
                        ' Minimum..Maximum, since NumericUpDown rejects any other value with an
                        ' exception. The same applies to every push in this handler.
                        NumUpDwn_LowWarn_Snd1.Value = x + 0.1
                    End If
                    If x >= NumUpDwn_HighWarn_Snd1.Value Then
                        NumUpDwn_HighWarn_Snd1.Value = x + 0.2
                    End If
                    If x >= NumUpDwn_HighAlrm_Snd1.Value Then
                        NumUpDwn_HighAlrm_Snd1.Value = x + 0.3
                    End If
                Case "NumUpDwn_LowWarn_Snd1"
                    Lbl_Val_LowWarn_Snd1.Text = CnvrtUnitToUnitStr(x, objSenderChart_Glb.SndTypIx(0))
                    TrckBr_LowWarn_Snd1.Value = x * 10D
                    If x >= NumUpDwn_HighWarn_Snd1.Value Then
                        NumUpDwn_HighWarn_Snd1.Value = x + 0.1
                    End If
                    If x >= NumUpDwn_HighAlrm_Snd1.Value Then
                        NumUpDwn_HighAlrm_Snd1.Value = x + 0.2
                    End If
                    ' Lowering the warning onto the alarm pushes the alarm down: LowWarn 2.0 with
                    ' LowAlrm 2.0 sets LowAlrm to 1.9.
                    If x <= NumUpDwn_LowAlrm_Snd1.Value Then
                        NumUpDwn_LowAlrm_Snd1.Value = x - 0.1
                    End If
                ' The high warning pushes the high alarm up by 0.1 and pushes both low boxes down,
                ' to 0.1 and 0.2 below it.
                Case "NumUpDwn_HighWarn_Snd1"
                    Lbl_Val_HighWarn_Snd1.Text = CnvrtUnitToUnitStr(x, objSenderChart_Glb.SndTypIx(0))
                    TrckBr_HighWarn_Snd1.Value = x * 10D
                    If x >= NumUpDwn_HighAlrm_Snd1.Value Then
                        NumUpDwn_HighAlrm_Snd1.Value = x + 0.1
                    End If
                    If x <= NumUpDwn_LowWarn_Snd1.Value Then
                        NumUpDwn_LowWarn_Snd1.Value = x - 0.1
                    End If
                    If x <= NumUpDwn_LowAlrm_Snd1.Value Then
                        NumUpDwn_LowAlrm_Snd1.Value = x - 0.2
                    End If
                ' The high alarm is the top of the order, so it only pushes the other three down,
                ' by 0.1, 0.2 and 0.3.
                Case "NumUpDwn_HighAlrm_Snd1"
                    Lbl_Val_HighAlrm_Snd1.Text = CnvrtUnitToUnitStr(x, objSenderChart_Glb.SndTypIx(0))
                    TrckBr_HighAlrm_Snd1.Value = x * 10D
                    If x <= NumUpDwn_HighWarn_Snd1.Value Then
                        NumUpDwn_HighWarn_Snd1.Value = x - 0.1
                    End If
                    If x <= NumUpDwn_LowWarn_Snd1.Value Then
                        NumUpDwn_LowWarn_Snd1.Value = x - 0.2
                    End If
                    If x <= NumUpDwn_LowAlrm_Snd1.Value Then
                        NumUpDwn_LowAlrm_Snd1.Value = x - 0.3
                    End If
            End Select
        End If
    End Sub

End Class
End Namespace
