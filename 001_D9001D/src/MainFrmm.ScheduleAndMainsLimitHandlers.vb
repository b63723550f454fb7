' Event handlers for the main form's configuration pages. Most of them pair a NumericUpDown with a
' TrackBar so that moving either one updates the other. They also keep ordered limit sets from
' crossing and refresh the matching limit label through MainsVoltLimLblSet, MainsFrqLimLblSet or
' GensVoltLimLblSet. Every handler acts only while the shared flag AllEvntEnb is True, so code
' that loads these controls with the flag False changes them with no syncing or clamping. Other
' handlers tick weekly schedule lists, store a user page choice and fill the ECU type list for the
' chosen engine brand.
Imports System.Windows.Forms.DataVisualization.Charting
Namespace D9001D
Partial Public Class MainFrmm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The new index goes into slot 11 of UsrPgPrmIxBuf first, and is then copied from that slot to
    ''' the UsrPgPrmIx12 setting and to SetUsrPgSdwLblIx. Writing the buffer first means all three
    ''' hold the same value.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm12_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBx_Scd_UsrPg_Prm12.SelectedIndexChanged
        If AllEvntEnb = True Then
            UsrPgPrmIxBuf(11) = CmbBx_Scd_UsrPg_Prm12.SelectedIndex
            My.Settings.UsrPgPrmIx12 = UsrPgPrmIxBuf(11)
            SetUsrPgSdwLblIx(11, UsrPgPrmIxBuf(11))
        End If
    End Sub
#Region " - Internal Configuration Form - "

#Region " - Schedule Timer - "

    ''' <summary>
    ''' Ticks the 24 hour entries, indices 0 to 23, of the Monday list; the list must hold at least
    ''' 24 items or SetItemChecked throws ArgumentOutOfRangeException. Each call raises the list's
    ''' ItemCheck event for that item, and the other day buttons repeat this for their own lists.
    ''' </summary>
    Private Sub Btn_Schdl_MonAllOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_MonAllOn.Click
        If AllEvntEnb = True Then
            For i As Integer = 0 To 23
                ChckdLBx_Cnfg_WklySch_Mon.SetItemChecked(i, True)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Clears the same 24 entries; any entry past index 23 keeps its state.
    ''' </summary>
    Private Sub Btn_Schdl_MonAllOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_MonAllOff.Click
        If AllEvntEnb = True Then
            For i As Integer = 0 To 23
                ChckdLBx_Cnfg_WklySch_Mon.SetItemChecked(i, False)
            Next
        End If
    End Sub

    Private Sub Btn_Schdl_TueAllOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_TueAllOn.Click
        If AllEvntEnb = True Then
            For i As Integer = 0 To 23
                ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked(i, True)
            Next
        End If
    End Sub

    Private Sub Btn_Schdl_TueAllOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_TueAllOff.Click
        If AllEvntEnb = True Then
            For i As Integer = 0 To 23
                ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked(i, False)
            Next
        End If
    End Sub

    Private Sub Btn_Schdl_WedAllOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_WedAllOn.Click
        If AllEvntEnb = True Then
            For i As Integer = 0 To 23
                ChckdLBx_Cnfg_WklySch_Wed.SetItemChecked(i, True)
            Next
        End If
    End Sub

    Private Sub Btn_Schdl_WedAllOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_WedAllOff.Click
        If AllEvntEnb = True Then
            For i As Integer = 0 To 23
                ChckdLBx_Cnfg_WklySch_Wed.SetItemChecked(i, False)
            Next
        End If
    End Sub

    Private Sub Btn_Schdl_ThuAllOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_ThuAllOn.Click
        If AllEvntEnb = True Then
            For i As Integer = 0 To 23
                ChckdLBx_Cnfg_WklySch_Thu.SetItemChecked(i, True)
            Next
        End If
    End Sub

    Private Sub Btn_Schdl_ThuAllOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_ThuAllOff.Click
        If AllEvntEnb = True Then
            For i As Integer = 0 To 23
                ChckdLBx_Cnfg_WklySch_Thu.SetItemChecked(i, False)
            Next
        End If
    End Sub

    Private Sub Btn_Schdl_FriAllOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_FriAllOn.Click
        If AllEvntEnb = True Then
            For i As Integer = 0 To 23
                ChckdLBx_Cnfg_WklySch_Fri.SetItemChecked(i, True)
            Next
        End If
    End Sub

    Private Sub Btn_Schdl_FriAllOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_FriAllOff.Click
        If AllEvntEnb = True Then
            For i As Integer = 0 To 23
                ChckdLBx_Cnfg_WklySch_Fri.SetItemChecked(i, False)
            Next
        End If
    End Sub

    Private Sub Btn_Schdl_SatAllOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_SatAllOn.Click
        If AllEvntEnb = True Then
            For i As Integer = 0 To 23
                ChckdLBx_Cnfg_WklySch_Sat.SetItemChecked(i, True)
            Next
        End If
    End Sub

    Private Sub Btn_Schdl_SatAllOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_SatAllOff.Click
        If AllEvntEnb = True Then
            For i As Integer = 0 To 23
                ChckdLBx_Cnfg_WklySch_Sat.SetItemChecked(i, False)
            Next
        End If
    End Sub

    Private Sub Btn_Schdl_SunAllOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_SunAllOn.Click
        If AllEvntEnb = True Then
            For i As Integer = 0 To 23
                ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked(i, True)
            Next
        End If
    End Sub

    Private Sub Btn_Schdl_SunAllOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_SunAllOff.Click
        If AllEvntEnb = True Then
            For i As Integer = 0 To 23
                ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked(i, False)
            Next
        End If
    End Sub

