' Keeps each numeric box on the configuration tab and its paired trackbar showing the same
' setting. It also keeps the mains frequency limits, and the generator voltage and frequency
' limits, in ascending order. Every handler does nothing unless the form-wide AllEvntEnb flag is
' True, so clearing that flag lets code assign these controls without the pairs echoing into each
' other. Settings with one decimal place are held on the trackbar in tenths, so the trackbar shows
' ten times the box's value. A user scroll sets the box, whose ValueChanged handler runs the
' ordering checks and writes the trackbar back; setting TrackBar.Value in code raises no Scroll
' event, so the exchange stops there. When an ordering check moves a neighbouring limit, that
' assignment raises the neighbour's own ValueChanged, so corrections ripple along the chain one
' step at a time.
Imports System.IO.Ports
Imports AxWMPLib

Namespace D9001D
Partial Public Class MainFrm_D500LiteMK2
    Inherits System.Windows.Forms.Form

    ' ******** Configuration tabpage Controls Events ********
    Private Sub TrckBr_Cnfg_MnVltFl_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_MnVltFl.Scroll
        ' The whole-number trackbar value is copied 1:1 into both numeric boxes, with no tenths
        ' scaling. Both boxes' ranges must admit it, or the Value setter throws
        ' ArgumentOutOfRangeException.
        If (AllEvntEnb = True) Then
            Me.NumUpDwn_Cnfg_MnVltFl.Value = TrckBr_Cnfg_MnVltFl.Value
            Me.NumUpDwn_Cnfg_MnVltFl_Tmr.Value = TrckBr_Cnfg_MnVltFl.Value
        End If
    End Sub

    ''' <summary>
    ''' Shared handler for the mains low and high frequency limits. The sender's Name selects the
    ''' branch, so a renamed control matches no Case and is skipped. It keeps low strictly below
    ''' high by pushing the other limit 0.1 past the new value. Example: with high at 49.5, entering
    ''' a low of 50.0 sets high to 50.1. High's own ValueChanged then runs, finds 50.1 above 50.0,
    ''' and leaves low alone.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MnFrqLim_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FrqLLim.ValueChanged, NumUpDwn_Cnfg_FrqHLim.ValueChanged
        If (AllEvntEnb = True) Then
            Dim CntrlTemp As NumericUpDown = CType(sender, NumericUpDown)
            Dim ValTemp As Double = CDbl(CntrlTemp.Value)
            Select Case (CntrlTemp.Name)
                Case "NumUpDwn_Cnfg_FrqLLim" ' Low limit
                    ' The trackbar works in tenths, so 50.2 becomes 502. CInt rounds a half to
                    ' even. The trackbar's range must be ten times the box's range, or this
                    ' assignment throws.
                    TrckBr_Cnfg_FrqLLim.Value = CInt(ValTemp * 10)
                    If (ValTemp >= CDbl(NumUpDwn_Cnfg_FrqHLim.Value)) Then
                        NumUpDwn_Cnfg_FrqHLim.Value = CDec(ValTemp + 0.1)
                    End If
                    ' Passes 0 for the low limit here and 1 for the high limit in the branch
                    ' below.
                    MainsFrqLimLblSet(0)
                Case "NumUpDwn_Cnfg_FrqHLim" ' High limit
                    TrckBr_Cnfg_FrqHLim.Value = CInt(ValTemp * 10)
                    If (ValTemp <= CDbl(NumUpDwn_Cnfg_FrqLLim.Value)) Then
                        ' This is the mirror of the low rule: a high at or below low drags low to
                        ' 0.1 beneath it. For example, a high of 48.0 against a low of 48.5 gives
                        ' a low of 47.9.
                        NumUpDwn_Cnfg_FrqLLim.Value = CDec(ValTemp - 0.1)
                    End If
                    MainsFrqLimLblSet(1)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' A user scroll turns tenths back into the box value, so 503 becomes 50.3. The ordering checks
    ''' are not repeated here. Setting the box raises its ValueChanged, which runs them and rewrites
    ''' the trackbar, so MainsFrqLimLblSet is called twice for one move.
    ''' </summary>
    Private Sub TrckBr_Cnfg_MnFrqLim_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FrqLLim.Scroll, TrckBr_Cnfg_FrqHLim.Scroll
        If (AllEvntEnb = True) Then
            Dim CntrlTemp As TrackBar = CType(sender, TrackBar)
            Dim ValTemp As Double = CDbl(CntrlTemp.Value)
            Select Case (CntrlTemp.Name)
                Case "TrckBr_Cnfg_FrqLLim" ' Low limit
                    NumUpDwn_Cnfg_FrqLLim.Value = CDec(ValTemp / 10)
                    MainsFrqLimLblSet(0)
                Case "TrckBr_Cnfg_FrqHLim" ' High limit
                    NumUpDwn_Cnfg_FrqHLim.Value = CDec(ValTemp / 10)
                    MainsFrqLimLblSet(1)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Copies the fail timer into its trackbar and into a second numeric box, so both show the same
    ''' setting. CInt rounds a fractional box value half to even before it reaches the trackbar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FrqFlTmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FrqFlTmr.ValueChanged
        If (AllEvntEnb = True) Then
            Me.TrckBr_Cnfg_FrqFlTmr.Value = CInt(NumUpDwn_Cnfg_FrqFlTmr.Value)
            Me.NumUpDwn_Cnfg_MnFrqFl_Tmr.Value = NumUpDwn_Cnfg_FrqFlTmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Reverse direction of the pair above: the user's trackbar value goes unchanged into both
    ''' boxes.
    ''' </summary>
    Private Sub TrckBr_Cnfg_FrqFlTmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FrqFlTmr.Scroll
        If (AllEvntEnb = True) Then
            Me.NumUpDwn_Cnfg_FrqFlTmr.Value = TrckBr_Cnfg_FrqFlTmr.Value
            Me.NumUpDwn_Cnfg_MnFrqFl_Tmr.Value = TrckBr_Cnfg_FrqFlTmr.Value
        End If
    End Sub

    ''' <summary>
    ''' One-to-one pair: box to trackbar here, and trackbar to box in the Scroll handler below. CInt
    ''' drops any fraction the box may hold.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_RbwRfrsh_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_RbwRfrsh.ValueChanged
        If (AllEvntEnb = True) Then Me.TrckBr_Cnfg_RbwRfrsh.Value = CInt(NumUpDwn_Cnfg_RbwRfrsh.Value)
    End Sub

    Private Sub TrckBr_Cnfg_RbwRfrsh_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_RbwRfrsh.Scroll
        If (AllEvntEnb = True) Then Me.NumUpDwn_Cnfg_RbwRfrsh.Value = TrckBr_Cnfg_RbwRfrsh.Value
    End Sub

    ''' <summary>
    ''' Has no Handles clause, so this pair runs only while attached with AddHandler. Otherwise it
    ''' follows the same 1:1 pattern as the other pairs.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_SNTP_RfrshRt_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If (AllEvntEnb = True) Then Me.TrckBr_Cnfg_SNTP_RfrshRt.Value = CInt(NumUpDwn_Cnfg_SNTP_RfrshRt.Value)
    End Sub

    Private Sub TrckBr_Cnfg_SNTP_RfrshRt_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If (AllEvntEnb = True) Then Me.NumUpDwn_Cnfg_SNTP_RfrshRt.Value = TrckBr_Cnfg_SNTP_RfrshRt.Value
    End Sub

    ''' <summary>
    ''' Rebuilds the ECU type list each time the engine brand changes. The Case strings must match
    ''' the brand items' text exactly. Any brand not listed, and a Nothing selection, gets
    ''' J1939EngineTypeStr.
    ''' </summary>
    Private Sub CmbBx_EngBrnd_J1939_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_EngBrnd_J1939.SelectedIndexChanged
        If (AllEvntEnb = True) Then
            Dim SelctdBrnd As String = CStr(CmbBx_EngBrnd_J1939.SelectedItem)
            ' The list is cleared first, so entries from the previous brand never mix with the new
            ' list.
            CmbBx_EcuTyp_J1939.Items.Clear()
            Select Case (SelctdBrnd)
                Case "Volvo"
                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939VolvoTypeStr)
                Case "Scania"
                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939ScaniaTypeStr)
                Case "Cummins"
                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939CumminsStr)
                Case "Perkins" : CmbBx_EcuTyp_J1939.Items.AddRange(J1939PerkinsStr)
                Case "Deutz"
                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939DeutzStr)
                Case "MTU/MDEC" : CmbBx_EcuTyp_J1939.Items.AddRange(J1939MTUMDECStr)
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
                Case Else : CmbBx_EcuTyp_J1939.Items.AddRange(J1939EngineTypeStr)
            End Select
            ' Always selects the first type of the new list, discarding any earlier choice. The
            ' chosen array must hold at least one entry, or this throws
            ' ArgumentOutOfRangeException.
            CmbBx_EcuTyp_J1939.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Index 0 turns the week controls off through ExrcsWeekEnable(False); every other period turns
    ''' them on.
    ''' </summary>
    Private Sub CmbBx_Cnfg_MdExrPrd_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Cnfg_MdExrPrd.SelectedIndexChanged
        If (AllEvntEnb = True) Then
            If (CmbBx_Cnfg_MdExrPrd.SelectedIndex = 0) Then
                ExrcsWeekEnable(False)
            Else
                ExrcsWeekEnable(True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shared handler for the four generator voltage levels, kept ordered as low shutdown &lt; low
    ''' warning &lt; high warning &lt; high shutdown. A level moved onto or past a neighbour pushes
    ''' that neighbour 0.1 beyond it, the next 0.2 and the last 0.3, so the chain stays strictly
    ''' increasing in tenths. Each level passes its own index, 0 to 3 in that order, to
    ''' GensVoltLimLblSet.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnVltLim_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLVltShd.ValueChanged, NumUpDwn_Cnfg_GnLVltWrn.ValueChanged, NumUpDwn_Cnfg_GnHVltWrn.ValueChanged, NumUpDwn_Cnfg_GnHVltShd.ValueChanged
        If (AllEvntEnb = True) Then
            Dim CntrlTemp As NumericUpDown = CType(sender, NumericUpDown)
            Dim ValTemp As Double = CDbl(CntrlTemp.Value)
            Select Case (CntrlTemp.Name)
                Case "NumUpDwn_Cnfg_GnLVltShd" ' Low voltage limit
                    TrckBr_Cnfg_GnLVltShd.Value = CInt(ValTemp * 10)
                    ' Example with 220, 240 and 250 above: setting 245 moves the low warning to
                    ' 245.1. Its handler then lifts the high warning to 245.2, and that handler
                    ' finds 250 already above. Back here, the checks below read 245.2 and 250 and
                    ' change nothing. The result is 245, 245.1, 245.2, 250.
                    If (ValTemp >= CDbl(NumUpDwn_Cnfg_GnLVltWrn.Value)) Then
                        NumUpDwn_Cnfg_GnLVltWrn.Value = CDec(ValTemp + 0.1)
                    End If
                    ' Each check reads the neighbour's current value, which the cascade from an
                    ' earlier assignment may already have moved. Keep these checks ordered from
                    ' the nearest neighbour outward.
                    If (ValTemp >= CDbl(NumUpDwn_Cnfg_GnHVltWrn.Value)) Then
                        NumUpDwn_Cnfg_GnHVltWrn.Value = CDec(ValTemp + 0.2)
                    End If
                    If (ValTemp >= CDbl(NumUpDwn_Cnfg_GnHVltShd.Value)) Then
                        NumUpDwn_Cnfg_GnHVltShd.Value = CDec(ValTemp + 0.3)
                    End If
                    GensVoltLimLblSet(0)
                ' A middle level checks both ways: upper neighbours are raised and the low
                ' shutdown beneath it is lowered.
                Case "NumUpDwn_Cnfg_GnLVltWrn" ' Low voltage warning
                    TrckBr_Cnfg_GnLVltWrn.Value = CInt(ValTemp * 10)
                    If (ValTemp >= CDbl(NumUpDwn_Cnfg_GnHVltWrn.Value)) Then
                        NumUpDwn_Cnfg_GnHVltWrn.Value = CDec(ValTemp + 0.1)
                    End If
                    If (ValTemp >= CDbl(NumUpDwn_Cnfg_GnHVltShd.Value)) Then
                        NumUpDwn_Cnfg_GnHVltShd.Value = CDec(ValTemp + 0.2)
                    End If
                    ' For example, a low warning set to 200 with the low shutdown at 205 drops the
                    ' shutdown to 199.9.
                    If (ValTemp <= CDbl(NumUpDwn_Cnfg_GnLVltShd.Value)) Then
                        NumUpDwn_Cnfg_GnLVltShd.Value = CDec(ValTemp - 0.1)
                    End If
                    GensVoltLimLblSet(1)
                ' The upper middle level is raised against the high shutdown and pushes the two
                ' lower levels down by 0.1 and 0.2.
                Case "NumUpDwn_Cnfg_GnHVltWrn" ' High voltage warning
                    TrckBr_Cnfg_GnHVltWrn.Value = CInt(ValTemp * 10)
                    If (ValTemp >= CDbl(NumUpDwn_Cnfg_GnHVltShd.Value)) Then
                        NumUpDwn_Cnfg_GnHVltShd.Value = CDec(ValTemp + 0.1)
                    End If
                    If (ValTemp <= CDbl(NumUpDwn_Cnfg_GnLVltWrn.Value)) Then
                        NumUpDwn_Cnfg_GnLVltWrn.Value = CDec(ValTemp - 0.1)
                    End If
                    If (ValTemp <= CDbl(NumUpDwn_Cnfg_GnLVltShd.Value)) Then
                        NumUpDwn_Cnfg_GnLVltShd.Value = CDec(ValTemp - 0.2)
                    End If
                    GensVoltLimLblSet(2)
                ' This is the top of the chain, so every check pushes downward, by 0.1, 0.2 and
                ' 0.3 in turn.
                Case "NumUpDwn_Cnfg_GnHVltShd" ' High voltage limit
                    TrckBr_Cnfg_GnHVltShd.Value = CInt(ValTemp * 10)
                    If (ValTemp <= CDbl(NumUpDwn_Cnfg_GnHVltWrn.Value)) Then
                        NumUpDwn_Cnfg_GnHVltWrn.Value = CDec(ValTemp - 0.1)
                    End If
                    If (ValTemp <= CDbl(NumUpDwn_Cnfg_GnLVltWrn.Value)) Then
                        NumUpDwn_Cnfg_GnLVltWrn.Value = CDec(ValTemp - 0.2)
                    End If
                    If (ValTemp <= CDbl(NumUpDwn_Cnfg_GnLVltShd.Value)) Then
                        NumUpDwn_Cnfg_GnLVltShd.Value = CDec(ValTemp - 0.3)
                    End If
                    GensVoltLimLblSet(3)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Trackbar tenths become the box value, so 2305 gives 230.5. The box's ValueChanged then
    ''' applies the ordering and rewrites this trackbar, so GensVoltLimLblSet runs there and again
    ''' here.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnVltLim_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnLVltShd.Scroll, TrckBr_Cnfg_GnLVltWrn.Scroll, TrckBr_Cnfg_GnHVltWrn.Scroll, TrckBr_Cnfg_GnHVltShd.Scroll
        If (AllEvntEnb = True) Then
            Dim CntrlTemp As TrackBar = CType(sender, TrackBar)
            Dim ValTemp As Double = CDbl(CntrlTemp.Value)
            Select Case (CntrlTemp.Name)
                Case "TrckBr_Cnfg_GnLVltShd" ' Low voltage limit
                    NumUpDwn_Cnfg_GnLVltShd.Value = CDec(ValTemp / 10)
                    GensVoltLimLblSet(0)
                Case "TrckBr_Cnfg_GnLVltWrn" ' Low voltage warning
                    NumUpDwn_Cnfg_GnLVltWrn.Value = CDec(ValTemp / 10)
                    GensVoltLimLblSet(1)
                Case "TrckBr_Cnfg_GnHVltWrn" ' High voltage warning
                    NumUpDwn_Cnfg_GnHVltWrn.Value = CDec(ValTemp / 10)
                    GensVoltLimLblSet(2)
                Case "TrckBr_Cnfg_GnHVltShd" ' High voltage limit
                    NumUpDwn_Cnfg_GnHVltShd.Value = CDec(ValTemp / 10)
                    GensVoltLimLblSet(3)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the generator voltage fail timer the same way as the mains one. The trackbar gets
    ''' the rounded whole value and the second box gets the exact value.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnVltFlTmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnVltFlTmr.ValueChanged
        If (AllEvntEnb = True) Then
            Me.TrckBr_Cnfg_GnVltFlTmr.Value = CInt(NumUpDwn_Cnfg_GnVltFlTmr.Value)
            Me.NumUpDwn_Cnfg_GnVltFl_Tmr.Value = NumUpDwn_Cnfg_GnVltFlTmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnVltFlTmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnVltFlTmr.Scroll
        If (AllEvntEnb = True) Then
            Me.NumUpDwn_Cnfg_GnVltFlTmr.Value = TrckBr_Cnfg_GnVltFlTmr.Value
            Me.NumUpDwn_Cnfg_GnVltFl_Tmr.Value = TrckBr_Cnfg_GnVltFlTmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnUnBlVlt_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnUnBlVlt.ValueChanged
        ' Unbalance voltage is kept on the trackbar in tenths: 2.5 becomes 25, and 2.45 gives
        ' 24.5, which CInt rounds to 24.
        If (AllEvntEnb = True) Then Me.TrckBr_Cnfg_GnUnBlVlt.Value = CInt(NumUpDwn_Cnfg_GnUnBlVlt.Value * 10)
    End Sub

    Private Sub TrckBr_Cnfg_GnUnBlVlt_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnUnBlVlt.Scroll
        ' Decimal division by 10D gives an exact one-decimal value, so 25 becomes 2.5 with no
        ' floating-point residue.
        If (AllEvntEnb = True) Then Me.NumUpDwn_Cnfg_GnUnBlVlt.Value = CDec(TrckBr_Cnfg_GnUnBlVlt.Value) / 10D
    End Sub

    ''' <summary>
    ''' Applies the same four-level ordering and the same 0.1, 0.2 and 0.3 push-outs as the voltage
    ''' handler, here to the generator frequency levels. GensFrqLimLblSet receives 0 to 3, from low
    ''' shutdown to high shutdown.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnFrqLim_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLFrqShd.ValueChanged, NumUpDwn_Cnfg_GnLFrqWrn.ValueChanged, NumUpDwn_Cnfg_GnHFrqWrn.ValueChanged, NumUpDwn_Cnfg_GnHFrqShd.ValueChanged
        If (AllEvntEnb = True) Then
            Dim CntrlTemp As NumericUpDown = CType(sender, NumericUpDown)
            Dim ValTemp As Double = CDbl(CntrlTemp.Value)
            Select Case (CntrlTemp.Name)
                Case "NumUpDwn_Cnfg_GnLFrqShd" ' Low frequency limit
                    TrckBr_Cnfg_GnLFrqShd.Value = CInt(ValTemp * 10)
                    If (ValTemp >= CDbl(NumUpDwn_Cnfg_GnLFrqWrn.Value)) Then
                        NumUpDwn_Cnfg_GnLFrqWrn.Value = CDec(ValTemp + 0.1)
                    End If
                    If (ValTemp >= CDbl(NumUpDwn_Cnfg_GnHFrqWrn.Value)) Then
                        NumUpDwn_Cnfg_GnHFrqWrn.Value = CDec(ValTemp + 0.2)
                    End If
                    ' Example with warnings at 48.0 and 52.0 and the high shutdown at 53.0: a low
                    ' shutdown of 48.0 lifts the low warning to 48.1. The later checks still see
                    ' 52.0 and 53.0 above, so those stay.
                    If (ValTemp >= CDbl(NumUpDwn_Cnfg_GnHFrqShd.Value)) Then
                        NumUpDwn_Cnfg_GnHFrqShd.Value = CDec(ValTemp + 0.3)
                    End If
                    GensFrqLimLblSet(0)
                Case "NumUpDwn_Cnfg_GnLFrqWrn" ' Low frequency warning
                    TrckBr_Cnfg_GnLFrqWrn.Value = CInt(ValTemp * 10)
                    If (ValTemp >= CDbl(NumUpDwn_Cnfg_GnHFrqWrn.Value)) Then
                        NumUpDwn_Cnfg_GnHFrqWrn.Value = CDec(ValTemp + 0.1)
                    End If
                    If (ValTemp >= CDbl(NumUpDwn_Cnfg_GnHFrqShd.Value)) Then
                        NumUpDwn_Cnfg_GnHFrqShd.Value = CDec(ValTemp + 0.2)
                    End If
                    If (ValTemp <= CDbl(NumUpDwn_Cnfg_GnLFrqShd.Value)) Then
                        NumUpDwn_Cnfg_GnLFrqShd.Value = CDec(ValTemp - 0.1)
                    End If
                    GensFrqLimLblSet(1)
                Case "NumUpDwn_Cnfg_GnHFrqWrn" ' High frequency warning
                    TrckBr_Cnfg_GnHFrqWrn.Value = CInt(ValTemp * 10)
                    If (ValTemp >= CDbl(NumUpDwn_Cnfg_GnHFrqShd.Value)) Then
                        NumUpDwn_Cnfg_GnHFrqShd.Value = CDec(ValTemp + 0.1)
                    End If
                    If (ValTemp <= CDbl(NumUpDwn_Cnfg_GnLFrqWrn.Value)) Then
                        NumUpDwn_Cnfg_GnLFrqWrn.Value = CDec(ValTemp - 0.1)
                    End If
                    ' Often the cascade above has already satisfied this check. Example: a high
                    ' warning of 47.0, with a low warning of 47.5 and a low shutdown of 47.2. The
                    ' low warning drops to 46.9, and its handler pushes the shutdown to 46.8. Here
                    ' 47.0 is then above 46.8, so nothing changes.
                    If (ValTemp <= CDbl(NumUpDwn_Cnfg_GnLFrqShd.Value)) Then
                        NumUpDwn_Cnfg_GnLFrqShd.Value = CDec(ValTemp - 0.2)
                    End If
                    GensFrqLimLblSet(2)
                Case "NumUpDwn_Cnfg_GnHFrqShd" ' High frequency limit
                    TrckBr_Cnfg_GnHFrqShd.Value = CInt(ValTemp * 10)
                    If (ValTemp <= CDbl(NumUpDwn_Cnfg_GnHFrqWrn.Value)) Then
                        NumUpDwn_Cnfg_GnHFrqWrn.Value = CDec(ValTemp - 0.1)
                    End If
                    If (ValTemp <= CDbl(NumUpDwn_Cnfg_GnLFrqWrn.Value)) Then
                        NumUpDwn_Cnfg_GnLFrqWrn.Value = CDec(ValTemp - 0.2)
                    End If
                    If (ValTemp <= CDbl(NumUpDwn_Cnfg_GnLFrqShd.Value)) Then
                        NumUpDwn_Cnfg_GnLFrqShd.Value = CDec(ValTemp - 0.3)
                    End If
                    GensFrqLimLblSet(3)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Scroll conversion matches the voltage trackbars: tenths are divided by 10, then the box's
    ''' handler applies the ordering.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnFrqLim_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnLFrqShd.Scroll, TrckBr_Cnfg_GnLFrqWrn.Scroll, TrckBr_Cnfg_GnHFrqWrn.Scroll, TrckBr_Cnfg_GnHFrqShd.Scroll
        If (AllEvntEnb = True) Then
            Dim CntrlTemp As TrackBar = CType(sender, TrackBar)
            Dim ValTemp As Double = CDbl(CntrlTemp.Value)
            Select Case (CntrlTemp.Name)
                Case "TrckBr_Cnfg_GnLFrqShd" ' Low frequency limit
                    NumUpDwn_Cnfg_GnLFrqShd.Value = CDec(ValTemp / 10)
                    GensFrqLimLblSet(0)
                Case "TrckBr_Cnfg_GnLFrqWrn" ' Low frequency warning
                    NumUpDwn_Cnfg_GnLFrqWrn.Value = CDec(ValTemp / 10)
                    GensFrqLimLblSet(1)
                Case "TrckBr_Cnfg_GnHFrqWrn" ' High frequency warning
                    NumUpDwn_Cnfg_GnHFrqWrn.Value = CDec(ValTemp / 10)
                    GensFrqLimLblSet(2)
                Case "TrckBr_Cnfg_GnHFrqShd" ' High frequency limit
                    NumUpDwn_Cnfg_GnHFrqShd.Value = CDec(ValTemp / 10)
                    GensFrqLimLblSet(3)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Frequency fail timer, mirrored into its trackbar and second box just like the voltage fail
    ''' timer.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnFrqFlTmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnFrqFlTmr.ValueChanged
        If (AllEvntEnb = True) Then
            Me.TrckBr_Cnfg_GnFrqFlTmr.Value = CInt(NumUpDwn_Cnfg_GnFrqFlTmr.Value)
            Me.NumUpDwn_Cnfg_GnFrqFl_Tmr.Value = NumUpDwn_Cnfg_GnFrqFlTmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnFrqFlTmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnFrqFlTmr.Scroll
        If (AllEvntEnb = True) Then
            Me.NumUpDwn_Cnfg_GnFrqFlTmr.Value = TrckBr_Cnfg_GnFrqFlTmr.Value
            Me.NumUpDwn_Cnfg_GnFrqFl_Tmr.Value = TrckBr_Cnfg_GnFrqFlTmr.Value
        End If
    End Sub

    ''' <summary>
    ''' The CT primary and secondary, overcurrent, multiplier and reverse power pairs below are
    ''' plain whole-number pairs with no scaling. CInt rounds any fraction half to even.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnCTPrm_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCTPrm.ValueChanged
        If (AllEvntEnb = True) Then Me.TrckBr_Cnfg_GnCTPrm.Value = CInt(NumUpDwn_Cnfg_GnCTPrm.Value)
    End Sub

    Private Sub TrckBr_Cnfg_GnCTPrm_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnCTPrm.Scroll
        If (AllEvntEnb = True) Then Me.NumUpDwn_Cnfg_GnCTPrm.Value = TrckBr_Cnfg_GnCTPrm.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_GnCTSec_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCTSec.ValueChanged
        If (AllEvntEnb = True) Then Me.TrckBr_Cnfg_GnCTSec.Value = CInt(NumUpDwn_Cnfg_GnCTSec.Value)
    End Sub

    Private Sub TrckBr_Cnfg_GnCTSec_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnCTSec.Scroll
        If (AllEvntEnb = True) Then Me.NumUpDwn_Cnfg_GnCTSec.Value = TrckBr_Cnfg_GnCTSec.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_GnOvrCur1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrCur1.ValueChanged
        If (AllEvntEnb = True) Then Me.TrckBr_Cnfg_GnOvrCur1.Value = CInt(NumUpDwn_Cnfg_GnOvrCur1.Value)
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrCur1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrCur1.Scroll
        If (AllEvntEnb = True) Then Me.NumUpDwn_Cnfg_GnOvrCur1.Value = TrckBr_Cnfg_GnOvrCur1.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_GnOvrCur2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrCur2.ValueChanged
        If (AllEvntEnb = True) Then Me.TrckBr_Cnfg_GnOvrCur2.Value = CInt(NumUpDwn_Cnfg_GnOvrCur2.Value)
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrCur2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrCur2.Scroll
        If (AllEvntEnb = True) Then Me.NumUpDwn_Cnfg_GnOvrCur2.Value = TrckBr_Cnfg_GnOvrCur2.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_GnOvrCurMul_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrCurMul.ValueChanged
        If (AllEvntEnb = True) Then Me.TrckBr_Cnfg_GnOvrCurMul.Value = CInt(NumUpDwn_Cnfg_GnOvrCurMul.Value)
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrCurMul_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrCurMul.Scroll
        If (AllEvntEnb = True) Then Me.NumUpDwn_Cnfg_GnOvrCurMul.Value = TrckBr_Cnfg_GnOvrCurMul.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_GnUnBlCur_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnUnBlCur.ValueChanged
        ' Unbalance current uses tenths on the trackbar like unbalance voltage, so 12.3 becomes
        ' 123.
        If (AllEvntEnb = True) Then Me.TrckBr_Cnfg_GnUnBlCur.Value = CInt(NumUpDwn_Cnfg_GnUnBlCur.Value * 10)
    End Sub

    Private Sub TrckBr_Cnfg_GnUnBlCur_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnUnBlCur.Scroll
        ' Reverse conversion in Decimal, so 123 goes back to exactly 12.3.
        If (AllEvntEnb = True) Then Me.NumUpDwn_Cnfg_GnUnBlCur.Value = CDec(TrckBr_Cnfg_GnUnBlCur.Value) / 10D
    End Sub

    Private Sub NumUpDwn_Cnfg_GnRvPwWrn_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnRvPwWrn.ValueChanged
        If (AllEvntEnb = True) Then Me.TrckBr_Cnfg_GnRvPwWrn.Value = CInt(NumUpDwn_Cnfg_GnRvPwWrn.Value)
    End Sub

    Private Sub TrckBr_Cnfg_GnRvPwWrn_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnRvPwWrn.Scroll
        If (AllEvntEnb = True) Then Me.NumUpDwn_Cnfg_GnRvPwWrn.Value = TrckBr_Cnfg_GnRvPwWrn.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_GnRvPwLdDmp_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnRvPwLdDmp.ValueChanged
        ' The box value goes to the trackbar 1:1. The trackbar's range must contain it, or the
        ' Value setter throws.
        If (AllEvntEnb = True) Then Me.TrckBr_Cnfg_GnRvPwLdDmp.Value = CInt(NumUpDwn_Cnfg_GnRvPwLdDmp.Value)
    End Sub

End Class
End Namespace
