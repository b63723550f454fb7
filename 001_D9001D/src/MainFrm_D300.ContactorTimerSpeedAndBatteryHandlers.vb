' Keeps each pair of NumericUpDown and TrackBar configuration controls showing the same setting,
' with each handler copying one control's value to its partner. Where the up-down allows
' fractional values, the track bar counts in finer integer steps (×2 or ×10). Every handler does
' nothing unless the shared AllEvntEnb flag is set, so other code can load values by clearing it
' first without starting the chain. Some handlers also copy the value into a second up-down. The
' rpm, battery and charger limit groups also move neighbouring limits so that the low shutdown,
' low warning, high warning and high shutdown values stay in strict order. Setting an up-down's
' Value in code raises its ValueChanged again, but setting a TrackBar's Value does not raise
' Scroll, so one edit can ripple through several up-down handlers and then stops.
Namespace D9001D
Partial Class MainFrm_D300
    Inherits System.Windows.Forms.Form

#Region "Line Configuration Parameters"
#Region "Line Control Settings"
#Region "Line CB Close Time Setting"
    ''' <summary>
    ''' The track bar counts half steps, so the up-down value is doubled. For example, 3.5 becomes
    ''' 7. The track bar's Minimum and Maximum must cover twice the up-down's range, or the
    ''' assignment throws ArgumentOutOfRangeException.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.ValueChanged
        ' Clearing AllEvntEnb turns off this handler and every other handler below, which lets
        ' values be set in bulk without the partners and limit checks reacting.
        If AllEvntEnb Then
            TrckBr_Cnfg_CntcOpnClsFl_Tmr2.Value = NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.Value * 2
        End If
    End Sub

    ''' <summary>
    ''' Dividing by the Decimal 2D keeps the result a Decimal, so 7 maps back to exactly 3.5.
    ''' Setting the up-down then raises its ValueChanged, which writes 7 back to the track bar
    ''' without raising Scroll again.
    ''' </summary>
    Private Sub TrckBr_Cnfg_CntcOpnClsFl_Tmr2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_CntcOpnClsFl_Tmr2.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.Value = TrckBr_Cnfg_CntcOpnClsFl_Tmr2.Value / 2D
        End If
    End Sub
#End Region
#End Region

#Region "Gen Asymmetric Limits Settings"
#Region "Line Voltage Hysteresis Setting"
    ''' <summary>
    ''' This is a one-to-one copy, so both controls must share the same Minimum and Maximum.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnVltHys_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnVltHys.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnVltHys.Value = NumUpDwn_Cnfg_GnVltHys.Value
            ' The partner is set before the refresh runs, so both controls already hold the new
            ' value at that point.
            RfrshDisplydVal() 'To refresh the displayed value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnVltHys_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnVltHys.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnVltHys.Value = TrckBr_Cnfg_GnVltHys.Value
            RfrshDisplydVal() 'To refresh the displayed value
        End If
    End Sub
#End Region

#Region "Line Voltage Fail Trip Delay Setting"
    ''' <summary>
    ''' Besides the track bar, the value is mirrored into NumUpDwn_Cnfg_GnVltFlTmr. That up-down
    ''' must accept the same range, and assigning it raises its own ValueChanged.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnVltFl_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnVltFl_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnVltFl_Tmr.Value = NumUpDwn_Cnfg_GnVltFl_Tmr.Value
            NumUpDwn_Cnfg_GnVltFlTmr.Value = NumUpDwn_Cnfg_GnVltFl_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' This is the reverse path: the dragged value goes to this setting's up-down and to the
    ''' mirrored up-down, both unscaled.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnVltFl_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnVltFl_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnVltFl_Tmr.Value = TrckBr_Cnfg_GnVltFl_Tmr.Value
            NumUpDwn_Cnfg_GnVltFlTmr.Value = TrckBr_Cnfg_GnVltFl_Tmr.Value
        End If
    End Sub
#End Region

#Region "Line Frequency Fail Trip Delay Setting"
    ''' <summary>
    ''' Works the same way as the voltage fail delay: a one-to-one copy to the track bar plus a
    ''' mirror into NumUpDwn_Cnfg_GnFrqFlTmr.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnFrqFl_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnFrqFl_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnFrqFl_Tmr.Value = NumUpDwn_Cnfg_GnFrqFl_Tmr.Value
            NumUpDwn_Cnfg_GnFrqFlTmr.Value = NumUpDwn_Cnfg_GnFrqFl_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnFrqFl_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnFrqFl_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnFrqFl_Tmr.Value = TrckBr_Cnfg_GnFrqFl_Tmr.Value
            NumUpDwn_Cnfg_GnFrqFlTmr.Value = TrckBr_Cnfg_GnFrqFl_Tmr.Value
        End If
    End Sub
