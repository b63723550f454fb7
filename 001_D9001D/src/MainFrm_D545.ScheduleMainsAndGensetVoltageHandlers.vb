' Event handlers on the configuration page of the main form. Per-day buttons set or clear every
' entry in that day's weekly schedule list. Paired NumericUpDown and TrackBar controls are kept in
' step, with the voltage and frequency limits stored on the TrackBar in tenths. Changing a limit
' pushes its neighbours so the low and high values stay in strict order, and it refreshes the
' matching limit labels. Changing the J1939 engine brand reloads the ECU type list. Every handler
' does nothing while AllEvntEnb is False, so code can load values into these controls without
' triggering the syncing and ordering logic.
Imports System.IO.Ports
Imports System.IO.File
Imports System.Security.Permissions
Imports System.Drawing.Drawing2D
Imports System.Math


Namespace D9001D
Partial Public Class MainFrm_D545
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clears entries 0 to 23 of the Tuesday list, so the list must hold at least 24 items or
    ''' SetItemChecked throws ArgumentOutOfRangeException. Each SetItemChecked call raises the
    ''' list's ItemCheck event once per item.
    ''' </summary>
    Private Sub Btn_Schdl_TueAllOff_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_Schdl_TueAllOff.Click
        ' While AllEvntEnb is False the click is ignored; the same guard wraps every handler
        ' below.
        If AllEvntEnb Then
            For SchWklyItm As Int32 = 0 To 23
                ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked(SchWklyItm, False)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Checks all 24 Wednesday entries; the same 0 to 23 range rule applies to each day's All On
    ''' and All Off pair below.
    ''' </summary>
    Private Sub Btn_Schdl_WedAllOn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_Schdl_WedAllOn.Click
        If AllEvntEnb Then
            For SchWklyItm As Int32 = 0 To 23
                ChckdLBx_Cnfg_WklySch_Wed.SetItemChecked(SchWklyItm, True)
            Next
        End If
    End Sub

    Private Sub Btn_Schdl_WedAllOff_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_Schdl_WedAllOff.Click
        If AllEvntEnb Then
            For SchWklyItm As Int32 = 0 To 23
                ChckdLBx_Cnfg_WklySch_Wed.SetItemChecked(SchWklyItm, False)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as Wednesday, applied to the Thursday list.
    ''' </summary>
    Private Sub Btn_Schdl_ThuAllOn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_Schdl_ThuAllOn.Click
        If AllEvntEnb Then
            For SchWklyItm As Int32 = 0 To 23
                ChckdLBx_Cnfg_WklySch_Thu.SetItemChecked(SchWklyItm, True)
            Next
        End If
    End Sub

    Private Sub Btn_Schdl_ThuAllOff_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_Schdl_ThuAllOff.Click
        If AllEvntEnb Then
            For SchWklyItm As Int32 = 0 To 23
                ChckdLBx_Cnfg_WklySch_Thu.SetItemChecked(SchWklyItm, False)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Same pattern, applied to the Friday list.
    ''' </summary>
    Private Sub Btn_Schdl_FriAllOn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_Schdl_FriAllOn.Click
        If AllEvntEnb Then
            For SchWklyItm As Int32 = 0 To 23
                ChckdLBx_Cnfg_WklySch_Fri.SetItemChecked(SchWklyItm, True)
            Next
        End If
    End Sub

    Private Sub Btn_Schdl_FriAllOff_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_Schdl_FriAllOff.Click
        If AllEvntEnb Then
            For SchWklyItm As Int32 = 0 To 23
                ChckdLBx_Cnfg_WklySch_Fri.SetItemChecked(SchWklyItm, False)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Same pattern, applied to the Saturday list.
    ''' </summary>
    Private Sub Btn_Schdl_SatAllOn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_Schdl_SatAllOn.Click
        If AllEvntEnb Then
            For SchWklyItm As Int32 = 0 To 23
                ChckdLBx_Cnfg_WklySch_Sat.SetItemChecked(SchWklyItm, True)
            Next
        End If
    End Sub

    Private Sub Btn_Schdl_SatAllOff_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_Schdl_SatAllOff.Click
        If AllEvntEnb Then
            For SchWklyItm As Int32 = 0 To 23
                ChckdLBx_Cnfg_WklySch_Sat.SetItemChecked(SchWklyItm, False)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Same pattern, applied to the Sunday list.
    ''' </summary>
    Private Sub Btn_Schdl_SunAllOn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_Schdl_SunAllOn.Click
        If AllEvntEnb Then
            For SchWklyItm As Int32 = 0 To 23
                ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked(SchWklyItm, True)
            Next
        End If
    End Sub

    Private Sub Btn_Schdl_SunAllOff_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_Schdl_SunAllOff.Click
        If AllEvntEnb Then
            For SchWklyItm As Int32 = 0 To 23
                ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked(SchWklyItm, False)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Shared by the mains low and high voltage boxes and dispatched on the control's Name text, so
    ''' renaming either control in the designer makes this handler silently do nothing. The TrackBar
    ''' holds the value times ten, e.g. 207.5 becomes 2075, so its Minimum and Maximum must be ten
    ''' times the box's limits or setting Value throws ArgumentOutOfRangeException.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_VltLim_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_MnLVltLim.ValueChanged, NumUpDwn_Cnfg_MnHVltLim.ValueChanged

        If AllEvntEnb Then
            Dim ActnWrkNum As Windows.Forms.NumericUpDown
            Dim ActnNum As Double
            Dim ActnNumStr As String

            ActnWrkNum = CType(sender, Windows.Forms.NumericUpDown)
            ActnNum = CType(ActnWrkNum.Value, Double)
            ActnNumStr = ActnWrkNum.Name

            If ActnNumStr = "NumUpDwn_Cnfg_MnLVltLim" Then

                TrckBr_Cnfg_MnLVltLim.Value = CInt(ActnNum * 10)
                ' Keeps low strictly below high. If low is raised to 230.0 while high is 230.0,
                ' high becomes 230.1. That assignment raises high's ValueChanged, which re-enters
                ' this handler through the high branch, moves high's TrackBar and refreshes label
                ' 1. There 230.1 is not at or below low, so the chain stops. High's Maximum must
                ' leave room for the extra 0.1.
                If ActnNum >= CDbl(NumUpDwn_Cnfg_MnHVltLim.Value) Then NumUpDwn_Cnfg_MnHVltLim.Value = CDec(ActnNum + 0.1)
                ' A low-limit change also refreshes label 2, which the drop handlers refresh too,
                ' so that label depends on both the low limit and the drop value.
                MainsVoltLimLblSet(0)
                MainsVoltLimLblSet(2)
            ElseIf ActnNumStr = "NumUpDwn_Cnfg_MnHVltLim" Then
                TrckBr_Cnfg_MnHVltLim.Value = CInt(ActnNum * 10)
                ' Mirror rule for the high limit: low is pushed to 0.1 below it, and that
                ' re-enters the low branch, which also refreshes labels 0 and 2.
                If ActnNum <= CDbl(NumUpDwn_Cnfg_MnLVltLim.Value) Then NumUpDwn_Cnfg_MnLVltLim.Value = CDec(ActnNum - 0.1)
                MainsVoltLimLblSet(1)
            End If
        End If

    End Sub

    ''' <summary>
    ''' A TrackBar's Scroll event comes only from the user moving the slider, so the writes to
    ''' TrackBar.Value in the ValueChanged handlers never loop back here. Dividing by ten turns 2075
    ''' into 207.5.
    ''' </summary>
    Private Sub TrckBr_Cnfg_VltLim_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_MnLVltLim.Scroll, TrckBr_Cnfg_MnHVltLim.Scroll

        If AllEvntEnb Then
            Dim ActnWrkNum As Windows.Forms.TrackBar
            Dim ActnNum As Double
            Dim ActnNumStr As String

            ActnWrkNum = CType(sender, Windows.Forms.TrackBar)
            ActnNum = CType(ActnWrkNum.Value, Double)
            ActnNumStr = ActnWrkNum.Name

            If ActnNumStr = "TrckBr_Cnfg_MnLVltLim" Then
                ' Setting the box raises its ValueChanged when the value actually differs, and
                ' that re-entry applies the low/high ordering. The label calls here therefore run
                ' a second time on that path.
                NumUpDwn_Cnfg_MnLVltLim.Value = CDec(ActnNum / 10)
                MainsVoltLimLblSet(0)
                MainsVoltLimLblSet(2)
            ElseIf ActnNumStr = "TrckBr_Cnfg_MnHVltLim" Then
                NumUpDwn_Cnfg_MnHVltLim.Value = CDec(ActnNum / 10)
                MainsVoltLimLblSet(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mains voltage drop, also scaled by ten on the TrackBar; only label 2 depends on it here.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MnVltDrp_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_MnVltDrp.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_MnVltDrp.Value = CInt(NumUpDwn_Cnfg_MnVltDrp.Value * 10)
            MainsVoltLimLblSet(2)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_MnVltDrp_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_MnVltDrp.Scroll
        If AllEvntEnb Then
            ' Decimal division keeps the tenth exactly, e.g. 35 becomes 3.5.
            NumUpDwn_Cnfg_MnVltDrp.Value = CDec(TrckBr_Cnfg_MnVltDrp.Value) / 10
            MainsVoltLimLblSet(2)
        End If
    End Sub

    ''' <summary>
    ''' The failure timer uses a one-to-one TrackBar scale, and it is copied into a second box,
    ''' NumUpDwn_Cnfg_MnVltFl_Tmr, so both show the same value. CType from Decimal to Int32 rounds
    ''' to nearest, with halves going to the even number.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MnVltFl_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_MnVltFl.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_MnVltFl.Value = CType(NumUpDwn_Cnfg_MnVltFl.Value, Int32)
            NumUpDwn_Cnfg_MnVltFl_Tmr.Value = NumUpDwn_Cnfg_MnVltFl.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_MnVltFl_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_MnVltFl.Scroll
        If AllEvntEnb Then
            ' The Integer TrackBar value widens implicitly to the Decimal Value of both boxes; the
            ' second box must accept the TrackBar's full range.
            NumUpDwn_Cnfg_MnVltFl.Value = TrckBr_Cnfg_MnVltFl.Value
            NumUpDwn_Cnfg_MnVltFl_Tmr.Value = TrckBr_Cnfg_MnVltFl.Value
        End If
    End Sub

    ''' <summary>
    ''' Same low/high ordering and ten-times scaling as the mains voltage handler, but each branch
    ''' refreshes only its own label, 0 for low and 1 for high.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MnFrqLim_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_FrqLLim.ValueChanged, NumUpDwn_Cnfg_FrqHLim.ValueChanged

        If AllEvntEnb Then
            Dim ActnWrkNum As Windows.Forms.NumericUpDown
            Dim ActnNum As Double
            Dim ActnNumStr As String

            ActnWrkNum = CType(sender, Windows.Forms.NumericUpDown)
            ActnNum = CDbl(ActnWrkNum.Value)
            ActnNumStr = ActnWrkNum.Name

            If ActnNumStr = "NumUpDwn_Cnfg_FrqLLim" Then

                TrckBr_Cnfg_FrqLLim.Value = CInt(ActnNum * 10)
                ' Raising low to 50.0 with high at 50.0 moves high to 50.1. That re-enters the
                ' high branch, which updates its TrackBar and label 1.
                If ActnNum >= CDbl(NumUpDwn_Cnfg_FrqHLim.Value) Then NumUpDwn_Cnfg_FrqHLim.Value = CDec(ActnNum + 0.1)
                MainsFrqLimLblSet(0)
            ElseIf ActnNumStr = "NumUpDwn_Cnfg_FrqHLim" Then
                TrckBr_Cnfg_FrqHLim.Value = CInt(ActnNum * 10)
                If ActnNum <= CDbl(NumUpDwn_Cnfg_FrqLLim.Value) Then NumUpDwn_Cnfg_FrqLLim.Value = CDec(ActnNum - 0.1)
                MainsFrqLimLblSet(1)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Slider-side counterpart for frequency. The box assignment re-enters the ValueChanged handler
    ''' above, which enforces the ordering.
    ''' </summary>
    Private Sub TrckBr_Cnfg_MnFrqLim_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_FrqLLim.Scroll, TrckBr_Cnfg_FrqHLim.Scroll

        If AllEvntEnb Then
            Dim ActnWrkNum As Windows.Forms.TrackBar
            Dim ActnNum As Double
            Dim ActnNumStr As String

            ActnWrkNum = CType(sender, Windows.Forms.TrackBar)
            ActnNum = CDbl(ActnWrkNum.Value)
            ActnNumStr = ActnWrkNum.Name

            If ActnNumStr = "TrckBr_Cnfg_FrqLLim" Then
                NumUpDwn_Cnfg_FrqLLim.Value = CDec(ActnNum / 10)
                MainsFrqLimLblSet(0)
            ElseIf ActnNumStr = "TrckBr_Cnfg_FrqHLim" Then
                NumUpDwn_Cnfg_FrqHLim.Value = CDec(ActnNum / 10)
                MainsFrqLimLblSet(1)
            End If
        End If

    End Sub

    ''' <summary>
    ''' The frequency failure timer is mirrored into NumUpDwn_Cnfg_MnFrqFl_Tmr in the same way as
    ''' the mains voltage timer.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FrqFlTmr_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_FrqFlTmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_FrqFlTmr.Value = CType(NumUpDwn_Cnfg_FrqFlTmr.Value, Int32)
            NumUpDwn_Cnfg_MnFrqFl_Tmr.Value = NumUpDwn_Cnfg_FrqFlTmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_FrqFlTmr_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_FrqFlTmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_FrqFlTmr.Value = TrckBr_Cnfg_FrqFlTmr.Value
            NumUpDwn_Cnfg_MnFrqFl_Tmr.Value = TrckBr_Cnfg_FrqFlTmr.Value
        End If
    End Sub

    ''' <summary>
    ''' A plain one-to-one sync with no labels or ordering; the web refresh TrackBar range must
    ''' cover the box's range.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_WebRfrsh_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_WebRfrsh.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_WebRfrsh.Value = CType(NumUpDwn_Cnfg_WebRfrsh.Value, Int32)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_WebRfrsh_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_WebRfrsh.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_WebRfrsh.Value = TrckBr_Cnfg_WebRfrsh.Value
        End If
    End Sub

    ''' <summary>
    ''' A one-to-one sync for the second refresh period, with the same range rule.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_RbwRfrsh_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_RbwRfrsh.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_RbwRfrsh.Value = CType(NumUpDwn_Cnfg_RbwRfrsh.Value, Int32)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_RbwRfrsh_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_RbwRfrsh.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_RbwRfrsh.Value = CDec(TrckBr_Cnfg_RbwRfrsh.Value)
        End If
    End Sub

    ''' <summary>
    ''' A one-to-one sync for the ping period, with the same range rule.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_PingPeriod_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_PingPeriod.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_PingPeriod.Value = CType(NumUpDwn_Cnfg_PingPeriod.Value, Int32)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_PingPeriod_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_PingPeriod.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_PingPeriod.Value = CDec(TrckBr_Cnfg_PingPeriod.Value)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the ECU type list from the array matching the brand text exactly as shown in the
    ''' combo. Any text not listed, including no selection, falls to Case Else and loads
    ''' J1939EngineTypeStr. Adding a brand to the combo needs a new Case, or it silently gets the
    ''' default list.
    ''' </summary>
    Private Sub CmbBx_EngBrnd_J1939_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CmbBx_EngBrnd_J1939.SelectedIndexChanged
        If AllEvntEnb Then
            Dim EBrnd As String = CType(CmbBx_EngBrnd_J1939.SelectedItem, String)
            ' Clearing first stops the previous brand's types from piling up, since AddRange
            ' appends.
            CmbBx_EcuTyp_J1939.Items.Clear()
            Select Case EBrnd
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
            ' Selects the first type after each reload; an empty array would leave no item 0, and
            ' the assignment would throw ArgumentOutOfRangeException.
            CmbBx_EcuTyp_J1939.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Index 0 passes False to ExrcsWeekEnable and any other index passes True, so the position of
    ''' the first combo entry carries meaning.
    ''' </summary>
    Private Sub CmbBx_Cnfg_MdExrPrd_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CmbBx_Cnfg_MdExrPrd.SelectedIndexChanged
        If AllEvntEnb Then
            If CmbBx_Cnfg_MdExrPrd.SelectedIndex = 0 Then
                ExrcsWeekEnable(False)
            Else
                ExrcsWeekEnable(True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps the four genset limits in strict order: low shutdown, low warning, high warning, high
    ''' shutdown. Each branch writes its own TrackBar in tenths, then pushes any neighbour that is
    ''' now out of order. Each push re-enters this handler for that neighbour, so the corrections
    ''' cascade before the next check reads its value.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnVltLim_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_GnHVltWrn.ValueChanged, NumUpDwn_Cnfg_GnLVltWrn.ValueChanged, NumUpDwn_Cnfg_GnHVltShd.ValueChanged, NumUpDwn_Cnfg_GnLVltShd.ValueChanged
        If AllEvntEnb Then
            Dim ActnWrkNum As Windows.Forms.NumericUpDown
            Dim ActnNum As Double
            Dim ActnNumStr As String

            ActnWrkNum = CType(sender, Windows.Forms.NumericUpDown)
            ActnNum = CDbl(ActnWrkNum.Value)
            ActnNumStr = ActnWrkNum.Name

            If ActnNumStr = "NumUpDwn_Cnfg_GnLVltShd" Then
                TrckBr_Cnfg_GnLVltShd.Value = CInt(ActnNum * 10)
                ' Example: with low warning 240, high warning 260 and high shutdown 270, raising
                ' low shutdown to 265 sets low warning to 265.1. Its re-entry sets high warning to
                ' 265.2, which re-enters again and finds order intact. Back here, the checks on
                ' high warning and high shutdown both pass, leaving 265, 265.1, 265.2, 270.
                If ActnNum >= CDbl(NumUpDwn_Cnfg_GnLVltWrn.Value) Then NumUpDwn_Cnfg_GnLVltWrn.Value = CDec(ActnNum + 0.1)
                ' The +0.2 and +0.3 offsets apply only when the earlier cascade did not already
                ' move that limit, because these checks read the values after any re-entry.
                If ActnNum >= CDbl(NumUpDwn_Cnfg_GnHVltWrn.Value) Then NumUpDwn_Cnfg_GnHVltWrn.Value = CDec(ActnNum + 0.2)
                If ActnNum >= CDbl(NumUpDwn_Cnfg_GnHVltShd.Value) Then NumUpDwn_Cnfg_GnHVltShd.Value = CDec(ActnNum + 0.3)
                GensVoltLimLblSet(0)
            ElseIf ActnNumStr = "NumUpDwn_Cnfg_GnLVltWrn" Then
                TrckBr_Cnfg_GnLVltWrn.Value = CInt(ActnNum * 10)
                If ActnNum >= CDbl(NumUpDwn_Cnfg_GnHVltWrn.Value) Then NumUpDwn_Cnfg_GnHVltWrn.Value = CDec(ActnNum + 0.1)
                If ActnNum >= CDbl(NumUpDwn_Cnfg_GnHVltShd.Value) Then NumUpDwn_Cnfg_GnHVltShd.Value = CDec(ActnNum + 0.2)
                ' A low-warning change can push in both directions: up onto the high limits and
                ' down onto low shutdown, each by 0.1 steps.
                If ActnNum <= CDbl(NumUpDwn_Cnfg_GnLVltShd.Value) Then NumUpDwn_Cnfg_GnLVltShd.Value = CDec(ActnNum - 0.1)
                GensVoltLimLblSet(1)
            ElseIf ActnNumStr = "NumUpDwn_Cnfg_GnHVltWrn" Then
                TrckBr_Cnfg_GnHVltWrn.Value = CInt(ActnNum * 10)
                If ActnNum >= CDbl(NumUpDwn_Cnfg_GnHVltShd.Value) Then NumUpDwn_Cnfg_GnHVltShd.Value = CDec(ActnNum + 0.1)
                If ActnNum <= CDbl(NumUpDwn_Cnfg_GnLVltWrn.Value) Then NumUpDwn_Cnfg_GnLVltWrn.Value = CDec(ActnNum - 0.1)
                ' When high warning drops to or below low shutdown, the low-warning cascade from
                ' the previous line will usually have moved low shutdown already, so this check
                ' often finds order restored.
                If ActnNum <= CDbl(NumUpDwn_Cnfg_GnLVltShd.Value) Then NumUpDwn_Cnfg_GnLVltShd.Value = CDec(ActnNum - 0.2)
                GensVoltLimLblSet(2)
            ElseIf ActnNumStr = "NumUpDwn_Cnfg_GnHVltShd" Then
                TrckBr_Cnfg_GnHVltShd.Value = CInt(ActnNum * 10)
                ' Lowering high shutdown pushes the three lower limits down in 0.1, 0.2 and 0.3
                ' steps, mirroring the low-shutdown branch.
                If ActnNum <= CDbl(NumUpDwn_Cnfg_GnHVltWrn.Value) Then NumUpDwn_Cnfg_GnHVltWrn.Value = CDec(ActnNum - 0.1)
                If ActnNum <= CDbl(NumUpDwn_Cnfg_GnLVltWrn.Value) Then NumUpDwn_Cnfg_GnLVltWrn.Value = CDec(ActnNum - 0.2)
                If ActnNum <= CDbl(NumUpDwn_Cnfg_GnLVltShd.Value) Then NumUpDwn_Cnfg_GnLVltShd.Value = CDec(ActnNum - 0.3)
                GensVoltLimLblSet(3)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Slider-side counterpart for the four genset limits. Each box assignment re-enters the
    ''' handler above, which applies the ordering; the label call here then runs again for the same
    ''' index.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnVltLim_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_GnLVltWrn.Scroll, TrckBr_Cnfg_GnLVltShd.Scroll, TrckBr_Cnfg_GnHVltWrn.Scroll, TrckBr_Cnfg_GnHVltShd.Scroll
        If AllEvntEnb Then
            Dim ActnWrkNum As Windows.Forms.TrackBar
            Dim ActnNum As Double
            Dim ActnNumStr As String

            ActnWrkNum = CType(sender, Windows.Forms.TrackBar)
            ActnNum = CDbl(ActnWrkNum.Value)
            ActnNumStr = ActnWrkNum.Name

            If ActnNumStr = "TrckBr_Cnfg_GnLVltShd" Then
                NumUpDwn_Cnfg_GnLVltShd.Value = CDec(ActnNum / 10)
                GensVoltLimLblSet(0)
            ElseIf ActnNumStr = "TrckBr_Cnfg_GnLVltWrn" Then
                NumUpDwn_Cnfg_GnLVltWrn.Value = CDec(ActnNum / 10)
                GensVoltLimLblSet(1)
            ElseIf ActnNumStr = "TrckBr_Cnfg_GnHVltWrn" Then
                NumUpDwn_Cnfg_GnHVltWrn.Value = CDec(ActnNum / 10)
                GensVoltLimLblSet(2)
            ElseIf ActnNumStr = "TrckBr_Cnfg_GnHVltShd" Then
                NumUpDwn_Cnfg_GnHVltShd.Value = CDec(ActnNum / 10)
                GensVoltLimLblSet(3)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The genset voltage failure timer is mirrored into NumUpDwn_Cnfg_GnVltFl_Tmr using a
    ''' one-to-one scale.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnVltFlTmr_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_GnVltFlTmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnVltFlTmr.Value = CType(NumUpDwn_Cnfg_GnVltFlTmr.Value, Int32)
            NumUpDwn_Cnfg_GnVltFl_Tmr.Value = NumUpDwn_Cnfg_GnVltFlTmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnVltFlTmr_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_GnVltFlTmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnVltFlTmr.Value = CDec(TrckBr_Cnfg_GnVltFlTmr.Value)
            NumUpDwn_Cnfg_GnVltFl_Tmr.Value = CDec(TrckBr_Cnfg_GnVltFlTmr.Value)
        End If
    End Sub

    ''' <summary>
    ''' The unbalance voltage is held in tenths on the TrackBar, e.g. 12.5 becomes 125; it has no
    ''' label or ordering logic.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnUnBlVlt_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_GnUnBlVlt.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnUnBlVlt.Value = CInt(NumUpDwn_Cnfg_GnUnBlVlt.Value * 10)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnUnBlVlt_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_GnUnBlVlt.Scroll
        If AllEvntEnb Then
            ' Decimal division restores the tenth, e.g. 125 becomes 12.5.
            NumUpDwn_Cnfg_GnUnBlVlt.Value = CDec(TrckBr_Cnfg_GnUnBlVlt.Value) / 10
        End If
    End Sub

End Class
End Namespace
