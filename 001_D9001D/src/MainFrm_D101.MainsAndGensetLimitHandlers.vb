' Keeps each configuration setting's NumericUpDown and TrackBar in step, and keeps related limits
' in a fixed order. It covers mains and generator voltage and frequency limits, fail timers, an
' SNTP refresh rate, CT values and a J1939 ECU type list. Every handler checks the shared
' AllEvntEnb flag first and does nothing while it is False, so other code can load values into the
' controls without these reactions. The NumericUpDown ValueChanged handlers copy the value to the
' TrackBar, push neighbouring limits out of the way and refresh labels through the *LimLblSet
' methods. The Scroll handlers write only the NumericUpDown, whose ValueChanged then runs that
' same path, so ordering holds whichever control the user moves.
Imports System.Math

Imports Microsoft.VisualBasic.VBMath
Imports Microsoft.VisualBasic.Information
Imports Microsoft.VisualBasic.CallType
Imports Microsoft.VisualBasic.FileIO.FileSystem

Namespace D9001D
Partial Public Class MainFrm_D101
    Inherits Form

#Region "Configuration Events And Methods"


#Region "Config Mains Volt Limit Shedule Controls"

    ''' <summary>
    ''' Handles both mains voltage limits and keeps low strictly below high. Writing another
    ''' NumericUpDown's Value raises its ValueChanged, so a push re-enters this handler as the other
    ''' control's case, which then sets its own TrackBar and label. NumericUpDown rejects values
    ''' outside its Minimum and Maximum, so the designer ranges decide how far a push can go.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_VltLim_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_MnHVltLim.ValueChanged, NumUpDwn_Cnfg_MnLVltLim.ValueChanged
        If AllEvntEnb Then
            Dim CntrlSendr As NumericUpDown = sender
            ' Value is Decimal; it is read into a Double, so the offsets below are added in Double
            ' and converted back to Decimal when assigned.
            Dim CntrlCrntVal As Double = CntrlSendr.Value
            'Checks For Name And Sets Trackbar Accordingly
            Select Case CntrlSendr.Name

                Case "NumUpDwn_Cnfg_MnLVltLim"
                    ' The TrackBar holds tenths, so 230.5 becomes 2305; its Minimum and Maximum
                    ' have to be ten times the NumericUpDown range for this assignment to be
                    ' accepted.
                    TrckBr_Cnfg_MnLVltLim.Value = CntrlCrntVal * 10
                    ' Equal values count as a clash too. Example: high is 240 and the user sets
                    ' low to 240, so high becomes 240.1; that assignment re-enters as the high
                    ' case, where 240.1 is not at or below 240, so nothing else moves.
                    If CntrlCrntVal >= NumUpDwn_Cnfg_MnHVltLim.Value Then
                        NumUpDwn_Cnfg_MnHVltLim.Value = CntrlCrntVal + 0.1
                    End If
                    ' Label 0 follows the low limit; label 2 is refreshed here and again whenever
                    ' the drop value changes, so what it shows depends on both.
                    MainsVoltLimLblSet(0)
                    MainsVoltLimLblSet(2)

                Case "NumUpDwn_Cnfg_MnHVltLim"
                    TrckBr_Cnfg_MnHVltLim.Value = CntrlCrntVal * 10
                    ' Mirror of the low-limit rule: high 200 with low 205 gives low 199.9, and the
                    ' low case of the re-entered handler then refreshes labels 0 and 2.
                    If CntrlCrntVal <= NumUpDwn_Cnfg_MnLVltLim.Value Then
                        NumUpDwn_Cnfg_MnLVltLim.Value = CntrlCrntVal - 0.1
                    End If
                    MainsVoltLimLblSet(1)

            End Select
        End If
    End Sub

    ''' <summary>
    ''' Scroll is raised only when the user moves the TrackBar, not when code sets its Value, so the
    ''' ValueChanged handlers can write TrackBars without looping back here. This handler does not
    ''' enforce the low/high order; the NumericUpDown it writes raises ValueChanged, which runs the
    ''' ordering and writes the same tenths value back to the TrackBar.
    ''' </summary>
    Private Sub TrckBr_Cnfg_VltLim_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_MnLVltLim.Scroll, TrckBr_Cnfg_MnHVltLim.Scroll
        If AllEvntEnb Then
            Dim CntrlSendr As TrackBar = sender
            ' TrackBar.Value is an Integer in tenths, so 2305 divided by 10 gives 230.5.
            Dim CntrlCrntVal As Double = CntrlSendr.Value
            'Checks For Name And Sets NumericUpDown Accordingly
            Select Case CntrlSendr.Name

                Case "TrckBr_Cnfg_MnLVltLim"
                    NumUpDwn_Cnfg_MnLVltLim.Value = CntrlCrntVal / 10
                    ' Labels are refreshed here as well as in the ValueChanged handler that the
                    ' assignment above triggers.
                    MainsVoltLimLblSet(0)
                    MainsVoltLimLblSet(2)

                Case "TrckBr_Cnfg_MnHVltLim"
                    NumUpDwn_Cnfg_MnHVltLim.Value = CntrlCrntVal / 10
                    MainsVoltLimLblSet(1)

            End Select
        End If
    End Sub

    ''' <summary>
    ''' Drop uses the same tenths scale but has no partner to order against; it feeds only label 2,
    ''' which also reflects the low voltage limit.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MnVltDrp_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_MnVltDrp.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_MnVltDrp.Value = NumUpDwn_Cnfg_MnVltDrp.Value * 10
            MainsVoltLimLblSet(2)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_MnVltDrp_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_MnVltDrp.Scroll
        If AllEvntEnb Then
            ' Dividing by 10D keeps the result Decimal, so 57 becomes exactly 5.7 without passing
            ' through Double.
            NumUpDwn_Cnfg_MnVltDrp.Value = TrckBr_Cnfg_MnVltDrp.Value / 10D
            MainsVoltLimLblSet(2)
        End If
    End Sub

    ''' <summary>
    ''' The fail timer is kept in whole units, so this NumericUpDown, its TrackBar and
    ''' NumUpDwn_Cnfg_MnVltFl_Tmr all carry the same number with no scaling.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MnVltFl_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_MnVltFl.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_MnVltFl.Value = NumUpDwn_Cnfg_MnVltFl.Value
            NumUpDwn_Cnfg_MnVltFl_Tmr.Value = NumUpDwn_Cnfg_MnVltFl.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_MnVltFl_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_MnVltFl.Scroll
        If AllEvntEnb Then
            ' Setting NumUpDwn_Cnfg_MnVltFl also raises its ValueChanged, which repeats the _Tmr
            ' copy with the same number.
            NumUpDwn_Cnfg_MnVltFl.Value = TrckBr_Cnfg_MnVltFl.Value
            NumUpDwn_Cnfg_MnVltFl_Tmr.Value = TrckBr_Cnfg_MnVltFl.Value
        End If
    End Sub
#End Region

#Region "Config Mains Frq Limit Shedule Controls"

    ''' <summary>
    ''' Same two-limit scheme as mains voltage: tenths on the TrackBars and low kept at least 0.1
    ''' below high. Unlike the voltage handler, a low-limit change refreshes only label 0.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MnFrqLim_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_FrqHLim.ValueChanged, NumUpDwn_Cnfg_FrqLLim.ValueChanged
        If AllEvntEnb Then
            Dim CntrlSendr As NumericUpDown = sender
            Dim CntrlCrntVal As Double = CntrlSendr.Value
            'Checks For Name And Sets Trackbar Accordingly
            Select Case CntrlSendr.Name

                Case "NumUpDwn_Cnfg_FrqLLim"
                    TrckBr_Cnfg_FrqLLim.Value = CntrlCrntVal * 10
                    ' Example: high 50.0 and the user sets low to 50.0; high becomes 50.1 and the
                    ' re-entered high case refreshes label 1.
                    If CntrlCrntVal >= NumUpDwn_Cnfg_FrqHLim.Value Then
                        NumUpDwn_Cnfg_FrqHLim.Value = CntrlCrntVal + 0.1
                    End If
                    MainsFrqLimLblSet(0)

                Case "NumUpDwn_Cnfg_FrqHLim"
                    TrckBr_Cnfg_FrqHLim.Value = CntrlCrntVal * 10
                    ' High at or below low drags low to 0.1 under it: high 47.5 with low 48.0
                    ' gives low 47.4.
                    If CntrlCrntVal <= NumUpDwn_Cnfg_FrqLLim.Value Then
                        NumUpDwn_Cnfg_FrqLLim.Value = CntrlCrntVal - 0.1
                    End If
                    MainsFrqLimLblSet(1)

            End Select
        End If
    End Sub

    ''' <summary>
    ''' Writes only the NumericUpDown; the low/high order is enforced by the ValueChanged handler
    ''' that this assignment triggers.
    ''' </summary>
    Private Sub TrckBr_Cnfg_MnFrqLim_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_FrqLLim.Scroll, TrckBr_Cnfg_FrqHLim.Scroll
        If AllEvntEnb Then
            Dim CntrlSendr As TrackBar = sender
            Dim CntrlCrntVal As Double = CntrlSendr.Value
            'Checks For Name And Sets NumericUpDown Accordingly
            Select Case CntrlSendr.Name

                Case "TrckBr_Cnfg_FrqLLim"
                    NumUpDwn_Cnfg_FrqLLim.Value = CntrlCrntVal / 10
                    MainsFrqLimLblSet(0)

                Case "TrckBr_Cnfg_FrqHLim"
                    NumUpDwn_Cnfg_FrqHLim.Value = CntrlCrntVal / 10
                    MainsFrqLimLblSet(1)

            End Select
        End If
    End Sub

    ''' <summary>
    ''' Whole-number timer shared by NumUpDwn_Cnfg_FrqFlTmr, its TrackBar and
    ''' NumUpDwn_Cnfg_MnFrqFl_Tmr, with no scaling.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FrqFlTmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_FrqFlTmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_FrqFlTmr.Value = NumUpDwn_Cnfg_FrqFlTmr.Value
            NumUpDwn_Cnfg_MnFrqFl_Tmr.Value = NumUpDwn_Cnfg_FrqFlTmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_FrqFlTmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_FrqFlTmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_FrqFlTmr.Value = TrckBr_Cnfg_FrqFlTmr.Value
            NumUpDwn_Cnfg_MnFrqFl_Tmr.Value = TrckBr_Cnfg_FrqFlTmr.Value
        End If
    End Sub
#End Region

    ''' <summary>
    ''' SNTP refresh rate is mirrored one-to-one, so both controls need matching whole-number
    ''' ranges.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_SNTP_RfrshRt_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_SNTP_RfrshRt.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_SNTP_RfrshRt.Value = NumUpDwn_Cnfg_SNTP_RfrshRt.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_SNTP_RfrshRt_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_SNTP_RfrshRt.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_SNTP_RfrshRt.Value = TrckBr_Cnfg_SNTP_RfrshRt.Value
        End If
    End Sub

    ''' <summary>
    ''' Same one-to-one mirror for the RbwRfrsh value, with no scaling.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_RbwRfrsh_ValueChanged(sender As Object, e As EventArgs)
        If AllEvntEnb Then
            TrckBr_Cnfg_RbwRfrsh.Value = NumUpDwn_Cnfg_RbwRfrsh.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_RbwRfrsh_Scroll(sender As Object, e As EventArgs)
        If AllEvntEnb Then
            NumUpDwn_Cnfg_RbwRfrsh.Value = TrckBr_Cnfg_RbwRfrsh.Value
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the ECU type list whenever the brand changes. Matching is on the exact item text,
    ''' case and punctuation included, so a brand string that differs by one character falls to Case
    ''' Else and gets the general list.
    ''' </summary>
    Private Sub CmbBx_EngBrnd_J1939_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBx_EngBrnd_J1939.SelectedIndexChanged
        If AllEvntEnb Then
            ' SelectedItem is Nothing when no brand is selected; Nothing matches none of the brand
            ' cases, so it also takes Case Else.
            Dim CrntBrnd As String = CmbBx_EngBrnd_J1939.SelectedItem
            ' Clearing first keeps the previous brand's types from staying alongside the new ones.
            CmbBx_EcuTyp_J1939.Items.Clear()
            'Selects New Engine Type Based On Brand
            Select Case CrntBrnd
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

                ' Any brand not listed above gets the general engine type list.
                Case Else
                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939EngineTypeStr)
            End Select
            ' Picks the first type of the freshly loaded list. SelectedIndex 0 is out of range on
            ' an empty list, so every array added above needs at least one item.
            CmbBx_EcuTyp_J1939.SelectedIndex = 0
        End If
    End Sub

#Region "Config Gens Volt Limit Shedule Controls"

    ''' <summary>
    ''' Keeps four generator voltage limits in the order low shutdown &lt; low warning &lt; high
    ''' warning &lt; high shutdown. A change moves each limit on the wrong side to the new value
    ''' plus or minus 0.1 per step of distance in that order, so the spacing survives. Each push
    ''' re-enters this handler as the pushed control's case, which may move further limits before
    ''' the caller's later checks run.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnVltLim_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnHVltShd.ValueChanged, NumUpDwn_Cnfg_GnHVltWrn.ValueChanged, NumUpDwn_Cnfg_GnLVltShd.ValueChanged, NumUpDwn_Cnfg_GnLVltWrn.ValueChanged
        If AllEvntEnb Then
            Dim CntrlSendr As NumericUpDown = sender
            Dim CntrlCrntVal As Double = CntrlSendr.Value
            'Checks For Name And Sets Trackbar Accordingly
            Select Case CntrlSendr.Name

                ' Worked case, starting from 180, 190, 250, 260: the user sets low shutdown to
                ' 255. Low warning becomes 255.1; its re-entered case sees high warning 250 at or
                ' below that and sets it to 255.2. Back here, 255 is below 255.2 and 260, so the
                ' later checks do nothing, leaving 255, 255.1, 255.2, 260.
                Case "NumUpDwn_Cnfg_GnLVltShd"
                    TrckBr_Cnfg_GnLVltShd.Value = CntrlCrntVal * 10
                    If CntrlCrntVal >= NumUpDwn_Cnfg_GnLVltWrn.Value Then
                        NumUpDwn_Cnfg_GnLVltWrn.Value = CntrlCrntVal + 0.1
                    End If
                    ' These checks run after the cascade from the line above and only fire for
                    ' limits it left at or below this value.
                    If CntrlCrntVal >= NumUpDwn_Cnfg_GnHVltWrn.Value Then
                        NumUpDwn_Cnfg_GnHVltWrn.Value = CntrlCrntVal + 0.2
                    End If
                    If CntrlCrntVal >= NumUpDwn_Cnfg_GnHVltShd.Value Then
                        NumUpDwn_Cnfg_GnHVltShd.Value = CntrlCrntVal + 0.3
                    End If
                    GensVoltLimLblSet(0)

                ' Low warning is second in the order, so it pushes both high limits up and low
                ' shutdown down. Example: low shutdown 200 and the user sets low warning to 195;
                ' low shutdown becomes 194.9, and its re-entered case finds 194.9 below 195 and
                ' moves nothing else.
                Case "NumUpDwn_Cnfg_GnLVltWrn"
                    TrckBr_Cnfg_GnLVltWrn.Value = CntrlCrntVal * 10
                    If CntrlCrntVal >= NumUpDwn_Cnfg_GnHVltWrn.Value Then
                        NumUpDwn_Cnfg_GnHVltWrn.Value = CntrlCrntVal + 0.1
                    End If
                    If CntrlCrntVal >= NumUpDwn_Cnfg_GnHVltShd.Value Then
                        NumUpDwn_Cnfg_GnHVltShd.Value = CntrlCrntVal + 0.2
                    End If
                    If CntrlCrntVal <= NumUpDwn_Cnfg_GnLVltShd.Value Then
                        NumUpDwn_Cnfg_GnLVltShd.Value = CntrlCrntVal - 0.1
                    End If
                    GensVoltLimLblSet(1)

                ' High warning pushes high shutdown up and both low limits down, using 0.1 for the
                ' adjacent limit and 0.2 for the one two steps away.
                Case "NumUpDwn_Cnfg_GnHVltWrn"
                    TrckBr_Cnfg_GnHVltWrn.Value = CntrlCrntVal * 10
                    If CntrlCrntVal >= NumUpDwn_Cnfg_GnHVltShd.Value Then
                        NumUpDwn_Cnfg_GnHVltShd.Value = CntrlCrntVal + 0.1
                    End If
                    If CntrlCrntVal <= NumUpDwn_Cnfg_GnLVltWrn.Value Then
                        NumUpDwn_Cnfg_GnLVltWrn.Value = CntrlCrntVal - 0.1
                    End If
                    If CntrlCrntVal <= NumUpDwn_Cnfg_GnLVltShd.Value Then
                        NumUpDwn_Cnfg_GnLVltShd.Value = CntrlCrntVal - 0.2
                    End If
                    GensVoltLimLblSet(2)

                ' High shutdown is last in the order, so it only pushes down. From 180, 190, 250,
                ' 260, setting it to 185 moves high warning to 184.9, whose case moves low warning
                ' to 184.8. The checks here then find 185 above both, leaving 180, 184.8, 184.9,
                ' 185.
                Case "NumUpDwn_Cnfg_GnHVltShd"
                    TrckBr_Cnfg_GnHVltShd.Value = CntrlCrntVal * 10
                    If CntrlCrntVal <= NumUpDwn_Cnfg_GnHVltWrn.Value Then
                        NumUpDwn_Cnfg_GnHVltWrn.Value = CntrlCrntVal - 0.1
                    End If
                    If CntrlCrntVal <= NumUpDwn_Cnfg_GnLVltWrn.Value Then
                        NumUpDwn_Cnfg_GnLVltWrn.Value = CntrlCrntVal - 0.2
                    End If
                    If CntrlCrntVal <= NumUpDwn_Cnfg_GnLVltShd.Value Then
                        NumUpDwn_Cnfg_GnLVltShd.Value = CntrlCrntVal - 0.3
                    End If
                    GensVoltLimLblSet(3)

            End Select
        End If
    End Sub

    ''' <summary>
    ''' Writes only the matching NumericUpDown; its ValueChanged runs the four-way ordering above
    ''' and sets the same tenths value back on the TrackBar.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnVltLim_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnHVltWrn.Scroll, TrckBr_Cnfg_GnHVltShd.Scroll, TrckBr_Cnfg_GnLVltWrn.Scroll, TrckBr_Cnfg_GnLVltShd.Scroll
        If AllEvntEnb Then
            Dim CntrlSendr As TrackBar = sender
            Dim CntrlCrntVal As Double = CntrlSendr.Value
            'Checks For Name And Sets NumericUpDown Accordingly
            Select Case CntrlSendr.Name

                Case "TrckBr_Cnfg_GnLVltShd"
                    NumUpDwn_Cnfg_GnLVltShd.Value = CntrlCrntVal / 10
                    GensVoltLimLblSet(0)

                Case "TrckBr_Cnfg_GnLVltWrn"
                    NumUpDwn_Cnfg_GnLVltWrn.Value = CntrlCrntVal / 10
                    GensVoltLimLblSet(1)

                Case "TrckBr_Cnfg_GnHVltWrn"
                    NumUpDwn_Cnfg_GnHVltWrn.Value = CntrlCrntVal / 10
                    GensVoltLimLblSet(2)

                Case "TrckBr_Cnfg_GnHVltShd"
                    NumUpDwn_Cnfg_GnHVltShd.Value = CntrlCrntVal / 10
                    GensVoltLimLblSet(3)

            End Select
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Whole-number generator voltage fail timer, copied to its TrackBar and to
    ''' NumUpDwn_Cnfg_GnVltFl_Tmr without scaling.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnVltFlTmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnVltFlTmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnVltFlTmr.Value = NumUpDwn_Cnfg_GnVltFlTmr.Value
            NumUpDwn_Cnfg_GnVltFl_Tmr.Value = NumUpDwn_Cnfg_GnVltFlTmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnVltFlTmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnVltFlTmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnVltFlTmr.Value = TrckBr_Cnfg_GnVltFlTmr.Value
            NumUpDwn_Cnfg_GnVltFl_Tmr.Value = TrckBr_Cnfg_GnVltFlTmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Single tenths-scaled setting with no ordering partner: 12.5 on the NumericUpDown is 125 on
    ''' the TrackBar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnUnBlVlt_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnUnBlVlt.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnUnBlVlt.Value = NumUpDwn_Cnfg_GnUnBlVlt.Value * 10
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnUnBlVlt_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnUnBlVlt.Scroll
        If AllEvntEnb Then
            ' Dividing by 10D keeps the result Decimal, so 125 becomes exactly 12.5.
            NumUpDwn_Cnfg_GnUnBlVlt.Value = TrckBr_Cnfg_GnUnBlVlt.Value / 10D
        End If
    End Sub

