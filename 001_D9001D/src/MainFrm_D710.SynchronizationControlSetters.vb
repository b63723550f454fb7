' Sets up the synchronization configuration pages of the main form and collects their settings
' into a parameter array. Each parameter is held as a raw integer on a track bar, while a numeric
' up-down or label shows the same number scaled by its display type (divided by 10, 100 or 1000,
' or multiplied by 10). The property helpers set DecimalPlaces on each up-down, and the value
' setters later read that to scale numbers in either direction, so properties must be applied
' before values. Combo boxes are refilled from fixed lists, and choosing a synchronization tab
' selects the matching node in the configuration tree. SynchronizationParametersToFile copies
' every control, plus a packed flag word, into fixed indexes of
' SynchronizationGlobalParametersFileArray and then into
' SynchronizationGlobalParametersFileArrayU.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Resources
Imports System.Drawing
Imports DK_MultiControls
Imports System.Management
Imports AquaGauge
Imports System.Net.NetworkInformation
Imports Microsoft.VisualBasic.PowerPacks


Namespace D9001D
Partial Public Class MainFrm_D710
    Inherits System.Windows.Forms.Form


#Region " SYNCHRONIZATION CONFIGURATION "

    ''' <summary>
    ''' Sets the range and start value of the track bar, then shows the value and a type word on the
    ''' form's own Lbl_ExpPowFactor_Value and Lbl_ExpPowFactor_Type labels, not on the lblValue and
    ''' lblCapInd arguments. The raw value is in thousandths, and 1000 is the neutral point.
    ''' </summary>
    Private Sub Set_SynchParameters_ExpPowFactor(ByRef trcBar As TrackBar, ByRef lblValue As Label, ByRef lblCapInd As Label, ByVal minVal As Integer, ByVal maxVal As Integer, ByVal defVal As Integer, ByVal DisplayType As D700SynchronizationDisplayType)

        With trcBar
            .Minimum = minVal
            .Maximum = maxVal
            ' Value is assigned after both limits so it is checked against the new range; a
            ' TrackBar throws ArgumentOutOfRangeException if defVal lies outside minVal..maxVal.
            .Value = defVal

        End With

        ' Only float_3 writes the value label; for Enum, float_1 and float_2 the label keeps its
        ' old text.
        Select Case DisplayType
            Case D700SynchronizationDisplayType.Enum
            Case D700SynchronizationDisplayType.float_1 ' float_1, with 1 decimal


            Case D700SynchronizationDisplayType.float_2 'float_2, with 2 decimal

            Case D700SynchronizationDisplayType.float_3 'float_3, with 3 decimal

                ' For example, defVal 950 is shown as "0.950" and defVal 1200 as "1.200".
                Lbl_ExpPowFactor_Value.Text = String.Format("{0:0.000}", defVal / 1000D)

        End Select

        ' The type word depends only on defVal compared with 1000: equal gives an empty label, 950
        ' gives the "Ind" text and 1200 gives the "Cap" text from languageDict.
        If defVal = 1000 Then
            Lbl_ExpPowFactor_Type.Text = ""
        ElseIf defVal < 1000 Then
            Lbl_ExpPowFactor_Type.Text = languageDict("Ind")
        ElseIf defVal > 1000 Then
            Lbl_ExpPowFactor_Type.Text = languageDict("Cap")
        End If

    End Sub

    ''' <summary>
    ''' Pairs a track bar with a numeric up-down for one parameter. The track bar always gets the
    ''' raw integer limits and value, and the up-down gets the same numbers scaled for display
    ''' according to DisplayType.
    ''' </summary>
    Private Sub Set_SynchronizationParamatersGUI_Object(ByRef trcBar As TrackBar, ByRef nmUpDown As NumericUpDown, ByVal minVal As Integer, ByVal maxVal As Integer, ByVal defVal As Integer, ByVal DisplayType As D700SynchronizationDisplayType)

        With trcBar
            .Minimum = minVal
            .Maximum = maxVal
            .Value = defVal
        End With


        ' Each case sets DecimalPlaces, and SetNumUpDown_SynchronizationValue later reads it to
        ' choose the divisor. For example, raw 1234 with float_2 shows 12.34 and steps by 0.01.
        ' For any DisplayType not listed, the up-down is left unchanged.
        Select Case DisplayType
            Case D700SynchronizationDisplayType.Enum
                ' In every case Minimum and Maximum are set before Value, so defVal is checked
                ' against the new limits, and a value outside them makes NumericUpDown throw
                ' ArgumentOutOfRangeException.
                nmUpDown.DecimalPlaces = 0
                nmUpDown.Minimum = minVal
                nmUpDown.Maximum = maxVal
                nmUpDown.Value = defVal
                nmUpDown.Increment = 1
            Case D700SynchronizationDisplayType.float_1 ' float_1, with 1 decimal
                nmUpDown.DecimalPlaces = 1
                nmUpDown.Minimum = minVal / 10D
                nmUpDown.Maximum = maxVal / 10D
                nmUpDown.Value = defVal / 10D
                ' 1 / 10 is a Double division, and assigning it to the Decimal Increment gives
                ' 0.1. The 1 / 100 and 1 / 1000 steps below work the same way.
                nmUpDown.Increment = 1 / 10

            Case D700SynchronizationDisplayType.float_2 'float_2, with 2 decimal
                nmUpDown.DecimalPlaces = 2
                nmUpDown.Minimum = minVal / 100D
                nmUpDown.Maximum = maxVal / 100D
                nmUpDown.Value = defVal / 100D
                nmUpDown.Increment = 1 / 100

            Case D700SynchronizationDisplayType.float_3 'float_3, with 3 decimal
                nmUpDown.DecimalPlaces = 3
                nmUpDown.Minimum = minVal / 1000D
                nmUpDown.Maximum = maxVal / 1000D
                nmUpDown.Value = defVal / 1000D
                nmUpDown.Increment = 1 / 1000

            ' Percentage multiplies instead of dividing: raw 5 is shown as 50 and each step moves
            ' by 10, so the up-down shows ten times the track bar value.
            Case D700SynchronizationDisplayType.Percentage ' float_3 (%), with no decimal
                nmUpDown.DecimalPlaces = 0
                nmUpDown.Minimum = minVal * 10D
                nmUpDown.Maximum = maxVal * 10D
                nmUpDown.Value = defVal * 10D
                nmUpDown.Increment = 10


        End Select

    End Sub


    ''' <summary>
    ''' Sets up only the up-down, with the same scaling as Set_SynchronizationParamatersGUI_Object,
    ''' but for Enum, float_1 and float_2 only; float_3 and Percentage leave the control unchanged.
    ''' </summary>
    Private Sub SetNumUpDown_SynchronizationProperties(ByRef nmUpDown As NumericUpDown, ByVal minVal As Integer, ByVal maxVal As Integer, ByVal defVal As Integer, ByVal DisplayType As D700SynchronizationDisplayType)

        Select Case DisplayType
            Case D700SynchronizationDisplayType.Enum
                nmUpDown.DecimalPlaces = 0
                nmUpDown.Minimum = minVal
                nmUpDown.Maximum = maxVal
                nmUpDown.Value = defVal
                nmUpDown.Increment = 1
            Case D700SynchronizationDisplayType.float_1 ' float_1, with 1 decimal
                nmUpDown.DecimalPlaces = 1
                nmUpDown.Minimum = minVal / 10D
                nmUpDown.Maximum = maxVal / 10D
                nmUpDown.Value = defVal / 10D
                nmUpDown.Increment = 1 / 10

            Case D700SynchronizationDisplayType.float_2 'float_2, with 2 decimal
                nmUpDown.DecimalPlaces = 2
                nmUpDown.Minimum = minVal / 100D
                nmUpDown.Maximum = maxVal / 100D
                nmUpDown.Value = defVal / 100D
                nmUpDown.Increment = 1 / 100


        End Select

    End Sub


    ''' <summary>
    ''' Scales a raw integer onto an up-down using the DecimalPlaces already set by a property
    ''' helper, so it must run after that helper. For example, 255 with one decimal place shows
    ''' 25.5. With 3 or more decimal places nothing is assigned.
    ''' </summary>
    Private Sub SetNumUpDown_SynchronizationValue(ByRef numUpDown As NumericUpDown, ByVal val As Integer)

        Select Case numUpDown.DecimalPlaces

            Case 0
                numUpDown.Value = val
            Case 1 ' float_1, with 1 decimal
                numUpDown.Value = val / 10D
            Case 2 'float_2, with 2 decimal
                numUpDown.Value = val / 100D

        End Select

    End Sub

    ''' <summary>
    ''' Turns a displayed value back into the raw track bar integer by multiplying by 10 to the
    ''' power of decimalSpaces. For example, 25.5 with 1 gives 255. Other decimalSpaces values leave
    ''' the track bar unchanged.
    ''' </summary>
    Private Sub SetTrackBar_SynchronizationValue(ByRef trcBar As TrackBar, ByVal val As Double, ByVal decimalSpaces As Integer)

        Select Case decimalSpaces

            Case 0
                ' Assigning a Double to the Integer Value rounds to the nearest whole number, ties
                ' to even, rather than truncating. So a product such as 100 * 0.29 that lands just
                ' below 29 in Double arithmetic still gives 29. A result outside the track bar's
                ' range throws ArgumentOutOfRangeException.
                trcBar.Value = val
            Case 1 ' float_1, with 1 decimal
                trcBar.Value = 10 * val
            Case 2 'float_2, with 2 decimal
                trcBar.Value = 100 * val

        End Select

    End Sub

    ''' <summary>
    ''' Keeps the configuration tree in step with the synchronization tabs. Each tab selects a fixed
    ''' child, 0 to 9, of top-level node 8, so node 8 must have at least ten children in this order.
    ''' </summary>
    Private Sub TbCntrl_Synchronization_SelectedIndexChanged_1(sender As System.Object, e As System.EventArgs) Handles TbCntrl_Synchronization.SelectedIndexChanged

        ' Tabs are matched by control Name, not by index, so reordering the tab pages does not
        ' change the mapping. A tab not listed leaves the tree selection as it was.
        If TbCntrl_Synchronization.SelectedTab.Name = TbPg_NoBrakeTransfer.Name Then
            TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(8).Nodes(0)
        ElseIf TbCntrl_Synchronization.SelectedTab.Name = TbPg_SynchronizationOptions.Name Then
            TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(8).Nodes(1)

        ElseIf TbCntrl_Synchronization.SelectedTab.Name = TbPg_GainOptions.Name Then
            TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(8).Nodes(2)

        ElseIf TbCntrl_Synchronization.SelectedTab.Name = TbPg_AnalogOutputs.Name Then
            TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(8).Nodes(3)

        ElseIf TbCntrl_Synchronization.SelectedTab.Name = TbPg_SoftTransfer.Name Then
            TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(8).Nodes(4)

        ElseIf TbCntrl_Synchronization.SelectedTab.Name = TbPg_LoadSharing.Name Then
            TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(8).Nodes(5)

        ElseIf TbCntrl_Synchronization.SelectedTab.Name = TbPg_PeakLopping.Name Then
            TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(8).Nodes(6)

        ElseIf TbCntrl_Synchronization.SelectedTab.Name = TbPg_PowerExport.Name Then
            TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(8).Nodes(7)

        ElseIf TbCntrl_Synchronization.SelectedTab.Name = TbPg_G59Protections.Name Then
            TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(8).Nodes(8)

        ElseIf TbCntrl_Synchronization.SelectedTab.Name = TbPg_UpDownPlsOutput.Name Then
            TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(8).Nodes(9)
        End If

        ' Focus moves to the tree in every case, including when no node changed.
        TrVw_MainConfig.Select()

    End Sub
    ''' <summary>
    ''' Clearing first lets the box be refilled repeatedly without duplicate entries. Clearing the
    ''' items also drops any current selection, so a selection must be made again after each refill.
    ''' The same applies to the refill helpers below.
    ''' </summary>
    Private Sub SetControlBox_SynchronizationInsufficientStartupPowerAction()
        Dim item As String
        cmbBx_InsufficientStartupPowerAction.Items.Clear()

        For Each item In D700_InsufficientStartupPowerActionList

            cmbBx_InsufficientStartupPowerAction.Items.Add(item)

        Next

    End Sub


    Private Sub SetControlBox_SynchronizationMinimumGensetFailAction()
        Dim item As String
        cmbBx_MinimumGensetFailAction.Items.Clear()

        For Each item In D700_MinimumGensetFailActionList

            cmbBx_MinimumGensetFailAction.Items.Add(item)

        Next

    End Sub

    Private Sub SetControlBox_MutliGensetStartUpOption()
        Dim item As String
        cmbBx_MultiGensetStartUpOption.Items.Clear()

        For Each item In D700_MultiGensetStartUpOptionList

            cmbBx_MultiGensetStartUpOption.Items.Add(item)

        Next


    End Sub

    Private Sub SetControlBox_SynchronizationExcitationAction()
        Dim item As String
        cmbBx_ExcitationLossAlarm.Items.Clear()

        For Each item In D700_ExcitationLossAlarmList

            cmbBx_ExcitationLossAlarm.Items.Add(item)

        Next


    End Sub

    ''' <summary>
    ''' Item order matters here: SetSynchronizationBitParametersValues sets flag 1024 only when the
    ''' second entry of this list (index 1) is selected.
    ''' </summary>
    Private Sub SetControlBox_SynchronizationLoadManagmentMethod()
        Dim item As String
        cmbBx_LoadManagmentMethod.Items.Clear()

        For Each item In D700_LoadManagmentMethodList

            cmbBx_LoadManagmentMethod.Items.Add(item)

        Next


    End Sub

    Private Sub SetControlBox_SynchronizationDatalinkBaudRate()
        cmbBx_DatalinkBaudRate.Items.Clear()

        cmbBx_DatalinkBaudRate.Items.AddRange(D700_DatalinkBaudRateList)

    End Sub

    ''' <summary>
    ''' The second entry (index 1) of this list is what turns on flag 4096 in
    ''' SetSynchronizationBitParametersValues.
    ''' </summary>
    Private Sub SetControlBox_SynchronizationVoltDiffChck()
        cmbBx_VoltDiffChck.Items.Clear()

        cmbBx_VoltDiffChck.Items.AddRange(D700_VoltDiffCheckList)


    End Sub

    ''' <summary>
    ''' Only reads controls and returns a packed flag word; nothing is stored. Each checked box adds
    ''' one of the bit values 1 through 512. For example, only governor control and AVR control
    ''' enabled gives 1 Or 8 = 9.
    ''' </summary>
    Private Function SetSynchronizationBitParametersValues() As Integer
        Dim value As Integer = &H0

        If chkBx_GovernorControlEnable.Checked = True Then
            value = value Or 1
        End If
        If chkBx_GovernorReversePolarity.Checked = True Then
            value = value Or 2
        End If
        If chkBx_GovernorDroopEnable.Checked = True Then
            value = value Or 4
        End If
        If chkBx_AVRControlEnable.Checked = True Then
            value = value Or 8
        End If
        If chkBx_AVRReversePolarity.Checked = True Then
            value = value Or 16
        End If
        If chkBx_AVRDroopEnable.Checked = True Then
            value = value Or 32
        End If
        If chkBx_NoBrakeTransferEnable.Checked = True Then
            value = value Or 64
        End If
        If chkBx_SoftTransferEnable.Checked = True Then
            value = value Or 128
        End If
        If chkBx_PeakLoppingEnable.Checked = True Then
            value = value Or 256
        End If
        If chkBx_PowerExportEnable.Checked = True Then
            value = value Or 512
        End If
        ' Combo-derived flags use bits 1024, 4096 and 32768. They are set only when SelectedIndex
        ' is exactly 1, so index 0, a higher index or no selection (-1) all leave the bit clear.
        ' Bits 2048, 8192 and 16384 are never set.
        If cmbBx_LoadManagmentMethod.SelectedIndex = 1 Then
            value = value Or 1024
        End If
        If cmbBx_VoltDiffChck.SelectedIndex = 1 Then
            value = value Or 4096
        End If
        If cmbBx_PeakLoppingPriority.SelectedIndex = 1 Then
            value = value Or 32768
        End If

        ' The largest possible result is 1023 + 1024 + 4096 + 32768 = 38911, which fits in 16
        ' bits.
        Return value

    End Function
    ''' <summary>
    ''' Gathers every synchronization setting into fixed slots of
    ''' SynchronizationGlobalParametersFileArray, which must have at least 90 elements because index
    ''' 89 is written. The values are then copied into SynchronizationGlobalParametersFileArrayU.
    ''' </summary>
    Private Sub SynchronizationParametersToFile()

        Dim i As Integer
        Dim sum As Integer

        Try

            ' Zeroing first means any slot not assigned below stays 0 rather than keeping an old
            ' value; for example, indexes 49 and 88 are never written.
            For i = 0 To SynchronizationGlobalParametersFileArray.Length - 1
                SynchronizationGlobalParametersFileArray(i) = 0
            Next

            ' Track bars hold the raw integers, so scaled parameters are stored unscaled; for
            ' example, a float_2 setting shown as 12.34 is stored as 1234.
            SynchronizationGlobalParametersFileArray(8) = trcBr_ReversePower.Value
            SynchronizationGlobalParametersFileArray(17) = trcBr_SychronizationTimer.Value
            SynchronizationGlobalParametersFileArray(18) = trcBr_ContactorTimer.Value
            SynchronizationGlobalParametersFileArray(19) = trcBr_MaxFrequencyDifferenc.Value
            SynchronizationGlobalParametersFileArray(20) = trcBr_MaxVoltageDifference.Value
            SynchronizationGlobalParametersFileArray(21) = trcBr_MaxAngleDifference.Value
            SynchronizationGlobalParametersFileArray(81) = trcBr_PhaseOfset.Value

            ' Up-down and combo-box values go through the two Get helpers instead of being read
            ' directly.
            SynchronizationGlobalParametersFileArray(2) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_DatalinkAdress)
            SynchronizationGlobalParametersFileArray(79) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_GensetNumberInSystem)
            SynchronizationGlobalParametersFileArray(78) = GetSynchronizationParameter_CmbBox_Value(cmbBx_DatalinkBaudRate)
            SynchronizationGlobalParametersFileArray(3) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_DeviceRunStopPriority)
            SynchronizationGlobalParametersFileArray(5) = GetSynchronizationParameter_CmbBox_Value(cmbBx_MultiGensetStartUpOption)
            SynchronizationGlobalParametersFileArray(82) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_NumberOfMainSyncUnitsInSystem)
            SynchronizationGlobalParametersFileArray(22) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_DwellTimeOut)
            SynchronizationGlobalParametersFileArray(7) = GetSynchronizationParameter_CmbBox_Value(cmbBx_InsufficientStartupPowerAction)
            SynchronizationGlobalParametersFileArray(80) = GetSynchronizationParameter_CmbBox_Value(cmbBx_MinimumGensetFailAction)
            SynchronizationGlobalParametersFileArray(87) = GetSynchronizationParameter_CmbBox_Value(cmbBx_ExcitationLossAlarm)

            SynchronizationGlobalParametersFileArray(0) = trcBr_GensetActivePowerRate.Value
            SynchronizationGlobalParametersFileArray(1) = trcBr_GensetReactivePowerRate.Value
            SynchronizationGlobalParametersFileArray(4) = trcBr_MasterChangeDelay.Value
            SynchronizationGlobalParametersFileArray(6) = trcBr_MultiGensetStartUpPower.Value
            SynchronizationGlobalParametersFileArray(83) = trcBr_DeadBusbarLimit.Value
            SynchronizationGlobalParametersFileArray(23) = trcBr_PhaseGlobalGain.Value
            SynchronizationGlobalParametersFileArray(24) = trcBr_PhasePGain.Value
            SynchronizationGlobalParametersFileArray(25) = trcBr_PhaseIGain.Value
            SynchronizationGlobalParametersFileArray(26) = trcBr_PhaseDGain.Value
            SynchronizationGlobalParametersFileArray(27) = trcBr_FrequencyGGain.Value
            SynchronizationGlobalParametersFileArray(28) = trcBr_FrequencyPGain.Value
            SynchronizationGlobalParametersFileArray(29) = trcBr_FrequencyIGain.Value
            SynchronizationGlobalParametersFileArray(30) = trcBr_FrequencyDGain.Value
            SynchronizationGlobalParametersFileArray(31) = trcBr_VoltageGGain.Value
            SynchronizationGlobalParametersFileArray(32) = trcBr_VoltagePGain.Value
            SynchronizationGlobalParametersFileArray(33) = trcBr_VoltageIGain.Value
            SynchronizationGlobalParametersFileArray(34) = trcBr_VoltageDGain.Value

            SynchronizationGlobalParametersFileArray(70) = trcBr_NominalFrequencyGGain.Value
            SynchronizationGlobalParametersFileArray(71) = trcBr_NominalFrequencyPGain.Value
            SynchronizationGlobalParametersFileArray(72) = trcBr_NominalFrequencyIGain.Value
            SynchronizationGlobalParametersFileArray(73) = trcBr_NominalFrequencyDGain.Value
            SynchronizationGlobalParametersFileArray(74) = trcBr_NominalVoltageGGain.Value
            SynchronizationGlobalParametersFileArray(75) = trcBr_NominalVoltagePGain.Value
            SynchronizationGlobalParametersFileArray(76) = trcBr_NominalVoltageIGain.Value
            SynchronizationGlobalParametersFileArray(77) = trcBr_NominalVoltageDGain.Value

            SynchronizationGlobalParametersFileArray(9) = trcBr_GovernorOutLowLimit.Value
            SynchronizationGlobalParametersFileArray(10) = trcBr_GovernorOutHighLimit.Value
            SynchronizationGlobalParametersFileArray(11) = trcBr_GovernorOutRestPoint.Value
            SynchronizationGlobalParametersFileArray(12) = trcBr_GovernorOutDroop.Value
            SynchronizationGlobalParametersFileArray(13) = trcBr_AVROutLowLimit.Value
            SynchronizationGlobalParametersFileArray(14) = trcBr_AVROutHighLimit.Value
            SynchronizationGlobalParametersFileArray(15) = trcBr_AVROutRestPoint.Value
            SynchronizationGlobalParametersFileArray(16) = trcBr_AVROutDroop.Value

            SynchronizationGlobalParametersFileArray(35) = trcBr_SoftTransferTimer.Value
            SynchronizationGlobalParametersFileArray(36) = trcBr_kWRamp.Value
            SynchronizationGlobalParametersFileArray(37) = trcBr_kVArRamp.Value
            SynchronizationGlobalParametersFileArray(38) = trcBr_RampOnHighLimit.Value
            SynchronizationGlobalParametersFileArray(39) = trcBr_RampOffLowLimit.Value

            SynchronizationGlobalParametersFileArray(62) = trcBr_kWShareGGain.Value
            SynchronizationGlobalParametersFileArray(63) = trcBr_kWSharePGain.Value
            SynchronizationGlobalParametersFileArray(64) = trcBr_kWShareIGain.Value
            SynchronizationGlobalParametersFileArray(65) = trcBr_kWShareDGain.Value
            SynchronizationGlobalParametersFileArray(66) = trcBr_kVArShareGGain.Value
            SynchronizationGlobalParametersFileArray(67) = trcBr_kVArSharePGain.Value
            SynchronizationGlobalParametersFileArray(68) = trcBr_kVArShareIGain.Value
            SynchronizationGlobalParametersFileArray(69) = trcBr_kVArShareDGain.Value
            SynchronizationGlobalParametersFileArray(86) = trcBr_LoadManagmentInhibitDelay.Value


            SynchronizationGlobalParametersFileArray(58) = trcBr_GensetDelayedStart.Value
            SynchronizationGlobalParametersFileArray(59) = trcBr_GensetQuickStart.Value
            SynchronizationGlobalParametersFileArray(60) = trcBr_GensetDelayedStop.Value
            SynchronizationGlobalParametersFileArray(61) = trcBr_GensetRunStopDelay.Value


            SynchronizationGlobalParametersFileArray(44) = trcBr_PeakLoppingMaxMainsPower.Value
            SynchronizationGlobalParametersFileArray(45) = trcBr_PeakLoppingStartPower.Value
            SynchronizationGlobalParametersFileArray(46) = trcBr_PeakLoppingStopPower.Value
            SynchronizationGlobalParametersFileArray(47) = trcBr_PeakLoppingDelay.Value

            SynchronizationGlobalParametersFileArray(84) = trcBr_MainsActivePowerRate.Value
            SynchronizationGlobalParametersFileArray(85) = trcBr_MainsReactivePowerRate.Value
            SynchronizationGlobalParametersFileArray(48) = trcBr_ExportedPower.Value

            SynchronizationGlobalParametersFileArray(50) = trcBr_FixedkWGGain.Value
            SynchronizationGlobalParametersFileArray(51) = trcBr_FixedkWPGain.Value
            SynchronizationGlobalParametersFileArray(52) = trcBr_FixedkWIGain.Value
            SynchronizationGlobalParametersFileArray(53) = trcBr_FixedkWDGain.Value
            SynchronizationGlobalParametersFileArray(54) = trcBr_FixedPowerFactorGGain.Value
            SynchronizationGlobalParametersFileArray(55) = trcBr_FixedPowerFactorPGain.Value
            SynchronizationGlobalParametersFileArray(56) = trcBr_FixedPowerFactorIGain.Value
            SynchronizationGlobalParametersFileArray(57) = trcBr_FixedPowerFactorDGain.Value

            SynchronizationGlobalParametersFileArray(40) = trcBr_ParallelCheckDelay.Value
            SynchronizationGlobalParametersFileArray(41) = trcBr_ReversePowerLimit.Value

            SynchronizationGlobalParametersFileArray(42) = trcBr_RoCoFLimit.Value
            SynchronizationGlobalParametersFileArray(43) = trcBr_VectorShiftLimit.Value

            ' The packed flag word from SetSynchronizationBitParametersValues occupies slot 89.
            SynchronizationGlobalParametersFileArray(89) = SetSynchronizationBitParametersValues()
            sum = 0

            ' Each element passes through CUShort, which throws OverflowException for values below
            ' 0 or above 65535. Such a value stops the loop, and later elements are not copied
            ' into the U array.
            For i = 0 To SynchronizationGlobalParametersFileArray.Length - 1
                SynchronizationGlobalParametersFileArrayU(i) = SynchronizationGlobalParametersFileArray(i)
                sum = sum + CUShort(SynchronizationGlobalParametersFileArray(i))
            Next

        Catch ex As Exception
            ' The message is guarded by the constant False, so it never shows. An exception
            ' therefore ends the method with no notice and with both arrays only partly filled.
            If False Then MsgBox("SynchronizationParametersToFile() : ---> " & ex.ToString)
        End Try

    End Sub


#End Region
End Class
End Namespace
