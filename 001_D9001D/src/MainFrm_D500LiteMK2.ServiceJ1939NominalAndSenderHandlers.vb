' Keeps paired configuration controls in step and enforces simple rules between them. Each
' NumericUpDown has a TrackBar partner, either 1:1 or with the bar holding ten times the value so
' it can show one decimal place. Changes to nominal generator voltage, frequency and the GnVltTrns
' value also call the limit-label routines with 255, and voltage changes then call
' RfrshDisplydVal. For the three senders, alarm and warning check boxes enable or disable their
' threshold controls. For sender 1, the four thresholds are kept in order: low alarm below low
' warning below high warning below high alarm. Every handler does nothing while AllEvntEnb is
' False.
Option Strict Off
Option Explicit On
Imports System.Math
Imports AxWMPLib

Namespace D9001D
Partial Public Class MainFrm_D500LiteMK2
    Inherits System.Windows.Forms.Form

#Region "Confg_Tmr_&_EngyCnsptn"
    ''' <summary>
    ''' Service interval pairs are copied 1:1, so the spin box and the track bar must have the same
    ''' Minimum and Maximum. Assigning a TrackBar.Value outside its range throws
    ''' ArgumentOutOfRangeException.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MtTSrvc1_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_MtTSrvc1.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_MtTSrvc1.Value = NumUpDwn_Cnfg_MtTSrvc1.Value
        End If
    End Sub

    ''' <summary>
    ''' Scroll is raised only by mouse or keyboard action on the bar, so the programmatic
    ''' TrackBar.Value set in the partner handler does not come back here. Setting the spin box
    ''' raises its ValueChanged, which writes the same number back to the bar.
    ''' </summary>
    Private Sub TrckBr_Cnfg_MtTSrvc1_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_MtTSrvc1.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_MtTSrvc1.Value = TrckBr_Cnfg_MtTSrvc1.Value
        End If
    End Sub

    ''' <summary>
    ''' Same 1:1 pairing as the service 1 pair; the hour and minute controls of each service are
    ''' synchronised independently of each other.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_HrTSrvc2_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_HrTSrvc2.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_HrTSrvc2.Value = NumUpDwn_Cnfg_HrTSrvc2.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_HrTSrvc2_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_HrTSrvc2.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_HrTSrvc2.Value = TrckBr_Cnfg_HrTSrvc2.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_MtTSrvc2_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_MtTSrvc2.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_MtTSrvc2.Value = NumUpDwn_Cnfg_MtTSrvc2.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_MtTSrvc2_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_MtTSrvc2.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_MtTSrvc2.Value = TrckBr_Cnfg_MtTSrvc2.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_HrTSrvc3_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_HrTSrvc3.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_HrTSrvc3.Value = NumUpDwn_Cnfg_HrTSrvc3.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_HrTSrvc3_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_HrTSrvc3.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_HrTSrvc3.Value = TrckBr_Cnfg_HrTSrvc3.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_MtTSrvc3_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_MtTSrvc3.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_MtTSrvc3.Value = NumUpDwn_Cnfg_MtTSrvc3.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_MtTSrvc3_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_MtTSrvc3.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_MtTSrvc3.Value = TrckBr_Cnfg_MtTSrvc3.Value
        End If
    End Sub

    ''' <summary>
    ''' This bar works in tenths: spin box 2.5 puts 25 on the bar. The bar's range must therefore be
    ''' ten times the spin box's range.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_SpdAdj_J1939_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_SpdAdj_J1939.ValueChanged
        If AllEvntEnb Then
            ' With Option Strict Off, the Decimal product is converted implicitly to the Integer
            ' Value. A value with a finer step than 0.1 is rounded, and VB rounds halves to even.
            TrckBr_Cnfg_SpdAdj_J1939.Value = NumUpDwn_Cnfg_SpdAdj_J1939.Value * 10
        End If
    End Sub

    Private Sub TrckBr_Cnfg_SpdAdj_J1939_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_SpdAdj_J1939.Scroll
        If AllEvntEnb Then
            ' CDec makes the division Decimal, so 25 becomes exactly 2.5 for the Decimal Value
            ' property. No Double rounding is involved.
            NumUpDwn_Cnfg_SpdAdj_J1939.Value = CDec(TrckBr_Cnfg_SpdAdj_J1939.Value) / 10
        End If
    End Sub

    ''' <summary>
    ''' Both values of the air pair are copied 1:1 and need matching ranges on the two controls.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_HAirWrn_J1939_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_HAirWrn_J1939.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_HAirWrn_J1939.Value = NumUpDwn_Cnfg_HAirWrn_J1939.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_HAirWrn_J1939_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_HAirWrn_J1939.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_HAirWrn_J1939.Value = TrckBr_Cnfg_HAirWrn_J1939.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_HAirShd_J1939_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_HAirShd_J1939.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_HAirShd_J1939.Value = NumUpDwn_Cnfg_HAirShd_J1939.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_HAirShd_J1939_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_HAirShd_J1939.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_HAirShd_J1939.Value = TrckBr_Cnfg_HAirShd_J1939.Value
        End If
    End Sub

    ''' <summary>
    ''' The method names carry a double underscore, but the controls are bound through the Handles
    ''' clause, so only the names after Handles matter. This pair is scaled by ten like the speed
    ''' pair.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg__LColWrn_J1939_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_LColWrn_J1939.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_LColWrn_J1939.Value = NumUpDwn_Cnfg_LColWrn_J1939.Value * 10
        End If
    End Sub

    Private Sub TrckBr_Cnfg__LColWrn_J1939_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_LColWrn_J1939.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_LColWrn_J1939.Value = CDec(TrckBr_Cnfg_LColWrn_J1939.Value) / 10
        End If
    End Sub

    ''' <summary>
    ''' Here the track bar's own name also has the double underscore, TrckBr_Cnfg__LColShd_J1939,
    ''' and it must be written that way wherever it is referenced.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg__LColShd_J1939_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_LColShd_J1939.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg__LColShd_J1939.Value = NumUpDwn_Cnfg_LColShd_J1939.Value * 10
        End If
    End Sub

    Private Sub TrckBr_Cnfg__LColShd_J1939_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg__LColShd_J1939.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_LColShd_J1939.Value = CDec(TrckBr_Cnfg__LColShd_J1939.Value) / 10
        End If
    End Sub

    ''' <summary>
    ''' Nominal voltage for set 1 drives three things in order. The bar is updated in tenths, the
    ''' phase-to-phase spin box is recomputed, then the generator and mains voltage limit labels and
    ''' the displayed values are refreshed, so they see the new nominal value.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomVlt1_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnNomVlt1.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnNomVlt1.Value = NumUpDwn_Cnfg_GnNomVlt1.Value * 10
            ' Setting the phase-to-phase box raises its ValueChanged handler, which divides by
            ' 1.732 and writes back into this box. The pair therefore keeps feeding each other
            ' only while the values differ. The product must also lie inside the phase-to-phase
            ' box's range, or the assignment throws.
            NumUpDwn_Cnfg_GnNomVltPhPh1.Value = NumUpDwn_Cnfg_GnNomVlt1.Value * CoefPhNTPhPh
            ' Both limit-label routines are called with the constant 255 after every nominal
            ' change. Label text that depends on the nominal value is therefore refreshed even
            ' when only one side looks affected.
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub

    ''' <summary>
    ''' Setting the spin box here also raises its ValueChanged, which updates the phase-to-phase box
    ''' and repeats the label and display refresh. Dragging the bar therefore keeps phase-to-phase
    ''' in step too.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnNomVlt1_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnNomVlt1.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnNomVlt1.Value = CDec(TrckBr_Cnfg_GnNomVlt1.Value) / 10
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub

    ''' <summary>
    ''' Phase-to-phase entry for set 1: the bar gets tenths, and the phase-to-neutral box is derived
    ''' from this value rather than edited separately.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomVltPhPh1_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnNomVltPhPh1.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnNomVltPhPh1.Value = NumUpDwn_Cnfg_GnNomVltPhPh1.Value * 10
            ' Worked example: 400 / 1.732 gives about 230.95. That Decimal goes straight into
            ' GnNomVlt1 once it is inside that box's range.
            Dim tmp As Decimal = NumUpDwn_Cnfg_GnNomVltPhPh1.Value / 1.732D
            ' The result is clamped to GnNomVlt1's Minimum and Maximum. Without the clamp, a
            ' phase-to-phase value whose quotient falls outside that range would make the Value
            ' assignment throw.
            If tmp < NumUpDwn_Cnfg_GnNomVlt1.Minimum Then
                tmp = NumUpDwn_Cnfg_GnNomVlt1.Minimum
            End If
            If tmp > NumUpDwn_Cnfg_GnNomVlt1.Maximum Then
                tmp = NumUpDwn_Cnfg_GnNomVlt1.Maximum
            End If

            ' This assignment runs GnNomVlt1's handler, which recomputes this box with
            ' CoefPhNTPhPh and refreshes the limit labels. Editing either box therefore ends with
            ' both voltages and the labels updated.
            NumUpDwn_Cnfg_GnNomVlt1.Value = tmp
        End If
    End Sub

    ''' <summary>
    ''' The bar only sets the spin box. The ValueChanged handler above then derives
    ''' phase-to-neutral, so no label calls are needed here.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnNomVltPhPh1_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnNomVltPhPh1.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnNomVltPhPh1.Value = CDec(TrckBr_Cnfg_GnNomVltPhPh1.Value) / 10
        End If
    End Sub

    ''' <summary>
    ''' Nominal frequency for set 1 uses the same tenths scaling. After each change it refreshes the
    ''' generator and mains frequency limit labels with 255, but unlike the voltage handlers it does
    ''' not call RfrshDisplydVal.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomFrq1_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnNomFrq1.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnNomFrq1.Value = NumUpDwn_Cnfg_GnNomFrq1.Value * 10
            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If
    End Sub

    ''' <summary>
    ''' Assigning the spin box also raises its ValueChanged, which repeats the frequency label
    ''' refresh after this handler's own calls.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnNomFrq1_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnNomFrq1.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnNomFrq1.Value = CDec(TrckBr_Cnfg_GnNomFrq1.Value) / 10
            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If
    End Sub

    ''' <summary>
    ''' Set 2 follows set 1 exactly, including the CoefPhNTPhPh link to its own phase-to-phase box.
    ''' The same voltage-limit and display routines are called, since they take no set index here.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomVlt2_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnNomVlt2.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnNomVlt2.Value = NumUpDwn_Cnfg_GnNomVlt2.Value * 10
            NumUpDwn_Cnfg_GnNomVltPhPh2.Value = NumUpDwn_Cnfg_GnNomVlt2.Value * CoefPhNTPhPh
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnNomVlt2_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnNomVlt2.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnNomVlt2.Value = CDec(TrckBr_Cnfg_GnNomVlt2.Value) / 10
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub

    ''' <summary>
    ''' Same division by 1.732 and clamp as set 1, against GnNomVlt2's own Minimum and Maximum.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomVltPhPh2_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnNomVltPhPh2.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnNomVltPhPh2.Value = NumUpDwn_Cnfg_GnNomVltPhPh2.Value * 10
            Dim tmp As Decimal = NumUpDwn_Cnfg_GnNomVltPhPh2.Value / 1.732D
            If tmp < NumUpDwn_Cnfg_GnNomVlt2.Minimum Then
                tmp = NumUpDwn_Cnfg_GnNomVlt2.Minimum
            End If
            If tmp > NumUpDwn_Cnfg_GnNomVlt2.Maximum Then
                tmp = NumUpDwn_Cnfg_GnNomVlt2.Maximum
            End If

            NumUpDwn_Cnfg_GnNomVlt2.Value = tmp
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnNomVltPhPh2_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnNomVltPhPh2.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnNomVltPhPh2.Value = CDec(TrckBr_Cnfg_GnNomVltPhPh2.Value) / 10
        End If
    End Sub

    ''' <summary>
    ''' Set 2 frequency: tenths scaling and the same pair of frequency limit label calls.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomFrq2_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnNomFrq2.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnNomFrq2.Value = NumUpDwn_Cnfg_GnNomFrq2.Value * 10
            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnNomFrq2_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnNomFrq2.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnNomFrq2.Value = CDec(TrckBr_Cnfg_GnNomFrq2.Value) / 10
            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If
    End Sub

    ''' <summary>
    ''' GnVltTrns is kept in tenths on its bar and triggers the same voltage limit and display
    ''' refresh as a nominal voltage change. Any limit label derived from it stays current.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnVltTrns_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnVltTrns.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnVltTrns.Value = NumUpDwn_Cnfg_GnVltTrns.Value * 10
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub

    ''' <summary>
    ''' The spin box assignment re-enters its ValueChanged handler, so the refresh calls also run
    ''' from there.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnVltTrns_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnVltTrns.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnVltTrns.Value = CDec(TrckBr_Cnfg_GnVltTrns.Value) / 10
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub
#End Region

