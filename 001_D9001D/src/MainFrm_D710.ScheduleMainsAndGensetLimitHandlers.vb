' Keeps pairs of configuration controls on the form in step. Each spin box and its track bar
' mirror one another, and for voltage and frequency the track bar holds ten times the spin box
' value, so one decimal place maps to one tick. Every handler first checks AllEvntEnb and does
' nothing when it is False, so controls can be filled without mirroring, clamping or label
' updates. Limit handlers keep low and high limits strictly ordered by pushing a crossed neighbour
' past the new value, and because setting a NumericUpDown's Value raises its ValueChanged, those
' pushes cascade back through the same handler. Other handlers fill the J1939 ECU type list from
' the chosen engine brand, set or clear a whole day of the weekly schedule, and switch
' exercise-week controls on or off.
Imports System.IO.File
Imports System.IO.StringReader
Imports System.Net.Mail

Namespace D9001D
Partial Public Class MainFrm_D710
    Inherits System.Windows.Forms.Form

#Region "Form Objects Event Code"

#Region "Comm. Class Event Code"

#Region "Site Configuration Tab Event Code"

#Region "Weekly Schedule"

    ''' <summary>
    ''' Unchecks indexes 0 to 23 of the Friday schedule list. SetItemChecked throws if the list
    ''' holds fewer than 24 items, so every day list needs at least that many; the same loop repeats
    ''' for the day buttons below.
    ''' </summary>
    Private Sub Btn_Schdl_FriAllOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_FriAllOff.Click
        If (AllEvntEnb) Then
            For i As Integer = 0 To 23
                ChckdLBx_Cnfg_WklySch_Fri.SetItemChecked(i, False)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Checks indexes 0 to 23 of the Saturday list, leaving any item past index 23 as it was.
    ''' </summary>
    Private Sub Btn_Schdl_SatAllOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_SatAllOn.Click
        If (AllEvntEnb) Then
            For i As Integer = 0 To 23
                ChckdLBx_Cnfg_WklySch_Sat.SetItemChecked(i, True)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Clears the same 24 Saturday indexes; like the other day buttons, it acts only while
    ''' AllEvntEnb is True.
    ''' </summary>
    Private Sub Btn_Schdl_SatAllOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_SatAllOff.Click
        If (AllEvntEnb) Then
            For i As Integer = 0 To 23
                ChckdLBx_Cnfg_WklySch_Sat.SetItemChecked(i, False)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Checks indexes 0 to 23 of the Sunday list.
    ''' </summary>
    Private Sub Btn_Schdl_SunAllOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_SunAllOn.Click
        If (AllEvntEnb) Then
            For i As Integer = 0 To 23
                ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked(i, True)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Clears indexes 0 to 23 of the Sunday list.
    ''' </summary>
    Private Sub Btn_Schdl_SunAllOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_SunAllOff.Click
        If (AllEvntEnb) Then
            For i As Integer = 0 To 23
                ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked(i, False)
            Next
        End If
    End Sub

#End Region