#Region "Config Gens Frq Limit Shedule Controls"

    ''' <summary>
    ''' Frequency twin of the generator voltage handler: same order, same 0.1 steps and same
    ''' re-entrant pushes, with GensFrqLimLblSet indexes 0 to 3 running from low shutdown to high
    ''' shutdown.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnFrqLim_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnHFrqShd.ValueChanged, NumUpDwn_Cnfg_GnHFrqWrn.ValueChanged, NumUpDwn_Cnfg_GnLFrqShd.ValueChanged, NumUpDwn_Cnfg_GnLFrqWrn.ValueChanged
        If AllEvntEnb Then
            Dim CntrlSendr As NumericUpDown = sender
            Dim CntrlCrntVal As Double = CntrlSendr.Value
            'Checks For Name And Sets Trackbar Accordingly
            Select Case CntrlSendr.Name

                ' Example, starting from 45.0, 47.0, 53.0, 55.0: setting low shutdown to 54.0
                ' moves low warning to 54.1, whose case moves high warning to 54.2, while high
                ' shutdown 55.0 stays.
                Case "NumUpDwn_Cnfg_GnLFrqShd"
                    TrckBr_Cnfg_GnLFrqShd.Value = CntrlCrntVal * 10
                    If CntrlCrntVal >= NumUpDwn_Cnfg_GnLFrqWrn.Value Then
                        NumUpDwn_Cnfg_GnLFrqWrn.Value = CntrlCrntVal + 0.1
                    End If
                    If CntrlCrntVal >= NumUpDwn_Cnfg_GnHFrqWrn.Value Then
                        NumUpDwn_Cnfg_GnHFrqWrn.Value = CntrlCrntVal + 0.2
                    End If
                    If CntrlCrntVal >= NumUpDwn_Cnfg_GnHFrqShd.Value Then
                        NumUpDwn_Cnfg_GnHFrqShd.Value = CntrlCrntVal + 0.3
                    End If
                    GensFrqLimLblSet(0)

                Case "NumUpDwn_Cnfg_GnLFrqWrn"
                    TrckBr_Cnfg_GnLFrqWrn.Value = CntrlCrntVal * 10
                    If CntrlCrntVal >= NumUpDwn_Cnfg_GnHFrqWrn.Value Then
                        NumUpDwn_Cnfg_GnHFrqWrn.Value = CntrlCrntVal + 0.1
                    End If
                    If CntrlCrntVal >= NumUpDwn_Cnfg_GnHFrqShd.Value Then
                        NumUpDwn_Cnfg_GnHFrqShd.Value = CntrlCrntVal + 0.2
                    End If
                    If CntrlCrntVal <= NumUpDwn_Cnfg_GnLFrqShd.Value Then
                        NumUpDwn_Cnfg_GnLFrqShd.Value = CntrlCrntVal - 0.1
                    End If
                    GensFrqLimLblSet(1)

                ' Pushes high shutdown up by 0.1 and the two low limits down by 0.1 and 0.2, each
                ' push re-entering for the moved control.
                Case "NumUpDwn_Cnfg_GnHFrqWrn"
                    TrckBr_Cnfg_GnHFrqWrn.Value = CntrlCrntVal * 10
                    If CntrlCrntVal >= NumUpDwn_Cnfg_GnHFrqShd.Value Then
                        NumUpDwn_Cnfg_GnHFrqShd.Value = CntrlCrntVal + 0.1
                    End If
                    If CntrlCrntVal <= NumUpDwn_Cnfg_GnLFrqWrn.Value Then
                        NumUpDwn_Cnfg_GnLFrqWrn.Value = CntrlCrntVal - 0.1
                    End If
                    If CntrlCrntVal <= NumUpDwn_Cnfg_GnLFrqShd.Value Then
                        NumUpDwn_Cnfg_GnLFrqShd.Value = CntrlCrntVal - 0.2
                    End If
                    GensFrqLimLblSet(2)

                ' Pushes only downward; each limit it moves re-enters this handler and may move
                ' the ones below it before the next check here runs.
                Case "NumUpDwn_Cnfg_GnHFrqShd"
                    TrckBr_Cnfg_GnHFrqShd.Value = CntrlCrntVal * 10
                    If CntrlCrntVal <= NumUpDwn_Cnfg_GnHFrqWrn.Value Then
                        NumUpDwn_Cnfg_GnHFrqWrn.Value = CntrlCrntVal - 0.1
                    End If
                    If CntrlCrntVal <= NumUpDwn_Cnfg_GnLFrqWrn.Value Then
                        NumUpDwn_Cnfg_GnLFrqWrn.Value = CntrlCrntVal - 0.2
                    End If
                    If CntrlCrntVal <= NumUpDwn_Cnfg_GnLFrqShd.Value Then
                        NumUpDwn_Cnfg_GnLFrqShd.Value = CntrlCrntVal - 0.3
                    End If
                    GensFrqLimLblSet(3)

            End Select
        End If
    End Sub

    ''' <summary>
    ''' Writes only the matching NumericUpDown; its ValueChanged does the ordering and writes the
    ''' tenths value back to the TrackBar.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnFrqLim_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnHFrqWrn.Scroll, TrckBr_Cnfg_GnHFrqShd.Scroll, TrckBr_Cnfg_GnLFrqWrn.Scroll, TrckBr_Cnfg_GnLFrqShd.Scroll
        If AllEvntEnb Then
            Dim CntrlSendr As TrackBar = sender
            Dim CntrlCrntVal As Double = CntrlSendr.Value
            'Checks For Name And Sets NumericUpDown Accordingly
            Select Case CntrlSendr.Name

                Case "TrckBr_Cnfg_GnLFrqShd"
                    NumUpDwn_Cnfg_GnLFrqShd.Value = CntrlCrntVal / 10
                    GensFrqLimLblSet(0)

                Case "TrckBr_Cnfg_GnLFrqWrn"
                    NumUpDwn_Cnfg_GnLFrqWrn.Value = CntrlCrntVal / 10
                    GensFrqLimLblSet(1)

                Case "TrckBr_Cnfg_GnHFrqWrn"
                    NumUpDwn_Cnfg_GnHFrqWrn.Value = CntrlCrntVal / 10
                    GensFrqLimLblSet(2)

                Case "TrckBr_Cnfg_GnHFrqShd"
                    NumUpDwn_Cnfg_GnHFrqShd.Value = CntrlCrntVal / 10
                    GensFrqLimLblSet(3)

            End Select
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Whole-number generator frequency fail timer, mirrored into its TrackBar and
    ''' NumUpDwn_Cnfg_GnFrqFl_Tmr without scaling.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnFrqFlTmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnFrqFlTmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnFrqFlTmr.Value = NumUpDwn_Cnfg_GnFrqFlTmr.Value
            NumUpDwn_Cnfg_GnFrqFl_Tmr.Value = NumUpDwn_Cnfg_GnFrqFlTmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnFrqFlTmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnFrqFlTmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnFrqFlTmr.Value = TrckBr_Cnfg_GnFrqFlTmr.Value
            NumUpDwn_Cnfg_GnFrqFl_Tmr.Value = TrckBr_Cnfg_GnFrqFlTmr.Value
        End If
    End Sub

#Region "Config Gens CT Ratio"

    ''' <summary>
    ''' CT primary and secondary are each mirrored one-to-one with their TrackBars, with no ordering
    ''' or ratio check between the two values.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnCTPrm_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnCTPrm.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnCTPrm.Value = NumUpDwn_Cnfg_GnCTPrm.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnCTPrm_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnCTPrm.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnCTPrm.Value = TrckBr_Cnfg_GnCTPrm.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnCTSec_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnCTSec.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnCTSec.Value = NumUpDwn_Cnfg_GnCTSec.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnCTSec_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnCTSec.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnCTSec.Value = TrckBr_Cnfg_GnCTSec.Value
        End If
    End Sub

#End Region
#End Region
End Class
End Namespace
