' Event handlers on the main form for three jobs: storing user-page parameter choices, keeping
' each configuration NumericUpDown paired with its TrackBar, and refilling the J1939 ECU type list
' when the engine brand changes. Every handler does nothing unless AllEvntEnb is true, so the form
' can load or set controls without these handlers firing. Limit boxes hold values with one
' decimal, and their track bars hold the same value times ten; timer and refresh pairs copy whole
' numbers one to one. Limit handlers also push neighbouring limits so they stay in order, and each
' such assignment raises ValueChanged again and re-enters the same handler. After a change, a
' label routine is called with the index of the limit that moved.
Imports System.IO.Ports
Imports System.Net.Sockets
Imports System.Drawing.Printing
Imports System.Security.Cryptography
Imports DK.MultiControls

Namespace D9001D
Partial Public Class MainFrm_D200
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Combo box n of the user page writes its SelectedIndex into slot n-1 of UsrPgPrmIxBuf, so
    ''' slots are zero-based while the combo and setting names count from one. The buffer value, not
    ''' the combo, is then copied to My.Settings and passed to SetUsrPgSdwLblIx, so buffer, setting
    ''' and label always get the same number.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm7_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBx_Scd_UsrPg_Prm7.SelectedIndexChanged
        If AllEvntEnb Then
            UsrPgPrmIxBuf(6) = CmbBx_Scd_UsrPg_Prm7.SelectedIndex
            ' Assigning My.Settings only changes the in-memory value; it reaches disk only when
            ' the settings are saved.
            My.Settings.UsrPgPrmIx7 = UsrPgPrmIxBuf(6)
            SetUsrPgSdwLblIx(6, UsrPgPrmIxBuf(6))
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as parameter 7, for slot 7 and setting UsrPgPrmIx8.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm8_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBx_Scd_UsrPg_Prm8.SelectedIndexChanged
        If AllEvntEnb Then
            UsrPgPrmIxBuf(7) = CmbBx_Scd_UsrPg_Prm8.SelectedIndex
            My.Settings.UsrPgPrmIx8 = UsrPgPrmIxBuf(7)
            SetUsrPgSdwLblIx(7, UsrPgPrmIxBuf(7))
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for slot 8; keep the slot index, the setting name and the label index in step
    ''' if a handler is copied.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm9_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBx_Scd_UsrPg_Prm9.SelectedIndexChanged
        If AllEvntEnb Then
            UsrPgPrmIxBuf(8) = CmbBx_Scd_UsrPg_Prm9.SelectedIndex
            My.Settings.UsrPgPrmIx9 = UsrPgPrmIxBuf(8)
            SetUsrPgSdwLblIx(8, UsrPgPrmIxBuf(8))
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for slot 9 and UsrPgPrmIx10.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm10_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBx_Scd_UsrPg_Prm10.SelectedIndexChanged
        If AllEvntEnb Then
            UsrPgPrmIxBuf(9) = CmbBx_Scd_UsrPg_Prm10.SelectedIndex
            My.Settings.UsrPgPrmIx10 = UsrPgPrmIxBuf(9)
            SetUsrPgSdwLblIx(9, UsrPgPrmIxBuf(9))
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for slot 10 and UsrPgPrmIx11.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm11_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBx_Scd_UsrPg_Prm11.SelectedIndexChanged
        If AllEvntEnb Then
            UsrPgPrmIxBuf(10) = CmbBx_Scd_UsrPg_Prm11.SelectedIndex
            My.Settings.UsrPgPrmIx11 = UsrPgPrmIxBuf(10)
            SetUsrPgSdwLblIx(10, UsrPgPrmIxBuf(10))
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for slot 11, the last user-page parameter handled here. A cleared combo reports
    ''' -1, and that value is stored and passed on unchanged.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm12_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBx_Scd_UsrPg_Prm12.SelectedIndexChanged
        If AllEvntEnb Then
            UsrPgPrmIxBuf(11) = CmbBx_Scd_UsrPg_Prm12.SelectedIndex
            My.Settings.UsrPgPrmIx12 = UsrPgPrmIxBuf(11)
            SetUsrPgSdwLblIx(11, UsrPgPrmIxBuf(11))
        End If
    End Sub


    ''' <summary>
    ''' One handler serves the mains low and high voltage boxes and tells them apart by control
    ''' Name, so renaming either control in the designer silently skips its case. The box value is
    ''' scaled by ten for the track bar, and CInt rounds to the nearest integer, so a tiny binary
    ''' error in val * 10 does not lose a tenth.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_VltLim_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_MnHVltLim.ValueChanged, NumUpDwn_Cnfg_MnLVltLim.ValueChanged
        If AllEvntEnb Then
            Dim BufNUD As NumericUpDown = CType(sender, NumericUpDown)
            Dim val = Convert.ToDouble(BufNUD.Value)
            Select Case BufNUD.Name
                Case "NumUpDwn_Cnfg_MnLVltLim"
                    TrckBr_Cnfg_MnLVltLim.Value = CInt(val * 10)
                    ' Keeps low strictly below high by at least 0.1. Example: high is 230.0 and
                    ' low is set to 230.0, so high becomes 230.1; that assignment re-enters this
                    ' handler through the high case, which moves the high track bar to 2301 and
                    ' finds 230.1 not <= 230.0, so the cascade stops.
                    If val >= Convert.ToDouble(NumUpDwn_Cnfg_MnHVltLim.Value) Then
                        NumUpDwn_Cnfg_MnHVltLim.Value = val + 0.1
                    End If
                    ' Low-limit changes refresh labels 0 and 2. Label 2 is also refreshed by the
                    ' drop handlers, so its text depends on both the low limit and the drop value.
                    MainsVoltLimLblSet(0)
                    MainsVoltLimLblSet(2)
                Case "NumUpDwn_Cnfg_MnHVltLim"
                    TrckBr_Cnfg_MnHVltLim.Value = CInt(val * 10)
                    ' Mirror rule for the high box: if it is lowered onto or below low, low is
                    ' pushed to 0.1 under it. That assignment re-enters through the low case,
                    ' which then checks low against high again.
                    If val <= Convert.ToDouble(NumUpDwn_Cnfg_MnLVltLim.Value) Then
                        NumUpDwn_Cnfg_MnLVltLim.Value = val - 0.1
                    End If
                    MainsVoltLimLblSet(1)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Track bar side of the mains voltage pair. Its integer position is in tenths and is divided
    ''' by ten back into the box.
    ''' </summary>
    Private Sub TrckBr_Cnfg_VltLim_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_MnLVltLim.Scroll, TrckBr_Cnfg_MnHVltLim.Scroll
        If AllEvntEnb Then
            Dim BufTrBr As TrackBar = CType(sender, TrackBar)
            Dim val As Double = BufTrBr.Value
            Select Case BufTrBr.Name
                Case "TrckBr_Cnfg_MnLVltLim"
                    ' Writing the box raises ValueChanged, which runs the low/high ordering above
                    ' and calls labels 0 and 2. The calls that follow here refresh the same labels
                    ' a second time.
                    NumUpDwn_Cnfg_MnLVltLim.Value = val / 10
                    MainsVoltLimLblSet(0)
                    MainsVoltLimLblSet(2)
                Case "TrckBr_Cnfg_MnHVltLim"
                    NumUpDwn_Cnfg_MnHVltLim.Value = val / 10
                    MainsVoltLimLblSet(1)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Voltage drop pair: the box value times ten goes to the track bar. The Decimal product is
    ''' narrowed implicitly to the Integer track bar value.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MnVltDrp_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_MnVltDrp.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_MnVltDrp.Value = NumUpDwn_Cnfg_MnVltDrp.Value * 10
            MainsVoltLimLblSet(2)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_MnVltDrp_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_MnVltDrp.Scroll
        If AllEvntEnb Then
            ' CDec makes the division Decimal, so a position of 25 gives exactly 2.5 in the box.
            ' That box write re-enters the handler above and refreshes label 2 once more.
            NumUpDwn_Cnfg_MnVltDrp.Value = CDec(TrckBr_Cnfg_MnVltDrp.Value) / 10
            MainsVoltLimLblSet(2)
        End If
    End Sub

    ''' <summary>
    ''' The mains voltage fail timer is copied one to one into both its track bar and a second box,
    ''' NumUpDwn_Cnfg_MnVltFl_Tmr, so all three show the same whole number.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MnVltFl_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_MnVltFl.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_MnVltFl.Value = NumUpDwn_Cnfg_MnVltFl.Value
            NumUpDwn_Cnfg_MnVltFl_Tmr.Value = NumUpDwn_Cnfg_MnVltFl.Value
        End If
    End Sub

    ''' <summary>
    ''' Reverse path from the track bar into both boxes. Writing the first box re-enters the handler
    ''' above, which writes the same values again.
    ''' </summary>
    Private Sub TrckBr_Cnfg_MnVltFl_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_MnVltFl.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_MnVltFl.Value = TrckBr_Cnfg_MnVltFl.Value
            NumUpDwn_Cnfg_MnVltFl_Tmr.Value = TrckBr_Cnfg_MnVltFl.Value
        End If
    End Sub

    ''' <summary>
    ''' Mains frequency limits follow the same tenths scaling and low-below-high rule as mains
    ''' voltage. Here the low case refreshes only label 0 and the high case only label 1.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MnFrqLim_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_FrqHLim.ValueChanged, NumUpDwn_Cnfg_FrqLLim.ValueChanged
        If AllEvntEnb Then
            Dim BufNUD As NumericUpDown = CType(sender, NumericUpDown)
            Dim val = Convert.ToDouble(BufNUD.Value)
            Select Case BufNUD.Name
                Case "NumUpDwn_Cnfg_FrqLLim"
                    TrckBr_Cnfg_FrqLLim.Value = CInt(val * 10)
                    If val >= Convert.ToDouble(NumUpDwn_Cnfg_FrqHLim.Value) Then
                        ' Example: high at 50.0 and low set to 50.0 gives high 50.1. The high case
                        ' then runs through re-entry and leaves low alone, because 50.1 is not <=
                        ' 50.0.
                        NumUpDwn_Cnfg_FrqHLim.Value = val + 0.1
                    End If
                    MainsFrqLimLblSet(0)

                Case "NumUpDwn_Cnfg_FrqHLim"
                    TrckBr_Cnfg_FrqHLim.Value = CInt(val * 10)
                    If val <= Convert.ToDouble(NumUpDwn_Cnfg_FrqLLim.Value) Then
                        NumUpDwn_Cnfg_FrqLLim.Value = val - 0.1
                    End If
                    MainsFrqLimLblSet(1)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Track bar side of the mains frequency pair. Its position divided by ten is written to the
    ''' matching box, whose ValueChanged then enforces the ordering.
    ''' </summary>
    Private Sub TrckBr_Cnfg_MnFrqLim_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_FrqHLim.Scroll, TrckBr_Cnfg_FrqLLim.Scroll
        If AllEvntEnb Then
            Dim BufTrBr As TrackBar = CType(sender, TrackBar)
            Dim val As Double = BufTrBr.Value
            Select Case BufTrBr.Name
                Case "TrckBr_Cnfg_FrqLLim"
                    NumUpDwn_Cnfg_FrqLLim.Value = val / 10
                    MainsFrqLimLblSet(0)
                Case "TrckBr_Cnfg_FrqHLim"
                    NumUpDwn_Cnfg_FrqHLim.Value = val / 10
                    MainsFrqLimLblSet(1)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The frequency fail timer is mirrored one to one into its track bar and into
    ''' NumUpDwn_Cnfg_MnFrqFl_Tmr, with no scaling.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FrqFlTmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_FrqFlTmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_FrqFlTmr.Value = NumUpDwn_Cnfg_FrqFlTmr.Value
            NumUpDwn_Cnfg_MnFrqFl_Tmr.Value = NumUpDwn_Cnfg_FrqFlTmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Reverse path from the track bar into both frequency timer boxes.
    ''' </summary>
    Private Sub TrckBr_Cnfg_FrqFlTmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_FrqFlTmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_FrqFlTmr.Value = TrckBr_Cnfg_FrqFlTmr.Value
            NumUpDwn_Cnfg_MnFrqFl_Tmr.Value = TrckBr_Cnfg_FrqFlTmr.Value
        End If
    End Sub
    ''' <summary>
    ''' Refresh-rate pair with no scaling: box and track bar hold the same integer.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_RbwRfrsh_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_RbwRfrsh.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_RbwRfrsh.Value = NumUpDwn_Cnfg_RbwRfrsh.Value
        End If
    End Sub

    ''' <summary>
    ''' Reverse path; the box write re-enters the handler above, which sets the track bar to the
    ''' value it already has.
    ''' </summary>
    Private Sub TrckBr_Cnfg_RbwRfrsh_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_RbwRfrsh.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_RbwRfrsh.Value = TrckBr_Cnfg_RbwRfrsh.Value
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the ECU type list from the selected engine brand. The brand is matched by exact,
    ''' case-sensitive item text, so a brand item whose text differs from every Case string gets the
    ''' default list.
    ''' </summary>
    Private Sub CmbBx_EngBrnd_J1939_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBx_EngBrnd_J1939.SelectedIndexChanged
        If AllEvntEnb Then
            Dim BufStr = CType(CmbBx_EngBrnd_J1939.SelectedItem, String)
            ' Cleared before filling so the lists of two brands are never mixed.
            CmbBx_EcuTyp_J1939.Items.Clear()
            Select Case BufStr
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
                ' Unmatched brands, and a Nothing selection, which VB compares as an empty string,
                ' get the generic J1939EngineTypeStr list.
                Case Else
                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939EngineTypeStr)
            End Select
            ' Forces the first entry on every brand change so an old index never points into a
            ' different list. This raises the ECU combo's own SelectedIndexChanged.
            CmbBx_EcuTyp_J1939.SelectedIndex = 0
        End If
    End Sub


    ''' <summary>
    ''' Generator voltage has four ordered limits: low shutdown &lt; low warning &lt; high warning
    ''' &lt; high shutdown. Each box is dispatched by Name, mirrored to its track bar in tenths, and
    ''' pushes any limit that breaks the order. A pushed limit is placed 0.1 per rank away from the
    ''' changed value.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnVltLim_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnLVltShd.ValueChanged, NumUpDwn_Cnfg_GnLVltWrn.ValueChanged, NumUpDwn_Cnfg_GnHVltWrn.ValueChanged, NumUpDwn_Cnfg_GnHVltShd.ValueChanged
        If AllEvntEnb Then
            Dim BufNUD As NumericUpDown = CType(sender, NumericUpDown)
            Dim val = Convert.ToDouble(BufNUD.Value)
            Select Case BufNUD.Name
                Case "NumUpDwn_Cnfg_GnLVltShd"
                    TrckBr_Cnfg_GnLVltShd.Value = CInt(val * 10)
                    ' Example: low shutdown set to 200.0 while low warning is 199.5, high warning
                    ' 250 and high shutdown 260. Low warning becomes 200.1, and its nested handler
                    ' run leaves the others unchanged. The two later checks still compare the
                    ' original 200.0 and pass.
                    If val >= Convert.ToDouble(NumUpDwn_Cnfg_GnLVltWrn.Value) Then
                        NumUpDwn_Cnfg_GnLVltWrn.Value = val + 0.1
                    End If
                    If val >= Convert.ToDouble(NumUpDwn_Cnfg_GnHVltWrn.Value) Then
                        NumUpDwn_Cnfg_GnHVltWrn.Value = val + 0.2
                    End If
                    ' The +0.2 and +0.3 offsets keep the three upper limits distinct even when all
                    ' of them were at or below the new low shutdown.
                    If val >= Convert.ToDouble(NumUpDwn_Cnfg_GnHVltShd.Value) Then
                        NumUpDwn_Cnfg_GnHVltShd.Value = val + 0.3
                    End If
                    GensVoltLimLblSet(0)
                Case "NumUpDwn_Cnfg_GnLVltWrn"
                    TrckBr_Cnfg_GnLVltWrn.Value = CInt(val * 10)
                    If val >= Convert.ToDouble(NumUpDwn_Cnfg_GnHVltWrn.Value) Then
                        NumUpDwn_Cnfg_GnHVltWrn.Value = val + 0.1
                    End If
                    If val >= Convert.ToDouble(NumUpDwn_Cnfg_GnHVltShd.Value) Then
                        NumUpDwn_Cnfg_GnHVltShd.Value = val + 0.2
                    End If
                    ' A low warning moved onto or below low shutdown drags low shutdown 0.1
                    ' beneath it, alongside the upward pushes above.
                    If val <= Convert.ToDouble(NumUpDwn_Cnfg_GnLVltShd.Value) Then
                        NumUpDwn_Cnfg_GnLVltShd.Value = val - 0.1
                    End If
                    GensVoltLimLblSet(1)
                Case "NumUpDwn_Cnfg_GnHVltWrn"
                    TrckBr_Cnfg_GnHVltWrn.Value = CInt(val * 10)
                    If val >= Convert.ToDouble(NumUpDwn_Cnfg_GnHVltShd.Value) Then
                        NumUpDwn_Cnfg_GnHVltShd.Value = val + 0.1
                    End If
                    ' A high warning lowered into the low limits pushes both of them down: low
                    ' warning to 0.1 below and low shutdown to 0.2 below.
                    If val <= Convert.ToDouble(NumUpDwn_Cnfg_GnLVltWrn.Value) Then
                        NumUpDwn_Cnfg_GnLVltWrn.Value = val - 0.1
                    End If
                    If val <= Convert.ToDouble(NumUpDwn_Cnfg_GnLVltShd.Value) Then
                        NumUpDwn_Cnfg_GnLVltShd.Value = val - 0.2
                    End If
                    GensVoltLimLblSet(2)
                Case "NumUpDwn_Cnfg_GnHVltShd"
                    TrckBr_Cnfg_GnHVltShd.Value = CInt(val * 10)
                    ' High shutdown moving down pushes all three lower limits down, at offsets of
                    ' 0.1, 0.2 and 0.3.
                    If val <= Convert.ToDouble(NumUpDwn_Cnfg_GnHVltWrn.Value) Then
                        NumUpDwn_Cnfg_GnHVltWrn.Value = val - 0.1
                    End If
                    If val <= Convert.ToDouble(NumUpDwn_Cnfg_GnLVltWrn.Value) Then
                        NumUpDwn_Cnfg_GnLVltWrn.Value = val - 0.2
                    End If
                    If val <= Convert.ToDouble(NumUpDwn_Cnfg_GnLVltShd.Value) Then
                        NumUpDwn_Cnfg_GnLVltShd.Value = val - 0.3
                    End If
                    GensVoltLimLblSet(3)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Track bar side of the four generator voltage limits. Each position divided by ten goes into
    ''' its box, whose ValueChanged applies the ordering before the label call here.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnVltLim_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnLVltShd.Scroll, TrckBr_Cnfg_GnLVltWrn.Scroll, TrckBr_Cnfg_GnHVltWrn.Scroll, TrckBr_Cnfg_GnHVltShd.Scroll
        If AllEvntEnb Then
            Dim BufTrBr As TrackBar = CType(sender, TrackBar)
            Dim val As Double = BufTrBr.Value
            Select Case BufTrBr.Name
                Case "TrckBr_Cnfg_GnLVltShd"
                    NumUpDwn_Cnfg_GnLVltShd.Value = val / 10
                    GensVoltLimLblSet(0)
                Case "TrckBr_Cnfg_GnLVltWrn"
                    NumUpDwn_Cnfg_GnLVltWrn.Value = val / 10
                    GensVoltLimLblSet(1)
                Case "TrckBr_Cnfg_GnHVltWrn"
                    NumUpDwn_Cnfg_GnHVltWrn.Value = val / 10
                    GensVoltLimLblSet(2)
                Case "TrckBr_Cnfg_GnHVltShd"
                    NumUpDwn_Cnfg_GnHVltShd.Value = val / 10
                    GensVoltLimLblSet(3)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The generator voltage fail timer is mirrored one to one into its track bar and into
    ''' NumUpDwn_Cnfg_GnVltFl_Tmr.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnVltFlTmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnVltFlTmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnVltFlTmr.Value = NumUpDwn_Cnfg_GnVltFlTmr.Value
            NumUpDwn_Cnfg_GnVltFl_Tmr.Value = NumUpDwn_Cnfg_GnVltFlTmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Reverse path from the track bar into both timer boxes.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnVltFlTmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnVltFlTmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnVltFlTmr.Value = TrckBr_Cnfg_GnVltFlTmr.Value
            NumUpDwn_Cnfg_GnVltFl_Tmr.Value = TrckBr_Cnfg_GnVltFlTmr.Value
        End If
    End Sub
    ''' <summary>
    ''' Generator unbalance voltage pair, scaled by ten like the drop pair, with no ordering or
    ''' label refresh.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnUnBlVlt_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnUnBlVlt.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnUnBlVlt.Value = NumUpDwn_Cnfg_GnUnBlVlt.Value * 10
        End If
    End Sub

    ''' <summary>
    ''' CDec keeps the division exact, so position 15 shows 1.5.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnUnBlVlt_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnUnBlVlt.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnUnBlVlt.Value = CDec(TrckBr_Cnfg_GnUnBlVlt.Value) / 10
        End If
    End Sub

    ''' <summary>
    ''' Same four-level ordering as generator voltage, applied to generator frequency limits with
    ''' the same 0.1, 0.2 and 0.3 offsets. Each case refreshes GensFrqLimLblSet with the rank of the
    ''' changed limit, 0 to 3.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnFrqLim_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnLFrqShd.ValueChanged, NumUpDwn_Cnfg_GnLFrqWrn.ValueChanged, NumUpDwn_Cnfg_GnHFrqWrn.ValueChanged, NumUpDwn_Cnfg_GnHFrqShd.ValueChanged
        If AllEvntEnb Then
            Dim BufNUD As NumericUpDown = CType(sender, NumericUpDown)
            Dim val = Convert.ToDouble(BufNUD.Value)
            Select Case BufNUD.Name
                Case "NumUpDwn_Cnfg_GnLFrqShd"
                    TrckBr_Cnfg_GnLFrqShd.Value = CInt(val * 10)
                    If val >= Convert.ToDouble(NumUpDwn_Cnfg_GnLFrqWrn.Value) Then
                        ' Example: low shutdown 48.0 against low warning 47.9 moves low warning to
                        ' 48.1. The re-entered handler finds 48.1 not <= 48.0, so it stops there.
                        NumUpDwn_Cnfg_GnLFrqWrn.Value = val + 0.1
                    End If
                    If val >= Convert.ToDouble(NumUpDwn_Cnfg_GnHFrqWrn.Value) Then
                        NumUpDwn_Cnfg_GnHFrqWrn.Value = val + 0.2
                    End If
                    If val >= Convert.ToDouble(NumUpDwn_Cnfg_GnHFrqShd.Value) Then
                        NumUpDwn_Cnfg_GnHFrqShd.Value = val + 0.3
                    End If
                    GensFrqLimLblSet(0)
                Case "NumUpDwn_Cnfg_GnLFrqWrn"
                    TrckBr_Cnfg_GnLFrqWrn.Value = CInt(val * 10)
                    If val >= Convert.ToDouble(NumUpDwn_Cnfg_GnHFrqWrn.Value) Then
                        NumUpDwn_Cnfg_GnHFrqWrn.Value = val + 0.1
                    End If
                    If val >= Convert.ToDouble(NumUpDwn_Cnfg_GnHFrqShd.Value) Then
                        NumUpDwn_Cnfg_GnHFrqShd.Value = val + 0.2
                    End If
                    If val <= Convert.ToDouble(NumUpDwn_Cnfg_GnLFrqShd.Value) Then
                        NumUpDwn_Cnfg_GnLFrqShd.Value = val - 0.1
                    End If
                    GensFrqLimLblSet(1)
                Case "NumUpDwn_Cnfg_GnHFrqWrn"
                    TrckBr_Cnfg_GnHFrqWrn.Value = CInt(val * 10)
                    If val >= Convert.ToDouble(NumUpDwn_Cnfg_GnHFrqShd.Value) Then
                        NumUpDwn_Cnfg_GnHFrqShd.Value = val + 0.1
                    End If
                    If val <= Convert.ToDouble(NumUpDwn_Cnfg_GnLFrqWrn.Value) Then
                        NumUpDwn_Cnfg_GnLFrqWrn.Value = val - 0.1
                    End If
                    If val <= Convert.ToDouble(NumUpDwn_Cnfg_GnLFrqShd.Value) Then
                        NumUpDwn_Cnfg_GnLFrqShd.Value = val - 0.2
                    End If
                    GensFrqLimLblSet(2)
                ' High shutdown lowered onto 50.0, with high warning at 51.0, sets high warning to
                ' 49.9. The warning's own re-entry may then push low warning and low shutdown
                ' further down.
                Case "NumUpDwn_Cnfg_GnHFrqShd"
                    TrckBr_Cnfg_GnHFrqShd.Value = CInt(val * 10)
                    If val <= Convert.ToDouble(NumUpDwn_Cnfg_GnHFrqWrn.Value) Then
                        NumUpDwn_Cnfg_GnHFrqWrn.Value = val - 0.1
                    End If
                    If val <= Convert.ToDouble(NumUpDwn_Cnfg_GnLFrqWrn.Value) Then
                        NumUpDwn_Cnfg_GnLFrqWrn.Value = val - 0.2
                    End If
                    If val <= Convert.ToDouble(NumUpDwn_Cnfg_GnLFrqShd.Value) Then
                        NumUpDwn_Cnfg_GnLFrqShd.Value = val - 0.3
                    End If
                    GensFrqLimLblSet(3)
            End Select
        End If
    End Sub

End Class

End Namespace