#End Region

#Region "Gen Contactor Transition Time Setting"
    ''' <summary>
    ''' The track bar counts tenths. For example, 1.5 becomes 15. Any finer fraction is rounded when
    ''' the Decimal product is converted to the Integer Value.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnCntcTrns_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCntcTrns_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnCntcTrns_Tmr.Value = NumUpDwn_Cnfg_GnCntcTrns_Tmr.Value * 10
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnCntcTrns_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnCntcTrns_Tmr.Scroll
        If AllEvntEnb Then
            ' Divides 15 by 10D to get exactly 1.5 back as a Decimal for the up-down.
            NumUpDwn_Cnfg_GnCntcTrns_Tmr.Value = TrckBr_Cnfg_GnCntcTrns_Tmr.Value / 10D
        End If
    End Sub
#End Region

#Region "Gen CB Close Pulse"
    ''' <summary>
    ''' Same tenths scaling as the transition time: 0.3 maps to 3 on the track bar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnCntcClPls_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCntcClPls_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnCntcClPls_Tmr.Value = NumUpDwn_Cnfg_GnCntcClPls_Tmr.Value * 10
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnCntcClPls_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnCntcClPls_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnCntcClPls_Tmr.Value = TrckBr_Cnfg_GnCntcClPls_Tmr.Value / 10D
        End If
    End Sub
#End Region

#Region "Gen CB Open Pulse"
    ''' <summary>
    ''' Same tenths scaling: the up-down value times 10 becomes the track bar position.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnCntcOpPls_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCntcOpPls_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnCntcOpPls_Tmr.Value = NumUpDwn_Cnfg_GnCntcOpPls_Tmr.Value * 10
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnCntcOpPls_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnCntcOpPls_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnCntcOpPls_Tmr.Value = TrckBr_Cnfg_GnCntcOpPls_Tmr.Value / 10D
        End If
    End Sub
#End Region

#Region "Gen Under Voltage Coil Sensing Delay"
    ''' <summary>
    ''' Same tenths scaling: the up-down value times 10 becomes the track bar position.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnCntcUVCoil_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCntcUVCoil_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnCntcUVCoil_Tmr.Value = NumUpDwn_Cnfg_GnCntcUVCoil_Tmr.Value * 10
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnCntcUVCoil_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnCntcUVCoil_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnCntcUVCoil_Tmr.Value = TrckBr_Cnfg_GnCntcUVCoil_Tmr.Value / 10D
        End If
    End Sub
#End Region

#Region "Gen CB Open/Close Fail Delay"
    ''' <summary>
    ''' Half-step scaling again, so 2.5 becomes 5 on the track bar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnCntcOpClFl_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCntcOpClFl_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnCntcOpClFl_Tmr.Value = NumUpDwn_Cnfg_GnCntcOpClFl_Tmr.Value * 2
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnCntcOpClFl_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnCntcOpClFl_Tmr.Scroll
        If AllEvntEnb Then
            ' Multiplying by 0.5D is the same as dividing by 2D. For example, 5 becomes 2.5.
            NumUpDwn_Cnfg_GnCntcOpClFl_Tmr.Value = TrckBr_Cnfg_GnCntcOpClFl_Tmr.Value * 0.5D
        End If
    End Sub
#End Region

#Region "Generator Reverse Power"
    ''' <summary>
    ''' Copies one to one into the track bar and mirrors the value into NumUpDwn_Cnfg_GnRvPwTmr,
    ''' which must allow the same range.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnRevPow_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnRevPow_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnRevPow_Tmr.Value = NumUpDwn_Cnfg_GnRevPow_Tmr.Value
            NumUpDwn_Cnfg_GnRvPwTmr.Value = NumUpDwn_Cnfg_GnRevPow_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnRevPow_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnRevPow_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnRevPow_Tmr.Value = TrckBr_Cnfg_GnRevPow_Tmr.Value
            NumUpDwn_Cnfg_GnRvPwTmr.Value = TrckBr_Cnfg_GnRevPow_Tmr.Value
        End If
    End Sub
