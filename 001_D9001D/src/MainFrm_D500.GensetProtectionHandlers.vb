' Keeps the configuration tab's paired controls in step: each NumericUpDown and its TrackBar copy
' their value to each other, the J1939 ECU type list is rebuilt when the engine brand changes, and
' the exercise period choice is passed on to ExrcsWeekEnable. Every handler does nothing unless
' AllEvntEnb is true, so code that loads many controls at once can clear that flag and avoid
' cascades of handlers. Quantities kept to one decimal are stored on their trackbars as tenths,
' while whole-number quantities are copied one to one. The voltage and frequency handlers also
' hold four limits in order, low shutdown below low warning below high warning below high
' shutdown, and push neighbouring limits when a change would break that order. Some timer handlers
' copy their value into a second numeric control as well.
Option Explicit On
Imports System.IO.Ports
Imports D9001D.CtrlSub
Imports D9001D.GenSubFrms
Imports System.Xml.Serialization

Namespace D9001D
Partial Public Class MainFrm_D500
    Inherits System.Windows.Forms.Form

#Region "CONFIG TAB VARIABLE FUNCTIONS"

#Region "CONFIG TAB CONTROL EVENTS"

    ''' <summary>
    ''' Rebuilds the ECU type list from the string array chosen by the brand text, then selects its
    ''' first entry. A brand text that matches no case falls to the generic list in Case Else. So
    ''' does no selection, because a Nothing string never equals any of these literals.
    ''' </summary>
    Private Sub CmbBx_EngBrnd_J1939_SelectedIndexChanged(sender As Object, e As EventArgs) _
    Handles CmbBx_EngBrnd_J1939.SelectedIndexChanged
        If AllEvntEnb Then
            Dim CmbBxSlctTxt As String = CType(CmbBx_EngBrnd_J1939.SelectedItem, String)
            ' Clears the list first so that entries from the previous brand do not stay alongside
            ' the new ones.
            Call CmbBx_EcuTyp_J1939.Items.Clear()
            Select Case CmbBxSlctTxt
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
                    ' Any brand not named above, including a new entry added to the brand list
                    ' without a case here, gets this generic engine type list.
                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939EngineTypeStr)
            End Select
            ' Selecting index 0 needs the chosen array to hold at least one entry. Setting
            ' SelectedIndex to 0 on an empty list throws ArgumentOutOfRangeException.
            CmbBx_EcuTyp_J1939.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Only the first period entry passes False. Every other index passes True, including -1 when
    ''' the selection is cleared.
    ''' </summary>
    Private Sub CmbBx_Cnfg_MdExrPrd_SelectedIndexChanged(sender As Object, e As EventArgs) _
        Handles CmbBx_Cnfg_MdExrPrd.SelectedIndexChanged
        If AllEvntEnb Then
            If CmbBx_Cnfg_MdExrPrd.SelectedIndex = 0 Then
                Call ExrcsWeekEnable(False)
            Else
                Call ExrcsWeekEnable(True)
            End If

        End If
    End Sub

#End Region

#Region "NUMERIC UP DOWN TRACKER CONTROL EVENTS"
    ''' <summary>
    ''' Handles all four generator voltage limits and keeps them strictly ordered LVltShd &lt;
    ''' LVltWrn &lt; HVltWrn &lt; HVltShd. Writing a neighbour's Value raises that neighbour's
    ''' ValueChanged while AllEvntEnb is still true, so this same handler runs again for the
    ''' neighbour: it syncs that trackbar and checks its neighbours in turn. Each Value written must
    ''' lie within the target control's Minimum and Maximum, otherwise the setter throws.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnVltLim_ValueChanged(sender As Object, e As EventArgs) _
        Handles NumUpDwn_Cnfg_GnLVltShd.ValueChanged,
        NumUpDwn_Cnfg_GnLVltWrn.ValueChanged, NumUpDwn_Cnfg_GnHVltWrn.ValueChanged, NumUpDwn_Cnfg_GnHVltShd.ValueChanged
        If AllEvntEnb Then
            Dim SenderObj As NumericUpDown = CType(sender, NumericUpDown)
            ' Comparisons are done in Double. Values pushed onto neighbours are converted back
            ' with CDec, because NumericUpDown.Value is Decimal.
            Dim SenderObjVal As Double = CType(SenderObj.Value, Double)
            Select Case SenderObj.Name
                Case "NumUpDwn_Cnfg_GnLVltShd"
                    ' The trackbar holds tenths. For example, 230.5 becomes 2305, so the
                    ' trackbar's range must be ten times the numeric range or the assignment
                    ' throws.
                    TrckBr_Cnfg_GnLVltShd.Value = CInt(SenderObjVal * 10)
                    ' Limits above the one changed are raised to fixed gaps of 0.1, 0.2 and 0.3.
                    ' For example, a low shutdown of 200 against a low warning of 195 gives a
                    ' warning of 200.1. Higher limits already above 200 are left as they are.
                    If SenderObjVal >= CType(NumUpDwn_Cnfg_GnLVltWrn.Value, Double) Then
                        NumUpDwn_Cnfg_GnLVltWrn.Value = CDec(SenderObjVal + 0.1)
                    End If
                    If SenderObjVal >= CType(NumUpDwn_Cnfg_GnHVltWrn.Value, Double) Then
                        NumUpDwn_Cnfg_GnHVltWrn.Value = CDec(SenderObjVal + 0.2)
                    End If
                    If SenderObjVal >= CType(NumUpDwn_Cnfg_GnHVltShd.Value, Double) Then
                        NumUpDwn_Cnfg_GnHVltShd.Value = CDec(SenderObjVal + 0.3)
                    End If
                    ' Passes the changed limit's position in the ordering, 0 to 3, so the label
                    ' routine knows which limit moved.
                    Call GensVoltLimLblSet(0)
                Case "NumUpDwn_Cnfg_GnLVltWrn"
                    TrckBr_Cnfg_GnLVltWrn.Value = CInt(SenderObjVal * 10)
                    If SenderObjVal >= CType(NumUpDwn_Cnfg_GnHVltWrn.Value, Double) Then
                        NumUpDwn_Cnfg_GnHVltWrn.Value = CDec(SenderObjVal + 0.1)
                    End If
                    If SenderObjVal >= CType(NumUpDwn_Cnfg_GnHVltShd.Value, Double) Then
                        NumUpDwn_Cnfg_GnHVltShd.Value = CDec(SenderObjVal + 0.2)
                    End If
                    ' Limits below the one changed are pushed down by the same 0.1 step, keeping
                    ' the order when a warning limit is lowered past its shutdown.
                    If SenderObjVal <= CType(NumUpDwn_Cnfg_GnLVltShd.Value, Double) Then
                        NumUpDwn_Cnfg_GnLVltShd.Value = CDec(SenderObjVal - 0.1)
                    End If
                    Call GensVoltLimLblSet(1)
                Case "NumUpDwn_Cnfg_GnHVltWrn"
                    TrckBr_Cnfg_GnHVltWrn.Value = CInt(SenderObjVal * 10)
                    If SenderObjVal >= CType(NumUpDwn_Cnfg_GnHVltShd.Value, Double) Then
                        NumUpDwn_Cnfg_GnHVltShd.Value = CDec(SenderObjVal + 0.1)
                    End If
                    ' Both lower limits are checked separately, because the lower warning may
                    ' already sit below the new value while the shutdown still does not.
                    If SenderObjVal <= CType(NumUpDwn_Cnfg_GnLVltWrn.Value, Double) Then
                        NumUpDwn_Cnfg_GnLVltWrn.Value = CDec(SenderObjVal - 0.1)
                    End If
                    If SenderObjVal <= CType(NumUpDwn_Cnfg_GnLVltShd.Value, Double) Then
                        NumUpDwn_Cnfg_GnLVltShd.Value = CDec(SenderObjVal - 0.2)
                    End If
                    Call GensVoltLimLblSet(2)
                Case "NumUpDwn_Cnfg_GnHVltShd"
                    TrckBr_Cnfg_GnHVltShd.Value = CInt(SenderObjVal * 10)
                    ' The top limit only pushes downward. For example, HVltShd at 240 with HVltWrn
                    ' at 245 gives HVltWrn 239.9, whose own handler then runs its checks against
                    ' the two low limits.
                    If SenderObjVal <= CType(NumUpDwn_Cnfg_GnHVltWrn.Value, Double) Then
                        NumUpDwn_Cnfg_GnHVltWrn.Value = CDec(SenderObjVal - 0.1)
                    End If
                    If SenderObjVal <= CType(NumUpDwn_Cnfg_GnLVltWrn.Value, Double) Then
                        NumUpDwn_Cnfg_GnLVltWrn.Value = CDec(SenderObjVal - 0.2)
                    End If
                    If SenderObjVal <= CType(NumUpDwn_Cnfg_GnLVltShd.Value, Double) Then
                        NumUpDwn_Cnfg_GnLVltShd.Value = CDec(SenderObjVal - 0.3)
                    End If
                    Call GensVoltLimLblSet(3)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' A trackbar move is turned back into the numeric value by dividing by 10, for example 2305 to
    ''' 230.5. Assigning the numeric Value raises its ValueChanged, so the ordering rules above also
    ''' apply to trackbar moves. As a result the label routine runs twice for one scroll.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnVltLim_Scroll(sender As Object, e As EventArgs) _
        Handles TrckBr_Cnfg_GnLVltShd.Scroll, TrckBr_Cnfg_GnLVltWrn.Scroll,
        TrckBr_Cnfg_GnHVltWrn.Scroll, TrckBr_Cnfg_GnHVltShd.Scroll
        If AllEvntEnb Then
            Dim SenderObj As TrackBar = CType(sender, TrackBar)
            Dim SenderObjVal As Double = CType(SenderObj.Value, Double)
            Select Case SenderObj.Name
                Case "TrckBr_Cnfg_GnLVltShd"
                    NumUpDwn_Cnfg_GnLVltShd.Value = CDec(SenderObjVal / 10.0)
                    Call GensVoltLimLblSet(0)
                Case "TrckBr_Cnfg_GnLVltWrn"
                    NumUpDwn_Cnfg_GnLVltWrn.Value = CDec(SenderObjVal / 10.0)
                    Call GensVoltLimLblSet(1)
                Case "TrckBr_Cnfg_GnHVltWrn"
                    NumUpDwn_Cnfg_GnHVltWrn.Value = CDec(SenderObjVal / 10.0)
                    Call GensVoltLimLblSet(2)
                Case "TrckBr_Cnfg_GnHVltShd"
                    NumUpDwn_Cnfg_GnHVltShd.Value = CDec(SenderObjVal / 10.0)
                    Call GensVoltLimLblSet(3)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Timer values are whole units, so the trackbar is not scaled. CInt rounds any fraction to the
    ''' nearest integer, with halves going to even. The value is also mirrored into
    ''' NumUpDwn_Cnfg_GnVltFl_Tmr so the second control shows the same timer.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnVltFlTmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnVltFlTmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnVltFlTmr.Value = CInt(NumUpDwn_Cnfg_GnVltFlTmr.Value)
            NumUpDwn_Cnfg_GnVltFl_Tmr.Value = NumUpDwn_Cnfg_GnVltFlTmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Assigning the first numeric control already copies the value to NumUpDwn_Cnfg_GnVltFl_Tmr
    ''' through its own handler. The second assignment writes the same value again and raises no
    ''' further change.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnVltFlTmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnVltFlTmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnVltFlTmr.Value = CDec(TrckBr_Cnfg_GnVltFlTmr.Value)
            NumUpDwn_Cnfg_GnVltFl_Tmr.Value = CDec(TrckBr_Cnfg_GnVltFlTmr.Value)
        End If
    End Sub

    ''' <summary>
    ''' The unbalance voltage uses the same tenths scaling as the voltage limits, for example 5.7 to
    ''' 57.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnUnBlVlt_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnUnBlVlt.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnUnBlVlt.Value = CInt(NumUpDwn_Cnfg_GnUnBlVlt.Value * 10)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnUnBlVlt_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnUnBlVlt.Scroll
        If AllEvntEnb Then
            ' The division is done in Decimal, so the tenths come out exact, for example 57 to
            ' 5.7.
            NumUpDwn_Cnfg_GnUnBlVlt.Value = CDec(TrckBr_Cnfg_GnUnBlVlt.Value) / 10
        End If
    End Sub

    ''' <summary>
    ''' Same ordering scheme as the voltage limits, applied to LFrqShd &lt; LFrqWrn &lt; HFrqWrn
    ''' &lt; HFrqShd with the same 0.1 steps. For example, with limits 47, 48, 51 and 52, setting
    ''' HFrqShd to 50 makes HFrqWrn 49.9. That handler then finds 49.9 above LFrqWrn 48 and stops.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnFrqLim_ValueChanged(sender As Object, e As EventArgs) _
        Handles NumUpDwn_Cnfg_GnLFrqShd.ValueChanged,
        NumUpDwn_Cnfg_GnLFrqWrn.ValueChanged, NumUpDwn_Cnfg_GnHFrqWrn.ValueChanged, NumUpDwn_Cnfg_GnHFrqShd.ValueChanged
        If AllEvntEnb Then
            Dim SenderObj As NumericUpDown = CType(sender, NumericUpDown)
            Dim SenderObjVal As Double = CType(SenderObj.Value, Double)
            Select Case SenderObj.Name
                Case "NumUpDwn_Cnfg_GnLFrqShd"
                    ' Stores the frequency as tenths on the trackbar, for example 47.5 as 475.
                    TrckBr_Cnfg_GnLFrqShd.Value = CInt(SenderObjVal * 10)
                    If SenderObjVal >= CType(NumUpDwn_Cnfg_GnLFrqWrn.Value, Double) Then
                        NumUpDwn_Cnfg_GnLFrqWrn.Value = CDec(SenderObjVal + 0.1)
                    End If
                    If SenderObjVal >= CType(NumUpDwn_Cnfg_GnHFrqWrn.Value, Double) Then
                        NumUpDwn_Cnfg_GnHFrqWrn.Value = CDec(SenderObjVal + 0.2)
                    End If
                    If SenderObjVal >= CType(NumUpDwn_Cnfg_GnHFrqShd.Value, Double) Then
                        NumUpDwn_Cnfg_GnHFrqShd.Value = CDec(SenderObjVal + 0.3)
                    End If
                    Call GensFrqLimLblSet(0)
                ' Lowering this limit to or below LFrqShd pushes the shutdown to 0.1 under it.
                ' Raising it to or above either high limit pushes those up first.
                Case "NumUpDwn_Cnfg_GnLFrqWrn"
                    TrckBr_Cnfg_GnLFrqWrn.Value = CInt(SenderObjVal * 10)
                    If SenderObjVal >= CType(NumUpDwn_Cnfg_GnHFrqWrn.Value, Double) Then
                        NumUpDwn_Cnfg_GnHFrqWrn.Value = CDec(SenderObjVal + 0.1)
                    End If
                    If SenderObjVal >= CType(NumUpDwn_Cnfg_GnHFrqShd.Value, Double) Then
                        NumUpDwn_Cnfg_GnHFrqShd.Value = CDec(SenderObjVal + 0.2)
                    End If
                    If SenderObjVal <= CType(NumUpDwn_Cnfg_GnLFrqShd.Value, Double) Then
                        NumUpDwn_Cnfg_GnLFrqShd.Value = CDec(SenderObjVal - 0.1)
                    End If
                    Call GensFrqLimLblSet(1)
                Case "NumUpDwn_Cnfg_GnHFrqWrn"
                    TrckBr_Cnfg_GnHFrqWrn.Value = CInt(SenderObjVal * 10)
                    If SenderObjVal >= CType(NumUpDwn_Cnfg_GnHFrqShd.Value, Double) Then
                        NumUpDwn_Cnfg_GnHFrqShd.Value = CDec(SenderObjVal + 0.1)
                    End If
                    If SenderObjVal <= CType(NumUpDwn_Cnfg_GnLFrqWrn.Value, Double) Then
                        NumUpDwn_Cnfg_GnLFrqWrn.Value = CDec(SenderObjVal - 0.1)
                    End If
                    If SenderObjVal <= CType(NumUpDwn_Cnfg_GnLFrqShd.Value, Double) Then
                        NumUpDwn_Cnfg_GnLFrqShd.Value = CDec(SenderObjVal - 0.2)
                    End If
                    Call GensFrqLimLblSet(2)
                ' Changing the top limit can only push the other three downward, each to a larger
                ' gap so they stay strictly ordered.
                Case "NumUpDwn_Cnfg_GnHFrqShd"
                    TrckBr_Cnfg_GnHFrqShd.Value = CInt(SenderObjVal * 10)
                    If SenderObjVal <= CType(NumUpDwn_Cnfg_GnHFrqWrn.Value, Double) Then
                        NumUpDwn_Cnfg_GnHFrqWrn.Value = CDec(SenderObjVal - 0.1)
                    End If
                    If SenderObjVal <= CType(NumUpDwn_Cnfg_GnLFrqWrn.Value, Double) Then
                        NumUpDwn_Cnfg_GnLFrqWrn.Value = CDec(SenderObjVal - 0.2)
                    End If
                    If SenderObjVal <= CType(NumUpDwn_Cnfg_GnLFrqShd.Value, Double) Then
                        NumUpDwn_Cnfg_GnLFrqShd.Value = CDec(SenderObjVal - 0.3)
                    End If
                    Call GensFrqLimLblSet(3)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Converts trackbar tenths back to the frequency, and the numeric handler then applies the
    ''' ordering rules. A move that breaks the order is corrected on the other limits, not on the
    ''' trackbar being dragged.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnFrqLim_Scroll(sender As Object, e As EventArgs) _
        Handles TrckBr_Cnfg_GnLFrqShd.Scroll, TrckBr_Cnfg_GnLFrqWrn.Scroll,
        TrckBr_Cnfg_GnHFrqWrn.Scroll, TrckBr_Cnfg_GnHFrqShd.Scroll
        If AllEvntEnb Then
            Dim SenderObj As TrackBar = CType(sender, TrackBar)
            Dim SenderObjVal As Double = CType(SenderObj.Value, Double)
            Select Case SenderObj.Name
                Case "TrckBr_Cnfg_GnLFrqShd"
                    NumUpDwn_Cnfg_GnLFrqShd.Value = CDec(SenderObjVal / 10.0)
                    Call GensFrqLimLblSet(0)
                Case "TrckBr_Cnfg_GnLFrqWrn"
                    NumUpDwn_Cnfg_GnLFrqWrn.Value = CDec(SenderObjVal / 10.0)
                    Call GensFrqLimLblSet(1)
                Case "TrckBr_Cnfg_GnHFrqWrn"
                    NumUpDwn_Cnfg_GnHFrqWrn.Value = CDec(SenderObjVal / 10.0)
                    Call GensFrqLimLblSet(2)
                Case "TrckBr_Cnfg_GnHFrqShd"
                    NumUpDwn_Cnfg_GnHFrqShd.Value = CDec(SenderObjVal / 10.0)
                    Call GensFrqLimLblSet(3)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the frequency fail timer into NumUpDwn_Cnfg_GnFrqFl_Tmr as well as its trackbar, in
    ''' whole units.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnFrqFlTmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnFrqFlTmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnFrqFlTmr.Value = CInt(NumUpDwn_Cnfg_GnFrqFlTmr.Value)
            NumUpDwn_Cnfg_GnFrqFl_Tmr.Value = NumUpDwn_Cnfg_GnFrqFlTmr.Value
        End If
    End Sub

    ''' <summary>
    ''' The second assignment repeats the value the first numeric handler has already copied.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnFrqFlTmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnFrqFlTmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnFrqFlTmr.Value = CDec(TrckBr_Cnfg_GnFrqFlTmr.Value)
            NumUpDwn_Cnfg_GnFrqFl_Tmr.Value = CDec(TrckBr_Cnfg_GnFrqFlTmr.Value)
        End If
    End Sub

    ''' <summary>
    ''' Whole-number settings from here on are copied one to one between the numeric control and its
    ''' trackbar. Both controls need matching ranges, because an out-of-range Value throws.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnCTPrm_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnCTPrm.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_GnCTPrm.Value = CInt(NumUpDwn_Cnfg_GnCTPrm.Value)
    End Sub

    Private Sub TrckBr_Cnfg_GnCTPrm_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnCTPrm.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_GnCTPrm.Value = CDec(TrckBr_Cnfg_GnCTPrm.Value)
    End Sub

    Private Sub NumUpDwn_Cnfg_GnCTSec_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnCTSec.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_GnCTSec.Value = CInt(NumUpDwn_Cnfg_GnCTSec.Value)
    End Sub

    Private Sub TrckBr_Cnfg_GnCTSec_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnCTSec.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_GnCTSec.Value = CDec(TrckBr_Cnfg_GnCTSec.Value)
    End Sub

    ''' <summary>
    ''' Same one-to-one copying, with CInt rounding any fractional value before it reaches the
    ''' trackbar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnOvrCur1_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnOvrCur1.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_GnOvrCur1.Value = CInt(NumUpDwn_Cnfg_GnOvrCur1.Value)
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrCur1_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnOvrCur1.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_GnOvrCur1.Value = CDec(TrckBr_Cnfg_GnOvrCur1.Value)
    End Sub

    Private Sub NumUpDwn_Cnfg_GnOvrCur2_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnOvrCur2.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_GnOvrCur2.Value = CInt(NumUpDwn_Cnfg_GnOvrCur2.Value)
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrCur2_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnOvrCur2.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_GnOvrCur2.Value = CDec(TrckBr_Cnfg_GnOvrCur2.Value)
    End Sub

    ''' <summary>
    ''' The multiplier is copied as a whole number, so a fractional numeric value loses its fraction
    ''' on the trackbar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnOvrCurMul_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnOvrCurMul.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_GnOvrCurMul.Value = CInt(NumUpDwn_Cnfg_GnOvrCurMul.Value)
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrCurMul_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnOvrCurMul.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_GnOvrCurMul.Value = CDec(TrckBr_Cnfg_GnOvrCurMul.Value)
    End Sub

    ''' <summary>
    ''' The unbalance current is kept in tenths on the trackbar, for example 12.5 to 125.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnUnBlCur_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnUnBlCur.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_GnUnBlCur.Value = CInt(NumUpDwn_Cnfg_GnUnBlCur.Value * 10)
    End Sub

    Private Sub TrckBr_Cnfg_GnUnBlCur_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnUnBlCur.Scroll
        ' Decimal division returns exact tenths, for example 125 to 12.5.
        If AllEvntEnb Then NumUpDwn_Cnfg_GnUnBlCur.Value = CDec(TrckBr_Cnfg_GnUnBlCur.Value) / 10
    End Sub

    ''' <summary>
    ''' One-to-one copying for the reverse power warning, in whole units.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnRvPwWrn_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnRvPwWrn.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_GnRvPwWrn.Value = CInt(NumUpDwn_Cnfg_GnRvPwWrn.Value)
    End Sub

    Private Sub TrckBr_Cnfg_GnRvPwWrn_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnRvPwWrn.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_GnRvPwWrn.Value = CDec(TrckBr_Cnfg_GnRvPwWrn.Value)
    End Sub

    Private Sub NumUpDwn_Cnfg_GnRvPwLdDmp_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnRvPwLdDmp.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_GnRvPwLdDmp.Value = CInt(NumUpDwn_Cnfg_GnRvPwLdDmp.Value)
    End Sub

    Private Sub TrckBr_Cnfg_GnRvPwLdDmp_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnRvPwLdDmp.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_GnRvPwLdDmp.Value = CDec(TrckBr_Cnfg_GnRvPwLdDmp.Value)
    End Sub

    ''' <summary>
    ''' Mirrors the reverse power timer into NumUpDwn_Cnfg_GnRevPow_Tmr so both timer controls
    ''' agree.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnRvPwTmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnRvPwTmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnRvPwTmr.Value = CInt(NumUpDwn_Cnfg_GnRvPwTmr.Value)
            NumUpDwn_Cnfg_GnRevPow_Tmr.Value = NumUpDwn_Cnfg_GnRvPwTmr.Value
        End If
    End Sub

    ''' <summary>
    ''' The first assignment raises the numeric handler, which already updates
    ''' NumUpDwn_Cnfg_GnRevPow_Tmr. The second write repeats that same value.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnRvPwTmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnRvPwTmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnRvPwTmr.Value = CDec(TrckBr_Cnfg_GnRvPwTmr.Value)
            NumUpDwn_Cnfg_GnRevPow_Tmr.Value = CDec(TrckBr_Cnfg_GnRvPwTmr.Value)
        End If
    End Sub

    ''' <summary>
    ''' One-to-one copying for the overload load dump setting.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnOvrLdLDmp_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnOvrLdLDmp.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_GnOvrLdLDmp.Value = CInt(NumUpDwn_Cnfg_GnOvrLdLDmp.Value)
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrLdLDmp_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnOvrLdLDmp.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_GnOvrLdLDmp.Value = CDec(TrckBr_Cnfg_GnOvrLdLDmp.Value)
    End Sub

    ''' <summary>
    ''' Mirrors the overload timer into NumUpDwn_Cnfg_GnOvrLd_Tmr as well as its trackbar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnOvrLdTmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnOvrLdTmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnOvrLdTmr.Value = CInt(NumUpDwn_Cnfg_GnOvrLdTmr.Value)
            NumUpDwn_Cnfg_GnOvrLd_Tmr.Value = NumUpDwn_Cnfg_GnOvrLdTmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Writes both numeric controls from the trackbar. The second write repeats the value already
    ''' copied by the first control's handler.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnOvrLdTmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnOvrLdTmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnOvrLdTmr.Value = CDec(TrckBr_Cnfg_GnOvrLdTmr.Value)
            NumUpDwn_Cnfg_GnOvrLd_Tmr.Value = CDec(TrckBr_Cnfg_GnOvrLdTmr.Value)
        End If
    End Sub

    ''' <summary>
    ''' Warning limit copied one to one. No ordering against the overload or load dump values is
    ''' applied here.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnOvrLdWarnLimit_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnOvrLdWarnLimit.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_GnOvrLdWarnLimit.Value = CInt(NumUpDwn_Cnfg_GnOvrLdWarnLimit.Value)
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrLdWarnLimit_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnOvrLdWarnLimit.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_GnOvrLdWarnLimit.Value = CDec(TrckBr_Cnfg_GnOvrLdWarnLimit.Value)
    End Sub

    ''' <summary>
    ''' Load shedding low limit copied one to one. Nothing in these handlers keeps it below the high
    ''' limit.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdShLLim_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnLdShLLim.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_GnLdShLLim.Value = CInt(NumUpDwn_Cnfg_GnLdShLLim.Value)
    End Sub

    Private Sub TrckBr_Cnfg_GnLdShLLim_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnLdShLLim.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_GnLdShLLim.Value = CDec(TrckBr_Cnfg_GnLdShLLim.Value)
    End Sub

    ''' <summary>
    ''' Load shedding high limit copied one to one. It is checked against the low limit in neither
    ''' direction.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdShHLim_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnLdShHLim.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_GnLdShHLim.Value = CInt(NumUpDwn_Cnfg_GnLdShHLim.Value)
    End Sub

    Private Sub TrckBr_Cnfg_GnLdShHLim_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnLdShHLim.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_GnLdShHLim.Value = CDec(TrckBr_Cnfg_GnLdShHLim.Value)
    End Sub

#End Region

#End Region

End Class
End Namespace
