Imports System.Math
Imports System.IO.Ports
Imports DK.Math.Trig
Imports DK_MultiControls

Namespace D9001D
Partial Public Class MainFrm_D300MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Mains voltage limits keep low below high by at least 0.1. Each field is mirrored into its
    ''' trackbar in tenths.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_VltLim_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_MnHVltLim.ValueChanged, NumUpDwn_Cnfg_MnLVltLim.ValueChanged 'MAINS VOLTAGE LIMIT NUD

        Dim NUD As NumericUpDown 'DEFINE NumericUpDown
        Dim NUDVal As Double 'DEFINE VALUE OF Numeric up down

        ' While the flag is False nothing is mirrored or reordered. Whatever fills these controls
        ' during that time must set each trackbar and keep the limit order itself.
        If MBVariable.AllEvntEnb = True Then 'Update only if remote read from data logger has completed
            NUD = CType(sender, NumericUpDown)
            NUDVal = NUD.Value

            ' Controls are matched by their Name string. If a control is renamed in the designer,
            ' no case matches and the change is ignored without error.
            Select Case NUD.Name
                Case "NumUpDwn_Cnfg_MnLVltLim" 'IF CALLED BY NUMERICUPDOWN MAINS LOW VOLTAGE SHUTDOWN
                    ' The trackbar stores tenths as whole numbers, so its range must be ten times
                    ' the numeric range. Assigning the Double to the Integer Value rounds, so
                    ' 230.1 * 10 = 2301.0000000000002 still lands on 2301.
                    TrckBr_Cnfg_MnLVltLim.Value = NUDVal * 10 'SAME VALUE TO TRACKBAR
                    ' Setting the high field here re-enters this handler for that control. Its own
                    ' check then finds it already above the low value and stops.
                    If NUDVal >= NumUpDwn_Cnfg_MnHVltLim.Value Then NumUpDwn_Cnfg_MnHVltLim.Value = NUDVal + 0.1 'ENSURE ALWAYS HIGHER THAN LOW VOLTAGE SHUTDOWN
                    MainsVoltLimLblSet(0)
                    MainsVoltLimLblSet(2) 'UPDATE MAINS VOLTAGE HYSTERESIS ONCE MAINS LOW VOLTAGE SHUTDOWN IS CHANGED
                Case "NumUpDwn_Cnfg_MnHVltLim" 'IF CALLED BY NUMERICUPDOWN MAINS HIGH VOLTAGE SHUTDOWN 
                    TrckBr_Cnfg_MnHVltLim.Value = NUDVal * 10 'SAME VALUE TO TRACKBAR
                    If NUDVal <= NumUpDwn_Cnfg_MnLVltLim.Value Then NumUpDwn_Cnfg_MnLVltLim.Value = NUDVal - 0.1 'ENSURE ALWAYS LOWER THAN HIGH VOLTAGE SHUTDOWN
                    MainsVoltLimLblSet(1)
            End Select
        End If
    End Sub
    ''' <summary>
    ''' This is the trackbar path for the mains voltage pair. Ordering is done by the ValueChanged
    ''' handler that the assignment raises.
    ''' </summary>
    Private Sub TrckBr_Cnfg_VltLim_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_MnHVltLim.Scroll, TrckBr_Cnfg_MnLVltLim.Scroll 'MAINS VOLTAGE LIMIT TRACKBAR
        Dim TRKBR As TrackBar 'DEFINE TrackBar
        Dim TRKBRVal As Double 'DEFINE VALUE OF TrackBar

        If MBVariable.AllEvntEnb = True Then
            TRKBR = CType(sender, TrackBar)
            TRKBRVal = TRKBR.Value

            Select Case TRKBR.Name
                Case "TrckBr_Cnfg_MnLVltLim" 'IF CALLED BY TRACKBAR MAINS LOW VOLTAGE SHUTDOWN
                    ' Setting the numeric value raises its ValueChanged, which enforces the
                    ' low/high order and writes the trackbar back. A trackbar Value set from code
                    ' does not raise Scroll, so the two handlers do not loop.
                    NumUpDwn_Cnfg_MnLVltLim.Value = TRKBRVal / 10
                    MainsVoltLimLblSet(0)
                    MainsVoltLimLblSet(2) 'UPDATE MAINS VOLTAGE HYSTERESIS ONCE MAINS LOW VOLTAGE SHUTDOWN IS CHANGED
                Case "TrckBr_Cnfg_MnHVltLim" 'IF CALLED BY TRACKBAR MAINS HIGH VOLTAGE SHUTDOWN 
                    NumUpDwn_Cnfg_MnHVltLim.Value = TRKBRVal / 10
                    MainsVoltLimLblSet(1)
            End Select
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_MnVltDrp_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_MnVltDrp.ValueChanged 'MAINS VOLTAGE HYSTERESIS NUD
        If MBVariable.AllEvntEnb = True Then
            ' The hysteresis trackbar also holds tenths, so 1.5 becomes 15.
            TrckBr_Cnfg_MnVltDrp.Value = NumUpDwn_Cnfg_MnVltDrp.Value * 10
            MainsVoltLimLblSet(2)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_MnVltDrp_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_MnVltDrp.Scroll 'MAINS VOLTAGE HYSTERESIS TRACKBAR
        If MBVariable.AllEvntEnb = True Then
            ' CDec makes the division run in Decimal, so 15 gives exactly 1.5 with no Double
            ' rounding.
            NumUpDwn_Cnfg_MnVltDrp.Value = CDec(TrckBr_Cnfg_MnVltDrp.Value) / 10
            MainsVoltLimLblSet(2)
        End If
    End Sub
    ''' <summary>
    ''' The fail delay trackbar holds whole units. A second timer field elsewhere on the form is
    ''' kept equal to this one.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MnVltFl_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_MnVltFl.ValueChanged 'MAINS LOW VOLTAGE VOLTAGE FAIL TIME DELAY (DON'T TRIP THE GENERATORS WHEN MAINS VOLTAGE IS OUT OF LIMITS)
        If MBVariable.AllEvntEnb = True Then
            ' CInt rounds to the nearest whole number with ties going to even, so 2.5 gives 2 and
            ' 3.5 gives 4.
            TrckBr_Cnfg_MnVltFl.Value = CInt(NumUpDwn_Cnfg_MnVltFl.Value)
            NumUpDwn_Cnfg_MnVltFl_Tmr.Value = NumUpDwn_Cnfg_MnVltFl.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_MnVltFl_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_MnVltFl.Scroll 'MAINS LOW VOLTAGE VOLTAGE FAIL TIME DELAY (DON'T TRIP THE GENERATORS WHEN MAINS VOLTAGE IS OUT OF LIMITS)
        If MBVariable.AllEvntEnb = True Then
            ' Both fields are set straight from the trackbar. The first assignment also raises
            ' that field's ValueChanged, which writes the same values again.
            NumUpDwn_Cnfg_MnVltFl.Value = TrckBr_Cnfg_MnVltFl.Value
            NumUpDwn_Cnfg_MnVltFl_Tmr.Value = TrckBr_Cnfg_MnVltFl.Value
        End If
    End Sub
    ''' <summary>
    ''' Mains frequency limits follow the same rules as the mains voltage pair: low stays at least
    ''' 0.1 below high, and trackbars hold tenths.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MnFrqLim_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FrqHLim.ValueChanged, NumUpDwn_Cnfg_FrqLLim.ValueChanged 'MAINS FREQUENCY LIMIT NUD
        Dim NUD As NumericUpDown 'DEFINE NumericUpDown
        Dim NUDVal As Double 'DEFINE VALUE OF Numeric up down

        If MBVariable.AllEvntEnb = True Then
            NUD = CType(sender, NumericUpDown)
            NUDVal = NUD.Value

            Select Case NUD.Name
                Case "NumUpDwn_Cnfg_FrqLLim" 'IF CALLED BY NUMERICUPDOWN FREQUENCY VALUE LOW FREQUENCY SHUTDOWN
                    TrckBr_Cnfg_FrqLLim.Value = NUDVal * 10 'SAME VALUE TO TRACKBAR
                    If NUDVal >= NumUpDwn_Cnfg_FrqHLim.Value Then NumUpDwn_Cnfg_FrqHLim.Value = NUDVal + 0.1 'ENSURE ALWAYS HIGHER THAN LOW FREQUENCY SHUTDOWN
                    ' The label for the changed limit is refreshed only after any reordering
                    ' above, so it shows the final value.
                    MainsFrqLimLblSet(0)
                Case "NumUpDwn_Cnfg_FrqHLim" 'IF CALLED BY NUMERICUPDOWN FREQUENCY VALUE HIGH FREQUENCY SHUTDOWN 
                    TrckBr_Cnfg_FrqHLim.Value = NUDVal * 10 'SAME VALUE TO TRACKBAR
                    ' Mirror of the low-side rule. High set to 49.5 while low is 49.8 moves low to
                    ' 49.4.
                    If NUDVal <= NumUpDwn_Cnfg_FrqLLim.Value Then NumUpDwn_Cnfg_FrqLLim.Value = NUDVal - 0.1 'ENSURE ALWAYS LOWER THAN HIGH FREQUENCY SHUTDOWN
                    MainsFrqLimLblSet(1)
            End Select
        End If
    End Sub
    Private Sub TrckBr_Cnfg_MnFrqLim_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FrqHLim.Scroll, TrckBr_Cnfg_FrqLLim.Scroll 'MAINS FREQUENCY LIMIT TRACKBAR
        Dim TRKBR As TrackBar 'DEFINE TrackBar
        Dim TRKBRVal As Double 'DEFINE VALUE OF TrackBar

        If MBVariable.AllEvntEnb = True Then
            TRKBR = CType(sender, TrackBar)
            TRKBRVal = TRKBR.Value

            Select Case TRKBR.Name
                Case "TrckBr_Cnfg_FrqLLim" 'IF CALLED BY TRACKBAR FREQUENCY VALUE LOW FREQUENCY SHUTDOWN 
                    NumUpDwn_Cnfg_FrqLLim.Value = TRKBRVal / 10 'SAME VALUE TO NUMERICUPDOWN
                    MainsFrqLimLblSet(0)
                Case "TrckBr_Cnfg_FrqHLim" 'IF CALLED BY TRACKBAR FREQUENCY VALUE HIGH FREQUENCY SHUTDOWN 
                    NumUpDwn_Cnfg_FrqHLim.Value = TRKBRVal / 10 'SAME VALUE TO NUMERICUPDOWN
                    MainsFrqLimLblSet(1)
            End Select
        End If
    End Sub
    ''' <summary>
    ''' This uses the same whole-unit mirroring, with a second timer field, as the mains voltage
    ''' fail delay.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FrqFlTmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FrqFlTmr.ValueChanged 'MAINS FREQUENCY VOLTAGE FAIL TIME DELAY (DON'T TRIP THE GENERATORS WHEN MAINS FREQUENCY IS OUT OF LIMITS)
        If MBVariable.AllEvntEnb = True Then
            TrckBr_Cnfg_FrqFlTmr.Value = CInt(NumUpDwn_Cnfg_FrqFlTmr.Value)
            NumUpDwn_Cnfg_MnFrqFl_Tmr.Value = NumUpDwn_Cnfg_FrqFlTmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_FrqFlTmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FrqFlTmr.Scroll 'MAINS FREQUENCY VOLTAGE FAIL TIME DELAY (DON'T TRIP THE GENERATORS WHEN MAINS FREQUENCY IS OUT OF LIMITS)
        If MBVariable.AllEvntEnb = True Then
            NumUpDwn_Cnfg_FrqFlTmr.Value = TrckBr_Cnfg_FrqFlTmr.Value
            NumUpDwn_Cnfg_MnFrqFl_Tmr.Value = TrckBr_Cnfg_FrqFlTmr.Value
        End If
    End Sub
    ''' <summary>
    ''' This trackbar uses the same scale as the numeric field, one step per unit. The Decimal is
    ''' rounded when it is converted to the Integer Value.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_RbwRfrsh_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_RbwRfrsh.ValueChanged 'DATA FLEX REFRESH RATE
        If MBVariable.AllEvntEnb = True Then
            TrckBr_Cnfg_RbwRfrsh.Value = NumUpDwn_Cnfg_RbwRfrsh.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_RbwRfrsh_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_RbwRfrsh.Scroll 'DATA FLEX REFRESH RATE
        If MBVariable.AllEvntEnb = True Then
            NumUpDwn_Cnfg_RbwRfrsh.Value = TrckBr_Cnfg_RbwRfrsh.Value
        End If
    End Sub
    ''' <summary>
    ''' This trackbar uses the same scale as the numeric field, one step per unit, with the same
    ''' rounding to Integer.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_SNTP_RfrshRt_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_SNTP_RfrshRt.ValueChanged 'SNTP NETWORK TIME SERVER REFRESH RATE
        If MBVariable.AllEvntEnb = True Then
            TrckBr_Cnfg_SNTP_RfrshRt.Value = NumUpDwn_Cnfg_SNTP_RfrshRt.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_SNTP_RfrshRt_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_SNTP_RfrshRt.Scroll 'SNTP NETWORK TIME SERVER REFRESH RATE
        If MBVariable.AllEvntEnb = True Then
            NumUpDwn_Cnfg_SNTP_RfrshRt.Value = TrckBr_Cnfg_SNTP_RfrshRt.Value
        End If
    End Sub
    Private Sub CmbBx_EngBrnd_J1939_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_EngBrnd_J1939.SelectedIndexChanged 'ENGINE BRAND J1939 SELECT
        If MBVariable.AllEvntEnb = True Then 'Update only if remote read from data logger has completed
            Dim SelVal As String = CType(CmbBx_EngBrnd_J1939.SelectedItem, String) 'CONVERT SELECTED INDEX OF ENGINE BRAND TO STRING  
            ' The list is emptied first so the entries of the previous brand never mix with the
            ' new ones.
            CmbBx_EcuTyp_J1939.Items.Clear() 'CLEAR ITEMS IN ECU TYPE COMBO BOX
            ' A brand text that matches none of these cases, or no selection at all (Nothing),
            ' falls to the default list.
            Select Case SelVal 'CHECK VALUE OF ENGINE BRAND
                Case Is = "Volvo" 'VOLVO ENGINE BRAND
                    CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939VolvoTypeStr)
                Case Is = "Scania" 'SCANIA ENGINE BRAND
                    CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939ScaniaTypeStr)
                Case Is = "Cummins" 'CUMMINS ENGINE BRAND
                    CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939CumminsStr)
                Case Is = "Perkins" 'PERKINS ENGINE BRAND
                    CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939PerkinsStr)
                Case Is = "Deutz" 'DEUTZ ENGINE BRAND
                    CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939DeutzStr)
                Case Is = "MTU/MDEC" 'MTU/MDEC
                    CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939MTUMDECStr)
                Case Is = "Iveco"
                    CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939IvecoStr)
                Case Is = "Bosch"
                    CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939BoschStr)
                Case Is = "Baudouin"
                    CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939BaudouinStr)
                Case Is = "Hatz"
                    CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939HatzStr)
                Case Is = "Doosan"
                    CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939DoosanStr)
                Case Is = "Yanmar"
                    CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939YanmarStr)
                Case Is = "Kohler"
                    CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939KohlerStr)
                Case Is = "Wildcat"
                    CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939ZenithStr)
                Case Is = "Kubota"
                    CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939KubotaStr)
                Case Is = "SDEC"
                    CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939SdecStr)
                Case Is = "TEDOM"
                    CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939TedomStr)
                Case Is = "C.Greaves"
                    CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939CGreavesStr)
                Case Is = "Hyundai"
                    CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939HyundaiStr)
                Case Is = "Lister Petter"
                    CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939ListerPetterStr)
                Case Is = "Grupel"
                    CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939GrupelStr)
                Case Else 'DEFAULT
                    CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939EngineTypeStr)
            End Select
            ' Every list chosen above must hold at least one entry, since index 0 on an empty list
            ' raises an exception. Setting the index also raises the ECU type box's own
            ' SelectedIndexChanged.
            CmbBx_EcuTyp_J1939.SelectedIndex = 0 'SET SELECTED INDEX OF ECU TYPE TO FIRST AVAILABLE STRING
        End If
    End Sub
    Private Sub CmbBx_Cnfg_MdExrPrd_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Cnfg_MdExrPrd.SelectedIndexChanged 'EXERCISE PERIOD
        If MBVariable.AllEvntEnb = True Then
            ' Index 0 is the no-exercise entry. Any other index, including -1 when nothing is
            ' selected, enables the weekly box.
            If CmbBx_Cnfg_MdExrPrd.SelectedIndex = 0 Then 'IF SELECTED VALUE IS NOT EXERCISE (NOT SENDING EXERCISE PULSE)
                ExrcsWeekEnable(False) 'DISABLE EXERCISE WEEKLY TEXT BOX
            Else 'OTHERWISE
                ExrcsWeekEnable(True) 'ENABLE EXERCISE WEEKLY TEXT BOX
            End If
        End If
    End Sub
    ''' <summary>
    ''' Generator voltage limits must stay in the order low shutdown &lt; low warning &lt; high
    ''' warning &lt; high shutdown. A change pushes each level that is now out of order past the new
    ''' value by 0.1 for each step of distance between them, so pushed levels never collide. For
    ''' example, low shutdown set to 250.0 above all the others gives 250.1, 250.2 and 250.3.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnVltLim_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnHVltShd.ValueChanged, NumUpDwn_Cnfg_GnHVltWrn.ValueChanged, NumUpDwn_Cnfg_GnLVltShd.ValueChanged, NumUpDwn_Cnfg_GnLVltWrn.ValueChanged 'GENERATOR VOLTAGE LIMIT NUD
        Dim NUD As NumericUpDown 'DEFINE NumericUpDown
        Dim NUDVal As Double 'DEFINE VALUE OF Numeric up down

        If MBVariable.AllEvntEnb = True Then 'Update only if remote read from data logger has completed
            NUD = CType(sender, NumericUpDown)
            NUDVal = NUD.Value

            Select Case NUD.Name
                Case "NumUpDwn_Cnfg_GnLVltShd" 'IF CALLED BY NUMERICUPDOWN GENERATOR LOW VOLTAGE SHUTDOWN
                    TrckBr_Cnfg_GnLVltShd.Value = NUDVal * 10 'SAME VALUE TO TRACKBAR
                    ' Each assignment raises that control's own ValueChanged, which runs its own
                    ' checks before returning here. A later comparison below may therefore already
                    ' be false when it runs.
                    If NUDVal >= NumUpDwn_Cnfg_GnLVltWrn.Value Then NumUpDwn_Cnfg_GnLVltWrn.Value = NUDVal + 0.1 'ENSURE ALWAYS HIGHER THAN LOW VOLTAGE WARNING
                    If NUDVal >= NumUpDwn_Cnfg_GnHVltWrn.Value Then NumUpDwn_Cnfg_GnHVltWrn.Value = NUDVal + 0.2 'ENSURE ALWAYS HIGHER THAN HIGH VOLTAGE WARNING
                    If NUDVal >= NumUpDwn_Cnfg_GnHVltShd.Value Then NumUpDwn_Cnfg_GnHVltShd.Value = NUDVal + 0.3 'ENSURE ALWAYS HIGHER THAN HIGH VOLTAGE SHUTDOWN
                    ' The label is refreshed after all pushes so it reflects the settled order.
                    ' The pushed controls refresh their own labels through their own handlers.
                    GensVoltLimLblSet(0)
                Case "NumUpDwn_Cnfg_GnLVltWrn" 'IF CALLED BY NUMERICUPDOWN GENERATOR LOW VOLTAGE WARNING
                    TrckBr_Cnfg_GnLVltWrn.Value = NUDVal * 10 'SAME VALUE TO TRACKBAR
                    If NUDVal >= NumUpDwn_Cnfg_GnHVltWrn.Value Then NumUpDwn_Cnfg_GnHVltWrn.Value = NUDVal + 0.1 'ENSURE ALWAYS HIGHER THAN HIGH VOLTAGE WARNING
                    If NUDVal >= NumUpDwn_Cnfg_GnHVltShd.Value Then NumUpDwn_Cnfg_GnHVltShd.Value = NUDVal + 0.2 'ENSURE ALWAYS HIGHER THAN HIGH VOLTAGE SHUTDOWN
                    If NUDVal <= NumUpDwn_Cnfg_GnLVltShd.Value Then NumUpDwn_Cnfg_GnLVltShd.Value = NUDVal - 0.1 'ENSURE ALWAYS LOWER THAN LOW VOLTAGE SHUTDOWN
                    GensVoltLimLblSet(1)
                Case "NumUpDwn_Cnfg_GnHVltWrn" 'IF CALLED BY NUMERICUPDOWN GENERATOR HIGH VOLTAGE WARNING
                    TrckBr_Cnfg_GnHVltWrn.Value = NUDVal * 10 'SAME VALUE TO TRACKBAR
                    If NUDVal >= NumUpDwn_Cnfg_GnHVltShd.Value Then NumUpDwn_Cnfg_GnHVltShd.Value = NUDVal + 0.1 'ENSURE ALWAYS HIGHER THAN HIGH VOLTAGE SHUTDOWN
                    If NUDVal <= NumUpDwn_Cnfg_GnLVltWrn.Value Then NumUpDwn_Cnfg_GnLVltWrn.Value = NUDVal - 0.1 'ENSURE ALWAYS LOWER THAN LOW VOLTAGE WARNING
                    If NUDVal <= NumUpDwn_Cnfg_GnLVltShd.Value Then NumUpDwn_Cnfg_GnLVltShd.Value = NUDVal - 0.2 'ENSURE ALWAYS LOWER THAN LOW VOLTAGE SHUTDOWN
                    GensVoltLimLblSet(2)
                Case "NumUpDwn_Cnfg_GnHVltShd" 'IF CALLED BY NUMERICUPDOWN GENERATOR HIGH VOLTAGE SHUTDOWN
                    TrckBr_Cnfg_GnHVltShd.Value = NUDVal * 10 'SAME VALUE TO TRACKBAR
                    If NUDVal <= NumUpDwn_Cnfg_GnHVltWrn.Value Then NumUpDwn_Cnfg_GnHVltWrn.Value = NUDVal - 0.1 'ENSURE ALWAYS LOWER THAN HIGH VOLTAGE WARNING
                    If NUDVal <= NumUpDwn_Cnfg_GnLVltWrn.Value Then NumUpDwn_Cnfg_GnLVltWrn.Value = NUDVal - 0.2 'ENSURE ALWAYS LOWER THAN LOW VOLTAGE WARNING
                    ' The downward offsets 0.1, 0.2 and 0.3 keep the lower levels distinct. For
                    ' example, high shutdown set to 200.0 below all the others gives 199.9, 199.8
                    ' and 199.7.
                    If NUDVal <= NumUpDwn_Cnfg_GnLVltShd.Value Then NumUpDwn_Cnfg_GnLVltShd.Value = NUDVal - 0.3 'ENSURE ALWAYS LOWER THAN LOW VOLTAGE SHUTDOWN
                    GensVoltLimLblSet(3)
            End Select
        End If
    End Sub
    ''' <summary>
    ''' This is the trackbar path for the generator voltage limits. The assignment raises the
    ''' ValueChanged handler, which does the ordering and also calls the label update.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnVltLim_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnHVltShd.Scroll, TrckBr_Cnfg_GnHVltWrn.Scroll, TrckBr_Cnfg_GnLVltShd.Scroll, TrckBr_Cnfg_GnLVltWrn.Scroll 'GENERATOR VOLTAGE LIMIT TRACKBAR
        Dim TRKBR As TrackBar 'DEFINE TrackBar
        Dim TRKBRVal As Double 'DEFINE VALUE OF TrackBar

        If MBVariable.AllEvntEnb = True Then
            TRKBR = CType(sender, TrackBar)
            TRKBRVal = TRKBR.Value

            Select Case TRKBR.Name
                Case "TrckBr_Cnfg_GnLVltShd" 'IF CALLED BY TRACKBAR GENERATOR LOW VOLTAGE SHUTDOWN 
                    NumUpDwn_Cnfg_GnLVltShd.Value = TRKBRVal / 10 'SAME VALUE TO NUMERICUPDOWN
                    GensVoltLimLblSet(0)
                Case "TrckBr_Cnfg_GnLVltWrn" 'IF CALLED BY TRACKBAR GENERATOR LOW VOLTAGE WARNING 
                    NumUpDwn_Cnfg_GnLVltWrn.Value = TRKBRVal / 10 'SAME VALUE TO NUMERICUPDOWN
                    GensVoltLimLblSet(1)
                Case "TrckBr_Cnfg_GnHVltWrn" 'IF CALLED BY TRACKBAR GENERATOR HIGH VOLTAGE WARNING 
                    NumUpDwn_Cnfg_GnHVltWrn.Value = TRKBRVal / 10 'SAME VALUE TO NUMERICUPDOWN
                    GensVoltLimLblSet(2)
                Case "TrckBr_Cnfg_GnHVltShd" 'IF CALLED BY TRACKBAR GENERATOR HIGH VOLTAGE SHUTDOWN 
                    NumUpDwn_Cnfg_GnHVltShd.Value = TRKBRVal / 10 'SAME VALUE TO NUMERICUPDOWN
                    GensVoltLimLblSet(3)
            End Select
        End If
    End Sub
    ''' <summary>
    ''' This uses the same whole-unit mirroring, with a second timer field, as the mains voltage
    ''' fail delay.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnVltFlTmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnVltFlTmr.ValueChanged 'GENERATOR VOLTAGE LIMIT VOLTAGE FAIL TIME DELAY (DON'T TRIP THE GENERATORS WHEN VOLTAGE IS OUT OF LIMITS)
        If MBVariable.AllEvntEnb = True Then
            TrckBr_Cnfg_GnVltFlTmr.Value = CInt(NumUpDwn_Cnfg_GnVltFlTmr.Value)
            NumUpDwn_Cnfg_GnVltFl_Tmr.Value = NumUpDwn_Cnfg_GnVltFlTmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnVltFlTmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnVltFlTmr.Scroll 'GENERATOR VOLTAGE LIMIT VOLTAGE FAIL TIME DELAY (DON'T TRIP THE GENERATORS WHEN VOLTAGE IS OUT OF LIMITS)
        If MBVariable.AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnVltFlTmr.Value = TrckBr_Cnfg_GnVltFlTmr.Value
            NumUpDwn_Cnfg_GnVltFl_Tmr.Value = TrckBr_Cnfg_GnVltFlTmr.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_GnUnbVltTmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) 'GENERATOR UNBALANCE VOLTAGE TIME DELAY (IF GENERATOR VOLTAGES ARE UNBALANCED FOR THAT DURATION, SHUTDOWN GENERATORS)
        If MBVariable.AllEvntEnb = True Then
            TrckBr_Cnfg_GnUnbVltTmr.Value = CInt(NumUpDwn_Cnfg_GnUnbVltTmr.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnUnbVltTmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnUnbVltTmr.Scroll 'GENERATOR UNBALANCE VOLTAGE TIME DELAY (IF GENERATOR VOLTAGES ARE UNBALANCED FOR THAT DURATION, SHUTDOWN GENERATORS)
        If MBVariable.AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnUnbVltTmr.Value = TrckBr_Cnfg_GnUnbVltTmr.Value
        End If
    End Sub
    ''' <summary>
    ''' The unbalance threshold trackbar holds tenths, so 2.5 becomes 25.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnUnBlVlt_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnUnBlVlt.ValueChanged 'GENERATOR UNBALANCE THRESHOLD (TOLERANCE ALLOWED, BEFORE LAUNCHING ERRORS)
        If MBVariable.AllEvntEnb = True Then
            ' CInt rounds away any fraction finer than a tenth before it reaches the trackbar.
            TrckBr_Cnfg_GnUnBlVlt.Value = CInt(NumUpDwn_Cnfg_GnUnBlVlt.Value * 10)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnUnBlVlt_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnUnBlVlt.Scroll 'GENERATOR UNBALANCE THRESHOLD (TOLERANCE ALLOWED, BEFORE LAUNCHING ERRORS)
        If MBVariable.AllEvntEnb = True Then
            ' The Decimal division gives an exact tenth, so 25 becomes 2.5.
            NumUpDwn_Cnfg_GnUnBlVlt.Value = CDec(TrckBr_Cnfg_GnUnBlVlt.Value) / 10
        End If
    End Sub
    ''' <summary>
    ''' Generator frequency limits keep the same four-level order as the generator voltage limits
    ''' and use the same 0.1-per-step push.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnFrqLim_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnHFrqShd.ValueChanged, NumUpDwn_Cnfg_GnHFrqWrn.ValueChanged, NumUpDwn_Cnfg_GnLFrqShd.ValueChanged, NumUpDwn_Cnfg_GnLFrqWrn.ValueChanged 'GENERATOR FREQUENCY LIMIT NUD
        Dim NUD As NumericUpDown 'DEFINE NumericUpDown
        Dim NUDVal As Double 'DEFINE VALUE OF Numeric up down

        If MBVariable.AllEvntEnb = True Then 'Update only if remote read from data logger has completed
            NUD = CType(sender, NumericUpDown)
            NUDVal = NUD.Value

            Select Case NUD.Name
                Case "NumUpDwn_Cnfg_GnLFrqShd" 'IF CALLED BY NUMERICUPDOWN FREQUENCY VALUE LOW FREQUENCY SHUTDOWN 
                    TrckBr_Cnfg_GnLFrqShd.Value = NUDVal * 10 'SAME VALUE TO TRACKBAR
                    If NUDVal >= NumUpDwn_Cnfg_GnLFrqWrn.Value Then NumUpDwn_Cnfg_GnLFrqWrn.Value = NUDVal + 0.1 'ENSURE ALWAYS HIGHER THAN LOW FREQUENCY WARNING
                    If NUDVal >= NumUpDwn_Cnfg_GnHFrqWrn.Value Then NumUpDwn_Cnfg_GnHFrqWrn.Value = NUDVal + 0.2 'ENSURE ALWAYS HIGHER THAN HIGH FREQUENCY WARNING
                    If NUDVal >= NumUpDwn_Cnfg_GnHFrqShd.Value Then NumUpDwn_Cnfg_GnHFrqShd.Value = NUDVal + 0.3 'ENSURE ALWAYS HIGHER THAN HIGH FREQUENCY SHUTDOWN
                    GensFrqLimLblSet(0)
                Case "NumUpDwn_Cnfg_GnLFrqWrn" 'IF CALLED BY NUMERICUPDOWN FREQUENCY VALUE LOW FREQUENCY WARNING 
                    TrckBr_Cnfg_GnLFrqWrn.Value = NUDVal * 10 'SAME VALUE TO TRACKBAR
                    If NUDVal >= NumUpDwn_Cnfg_GnHFrqWrn.Value Then NumUpDwn_Cnfg_GnHFrqWrn.Value = NUDVal + 0.1 'ENSURE ALWAYS HIGHER THAN HIGH FREQUENCY WARNING
                    If NUDVal >= NumUpDwn_Cnfg_GnHFrqShd.Value Then NumUpDwn_Cnfg_GnHFrqShd.Value = NUDVal + 0.2 'ENSURE ALWAYS HIGHER THAN HIGH FREQUENCY SHUTDOWN
                    If NUDVal <= NumUpDwn_Cnfg_GnLFrqShd.Value Then NumUpDwn_Cnfg_GnLFrqShd.Value = NUDVal - 0.1 'ENSURE ALWAYS LOWER THAN LOW FREQUENCY SHUTDOWN
                    GensFrqLimLblSet(1)
                Case "NumUpDwn_Cnfg_GnHFrqWrn" 'IF CALLED BY NUMERICUPDOWN FREQUENCY VALUE HIGH FREQUENCY WARNING 
                    TrckBr_Cnfg_GnHFrqWrn.Value = NUDVal * 10 'SAME VALUE TO TRACKBAR
                    If NUDVal >= NumUpDwn_Cnfg_GnHFrqShd.Value Then NumUpDwn_Cnfg_GnHFrqShd.Value = NUDVal + 0.1 'ENSURE ALWAYS HIGHER THAN HIGH FREQUENCY SHUTDOWN
                    If NUDVal <= NumUpDwn_Cnfg_GnLFrqWrn.Value Then NumUpDwn_Cnfg_GnLFrqWrn.Value = NUDVal - 0.1 'ENSURE ALWAYS LOWER THAN LOW FREQUENCY WARNING
                    If NUDVal <= NumUpDwn_Cnfg_GnLFrqShd.Value Then NumUpDwn_Cnfg_GnLFrqShd.Value = NUDVal - 0.2 'ENSURE ALWAYS LOWER THAN LOW FREQUENCY SHUTDOWN
                    GensFrqLimLblSet(2)
                Case "NumUpDwn_Cnfg_GnHFrqShd" 'IF CALLED BY NUMERICUPDOWN FREQUENCY VALUE HIGH FREQUENCY SHUTDOWN 
                    TrckBr_Cnfg_GnHFrqShd.Value = NUDVal * 10 'SAME VALUE TO TRACKBAR
                    If NUDVal <= NumUpDwn_Cnfg_GnHFrqWrn.Value Then NumUpDwn_Cnfg_GnHFrqWrn.Value = NUDVal - 0.1 'ENSURE ALWAYS LOWER THAN HIGH FREQUENCY WARNING
                    If NUDVal <= NumUpDwn_Cnfg_GnLFrqWrn.Value Then NumUpDwn_Cnfg_GnLFrqWrn.Value = NUDVal - 0.2 'ENSURE ALWAYS LOWER THAN LOW FREQUENCY WARNING
                    If NUDVal <= NumUpDwn_Cnfg_GnLFrqShd.Value Then NumUpDwn_Cnfg_GnLFrqShd.Value = NUDVal - 0.3 'ENSURE ALWAYS LOWER THAN LOW FREQUENCY SHUTDOWN
                    GensFrqLimLblSet(3)
            End Select
        End If
    End Sub
    ''' <summary>
    ''' This is the trackbar path for the generator frequency limits, and it works the same way as
    ''' the generator voltage trackbars.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnFrqLim_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnHFrqShd.Scroll, TrckBr_Cnfg_GnHFrqWrn.Scroll, TrckBr_Cnfg_GnLFrqShd.Scroll, TrckBr_Cnfg_GnLFrqWrn.Scroll 'GENERATOR FREQUENCY LIMIT TRACKBAR
        Dim TRKBR As TrackBar 'DEFINE TrackBar
        Dim TRKBRVal As Double 'DEFINE VALUE OF TrackBar

        If MBVariable.AllEvntEnb = True Then
            TRKBR = CType(sender, TrackBar)
            TRKBRVal = TRKBR.Value

            Select Case TRKBR.Name
                Case "TrckBr_Cnfg_GnLFrqShd" 'IF CALLED BY TRACKBAR GENERATOR LOW FREQUENCY SHUTDOWN 
                    NumUpDwn_Cnfg_GnLFrqShd.Value = TRKBRVal / 10 'SAME VALUE TO NUMERICUPDOWN
                    GensFrqLimLblSet(0)
                Case "TrckBr_Cnfg_GnLFrqWrn" 'IF CALLED BY TRACKBAR GENERATOR LOW FREQUENCY WARNING 
                    NumUpDwn_Cnfg_GnLFrqWrn.Value = TRKBRVal / 10 'SAME VALUE TO NUMERICUPDOWN
                    GensFrqLimLblSet(1)
                Case "TrckBr_Cnfg_GnHFrqWrn" 'IF CALLED BY TRACKBAR GENERATOR HIGH FREQUENCY WARNING 
                    NumUpDwn_Cnfg_GnHFrqWrn.Value = TRKBRVal / 10 'SAME VALUE TO NUMERICUPDOWN
                    GensFrqLimLblSet(2)
                Case "TrckBr_Cnfg_GnHFrqShd" 'IF CALLED BY TRACKBAR GENERATOR HIGH FREQUENCY SHUTDOWN 
                    NumUpDwn_Cnfg_GnHFrqShd.Value = TRKBRVal / 10 'SAME VALUE TO NUMERICUPDOWN
                    GensFrqLimLblSet(3)
            End Select
        End If
    End Sub
    ''' <summary>
    ''' This uses the same whole-unit mirroring, with a second timer field, as the mains voltage
    ''' fail delay.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnFrqFlTmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnFrqFlTmr.ValueChanged 'GENERATOR FREQUENCY VOLTAGE FAIL TIME DELAY (DON'T TRIP THE GENERATORS WHEN VOLTAGE IS OUT OF LIMITS)
        If MBVariable.AllEvntEnb = True Then
            TrckBr_Cnfg_GnFrqFlTmr.Value = CInt(NumUpDwn_Cnfg_GnFrqFlTmr.Value)
            NumUpDwn_Cnfg_GnFrqFl_Tmr.Value = NumUpDwn_Cnfg_GnFrqFlTmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnFrqFlTmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnFrqFlTmr.Scroll 'GENERATOR FREQUENCY VOLTAGE FAIL TIME DELAY (DON'T TRIP THE GENERATORS WHEN VOLTAGE IS OUT OF LIMITS)
        If MBVariable.AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnFrqFlTmr.Value = TrckBr_Cnfg_GnFrqFlTmr.Value
            NumUpDwn_Cnfg_GnFrqFl_Tmr.Value = TrckBr_Cnfg_GnFrqFlTmr.Value
        End If
    End Sub
End Class
End Namespace
