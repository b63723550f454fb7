' Keeps each configuration setting's NumericUpDown and TrackBar showing the same value in both
' directions. The handlers act only while AllEvntEnb is True, so code that loads values with the
' flag cleared does not start these cascades. Most pairs copy the value one-to-one, but the pairs
' with a tenth step store ten times the up-down value in the track bar, so 49.5 becomes 495. The
' grouped limit handlers also keep their limits strictly ascending by pushing neighbours a tenth
' apart, then call MainsFrqLimLblSet, GensVoltLimLblSet or GensFrqLimLblSet with the index of the
' changed limit. Setting an up-down's Value from code raises its ValueChanged, so a Scroll passes
' through the matching ValueChanged handler, which does the ordering. Setting a TrackBar's Value
' from code raises no Scroll, and that is what ends each round trip.
Option Strict Off
Option Explicit On
Namespace D9001D
Partial Public Class MainFrm_GB500
    Inherits System.Windows.Forms.Form

    '-------------------------------------------
    '           Configuration Tab
    '-------------------------------------------

    Private Sub TrckBr_Cnfg_MnVltFl_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TrckBr_Cnfg_MnVltFl.Scroll
        ' AllEvntEnb gates every handler here; while it is False, a value set from code changes
        ' only the control it is set on.
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_MnVltFl.Value = TrckBr_Cnfg_MnVltFl.Value
            ' The slider value also goes to NumUpDwn_Cnfg_MnVltFl_Tmr, so both up-downs stay equal
            ' to the slider position.
            NumUpDwn_Cnfg_MnVltFl_Tmr.Value = TrckBr_Cnfg_MnVltFl.Value
        End If
    End Sub

    ''' <summary>
    ''' Serves both mains frequency limits and keeps NumUpDwn_Cnfg_FrqLLim strictly below
    ''' NumUpDwn_Cnfg_FrqHLim by at least one 0.1 step.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MnFrqLim_ValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles NumUpDwn_Cnfg_FrqLLim.ValueChanged, NumUpDwn_Cnfg_FrqHLim.ValueChanged
        Dim Sender As NumericUpDown
        Dim tmpVal As Double
        Dim tmpName As String

        If AllEvntEnb = True Then

            ' DirectCast holds because only NumericUpDown events are listed in the Handles clause.
            ' The Name string picks the branch, so a renamed control matches neither branch and is
            ' silently ignored.
            Sender = DirectCast(eventSender, NumericUpDown)
            tmpVal = Sender.Value
            tmpName = Sender.Name

            If tmpName = "NumUpDwn_Cnfg_FrqLLim" Then
                ' Option Strict Off lets the Double product go into the Integer TrackBar.Value
                ' with rounding, so 49.5 becomes 495. The track bar's Minimum and Maximum must be
                ' ten times the up-down's, or the assignment throws ArgumentOutOfRangeException.
                TrckBr_Cnfg_FrqLLim.Value = (tmpVal * 10)
                If tmpVal >= NumUpDwn_Cnfg_FrqHLim.Value Then
                    ' Raising the upper limit re-enters this handler for NumUpDwn_Cnfg_FrqHLim
                    ' before MainsFrqLimLblSet(0) runs, and the cascade stops there because HLim
                    ' is now above LLim. For example, LLim 50.0 against HLim 49.8 gives HLim 50.1.
                    ' A result above HLim's Maximum throws.
                    NumUpDwn_Cnfg_FrqHLim.Value = tmpVal + 0.1
                End If
                MainsFrqLimLblSet(0)
            ElseIf tmpName = "NumUpDwn_Cnfg_FrqHLim" Then
                TrckBr_Cnfg_FrqHLim.Value = (tmpVal * 10)
                If tmpVal <= NumUpDwn_Cnfg_FrqLLim.Value Then
                    ' Mirror case: lowering HLim to 48.0 while LLim is 48.5 gives LLim 47.9.
                    ' LLim's own pass through this handler then updates its track bar and label.
                    NumUpDwn_Cnfg_FrqLLim.Value = tmpVal - 0.1
                End If
                MainsFrqLimLblSet(1)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Converts a slider position back to tenths for the up-down. Assigning the up-down raises
    ''' ValueChanged, which applies the ordering rules above before the label is set again here.
    ''' </summary>
    Private Sub TrckBr_Cnfg_MnFrqLim_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TrckBr_Cnfg_FrqLLim.Scroll, TrckBr_Cnfg_FrqHLim.Scroll
        Dim Sender As TrackBar
        Dim tmpVal As Double

        If AllEvntEnb = True Then
            Sender = DirectCast(eventSender, TrackBar)
            tmpVal = Sender.Value
            Select Case Sender.Name
                Case "TrckBr_Cnfg_FrqLLim"
                    ' For example, position 495 gives 49.5; the Double quotient becomes the
                    ' Decimal Value by implicit conversion.
                    NumUpDwn_Cnfg_FrqLLim.Value = tmpVal / 10
                    MainsFrqLimLblSet(0)
                Case "TrckBr_Cnfg_FrqHLim"
                    NumUpDwn_Cnfg_FrqHLim.Value = tmpVal / 10
                    MainsFrqLimLblSet(1)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Unscaled pair: the timer value goes to the track bar as is and is also copied into
    ''' NumUpDwn_Cnfg_MnFrqFl_Tmr, so both up-downs hold one setting.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FrqFlTmr_ValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles NumUpDwn_Cnfg_FrqFlTmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_FrqFlTmr.Value = NumUpDwn_Cnfg_FrqFlTmr.Value
            NumUpDwn_Cnfg_MnFrqFl_Tmr.Value = NumUpDwn_Cnfg_FrqFlTmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_FrqFlTmr_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TrckBr_Cnfg_FrqFlTmr.Scroll
        If AllEvntEnb = True Then
            ' Both up-downs take the slider value. The first one's ValueChanged writes the same
            ' value back to the slider, which raises no Scroll, so the exchange stops.
            NumUpDwn_Cnfg_FrqFlTmr.Value = TrckBr_Cnfg_FrqFlTmr.Value
            NumUpDwn_Cnfg_MnFrqFl_Tmr.Value = TrckBr_Cnfg_FrqFlTmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Unscaled pair: the up-down and track bar must share one range. The Decimal becomes the
    ''' Integer TrackBar.Value on copy, so any fraction is rounded away.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_RbwRfrsh_ValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles NumUpDwn_Cnfg_RbwRfrsh.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_RbwRfrsh.Value = NumUpDwn_Cnfg_RbwRfrsh.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_RbwRfrsh_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TrckBr_Cnfg_RbwRfrsh.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_RbwRfrsh.Value = TrckBr_Cnfg_RbwRfrsh.Value
        End If
    End Sub

    ''' <summary>
    ''' Same unscaled mirroring as the pair above; the two ranges must match or either assignment
    ''' throws.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_SNTP_RfrshRt_ValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles NumUpDwn_Cnfg_SNTP_RfrshRt.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_SNTP_RfrshRt.Value = NumUpDwn_Cnfg_SNTP_RfrshRt.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_SNTP_RfrshRt_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TrckBr_Cnfg_SNTP_RfrshRt.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_SNTP_RfrshRt.Value = TrckBr_Cnfg_SNTP_RfrshRt.Value
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the ECU-type list whenever the brand changes, choosing the string array by the
    ''' exact item text. Any brand without its own Case falls back to J1939EngineTypeStr.
    ''' </summary>
    Private Sub CmbBx_EngBrnd_J1939_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbBx_EngBrnd_J1939.SelectedIndexChanged

        If AllEvntEnb = True Then
            Dim EngSel As String
            ' SelectedItem is an Object, and Option Strict Off lets it go into a String. A Nothing
            ' selection matches no Case and so gets the default list.
            EngSel = CmbBx_EngBrnd_J1939.SelectedItem

            ' Clearing first keeps the entries of a previously chosen brand from staying in the
            ' list alongside the new ones.
            CmbBx_EcuTyp_J1939.Items.Clear()

            Select Case EngSel

                Case "Volvo"
                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939VolvoTypeStr)
                Case "Scania"
                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939ScaniaTypeStr)
                Case "Cummins"
                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939CumminsStr)
                Case "Perkins"
                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939PerkinsStr)
                Case "Deutz"
                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939DeutzStr)
                Case "MTU/MDEC"
                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939MTUMDECStr)
                Case "Iveco"
                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939IvecoStr)
                Case "Bosch"
                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939BoschStr)
                Case "Baudouin"
                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939BaudouinStr)
                Case "Hatz"
                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939HatzStr)
                Case "Doosan"
                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939DoosanStr)
                Case "Yanmar"
                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939YanmarStr)
                Case "Kohler"
                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939KohlerStr)
                Case "Wildcat"
                    ' The item text "Wildcat" selects the J1939ZenithStr array.
                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939ZenithStr)
                Case "Kubota"
                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939KubotaStr)
                Case "SDEC"
                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939SdecStr)
                Case "TEDOM"
                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939TedomStr)
                Case "C.Greaves"
                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939CGreavesStr)
                Case "Hyundai"
                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939HyundaiStr)
                Case "Lister Petter"
                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939ListerPetterStr)
                Case "Grupel"
                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939GrupelStr)
                Case Else
                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939EngineTypeStr)

            End Select

            ' Selecting the first entry keeps the box from staying blank after a refill. Every
            ' array used above needs at least one entry, because SelectedIndex = 0 on an empty
            ' list throws ArgumentOutOfRangeException.
            CmbBx_EcuTyp_J1939.SelectedIndex = 0

        End If

    End Sub

    Private Sub CmbBx_Cnfg_MdExrPrd_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbBx_Cnfg_MdExrPrd.SelectedIndexChanged

        If AllEvntEnb = True Then

            ' Index 0 switches the week controls off through ExrcsWeekEnable(False); every other
            ' index switches them on.
            If CmbBx_Cnfg_MdExrPrd.SelectedIndex = 0 Then
                ExrcsWeekEnable(False)
            Else
                ExrcsWeekEnable(True)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Keeps four limits strictly ascending, GnLVltShd &lt; GnLVltWrn &lt; GnHVltWrn &lt;
    ''' GnHVltShd, with neighbours at least 0.1 apart after any one of them changes.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnVltLim_ValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles NumUpDwn_Cnfg_GnHVltShd.ValueChanged, NumUpDwn_Cnfg_GnHVltWrn.ValueChanged, NumUpDwn_Cnfg_GnLVltShd.ValueChanged, NumUpDwn_Cnfg_GnLVltWrn.ValueChanged
        Dim Sender As NumericUpDown
        Dim tmpVal As Double
        Dim tmpName As String

        If AllEvntEnb = True Then

            Sender = DirectCast(eventSender, NumericUpDown)
            tmpVal = Sender.Value
            tmpName = Sender.Name

            ' Worked case: with 220, 240 and 250 above it, setting GnLVltShd to 245 pushes
            ' GnLVltWrn to 245.1. That handler then pushes GnHVltWrn to 245.2, and 250 is left as
            ' is.
            If tmpName = "NumUpDwn_Cnfg_GnLVltShd" Then
                TrckBr_Cnfg_GnLVltShd.Value = (tmpVal * 10)
                ' Each push re-enters this handler for the pushed control at once, and that run
                ' may push its own neighbours. Later checks in this branch therefore compare
                ' against values that have already moved.
                If tmpVal >= NumUpDwn_Cnfg_GnLVltWrn.Value Then NumUpDwn_Cnfg_GnLVltWrn.Value = tmpVal + 0.1
                If tmpVal >= NumUpDwn_Cnfg_GnHVltWrn.Value Then NumUpDwn_Cnfg_GnHVltWrn.Value = tmpVal + 0.2
                ' The 0.3 offset leaves room for the two limits in between. Often the chain has
                ' already done the work: setting GnLVltShd to 260 against 220, 240 and 250 moves
                ' the other three to 260.1, 260.2 and 260.3 through the first push, so the two
                ' checks after it find nothing to move.
                If tmpVal >= NumUpDwn_Cnfg_GnHVltShd.Value Then NumUpDwn_Cnfg_GnHVltShd.Value = tmpVal + 0.3
                ' The index follows the ascending order, from 0 for GnLVltShd to 3 for GnHVltShd.
                GensVoltLimLblSet(0)
            ElseIf tmpName = "NumUpDwn_Cnfg_GnLVltWrn" Then
                TrckBr_Cnfg_GnLVltWrn.Value = (tmpVal * 10)
                If tmpVal >= NumUpDwn_Cnfg_GnHVltWrn.Value Then NumUpDwn_Cnfg_GnHVltWrn.Value = tmpVal + 0.1
                If tmpVal >= NumUpDwn_Cnfg_GnHVltShd.Value Then NumUpDwn_Cnfg_GnHVltShd.Value = tmpVal + 0.2
                ' A middle limit pushes both ways: the upper neighbours go above it, and the lower
                ' shutdown limit goes 0.1 below it.
                If tmpVal <= NumUpDwn_Cnfg_GnLVltShd.Value Then NumUpDwn_Cnfg_GnLVltShd.Value = tmpVal - 0.1
                GensVoltLimLblSet(1)
            ElseIf tmpName = "NumUpDwn_Cnfg_GnHVltWrn" Then
                TrckBr_Cnfg_GnHVltWrn.Value = (tmpVal * 10)
                If tmpVal >= NumUpDwn_Cnfg_GnHVltShd.Value Then NumUpDwn_Cnfg_GnHVltShd.Value = tmpVal + 0.1
                If tmpVal <= NumUpDwn_Cnfg_GnLVltWrn.Value Then NumUpDwn_Cnfg_GnLVltWrn.Value = tmpVal - 0.1
                ' The 0.2 offset leaves room for GnLVltWrn, which the line above may already have
                ' pushed to 0.1 below.
                If tmpVal <= NumUpDwn_Cnfg_GnLVltShd.Value Then NumUpDwn_Cnfg_GnLVltShd.Value = tmpVal - 0.2
                GensVoltLimLblSet(2)
            ElseIf tmpName = "NumUpDwn_Cnfg_GnHVltShd" Then
                TrckBr_Cnfg_GnHVltShd.Value = (tmpVal * 10)
                If tmpVal <= NumUpDwn_Cnfg_GnHVltWrn.Value Then NumUpDwn_Cnfg_GnHVltWrn.Value = tmpVal - 0.1
                If tmpVal <= NumUpDwn_Cnfg_GnLVltWrn.Value Then NumUpDwn_Cnfg_GnLVltWrn.Value = tmpVal - 0.2
                ' The top limit pushes only downward, and each lower limit is offset by its
                ' distance in the order.
                If tmpVal <= NumUpDwn_Cnfg_GnLVltShd.Value Then NumUpDwn_Cnfg_GnLVltShd.Value = tmpVal - 0.3
                GensVoltLimLblSet(3)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Slider positions are tenths. Assigning the up-down runs the ordering rules above, so
    ''' dragging one slider past another also moves the other limit's up-down and slider.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnVltLim_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TrckBr_Cnfg_GnLVltShd.Scroll, TrckBr_Cnfg_GnLVltWrn.Scroll, TrckBr_Cnfg_GnHVltWrn.Scroll, TrckBr_Cnfg_GnHVltShd.Scroll
        Dim Sender As TrackBar
        Dim tmpVal As Double

        If AllEvntEnb = True Then
            Sender = DirectCast(eventSender, TrackBar)
            tmpVal = Sender.Value

            Select Case Sender.Name
                Case "TrckBr_Cnfg_GnLVltShd"
                    ' Position 2305 gives 230.5; the up-down's ValueChanged then writes 2305 back
                    ' to this slider unchanged.
                    NumUpDwn_Cnfg_GnLVltShd.Value = (tmpVal / 10)
                    GensVoltLimLblSet(0)
                Case "TrckBr_Cnfg_GnLVltWrn"
                    NumUpDwn_Cnfg_GnLVltWrn.Value = (tmpVal / 10)
                    GensVoltLimLblSet(1)
                Case "TrckBr_Cnfg_GnHVltWrn"
                    NumUpDwn_Cnfg_GnHVltWrn.Value = (tmpVal / 10)
                    GensVoltLimLblSet(2)
                Case "TrckBr_Cnfg_GnHVltShd"
                    NumUpDwn_Cnfg_GnHVltShd.Value = (tmpVal / 10)
                    GensVoltLimLblSet(3)
            End Select

        End If

    End Sub

    Private Sub NumUpDwn_Cnfg_GnVltFlTmr_ValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles NumUpDwn_Cnfg_GnVltFlTmr.ValueChanged
        If AllEvntEnb = True Then
            ' Unscaled pair: the value is also copied into NumUpDwn_Cnfg_GnVltFl_Tmr, so both
            ' up-downs keep one setting.
            TrckBr_Cnfg_GnVltFlTmr.Value = NumUpDwn_Cnfg_GnVltFlTmr.Value
            NumUpDwn_Cnfg_GnVltFl_Tmr.Value = NumUpDwn_Cnfg_GnVltFlTmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnVltFlTmr_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TrckBr_Cnfg_GnVltFlTmr.Scroll
        If AllEvntEnb = True Then
            ' The first assignment's ValueChanged echoes the same value back to the slider without
            ' raising Scroll.
            NumUpDwn_Cnfg_GnVltFlTmr.Value = TrckBr_Cnfg_GnVltFlTmr.Value
            NumUpDwn_Cnfg_GnVltFl_Tmr.Value = TrckBr_Cnfg_GnVltFlTmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnUnBlVlt_ValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles NumUpDwn_Cnfg_GnUnBlVlt.ValueChanged
        If AllEvntEnb = True Then
            ' Scaled pair: the up-down holds tenths and the track bar holds ten times as much, so
            ' 5.7 and 57 correspond.
            TrckBr_Cnfg_GnUnBlVlt.Value = NumUpDwn_Cnfg_GnUnBlVlt.Value * 10
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnUnBlVlt_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TrckBr_Cnfg_GnUnBlVlt.Scroll
        If AllEvntEnb = True Then
            ' CDec makes the division Decimal, so 57 gives exactly 5.7 with no Double rounding.
            NumUpDwn_Cnfg_GnUnBlVlt.Value = CDec(TrckBr_Cnfg_GnUnBlVlt.Value) / 10
        End If
    End Sub

    ''' <summary>
    ''' Same four-limit ordering and cascade as the voltage handler, applied to GnLFrqShd &lt;
    ''' GnLFrqWrn &lt; GnHFrqWrn &lt; GnHFrqShd, with labels set through GensFrqLimLblSet.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnFrqLim_ValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles NumUpDwn_Cnfg_GnHFrqShd.ValueChanged, NumUpDwn_Cnfg_GnHFrqWrn.ValueChanged, NumUpDwn_Cnfg_GnLFrqShd.ValueChanged, NumUpDwn_Cnfg_GnLFrqWrn.ValueChanged
        Dim Sender As NumericUpDown
        Dim tmpVal As Double
        Dim tmpName As String

        If AllEvntEnb = True Then

            Sender = DirectCast(eventSender, NumericUpDown)
            tmpVal = Sender.Value
            tmpName = Sender.Name

            ' Raising GnLFrqShd past its neighbours chains upward through their handlers, as in
            ' the voltage case.
            If tmpName = "NumUpDwn_Cnfg_GnLFrqShd" Then
                TrckBr_Cnfg_GnLFrqShd.Value = (tmpVal * 10)
                If tmpVal >= NumUpDwn_Cnfg_GnLFrqWrn.Value Then NumUpDwn_Cnfg_GnLFrqWrn.Value = tmpVal + 0.1
                If tmpVal >= NumUpDwn_Cnfg_GnHFrqWrn.Value Then NumUpDwn_Cnfg_GnHFrqWrn.Value = tmpVal + 0.2
                If tmpVal >= NumUpDwn_Cnfg_GnHFrqShd.Value Then NumUpDwn_Cnfg_GnHFrqShd.Value = tmpVal + 0.3
                GensFrqLimLblSet(0)
            ElseIf tmpName = "NumUpDwn_Cnfg_GnLFrqWrn" Then
                TrckBr_Cnfg_GnLFrqWrn.Value = (tmpVal * 10)
                If tmpVal >= NumUpDwn_Cnfg_GnHFrqWrn.Value Then NumUpDwn_Cnfg_GnHFrqWrn.Value = tmpVal + 0.1
                If tmpVal >= NumUpDwn_Cnfg_GnHFrqShd.Value Then NumUpDwn_Cnfg_GnHFrqShd.Value = tmpVal + 0.2
                If tmpVal <= NumUpDwn_Cnfg_GnLFrqShd.Value Then NumUpDwn_Cnfg_GnLFrqShd.Value = tmpVal - 0.1
                GensFrqLimLblSet(1)
            ElseIf tmpName = "NumUpDwn_Cnfg_GnHFrqWrn" Then
                TrckBr_Cnfg_GnHFrqWrn.Value = (tmpVal * 10)
                If tmpVal >= NumUpDwn_Cnfg_GnHFrqShd.Value Then NumUpDwn_Cnfg_GnHFrqShd.Value = tmpVal + 0.1
                If tmpVal <= NumUpDwn_Cnfg_GnLFrqWrn.Value Then NumUpDwn_Cnfg_GnLFrqWrn.Value = tmpVal - 0.1
                If tmpVal <= NumUpDwn_Cnfg_GnLFrqShd.Value Then NumUpDwn_Cnfg_GnLFrqShd.Value = tmpVal - 0.2
                GensFrqLimLblSet(2)
            ElseIf tmpName = "NumUpDwn_Cnfg_GnHFrqShd" Then
                TrckBr_Cnfg_GnHFrqShd.Value = (tmpVal * 10)
                ' Worked case: lowering GnHFrqShd to 50.0 with 47, 48 and 52 below it moves only
                ' GnHFrqWrn, to 49.9. The two lowest are already below, so nothing else moves.
                If tmpVal <= NumUpDwn_Cnfg_GnHFrqWrn.Value Then NumUpDwn_Cnfg_GnHFrqWrn.Value = tmpVal - 0.1
                If tmpVal <= NumUpDwn_Cnfg_GnLFrqWrn.Value Then NumUpDwn_Cnfg_GnLFrqWrn.Value = tmpVal - 0.2
                If tmpVal <= NumUpDwn_Cnfg_GnLFrqShd.Value Then NumUpDwn_Cnfg_GnLFrqShd.Value = tmpVal - 0.3
                GensFrqLimLblSet(3)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Converts slider tenths to the up-down value; the up-down's ValueChanged then enforces the
    ''' ordering and updates the other sliders as needed.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnFrqLim_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TrckBr_Cnfg_GnLFrqShd.Scroll, TrckBr_Cnfg_GnLFrqWrn.Scroll, TrckBr_Cnfg_GnHFrqWrn.Scroll, TrckBr_Cnfg_GnHFrqShd.Scroll
        Dim Sender As TrackBar
        Dim tmpVal As Double

        If AllEvntEnb = True Then
            Sender = DirectCast(eventSender, TrackBar)
            tmpVal = Sender.Value

            Select Case Sender.Name
                Case "TrckBr_Cnfg_GnLFrqShd"
                    NumUpDwn_Cnfg_GnLFrqShd.Value = (tmpVal / 10)
                    GensFrqLimLblSet(0)
                Case "TrckBr_Cnfg_GnLFrqWrn"
                    NumUpDwn_Cnfg_GnLFrqWrn.Value = (tmpVal / 10)
                    GensFrqLimLblSet(1)
                Case "TrckBr_Cnfg_GnHFrqWrn"
                    NumUpDwn_Cnfg_GnHFrqWrn.Value = (tmpVal / 10)
                    GensFrqLimLblSet(2)
                Case "TrckBr_Cnfg_GnHFrqShd"
                    NumUpDwn_Cnfg_GnHFrqShd.Value = (tmpVal / 10)
                    GensFrqLimLblSet(3)
            End Select

        End If

    End Sub

    Private Sub NumUpDwn_Cnfg_GnFrqFlTmr_ValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles NumUpDwn_Cnfg_GnFrqFlTmr.ValueChanged
        If AllEvntEnb = True Then
            ' Unscaled pair: the value also goes into NumUpDwn_Cnfg_GnFrqFl_Tmr so both up-downs
            ' agree.
            TrckBr_Cnfg_GnFrqFlTmr.Value = NumUpDwn_Cnfg_GnFrqFlTmr.Value
            NumUpDwn_Cnfg_GnFrqFl_Tmr.Value = NumUpDwn_Cnfg_GnFrqFlTmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnFrqFlTmr_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TrckBr_Cnfg_GnFrqFlTmr.Scroll
        If AllEvntEnb = True Then
            ' Both up-downs follow the slider, and the echo back to it raises no Scroll.
            NumUpDwn_Cnfg_GnFrqFlTmr.Value = TrckBr_Cnfg_GnFrqFlTmr.Value
            NumUpDwn_Cnfg_GnFrqFl_Tmr.Value = TrckBr_Cnfg_GnFrqFlTmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnCTPrm_ValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles NumUpDwn_Cnfg_GnCTPrm.ValueChanged
        If AllEvntEnb = True Then
            ' The remaining pairs in this group copy whole values unscaled, so each up-down and
            ' its track bar must share one range.
            TrckBr_Cnfg_GnCTPrm.Value = NumUpDwn_Cnfg_GnCTPrm.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnCTPrm_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TrckBr_Cnfg_GnCTPrm.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnCTPrm.Value = TrckBr_Cnfg_GnCTPrm.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnCTSec_ValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles NumUpDwn_Cnfg_GnCTSec.ValueChanged
        If AllEvntEnb = True Then
            ' Unscaled copy; a fractional up-down value would be rounded when it becomes the
            ' Integer position.
            TrckBr_Cnfg_GnCTSec.Value = NumUpDwn_Cnfg_GnCTSec.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnCTSec_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TrckBr_Cnfg_GnCTSec.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnCTSec.Value = TrckBr_Cnfg_GnCTSec.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnOvrCur1_ValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrCur1.ValueChanged
        If AllEvntEnb = True Then
            ' Unscaled copy between the up-down and its slider.
            TrckBr_Cnfg_GnOvrCur1.Value = NumUpDwn_Cnfg_GnOvrCur1.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrCur1_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TrckBr_Cnfg_GnOvrCur1.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnOvrCur1.Value = TrckBr_Cnfg_GnOvrCur1.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnOvrCur2_ValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrCur2.ValueChanged
        If AllEvntEnb = True Then
            ' Unscaled copy, same rule as the pair above.
            TrckBr_Cnfg_GnOvrCur2.Value = NumUpDwn_Cnfg_GnOvrCur2.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrCur2_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TrckBr_Cnfg_GnOvrCur2.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnOvrCur2.Value = TrckBr_Cnfg_GnOvrCur2.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnOvrCurMul_ValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrCurMul.ValueChanged
        If AllEvntEnb = True Then
            ' Unscaled copy; the ranges must match or the assignment throws
            ' ArgumentOutOfRangeException.
            TrckBr_Cnfg_GnOvrCurMul.Value = NumUpDwn_Cnfg_GnOvrCurMul.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrCurMul_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TrckBr_Cnfg_GnOvrCurMul.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnOvrCurMul.Value = TrckBr_Cnfg_GnOvrCurMul.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnUnBlCur_ValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles NumUpDwn_Cnfg_GnUnBlCur.ValueChanged
        If AllEvntEnb = True Then
            ' Scaled pair like the one above: tenths in the up-down, ten times that in the track
            ' bar, so 1.5 gives 15.
            TrckBr_Cnfg_GnUnBlCur.Value = NumUpDwn_Cnfg_GnUnBlCur.Value * 10
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnUnBlCur_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TrckBr_Cnfg_GnUnBlCur.Scroll
        If AllEvntEnb = True Then
            ' Decimal division turns 15 into exactly 1.5 for the up-down.
            NumUpDwn_Cnfg_GnUnBlCur.Value = CDec(TrckBr_Cnfg_GnUnBlCur.Value) / 10
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnRvPwWrn_ValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles NumUpDwn_Cnfg_GnRvPwWrn.ValueChanged
        If AllEvntEnb = True Then
            ' Unscaled copy between the up-down and its slider.
            TrckBr_Cnfg_GnRvPwWrn.Value = NumUpDwn_Cnfg_GnRvPwWrn.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnRvPwWrn_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TrckBr_Cnfg_GnRvPwWrn.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnRvPwWrn.Value = TrckBr_Cnfg_GnRvPwWrn.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnRvPwLdDmp_ValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles NumUpDwn_Cnfg_GnRvPwLdDmp.ValueChanged
        If AllEvntEnb = True Then
            ' Copies the up-down value unscaled to TrckBr_Cnfg_GnRvPwLdDmp, so the two must share
            ' one range.
            TrckBr_Cnfg_GnRvPwLdDmp.Value = NumUpDwn_Cnfg_GnRvPwLdDmp.Value
        End If
    End Sub

End Class
End Namespace