#End Region

#Region "Generator Over-Load Threshold Trip Time"
    ''' <summary>
    ''' Copies one to one into the track bar and mirrors the value into NumUpDwn_Cnfg_GnOvrLdTmr.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnOvrLd_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrLd_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnOvrLd_Tmr.Value = NumUpDwn_Cnfg_GnOvrLd_Tmr.Value
            NumUpDwn_Cnfg_GnOvrLdTmr.Value = NumUpDwn_Cnfg_GnOvrLd_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrLd_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrLd_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnOvrLd_Tmr.Value = TrckBr_Cnfg_GnOvrLd_Tmr.Value
            NumUpDwn_Cnfg_GnOvrLdTmr.Value = TrckBr_Cnfg_GnOvrLd_Tmr.Value
        End If
    End Sub
#End Region
#End Region

#Region "Line Loading Settings"
#Region "Line Loading Wait Time Setting"
    ''' <summary>
    ''' This is a plain one-to-one copy with no mirror and no scaling.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLnWait_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLnWait_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnLnWait_Tmr.Value = NumUpDwn_Cnfg_GnLnWait_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnLnWait_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnLnWait_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnLnWait_Tmr.Value = TrckBr_Cnfg_GnLnWait_Tmr.Value
        End If
    End Sub
#End Region

#Region "Line Load Add Delay Setting"
    ''' <summary>
    ''' The copy goes to the track bar and also to NumUpDwn_Cnfg_GnLdShAdDly, unscaled.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdAd_Dly_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdAd_Dly.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnLdAd_Dly.Value = NumUpDwn_Cnfg_GnLdAd_Dly.Value
            NumUpDwn_Cnfg_GnLdShAdDly.Value = NumUpDwn_Cnfg_GnLdAd_Dly.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnLdAd_Dly_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnLdAd_Dly.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnLdAd_Dly.Value = TrckBr_Cnfg_GnLdAd_Dly.Value
            NumUpDwn_Cnfg_GnLdShAdDly.Value = TrckBr_Cnfg_GnLdAd_Dly.Value
        End If
    End Sub
#End Region