#Region "Alarms"

#Region "Snd1_Enable_EventHandler"
    ''' <summary>
    ''' One handler serves all four enable boxes of sender 1. A checked box enables its threshold's
    ''' bar, spin box and value label. An unchecked box disables them. Each low pair and each high
    ''' pair also shares one masked text box, whose state depends on both boxes of the pair.
    ''' </summary>
    Private Sub ChckBx_Snd1_CheckedChanged(sender As Object, e As EventArgs) Handles ChckBx_LowAlrmEnb_Snd1.CheckedChanged, ChckBx_LowWarnEnb_Snd1.CheckedChanged, ChckBx_HighWarnEnb_Snd1.CheckedChanged, ChckBx_HighAlrmEnb_Snd1.CheckedChanged
        If AllEvntEnb Then
            Dim tmp_ChkBx As CheckBox = CType(sender, CheckBox)
            ' The sender's Name is compared with each control's Name, so every check box must keep
            ' a unique Name. A duplicate would route to the first matching Case.
            Select Case tmp_ChkBx.Name
                Case ChckBx_LowAlrmEnb_Snd1.Name
                    If ChckBx_LowAlrmEnb_Snd1.Checked Then
                        TrckBr_LowAlrm_Snd1.Enabled = True
                        NumUpDwn_LowAlrm_Snd1.Enabled = True
                        Lbl_Val_LowAlrm_Snd1.Enabled = True

                        ' MskdTxtBx_LowAlrm_Snd1 belongs to both the low alarm and the low
                        ' warning. Enabling either one turns it on.
                        MskdTxtBx_LowAlrm_Snd1.Enabled = True
                    Else
                        TrckBr_LowAlrm_Snd1.Enabled = False
                        NumUpDwn_LowAlrm_Snd1.Enabled = False
                        Lbl_Val_LowAlrm_Snd1.Enabled = False

                        ' It is turned off only when both low boxes are clear. For example,
                        ' unchecking low alarm while low warning is still checked leaves the text
                        ' box enabled.
                        If Not ChckBx_LowWarnEnb_Snd1.Checked Then
                            MskdTxtBx_LowAlrm_Snd1.Enabled = False
                        End If
                    End If
                Case ChckBx_LowWarnEnb_Snd1.Name
                    If ChckBx_LowWarnEnb_Snd1.Checked Then
                        TrckBr_LowWarn_Snd1.Enabled = True
                        NumUpDwn_LowWarn_Snd1.Enabled = True
                        Lbl_Val_LowWarn_Snd1.Enabled = True

                        MskdTxtBx_LowAlrm_Snd1.Enabled = True
                    Else
                        TrckBr_LowWarn_Snd1.Enabled = False
                        NumUpDwn_LowWarn_Snd1.Enabled = False
                        Lbl_Val_LowWarn_Snd1.Enabled = False

                        If Not ChckBx_LowAlrmEnb_Snd1.Checked Then
                            MskdTxtBx_LowAlrm_Snd1.Enabled = False
                        End If
                    End If
                Case ChckBx_HighWarnEnb_Snd1.Name
                    If ChckBx_HighWarnEnb_Snd1.Checked Then
                        TrckBr_HighWarn_Snd1.Enabled = True
                        NumUpDwn_HighWarn_Snd1.Enabled = True
                        Lbl_Val_HighWarn_Snd1.Enabled = True

                        ' The high pair shares MskdTxtBx_HighAlrm_Snd1 under the same rule: on if
                        ' either high box is checked, off only when both are clear.
                        MskdTxtBx_HighAlrm_Snd1.Enabled = True
                    Else
                        TrckBr_HighWarn_Snd1.Enabled = False
                        NumUpDwn_HighWarn_Snd1.Enabled = False
                        Lbl_Val_HighWarn_Snd1.Enabled = False

                        If Not ChckBx_HighAlrmEnb_Snd1.Checked Then
                            MskdTxtBx_HighAlrm_Snd1.Enabled = False
                        End If
                    End If
                Case ChckBx_HighAlrmEnb_Snd1.Name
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
            End Select
        End If
    End Sub
#End Region

#Region "Snd2_Enable_EventHandler"
    ''' <summary>
    ''' Sender 2 uses the same enable logic and shared masked text boxes, wired to its own _Snd2
    ''' controls.
    ''' </summary>
    Private Sub ChckBx_Snd2_CheckedChanged(sender As Object, e As EventArgs) Handles ChckBx_LowAlrmEnb_Snd2.CheckedChanged, ChckBx_LowWarnEnb_Snd2.CheckedChanged, ChckBx_HighWarnEnb_Snd2.CheckedChanged, ChckBx_HighAlrmEnb_Snd2.CheckedChanged
        If AllEvntEnb Then
            Dim tmp_ChkBx As CheckBox = CType(sender, CheckBox)
            Select Case tmp_ChkBx.Name
                Case ChckBx_LowAlrmEnb_Snd2.Name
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
                Case ChckBx_LowWarnEnb_Snd2.Name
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
                Case ChckBx_HighWarnEnb_Snd2.Name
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
                Case ChckBx_HighAlrmEnb_Snd2.Name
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
            End Select
        End If
    End Sub
#End Region

#Region "Snd3_Enable_EventHandler"
    ''' <summary>
    ''' Sender 3 repeats the same logic on the _Snd3 controls.
    ''' </summary>
    Private Sub ChckBx_Snd3_CheckedChanged(sender As Object, e As EventArgs) Handles ChckBx_LowAlrmEnb_Snd3.CheckedChanged, ChckBx_LowWarnEnb_Snd3.CheckedChanged, ChckBx_HighWarnEnb_Snd3.CheckedChanged, ChckBx_HighAlrmEnb_Snd3.CheckedChanged
        If AllEvntEnb Then
            Dim tmp_ChkBx As CheckBox = CType(sender, CheckBox)
            Select Case tmp_ChkBx.Name
                Case ChckBx_LowAlrmEnb_Snd3.Name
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
                Case ChckBx_LowWarnEnb_Snd3.Name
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
                Case ChckBx_HighWarnEnb_Snd3.Name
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
                Case ChckBx_HighAlrmEnb_Snd3.Name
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
            End Select
        End If
    End Sub
