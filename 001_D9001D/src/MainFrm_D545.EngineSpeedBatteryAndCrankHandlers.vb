' Keeps each configuration setting's NumericUpDown and its paired TrackBar showing the same value.
' A fixed scale per pair lets the integer-only track bar hold tenths or halves. Each ValueChanged
' handler pushes the box value into the track bar, which does not raise Scroll when set from code,
' so the pair never loops. Each Scroll handler writes back into the box, which raises that box's
' ValueChanged and repeats the forward step with an unchanged value. Some pairs also copy their
' value into a second box, and the grouped limit handlers keep low and high thresholds in order by
' moving the neighbouring limit. Every handler does nothing while the shared flag AllEvntEnb is
' False, so code that loads values in bulk can clear it to stop this syncing.
Imports System.Math
Imports System.IO.Ports
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Drawing.Printing
Imports System.Drawing.Image
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Security.Permissions


Namespace D9001D
Partial Public Class MainFrm_D545
    Inherits Form

#Region "Event Codes"
    ''' <summary>
    ''' Tenths scale: the box value times 10 becomes the track bar position, so 2.5 maps to tick 25.
    ''' The track bar Minimum and Maximum must cover ten times the box's range, because setting
    ''' TrackBar.Value outside its range throws ArgumentOutOfRangeException.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnCntcUVCoil_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCntcUVCoil_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnCntcUVCoil_Tmr.Value = (NumUpDwn_Cnfg_GnCntcUVCoil_Tmr.Value * 10)
        End If
    End Sub
    ''' <summary>
    ''' Reverse of the tenths scale. Dividing by 10D keeps the result Decimal, so tick 25 becomes
    ''' exactly 2.5 rather than passing through a Double.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnCntcUVCoil_Tmr_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnCntcUVCoil_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnCntcUVCoil_Tmr.Value = (TrckBr_Cnfg_GnCntcUVCoil_Tmr.Value / 10D)
        End If
    End Sub
    ''' <summary>
    ''' Half-step scale: the track bar stores twice the box value, so 1.5 becomes tick 3 and each
    ''' tick is 0.5 in the box.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnCntcOpClFl_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCntcOpClFl_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnCntcOpClFl_Tmr.Value = (NumUpDwn_Cnfg_GnCntcOpClFl_Tmr.Value * 2)
        End If
    End Sub
    ''' <summary>
    ''' Multiplying by 0.5D is the inverse of the doubling above and stays in Decimal: tick 7 gives
    ''' 3.5.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnCntcOpClFl_Tmr_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnCntcOpClFl_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnCntcOpClFl_Tmr.Value = (TrckBr_Cnfg_GnCntcOpClFl_Tmr.Value * 0.5D)
        End If
    End Sub

    ''' <summary>
    ''' One-to-one pair whose value is also copied into NumUpDwn_Cnfg_GnRvPwTmr, so that box follows
    ''' any edit made through this pair. This handler does not carry edits made only in that second
    ''' box back here.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnRevPow_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnRevPow_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnRevPow_Tmr.Value = NumUpDwn_Cnfg_GnRevPow_Tmr.Value
            NumUpDwn_Cnfg_GnRvPwTmr.Value = NumUpDwn_Cnfg_GnRevPow_Tmr.Value
        End If
    End Sub
    ''' <summary>
    ''' When the value changes, setting the box raises its ValueChanged. That handler sets the track
    ''' bar to the position it already has and writes the mirror again with the same value.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnRevPow_Tmr_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnRevPow_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnRevPow_Tmr.Value = TrckBr_Cnfg_GnRevPow_Tmr.Value
            NumUpDwn_Cnfg_GnRvPwTmr.Value = TrckBr_Cnfg_GnRevPow_Tmr.Value
        End If
    End Sub
    ''' <summary>
    ''' Same one-to-one-with-mirror pattern as the pair above, feeding NumUpDwn_Cnfg_GnOvrLdTmr from
    ''' either control.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnOvrLd_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrLd_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnOvrLd_Tmr.Value = NumUpDwn_Cnfg_GnOvrLd_Tmr.Value
            NumUpDwn_Cnfg_GnOvrLdTmr.Value = NumUpDwn_Cnfg_GnOvrLd_Tmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnOvrLd_Tmr_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrLd_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnOvrLd_Tmr.Value = TrckBr_Cnfg_GnOvrLd_Tmr.Value
            NumUpDwn_Cnfg_GnOvrLdTmr.Value = TrckBr_Cnfg_GnOvrLd_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Plain one-to-one pair with no mirror, so the box and the track bar need the same Minimum and
    ''' Maximum.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLnWait_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLnWait_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnLnWait_Tmr.Value = NumUpDwn_Cnfg_GnLnWait_Tmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnLnWait_Tmr_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnLnWait_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnLnWait_Tmr.Value = TrckBr_Cnfg_GnLnWait_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' One-to-one pair mirrored into NumUpDwn_Cnfg_GnLdShAdDly.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdAd_Dly_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdAd_Dly.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnLdAd_Dly.Value = NumUpDwn_Cnfg_GnLdAd_Dly.Value
            NumUpDwn_Cnfg_GnLdShAdDly.Value = NumUpDwn_Cnfg_GnLdAd_Dly.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnLdAd_Dly_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnLdAd_Dly.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnLdAd_Dly.Value = TrckBr_Cnfg_GnLdAd_Dly.Value
            NumUpDwn_Cnfg_GnLdShAdDly.Value = TrckBr_Cnfg_GnLdAd_Dly.Value
        End If
    End Sub

    ''' <summary>
    ''' Mixed scale: the track bar gets twice the value, but the mirror NumUpDwn_Cnfg_GnLdShAdSbDly
    ''' gets the unscaled box value. So 4.5 gives tick 9 on the track bar and 4.5 in the mirror.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdAdSb_Dly_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdAdSb_Dly.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnLdAdSb_Dly.Value = (NumUpDwn_Cnfg_GnLdAdSb_Dly.Value * 2)
            NumUpDwn_Cnfg_GnLdShAdSbDly.Value = NumUpDwn_Cnfg_GnLdAdSb_Dly.Value
        End If
    End Sub
    ''' <summary>
    ''' Both boxes receive the halved tick, so tick 9 becomes 4.5 in each and the mirror matches the
    ''' box rather than the raw track bar position.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnLdAdSb_Dly_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnLdAdSb_Dly.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnLdAdSb_Dly.Value = (TrckBr_Cnfg_GnLdAdSb_Dly.Value / 2D)
            NumUpDwn_Cnfg_GnLdShAdSbDly.Value = (TrckBr_Cnfg_GnLdAdSb_Dly.Value / 2D)
        End If
    End Sub

    ''' <summary>
    ''' One handler serves all four engine speed limits and tells them apart by the sending
    ''' control's Name string. If a control is renamed in the designer, its Case no longer matches,
    ''' and with no Case Else its change then updates nothing.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_RpmLim_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_ShtDwnHLim_Rpm.ValueChanged, NumUpDwn_Cnfg_WrnHLim_Rpm.ValueChanged, NumUpDwn_Cnfg_WrnLLim_Rpm.ValueChanged, NumUpDwn_Cnfg_ShtDwnLLim_Rpm.ValueChanged
        If AllEvntEnb = True Then
            ' Assigning an Object to a NumericUpDown without a cast compiles only with Option
            ' Strict Off. Only the four listed NumericUpDown controls are wired to this event.
            Dim NumUpDwn As NumericUpDown = sender
            ' Holding the value as a Double means the times-10 product is rounded to the nearest
            ' integer when assigned to the track bar. For example, 150.3 becomes tick 1503.
            Dim NumUpDwnVal As Double = NumUpDwn.Value
            Select Case NumUpDwn.Name
                Case "NumUpDwn_Cnfg_ShtDwnLLim_Rpm"
                    TrckBr_Cnfg_ShtDwnLLim_Rpm.Value = (NumUpDwnVal * 10)
                    ' EngRpmLimLblSet receives 0 to 3 in the order shutdown low, warning low,
                    ' warning high, shutdown high, identifying which limit just changed.
                    EngRpmLimLblSet(0)
                Case "NumUpDwn_Cnfg_WrnLLim_Rpm"
                    TrckBr_Cnfg_WrnLLim_Rpm.Value = (NumUpDwnVal * 10)
                    EngRpmLimLblSet(1)
                Case "NumUpDwn_Cnfg_WrnHLim_Rpm"
                    TrckBr_Cnfg_WrnHLim_Rpm.Value = (NumUpDwnVal * 10)
                    EngRpmLimLblSet(2)
                Case "NumUpDwn_Cnfg_ShtDwnHLim_Rpm"
                    TrckBr_Cnfg_ShtDwnHLim_Rpm.Value = (NumUpDwnVal * 10)
                    EngRpmLimLblSet(3)
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Scroll counterpart of the handler above. Setting the box raises that ValueChanged handler,
    ''' which resets the same track bar position and calls EngRpmLimLblSet with the same index, so
    ''' that call happens twice per scroll with identical input.
    ''' </summary>
    Private Sub TrckBr_Cnfg_RpmLim_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_ShtDwnHLim_Rpm.Scroll, TrckBr_Cnfg_WrnHLim_Rpm.Scroll, TrckBr_Cnfg_WrnLLim_Rpm.Scroll, TrckBr_Cnfg_ShtDwnLLim_Rpm.Scroll
        If AllEvntEnb = True Then
            Dim TrckBr As TrackBar = sender
            ' Ticks are divided by 10 as a Double and converted to the box's Decimal on
            ' assignment: tick 1503 gives 150.3.
            Dim TrckBrVal As Double = TrckBr.Value
            Select Case TrckBr.Name
                Case "TrckBr_Cnfg_ShtDwnLLim_Rpm"
                    NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value = (TrckBrVal / 10)
                    EngRpmLimLblSet(0)
                Case "TrckBr_Cnfg_WrnLLim_Rpm"
                    NumUpDwn_Cnfg_WrnLLim_Rpm.Value = (TrckBrVal / 10)
                    EngRpmLimLblSet(1)
                Case "TrckBr_Cnfg_WrnHLim_Rpm"
                    NumUpDwn_Cnfg_WrnHLim_Rpm.Value = (TrckBrVal / 10)
                    EngRpmLimLblSet(2)
                Case "TrckBr_Cnfg_ShtDwnHLim_Rpm"
                    NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value = (TrckBrVal / 10)
                    EngRpmLimLblSet(3)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' One-to-one pair mirrored into NumUpDwn_Cnfg_RpmFail_Tmr from either control.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FlTmr_Rpm_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FlTmr_Rpm.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_FlTmr_Rpm.Value = NumUpDwn_Cnfg_FlTmr_Rpm.Value
            NumUpDwn_Cnfg_RpmFail_Tmr.Value = NumUpDwn_Cnfg_FlTmr_Rpm.Value
        End If

    End Sub
    Private Sub TrckBr_Cnfg_FlTmr_Rpm_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_FlTmr_Rpm.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_FlTmr_Rpm.Value = TrckBr_Cnfg_FlTmr_Rpm.Value
            NumUpDwn_Cnfg_RpmFail_Tmr.Value = TrckBr_Cnfg_FlTmr_Rpm.Value
        End If
    End Sub

    ''' <summary>
    ''' Tenths-scaled pair with no mirror and no limit checks.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_OvrSpdOvrSht_Rpm.Value = (NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm.Value * 10)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_OvrSpdOvrSht_Rpm_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_OvrSpdOvrSht_Rpm.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm.Value = (TrckBr_Cnfg_OvrSpdOvrSht_Rpm.Value / 10D)
        End If
    End Sub

    ''' <summary>
    ''' One-to-one pair, so both controls need matching ranges.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_LosSgnlDly_Mpu_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_LosSgnlDly_Mpu.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_LosSgnlDly_Mpu.Value = NumUpDwn_Cnfg_LosSgnlDly_Mpu.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_LosSgnlDly_Mpu_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_LosSgnlDly_Mpu.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_LosSgnlDly_Mpu.Value = TrckBr_Cnfg_LosSgnlDly_Mpu.Value
        End If

    End Sub

    ''' <summary>
    ''' Whole-number count pair mapped one-to-one, so the box needs zero decimal places to stay on
    ''' track bar positions.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_CrnkThtCnt_Mpu_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_CrnkThtCnt_Mpu.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_CrnkThtCnt_Mpu.Value = NumUpDwn_Cnfg_CrnkThtCnt_Mpu.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_CrnkThtCnt_Mpu_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_CrnkThtCnt_Mpu.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_CrnkThtCnt_Mpu.Value = TrckBr_Cnfg_CrnkThtCnt_Mpu.Value
        End If
    End Sub

    ''' <summary>
    ''' Keeps the four battery limits strictly ordered: shutdown low, then warning low, then warning
    ''' high, then shutdown high. When the edited limit reaches or crosses a neighbour, that
    ''' neighbour is moved past it by 0.1 for each position between them, so the gaps from the
    ''' edited value become 0.1, 0.2 and 0.3.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_BatLim_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_ShtDwnHVLim_Bat.ValueChanged, NumUpDwn_Cnfg_WrnHVLim_Bat.ValueChanged, NumUpDwn_Cnfg_ShtDwnLVLim_Bat.ValueChanged, NumUpDwn_Cnfg_WrnLVLim_Bat.ValueChanged
        If AllEvntEnb = True Then
            Dim NumUpDwn As NumericUpDown = sender
            Dim NumUpDwnVal As Double = NumUpDwn.Value
            Select Case NumUpDwn.Name
                Case "NumUpDwn_Cnfg_ShtDwnLVLim_Bat"
                    TrckBr_Cnfg_ShtDwnLVLim_Bat.Value = (NumUpDwnVal * 10)
                    ' Each check reads the neighbour's current value. Assigning a neighbour raises
                    ' its own ValueChanged, so that neighbour's handler runs its checks, and may
                    ' move further limits, before this handler reaches its next If.
                    If (NumUpDwnVal >= NumUpDwn_Cnfg_WrnLVLim_Bat.Value) = True Then
                        ' Worked example: with warning low 11.5, warning high 14.0 and shutdown
                        ' high 15.0, raising shutdown low to 12.0 sets warning low to 12.1 and
                        ' leaves the other two alone. A pushed value must lie within the
                        ' neighbour's Minimum and Maximum, or the assignment throws
                        ' ArgumentOutOfRangeException.
                        NumUpDwn_Cnfg_WrnLVLim_Bat.Value = (NumUpDwnVal + 0.1)
                    End If
                    If (NumUpDwnVal >= NumUpDwn_Cnfg_WrnHVLim_Bat.Value) = True Then
                        NumUpDwn_Cnfg_WrnHVLim_Bat.Value = (NumUpDwnVal + 0.2)
                    End If
                    If (NumUpDwnVal >= NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value) = True Then
                        NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value = (NumUpDwnVal + 0.3)
                    End If
                ' Warning low sits between the other three. It pushes both high limits up and the
                ' shutdown low limit down when any of them is reached.
                Case "NumUpDwn_Cnfg_WrnLVLim_Bat"
                    TrckBr_Cnfg_WrnLVLim_Bat.Value = (NumUpDwnVal * 10)
                    If (NumUpDwnVal >= NumUpDwn_Cnfg_WrnHVLim_Bat.Value) = True Then
                        NumUpDwn_Cnfg_WrnHVLim_Bat.Value = (NumUpDwnVal + 0.1)
                    End If
                    If (NumUpDwnVal >= NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value) = True Then
                        NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value = (NumUpDwnVal + 0.2)
                    End If
                    ' Using <= counts equal values as a crossing. Setting warning low to 11.0
                    ' while shutdown low is 11.0 moves shutdown low to 10.9.
                    If (NumUpDwnVal <= NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value) = True Then
                        NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value = (NumUpDwnVal - 0.1)
                    End If
                ' Warning high pushes shutdown high up by 0.1 and pushes the two low limits down
                ' by 0.1 and 0.2 when they reach or exceed it.
                Case "NumUpDwn_Cnfg_WrnHVLim_Bat"
                    TrckBr_Cnfg_WrnHVLim_Bat.Value = (NumUpDwnVal * 10)
                    If (NumUpDwnVal >= NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value) = True Then
                        NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value = (NumUpDwnVal + 0.1)
                    End If
                    If (NumUpDwnVal <= NumUpDwn_Cnfg_WrnLVLim_Bat.Value) = True Then
                        NumUpDwn_Cnfg_WrnLVLim_Bat.Value = (NumUpDwnVal - 0.1)
                    End If
                    If (NumUpDwnVal <= NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value) = True Then
                        NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value = (NumUpDwnVal - 0.2)
                    End If

                ' Shutdown high is the top limit, so every check pushes a lower limit down, with
                ' offsets growing 0.1, 0.2, 0.3 toward shutdown low. For example, lowering it to
                ' 13.0 while warning high is 14.0 sets warning high to 12.9.
                Case "NumUpDwn_Cnfg_ShtDwnHVLim_Bat"
                    TrckBr_Cnfg_ShtDwnHVLim_Bat.Value = (NumUpDwnVal * 10)
                    If (NumUpDwnVal <= NumUpDwn_Cnfg_WrnHVLim_Bat.Value) = True Then
                        NumUpDwn_Cnfg_WrnHVLim_Bat.Value = (NumUpDwnVal - 0.1)
                    End If
                    If (NumUpDwnVal <= NumUpDwn_Cnfg_WrnLVLim_Bat.Value) = True Then
                        NumUpDwn_Cnfg_WrnLVLim_Bat.Value = (NumUpDwnVal - 0.2)
                    End If
                    If (NumUpDwnVal <= NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value) = True Then
                        NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value = (NumUpDwnVal - 0.3)
                    End If

            End Select
        End If
    End Sub
    ''' <summary>
    ''' Only converts ticks back to tenths. The ordering checks are not repeated because the box
    ''' assignment raises the ValueChanged handler above, which enforces them.
    ''' </summary>
    Private Sub TrckBr_Cnfg_BatLim_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_ShtDwnHVLim_Bat.Scroll, TrckBr_Cnfg_WrnHVLim_Bat.Scroll, TrckBr_Cnfg_ShtDwnLVLim_Bat.Scroll, TrckBr_Cnfg_WrnLVLim_Bat.Scroll
        If AllEvntEnb = True Then
            Dim TrckBr As TrackBar = sender
            Dim TrckBrVal As Double = TrckBr.Value
            Select Case TrckBr.Name
                Case "TrckBr_Cnfg_ShtDwnLVLim_Bat"
                    NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value = (TrckBrVal / 10)
                Case "TrckBr_Cnfg_WrnLVLim_Bat"
                    NumUpDwn_Cnfg_WrnLVLim_Bat.Value = (TrckBrVal / 10)
                Case "TrckBr_Cnfg_WrnHVLim_Bat"
                    NumUpDwn_Cnfg_WrnHVLim_Bat.Value = (TrckBrVal / 10)
                Case "TrckBr_Cnfg_ShtDwnHVLim_Bat"
                    NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value = (TrckBrVal / 10)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' One-to-one pair mirrored into NumUpDwn_Cnfg_BatVltFail_Tmr.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_VFlTmr_Bat_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_VFlTmr_Bat.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_VFlTmr_Bat.Value = NumUpDwn_Cnfg_VFlTmr_Bat.Value
            NumUpDwn_Cnfg_BatVltFail_Tmr.Value = NumUpDwn_Cnfg_VFlTmr_Bat.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_VFlTmr_Bat_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_VFlTmr_Bat.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_VFlTmr_Bat.Value = TrckBr_Cnfg_VFlTmr_Bat.Value
            NumUpDwn_Cnfg_BatVltFail_Tmr.Value = TrckBr_Cnfg_VFlTmr_Bat.Value
        End If
    End Sub

    ''' <summary>
    ''' Two-limit form of the battery ordering rule: the shutdown value must stay below the warning
    ''' value, and whichever one is edited pushes the other 0.1 away.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_ChrgFl_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_VFlWrn_Chrg.ValueChanged, NumUpDwn_Cnfg_VFlShtDwn_Chrg.ValueChanged
        If AllEvntEnb = True Then
            Dim NumUpDwn As NumericUpDown = sender
            Dim NumUpDwnVal As Double = NumUpDwn.Value
            Select Case NumUpDwn.Name
                Case "NumUpDwn_Cnfg_VFlShtDwn_Chrg"
                    TrckBr_Cnfg_VFlShtDwn_Chrg.Value = (NumUpDwnVal * 10)
                    ' For example, raising shutdown to 10.0 while warning is 9.5 sets warning to
                    ' 10.1.
                    If (NumUpDwnVal >= NumUpDwn_Cnfg_VFlWrn_Chrg.Value) = True Then
                        NumUpDwn_Cnfg_VFlWrn_Chrg.Value = (NumUpDwnVal + 0.1)
                    End If
                Case "NumUpDwn_Cnfg_VFlWrn_Chrg"
                    TrckBr_Cnfg_VFlWrn_Chrg.Value = (NumUpDwnVal * 10)
                    ' The opposite direction: lowering warning to 9.0 while shutdown is 9.2 sets
                    ' shutdown to 8.9.
                    If (NumUpDwnVal <= NumUpDwn_Cnfg_VFlShtDwn_Chrg.Value) = True Then
                        NumUpDwn_Cnfg_VFlShtDwn_Chrg.Value = (NumUpDwnVal - 0.1)
                    End If

            End Select
        End If
    End Sub
    ''' <summary>
    ''' Tick-to-tenths conversion only; the chained ValueChanged of the box enforces the ordering.
    ''' </summary>
    Private Sub TrckBr_Cnfg_ChrgFl_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_VFlShtDwn_Chrg.Scroll, TrckBr_Cnfg_VFlWrn_Chrg.Scroll
        If AllEvntEnb = True Then
            Dim TrckBr As TrackBar = sender
            Dim TrckBrVal As Double = TrckBr.Value
            Select Case TrckBr.Name
                Case "TrckBr_Cnfg_VFlShtDwn_Chrg"
                    NumUpDwn_Cnfg_VFlShtDwn_Chrg.Value = (TrckBrVal / 10)
                Case "TrckBr_Cnfg_VFlWrn_Chrg"
                    NumUpDwn_Cnfg_VFlWrn_Chrg.Value = (TrckBrVal / 10)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' One-to-one pair with no mirror.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_VFlDly_Chrg_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_VFlDly_Chrg.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_VFlDly_Chrg.Value = NumUpDwn_Cnfg_VFlDly_Chrg.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_VFlDly_Chrg_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_VFlDly_Chrg.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_VFlDly_Chrg.Value = TrckBr_Cnfg_VFlDly_Chrg.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_Vlt_CrnkCt_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Vlt_CrnkCt.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_Vlt_CrnkCt.Value = NumUpDwn_Cnfg_Vlt_CrnkCt.Value
            ' RfrshDisplydVal runs after the track bar update, once both controls already hold the
            ' new value.
            RfrshDisplydVal()
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Vlt_CrnkCt_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_Vlt_CrnkCt.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_Vlt_CrnkCt.Value = TrckBr_Cnfg_Vlt_CrnkCt.Value
            ' On this path RfrshDisplydVal runs here and again through the box's chained
            ' ValueChanged.
            RfrshDisplydVal()
        End If
    End Sub

    ''' <summary>
    ''' One-to-one pair, so both controls need matching ranges.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Frq_CrnkCt_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Frq_CrnkCt.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_Frq_CrnkCt.Value = NumUpDwn_Cnfg_Frq_CrnkCt.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Frq_CrnkCt_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_Frq_CrnkCt.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_Frq_CrnkCt.Value = TrckBr_Cnfg_Frq_CrnkCt.Value
        End If
    End Sub

    ''' <summary>
    ''' One-to-one pair, so both controls need matching ranges.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Rpm_CrnkCt_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Rpm_CrnkCt.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_Rpm_CrnkCt.Value = NumUpDwn_Cnfg_Rpm_CrnkCt.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Rpm_CrnkCt_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_Rpm_CrnkCt.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_Rpm_CrnkCt.Value = TrckBr_Cnfg_Rpm_CrnkCt.Value
        End If
    End Sub

    ''' <summary>
    ''' Tenths-scaled pair: 13.5 maps to tick 135, and the Scroll handler below divides by 10D to
    ''' get back.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_ChrgVlt_CrnkCt_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_ChrgVlt_CrnkCt.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_ChrgVlt_CrnkCt.Value = (NumUpDwn_Cnfg_ChrgVlt_CrnkCt.Value * 10)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_ChrgVlt_CrnkCt_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_ChrgVlt_CrnkCt.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_ChrgVlt_CrnkCt.Value = (TrckBr_Cnfg_ChrgVlt_CrnkCt.Value / 10D)
        End If
    End Sub

    ''' <summary>
    ''' One-to-one pair mirrored into NumUpDwn_Cnfg_Crnk_Tmr.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Tmr_Crnk_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Tmr_Crnk.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_Tmr_Crnk.Value = NumUpDwn_Cnfg_Tmr_Crnk.Value
            NumUpDwn_Cnfg_Crnk_Tmr.Value = NumUpDwn_Cnfg_Tmr_Crnk.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Tmr_Crnk_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_Tmr_Crnk.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_Tmr_Crnk.Value = TrckBr_Cnfg_Tmr_Crnk.Value
            NumUpDwn_Cnfg_Crnk_Tmr.Value = TrckBr_Cnfg_Tmr_Crnk.Value
        End If
    End Sub

    ''' <summary>
    ''' One-to-one pair mirrored into NumUpDwn_Cnfg_WtSqCrnk_Tmr.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_RestTmr_Crnk_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_RestTmr_Crnk.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_RestTmr_Crnk.Value = NumUpDwn_Cnfg_RestTmr_Crnk.Value
            NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value = NumUpDwn_Cnfg_RestTmr_Crnk.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_RestTmr_Crnk_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_RestTmr_Crnk.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_RestTmr_Crnk.Value = TrckBr_Cnfg_RestTmr_Crnk.Value
            NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value = TrckBr_Cnfg_RestTmr_Crnk.Value
        End If
    End Sub

    ''' <summary>
    ''' One-to-one pair with no mirror.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_DlyOilPrs_CrnkC_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_DlyOilPrs_CrnkC.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_DlyOilPrs_CrnkC.Value = NumUpDwn_Cnfg_DlyOilPrs_CrnkC.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_DlyOilPrs_CrnkC_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_DlyOilPrs_CrnkC.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_DlyOilPrs_CrnkC.Value = TrckBr_Cnfg_DlyOilPrs_CrnkC.Value
        End If
    End Sub

    ''' <summary>
    ''' Pump limits use whole-number steps with no scaling, and the low limit is kept at least 1
    ''' below the high limit.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_PmpLim_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_HLim_Pmp.ValueChanged, NumUpDwn_Cnfg_LLim_Pmp.ValueChanged
        If AllEvntEnb = True Then
            Dim NumUpDwn As NumericUpDown = sender
            Dim NumUpDwnVal As Double = NumUpDwn.Value
            Select Case NumUpDwn.Name
                Case "NumUpDwn_Cnfg_LLim_Pmp"
                    TrckBr_Cnfg_LLim_Pmp.Value = NumUpDwnVal
                    ' For example, raising the low limit to 80 while the high limit is 80 sets the
                    ' high limit to 81. That value must be within its Maximum.
                    If (NumUpDwnVal >= NumUpDwn_Cnfg_HLim_Pmp.Value) = True Then
                        NumUpDwn_Cnfg_HLim_Pmp.Value = (NumUpDwnVal + 1)
                    End If
                Case "NumUpDwn_Cnfg_HLim_Pmp"
                    TrckBr_Cnfg_HLim_Pmp.Value = NumUpDwnVal
                    ' Symmetric case: lowering the high limit to 20 while the low limit is 25 sets
                    ' the low limit to 19.
                    If (NumUpDwnVal <= NumUpDwn_Cnfg_LLim_Pmp.Value) = True Then
                        NumUpDwn_Cnfg_LLim_Pmp.Value = (NumUpDwnVal - 1)
                    End If
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Track bar values are already whole numbers, so they are copied unchanged; the chained
    ''' ValueChanged keeps low and high ordered.
    ''' </summary>
    Private Sub TrckBr_Cnfg_PmpLim_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_LLim_Pmp.Scroll, TrckBr_Cnfg_HLim_Pmp.Scroll
        If AllEvntEnb = True Then
            Dim TrckBr As TrackBar = sender
            Dim TrckBrVal As Double = TrckBr.Value
            Select Case TrckBr.Name
                Case "TrckBr_Cnfg_LLim_Pmp"
                    NumUpDwn_Cnfg_LLim_Pmp.Value = TrckBrVal
                Case "TrckBr_Cnfg_HLim_Pmp"
                    NumUpDwn_Cnfg_HLim_Pmp.Value = TrckBrVal
            End Select
        End If
    End Sub

    ''' <summary>
    ''' One-to-one pair with no mirror, so the box and the track bar need the same Minimum and
    ''' Maximum.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Vlm_Tnk_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Vlm_Tnk.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_Vlm_Tnk.Value = NumUpDwn_Cnfg_Vlm_Tnk.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Vlm_Tnk_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_Vlm_Tnk.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_Vlm_Tnk.Value = TrckBr_Cnfg_Vlm_Tnk.Value
        End If
    End Sub
#End Region
End Class
End Namespace