#Region "Line Load Add Step End Delay Setting"
    ''' <summary>
    ''' The track bar gets the doubled value, but the mirror up-down gets the unscaled one. For
    ''' example, 1.5 gives track bar 3 and mirror 1.5.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdAdSb_Dly_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdAdSb_Dly.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnLdAdSb_Dly.Value = NumUpDwn_Cnfg_GnLdAdSb_Dly.Value * 2
            NumUpDwn_Cnfg_GnLdShAdSbDly.Value = NumUpDwn_Cnfg_GnLdAdSb_Dly.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnLdAdSb_Dly_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnLdAdSb_Dly.Scroll
        If AllEvntEnb Then
            ' Both targets divide by 2D, so a track bar position of 3 puts 1.5 in both up-downs.
            NumUpDwn_Cnfg_GnLdAdSb_Dly.Value = TrckBr_Cnfg_GnLdAdSb_Dly.Value / 2D
            NumUpDwn_Cnfg_GnLdShAdSbDly.Value = TrckBr_Cnfg_GnLdAdSb_Dly.Value / 2D
        End If
    End Sub
#End Region
#End Region

#Region "Engine Settings"
#Region "Engine RPM Limit Settings"
    ''' <summary>
    ''' One handler serves all four rpm limit up-downs. Each limit is pushed in order low shutdown
    ''' &lt; low warning &lt; high warning &lt; high shutdown. Because each forced assignment raises
    ''' that control's ValueChanged, nested calls finish the ordering. Worked example: limits 10.0,
    ''' 12.0, 13.0, 14.0; setting low shutdown to 14.0 pushes low warning to 14.1. That nested call
    ''' pushes high warning to 14.2, which pushes high shutdown to 14.3. The outer checks then see
    ''' the already-raised values and change nothing.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_RpmLim_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_ShtDwnHLim_Rpm.ValueChanged, NumUpDwn_Cnfg_WrnHLim_Rpm.ValueChanged, NumUpDwn_Cnfg_WrnLLim_Rpm.ValueChanged, NumUpDwn_Cnfg_ShtDwnLLim_Rpm.ValueChanged
        If AllEvntEnb Then
            ' The sender is the up-down that changed. The Case strings below must match the
            ' controls' Name properties exactly, or no branch runs.
            Dim Nmrc As NumericUpDown = CType(sender, NumericUpDown)
            ' The Decimal value is converted to Double here. The ±0.1 arithmetic below is done in
            ' Double and converted back to Decimal when assigned.
            Dim NumVal As Double = Nmrc.Value
            Select Case Nmrc.Name
                Case "NumUpDwn_Cnfg_ShtDwnLLim_Rpm"
                    ' The rpm track bars count tenths, so 12.5 becomes 125.
                    TrckBr_Cnfg_ShtDwnLLim_Rpm.Value = NumVal * 10
                    ' The index passed to EngRpmLimLblSet runs from 0 to 3 in the same low-to-high
                    ' order as the four limits.
                    EngRpmLimLblSet(0)
                    ' Each higher limit that is not above the new low shutdown is moved above it.
                    ' The offsets 0.1, 0.2 and 0.3 leave one tenth between neighbours. Every
                    ' pushed value must stay within that up-down's Maximum, or the setter throws.
                    If NumVal >= NumUpDwn_Cnfg_WrnLLim_Rpm.Value Then
                        NumUpDwn_Cnfg_WrnLLim_Rpm.Value = NumVal + 0.1
                    End If
                    If NumVal >= NumUpDwn_Cnfg_WrnHLim_Rpm.Value Then
                        NumUpDwn_Cnfg_WrnHLim_Rpm.Value = NumVal + 0.2
                    End If
                    If NumVal >= NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value Then
                        NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value = NumVal + 0.3
                    End If
                ' A low warning sits in the middle. Higher limits are pushed up, and the low
                ' shutdown is pushed down if the new value is at or below it.
                Case "NumUpDwn_Cnfg_WrnLLim_Rpm"
                    TrckBr_Cnfg_WrnLLim_Rpm.Value = NumVal * 10
                    EngRpmLimLblSet(1)
                    If NumVal >= NumUpDwn_Cnfg_WrnHLim_Rpm.Value Then
                        NumUpDwn_Cnfg_WrnHLim_Rpm.Value = NumVal + 0.1
                    End If
                    If NumVal >= NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value Then
                        NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value = NumVal + 0.2
                    End If
                    ' Example: low shutdown 11.0; setting the low warning to 10.8 moves the low
                    ' shutdown to 10.7.
                    If NumVal <= NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value Then
                        NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value = NumVal - 0.1
                    End If
                ' A high warning pushes the high shutdown up by 0.1. It pushes the two lower
                ' limits down by 0.1 and 0.2 so they stay one tenth apart.
                Case "NumUpDwn_Cnfg_WrnHLim_Rpm"
                    TrckBr_Cnfg_WrnHLim_Rpm.Value = NumVal * 10
                    EngRpmLimLblSet(2)
                    If NumVal >= NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value Then
                        NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value = NumVal + 0.1
                    End If
                    If NumVal <= NumUpDwn_Cnfg_WrnLLim_Rpm.Value Then
                        NumUpDwn_Cnfg_WrnLLim_Rpm.Value = NumVal - 0.1
                    End If
                    If NumVal <= NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value Then
                        NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value = NumVal - 0.2
                    End If
                ' The high shutdown is the top limit, so this branch only pushes the three lower
                ' limits down, by 0.1, 0.2 and 0.3.
                Case "NumUpDwn_Cnfg_ShtDwnHLim_Rpm"
                    TrckBr_Cnfg_ShtDwnHLim_Rpm.Value = NumVal * 10
                    EngRpmLimLblSet(3)
                    If NumVal <= NumUpDwn_Cnfg_WrnHLim_Rpm.Value Then
                        NumUpDwn_Cnfg_WrnHLim_Rpm.Value = NumVal - 0.1
                    End If
                    If NumVal <= NumUpDwn_Cnfg_WrnLLim_Rpm.Value Then
                        NumUpDwn_Cnfg_WrnLLim_Rpm.Value = NumVal - 0.2
                    End If
                    If NumVal <= NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value Then
                        NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value = NumVal - 0.3
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' One handler serves all four rpm track bars. It only converts back from tenths; the ordering
    ''' checks run in the ValueChanged raised by the up-down assignment.
    ''' </summary>
    Private Sub TrckBr_Cnfg_RpmLim_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_ShtDwnHLim_Rpm.Scroll, TrckBr_Cnfg_WrnHLim_Rpm.Scroll, TrckBr_Cnfg_WrnLLim_Rpm.Scroll, TrckBr_Cnfg_ShtDwnLLim_Rpm.Scroll
        If AllEvntEnb Then
            Dim Trckbr As TrackBar = CType(sender, TrackBar)
            ' The Integer position is taken as a Double, so dividing by 10 gives a fraction such
            ' as 125 to 12.5 before it is converted to Decimal.
            Dim TrckbrVal As Double = Trckbr.Value()
            Select Case Trckbr.Name
                Case "TrckBr_Cnfg_ShtDwnLLim_Rpm"
                    NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value = TrckbrVal / 10
                    ' The label is set here after the nested ValueChanged handler has already run
                    ' for the same limit.
                    EngRpmLimLblSet(0)
                Case "TrckBr_Cnfg_WrnLLim_Rpm"
                    NumUpDwn_Cnfg_WrnLLim_Rpm.Value = TrckbrVal / 10
                    EngRpmLimLblSet(1)
                Case "TrckBr_Cnfg_WrnHLim_Rpm"
                    NumUpDwn_Cnfg_WrnHLim_Rpm.Value = TrckbrVal / 10
                    EngRpmLimLblSet(2)
                Case "TrckBr_Cnfg_ShtDwnHLim_Rpm"
                    NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value = TrckbrVal / 10
                    EngRpmLimLblSet(3)
            End Select
        End If
    End Sub
