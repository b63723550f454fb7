' Keeps the main form's configuration controls in step. Each NumericUpDown is mirrored onto a
' TrackBar and back, neighbouring limits are pushed apart so their order holds, and label-refresh
' helpers run after each change. Every handler first checks the shared flag AllEvntEnb and does
' nothing while it is False, so code that fills the controls can set values without these side
' effects. Controls with a 0.1 step are held on the TrackBar as value times 10, while timer and
' refresh controls map one to one. Moving another limit raises that box's ValueChanged and
' re-enters the same handler, so ordering corrections cascade. TrackBar values set in code raise
' no Scroll event, which keeps the two directions from looping.
Imports D9001D.MBVariable 'For easy usage

Namespace D9001D
Partial Public Class MainFrm_D100
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stores the chosen parameter index for user page slot 7 in element 6 of UsrPgPrmIxBuf, writes
    ''' it to My.Settings and refreshes the matching label. Slot numbers in the names are one-based
    ''' and the buffer is zero-based, and slots 8 to 12 below follow the same pattern with elements
    ''' 7 to 11. A cleared combo gives SelectedIndex -1, which is stored unchanged.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm7_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm7.SelectedIndexChanged
        If AllEvntEnb = True Then
            UsrPgPrmIxBuf(6) = CmbBx_Scd_UsrPg_Prm7.SelectedIndex
            My.Settings.UsrPgPrmIx7 = UsrPgPrmIxBuf(6)
            SetUsrPgSdwLblIx(6, UsrPgPrmIxBuf(6))
        End If
    End Sub

    Private Sub CmbBx_Scd_UsrPg_Prm8_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm8.SelectedIndexChanged
        If AllEvntEnb = True Then
            UsrPgPrmIxBuf(7) = CmbBx_Scd_UsrPg_Prm8.SelectedIndex
            My.Settings.UsrPgPrmIx8 = UsrPgPrmIxBuf(7)
            SetUsrPgSdwLblIx(7, UsrPgPrmIxBuf(7))
        End If
    End Sub

    Private Sub CmbBx_Scd_UsrPg_Prm9_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm9.SelectedIndexChanged
        If AllEvntEnb = True Then
            UsrPgPrmIxBuf(8) = CmbBx_Scd_UsrPg_Prm9.SelectedIndex
            My.Settings.UsrPgPrmIx9 = UsrPgPrmIxBuf(8)
            SetUsrPgSdwLblIx(8, UsrPgPrmIxBuf(8))
        End If
    End Sub

    Private Sub CmbBx_Scd_UsrPg_Prm10_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm10.SelectedIndexChanged
        If AllEvntEnb = True Then
            UsrPgPrmIxBuf(9) = CmbBx_Scd_UsrPg_Prm10.SelectedIndex
            My.Settings.UsrPgPrmIx10 = UsrPgPrmIxBuf(9)
            SetUsrPgSdwLblIx(9, UsrPgPrmIxBuf(9))
        End If
    End Sub

    Private Sub CmbBx_Scd_UsrPg_Prm11_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm11.SelectedIndexChanged
        If AllEvntEnb = True Then
            UsrPgPrmIxBuf(10) = CmbBx_Scd_UsrPg_Prm11.SelectedIndex
            My.Settings.UsrPgPrmIx11 = UsrPgPrmIxBuf(10)
            SetUsrPgSdwLblIx(10, UsrPgPrmIxBuf(10))
        End If
    End Sub

    ''' <summary>
    ''' Slot 12 is the last slot handled here, so UsrPgPrmIxBuf needs at least 12 elements or this
    ''' assignment throws.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm12_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm12.SelectedIndexChanged
        If AllEvntEnb = True Then
            UsrPgPrmIxBuf(11) = CmbBx_Scd_UsrPg_Prm12.SelectedIndex
            My.Settings.UsrPgPrmIx12 = UsrPgPrmIxBuf(11)
            SetUsrPgSdwLblIx(11, UsrPgPrmIxBuf(11))
        End If
    End Sub

    ''' <summary>
    ''' Shared by the mains low and high voltage limit boxes. The sender's Name picks the branch, so
    ''' a control whose Name matches no Case string changes nothing else.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_VltLim_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_MnHVltLim.ValueChanged, NumUpDwn_Cnfg_MnLVltLim.ValueChanged
        If AllEvntEnb = True Then
            Dim TempNumSnd As NumericUpDown = CType(sender, NumericUpDown) : Dim DoubleBuff As Double = Convert.ToDouble(TempNumSnd.Value)

            Select Case TempNumSnd.Name
                Case "NumUpDwn_Cnfg_MnLVltLim"
                    ' Example: 207.5 gives a TrackBar value of 2075. The TrackBar's Minimum and
                    ' Maximum must cover ten times the box's range, or this assignment throws.
                    TrckBr_Cnfg_MnLVltLim.Value = CInt(DoubleBuff * 10) 'Scroll value = Text value * 10
                    ' Keeps low below high by at least 0.1. With high at 240, typing low 245 sets
                    ' high to 245.1, and that raises ValueChanged for the high box and re-enters
                    ' this handler. The nested call moves the high TrackBar and refreshes label 1,
                    ' and its check 245.1 <= 245 fails, so the cascade stops there.
                    If DoubleBuff >= Convert.ToDouble(NumUpDwn_Cnfg_MnHVltLim.Value) Then NumUpDwn_Cnfg_MnHVltLim.Value = DoubleBuff + 0.1
                    ' Label 2 is also refreshed by the voltage drop handlers, so whatever it shows
                    ' depends on both the low limit and the drop value.
                    MainsVoltLimLblSet(0)
                    MainsVoltLimLblSet(2)
                Case "NumUpDwn_Cnfg_MnHVltLim"
                    TrckBr_Cnfg_MnHVltLim.Value = CInt(DoubleBuff * 10) 'Scroll value = Text value * 10
                    ' Mirror rule for the high box: a value at or below low pulls low down to 0.1
                    ' under it, again through a nested ValueChanged.
                    If DoubleBuff <= Convert.ToDouble(NumUpDwn_Cnfg_MnLVltLim.Value) Then NumUpDwn_Cnfg_MnLVltLim.Value = DoubleBuff - 0.1
                    MainsVoltLimLblSet(1)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Reverse path for the mains voltage TrackBars: the scaled integer is divided by 10 back into
    ''' the box, so 2305 becomes 230.5. Setting the box raises its ValueChanged, so the numeric
    ''' handler's ordering checks also run from here, and the labels are refreshed a second time.
    ''' </summary>
    Private Sub TrckBr_Cnfg_VltLim_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_MnHVltLim.Scroll, TrckBr_Cnfg_MnLVltLim.Scroll
        If AllEvntEnb = True Then
            Dim TempMnSlt As TrackBar = CType(sender, TrackBar) : Dim DoubleBuff As Double = TempMnSlt.Value

            Select Case TempMnSlt.Name
                Case "TrckBr_Cnfg_MnLVltLim"
                    NumUpDwn_Cnfg_MnLVltLim.Value = DoubleBuff / 10 'Scroll value = Text value * 10
                    MainsVoltLimLblSet(0)
                    MainsVoltLimLblSet(2)
                Case "TrckBr_Cnfg_MnHVltLim"
                    NumUpDwn_Cnfg_MnHVltLim.Value = DoubleBuff / 10 'Scroll value = Text value * 10
                    MainsVoltLimLblSet(1)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The drop value uses the same times-10 scaling as the limits and feeds label 2, which it
    ''' shares with the low limit.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MnVltDrp_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_MnVltDrp.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_MnVltDrp.Value = CInt(NumUpDwn_Cnfg_MnVltDrp.Value * 10) 'Scroll value = Text value * 10
            MainsVoltLimLblSet(2)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_MnVltDrp_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_MnVltDrp.Scroll
        If AllEvntEnb = True Then
            ' CDec keeps the division in Decimal, so 57 becomes exactly 5.7 rather than a binary
            ' fraction.
            NumUpDwn_Cnfg_MnVltDrp.Value = CDec(TrckBr_Cnfg_MnVltDrp.Value) / 10 'Scroll value = Text value * 10
            MainsVoltLimLblSet(2)
        End If
    End Sub

    ''' <summary>
    ''' Fail timer values are whole units, so the TrackBar takes the value unscaled. A second box,
    ''' NumUpDwn_Cnfg_MnVltFl_Tmr, gets the same value so both displays agree. CInt rounds any
    ''' fraction, with .5 going to the even integer.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MnVltFl_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_MnVltFl.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_MnVltFl.Value = CInt(NumUpDwn_Cnfg_MnVltFl.Value)
            NumUpDwn_Cnfg_MnVltFl_Tmr.Value = NumUpDwn_Cnfg_MnVltFl.Value
        End If
    End Sub

    ''' <summary>
    ''' The TrackBar integer is copied to both boxes, and each box must accept the TrackBar's whole
    ''' range or the assignment throws.
    ''' </summary>
    Private Sub TrckBr_Cnfg_MnVltFl_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_MnVltFl.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_MnVltFl.Value = TrckBr_Cnfg_MnVltFl.Value
            NumUpDwn_Cnfg_MnVltFl_Tmr.Value = TrckBr_Cnfg_MnVltFl.Value
        End If
    End Sub

    ''' <summary>
    ''' Applies the same low/high ordering and times-10 scaling as the mains voltage pair to the
    ''' frequency limits, refreshing only labels 0 and 1.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MnFrqLim_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_FrqHLim.ValueChanged, NumUpDwn_Cnfg_FrqLLim.ValueChanged
        If AllEvntEnb = True Then
            Dim TempNumSnd As NumericUpDown = CType(sender, NumericUpDown) : Dim DoubleBuff As Double = Convert.ToDouble(TempNumSnd.Value)

            Select Case TempNumSnd.Name
                Case "NumUpDwn_Cnfg_FrqLLim"
                    TrckBr_Cnfg_FrqLLim.Value = CInt(DoubleBuff * 10) 'Scroll value = Text value * 10
                    ' The equal case also counts: with high at 52.0 and low typed as 52.0, high
                    ' becomes 52.1.
                    If DoubleBuff >= Convert.ToDouble(NumUpDwn_Cnfg_FrqHLim.Value) Then NumUpDwn_Cnfg_FrqHLim.Value = DoubleBuff + 0.1
                    MainsFrqLimLblSet(0)
                Case "NumUpDwn_Cnfg_FrqHLim"
                    TrckBr_Cnfg_FrqHLim.Value = CInt(DoubleBuff * 10) 'Scroll value = Text value * 10
                    If DoubleBuff <= Convert.ToDouble(NumUpDwn_Cnfg_FrqLLim.Value) Then NumUpDwn_Cnfg_FrqLLim.Value = DoubleBuff - 0.1
                    MainsFrqLimLblSet(1)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Divides the TrackBar integer by 10, so 495 gives 49.5. The resulting ValueChanged runs the
    ''' frequency ordering checks.
    ''' </summary>
    Private Sub TrckBr_Cnfg_MnFrqLim_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_FrqHLim.Scroll, TrckBr_Cnfg_FrqLLim.Scroll
        If AllEvntEnb = True Then
            Dim TempMnSlt As TrackBar = CType(sender, TrackBar) : Dim DoubleBuff As Double = TempMnSlt.Value

            Select Case TempMnSlt.Name
                Case "TrckBr_Cnfg_FrqLLim"
                    NumUpDwn_Cnfg_FrqLLim.Value = DoubleBuff / 10 'Scroll value = Text value * 10
                    MainsFrqLimLblSet(0)
                Case "TrckBr_Cnfg_FrqHLim"
                    NumUpDwn_Cnfg_FrqHLim.Value = DoubleBuff / 10 'Scroll value = Text value * 10
                    MainsFrqLimLblSet(1)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Whole-unit timer mirrored to its TrackBar and to NumUpDwn_Cnfg_MnFrqFl_Tmr, following the
    ''' mains voltage fail timer pattern.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FrqFlTmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_FrqFlTmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_FrqFlTmr.Value = CInt(NumUpDwn_Cnfg_FrqFlTmr.Value)
            NumUpDwn_Cnfg_MnFrqFl_Tmr.Value = NumUpDwn_Cnfg_FrqFlTmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_FrqFlTmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_FrqFlTmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_FrqFlTmr.Value = TrckBr_Cnfg_FrqFlTmr.Value
            NumUpDwn_Cnfg_MnFrqFl_Tmr.Value = TrckBr_Cnfg_FrqFlTmr.Value
        End If
    End Sub

    ''' <summary>
    ''' One-to-one mapping, and this pair has no label refresh and no dependent controls.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_RbwRfrsh_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_RbwRfrsh.ValueChanged
        If AllEvntEnb = True Then TrckBr_Cnfg_RbwRfrsh.Value = CInt(NumUpDwn_Cnfg_RbwRfrsh.Value)
    End Sub

    Private Sub TrckBr_Cnfg_RbwRfrsh_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_RbwRfrsh.Scroll
        If AllEvntEnb = True Then NumUpDwn_Cnfg_RbwRfrsh.Value = TrckBr_Cnfg_RbwRfrsh.Value
    End Sub

    ''' <summary>
    ''' Rebuilds the ECU type list whenever the engine brand changes, matching on the selected
    ''' item's text. A brand not listed here, or no selection, falls to Case Else and loads
    ''' J1939EngineTypeStr.
    ''' </summary>
    Private Sub CmbBx_EngBrnd_J1939_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_EngBrnd_J1939.SelectedIndexChanged
        If AllEvntEnb = True Then
            Dim TempCmbBuff As String = CStr(CmbBx_EngBrnd_J1939.SelectedItem)

            ' Clearing first keeps entries from the previous brand from staying in the list.
            CmbBx_EcuTyp_J1939.Items.Clear()
            Select Case TempCmbBuff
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
                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939EngineTypeStr)
            End Select
            ' Selects the first entry so a type is shown after every brand change. Each array
            ' loaded above needs at least one entry, or setting index 0 throws.
            CmbBx_EcuTyp_J1939.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Generator voltage has four limits kept in the order low shutdown &lt; low warning &lt; high
    ''' warning &lt; high shutdown, each at least 0.1 apart. Each branch checks every other limit
    ''' for being on the wrong side of the changed one. It moves any such limit by 0.1, 0.2 or 0.3,
    ''' depending on how many steps away it sits in that order.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnVltLim_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnHVltShd.ValueChanged, NumUpDwn_Cnfg_GnHVltWrn.ValueChanged, NumUpDwn_Cnfg_GnLVltShd.ValueChanged, NumUpDwn_Cnfg_GnLVltWrn.ValueChanged
        If AllEvntEnb = True Then
            Dim TempNumSnd As NumericUpDown = CType(sender, NumericUpDown) : Dim DoubleBuff As Double = Convert.ToDouble(TempNumSnd.Value)

            Select Case TempNumSnd.Name
                Case "NumUpDwn_Cnfg_GnLVltShd"
                    TrckBr_Cnfg_GnLVltShd.Value = CInt(DoubleBuff * 10) 'Scroll value = Text value * 10
                    ' Example: low warning 380, high warning 390, high shutdown 420, and low
                    ' shutdown typed as 400. Low warning becomes 400.1, and its nested
                    ' ValueChanged pushes high warning to 400.2. Back here, 400 >= 400.2 is false,
                    ' so the next line leaves high warning alone, and high shutdown 420 is
                    ' untouched.
                    If DoubleBuff >= Convert.ToDouble(NumUpDwn_Cnfg_GnLVltWrn.Value) Then NumUpDwn_Cnfg_GnLVltWrn.Value = DoubleBuff + 0.1
                    If DoubleBuff >= Convert.ToDouble(NumUpDwn_Cnfg_GnHVltWrn.Value) Then NumUpDwn_Cnfg_GnHVltWrn.Value = DoubleBuff + 0.2
                    If DoubleBuff >= Convert.ToDouble(NumUpDwn_Cnfg_GnHVltShd.Value) Then NumUpDwn_Cnfg_GnHVltShd.Value = DoubleBuff + 0.3
                    GensVoltLimLblSet(0)
                Case "NumUpDwn_Cnfg_GnLVltWrn"
                    TrckBr_Cnfg_GnLVltWrn.Value = CInt(DoubleBuff * 10) 'Scroll value = Text value * 10
                    If DoubleBuff >= Convert.ToDouble(NumUpDwn_Cnfg_GnHVltWrn.Value) Then NumUpDwn_Cnfg_GnHVltWrn.Value = DoubleBuff + 0.1
                    If DoubleBuff >= Convert.ToDouble(NumUpDwn_Cnfg_GnHVltShd.Value) Then NumUpDwn_Cnfg_GnHVltShd.Value = DoubleBuff + 0.2
                    ' A low warning change can push low shutdown down as well as the two high
                    ' limits up.
                    If DoubleBuff <= Convert.ToDouble(NumUpDwn_Cnfg_GnLVltShd.Value) Then NumUpDwn_Cnfg_GnLVltShd.Value = DoubleBuff - 0.1
                    GensVoltLimLblSet(1)
                Case "NumUpDwn_Cnfg_GnHVltWrn"
                    TrckBr_Cnfg_GnHVltWrn.Value = CInt(DoubleBuff * 10) 'Scroll value = Text value * 10
                    If DoubleBuff >= Convert.ToDouble(NumUpDwn_Cnfg_GnHVltShd.Value) Then NumUpDwn_Cnfg_GnHVltShd.Value = DoubleBuff + 0.1
                    If DoubleBuff <= Convert.ToDouble(NumUpDwn_Cnfg_GnLVltWrn.Value) Then NumUpDwn_Cnfg_GnLVltWrn.Value = DoubleBuff - 0.1
                    If DoubleBuff <= Convert.ToDouble(NumUpDwn_Cnfg_GnLVltShd.Value) Then NumUpDwn_Cnfg_GnLVltShd.Value = DoubleBuff - 0.2
                    GensVoltLimLblSet(2)
                Case "NumUpDwn_Cnfg_GnHVltShd"
                    TrckBr_Cnfg_GnHVltShd.Value = CInt(DoubleBuff * 10) 'Scroll value = Text value * 10
                    ' High shutdown only moves other limits downward, to between 0.1 and 0.3 below
                    ' itself.
                    If DoubleBuff <= Convert.ToDouble(NumUpDwn_Cnfg_GnHVltWrn.Value) Then NumUpDwn_Cnfg_GnHVltWrn.Value = DoubleBuff - 0.1
                    If DoubleBuff <= Convert.ToDouble(NumUpDwn_Cnfg_GnLVltWrn.Value) Then NumUpDwn_Cnfg_GnLVltWrn.Value = DoubleBuff - 0.2
                    If DoubleBuff <= Convert.ToDouble(NumUpDwn_Cnfg_GnLVltShd.Value) Then NumUpDwn_Cnfg_GnLVltShd.Value = DoubleBuff - 0.3
                    GensVoltLimLblSet(3)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Reverse path for the four generator voltage TrackBars. The ordering rules are not applied
    ''' here; they run through the numeric handler's nested ValueChanged.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnVltLim_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnHVltShd.Scroll, TrckBr_Cnfg_GnHVltWrn.Scroll, TrckBr_Cnfg_GnLVltShd.Scroll, TrckBr_Cnfg_GnLVltWrn.Scroll
        If AllEvntEnb = True Then
            Dim TempMnSlt As TrackBar = CType(sender, TrackBar) : Dim DoubleBuff As Double = TempMnSlt.Value

            Select Case TempMnSlt.Name
                Case "TrckBr_Cnfg_GnLVltShd"
                    NumUpDwn_Cnfg_GnLVltShd.Value = DoubleBuff / 10 'Scroll value = Text value * 10
                    GensVoltLimLblSet(0)
                Case "TrckBr_Cnfg_GnLVltWrn"
                    NumUpDwn_Cnfg_GnLVltWrn.Value = DoubleBuff / 10 'Scroll value = Text value * 10
                    GensVoltLimLblSet(1)
                Case "TrckBr_Cnfg_GnHVltWrn"
                    NumUpDwn_Cnfg_GnHVltWrn.Value = DoubleBuff / 10 'Scroll value = Text value * 10
                    GensVoltLimLblSet(2)
                Case "TrckBr_Cnfg_GnHVltShd"
                    NumUpDwn_Cnfg_GnHVltShd.Value = DoubleBuff / 10 'Scroll value = Text value * 10
                    GensVoltLimLblSet(3)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Generator voltage fail timer in whole units, mirrored to its TrackBar and to
    ''' NumUpDwn_Cnfg_GnVltFl_Tmr.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnVltFlTmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnVltFlTmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnVltFlTmr.Value = CInt(NumUpDwn_Cnfg_GnVltFlTmr.Value)
            NumUpDwn_Cnfg_GnVltFl_Tmr.Value = NumUpDwn_Cnfg_GnVltFlTmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnVltFlTmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnVltFlTmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnVltFlTmr.Value = TrckBr_Cnfg_GnVltFlTmr.Value
            NumUpDwn_Cnfg_GnVltFl_Tmr.Value = TrckBr_Cnfg_GnVltFlTmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Times-10 scaling, so 2.5 in the box is 25 on the TrackBar; no ordering or label refresh
    ''' applies to this pair.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnUnBlVlt_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnUnBlVlt.ValueChanged
        If AllEvntEnb = True Then TrckBr_Cnfg_GnUnBlVlt.Value = CInt(NumUpDwn_Cnfg_GnUnBlVlt.Value * 10) 'Scroll value = Text value * 10
    End Sub

    Private Sub TrckBr_Cnfg_GnUnBlVlt_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnUnBlVlt.Scroll
        If AllEvntEnb = True Then NumUpDwn_Cnfg_GnUnBlVlt.Value = CDec(TrckBr_Cnfg_GnUnBlVlt.Value) / 10 'Scroll value = Text value * 10
    End Sub

    ''' <summary>
    ''' Applies the generator voltage handler's four-level ordering and offsets to frequency,
    ''' refreshing GensFrqLimLblSet slots 0 to 3.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnFrqLim_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnHFrqShd.ValueChanged, NumUpDwn_Cnfg_GnHFrqWrn.ValueChanged, NumUpDwn_Cnfg_GnLFrqShd.ValueChanged, NumUpDwn_Cnfg_GnLFrqWrn.ValueChanged
        If AllEvntEnb = True Then
            Dim TempNumSnd As NumericUpDown = CType(sender, NumericUpDown) : Dim DoubleBuff As Double = Convert.ToDouble(TempNumSnd.Value)

            Select Case TempNumSnd.Name
                Case "NumUpDwn_Cnfg_GnLFrqShd"
                    TrckBr_Cnfg_GnLFrqShd.Value = CInt(DoubleBuff * 10) 'Scroll value = Text value * 10
                    If DoubleBuff >= Convert.ToDouble(NumUpDwn_Cnfg_GnLFrqWrn.Value) Then NumUpDwn_Cnfg_GnLFrqWrn.Value = DoubleBuff + 0.1
                    If DoubleBuff >= Convert.ToDouble(NumUpDwn_Cnfg_GnHFrqWrn.Value) Then NumUpDwn_Cnfg_GnHFrqWrn.Value = DoubleBuff + 0.2
                    If DoubleBuff >= Convert.ToDouble(NumUpDwn_Cnfg_GnHFrqShd.Value) Then NumUpDwn_Cnfg_GnHFrqShd.Value = DoubleBuff + 0.3
                    GensFrqLimLblSet(0)
                Case "NumUpDwn_Cnfg_GnLFrqWrn"
                    TrckBr_Cnfg_GnLFrqWrn.Value = CInt(DoubleBuff * 10) 'Scroll value = Text value * 10
                    If DoubleBuff >= Convert.ToDouble(NumUpDwn_Cnfg_GnHFrqWrn.Value) Then NumUpDwn_Cnfg_GnHFrqWrn.Value = DoubleBuff + 0.1
                    If DoubleBuff >= Convert.ToDouble(NumUpDwn_Cnfg_GnHFrqShd.Value) Then NumUpDwn_Cnfg_GnHFrqShd.Value = DoubleBuff + 0.2
                    If DoubleBuff <= Convert.ToDouble(NumUpDwn_Cnfg_GnLFrqShd.Value) Then NumUpDwn_Cnfg_GnLFrqShd.Value = DoubleBuff - 0.1
                    GensFrqLimLblSet(1)
                Case "NumUpDwn_Cnfg_GnHFrqWrn"
                    TrckBr_Cnfg_GnHFrqWrn.Value = CInt(DoubleBuff * 10) 'Scroll value = Text value * 10
                    If DoubleBuff >= Convert.ToDouble(NumUpDwn_Cnfg_GnHFrqShd.Value) Then NumUpDwn_Cnfg_GnHFrqShd.Value = DoubleBuff + 0.1
                    If DoubleBuff <= Convert.ToDouble(NumUpDwn_Cnfg_GnLFrqWrn.Value) Then NumUpDwn_Cnfg_GnLFrqWrn.Value = DoubleBuff - 0.1
                    If DoubleBuff <= Convert.ToDouble(NumUpDwn_Cnfg_GnLFrqShd.Value) Then NumUpDwn_Cnfg_GnLFrqShd.Value = DoubleBuff - 0.2
                    GensFrqLimLblSet(2)
                Case "NumUpDwn_Cnfg_GnHFrqShd"
                    TrckBr_Cnfg_GnHFrqShd.Value = CInt(DoubleBuff * 10) 'Scroll value = Text value * 10
                    ' Example with low shutdown 46, low warning 48 and high warning 52: typing 45
                    ' here pulls high warning to 44.9. Its nested call drops low warning to 44.8,
                    ' whose nested call drops low shutdown to 44.7. The two checks after this line
                    ' then find nothing left to move.
                    If DoubleBuff <= Convert.ToDouble(NumUpDwn_Cnfg_GnHFrqWrn.Value) Then NumUpDwn_Cnfg_GnHFrqWrn.Value = DoubleBuff - 0.1
                    If DoubleBuff <= Convert.ToDouble(NumUpDwn_Cnfg_GnLFrqWrn.Value) Then NumUpDwn_Cnfg_GnLFrqWrn.Value = DoubleBuff - 0.2
                    If DoubleBuff <= Convert.ToDouble(NumUpDwn_Cnfg_GnLFrqShd.Value) Then NumUpDwn_Cnfg_GnLFrqShd.Value = DoubleBuff - 0.3
                    GensFrqLimLblSet(3)
            End Select
        End If
    End Sub

End Class
End Namespace