#End Region

#Region " - Masins' Parameters - "
    ''' <summary>
    ''' Shared by the low and high mains voltage boxes and told apart by control Name, so a renamed
    ''' control no longer matches any branch. The slider holds tenths: a low limit of 207.5 puts
    ''' 2075 on it, and a value outside the slider's Minimum to Maximum throws
    ''' ArgumentOutOfRangeException.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_VltLim_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_MnLVltLim.ValueChanged, NumUpDwn_Cnfg_MnHVltLim.ValueChanged
        If AllEvntEnb = True Then
            Dim NumUpDwnTmp As NumericUpDown = CType(sender, NumericUpDown)
            Dim ValTmp As Double = CDbl(NumUpDwnTmp.Value)

            Select Case NumUpDwnTmp.Name
                Case "NumUpDwn_Cnfg_MnLVltLim"
                    TrckBr_Cnfg_MnLVltLim.Value = CInt(ValTmp * 10)
                    ' Keeps low below high: if low reaches high, high is pushed to low plus 0.1,
                    ' so low 240 against high 240 makes high 240.1. That assignment re-enters this
                    ' handler for the high box, which sets its slider to 2401 and refreshes label
                    ' 1; its own check then finds nothing to change.
                    If ValTmp >= NumUpDwn_Cnfg_MnHVltLim.Value Then NumUpDwn_Cnfg_MnHVltLim.Value = ValTmp + 0.1
                    ' Label 2 is refreshed on a low limit change as well as on a voltage drop
                    ' change, keeping it current with both values.
                    MainsVoltLimLblSet(0)
                    MainsVoltLimLblSet(2)
                Case "NumUpDwn_Cnfg_MnHVltLim"
                    TrckBr_Cnfg_MnHVltLim.Value = CInt(ValTmp * 10)
                    ' Mirror rule: if high falls to or below low, low is pulled to high minus 0.1,
                    ' and that change re-enters this handler for the low box.
                    If ValTmp <= NumUpDwn_Cnfg_MnLVltLim.Value Then NumUpDwn_Cnfg_MnLVltLim.Value = ValTmp - 0.1
                    MainsVoltLimLblSet(1)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Scroll is raised only by user moves of the slider, so the slider assignments in the handler
    ''' above do not loop back here. Dividing by 10 turns tenths back into volts, 2075 giving 207.5.
    ''' Setting the box then raises its ValueChanged, which applies the ordering rule and refreshes
    ''' the same labels a second time.
    ''' </summary>
    Private Sub TrckBr_Cnfg_VltLim_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_MnLVltLim.Scroll, TrckBr_Cnfg_MnHVltLim.Scroll
        If AllEvntEnb = True Then
            Dim TrckBrTmp As TrackBar = CType(sender, TrackBar)
            Dim ValTmp As Double = TrckBrTmp.Value

            Select Case TrckBrTmp.Name
                Case "TrckBr_Cnfg_MnLVltLim"
                    NumUpDwn_Cnfg_MnLVltLim.Value = ValTmp / 10
                    MainsVoltLimLblSet(0)
                    MainsVoltLimLblSet(2)
                Case "TrckBr_Cnfg_MnHVltLim"
                    NumUpDwn_Cnfg_MnHVltLim.Value = ValTmp / 10
                    MainsVoltLimLblSet(1)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The Decimal value times 10 is converted implicitly to the slider's Integer, so a drop of 4.5
    ''' shows as 45.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MnVltDrp_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_MnVltDrp.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_MnVltDrp.Value = NumUpDwn_Cnfg_MnVltDrp.Value * 10
            MainsVoltLimLblSet(2)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_MnVltDrp_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_MnVltDrp.Scroll
        If AllEvntEnb = True Then
            ' CDec keeps the division in Decimal, so slider 45 gives exactly 4.5.
            NumUpDwn_Cnfg_MnVltDrp.Value = CDec(TrckBr_Cnfg_MnVltDrp.Value) / 10
            MainsVoltLimLblSet(2)
        End If
    End Sub

    ''' <summary>
    ''' Whole-number timer, one to one on box and slider; the value is also copied into
    ''' NumUpDwn_Cnfg_MnVltFl_Tmr so that second box always matches.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MnVltFl_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_MnVltFl.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_MnVltFl.Value = NumUpDwn_Cnfg_MnVltFl.Value
            NumUpDwn_Cnfg_MnVltFl_Tmr.Value = NumUpDwn_Cnfg_MnVltFl.Value
        End If
    End Sub

    ''' <summary>
    ''' Setting the box raises its ValueChanged, which writes the same value back to the slider and
    ''' the second box.
    ''' </summary>
    Private Sub TrckBr_Cnfg_MnVltFl_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_MnVltFl.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_MnVltFl.Value = TrckBr_Cnfg_MnVltFl.Value
            NumUpDwn_Cnfg_MnVltFl_Tmr.Value = TrckBr_Cnfg_MnVltFl.Value
        End If
    End Sub

    ''' <summary>
    ''' Same scheme as the mains voltage pair, applied to frequency. The slider holds tenths, so
    ''' 49.5 becomes 495, and low is kept at least 0.1 below high. Each branch refreshes only its
    ''' own label, plus the label refreshed by the re-entered call when the other limit is pushed.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MnFrqLim_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_FrqLLim.ValueChanged, NumUpDwn_Cnfg_FrqHLim.ValueChanged
        If AllEvntEnb = True Then
            Dim NumUpDwnTmp As NumericUpDown = CType(sender, NumericUpDown)
            Dim ValTmp As Double = CDbl(NumUpDwnTmp.Value)

            Select Case NumUpDwnTmp.Name
                Case "NumUpDwn_Cnfg_FrqLLim"
                    TrckBr_Cnfg_FrqLLim.Value = CInt(ValTmp * 10)
                    If ValTmp >= NumUpDwn_Cnfg_FrqHLim.Value Then NumUpDwn_Cnfg_FrqHLim.Value = ValTmp + 0.1
                    MainsFrqLimLblSet(0)
                Case "NumUpDwn_Cnfg_FrqHLim"
                    TrckBr_Cnfg_FrqHLim.Value = CInt(ValTmp * 10)
                    If ValTmp <= NumUpDwn_Cnfg_FrqLLim.Value Then NumUpDwn_Cnfg_FrqLLim.Value = ValTmp - 0.1
                    MainsFrqLimLblSet(1)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Slider tenths are converted back, 505 giving 50.5, and the box's ValueChanged then applies
    ''' the ordering check.
    ''' </summary>
    Private Sub TrckBr_Cnfg_MnFrqLim_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_FrqLLim.Scroll, TrckBr_Cnfg_FrqHLim.Scroll
        If AllEvntEnb = True Then
            Dim TrckBrTmp As TrackBar = CType(sender, TrackBar)
            Dim ValTmp As Double = TrckBrTmp.Value

            Select Case TrckBrTmp.Name
                Case "TrckBr_Cnfg_FrqLLim"
                    NumUpDwn_Cnfg_FrqLLim.Value = ValTmp / 10
                    MainsFrqLimLblSet(0)
                Case "TrckBr_Cnfg_FrqHLim"
                    NumUpDwn_Cnfg_FrqHLim.Value = ValTmp / 10
                    MainsFrqLimLblSet(1)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Whole-number frequency timer, mirrored into NumUpDwn_Cnfg_MnFrqFl_Tmr the way the voltage
    ''' timer is mirrored above.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FrqFlTmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_FrqFlTmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_FrqFlTmr.Value = NumUpDwn_Cnfg_FrqFlTmr.Value
            NumUpDwn_Cnfg_MnFrqFl_Tmr.Value = NumUpDwn_Cnfg_FrqFlTmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_FrqFlTmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_FrqFlTmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_FrqFlTmr.Value = TrckBr_Cnfg_FrqFlTmr.Value
            NumUpDwn_Cnfg_MnFrqFl_Tmr.Value = TrckBr_Cnfg_FrqFlTmr.Value
        End If
    End Sub