#End Region

#Region "Engine Run Fail Timer Settings"
    ''' <summary>
    ''' Copies one to one into the track bar and mirrors the value into NumUpDwn_Cnfg_RpmFail_Tmr.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FlTmr_Rpm_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FlTmr_Rpm.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_FlTmr_Rpm.Value = NumUpDwn_Cnfg_FlTmr_Rpm.Value
            NumUpDwn_Cnfg_RpmFail_Tmr.Value = NumUpDwn_Cnfg_FlTmr_Rpm.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_FlTmr_Rpm_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FlTmr_Rpm.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_FlTmr_Rpm.Value = TrckBr_Cnfg_FlTmr_Rpm.Value
            NumUpDwn_Cnfg_RpmFail_Tmr.Value = TrckBr_Cnfg_FlTmr_Rpm.Value
        End If
    End Sub
#End Region

#Region "Engine Speed Over-Shoot Over-Speed"
    ''' <summary>
    ''' The track bar counts tenths. For example, 2.5 becomes 25.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_OvrSpdOvrSht_Rpm.Value = NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm.Value * 10
        End If
    End Sub

    Private Sub TrckBr_Cnfg_OvrSpdOvrSht_Rpm_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_OvrSpdOvrSht_Rpm.Scroll
        If AllEvntEnb Then
            ' Converts back from tenths, so 25 becomes 2.5.
            NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm.Value = TrckBr_Cnfg_OvrSpdOvrSht_Rpm.Value / 10D

        End If
    End Sub