#End Region

#Region "Snd1_Value_ValueChanged_EventHandler"
    ''' <summary>
    ''' One handler serves all four sender 1 threshold boxes. It updates the value label and bar,
    ''' then pushes neighbours that would break the order LowAlrm &lt; LowWarn &lt; HighWarn &lt;
    ''' HighAlrm. Each push sets another box's Value, which re-enters this handler for that box, so
    ''' corrections cascade.
    ''' </summary>
    Private Sub NumUpDwn_Snd1_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_LowAlrm_Snd1.ValueChanged, NumUpDwn_LowWarn_Snd1.ValueChanged, NumUpDwn_HighWarn_Snd1.ValueChanged, NumUpDwn_HighAlrm_Snd1.ValueChanged
        If AllEvntEnb Then
            Dim tmpNumUpDwn As NumericUpDown = CType(sender, NumericUpDown)
            ' Comparisons and offsets are done in Double. Each adjusted value is converted back
            ' with CDec before it is assigned.
            Dim val As Double = CDbl(tmpNumUpDwn.Value)
            Select Case CStr(tmpNumUpDwn.Name)
                Case "NumUpDwn_LowAlrm_Snd1"
                    ' The label text is converted with the sender type at index 0 of
                    ' objSenderChart_Glb.SndTypIx, the entry used for sender 1.
                    Lbl_Val_LowAlrm_Snd1.Text = CnvrtUnitToUnitStr(val, objSenderChart_Glb.SndTypIx(0))

                    ' The bar works in tenths. For example, 3.5 becomes 35, and it must lie within
                    ' the bar's range.
                    TrckBr_LowAlrm_Snd1.Value = CInt(val * 10)

                    ' Worked cascade from 1, 2, 3, 4 with LowAlrm set to 3.5. LowWarn becomes 3.6,
                    ' and its nested call lifts HighWarn to 3.7. HighWarn's nested call leaves
                    ' HighAlrm at 4, since 3.7 < 4. The checks below then read the updated boxes
                    ' and change nothing, leaving 3.5, 3.6, 3.7, 4.
                    If val >= CDbl(NumUpDwn_LowWarn_Snd1.Value) Then
                        NumUpDwn_LowWarn_Snd1.Value = CDec(val + 0.1)
                    End If
                    If val >= CDbl(NumUpDwn_HighWarn_Snd1.Value) Then
                        NumUpDwn_HighWarn_Snd1.Value = CDec(val + 0.2)
                    End If
                    If val >= CDbl(NumUpDwn_HighAlrm_Snd1.Value) Then
                        NumUpDwn_HighAlrm_Snd1.Value = CDec(val + 0.3)
                    End If
                Case "NumUpDwn_LowWarn_Snd1"
                    Lbl_Val_LowWarn_Snd1.Text = CnvrtUnitToUnitStr(val, objSenderChart_Glb.SndTypIx(0))

                    TrckBr_LowWarn_Snd1.Value = CInt(val * 10)

                    If val >= CDbl(NumUpDwn_HighWarn_Snd1.Value) Then
                        NumUpDwn_HighWarn_Snd1.Value = CDec(val + 0.1)
                    End If
                    If val >= CDbl(NumUpDwn_HighAlrm_Snd1.Value) Then
                        NumUpDwn_HighAlrm_Snd1.Value = CDec(val + 0.2)
                    End If
                    ' Lowering the warning to or below the alarm pushes the alarm 0.1 beneath it.
                    ' For example, LowWarn 2.0 with LowAlrm 2.0 gives LowAlrm 1.9.
                    If val <= CDbl(NumUpDwn_LowAlrm_Snd1.Value) Then
                        NumUpDwn_LowAlrm_Snd1.Value = CDec(val - 0.1)
                    End If
                Case "NumUpDwn_HighWarn_Snd1"
                    Lbl_Val_HighWarn_Snd1.Text = CnvrtUnitToUnitStr(val, objSenderChart_Glb.SndTypIx(0))

                    TrckBr_HighWarn_Snd1.Value = CInt(val * 10)

                    ' High warning keeps a 0.1 gap upward to the high alarm, and gaps of 0.1 and
                    ' 0.2 downward to the low thresholds.
                    If val >= CDbl(NumUpDwn_HighAlrm_Snd1.Value) Then
                        NumUpDwn_HighAlrm_Snd1.Value = CDec(val + 0.1)
                    End If
                    If val <= CDbl(NumUpDwn_LowWarn_Snd1.Value) Then
                        NumUpDwn_LowWarn_Snd1.Value = CDec(val - 0.1)
                    End If
                    If val <= CDbl(NumUpDwn_LowAlrm_Snd1.Value) Then
                        NumUpDwn_LowAlrm_Snd1.Value = CDec(val - 0.2)
                    End If
                Case "NumUpDwn_HighAlrm_Snd1"
                    Lbl_Val_HighAlrm_Snd1.Text = CnvrtUnitToUnitStr(val, objSenderChart_Glb.SndTypIx(0))

                    TrckBr_HighAlrm_Snd1.Value = CInt(val * 10)

                    ' Lowering the high alarm pushes every lower threshold beneath it. The offsets
                    ' are 0.1, 0.2 and 0.3, so the order is kept even when all three must move.
                    If val <= CDbl(NumUpDwn_HighWarn_Snd1.Value) Then
                        NumUpDwn_HighWarn_Snd1.Value = CDec(val - 0.1)
                    End If
                    If val <= CDbl(NumUpDwn_LowWarn_Snd1.Value) Then
                        NumUpDwn_LowWarn_Snd1.Value = CDec(val - 0.2)
                    End If
                    If val <= CDbl(NumUpDwn_LowAlrm_Snd1.Value) Then
                        NumUpDwn_LowAlrm_Snd1.Value = CDec(val - 0.3)
                    End If
            End Select
        End If
    End Sub
#End Region

#End Region

End Class
End Namespace