#End Region

#Region " - System' Parameters - "
    ''' <summary>
    ''' This pair, and the Rbw refresh and ping period pairs below it, map one to one with no
    ''' ordering rule and no label; the slider range must cover the box range or the assignment
    ''' throws.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_WebRfrsh_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_WebRfrsh.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_WebRfrsh.Value = NumUpDwn_Cnfg_WebRfrsh.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_WebRfrsh_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_WebRfrsh.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_WebRfrsh.Value = TrckBr_Cnfg_WebRfrsh.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_RbwRfrsh_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_RbwRfrsh.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_RbwRfrsh.Value = NumUpDwn_Cnfg_RbwRfrsh.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_RbwRfrsh_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_RbwRfrsh.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_RbwRfrsh.Value = TrckBr_Cnfg_RbwRfrsh.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_PingPeriod_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_PingPeriod.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_PingPeriod.Value = NumUpDwn_Cnfg_PingPeriod.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_PingPeriod_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_PingPeriod.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_PingPeriod.Value = TrckBr_Cnfg_PingPeriod.Value
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the ECU type list whenever the brand changes. The list is cleared, filled from the
    ''' string array whose Case matches the brand item's exact text, and set to its first entry;
    ''' text that matches no Case gets the general J1939EngineTypeStr list.
    ''' </summary>
    Private Sub CmbBx_EngBrnd_J1939_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBx_EngBrnd_J1939.SelectedIndexChanged
        If AllEvntEnb = True Then
            ' SelectedItem is converted to String implicitly; with no selection it is Nothing,
            ' which matches no Case and so yields the general list.
            Dim CmbTmp As String = CmbBx_EngBrnd_J1939.SelectedItem

            CmbBx_EcuTyp_J1939.Items.Clear()

            Select Case CmbTmp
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

            ' Needs the chosen array to be non-empty, or ArgumentOutOfRangeException is thrown;
            ' the assignment also raises the ECU list's own SelectedIndexChanged.
            CmbBx_EcuTyp_J1939.SelectedIndex = 0
        End If
    End Sub

#End Region

#Region " - Generators' Parameters - "

    ''' <summary>
    ''' Index 0 turns the weekly exercise controls off; every other index, including any added
    ''' later, turns them on.
    ''' </summary>
    Private Sub CmbBx_Cnfg_MdExrPrd_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBx_Cnfg_MdExrPrd.SelectedIndexChanged
        If AllEvntEnb = True Then
            If (CmbBx_Cnfg_MdExrPrd.SelectedIndex = 0) Then
                ExrcsWeekEnable(False)
            Else
                ExrcsWeekEnable(True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps four thresholds strictly ordered: LVltShd below LVltWrn below HVltWrn below HVltShd. A
    ''' changed box pushes up any higher threshold it reaches and pulls down any lower one, by 0.1
    ''' per rank of distance. Each push re-enters this handler for the moved box, which then applies
    ''' the same rule from that box.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnVltLim_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnLVltShd.ValueChanged, NumUpDwn_Cnfg_GnLVltWrn.ValueChanged, NumUpDwn_Cnfg_GnHVltWrn.ValueChanged, NumUpDwn_Cnfg_GnHVltShd.ValueChanged
        If AllEvntEnb = True Then
            Dim NumUpDwnTmp As NumericUpDown = CType(sender, NumericUpDown)
            Dim ValTmp As Double = CDbl(NumUpDwnTmp.Value)

            Select Case NumUpDwnTmp.Name
                Case "NumUpDwn_Cnfg_GnLVltShd"
                    TrckBr_Cnfg_GnLVltShd.Value = CInt(ValTmp * 10)
                    ' With 180, 190, 250 and 260, setting LVltShd to 255 pushes LVltWrn to 255.1,
                    ' and that re-entered call pushes HVltWrn to 255.2. Back here HVltWrn is
                    ' already above 255 and 260 is untouched, so the result is 255, 255.1, 255.2,
                    ' 260.
                    If ValTmp >= NumUpDwn_Cnfg_GnLVltWrn.Value Then NumUpDwn_Cnfg_GnLVltWrn.Value = ValTmp + 0.1
                    If ValTmp >= NumUpDwn_Cnfg_GnHVltWrn.Value Then NumUpDwn_Cnfg_GnHVltWrn.Value = ValTmp + 0.2
                    If ValTmp >= NumUpDwn_Cnfg_GnHVltShd.Value Then NumUpDwn_Cnfg_GnHVltShd.Value = ValTmp + 0.3
                    GensVoltLimLblSet(0)
                Case "NumUpDwn_Cnfg_GnLVltWrn"
                    TrckBr_Cnfg_GnLVltWrn.Value = CInt(ValTmp * 10)
                    If ValTmp >= NumUpDwn_Cnfg_GnHVltWrn.Value Then NumUpDwn_Cnfg_GnHVltWrn.Value = ValTmp + 0.1
                    If ValTmp >= NumUpDwn_Cnfg_GnHVltShd.Value Then NumUpDwn_Cnfg_GnHVltShd.Value = ValTmp + 0.2
                    ' A low warning value can also squeeze the low shutdown value beneath it,
                    ' pulling it to 0.1 below.
                    If ValTmp <= NumUpDwn_Cnfg_GnLVltShd.Value Then NumUpDwn_Cnfg_GnLVltShd.Value = ValTmp - 0.1
                    GensVoltLimLblSet(1)
                Case "NumUpDwn_Cnfg_GnHVltWrn"
                    TrckBr_Cnfg_GnHVltWrn.Value = CInt(ValTmp * 10)
                    If ValTmp >= NumUpDwn_Cnfg_GnHVltShd.Value Then NumUpDwn_Cnfg_GnHVltShd.Value = ValTmp + 0.1
                    If ValTmp <= NumUpDwn_Cnfg_GnLVltWrn.Value Then NumUpDwn_Cnfg_GnLVltWrn.Value = ValTmp - 0.1
                    If ValTmp <= NumUpDwn_Cnfg_GnLVltShd.Value Then NumUpDwn_Cnfg_GnLVltShd.Value = ValTmp - 0.2
                    GensVoltLimLblSet(2)
                Case "NumUpDwn_Cnfg_GnHVltShd"
                    TrckBr_Cnfg_GnHVltShd.Value = CInt(ValTmp * 10)
                    ' The top threshold pulls any lower threshold it reaches down to 0.1, 0.2 or
                    ' 0.3 below itself, mirroring the LVltShd branch.
                    If ValTmp <= NumUpDwn_Cnfg_GnHVltWrn.Value Then NumUpDwn_Cnfg_GnHVltWrn.Value = ValTmp - 0.1
                    If ValTmp <= NumUpDwn_Cnfg_GnLVltWrn.Value Then NumUpDwn_Cnfg_GnLVltWrn.Value = ValTmp - 0.2
                    If ValTmp <= NumUpDwn_Cnfg_GnLVltShd.Value Then NumUpDwn_Cnfg_GnLVltShd.Value = ValTmp - 0.3
                    GensVoltLimLblSet(3)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Converts slider tenths back to volts and leaves the ordering rule to the box's ValueChanged.
    ''' A crossed threshold's slider moves when that handler pushes the other box.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnVltLim_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnLVltShd.Scroll, TrckBr_Cnfg_GnLVltWrn.Scroll, TrckBr_Cnfg_GnHVltWrn.Scroll, TrckBr_Cnfg_GnHVltShd.Scroll
        If AllEvntEnb = True Then
            Dim TrckBrTmp As TrackBar = CType(sender, TrackBar)
            Dim ValTmp As Double = TrckBrTmp.Value

            Select Case TrckBrTmp.Name
                Case "TrckBr_Cnfg_GnLVltShd"
                    NumUpDwn_Cnfg_GnLVltShd.Value = ValTmp / 10
                    GensVoltLimLblSet(0)
                Case "TrckBr_Cnfg_GnLVltWrn"
                    NumUpDwn_Cnfg_GnLVltWrn.Value = ValTmp / 10
                    GensVoltLimLblSet(1)
                Case "TrckBr_Cnfg_GnHVltWrn"
                    NumUpDwn_Cnfg_GnHVltWrn.Value = ValTmp / 10
                    GensVoltLimLblSet(2)
                Case "TrckBr_Cnfg_GnHVltShd"
                    NumUpDwn_Cnfg_GnHVltShd.Value = ValTmp / 10
                    GensVoltLimLblSet(3)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Whole-number generator timer, mirrored into NumUpDwn_Cnfg_GnVltFl_Tmr.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnVltFlTmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnVltFlTmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnVltFlTmr.Value = NumUpDwn_Cnfg_GnVltFlTmr.Value
            NumUpDwn_Cnfg_GnVltFl_Tmr.Value = NumUpDwn_Cnfg_GnVltFlTmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnVltFlTmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnVltFlTmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnVltFlTmr.Value = TrckBr_Cnfg_GnVltFlTmr.Value
            NumUpDwn_Cnfg_GnVltFl_Tmr.Value = TrckBr_Cnfg_GnVltFlTmr.Value
        End If
    End Sub

    ''' <summary>
    ''' GnUnBlVlt is held in tenths on the slider, so 2.5 shows as 25.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnUnBlVlt_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnUnBlVlt.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnUnBlVlt.Value = NumUpDwn_Cnfg_GnUnBlVlt.Value * 10
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnUnBlVlt_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnUnBlVlt.Scroll
        If AllEvntEnb = True Then
            ' CDec keeps the division exact, so slider 25 gives 2.5.
            NumUpDwn_Cnfg_GnUnBlVlt.Value = CDec(TrckBr_Cnfg_GnUnBlVlt.Value) / 10
        End If
    End Sub


#End Region



#End Region

End Class
End Namespace