#Region "Mains Voltage Limits"

    ''' <summary>
    ''' Handles both mains voltage spin boxes, told apart by control Name, so renaming either
    ''' control in the designer stops its Case from matching. The spin box value is the master, and
    ''' its track bar is driven from it, scaled by ten.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_VltLim_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_MnLVltLim.ValueChanged, NumUpDwn_Cnfg_MnHVltLim.ValueChanged
        If (AllEvntEnb) Then
            Dim objTemp As NumericUpDown = CType(sender, NumericUpDown)
            Dim sValue As Double = Convert.ToDouble(objTemp.Value)

            Select Case objTemp.Name
                Case "NumUpDwn_Cnfg_MnLVltLim"         '<= Mains Low Voltage Limit
                    ' CInt rounds to the nearest integer, so a Double such as 230.1 * 10 that
                    ' lands slightly off 2301 still gives 2301 rather than being truncated.
                    ' TrackBar.Value throws outside Minimum..Maximum, so the track bar range must
                    ' be ten times the spin box range.
                    TrckBr_Cnfg_MnLVltLim.Value = CInt(sValue * 10)
                    ' Keeps low strictly below high. Example: high is 239.5 and low is raised to
                    ' 240.0, so high becomes 240.1. That assignment raises ValueChanged for the
                    ' high box and re-enters this method in the other Case, which moves its track
                    ' bar to 2401 and leaves low alone, since 240.1 is above 240.0.
                    If (sValue >= CDbl(NumUpDwn_Cnfg_MnHVltLim.Value)) Then
                        NumUpDwn_Cnfg_MnHVltLim.Value = CDec(sValue + CDec(0.1))
                    End If
                    ' Labels 0 and 2 are both refreshed here. Label 2 is also refreshed by the
                    ' drop handler, so it follows both the low limit and the drop value.
                    MainsVoltLimLblSet(0)
                    MainsVoltLimLblSet(2)

                ' Mirror of the low case: a high value at or below low pushes low to 0.1 under it.
                ' That re-enters this method for the low box, which in turn refreshes labels 0 and
                ' 2.
                Case "NumUpDwn_Cnfg_MnHVltLim"         '<= Mains High Voltage Limit
                    TrckBr_Cnfg_MnHVltLim.Value = CInt(sValue * 10)
                    If (sValue <= CDbl(NumUpDwn_Cnfg_MnLVltLim.Value)) Then
                        NumUpDwn_Cnfg_MnLVltLim.Value = CDec(sValue - CDec(0.1))
                    End If
                    MainsVoltLimLblSet(1)

            End Select
        End If
    End Sub

    ''' <summary>
    ''' Runs only on user moves, since a TrackBar raises Scroll for mouse and keyboard moves but not
    ''' when Value is set in code. Because of that, the spin box handler's writes to the track bars
    ''' never loop back here.
    ''' </summary>
    Private Sub TrckBr_Cnfg_VltLim_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_MnLVltLim.Scroll, TrckBr_Cnfg_MnHVltLim.Scroll
        If (AllEvntEnb) Then
            Dim objTemp As TrackBar = CType(sender, TrackBar)
            Dim iValue As Double = Convert.ToDouble(objTemp.Value)

            Select Case objTemp.Name
                Case "TrckBr_Cnfg_MnLVltLim"             '<= Mains Low Voltage Limit
                    ' When the value differs, writing the spin box raises its ValueChanged. That
                    ' rewrites this track bar with the same value, applies the ordering check and
                    ' calls MainsVoltLimLblSet, so the label calls below repeat that work.
                    ' Example: tick 2305 becomes 230.5.
                    NumUpDwn_Cnfg_MnLVltLim.Value = CDec(iValue / 10)
                    MainsVoltLimLblSet(0)
                    MainsVoltLimLblSet(2)

                Case "TrckBr_Cnfg_MnHVltLim"             '<= Mains High Voltage Limit
                    NumUpDwn_Cnfg_MnHVltLim.Value = CDec(iValue / 10)
                    MainsVoltLimLblSet(1)

            End Select
        End If
    End Sub

    ''' <summary>
    ''' The drop value uses the same ten-to-one scale as the limits, and of the labels it refreshes
    ''' only label 2.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MnVltDrp_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_MnVltDrp.ValueChanged
        If (AllEvntEnb) Then
            TrckBr_Cnfg_MnVltDrp.Value = CInt(NumUpDwn_Cnfg_MnVltDrp.Value * 10)
            MainsVoltLimLblSet(2)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_MnVltDrp_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_MnVltDrp.Scroll
        If (AllEvntEnb) Then
            ' Decimal division by 10 is exact, so tick 57 gives 5.7 with no rounding.
            NumUpDwn_Cnfg_MnVltDrp.Value = CDec(TrckBr_Cnfg_MnVltDrp.Value) / 10
            MainsVoltLimLblSet(2)
        End If
    End Sub

    ''' <summary>
    ''' The failure timer has no scaling: the track bar holds whole units. The value is also copied
    ''' unchanged into NumUpDwn_Cnfg_MnVltFl_Tmr so both spin boxes show the same setting.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MnVltFl_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_MnVltFl.ValueChanged
        If (AllEvntEnb) Then
            ' If the spin box allows decimals, CInt rounds half to even, so 2.5 becomes 2.
            TrckBr_Cnfg_MnVltFl.Value = CInt(NumUpDwn_Cnfg_MnVltFl.Value)
            NumUpDwn_Cnfg_MnVltFl_Tmr.Value = NumUpDwn_Cnfg_MnVltFl.Value
        End If
    End Sub

    ''' <summary>
    ''' Scroll-side copy of the same trio. The spin box write raises its ValueChanged, which repeats
    ''' both assignments with equal values.
    ''' </summary>
    Private Sub TrckBr_Cnfg_MnVltFl_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_MnVltFl.Scroll
        If (AllEvntEnb) Then
            NumUpDwn_Cnfg_MnVltFl.Value = CDec(TrckBr_Cnfg_MnVltFl.Value)
            NumUpDwn_Cnfg_MnVltFl_Tmr.Value = CDec(TrckBr_Cnfg_MnVltFl.Value)
        End If
    End Sub

#End Region

#Region "Mains Frequency Limits"

    ''' <summary>
    ''' Frequency limits follow the mains voltage scheme: ten ticks per unit, low kept 0.1 below
    ''' high, and a cross-push that re-enters this handler for the other box. Example: low set to
    ''' 50.5 while high is 50.2 moves high to 50.6 and its track bar to 506.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MnFrqLim_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FrqLLim.ValueChanged, NumUpDwn_Cnfg_FrqHLim.ValueChanged
        If (AllEvntEnb) Then
            Dim objTemp As NumericUpDown = CType(sender, NumericUpDown)
            Dim sValue As Double = Convert.ToDouble(objTemp.Value)

            Select Case objTemp.Name
                Case "NumUpDwn_Cnfg_FrqLLim"        '<= Mains Low Frequency Limit
                    TrckBr_Cnfg_FrqLLim.Value = CInt(sValue * 10)
                    If (sValue >= CDbl(NumUpDwn_Cnfg_FrqHLim.Value)) Then
                        NumUpDwn_Cnfg_FrqHLim.Value = CDec(sValue + CDec(0.1))
                    End If
                    ' Only label 0 is refreshed here, whereas the voltage low case also refreshes
                    ' label 2.
                    MainsFrqLimLblSet(0)

                Case "NumUpDwn_Cnfg_FrqHLim"        '<= Mains High Frequency Limit
                    TrckBr_Cnfg_FrqHLim.Value = CInt(sValue * 10)
                    If (sValue <= CDbl(NumUpDwn_Cnfg_FrqLLim.Value)) Then
                        NumUpDwn_Cnfg_FrqLLim.Value = CDec(sValue - CDec(0.1))
                    End If
                    MainsFrqLimLblSet(1)

            End Select
        End If
    End Sub

    ''' <summary>
    ''' User scrolling only. Dividing the integer tick by 10 gives at most one decimal place, so no
    ''' rounding is involved.
    ''' </summary>
    Private Sub TrckBr_Cnfg_MnFrqLim_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FrqLLim.Scroll, TrckBr_Cnfg_FrqHLim.Scroll
        If (AllEvntEnb) Then
            Dim objTemp As TrackBar = CType(sender, TrackBar)
            Dim iValue As Double = Convert.ToDouble(objTemp.Value)

            Select Case objTemp.Name
                Case "TrckBr_Cnfg_FrqLLim"        '<= Mains Low Frequency Limit
                    NumUpDwn_Cnfg_FrqLLim.Value = CDec(iValue / 10)
                    MainsFrqLimLblSet(0)

                Case "TrckBr_Cnfg_FrqHLim"        '<= Mains High Frequency Limit
                    NumUpDwn_Cnfg_FrqHLim.Value = CDec(iValue / 10)
                    MainsFrqLimLblSet(1)

            End Select
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the frequency failure timer, one to one, into its track bar and into
    ''' NumUpDwn_Cnfg_MnFrqFl_Tmr.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FrqFlTmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FrqFlTmr.ValueChanged
        If (AllEvntEnb) Then
            TrckBr_Cnfg_FrqFlTmr.Value = CInt(NumUpDwn_Cnfg_FrqFlTmr.Value)
            NumUpDwn_Cnfg_MnFrqFl_Tmr.Value = NumUpDwn_Cnfg_FrqFlTmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Scroll-side copy; the spin box write re-enters the handler above with equal values.
    ''' </summary>
    Private Sub TrckBr_Cnfg_FrqFlTmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FrqFlTmr.Scroll
        If (AllEvntEnb) Then
            NumUpDwn_Cnfg_FrqFlTmr.Value = CDec(TrckBr_Cnfg_FrqFlTmr.Value)
            NumUpDwn_Cnfg_MnFrqFl_Tmr.Value = CDec(TrckBr_Cnfg_FrqFlTmr.Value)
        End If
    End Sub

#End Region

#Region "Web Page Refresh Time"

    ''' <summary>
    ''' The refresh time uses a one-to-one scale, with no ordering rule and no label, unlike the
    ''' limit pairs.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_WebRfrsh_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_WebRfrsh.ValueChanged
        If (AllEvntEnb) Then
            TrckBr_Cnfg_WebRfrsh.Value = CInt(NumUpDwn_Cnfg_WebRfrsh.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_WebRfrsh_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_WebRfrsh.Scroll
        If (AllEvntEnb) Then
            NumUpDwn_Cnfg_WebRfrsh.Value = CDec(TrckBr_Cnfg_WebRfrsh.Value)
        End If
    End Sub

#End Region

#Region "Event Log Refresh Time"

    ''' <summary>
    ''' Same one-to-one pairing as the web refresh time.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_RbwRfrsh_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_RbwRfrsh.ValueChanged
        If (AllEvntEnb) Then
            TrckBr_Cnfg_RbwRfrsh.Value = CInt(NumUpDwn_Cnfg_RbwRfrsh.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_RbwRfrsh_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_RbwRfrsh.Scroll
        If (AllEvntEnb) Then
            NumUpDwn_Cnfg_RbwRfrsh.Value = CDec(TrckBr_Cnfg_RbwRfrsh.Value)
        End If
    End Sub

#End Region

#Region "Mobile Ping Period"

    ''' <summary>
    ''' Same one-to-one pairing; no other control is touched by these two handlers.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_PingPeriod_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_PingPeriod.ValueChanged
        If (AllEvntEnb) Then
            TrckBr_Cnfg_PingPeriod.Value = CInt(NumUpDwn_Cnfg_PingPeriod.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_PingPeriod_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_PingPeriod.Scroll
        If (AllEvntEnb) Then
            NumUpDwn_Cnfg_PingPeriod.Value = CDec(TrckBr_Cnfg_PingPeriod.Value)
        End If
    End Sub

#End Region

#End Region

#Region "Engine Configuration Tab Event Code"

#Region "Engine J1939 Brand"

    ''' <summary>
    ''' Rebuilds the ECU type list from the chosen brand. The list is cleared first, so entries from
    ''' the previous brand never remain.
    ''' </summary>
    Private Sub CmbBx_EngBrnd_J1939_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_EngBrnd_J1939.SelectedIndexChanged
        If (AllEvntEnb) Then
            ' If nothing is selected this gives Nothing, which matches no brand string and so
            ' falls to Case Else.
            Dim strEngBrnd As String = CType(CmbBx_EngBrnd_J1939.SelectedItem, String)

            CmbBx_EcuTyp_J1939.Items.Clear()

            ' Brand text must equal the item text exactly, including punctuation such as
            ' "MTU/MDEC" and "C.Greaves". A brand added to the combo without a Case here gets the
            ' generic list.
            Select Case strEngBrnd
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

                ' Wildcat is served by J1939ZenithStr. The array name and the brand text differ,
                ' so trace this entry by its Case string.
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

                ' Fallback for any unmatched or missing brand.
                Case Else
                    CmbBx_EcuTyp_J1939.Items.AddRange(J1939EngineTypeStr)

            End Select

            ' Selecting index 0 throws if the chosen array is empty, so every brand array needs at
            ' least one entry. This assignment also raises the ECU combo's own
            ' SelectedIndexChanged.
            CmbBx_EcuTyp_J1939.SelectedIndex = 0
        End If
    End Sub

#End Region

#End Region

#Region "Weekly Exercise Config Code"

    ''' <summary>
    ''' Index 0 turns the week controls off. Any other index, including -1 when the combo has no
    ''' selection, turns them on.
    ''' </summary>
    Private Sub CmbBx_Cnfg_MdExrPrd_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Cnfg_MdExrPrd.SelectedIndexChanged
        If (AllEvntEnb) Then
            If (CmbBx_Cnfg_MdExrPrd.SelectedIndex = 0) Then
                ExrcsWeekEnable(False)
            Else
                ExrcsWeekEnable(True)
            End If
        End If
    End Sub

#End Region

#End Region

#Region "Generator Configuration Tab Event Code"

#Region "Generator Voltage Limits"

    ''' <summary>
    ''' The four generator voltage limits are kept in the order low shutdown &lt; low warning &lt;
    ''' high warning &lt; high shutdown. When one box changes, each box on the wrong side is pushed
    ''' past it by 0.1 per step of distance in that order. Each push re-enters this handler for the
    ''' pushed box, which then enforces its own neighbours.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnVltLim_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLVltShd.ValueChanged, NumUpDwn_Cnfg_GnHVltShd.ValueChanged, NumUpDwn_Cnfg_GnLVltWrn.ValueChanged, NumUpDwn_Cnfg_GnHVltWrn.ValueChanged
        If (AllEvntEnb) Then
            Dim objTemp As NumericUpDown = CType(sender, NumericUpDown)
            Dim sValue As Double = Convert.ToDouble(objTemp.Value)

            Select Case objTemp.Name
                Case "NumUpDwn_Cnfg_GnLVltShd"                              '<= Low Voltage Shutdown
                    TrckBr_Cnfg_GnLVltShd.Value = CInt(sValue * 10)
                    ' Checks run nearest neighbour first, so the re-entrant call often settles the
                    ' farther limits before the later checks see them. Example: the other limits
                    ' are 220, 250 and 260, and low shutdown is set to 255. Low warning becomes
                    ' 255.1, and its re-entry pushes high warning to 255.2. Back here, 255 is
                    ' already below 255.2 and 260, so the +0.2 and +0.3 pushes never run.
                    If (sValue >= CDbl(NumUpDwn_Cnfg_GnLVltWrn.Value)) Then
                        NumUpDwn_Cnfg_GnLVltWrn.Value = CDec(sValue + CDec(0.1))
                    End If
                    If (sValue >= CDbl(NumUpDwn_Cnfg_GnHVltWrn.Value)) Then
                        NumUpDwn_Cnfg_GnHVltWrn.Value = CDec(sValue + CDec(0.2))
                    End If
                    If (sValue >= CDbl(NumUpDwn_Cnfg_GnHVltShd.Value)) Then
                        NumUpDwn_Cnfg_GnHVltShd.Value = CDec(sValue + CDec(0.3))
                    End If
                    GensVoltLimLblSet(0)

                ' Low warning sits second in the order, so it pushes both upper limits up and low
                ' shutdown down.
                Case "NumUpDwn_Cnfg_GnLVltWrn"                              '<= Low Voltage Warning
                    TrckBr_Cnfg_GnLVltWrn.Value = CInt(sValue * 10)
                    If (sValue >= CDbl(NumUpDwn_Cnfg_GnHVltWrn.Value)) Then
                        NumUpDwn_Cnfg_GnHVltWrn.Value = CDec(sValue + CDec(0.1))
                    End If
                    If (sValue >= CDbl(NumUpDwn_Cnfg_GnHVltShd.Value)) Then
                        NumUpDwn_Cnfg_GnHVltShd.Value = CDec(sValue + CDec(0.2))
                    End If
                    If (sValue <= CDbl(NumUpDwn_Cnfg_GnLVltShd.Value)) Then
                        NumUpDwn_Cnfg_GnLVltShd.Value = CDec(sValue - CDec(0.1))
                    End If
                    GensVoltLimLblSet(1)

                ' High warning pushes high shutdown up by 0.1, and pushes the low warning and low
                ' shutdown down by 0.1 and 0.2 when each check fires.
                Case "NumUpDwn_Cnfg_GnHVltWrn"                              '<= High Voltage Warning
                    TrckBr_Cnfg_GnHVltWrn.Value = CInt(sValue * 10)
                    If (sValue >= CDbl(NumUpDwn_Cnfg_GnHVltShd.Value)) Then
                        NumUpDwn_Cnfg_GnHVltShd.Value = CDec(sValue + CDec(0.1))
                    End If
                    If (sValue <= CDbl(NumUpDwn_Cnfg_GnLVltWrn.Value)) Then
                        NumUpDwn_Cnfg_GnLVltWrn.Value = CDec(sValue - CDec(0.1))
                    End If
                    If (sValue <= CDbl(NumUpDwn_Cnfg_GnLVltShd.Value)) Then
                        NumUpDwn_Cnfg_GnLVltShd.Value = CDec(sValue - CDec(0.2))
                    End If
                    GensVoltLimLblSet(2)

                ' High shutdown is at the top of the order, so any lower limit at or above the new
                ' value is pushed below it by 0.1, 0.2 or 0.3. Example: high warning is 240 and
                ' high shutdown is lowered to 235, which sets high warning to 234.9.
                Case "NumUpDwn_Cnfg_GnHVltShd"                              '<= High Voltage Shutdown
                    TrckBr_Cnfg_GnHVltShd.Value = CInt(sValue * 10)
                    If (sValue <= CDbl(NumUpDwn_Cnfg_GnHVltWrn.Value)) Then
                        NumUpDwn_Cnfg_GnHVltWrn.Value = CDec(sValue - CDec(0.1))
                    End If
                    If (sValue <= CDbl(NumUpDwn_Cnfg_GnLVltWrn.Value)) Then
                        NumUpDwn_Cnfg_GnLVltWrn.Value = CDec(sValue - CDec(0.2))
                    End If
                    If (sValue <= CDbl(NumUpDwn_Cnfg_GnLVltShd.Value)) Then
                        NumUpDwn_Cnfg_GnLVltShd.Value = CDec(sValue - CDec(0.3))
                    End If
                    GensVoltLimLblSet(3)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Scroll path, for user moves only. Each case writes its spin box, whose ValueChanged then
    ''' applies the ordering pushes. Dragging one track bar can therefore move the other three boxes
    ''' and, through their ValueChanged, their track bars too.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnVltLim_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnLVltShd.Scroll, TrckBr_Cnfg_GnLVltWrn.Scroll, TrckBr_Cnfg_GnHVltWrn.Scroll, TrckBr_Cnfg_GnHVltShd.Scroll
        If (AllEvntEnb) Then
            Dim objTemp As TrackBar = CType(sender, TrackBar)
            Dim iValue As Double = Convert.ToDouble(objTemp.Value)

            Select Case objTemp.Name
                Case "TrckBr_Cnfg_GnLVltShd"            '<= Low Voltage Shutdown
                    NumUpDwn_Cnfg_GnLVltShd.Value = CDec(iValue / 10)
                    GensVoltLimLblSet(0)

                Case "TrckBr_Cnfg_GnLVltWrn"            '<= Low Voltage Warning
                    NumUpDwn_Cnfg_GnLVltWrn.Value = CDec(iValue / 10)
                    GensVoltLimLblSet(1)

                Case "TrckBr_Cnfg_GnHVltWrn"            '<= High Voltage Warning
                    NumUpDwn_Cnfg_GnHVltWrn.Value = CDec(iValue / 10)
                    GensVoltLimLblSet(2)

                Case "TrckBr_Cnfg_GnHVltShd"            '<= High Voltage Shutdown
                    NumUpDwn_Cnfg_GnHVltShd.Value = CDec(iValue / 10)
                    GensVoltLimLblSet(3)

            End Select
        End If
    End Sub

    ''' <summary>
    ''' Generator voltage failure timer, mirrored one to one into its track bar and into
    ''' NumUpDwn_Cnfg_GnVltFl_Tmr.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnVltFlTmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnVltFlTmr.ValueChanged
        If (AllEvntEnb) Then
            TrckBr_Cnfg_GnVltFlTmr.Value = CInt(NumUpDwn_Cnfg_GnVltFlTmr.Value)
            NumUpDwn_Cnfg_GnVltFl_Tmr.Value = NumUpDwn_Cnfg_GnVltFlTmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Scroll-side copy; the spin box write re-enters the handler above with equal values.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnVltFlTmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnVltFlTmr.Scroll
        If (AllEvntEnb) Then
            NumUpDwn_Cnfg_GnVltFlTmr.Value = CDec(TrckBr_Cnfg_GnVltFlTmr.Value)
            NumUpDwn_Cnfg_GnVltFl_Tmr.Value = CDec(TrckBr_Cnfg_GnVltFlTmr.Value)
        End If
    End Sub

    ''' <summary>
    ''' Uses the ten-to-one scale but has no ordering rule and refreshes no label.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnUnBlVlt_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnUnBlVlt.ValueChanged
        If (AllEvntEnb) Then
            TrckBr_Cnfg_GnUnBlVlt.Value = CInt(NumUpDwn_Cnfg_GnUnBlVlt.Value * 10)
        End If
    End Sub

    ''' <summary>
    ''' Example: tick 105 gives 10.5 through exact decimal division.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnUnBlVlt_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnUnBlVlt.Scroll
        If (AllEvntEnb) Then
            NumUpDwn_Cnfg_GnUnBlVlt.Value = CDec(TrckBr_Cnfg_GnUnBlVlt.Value) / 10
        End If
    End Sub

#End Region

#Region "Generator Frequency Limits"

    ''' <summary>
    ''' Generator frequency limits keep the same four-way order and push offsets as the voltage
    ''' limits, with ten ticks per unit on every track bar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnFrqLim_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLFrqShd.ValueChanged, NumUpDwn_Cnfg_GnHFrqShd.ValueChanged, NumUpDwn_Cnfg_GnLFrqWrn.ValueChanged, NumUpDwn_Cnfg_GnHFrqWrn.ValueChanged
        If (AllEvntEnb) Then
            Dim objTemp As NumericUpDown = CType(sender, NumericUpDown)
            Dim sValue As Double = Convert.ToDouble(objTemp.Value)

            Select Case objTemp.Name
                Case "NumUpDwn_Cnfg_GnLFrqShd"                          '<= Low Frequency Shutdown
                    TrckBr_Cnfg_GnLFrqShd.Value = CInt(sValue * 10)
                    ' Example: low warning is 47.0, high warning is 52.0, and low shutdown is
                    ' raised to 47.5. Low warning goes to 47.6, and its re-entry finds 47.6 below
                    ' 52.0 and above 47.5 and stops, so only one other box moves.
                    If (sValue >= CDbl(NumUpDwn_Cnfg_GnLFrqWrn.Value)) Then
                        NumUpDwn_Cnfg_GnLFrqWrn.Value = CDec(sValue + CDec(0.1))
                    End If
                    If (sValue >= CDbl(NumUpDwn_Cnfg_GnHFrqWrn.Value)) Then
                        NumUpDwn_Cnfg_GnHFrqWrn.Value = CDec(sValue + CDec(0.2))
                    End If
                    If (sValue >= CDbl(NumUpDwn_Cnfg_GnHFrqShd.Value)) Then
                        NumUpDwn_Cnfg_GnHFrqShd.Value = CDec(sValue + CDec(0.3))
                    End If
                    GensFrqLimLblSet(0)

                ' Second in the order: it pushes both high limits up and low shutdown down.
                Case "NumUpDwn_Cnfg_GnLFrqWrn"                          '<= Low Frequency Warning
                    TrckBr_Cnfg_GnLFrqWrn.Value = CInt(sValue * 10)
                    If (sValue >= CDbl(NumUpDwn_Cnfg_GnHFrqWrn.Value)) Then
                        NumUpDwn_Cnfg_GnHFrqWrn.Value = CDec(sValue + CDec(0.1))
                    End If
                    If (sValue >= CDbl(NumUpDwn_Cnfg_GnHFrqShd.Value)) Then
                        NumUpDwn_Cnfg_GnHFrqShd.Value = CDec(sValue + CDec(0.2))
                    End If
                    If (sValue <= CDbl(NumUpDwn_Cnfg_GnLFrqShd.Value)) Then
                        NumUpDwn_Cnfg_GnLFrqShd.Value = CDec(sValue - CDec(0.1))
                    End If
                    GensFrqLimLblSet(1)

                ' Third in the order: it pushes high shutdown up by 0.1 and the two low limits
                ' down by 0.1 and 0.2.
                Case "NumUpDwn_Cnfg_GnHFrqWrn"                          '<= High Frequency Warning
                    TrckBr_Cnfg_GnHFrqWrn.Value = CInt(sValue * 10)
                    If (sValue >= CDbl(NumUpDwn_Cnfg_GnHFrqShd.Value)) Then
                        NumUpDwn_Cnfg_GnHFrqShd.Value = CDec(sValue + CDec(0.1))
                    End If
                    If (sValue <= CDbl(NumUpDwn_Cnfg_GnLFrqWrn.Value)) Then
                        NumUpDwn_Cnfg_GnLFrqWrn.Value = CDec(sValue - CDec(0.1))
                    End If
                    If (sValue <= CDbl(NumUpDwn_Cnfg_GnLFrqShd.Value)) Then
                        NumUpDwn_Cnfg_GnLFrqShd.Value = CDec(sValue - CDec(0.2))
                    End If
                    GensFrqLimLblSet(2)

                ' Top of the order: the three lower limits are pushed below the new value by 0.1,
                ' 0.2 or 0.3 when they reach it.
                Case "NumUpDwn_Cnfg_GnHFrqShd"                          '<= High Frequency Shutdown
                    TrckBr_Cnfg_GnHFrqShd.Value = CInt(sValue * 10)
                    If (sValue <= CDbl(NumUpDwn_Cnfg_GnHFrqWrn.Value)) Then
                        NumUpDwn_Cnfg_GnHFrqWrn.Value = CDec(sValue - CDec(0.1))
                    End If
                    If (sValue <= CDbl(NumUpDwn_Cnfg_GnLFrqWrn.Value)) Then
                        NumUpDwn_Cnfg_GnLFrqWrn.Value = CDec(sValue - CDec(0.2))
                    End If
                    If (sValue <= CDbl(NumUpDwn_Cnfg_GnLFrqShd.Value)) Then
                        NumUpDwn_Cnfg_GnLFrqShd.Value = CDec(sValue - CDec(0.3))
                    End If
                    GensFrqLimLblSet(3)
            End Select
        End If
    End Sub

#End Region

#End Region

#End Region

End Class
End Namespace
