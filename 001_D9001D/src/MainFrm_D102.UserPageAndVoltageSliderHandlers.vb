' Event handlers for the configuration form keep paired controls in step, save user-page choices
' and enforce an order among limit thresholds. The user-page combo boxes write their selected
' index into UsrPgPrmIxBuf and My.Settings. For voltage and frequency limits, each NumericUpDown
' is paired with a TrackBar that holds ten times its value; the fail timers use a one-to-one
' scale. When a limit moves past a neighbour, the handler pushes that neighbour one 0.1 step away.
' Each handler runs only while AllEvntEnb is true, so code can load values into these controls
' without setting off cascades.
Imports System.Threading
Imports System.Math

Namespace D9001D
Partial Public Class MainFrm_D102
    Inherits System.Windows.Forms.Form

    'USER PAGE COMBOBOX CHANGE EVENTS
    Private Sub CmbBx_Scd_UsrPg_Prm6_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm6.SelectedIndexChanged
        ' The combo box is named Prm6 but uses zero-based slot 5. Each of the seven handlers here
        ' stores its combo's index at its own number minus one, in both UsrPgPrmIxBuf and the
        ' matching My.Settings.UsrPgPrmIxN, and then passes the slot and index to
        ' SetUsrPgSdwLblIx.
        Dim VarType As Integer

        ' When AllEvntEnb is false, the change is ignored completely: nothing is buffered or
        ' saved, and SetUsrPgSdwLblIx is not called.
        If AllEvntEnb Then
            VarType = 5
            ' SelectedIndex is -1 when nothing is selected, and that value is stored and saved as
            ' is.
            UsrPgPrmIxBuf(VarType) = CmbBx_Scd_UsrPg_Prm6.SelectedIndex
            My.Settings.UsrPgPrmIx6 = UsrPgPrmIxBuf(VarType)
            SetUsrPgSdwLblIx(VarType, UsrPgPrmIxBuf(VarType))
        End If
    End Sub

    Private Sub CmbBx_Scd_UsrPg_Prm7_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm7.SelectedIndexChanged
        Dim VarType As Integer

        If AllEvntEnb Then
            VarType = 6
            ' The index is buffered first and then read back from the buffer, so the setting and
            ' SetUsrPgSdwLblIx always get the same value.
            UsrPgPrmIxBuf(VarType) = CmbBx_Scd_UsrPg_Prm7.SelectedIndex
            My.Settings.UsrPgPrmIx7 = UsrPgPrmIxBuf(VarType)
            SetUsrPgSdwLblIx(VarType, UsrPgPrmIxBuf(VarType))
        End If
    End Sub

    Private Sub CmbBx_Scd_UsrPg_Prm8_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm8.SelectedIndexChanged
        Dim VarType As Integer

        If AllEvntEnb Then
            VarType = 7
            UsrPgPrmIxBuf(VarType) = CmbBx_Scd_UsrPg_Prm8.SelectedIndex
            My.Settings.UsrPgPrmIx8 = UsrPgPrmIxBuf(VarType)
            SetUsrPgSdwLblIx(VarType, UsrPgPrmIxBuf(VarType))
        End If
    End Sub

    Private Sub CmbBx_Scd_UsrPg_Prm9_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm9.SelectedIndexChanged
        Dim VarType As Integer

        If AllEvntEnb Then
            VarType = 8
            UsrPgPrmIxBuf(VarType) = CmbBx_Scd_UsrPg_Prm9.SelectedIndex
            My.Settings.UsrPgPrmIx9 = UsrPgPrmIxBuf(VarType)
            SetUsrPgSdwLblIx(VarType, UsrPgPrmIxBuf(VarType))
        End If
    End Sub

    Private Sub CmbBx_Scd_UsrPg_Prm10_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm10.SelectedIndexChanged
        Dim VarType As Integer

        If AllEvntEnb Then
            VarType = 9
            UsrPgPrmIxBuf(VarType) = CmbBx_Scd_UsrPg_Prm10.SelectedIndex
            My.Settings.UsrPgPrmIx10 = UsrPgPrmIxBuf(VarType)
            SetUsrPgSdwLblIx(VarType, UsrPgPrmIxBuf(VarType))
        End If
    End Sub

    Private Sub CmbBx_Scd_UsrPg_Prm11_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm11.SelectedIndexChanged
        Dim VarType As Integer

        If AllEvntEnb Then
            VarType = 10
            UsrPgPrmIxBuf(VarType) = CmbBx_Scd_UsrPg_Prm11.SelectedIndex
            My.Settings.UsrPgPrmIx11 = UsrPgPrmIxBuf(VarType)
            SetUsrPgSdwLblIx(VarType, UsrPgPrmIxBuf(VarType))
        End If
    End Sub

    Private Sub CmbBx_Scd_UsrPg_Prm12_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm12.SelectedIndexChanged
        Dim VarType As Integer

        If AllEvntEnb Then
            ' Prm12 fills slot 11, the last slot these handlers touch.
            VarType = 11
            UsrPgPrmIxBuf(VarType) = CmbBx_Scd_UsrPg_Prm12.SelectedIndex
            My.Settings.UsrPgPrmIx12 = UsrPgPrmIxBuf(VarType)
            SetUsrPgSdwLblIx(VarType, UsrPgPrmIxBuf(VarType))
        End If
    End Sub

    'INPUTS VOLTAGE LIMITS VALUES CONFIGURARTION
    '*******************************************************************************************
    Private Sub NumUpDwn_Cnfg_VltLim_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_MnHVltLim.ValueChanged, NumUpDwn_Cnfg_MnLVltLim.ValueChanged

        ' One handler serves the mains low and high voltage limits and uses the sender's Name to
        ' tell them apart. Setting a NumericUpDown value here raises ValueChanged again while
        ' AllEvntEnb is still true, so each neighbour it pushes runs its own branch of this
        ' handler in turn.
        If AllEvntEnb Then

            Dim MyNumUpDwn As NumericUpDown
            Dim NumUpDwnVal As Double

            MyNumUpDwn = sender
            ' Value is a Decimal. It is converted to Double so it can be scaled and compared; the
            ' comparisons below convert it back against the other control's Decimal value.
            NumUpDwnVal = Convert.ToDouble(MyNumUpDwn.Value)

            Select Case MyNumUpDwn.Name
                Case "NumUpDwn_Cnfg_MnLVltLim"
                    ' The TrackBar stores tenths, so 230.5 becomes 2305. The product must lie
                    ' inside the TrackBar's Minimum and Maximum, or setting Value throws.
                    TrckBr_Cnfg_MnLVltLim.Value = NumUpDwnVal * 10
                    ' Keeps the high limit at least 0.1 above the low limit. For example, raising
                    ' the low limit to 250 while the high limit is 248 sets the high limit to
                    ' 250.1. The pushed value must also fit the high control's range.
                    If NumUpDwnVal >= NumUpDwn_Cnfg_MnHVltLim.Value Then NumUpDwn_Cnfg_MnHVltLim.Value = NumUpDwnVal + 0.1
                    MainsVoltLimLblSet(0)
                    ' Index 2 is refreshed here as well as from the dropout handlers, so that
                    ' label follows both values.
                    MainsVoltLimLblSet(2)
                Case "NumUpDwn_Cnfg_MnHVltLim"
                    TrckBr_Cnfg_MnHVltLim.Value = NumUpDwnVal * 10
                    ' The mirror rule: a high limit at or below the low limit drags the low limit
                    ' to 0.1 under it.
                    If NumUpDwnVal <= NumUpDwn_Cnfg_MnLVltLim.Value Then NumUpDwn_Cnfg_MnLVltLim.Value = NumUpDwnVal - 0.1
                    MainsVoltLimLblSet(1)
            End Select

        End If

    End Sub

    Private Sub TrckBr_Cnfg_VltLim_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_MnHVltLim.Scroll, TrckBr_Cnfg_MnLVltLim.Scroll

        ' TrackBar.Scroll is raised only by user interaction, so the programmatic TrackBar writes
        ' in the ValueChanged handler do not loop back here.
        If AllEvntEnb Then

            Dim MyTrckBr As TrackBar
            Dim TrckBrVal As Double

            MyTrckBr = sender
            TrckBrVal = MyTrckBr.Value

            Select Case MyTrckBr.Name
                Case "TrckBr_Cnfg_MnLVltLim"
                    ' Dividing by 10 turns 2305 back into 230.5. Writing the NumericUpDown raises
                    ' its ValueChanged, which applies the low/high ordering rule. It also
                    ' refreshes the same labels again, because the value actually changed.
                    NumUpDwn_Cnfg_MnLVltLim.Value = TrckBrVal / 10
                    MainsVoltLimLblSet(0)
                    MainsVoltLimLblSet(2)
                Case "TrckBr_Cnfg_MnHVltLim"
                    NumUpDwn_Cnfg_MnHVltLim.Value = TrckBrVal / 10
                    MainsVoltLimLblSet(1)
            End Select

        End If
    End Sub

    'INPUTS VOLTAGE DROP OUT VALUES CONFIGURARTION
    '*******************************************************************************************
    Private Sub NumUpDwn_Cnfg_MnVltDrp_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_MnVltDrp.ValueChanged
        If AllEvntEnb Then
            ' Same tenths scale as the limits: a dropout of 12.5 puts the TrackBar at 125.
            TrckBr_Cnfg_MnVltDrp.Value = NumUpDwn_Cnfg_MnVltDrp.Value * 10
            MainsVoltLimLblSet(2)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_MnVltDrp_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_MnVltDrp.Scroll
        If AllEvntEnb Then
            ' CDec makes the division exact in Decimal, so 125 gives exactly 12.5 with no Double
            ' rounding before it reaches Value.
            NumUpDwn_Cnfg_MnVltDrp.Value = CDec(TrckBr_Cnfg_MnVltDrp.Value) / 10
            MainsVoltLimLblSet(2)
        End If
    End Sub

    'INPUTS VOLTAGE FAIL VALUES CONFIGURARTION
    '*******************************************************************************************
    Private Sub NumUpDwn_Cnfg_MnVltFl_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_MnVltFl.ValueChanged
        If AllEvntEnb Then
            ' Fail timers use a one-to-one scale, so the NumericUpDown and TrackBar hold the same
            ' whole number, and Decimal converts straight to the TrackBar's Integer.
            TrckBr_Cnfg_MnVltFl.Value = NumUpDwn_Cnfg_MnVltFl.Value
            ' The value is also copied into a second timer control, NumUpDwn_Cnfg_MnVltFl_Tmr, so
            ' both places that show the mains fail timer agree whichever of the two controls was
            ' changed.
            NumUpDwn_Cnfg_MnVltFl_Tmr.Value = NumUpDwn_Cnfg_MnVltFl.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_MnVltFl_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_MnVltFl.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_MnVltFl.Value = TrckBr_Cnfg_MnVltFl.Value
            ' Whether the change comes from the slider or the box, both targets get the same
            ' value.
            NumUpDwn_Cnfg_MnVltFl_Tmr.Value = TrckBr_Cnfg_MnVltFl.Value
        End If
    End Sub

    'INPUTS FREQUENCE LIMITS VALUES CONFIGURARTION
    '*******************************************************************************************
    Private Sub NumUpDwn_Cnfg_MnFrqLim_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FrqHLim.ValueChanged, NumUpDwn_Cnfg_FrqLLim.ValueChanged
        ' Works like the mains voltage limit handler for the low and high frequency limits: same
        ' tenths scale, same 0.1 push and same name-based dispatch. The only difference is that
        ' each side refreshes a single frequency label.
        If AllEvntEnb Then

            Dim MyNumUpDwn As NumericUpDown
            Dim NumUpDwnVal As Double

            MyNumUpDwn = sender
            NumUpDwnVal = Convert.ToDouble(MyNumUpDwn.Value)

            Select Case MyNumUpDwn.Name
                Case "NumUpDwn_Cnfg_FrqLLim"
                    TrckBr_Cnfg_FrqLLim.Value = NumUpDwnVal * 10
                    ' For example, a low limit of 52.0 against a high limit of 51.5 sets the high
                    ' limit to 52.1, whose own ValueChanged then moves its TrackBar to 521.
                    If NumUpDwnVal >= NumUpDwn_Cnfg_FrqHLim.Value Then NumUpDwn_Cnfg_FrqHLim.Value = NumUpDwnVal + 0.1
                    MainsFrqLimLblSet(0)
                Case "NumUpDwn_Cnfg_FrqHLim"
                    TrckBr_Cnfg_FrqHLim.Value = NumUpDwnVal * 10
                    If NumUpDwnVal <= NumUpDwn_Cnfg_FrqLLim.Value Then NumUpDwn_Cnfg_FrqLLim.Value = NumUpDwnVal - 0.1
                    MainsFrqLimLblSet(1)
            End Select

        End If
    End Sub

    Private Sub TrckBr_Cnfg_MnFrqLim_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FrqHLim.Scroll, TrckBr_Cnfg_FrqLLim.Scroll
        If AllEvntEnb Then

            Dim MyTrckBr As TrackBar
            Dim TrckBrVal As Double

            MyTrckBr = sender
            TrckBrVal = MyTrckBr.Value

            Select Case MyTrckBr.Name
                Case "TrckBr_Cnfg_FrqLLim"
                    ' After division, the Double is converted implicitly to the Decimal Value, and
                    ' the resulting ValueChanged enforces the low/high order.
                    NumUpDwn_Cnfg_FrqLLim.Value = TrckBrVal / 10
                    MainsFrqLimLblSet(0)
                Case "TrckBr_Cnfg_FrqHLim"
                    NumUpDwn_Cnfg_FrqHLim.Value = TrckBrVal / 10
                    MainsFrqLimLblSet(1)
            End Select

        End If
    End Sub
    '*******************************************************************************************

    Private Sub NumUpDwn_Cnfg_FrqFlTmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FrqFlTmr.ValueChanged
        If AllEvntEnb Then
            ' Frequency fail timer on a one-to-one scale, mirrored into NumUpDwn_Cnfg_MnFrqFl_Tmr
            ' as the mains voltage fail timer is mirrored.
            TrckBr_Cnfg_FrqFlTmr.Value = NumUpDwn_Cnfg_FrqFlTmr.Value
            NumUpDwn_Cnfg_MnFrqFl_Tmr.Value = NumUpDwn_Cnfg_FrqFlTmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_FrqFlTmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FrqFlTmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_FrqFlTmr.Value = TrckBr_Cnfg_FrqFlTmr.Value
            NumUpDwn_Cnfg_MnFrqFl_Tmr.Value = TrckBr_Cnfg_FrqFlTmr.Value
        End If
    End Sub

    'RBW SCREEN REFRESH CONFIGURATION FUNCTIONS
    '*******************************************************************************************
    Private Sub NumUpDwn_Cnfg_RbwRfrsh_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_RbwRfrsh.ValueChanged
        If AllEvntEnb Then
            ' The refresh setting is not scaled, so the NumericUpDown value must be a whole number
            ' inside the TrackBar's range.
            TrckBr_Cnfg_RbwRfrsh.Value = NumUpDwn_Cnfg_RbwRfrsh.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_RbwRfrsh_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_RbwRfrsh.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_RbwRfrsh.Value = TrckBr_Cnfg_RbwRfrsh.Value
        End If
    End Sub

    'ENGINE BRAND CHANGED EVENT - J1939 only
    '*******************************************************************************************
    Private Sub CmbBx_EngBrnd_J1939_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_EngBrnd_J1939.SelectedIndexChanged
        Dim EngBrnd As String

        ' Rebuilds the ECU type list whenever the engine brand changes, so the ECU type combo only
        ' ever offers the entries for the chosen brand.
        If AllEvntEnb Then

            ' SelectedItem is an Object read into a String. If nothing is selected it is Nothing,
            ' which matches none of the brand strings and falls to Case Else.
            EngBrnd = CmbBx_EngBrnd_J1939.SelectedItem

            ' The old entries are cleared first so that lists from different brands never mix.
            CmbBx_EcuTyp_J1939.Items.Clear()

            Select Case EngBrnd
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
                    ' The Wildcat brand string loads the array named J1939ZenithStr.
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
                ' Any brand without its own case, including an empty selection, gets the general
                ' J1939EngineTypeStr list.
                Case Else
                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939EngineTypeStr)
            End Select
            ' Always selects the first entry of the new list. The chosen array must hold at least
            ' one item, or setting SelectedIndex to 0 throws.
            CmbBx_EcuTyp_J1939.SelectedIndex = 0

        End If

    End Sub

    'GEN VOLTAGE VALUES CONFIGURARTION
    '*******************************************************************************************
    Private Sub NumUpDwn_Cnfg_GnVltLim_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnHVltShd.ValueChanged, NumUpDwn_Cnfg_GnHVltWrn.ValueChanged, NumUpDwn_Cnfg_GnLVltShd.ValueChanged, NumUpDwn_Cnfg_GnLVltWrn.ValueChanged
        ' One handler covers four generator voltage thresholds kept in the order low shutdown, low
        ' warning, high warning, high shutdown. Each branch pushes every neighbour it has passed,
        ' moving them 0.1, 0.2 or 0.3 away according to their distance in that order.
        If AllEvntEnb Then

            Dim MyNumUpDwn As NumericUpDown
            Dim NumUpDwnVal As Double

            MyNumUpDwn = sender
            NumUpDwnVal = Convert.ToDouble(MyNumUpDwn.Value)

            ' Pushes cascade. Start from 200, 205, 250, 260 and raise low shutdown to 255. Low
            ' warning becomes 255.1, and its own handler pushes high warning to 255.2. High
            ' shutdown stays at 260, and back here high warning (now 255.2) fails the 255 test.
            Select Case MyNumUpDwn.Name
                Case "NumUpDwn_Cnfg_GnLVltShd"
                    TrckBr_Cnfg_GnLVltShd.Value = NumUpDwnVal * 10
                    If NumUpDwnVal >= NumUpDwn_Cnfg_GnLVltWrn.Value Then NumUpDwn_Cnfg_GnLVltWrn.Value = NumUpDwnVal + 0.1
                    ' This check reads high warning after any cascade from the line above may
                    ' already have moved it, so it only acts if that value is still at or below
                    ' the new one.
                    If NumUpDwnVal >= NumUpDwn_Cnfg_GnHVltWrn.Value Then NumUpDwn_Cnfg_GnHVltWrn.Value = NumUpDwnVal + 0.2
                    If NumUpDwnVal >= NumUpDwn_Cnfg_GnHVltShd.Value Then NumUpDwn_Cnfg_GnHVltShd.Value = NumUpDwnVal + 0.3
                    GensVoltLimLblSet(0)
                Case "NumUpDwn_Cnfg_GnLVltWrn"
                    TrckBr_Cnfg_GnLVltWrn.Value = NumUpDwnVal * 10
                    If NumUpDwnVal >= NumUpDwn_Cnfg_GnHVltWrn.Value Then NumUpDwn_Cnfg_GnHVltWrn.Value = NumUpDwnVal + 0.1
                    If NumUpDwnVal >= NumUpDwn_Cnfg_GnHVltShd.Value Then NumUpDwn_Cnfg_GnHVltShd.Value = NumUpDwnVal + 0.2
                    ' A low warning at or below low shutdown drags low shutdown to 0.1 under it,
                    ' keeping shutdown below warning on the low side.
                    If NumUpDwnVal <= NumUpDwn_Cnfg_GnLVltShd.Value Then NumUpDwn_Cnfg_GnLVltShd.Value = NumUpDwnVal - 0.1
                    GensVoltLimLblSet(1)
                Case "NumUpDwn_Cnfg_GnHVltWrn"
                    TrckBr_Cnfg_GnHVltWrn.Value = NumUpDwnVal * 10
                    If NumUpDwnVal >= NumUpDwn_Cnfg_GnHVltShd.Value Then NumUpDwn_Cnfg_GnHVltShd.Value = NumUpDwnVal + 0.1
                    If NumUpDwnVal <= NumUpDwn_Cnfg_GnLVltWrn.Value Then NumUpDwn_Cnfg_GnLVltWrn.Value = NumUpDwnVal - 0.1
                    If NumUpDwnVal <= NumUpDwn_Cnfg_GnLVltShd.Value Then NumUpDwn_Cnfg_GnLVltShd.Value = NumUpDwnVal - 0.2
                    GensVoltLimLblSet(2)
                Case "NumUpDwn_Cnfg_GnHVltShd"
                    TrckBr_Cnfg_GnHVltShd.Value = NumUpDwnVal * 10
                    ' Lowering high shutdown pushes everything beneath it downward in 0.1 steps:
                    ' warning 0.1 under, low warning 0.2 under, low shutdown 0.3 under.
                    If NumUpDwnVal <= NumUpDwn_Cnfg_GnHVltWrn.Value Then NumUpDwn_Cnfg_GnHVltWrn.Value = NumUpDwnVal - 0.1
                    If NumUpDwnVal <= NumUpDwn_Cnfg_GnLVltWrn.Value Then NumUpDwn_Cnfg_GnLVltWrn.Value = NumUpDwnVal - 0.2
                    If NumUpDwnVal <= NumUpDwn_Cnfg_GnLVltShd.Value Then NumUpDwn_Cnfg_GnLVltShd.Value = NumUpDwnVal - 0.3
                    GensVoltLimLblSet(3)
            End Select

        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnVltLim_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnHVltShd.Scroll, TrckBr_Cnfg_GnHVltWrn.Scroll, TrckBr_Cnfg_GnLVltShd.Scroll, TrckBr_Cnfg_GnLVltWrn.Scroll
        If AllEvntEnb Then

            Dim MyTrckBr As TrackBar
            Dim TrckBrVal As Double

            MyTrckBr = sender
            TrckBrVal = MyTrckBr.Value

            Select Case MyTrckBr.Name
                Case "TrckBr_Cnfg_GnLVltShd"
                    ' Only the NumericUpDown is written here. Its ValueChanged then sets the
                    ' TrackBar and applies the four-level ordering, so a slider move can still
                    ' push the other thresholds.
                    NumUpDwn_Cnfg_GnLVltShd.Value = TrckBrVal / 10
                    GensVoltLimLblSet(0)
                Case "TrckBr_Cnfg_GnLVltWrn"
                    NumUpDwn_Cnfg_GnLVltWrn.Value = TrckBrVal / 10
                    GensVoltLimLblSet(1)
                Case "TrckBr_Cnfg_GnHVltWrn"
                    NumUpDwn_Cnfg_GnHVltWrn.Value = TrckBrVal / 10
                    GensVoltLimLblSet(2)
                Case "TrckBr_Cnfg_GnHVltShd"
                    NumUpDwn_Cnfg_GnHVltShd.Value = TrckBrVal / 10
                    GensVoltLimLblSet(3)
            End Select

        End If
    End Sub

    'GEN VOLTAGE FAIL TIMER VALUES CONFIGURARTION
    '*******************************************************************************************
    Private Sub NumUpDwn_Cnfg_GnVltFlTmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnVltFlTmr.ValueChanged
        If AllEvntEnb Then
            ' Generator voltage fail timer: one-to-one scale, mirrored into
            ' NumUpDwn_Cnfg_GnVltFl_Tmr like the mains timers.
            TrckBr_Cnfg_GnVltFlTmr.Value = NumUpDwn_Cnfg_GnVltFlTmr.Value
            NumUpDwn_Cnfg_GnVltFl_Tmr.Value = NumUpDwn_Cnfg_GnVltFlTmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnVltFlTmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnVltFlTmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnVltFlTmr.Value = TrckBr_Cnfg_GnVltFlTmr.Value
            NumUpDwn_Cnfg_GnVltFl_Tmr.Value = TrckBr_Cnfg_GnVltFlTmr.Value
        End If
    End Sub
    '*******************************************************************************************

    Private Sub NumUpDwn_Cnfg_GnUnbVltTmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If AllEvntEnb Then
            ' The unbalance timer uses a one-to-one scale like the other timers.
            TrckBr_Cnfg_GnUnbVltTmr.Value = NumUpDwn_Cnfg_GnUnbVltTmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnUnbVltTmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs)
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnUnbVltTmr.Value = TrckBr_Cnfg_GnUnbVltTmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnUnBlVlt_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnUnBlVlt.ValueChanged
        If AllEvntEnb Then
            ' The unbalance voltage uses tenths: 5.5 gives a TrackBar value of 55.
            TrckBr_Cnfg_GnUnBlVlt.Value = NumUpDwn_Cnfg_GnUnBlVlt.Value * 10
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnUnBlVlt_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnUnBlVlt.Scroll
        If AllEvntEnb Then
            ' CDec keeps the reverse division in Decimal, so 55 becomes exactly 5.5.
            NumUpDwn_Cnfg_GnUnBlVlt.Value = CDec(TrckBr_Cnfg_GnUnBlVlt.Value) / 10
        End If
    End Sub

    'GEN FREQ VALUES CONFIGURARTION
    '*******************************************************************************************
    Private Sub NumUpDwn_Cnfg_GnFrqLim_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnHFrqShd.ValueChanged, NumUpDwn_Cnfg_GnHFrqWrn.ValueChanged, NumUpDwn_Cnfg_GnLFrqShd.ValueChanged, NumUpDwn_Cnfg_GnLFrqWrn.ValueChanged
        ' Generator frequency thresholds follow the same four-level order and 0.1/0.2/0.3 push
        ' rule as the generator voltage handler, with cascades through nested ValueChanged events.
        If AllEvntEnb Then

            Dim MyNumUpDwn As NumericUpDown
            Dim NumUpDwnVal As Double

            MyNumUpDwn = sender
            NumUpDwnVal = Convert.ToDouble(MyNumUpDwn.Value)

            Select Case MyNumUpDwn.Name
                Case "NumUpDwn_Cnfg_GnLFrqShd"
                    TrckBr_Cnfg_GnLFrqShd.Value = NumUpDwnVal * 10
                    ' For example, raising low shutdown to 50 while low warning is 49.5 sets low
                    ' warning to 50.1 and its TrackBar to 501.
                    If NumUpDwnVal >= NumUpDwn_Cnfg_GnLFrqWrn.Value Then NumUpDwn_Cnfg_GnLFrqWrn.Value = NumUpDwnVal + 0.1
                    If NumUpDwnVal >= NumUpDwn_Cnfg_GnHFrqWrn.Value Then NumUpDwn_Cnfg_GnHFrqWrn.Value = NumUpDwnVal + 0.2
                    If NumUpDwnVal >= NumUpDwn_Cnfg_GnHFrqShd.Value Then NumUpDwn_Cnfg_GnHFrqShd.Value = NumUpDwnVal + 0.3
                    GensFrqLimLblSet(0)
                Case "NumUpDwn_Cnfg_GnLFrqWrn"
                    TrckBr_Cnfg_GnLFrqWrn.Value = NumUpDwnVal * 10
                    If NumUpDwnVal >= NumUpDwn_Cnfg_GnHFrqWrn.Value Then NumUpDwn_Cnfg_GnHFrqWrn.Value = NumUpDwnVal + 0.1
                    If NumUpDwnVal >= NumUpDwn_Cnfg_GnHFrqShd.Value Then NumUpDwn_Cnfg_GnHFrqShd.Value = NumUpDwnVal + 0.2
                    If NumUpDwnVal <= NumUpDwn_Cnfg_GnLFrqShd.Value Then NumUpDwn_Cnfg_GnLFrqShd.Value = NumUpDwnVal - 0.1
                    GensFrqLimLblSet(1)
                Case "NumUpDwn_Cnfg_GnHFrqWrn"
                    TrckBr_Cnfg_GnHFrqWrn.Value = NumUpDwnVal * 10
                    If NumUpDwnVal >= NumUpDwn_Cnfg_GnHFrqShd.Value Then NumUpDwn_Cnfg_GnHFrqShd.Value = NumUpDwnVal + 0.1
                    If NumUpDwnVal <= NumUpDwn_Cnfg_GnLFrqWrn.Value Then NumUpDwn_Cnfg_GnLFrqWrn.Value = NumUpDwnVal - 0.1
                    If NumUpDwnVal <= NumUpDwn_Cnfg_GnLFrqShd.Value Then NumUpDwn_Cnfg_GnLFrqShd.Value = NumUpDwnVal - 0.2
                    GensFrqLimLblSet(2)
                Case "NumUpDwn_Cnfg_GnHFrqShd"
                    TrckBr_Cnfg_GnHFrqShd.Value = NumUpDwnVal * 10
                    ' A high shutdown set to 48 with high warning at 52 moves high warning to
                    ' 47.9. Low warning and low shutdown are then checked against 47.8 and 47.7.
                    If NumUpDwnVal <= NumUpDwn_Cnfg_GnHFrqWrn.Value Then NumUpDwn_Cnfg_GnHFrqWrn.Value = NumUpDwnVal - 0.1
                    If NumUpDwnVal <= NumUpDwn_Cnfg_GnLFrqWrn.Value Then NumUpDwn_Cnfg_GnLFrqWrn.Value = NumUpDwnVal - 0.2
                    If NumUpDwnVal <= NumUpDwn_Cnfg_GnLFrqShd.Value Then NumUpDwn_Cnfg_GnLFrqShd.Value = NumUpDwnVal - 0.3
                    ' The label index follows the threshold order, from 0 for low shutdown to 3
                    ' for high shutdown.
                    GensFrqLimLblSet(3)
            End Select

        End If
    End Sub

End Class
End Namespace