#End Region

#Region "Engine Loss Of MPU Signal Delay"
    ''' <summary>
    ''' This is a one-to-one copy, with both controls sharing the same range.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_LosSgnlDly_Mpu_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_LosSgnlDly_Mpu.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_LosSgnlDly_Mpu.Value = NumUpDwn_Cnfg_LosSgnlDly_Mpu.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_LosSgnlDly_Mpu_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_LosSgnlDly_Mpu.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_LosSgnlDly_Mpu.Value = TrckBr_Cnfg_LosSgnlDly_Mpu.Value
        End If
    End Sub
#End Region

#Region "Engine No. Of Crank Teeth Count"
    ''' <summary>
    ''' The tooth count is copied one to one, so both controls must allow the same whole-number
    ''' range.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_CrnkThtCnt_Mpu_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_CrnkThtCnt_Mpu.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_CrnkThtCnt_Mpu.Value = NumUpDwn_Cnfg_CrnkThtCnt_Mpu.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_CrnkThtCnt_Mpu_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_CrnkThtCnt_Mpu.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_CrnkThtCnt_Mpu.Value = TrckBr_Cnfg_CrnkThtCnt_Mpu.Value
        End If
    End Sub
#End Region

#End Region

#Region "Battery Settings"
#Region "Batery Voltage Limit Settings"
    ''' <summary>
    ''' Uses the same ordering scheme as the rpm limits for the four battery voltage limits, but
    ''' with no label update. Worked example: low shutdown 10.5, low warning 11.5, high shutdown
    ''' 15.0; setting the high warning to 11.0 moves the low warning to 10.9. The nested call for
    ''' 10.9 finds the low shutdown already below it, so the limits end at 10.5, 10.9, 11.0, 15.0.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_BatLim_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_ShtDwnHVLim_Bat.ValueChanged, NumUpDwn_Cnfg_WrnHVLim_Bat.ValueChanged, NumUpDwn_Cnfg_ShtDwnLVLim_Bat.ValueChanged, NumUpDwn_Cnfg_WrnLVLim_Bat.ValueChanged
        If AllEvntEnb Then
            ' Branch selection depends on the control's Name, so renaming an up-down in the
            ' designer needs the matching Case string changed as well.
            Dim Nmrc As NumericUpDown = CType(sender, NumericUpDown)
            Dim NumVal As Double = Nmrc.Value
            Select Case Nmrc.Name
                Case "NumUpDwn_Cnfg_ShtDwnLVLim_Bat"
                    ' The battery track bars count tenths, so 12.4 becomes 124.
                    TrckBr_Cnfg_ShtDwnLVLim_Bat.Value = NumVal * 10
                    ' Higher limits not above the new low shutdown are pushed to 0.1, 0.2 and 0.3
                    ' above it. Those values must fit within each up-down's Maximum.
                    If NumVal >= NumUpDwn_Cnfg_WrnLVLim_Bat.Value Then
                        NumUpDwn_Cnfg_WrnLVLim_Bat.Value = NumVal + 0.1
                    End If
                    If NumVal >= NumUpDwn_Cnfg_WrnHVLim_Bat.Value Then
                        NumUpDwn_Cnfg_WrnHVLim_Bat.Value = NumVal + 0.2
                    End If
                    If NumVal >= NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value Then
                        NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value = NumVal + 0.3
                    End If
                Case "NumUpDwn_Cnfg_WrnLVLim_Bat"
                    TrckBr_Cnfg_WrnLVLim_Bat.Value = NumVal * 10
                    If NumVal >= NumUpDwn_Cnfg_WrnHVLim_Bat.Value Then
                        NumUpDwn_Cnfg_WrnHVLim_Bat.Value = NumVal + 0.1
                    End If
                    If NumVal >= NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value Then
                        NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value = NumVal + 0.2
                    End If
                    ' Keeps the low shutdown one tenth below a low warning that has been lowered
                    ' onto or below it.
                    If NumVal <= NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value Then
                        NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value = NumVal - 0.1
                    End If
                Case "NumUpDwn_Cnfg_WrnHVLim_Bat"
                    TrckBr_Cnfg_WrnHVLim_Bat.Value = NumVal * 10
                    ' Pushes the high shutdown up by 0.1 and the two lower limits down by 0.1 and
                    ' 0.2.
                    If NumVal >= NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value Then
                        NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value = NumVal + 0.1
                    End If
                    If NumVal <= NumUpDwn_Cnfg_WrnLVLim_Bat.Value Then
                        NumUpDwn_Cnfg_WrnLVLim_Bat.Value = NumVal - 0.1
                    End If
                    If NumVal <= NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value Then
                        NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value = NumVal - 0.2
                    End If
                Case "NumUpDwn_Cnfg_ShtDwnHVLim_Bat"
                    TrckBr_Cnfg_ShtDwnHVLim_Bat.Value = NumVal * 10
                    ' As the top battery limit, the high shutdown only pushes the three lower
                    ' limits down, so each stays at least a tenth below it.
                    If NumVal <= NumUpDwn_Cnfg_WrnHVLim_Bat.Value Then
                        NumUpDwn_Cnfg_WrnHVLim_Bat.Value = NumVal - 0.1
                    End If
                    If NumVal <= NumUpDwn_Cnfg_WrnLVLim_Bat.Value Then
                        NumUpDwn_Cnfg_WrnLVLim_Bat.Value = NumVal - 0.2
                    End If
                    If NumVal <= NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value Then
                        NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value = NumVal - 0.3
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Converts a track bar position in tenths back to volts, for example 124 to 12.4. The
    ''' up-down's ValueChanged then applies the ordering.
    ''' </summary>
    Private Sub TrckBr_Cnfg_BatLim_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_ShtDwnHVLim_Bat.Scroll, TrckBr_Cnfg_WrnHVLim_Bat.Scroll, TrckBr_Cnfg_ShtDwnLVLim_Bat.Scroll, TrckBr_Cnfg_WrnLVLim_Bat.Scroll
        If AllEvntEnb Then
            Dim Trckbr As TrackBar = CType(sender, TrackBar)
            Dim TrckbrVal As Double = Trckbr.Value()
            Select Case Trckbr.Name
                Case "TrckBr_Cnfg_ShtDwnLVLim_Bat"
                    NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value = TrckbrVal / 10
                Case "TrckBr_Cnfg_WrnLVLim_Bat"
                    NumUpDwn_Cnfg_WrnLVLim_Bat.Value = TrckbrVal / 10
                Case "TrckBr_Cnfg_WrnHVLim_Bat"
                    NumUpDwn_Cnfg_WrnHVLim_Bat.Value = TrckbrVal / 10
                Case "TrckBr_Cnfg_ShtDwnHVLim_Bat"
                    NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value = TrckbrVal / 10
            End Select
        End If
    End Sub
