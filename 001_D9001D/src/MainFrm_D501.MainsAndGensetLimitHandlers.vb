' Keeps pairs of NumericUpDown and TrackBar controls on the config page showing the same setting,
' and stops the four-step and two-step limit groups from crossing each other. Every handler does
' nothing unless the shared flag AllEvntEnb is True, so other code can load values into the
' controls with the flag off without starting any of these cascades. An up-down write made here
' raises that control's own ValueChanged handler. A trackbar move therefore runs the ordering
' checks and the label helpers through the matching up-down handler. Some pairs store the trackbar
' at ten times the up-down value, which gives the trackbar one step per 0.1 on the up-down.
Imports System.Net.Sockets
Imports System.Data.SqlClient
Imports DK_MultiControls.ExtendedToolTip

Namespace D9001D
Partial Public Class MainFrm_D501
    Inherits System.Windows.Forms.Form

#Region "Config Page"

    ''' <summary>
    ''' Copies the trackbar value unscaled into both up-downs. Each up-down's range must therefore
    ''' cover the trackbar's range, or the assignment throws ArgumentOutOfRangeException.
    ''' </summary>
    Private Sub TrckBr_Cnfg_MnVltFl_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_MnVltFl.Scroll
        ' Same guard as every handler in this region: with AllEvntEnb False, user changes are left
        ' unsynchronised, and so are values written by code.
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_MnVltFl.Value = TrckBr_Cnfg_MnVltFl.Value
            NumUpDwn_Cnfg_MnVltFl_Tmr.Value = TrckBr_Cnfg_MnVltFl.Value
        End If
    End Sub

    ''' <summary>
    ''' Shared by the low and high limit up-downs; the sender's Name picks the branch. It keeps low
    ''' strictly below high by at least 0.1 and moves the trackbar to ten times the value.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MnFrqLim_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_FrqLLim.ValueChanged, NumUpDwn_Cnfg_FrqHLim.ValueChanged
        If AllEvntEnb = True Then

            Dim NumUpDwn As NumericUpDown
            NumUpDwn = CType(sender, NumericUpDown)

            ' Decimal Value is widened to Double here, so the ×10 and ±0.1 results below are
            ' Doubles converted back implicitly on assignment.
            Dim Input As Double = NumUpDwn.Value
            Dim Nam As String

            Nam = NumUpDwn.Name
            Select Case Nam
                Case "NumUpDwn_Cnfg_FrqLLim"
                    ' The trackbar holds tenths as an integer; 49.5 becomes 495, and a Double like
                    ' 50.1×10 is rounded to 501 by the implicit Integer conversion. This needs the
                    ' trackbar's range to be ten times the up-down's.
                    TrckBr_Cnfg_FrqLLim.Value = Input * 10
                    ' Ties count as a clash. Low set to 50.0 while high is 50.0 pushes high to
                    ' 50.1, whose own handler then finds 50.1 > 50.0 and stops, so the cascade
                    ' ends after one hop.
                    If Input >= NumUpDwn_Cnfg_FrqHLim.Value Then
                        NumUpDwn_Cnfg_FrqHLim.Value = Input + 0.1
                    End If
                    ' Label refresh comes after the ordering fix, so it sees both limits already
                    ' adjusted.
                    MainsFrqLimLblSet(eMainsFrqLim.Low)
                Case "NumUpDwn_Cnfg_FrqHLim"
                    TrckBr_Cnfg_FrqHLim.Value = Input * 10
                    ' Mirror of the low branch: high set to 47.0 while low is 47.5 moves low to
                    ' 46.9.
                    If Input <= NumUpDwn_Cnfg_FrqLLim.Value Then
                        NumUpDwn_Cnfg_FrqLLim.Value = Input - 0.1
                    End If
                    MainsFrqLimLblSet(eMainsFrqLim.High)
            End Select

        End If
    End Sub

    ''' <summary>
    ''' TrackBar.Scroll is raised only by user moves, so writing the up-down here is what triggers
    ''' the ValueChanged handler above. That handler does the ordering check and also calls
    ''' MainsFrqLimLblSet, so the label helper runs twice per scroll.
    ''' </summary>
    Private Sub TrckBr_Cnfg_MnFrqLim_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_FrqLLim.Scroll, TrckBr_Cnfg_FrqHLim.Scroll
        If AllEvntEnb = True Then

            Dim TrckBr As TrackBar
            TrckBr = CType(sender, TrackBar)

            Dim Input As Double = TrckBr.Value
            Dim Nam As String
            Nam = TrckBr.Name
            Select Case Nam
                Case "TrckBr_Cnfg_FrqLLim"
                    ' Dividing the Double by 10 turns tick 501 back into 50.1 for the Decimal
                    ' up-down.
                    NumUpDwn_Cnfg_FrqLLim.Value = Input / 10
                    MainsFrqLimLblSet(eMainsFrqLim.Low)
                Case "TrckBr_Cnfg_FrqHLim"
                    NumUpDwn_Cnfg_FrqHLim.Value = Input / 10
                    MainsFrqLimLblSet(eMainsFrqLim.High)
            End Select

        End If
    End Sub

    ''' <summary>
    ''' Copies the value to both the trackbar and the second _Tmr up-down at the same scale, so all
    ''' three controls share one range.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FrqFlTmr_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_FrqFlTmr.ValueChanged
        If AllEvntEnb = True Then
            ' Writing TrackBar.Value from code does not raise Scroll, so this cannot bounce back
            ' into the handler below.
            TrckBr_Cnfg_FrqFlTmr.Value = NumUpDwn_Cnfg_FrqFlTmr.Value
            NumUpDwn_Cnfg_MnFrqFl_Tmr.Value = NumUpDwn_Cnfg_FrqFlTmr.Value

        End If
    End Sub

    Private Sub TrckBr_Cnfg_FrqFlTmr_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_FrqFlTmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_FrqFlTmr.Value = TrckBr_Cnfg_FrqFlTmr.Value
            NumUpDwn_Cnfg_MnFrqFl_Tmr.Value = TrckBr_Cnfg_FrqFlTmr.Value
        End If
    End Sub

    ''' <summary>
    ''' One-to-one pair with no scaling or limits, and the same shape is repeated for PingPeriod
    ''' below.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_RbwRfrsh_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_RbwRfrsh.ValueChanged
        If AllEvntEnb = True Then

            TrckBr_Cnfg_RbwRfrsh.Value = NumUpDwn_Cnfg_RbwRfrsh.Value

        End If
    End Sub

    Private Sub TrckBr_Cnfg_RbwRfrsh_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_RbwRfrsh.Scroll
        If AllEvntEnb = True Then
            ' The new up-down value raises the ValueChanged handler above, which writes the same
            ' number back to the trackbar. No further event follows from that.
            NumUpDwn_Cnfg_RbwRfrsh.Value = TrckBr_Cnfg_RbwRfrsh.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_PingPeriod_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_PingPeriod.ValueChanged
        If AllEvntEnb = True Then

            TrckBr_Cnfg_PingPeriod.Value = NumUpDwn_Cnfg_PingPeriod.Value

        End If
    End Sub

    Private Sub TrckBr_Cnfg_PingPeriod_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_PingPeriod.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_PingPeriod.Value = TrckBr_Cnfg_PingPeriod.Value
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the ECU type list whenever the brand selection changes, then selects its first
    ''' entry.
    ''' </summary>
    Private Sub CmbBx_EngBrnd_J1939_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_EngBrnd_J1939.SelectedIndexChanged
        If AllEvntEnb = True Then

            Dim EngMfg As String

            ' With no item selected, SelectedItem is Nothing; it matches none of the string cases
            ' and falls to Case Else.
            EngMfg = CType(CmbBx_EngBrnd_J1939.SelectedItem, String)

            ' Cleared first so entries from the previously chosen brand never accumulate with the
            ' new ones.
            CmbBx_EcuTyp_J1939.Items.Clear()

            Select Case EngMfg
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
                    ' The "Wildcat" entry loads the J1939ZenithStr array; the brand text and the
                    ' array name are paired exactly as written.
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
                ' Any brand text without a case of its own gets the general J1939EngineTypeStr
                ' list.
                Case Else
                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939EngineTypeStr)
            End Select

            ' Requires the array just added to be non-empty, otherwise index 0 throws. The
            ' assignment also raises CmbBx_EcuTyp_J1939's own SelectedIndexChanged.
            CmbBx_EcuTyp_J1939.SelectedIndex = 0
        End If

    End Sub

    ''' <summary>
    ''' Turns the combo selection into the Boolean that ExrcsWeekEnable takes.
    ''' </summary>
    Private Sub CmbBx_Cnfg_MdExrPrd_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Cnfg_MdExrPrd.SelectedIndexChanged

        Dim ExcPrdByWeek As Boolean

        If AllEvntEnb = True Then
            ' Only index 0 gives False; index 1, any later index and -1 (no selection) all give
            ' True.
            If CmbBx_Cnfg_MdExrPrd.SelectedIndex = 0 Then
                ExcPrdByWeek = False 'Exc per dag
            Else
                ExcPrdByWeek = True 'Exc per uge
            End If
            ExrcsWeekEnable(ExcPrdByWeek)
        End If

    End Sub

    ''' <summary>
    ''' One handler for four up-downs that must stay ordered LowShd &lt; LowWrn &lt; HighWrn &lt;
    ''' HighShd. Each branch syncs its trackbar at ×10, pushes any clashing neighbour away from the
    ''' new value, and then refreshes the labels with GensVoltLimLblSet.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnVltLim_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_GnHVltWrn.ValueChanged, NumUpDwn_Cnfg_GnHVltShd.ValueChanged, NumUpDwn_Cnfg_GnLVltWrn.ValueChanged, NumUpDwn_Cnfg_GnLVltShd.ValueChanged
        If AllEvntEnb = True Then

            Dim NumUpDwn As NumericUpDown
            NumUpDwn = CType(sender, NumericUpDown)

            Dim Input As Double = NumUpDwn.Value
            Dim Nam As String
            Nam = NumUpDwn.Name
            Select Case Nam
                Case "NumUpDwn_Cnfg_GnLVltShd"
                    TrckBr_Cnfg_GnLVltShd.Value = Input * 10
                    ' Offsets grow by 0.1 per step away from the edited control, so the pushed
                    ' values stay ordered among themselves. Example: LowShd set to 230 with LowWrn
                    ' 200, HighWrn 250, HighShd 260 moves only LowWrn, to 230.1. LowWrn's own
                    ' handler then finds 230.1 > 230 and 230.1 < 250 and changes nothing.
                    If Input >= NumUpDwn_Cnfg_GnLVltWrn.Value Then NumUpDwn_Cnfg_GnLVltWrn.Value = Input + 0.1
                    If Input >= NumUpDwn_Cnfg_GnHVltWrn.Value Then NumUpDwn_Cnfg_GnHVltWrn.Value = Input + 0.2
                    If Input >= NumUpDwn_Cnfg_GnHVltShd.Value Then NumUpDwn_Cnfg_GnHVltShd.Value = Input + 0.3
                    GensVoltLimLblSet(eGensVoltFrqLim.LowShld)
                ' The two middle thresholds can push in both directions, upward first and then
                ' downward.
                Case "NumUpDwn_Cnfg_GnLVltWrn"
                    TrckBr_Cnfg_GnLVltWrn.Value = Input * 10
                    If Input >= NumUpDwn_Cnfg_GnHVltWrn.Value Then NumUpDwn_Cnfg_GnHVltWrn.Value = Input + 0.1
                    If Input >= NumUpDwn_Cnfg_GnHVltShd.Value Then NumUpDwn_Cnfg_GnHVltShd.Value = Input + 0.2
                    ' Example: LowWrn set to 190 while LowShd is 195 pushes LowShd to 189.9,
                    ' leaving a 0.1 gap below the edited value.
                    If Input <= NumUpDwn_Cnfg_GnLVltShd.Value Then NumUpDwn_Cnfg_GnLVltShd.Value = Input - 0.1
                    GensVoltLimLblSet(eGensVoltFrqLim.LowWrn)
                Case "NumUpDwn_Cnfg_GnHVltWrn"
                    TrckBr_Cnfg_GnHVltWrn.Value = Input * 10
                    If Input >= NumUpDwn_Cnfg_GnHVltShd.Value Then NumUpDwn_Cnfg_GnHVltShd.Value = Input + 0.1
                    If Input <= NumUpDwn_Cnfg_GnLVltWrn.Value Then NumUpDwn_Cnfg_GnLVltWrn.Value = Input - 0.1
                    If Input <= NumUpDwn_Cnfg_GnLVltShd.Value Then NumUpDwn_Cnfg_GnLVltShd.Value = Input - 0.2
                    GensVoltLimLblSet(eGensVoltFrqLim.HighWrn)
                Case "NumUpDwn_Cnfg_GnHVltShd"
                    TrckBr_Cnfg_GnHVltShd.Value = Input * 10
                    ' Top threshold only pushes downward. Lowering HighShd to 240 with HighWrn 250
                    ' and LowWrn 220 gives HighWrn 239.9, and LowWrn stays at 220 because it is
                    ' already lower.
                    If Input <= NumUpDwn_Cnfg_GnHVltWrn.Value Then NumUpDwn_Cnfg_GnHVltWrn.Value = Input - 0.1
                    If Input <= NumUpDwn_Cnfg_GnLVltWrn.Value Then NumUpDwn_Cnfg_GnLVltWrn.Value = Input - 0.2
                    If Input <= NumUpDwn_Cnfg_GnLVltShd.Value Then NumUpDwn_Cnfg_GnLVltShd.Value = Input - 0.3
                    GensVoltLimLblSet(eGensVoltFrqLim.HighShld)
            End Select

        End If
    End Sub

    ''' <summary>
    ''' Trackbar side of the four-step group. The ordering rule is applied only through the up-down
    ''' ValueChanged handler that each write below triggers, so GensVoltLimLblSet also runs twice
    ''' per scroll here.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnVltLim_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_GnLVltShd.Scroll, TrckBr_Cnfg_GnLVltWrn.Scroll, TrckBr_Cnfg_GnHVltWrn.Scroll, TrckBr_Cnfg_GnHVltShd.Scroll
        If AllEvntEnb = True Then

            Dim TrckBr As TrackBar
            TrckBr = CType(sender, TrackBar)

            Dim Input As Double = TrckBr.Value
            Dim Nam As String
            Nam = TrckBr.Name
            Select Case Nam
                Case "TrckBr_Cnfg_GnLVltShd"
                    ' Tick 2305 becomes 230.5 on the up-down.
                    NumUpDwn_Cnfg_GnLVltShd.Value = Input / 10
                    GensVoltLimLblSet(eGensVoltFrqLim.LowShld)
                Case "TrckBr_Cnfg_GnLVltWrn"
                    NumUpDwn_Cnfg_GnLVltWrn.Value = Input / 10
                    GensVoltLimLblSet(eGensVoltFrqLim.LowWrn)
                Case "TrckBr_Cnfg_GnHVltWrn"
                    NumUpDwn_Cnfg_GnHVltWrn.Value = Input / 10
                    GensVoltLimLblSet(eGensVoltFrqLim.HighWrn)
                Case "TrckBr_Cnfg_GnHVltShd"
                    NumUpDwn_Cnfg_GnHVltShd.Value = Input / 10
                    GensVoltLimLblSet(eGensVoltFrqLim.HighShld)
            End Select

        End If
    End Sub
    ''' <summary>
    ''' Same three-way copy as the earlier _Tmr pair: trackbar, this up-down and the _Tmr up-down
    ''' all carry one unscaled value.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnVltFlTmr_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_GnVltFlTmr.ValueChanged
        If AllEvntEnb = True Then

            TrckBr_Cnfg_GnVltFlTmr.Value = NumUpDwn_Cnfg_GnVltFlTmr.Value
            NumUpDwn_Cnfg_GnVltFl_Tmr.Value = NumUpDwn_Cnfg_GnVltFlTmr.Value

        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnVltFlTmr_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_GnVltFlTmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnVltFlTmr.Value = TrckBr_Cnfg_GnVltFlTmr.Value
            NumUpDwn_Cnfg_GnVltFl_Tmr.Value = TrckBr_Cnfg_GnVltFlTmr.Value
        End If
    End Sub
    ''' <summary>
    ''' Single-value pair stored at ×10 with no ordering partner. An up-down value of 5.7 puts the
    ''' trackbar at 57.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnUnBlVlt_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_GnUnBlVlt.ValueChanged
        If AllEvntEnb = True Then

            TrckBr_Cnfg_GnUnBlVlt.Value = NumUpDwn_Cnfg_GnUnBlVlt.Value * 10

        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnUnBlVlt_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_GnUnBlVlt.Scroll
        If AllEvntEnb = True Then
            ' CDec makes the division happen in Decimal, so tick 57 gives exactly 5.7 with no
            ' Double rounding step.
            NumUpDwn_Cnfg_GnUnBlVlt.Value = CDec(TrckBr_Cnfg_GnUnBlVlt.Value) / 10
        End If
    End Sub

    ''' <summary>
    ''' Same ordering rule and offsets as the four-step group above, applied to the GnxFrq up-downs,
    ''' with GensFrqLimLblSet refreshing the labels.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnFrqLim_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_GnHFrqWrn.ValueChanged, NumUpDwn_Cnfg_GnHFrqShd.ValueChanged, NumUpDwn_Cnfg_GnLFrqWrn.ValueChanged, NumUpDwn_Cnfg_GnLFrqShd.ValueChanged
        If AllEvntEnb = True Then

            Dim NumUpDwn As NumericUpDown
            NumUpDwn = CType(sender, NumericUpDown)

            Dim Input As Double = NumUpDwn.Value
            Dim Nam As String
            Nam = NumUpDwn.Name
            Select Case Nam
                Case "NumUpDwn_Cnfg_GnLFrqShd"
                    TrckBr_Cnfg_GnLFrqShd.Value = Input * 10
                    ' Example: LowShd set to 49.0 while LowWrn is 48.5 moves LowWrn to 49.1. That
                    ' handler then checks its own upper neighbours against 49.1.
                    If Input >= NumUpDwn_Cnfg_GnLFrqWrn.Value Then NumUpDwn_Cnfg_GnLFrqWrn.Value = Input + 0.1
                    If Input >= NumUpDwn_Cnfg_GnHFrqWrn.Value Then NumUpDwn_Cnfg_GnHFrqWrn.Value = Input + 0.2
                    If Input >= NumUpDwn_Cnfg_GnHFrqShd.Value Then NumUpDwn_Cnfg_GnHFrqShd.Value = Input + 0.3
                    GensFrqLimLblSet(eGensVoltFrqLim.LowShld)
                Case "NumUpDwn_Cnfg_GnLFrqWrn"
                    TrckBr_Cnfg_GnLFrqWrn.Value = Input * 10
                    If Input >= NumUpDwn_Cnfg_GnHFrqWrn.Value Then NumUpDwn_Cnfg_GnHFrqWrn.Value = Input + 0.1
                    If Input >= NumUpDwn_Cnfg_GnHFrqShd.Value Then NumUpDwn_Cnfg_GnHFrqShd.Value = Input + 0.2
                    If Input <= NumUpDwn_Cnfg_GnLFrqShd.Value Then NumUpDwn_Cnfg_GnLFrqShd.Value = Input - 0.1
                    GensFrqLimLblSet(eGensVoltFrqLim.LowWrn)
                Case "NumUpDwn_Cnfg_GnHFrqWrn"
                    TrckBr_Cnfg_GnHFrqWrn.Value = Input * 10
                    If Input >= NumUpDwn_Cnfg_GnHFrqShd.Value Then NumUpDwn_Cnfg_GnHFrqShd.Value = Input + 0.1
                    If Input <= NumUpDwn_Cnfg_GnLFrqWrn.Value Then NumUpDwn_Cnfg_GnLFrqWrn.Value = Input - 0.1
                    If Input <= NumUpDwn_Cnfg_GnLFrqShd.Value Then NumUpDwn_Cnfg_GnLFrqShd.Value = Input - 0.2
                    GensFrqLimLblSet(eGensVoltFrqLim.HighWrn)
                Case "NumUpDwn_Cnfg_GnHFrqShd"
                    TrckBr_Cnfg_GnHFrqShd.Value = Input * 10
                    ' Example: HighShd lowered to 51.0 with HighWrn 52.0 and LowWrn 51.5 gives
                    ' HighWrn 50.9 and LowWrn 50.8. Each pushed control's handler then re-checks
                    ' its neighbours and finds them already ordered.
                    If Input <= NumUpDwn_Cnfg_GnHFrqWrn.Value Then NumUpDwn_Cnfg_GnHFrqWrn.Value = Input - 0.1
                    If Input <= NumUpDwn_Cnfg_GnLFrqWrn.Value Then NumUpDwn_Cnfg_GnLFrqWrn.Value = Input - 0.2
                    If Input <= NumUpDwn_Cnfg_GnLFrqShd.Value Then NumUpDwn_Cnfg_GnLFrqShd.Value = Input - 0.3
                    GensFrqLimLblSet(eGensVoltFrqLim.HighShld)
            End Select

        End If
    End Sub

    ''' <summary>
    ''' Trackbar side of the four-step group; the ordering is enforced only through the up-down
    ''' ValueChanged that each write raises.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnFrqLim_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_GnLFrqShd.Scroll, TrckBr_Cnfg_GnLFrqWrn.Scroll, TrckBr_Cnfg_GnHFrqWrn.Scroll, TrckBr_Cnfg_GnHFrqShd.Scroll
        If AllEvntEnb = True Then

            Dim TrckBr As TrackBar
            TrckBr = CType(sender, TrackBar)

            Dim Input As Double = TrckBr.Value
            Dim Nam As String
            Nam = TrckBr.Name
            Select Case Nam
                Case "TrckBr_Cnfg_GnLFrqShd"
                    NumUpDwn_Cnfg_GnLFrqShd.Value = Input / 10
                    GensFrqLimLblSet(eGensVoltFrqLim.LowShld)
                Case "TrckBr_Cnfg_GnLFrqWrn"
                    NumUpDwn_Cnfg_GnLFrqWrn.Value = Input / 10
                    GensFrqLimLblSet(eGensVoltFrqLim.LowWrn)
                Case "TrckBr_Cnfg_GnHFrqWrn"
                    NumUpDwn_Cnfg_GnHFrqWrn.Value = Input / 10
                    GensFrqLimLblSet(eGensVoltFrqLim.HighWrn)
                Case "TrckBr_Cnfg_GnHFrqShd"
                    NumUpDwn_Cnfg_GnHFrqShd.Value = Input / 10
                    GensFrqLimLblSet(eGensVoltFrqLim.HighShld)
            End Select

        End If
    End Sub

    ''' <summary>
    ''' Three-way unscaled copy, the same as the other _Tmr pairs.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnFrqFlTmr_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_GnFrqFlTmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnFrqFlTmr.Value = NumUpDwn_Cnfg_GnFrqFlTmr.Value
            NumUpDwn_Cnfg_GnFrqFl_Tmr.Value = NumUpDwn_Cnfg_GnFrqFlTmr.Value

        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnFrqFlTmr_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_GnFrqFlTmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnFrqFlTmr.Value = TrckBr_Cnfg_GnFrqFlTmr.Value
            NumUpDwn_Cnfg_GnFrqFl_Tmr.Value = TrckBr_Cnfg_GnFrqFlTmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Plain one-to-one pairs start here: CTPrm, CTSec, OvrCur1, OvrCur2 and OvrCurMul all share
    ''' the trackbar's unscaled integer value.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnCTPrm_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_GnCTPrm.ValueChanged
        If AllEvntEnb = True Then

            ' The Decimal is converted implicitly to the trackbar's Integer Value, so a fractional
            ' up-down value is rounded when stored.
            TrckBr_Cnfg_GnCTPrm.Value = NumUpDwn_Cnfg_GnCTPrm.Value

        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnCTPrm_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_GnCTPrm.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnCTPrm.Value = TrckBr_Cnfg_GnCTPrm.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_GnCTSec_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_GnCTSec.ValueChanged
        If AllEvntEnb = True Then

            TrckBr_Cnfg_GnCTSec.Value = NumUpDwn_Cnfg_GnCTSec.Value

        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnCTSec_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_GnCTSec.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnCTSec.Value = TrckBr_Cnfg_GnCTSec.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_GnOvrCur1_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_GnOvrCur1.ValueChanged
        If AllEvntEnb = True Then

            TrckBr_Cnfg_GnOvrCur1.Value = NumUpDwn_Cnfg_GnOvrCur1.Value

        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnOvrCur1_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_GnOvrCur1.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnOvrCur1.Value = TrckBr_Cnfg_GnOvrCur1.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnOvrCur2_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_GnOvrCur2.ValueChanged
        If AllEvntEnb = True Then

            TrckBr_Cnfg_GnOvrCur2.Value = NumUpDwn_Cnfg_GnOvrCur2.Value

        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnOvrCur2_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_GnOvrCur2.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnOvrCur2.Value = TrckBr_Cnfg_GnOvrCur2.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_GnOvrCurMul_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_GnOvrCurMul.ValueChanged
        If AllEvntEnb = True Then

            TrckBr_Cnfg_GnOvrCurMul.Value = NumUpDwn_Cnfg_GnOvrCurMul.Value

        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnOvrCurMul_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_GnOvrCurMul.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnOvrCurMul.Value = TrckBr_Cnfg_GnOvrCurMul.Value
        End If
    End Sub
    ''' <summary>
    ''' Stored at ×10 like GnUnBlVlt. An up-down value of 12.3 becomes trackbar tick 123.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnUnBlCur_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_GnUnBlCur.ValueChanged
        If AllEvntEnb = True Then

            TrckBr_Cnfg_GnUnBlCur.Value = NumUpDwn_Cnfg_GnUnBlCur.Value * 10

        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnUnBlCur_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_GnUnBlCur.Scroll
        If AllEvntEnb = True Then
            ' CDec keeps the tenths exact: tick 123 divided by 10 gives 12.3.
            NumUpDwn_Cnfg_GnUnBlCur.Value = CDec(TrckBr_Cnfg_GnUnBlCur.Value) / 10
        End If
    End Sub
    ''' <summary>
    ''' Unscaled one-to-one pair with no ordering partner.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnRvPwWrn_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_GnRvPwWrn.ValueChanged
        If AllEvntEnb = True Then

            TrckBr_Cnfg_GnRvPwWrn.Value = NumUpDwn_Cnfg_GnRvPwWrn.Value

        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnRvPwWrn_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_GnRvPwWrn.Scroll
        If AllEvntEnb = True Then

            NumUpDwn_Cnfg_GnRvPwWrn.Value = TrckBr_Cnfg_GnRvPwWrn.Value

        End If
    End Sub
    ''' <summary>
    ''' Only the up-down to trackbar direction is handled here; the value is copied unscaled.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnRvPwLdDmp_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_GnRvPwLdDmp.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnRvPwLdDmp.Value = NumUpDwn_Cnfg_GnRvPwLdDmp.Value
        End If
    End Sub

#End Region

End Class
End Namespace
