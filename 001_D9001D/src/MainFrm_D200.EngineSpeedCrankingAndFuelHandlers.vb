' Keeps each configuration setting on the form shown as a NumericUpDown and a TrackBar that stay
' in step. Each pair has a ValueChanged handler that writes the TrackBar and a Scroll handler that
' writes the NumericUpDown. Writing a NumericUpDown from code raises its own ValueChanged when the
' value differs, so the NumericUpDown handlers are the single place where limit ordering, mirrored
' timer controls, rpm labels and the display refresh are applied. Several pairs keep the TrackBar
' at ten times the NumericUpDown value so one decimal place fits in an integer bar. Every handler
' does nothing while the shared AllEvntEnb flag is not True, so values can be loaded into the
' controls then without any of this cross-updating.
Option Strict Off
Option Explicit On
Imports System
Imports System.IO.Ports
Imports Microsoft.VisualBasic.DateAndTime
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.Convert
Imports System.Array

Namespace D9001D
Partial Public Class MainFrm_D200
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared by the four rpm limit NumericUpDowns and dispatched on the control's Name string, so
    ''' a renamed control falls through every branch and is silently not synced. The bar holds the
    ''' value times ten. The index passed to EngRpmLimLblSet runs 0 to 3 in the order low shutdown,
    ''' low warning, high warning, high shutdown.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_RpmLim_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_ShtDwnLLim_Rpm.ValueChanged, NumUpDwn_Cnfg_WrnLLim_Rpm.ValueChanged, NumUpDwn_Cnfg_WrnHLim_Rpm.ValueChanged, NumUpDwn_Cnfg_ShtDwnHLim_Rpm.ValueChanged
        Dim NumUpDwn As NumericUpDown
        Dim NumUpDwnVal As Double
        Dim NumUpDwnName As String

        ' With the flag off, the whole handler is skipped, including the bar write and the label
        ' refresh.
        If AllEvntEnb = True Then
            NumUpDwn = sender
            NumUpDwnVal = NumUpDwn.Value
            NumUpDwnName = NumUpDwn.Name
            If NumUpDwnName = "NumUpDwn_Cnfg_ShtDwnLLim_Rpm" Then
                ' Option Strict is off, so the Double product is narrowed to Integer implicitly,
                ' rounding to nearest. For example, 123.4 * 10 in Double is slightly off 1234 and
                ' still stores as 1234.
                TrckBr_Cnfg_ShtDwnLLim_Rpm.Value = NumUpDwnVal * 10
                EngRpmLimLblSet(0)
            ElseIf NumUpDwnName = "NumUpDwn_Cnfg_WrnLLim_Rpm" Then
                TrckBr_Cnfg_WrnLLim_Rpm.Value = NumUpDwnVal * 10
                EngRpmLimLblSet(1)
            ElseIf NumUpDwnName = "NumUpDwn_Cnfg_WrnHLim_Rpm" Then
                TrckBr_Cnfg_WrnHLim_Rpm.Value = NumUpDwnVal * 10
                EngRpmLimLblSet(2)
            ElseIf NumUpDwnName = "NumUpDwn_Cnfg_ShtDwnHLim_Rpm" Then
                TrckBr_Cnfg_ShtDwnHLim_Rpm.Value = NumUpDwnVal * 10
                EngRpmLimLblSet(3)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Scroll is raised only when the user moves the bar, not by the TrackBar.Value writes in the
    ''' handler above, so the pair cannot loop. Writing the NumericUpDown here raises its
    ''' ValueChanged when the value changes. That writes the same integer back to the bar and calls
    ''' EngRpmLimLblSet, so the direct call below runs it a second time.
    ''' </summary>
    Private Sub TrckBr_Cnfg_RpmLim_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_ShtDwnLLim_Rpm.Scroll, TrckBr_Cnfg_WrnLLim_Rpm.Scroll, TrckBr_Cnfg_WrnHLim_Rpm.Scroll, TrckBr_Cnfg_ShtDwnHLim_Rpm.Scroll
        Dim Trck_Br As TrackBar
        Dim Trck_BrValue As Double
        Dim Trck_BrName As String

        If AllEvntEnb = True Then
            Trck_Br = sender
            Trck_BrValue = Trck_Br.Value
            Trck_BrName = Trck_Br.Name
            If Trck_BrName = "TrckBr_Cnfg_ShtDwnLLim_Rpm" Then
                ' Dividing by ten restores the one-decimal value. For example, bar position 1234
                ' becomes 123.4, converted from Double to Decimal for the NumericUpDown.
                NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value = Trck_BrValue / 10
                EngRpmLimLblSet(0)
            ElseIf Trck_BrName = "TrckBr_Cnfg_WrnLLim_Rpm" Then
                NumUpDwn_Cnfg_WrnLLim_Rpm.Value = Trck_BrValue / 10
                EngRpmLimLblSet(1)
            ElseIf Trck_BrName = "TrckBr_Cnfg_WrnHLim_Rpm" Then
                NumUpDwn_Cnfg_WrnHLim_Rpm.Value = Trck_BrValue / 10
                EngRpmLimLblSet(2)
            ElseIf Trck_BrName = "TrckBr_Cnfg_ShtDwnHLim_Rpm" Then
                NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value = Trck_BrValue / 10
                EngRpmLimLblSet(3)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Besides its bar, this timer value is copied into NumUpDwn_Cnfg_RpmFail_Tmr so both timer
    ''' controls match after an edit here. CInt rounds only the bar's copy; the mirror receives the
    ''' Decimal unchanged.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FlTmr_Rpm_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FlTmr_Rpm.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_FlTmr_Rpm.Value = CInt(NumUpDwn_Cnfg_FlTmr_Rpm.Value)
            NumUpDwn_Cnfg_RpmFail_Tmr.Value = NumUpDwn_Cnfg_FlTmr_Rpm.Value
        End If
    End Sub

    ''' <summary>
    ''' The first assignment raises the ValueChanged handler above, which already writes the mirror
    ''' control. The second assignment then repeats it with the same value.
    ''' </summary>
    Private Sub TrckBr_Cnfg_FlTmr_Rpm_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FlTmr_Rpm.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_FlTmr_Rpm.Value = TrckBr_Cnfg_FlTmr_Rpm.Value
            NumUpDwn_Cnfg_RpmFail_Tmr.Value = TrckBr_Cnfg_FlTmr_Rpm.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm.ValueChanged
        If AllEvntEnb = True Then
            ' Scaled by ten like the rpm limits. CInt on a Decimal rounds halves to even, which
            ' only matters if the NumericUpDown allows more than one decimal place.
            TrckBr_Cnfg_OvrSpdOvrSht_Rpm.Value = CInt(NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm.Value * 10)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_OvrSpdOvrSht_Rpm_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_OvrSpdOvrSht_Rpm.Scroll
        If AllEvntEnb = True Then
            ' CDec before dividing keeps the arithmetic in Decimal, so bar position 57 becomes
            ' exactly 5.7 instead of passing through a Double.
            NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm.Value = CDec(TrckBr_Cnfg_OvrSpdOvrSht_Rpm.Value) / 10
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_LosSgnlDly_Mpu_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_LosSgnlDly_Mpu.ValueChanged
        If AllEvntEnb = True Then
            ' One-to-one pair: bar and NumericUpDown use the same units, and only CInt rounding
            ' can separate them.
            TrckBr_Cnfg_LosSgnlDly_Mpu.Value = CInt(NumUpDwn_Cnfg_LosSgnlDly_Mpu.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_LosSgnlDly_Mpu_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_LosSgnlDly_Mpu.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_LosSgnlDly_Mpu.Value = TrckBr_Cnfg_LosSgnlDly_Mpu.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_CrnkThtCnt_Mpu_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_CrnkThtCnt_Mpu.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_CrnkThtCnt_Mpu.Value = CInt(NumUpDwn_Cnfg_CrnkThtCnt_Mpu.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_CrnkThtCnt_Mpu_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_CrnkThtCnt_Mpu.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_CrnkThtCnt_Mpu.Value = TrckBr_Cnfg_CrnkThtCnt_Mpu.Value
        End If
    End Sub

    ''' <summary>
    ''' Keeps the four battery limits strictly ordered: low shutdown, then low warning, then high
    ''' warning, then high shutdown. When the edited value reaches or passes a neighbour, that
    ''' neighbour is moved past it by 0.1 per place of distance in that order. Each move raises the
    ''' neighbour's ValueChanged, re-entering this handler for that control, which syncs its bar and
    ''' checks its own neighbours in turn.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_BatLim_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_WrnLVLim_Bat.ValueChanged, NumUpDwn_Cnfg_WrnHVLim_Bat.ValueChanged, NumUpDwn_Cnfg_ShtDwnLVLim_Bat.ValueChanged, NumUpDwn_Cnfg_ShtDwnHVLim_Bat.ValueChanged
        Dim NumUpDwn As NumericUpDown
        Dim NumUpDwnVal As Double
        Dim NumUpDwnName As String

        If AllEvntEnb = True Then
            NumUpDwn = sender
            NumUpDwnVal = NumUpDwn.Value
            NumUpDwnName = NumUpDwn.Name
            If NumUpDwnName = "NumUpDwn_Cnfg_ShtDwnLVLim_Bat" Then
                TrckBr_Cnfg_ShtDwnLVLim_Bat.Value = NumUpDwnVal * 10
                ' Example: with limits 11.0, 11.5, 14.0, 15.0, setting low shutdown to 12.0 pushes
                ' low warning to 12.1. The nested call for 12.1 finds 14.0 and 15.0 still above it
                ' and 12.0 still below it, so nothing else moves.
                If NumUpDwnVal >= NumUpDwn_Cnfg_WrnLVLim_Bat.Value Then
                    ' The pushed value must lie within the neighbour's Minimum and Maximum, and
                    ' the scaled value within its bar's range. Both setters throw
                    ' ArgumentOutOfRangeException otherwise.
                    NumUpDwn_Cnfg_WrnLVLim_Bat.Value = NumUpDwnVal + 0.1
                End If
                If NumUpDwnVal >= NumUpDwn_Cnfg_WrnHVLim_Bat.Value Then
                    NumUpDwn_Cnfg_WrnHVLim_Bat.Value = NumUpDwnVal + 0.2
                End If
                If NumUpDwnVal >= NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value Then
                    NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value = NumUpDwnVal + 0.3
                End If
            ElseIf NumUpDwnName = "NumUpDwn_Cnfg_WrnLVLim_Bat" Then
                TrckBr_Cnfg_WrnLVLim_Bat.Value = NumUpDwnVal * 10
                If NumUpDwnVal >= NumUpDwn_Cnfg_WrnHVLim_Bat.Value Then
                    NumUpDwn_Cnfg_WrnHVLim_Bat.Value = NumUpDwnVal + 0.1
                End If
                If NumUpDwnVal >= NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value Then
                    NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value = NumUpDwnVal + 0.2
                End If
                ' Lower neighbours are moved down rather than up. For example, lowering low
                ' warning to 10.8 while low shutdown is 11.0 sets low shutdown to 10.7.
                If NumUpDwnVal <= NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value Then
                    NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value = NumUpDwnVal - 0.1
                End If
            ElseIf NumUpDwnName = "NumUpDwn_Cnfg_WrnHVLim_Bat" Then
                TrckBr_Cnfg_WrnHVLim_Bat.Value = NumUpDwnVal * 10
                ' Upper and lower checks both run, so one edit to high warning can move limits on
                ' both sides of it, each through its own nested ValueChanged.
                If NumUpDwnVal >= NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value Then
                    NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value = NumUpDwnVal + 0.1
                End If
                If NumUpDwnVal <= NumUpDwn_Cnfg_WrnLVLim_Bat.Value Then
                    NumUpDwn_Cnfg_WrnLVLim_Bat.Value = NumUpDwnVal - 0.1
                End If
                If NumUpDwnVal <= NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value Then
                    NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value = NumUpDwnVal - 0.2
                End If
            ElseIf NumUpDwnName = "NumUpDwn_Cnfg_ShtDwnHVLim_Bat" Then
                TrckBr_Cnfg_ShtDwnHVLim_Bat.Value = NumUpDwnVal * 10
                ' Edits to the top limit only ever move the three limits below it downward, with
                ' offsets 0.1, 0.2 and 0.3 matching their distance from it.
                If NumUpDwnVal <= NumUpDwn_Cnfg_WrnHVLim_Bat.Value Then
                    NumUpDwn_Cnfg_WrnHVLim_Bat.Value = NumUpDwnVal - 0.1
                End If
                If NumUpDwnVal <= NumUpDwn_Cnfg_WrnLVLim_Bat.Value Then
                    NumUpDwn_Cnfg_WrnLVLim_Bat.Value = NumUpDwnVal - 0.2
                End If
                If NumUpDwnVal <= NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value Then
                    NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value = NumUpDwnVal - 0.3
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' No ordering logic here: each branch only writes a NumericUpDown. Its ValueChanged converts
    ''' back to the bar and applies the ordering rules above, which can also move other battery
    ''' bars.
    ''' </summary>
    Private Sub TrckBr_Cnfg_BatLim_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_WrnLVLim_Bat.Scroll, TrckBr_Cnfg_WrnHVLim_Bat.Scroll, TrckBr_Cnfg_ShtDwnLVLim_Bat.Scroll, TrckBr_Cnfg_ShtDwnHVLim_Bat.Scroll
        Dim Trck_Br As TrackBar
        Dim Trck_BrValue As Double
        Dim Trck_BrName As String

        If AllEvntEnb = True Then
            Trck_Br = sender
            Trck_BrValue = Trck_Br.Value
            Trck_BrName = Trck_Br.Name
            If Trck_BrName = "TrckBr_Cnfg_ShtDwnLVLim_Bat" Then
                NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value = Trck_BrValue / 10
            ElseIf Trck_BrName = "TrckBr_Cnfg_WrnLVLim_Bat" Then
                NumUpDwn_Cnfg_WrnLVLim_Bat.Value = Trck_BrValue / 10
            ElseIf Trck_BrName = "TrckBr_Cnfg_WrnHVLim_Bat" Then
                NumUpDwn_Cnfg_WrnHVLim_Bat.Value = Trck_BrValue / 10
            ElseIf Trck_BrName = "TrckBr_Cnfg_ShtDwnHVLim_Bat" Then
                NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value = Trck_BrValue / 10
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors this timer into NumUpDwn_Cnfg_BatVltFail_Tmr as well as the bar, in the same way as
    ''' the rpm failure timer.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_VFlTmr_Bat_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_VFlTmr_Bat.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_VFlTmr_Bat.Value = CInt(NumUpDwn_Cnfg_VFlTmr_Bat.Value)
            NumUpDwn_Cnfg_BatVltFail_Tmr.Value = NumUpDwn_Cnfg_VFlTmr_Bat.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_VFlTmr_Bat_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_VFlTmr_Bat.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_VFlTmr_Bat.Value = TrckBr_Cnfg_VFlTmr_Bat.Value
            NumUpDwn_Cnfg_BatVltFail_Tmr.Value = TrckBr_Cnfg_VFlTmr_Bat.Value
        End If
    End Sub

    ''' <summary>
    ''' Keeps the shutdown value at least 0.1 below the warning value, with both bars scaled by ten.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_ChrgFl_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_VFlWrn_Chrg.ValueChanged, NumUpDwn_Cnfg_VFlShtDwn_Chrg.ValueChanged
        Dim NumUpDwn As NumericUpDown
        Dim NumUpDwnVal As Double
        Dim NumUpDwnName As String

        If AllEvntEnb = True Then
            NumUpDwn = sender
            NumUpDwnVal = NumUpDwn.Value
            NumUpDwnName = NumUpDwn.Name
            If NumUpDwnName = "NumUpDwn_Cnfg_VFlShtDwn_Chrg" Then
                TrckBr_Cnfg_VFlShtDwn_Chrg.Value = NumUpDwnVal * 10
                ' For example, with warning at 12.0, setting shutdown to 12.0 raises warning to
                ' 12.1. The nested ValueChanged for warning finds shutdown below it and stops.
                If NumUpDwnVal >= NumUpDwn_Cnfg_VFlWrn_Chrg.Value Then
                    NumUpDwn_Cnfg_VFlWrn_Chrg.Value = NumUpDwnVal + 0.1
                End If
            ElseIf NumUpDwnName = "NumUpDwn_Cnfg_VFlWrn_Chrg" Then
                TrckBr_Cnfg_VFlWrn_Chrg.Value = NumUpDwnVal * 10
                If NumUpDwnVal <= NumUpDwn_Cnfg_VFlShtDwn_Chrg.Value Then
                    NumUpDwn_Cnfg_VFlShtDwn_Chrg.Value = NumUpDwnVal - 0.1
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets only the NumericUpDown; the ordering between the two values is applied by its
    ''' ValueChanged handler.
    ''' </summary>
    Private Sub TrckBr_Cnfg_ChrgFl_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_VFlWrn_Chrg.Scroll, TrckBr_Cnfg_VFlShtDwn_Chrg.Scroll
        Dim Trck_Br As TrackBar
        Dim Trck_BrValue As Double
        Dim Trck_BrName As String

        If AllEvntEnb = True Then
            Trck_Br = sender
            Trck_BrValue = Trck_Br.Value
            Trck_BrName = Trck_Br.Name
            If Trck_BrName = "TrckBr_Cnfg_VFlShtDwn_Chrg" Then
                NumUpDwn_Cnfg_VFlShtDwn_Chrg.Value = Trck_BrValue / 10
            ElseIf Trck_BrName = "TrckBr_Cnfg_VFlWrn_Chrg" Then
                NumUpDwn_Cnfg_VFlWrn_Chrg.Value = Trck_BrValue / 10
            End If
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_VFlDly_Chrg_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_VFlDly_Chrg.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_VFlDly_Chrg.Value = CInt(NumUpDwn_Cnfg_VFlDly_Chrg.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_VFlDly_Chrg_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_VFlDly_Chrg.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_VFlDly_Chrg.Value = TrckBr_Cnfg_VFlDly_Chrg.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_Vlt_CrnkCt_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Vlt_CrnkCt.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_Vlt_CrnkCt.Value = CInt(NumUpDwn_Cnfg_Vlt_CrnkCt.Value)
            ' RfrshDisplydVal runs after the bar is synced. Through the Scroll path it runs twice:
            ' once here via the raised ValueChanged and once directly.
            RfrshDisplydVal()
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Vlt_CrnkCt_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Vlt_CrnkCt.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_Vlt_CrnkCt.Value = TrckBr_Cnfg_Vlt_CrnkCt.Value
            RfrshDisplydVal()
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_Frq_CrnkCt_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Frq_CrnkCt.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_Frq_CrnkCt.Value = CInt(NumUpDwn_Cnfg_Frq_CrnkCt.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Frq_CrnkCt_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Frq_CrnkCt.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_Frq_CrnkCt.Value = TrckBr_Cnfg_Frq_CrnkCt.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_Rpm_CrnkCt_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Rpm_CrnkCt.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_Rpm_CrnkCt.Value = CInt(NumUpDwn_Cnfg_Rpm_CrnkCt.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Rpm_CrnkCt_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Rpm_CrnkCt.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_Rpm_CrnkCt.Value = TrckBr_Cnfg_Rpm_CrnkCt.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_ChrgVlt_CrnkCt_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_ChrgVlt_CrnkCt.ValueChanged
        If AllEvntEnb = True Then
            ' Bar stored at ten times the value. For example, 13.5 becomes 135, and the Scroll
            ' handler divides in Decimal to return 13.5 exactly.
            TrckBr_Cnfg_ChrgVlt_CrnkCt.Value = CInt(NumUpDwn_Cnfg_ChrgVlt_CrnkCt.Value * 10)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_ChrgVlt_CrnkCt_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_ChrgVlt_CrnkCt.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_ChrgVlt_CrnkCt.Value = CDec(TrckBr_Cnfg_ChrgVlt_CrnkCt.Value) / 10
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_Tmr_Crnk_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Tmr_Crnk.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_Tmr_Crnk.Value = CInt(NumUpDwn_Cnfg_Tmr_Crnk.Value)
            ' Mirrors the crank timer into NumUpDwn_Cnfg_Crnk_Tmr so both controls carry the same
            ' value.
            NumUpDwn_Cnfg_Crnk_Tmr.Value = NumUpDwn_Cnfg_Tmr_Crnk.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Tmr_Crnk_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Tmr_Crnk.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_Tmr_Crnk.Value = TrckBr_Cnfg_Tmr_Crnk.Value
            NumUpDwn_Cnfg_Crnk_Tmr.Value = TrckBr_Cnfg_Tmr_Crnk.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_RestTmr_Crnk_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_RestTmr_Crnk.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_RestTmr_Crnk.Value = CInt(NumUpDwn_Cnfg_RestTmr_Crnk.Value)
            ' Mirrors the rest timer into NumUpDwn_Cnfg_WtSqCrnk_Tmr; the Scroll handler below
            ' writes it again with the same value.
            NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value = NumUpDwn_Cnfg_RestTmr_Crnk.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_RestTmr_Crnk_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_RestTmr_Crnk.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_RestTmr_Crnk.Value = TrckBr_Cnfg_RestTmr_Crnk.Value
            NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value = TrckBr_Cnfg_RestTmr_Crnk.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_DlyOilPrs_CrnkC_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_DlyOilPrs_CrnkC.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_DlyOilPrs_CrnkC.Value = CInt(NumUpDwn_Cnfg_DlyOilPrs_CrnkC.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_DlyOilPrs_CrnkC_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_DlyOilPrs_CrnkC.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_DlyOilPrs_CrnkC.Value = TrckBr_Cnfg_DlyOilPrs_CrnkC.Value
        End If
    End Sub

    ''' <summary>
    ''' Keeps the two pump limits in whole units, with the low limit at least 1 below the high
    ''' limit. A move re-enters this handler for the other control, which syncs that control's bar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_PmpLim_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_LLim_Pmp.ValueChanged, NumUpDwn_Cnfg_HLim_Pmp.ValueChanged
        Dim NumUpDwn As NumericUpDown
        Dim NumUpDwnVal As Double
        Dim NumUpDwnName As String

        If AllEvntEnb = True Then
            NumUpDwn = sender
            NumUpDwnVal = NumUpDwn.Value
            NumUpDwnName = NumUpDwn.Name
            If NumUpDwnName = "NumUpDwn_Cnfg_LLim_Pmp" Then
                ' No scaling: Option Strict off narrows the Double straight to the bar's Integer.
                TrckBr_Cnfg_LLim_Pmp.Value = NumUpDwnVal
                ' For example, low and high both at 40 after raising low to 40: high becomes 41.
                If NumUpDwnVal >= NumUpDwn_Cnfg_HLim_Pmp.Value Then
                    NumUpDwn_Cnfg_HLim_Pmp.Value = NumUpDwnVal + 1
                End If
            ElseIf NumUpDwnName = "NumUpDwn_Cnfg_HLim_Pmp" Then
                TrckBr_Cnfg_HLim_Pmp.Value = NumUpDwnVal
                If NumUpDwnVal <= NumUpDwn_Cnfg_LLim_Pmp.Value Then
                    NumUpDwn_Cnfg_LLim_Pmp.Value = NumUpDwnVal - 1
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes the NumericUpDown only; its ValueChanged syncs the bar back and enforces the low/high
    ''' gap.
    ''' </summary>
    Private Sub TrckBr_Cnfg_PmpLim_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_LLim_Pmp.Scroll, TrckBr_Cnfg_HLim_Pmp.Scroll
        Dim Trck_Br As TrackBar
        Dim Trck_BrValue As Double
        Dim Trck_BrName As String

        If AllEvntEnb = True Then
            Trck_Br = sender
            Trck_BrValue = Trck_Br.Value
            Trck_BrName = Trck_Br.Name
            If Trck_BrName = "TrckBr_Cnfg_LLim_Pmp" Then
                NumUpDwn_Cnfg_LLim_Pmp.Value = Trck_BrValue
            ElseIf Trck_BrName = "TrckBr_Cnfg_HLim_Pmp" Then
                NumUpDwn_Cnfg_HLim_Pmp.Value = Trck_BrValue
            End If
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_Vlm_Tnk_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Vlm_Tnk.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_Vlm_Tnk.Value = CInt(NumUpDwn_Cnfg_Vlm_Tnk.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Vlm_Tnk_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Vlm_Tnk.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_Vlm_Tnk.Value = TrckBr_Cnfg_Vlm_Tnk.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_Hrly_Cnsmp_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Hrly_Cnsmp.ValueChanged
        If AllEvntEnb = True Then
            ' Bar holds ten times the value so one decimal place fits; for example, 2.5 per hour
            ' is stored as 25.
            TrckBr_Cnfg_Hrly_Cnsmp.Value = CInt(NumUpDwn_Cnfg_Hrly_Cnsmp.Value * 10)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Hrly_Cnsmp_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Hrly_Cnsmp.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_Hrly_Cnsmp.Value = CDec(TrckBr_Cnfg_Hrly_Cnsmp.Value) / 10
        End If
    End Sub

    ''' <summary>
    ''' Keeps the On value above the Off value by at least 1. Lowering On to or below Off drops Off,
    ''' and raising Off to or above On lifts On.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_ColrOnOff_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_TOn_Colr.ValueChanged, NumUpDwn_Cnfg_TOf_Colr.ValueChanged
        Dim NumUpDwn As NumericUpDown
        Dim NumUpDwnVal As Double
        Dim NumUpDwnName As String

        If AllEvntEnb = True Then
            NumUpDwn = sender
            NumUpDwnVal = NumUpDwn.Value
            NumUpDwnName = NumUpDwn.Name
            If NumUpDwnName = "NumUpDwn_Cnfg_TOn_Colr" Then
                TrckBr_Cnfg_TOn_Colr.Value = NumUpDwnVal
                If NumUpDwnVal <= NumUpDwn_Cnfg_TOf_Colr.Value Then
                    ' For example, setting On to 30 while Off is 35 sets Off to 29, and the nested
                    ' call for Off finds 29 below 30 and stops.
                    NumUpDwn_Cnfg_TOf_Colr.Value = NumUpDwnVal - 1
                End If
            ElseIf NumUpDwnName = "NumUpDwn_Cnfg_TOf_Colr" Then
                TrckBr_Cnfg_TOf_Colr.Value = NumUpDwnVal
                If NumUpDwnVal >= NumUpDwn_Cnfg_TOn_Colr.Value Then
                    NumUpDwn_Cnfg_TOn_Colr.Value = NumUpDwnVal + 1
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes the NumericUpDown only; its ValueChanged keeps the On-above-Off gap.
    ''' </summary>
    Private Sub TrckBr_Cnfg_ColrOnOff_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_TOn_Colr.Scroll, TrckBr_Cnfg_TOf_Colr.Scroll
        Dim Trck_Br As TrackBar
        Dim Trck_BrValue As Double
        Dim Trck_BrName As String

        If AllEvntEnb = True Then
            Trck_Br = sender
            Trck_BrValue = Trck_Br.Value
            Trck_BrName = Trck_Br.Name
            If Trck_BrName = "TrckBr_Cnfg_TOn_Colr" Then
                NumUpDwn_Cnfg_TOn_Colr.Value = Trck_BrValue
            ElseIf Trck_BrName = "TrckBr_Cnfg_TOf_Colr" Then
                NumUpDwn_Cnfg_TOf_Colr.Value = Trck_BrValue
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opposite ordering to the pair above: here the On value is kept at least 1 below the Off
    ''' value.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_HtrOnOff_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_TOn_Htr.ValueChanged, NumUpDwn_Cnfg_TOf_Htr.ValueChanged
        Dim NumUpDwn As NumericUpDown
        Dim NumUpDwnVal As Double
        Dim NumUpDwnName As String

        If AllEvntEnb = True Then
            NumUpDwn = sender
            NumUpDwnVal = NumUpDwn.Value
            NumUpDwnName = NumUpDwn.Name
            If NumUpDwnName = "NumUpDwn_Cnfg_TOn_Htr" Then
                TrckBr_Cnfg_TOn_Htr.Value = NumUpDwnVal
                If NumUpDwnVal >= NumUpDwn_Cnfg_TOf_Htr.Value Then
                    ' For example, setting On to 60 while Off is 55 sets Off to 61, and the nested
                    ' call for Off finds 61 above 60 and stops.
                    NumUpDwn_Cnfg_TOf_Htr.Value = NumUpDwnVal + 1
                End If
            ElseIf NumUpDwnName = "NumUpDwn_Cnfg_TOf_Htr" Then
                TrckBr_Cnfg_TOf_Htr.Value = NumUpDwnVal
                If NumUpDwnVal <= NumUpDwn_Cnfg_TOn_Htr.Value Then
                    NumUpDwn_Cnfg_TOn_Htr.Value = NumUpDwnVal - 1
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes the NumericUpDown only; its ValueChanged keeps the On-below-Off gap.
    ''' </summary>
    Private Sub TrckBr_Cnfg_HtrOnOff_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_TOn_Htr.Scroll, TrckBr_Cnfg_TOf_Htr.Scroll
        Dim Trck_Br As TrackBar
        Dim Trck_BrValue As Double
        Dim Trck_BrName As String

        If AllEvntEnb = True Then
            Trck_Br = sender
            Trck_BrValue = Trck_Br.Value
            Trck_BrName = Trck_Br.Name
            If Trck_BrName = "TrckBr_Cnfg_TOn_Htr" Then
                NumUpDwn_Cnfg_TOn_Htr.Value = Trck_BrValue
            ElseIf Trck_BrName = "TrckBr_Cnfg_TOf_Htr" Then
                NumUpDwn_Cnfg_TOf_Htr.Value = Trck_BrValue
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the overrun timer into NumUpDwn_Cnfg_ColFnOvrRn_Tmr as well as the bar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_OvrRnTmr_Fan_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_OvrRnTmr_Fan.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_OvrRnTmr_Fan.Value = CInt(NumUpDwn_Cnfg_OvrRnTmr_Fan.Value)
            NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value = NumUpDwn_Cnfg_OvrRnTmr_Fan.Value
        End If
    End Sub

    ''' <summary>
    ''' The first assignment's ValueChanged already updates the mirror, so the second write repeats
    ''' the same value.
    ''' </summary>
    Private Sub TrckBr_Cnfg_OvrRnTmr_Fan_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_OvrRnTmr_Fan.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_OvrRnTmr_Fan.Value = TrckBr_Cnfg_OvrRnTmr_Fan.Value
            NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value = TrckBr_Cnfg_OvrRnTmr_Fan.Value
        End If
    End Sub

End Class
End Namespace