#End Region

#Region "Battery Volt Fail Time Settings"
    ''' <summary>
    ''' Copies one to one into the track bar and mirrors the value into
    ''' NumUpDwn_Cnfg_BatVltFail_Tmr.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_VFlTmr_Bat_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_VFlTmr_Bat.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_VFlTmr_Bat.Value = NumUpDwn_Cnfg_VFlTmr_Bat.Value
            NumUpDwn_Cnfg_BatVltFail_Tmr.Value = NumUpDwn_Cnfg_VFlTmr_Bat.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_VFlTmr_Bat_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_VFlTmr_Bat.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_VFlTmr_Bat.Value = TrckBr_Cnfg_VFlTmr_Bat.Value
            NumUpDwn_Cnfg_BatVltFail_Tmr.Value = TrckBr_Cnfg_VFlTmr_Bat.Value
        End If
    End Sub
#End Region

#End Region

#Region "Battery Charger Settings"
#Region "Charger Volt Fail Limit Settings"
    ''' <summary>
    ''' The charger has only two limits, and the shutdown value is kept at least 0.1 below the
    ''' warning. Example: warning 11.0; setting the shutdown to 11.2 raises the warning to 11.3. The
    ''' nested warning call then finds the shutdown already below it.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_ChrgFl_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_VFlWrn_Chrg.ValueChanged, NumUpDwn_Cnfg_VFlShtDwn_Chrg.ValueChanged
        If AllEvntEnb Then
            Dim Nmrc As NumericUpDown = CType(sender, NumericUpDown)
            Dim NumVal As Double = Nmrc.Value
            Select Case Nmrc.Name
                Case "NumUpDwn_Cnfg_VFlShtDwn_Chrg"
                    ' The charger track bars count tenths, like the battery ones.
                    TrckBr_Cnfg_VFlShtDwn_Chrg.Value = NumVal * 10
                    If NumVal >= NumUpDwn_Cnfg_VFlWrn_Chrg.Value Then
                        NumUpDwn_Cnfg_VFlWrn_Chrg.Value = NumVal + 0.1
                    End If
                Case "NumUpDwn_Cnfg_VFlWrn_Chrg"
                    TrckBr_Cnfg_VFlWrn_Chrg.Value = NumVal * 10
                    ' A warning lowered to or below the shutdown pulls the shutdown down to one
                    ' tenth under it. For example, 10.0 gives 9.9.
                    If NumVal <= NumUpDwn_Cnfg_VFlShtDwn_Chrg.Value Then
                        NumUpDwn_Cnfg_VFlShtDwn_Chrg.Value = NumVal - 0.1
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Converts back from tenths. The ordering between warning and shutdown then runs in the
    ''' ValueChanged raised by the assignment.
    ''' </summary>
    Private Sub TrckBr_Cnfg_ChrgFl_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_VFlWrn_Chrg.Scroll, TrckBr_Cnfg_VFlShtDwn_Chrg.Scroll
        If AllEvntEnb Then
            Dim Trckbr As TrackBar = CType(sender, TrackBar)
            Dim TrckbrVal As Double = Trckbr.Value()
            Select Case Trckbr.Name
                Case "TrckBr_Cnfg_VFlShtDwn_Chrg"
                    NumUpDwn_Cnfg_VFlShtDwn_Chrg.Value = TrckbrVal / 10
                Case "TrckBr_Cnfg_VFlWrn_Chrg"
                    NumUpDwn_Cnfg_VFlWrn_Chrg.Value = TrckbrVal / 10
            End Select
        End If
    End Sub
#End Region

#Region "Charger Volt Fail Delay Settings"
    ''' <summary>
    ''' Copies the delay one to one into its track bar, so both controls need the same range.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_VFlDly_Chrg_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_VFlDly_Chrg.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_VFlDly_Chrg.Value = NumUpDwn_Cnfg_VFlDly_Chrg.Value
        End If
    End Sub
#End Region
#End Region

#End Region
End Class
End Namespace
