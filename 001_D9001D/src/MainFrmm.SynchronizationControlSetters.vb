' Sets up and reads back the synchronization settings pages of the form. Raw integer register
' values go straight onto track bars, while up-down boxes show them scaled by the display type, so
' a raw 125 appears as 12.5 under UpDown. Combo boxes are filled from the ModBusRam lists, and
' changing the tab selects the matching node in the configuration tree. The range setters must run
' before the value setter for up-down boxes, because that setter reads the DecimalPlaces chosen by
' the range setters. Saving gathers every control into a fixed-slot integer array, packs check
' boxes and some combo choices into one bit word, and copies the result into an unsigned 16-bit
' array.
Imports System.Drawing.Drawing2D, System.Text.RegularExpressions
Imports System.IO.File, System.IO, System.Windows.Forms.ComboBox, DK_MultiControls.DK_Multimeter
Imports System.Math, System.Convert, System.Text, System.Security.Cryptography

Namespace D9001D
 Partial Public Class MainFrmm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prepares the exported power factor track bar and its two labels from raw thousandths, where
    ''' 1000 is the neutral point between inductive and capacitive.
    ''' </summary>
    Private Sub Set_SynchParameters_ExpPowFactor(ByRef trcBar As TrackBar, ByRef lblValue As Label, ByRef lblCapInd As Label, ByVal minVal As Integer, ByVal maxVal As Integer, ByVal defVal As Integer, ByVal DisplayType As ModBusRam.D700SynchronizationDisplayType)
        ' Minimum and Maximum are set before Value, because a Value outside the current range
        ' makes TrackBar throw an ArgumentException.
        trcBar.Minimum = minVal
        trcBar.Maximum = maxVal
        trcBar.Value = defVal

        ' Only the Three_Decimal case writes the value text. Every other display type leaves the
        ' value label as it was.
        Select Case DisplayType
            Case ModBusRam.D700SynchronizationDisplayType.Numeric
            Case ModBusRam.D700SynchronizationDisplayType.UpDown
            Case ModBusRam.D700SynchronizationDisplayType.Percent
            Case ModBusRam.D700SynchronizationDisplayType.Three_Decimal
                ' Divides by 1000 and shows three decimals, so a raw 950 becomes "0.950" and 1050
                ' becomes "1.050".
                Lbl_ExpPowFactor_Value.Text = String.Format("{0:0.000}", defVal / 1000D)
        End Select

        ' Picks the suffix from the raw value. 1000 blanks it, 950 falls under "< 1000" and gets
        ' languageDict("Ind"), and 1050 gets languageDict("Cap").
        Select Case defVal
            Case Is = 1000
                Lbl_ExpPowFactor_Type.Text = ""
            Case Is < 1000
                Lbl_ExpPowFactor_Type.Text = languageDict("Ind")
            Case Is > 1000
                Lbl_ExpPowFactor_Type.Text = languageDict("Cap")
        End Select

    End Sub

    ''' <summary>
    ''' Pairs a track bar that holds the raw integer with an up-down box that shows the same value
    ''' scaled for display. Each step of the box moves one raw unit.
    ''' </summary>
    Private Sub Set_SynchronizationParamatersGUI_Object(ByRef trcBar As TrackBar, ByRef nmUpDown As NumericUpDown, ByVal minVal As Integer, ByVal maxVal As Integer, ByVal defVal As Integer, ByVal DisplayType As ModBusRam.D700SynchronizationDisplayType)

        ' Range first, then value, as in the other setters: the track bar throws if defVal lies
        ' outside minVal..maxVal.
        trcBar.Minimum = minVal
        trcBar.Maximum = maxVal
        trcBar.Value = defVal

        Select Case DisplayType
            ' Unscaled: the box range and value equal the raw numbers, and the step is 1.
            Case ModBusRam.D700SynchronizationDisplayType.Numeric
                nmUpDown.DecimalPlaces = 0
                nmUpDown.Minimum = minVal
                nmUpDown.Maximum = maxVal
                nmUpDown.Value = defVal
                nmUpDown.Increment = 1
            ' Tenths: a raw range of 0..500 with default 125 shows as 0.0..50.0 with 12.5, and a
            ' 0.1 step equals one raw unit.
            Case ModBusRam.D700SynchronizationDisplayType.UpDown
                nmUpDown.DecimalPlaces = 1
                nmUpDown.Minimum = minVal / 10D
                nmUpDown.Maximum = maxVal / 10D
                nmUpDown.Value = defVal / 10D
                nmUpDown.Increment = 0.1D
            ' Hundredths: a raw 1234 shows as 12.34, and a 0.01 step equals one raw unit.
            Case ModBusRam.D700SynchronizationDisplayType.Percent
                nmUpDown.DecimalPlaces = 2
                nmUpDown.Minimum = minVal / 100D
                nmUpDown.Maximum = maxVal / 100D
                nmUpDown.Value = defVal / 100D
                nmUpDown.Increment = 0.01D
            ' Thousandths: a raw 950 shows as 0.950.
            Case ModBusRam.D700SynchronizationDisplayType.Three_Decimal
                nmUpDown.DecimalPlaces = 3
                nmUpDown.Minimum = minVal / 1000D
                nmUpDown.Maximum = maxVal / 1000D
                nmUpDown.Value = defVal / 1000D
                nmUpDown.Increment = 0.001D
            ' Scales up instead of down: a raw 5 shows as 50. The increment of 10 keeps each click
            ' equal to one raw unit.
            Case ModBusRam.D700SynchronizationDisplayType.As_It_Is
                nmUpDown.DecimalPlaces = 0
                nmUpDown.Minimum = minVal * 10D
                nmUpDown.Maximum = maxVal * 10D
                nmUpDown.Value = defVal * 10D
                nmUpDown.Increment = 10
        End Select
    End Sub
    ''' <summary>
    ''' Gives an up-down box the same scaling without a track bar. It handles only Numeric, UpDown
    ''' and Percent, so any other display type leaves the box unchanged.
    ''' </summary>
    Private Sub SetNumUpDown_SynchronizationProperties(ByRef nmUpDown As NumericUpDown, ByVal minVal As Integer, ByVal maxVal As Integer, ByVal defVal As Integer, ByVal DisplayType As ModBusRam.D700SynchronizationDisplayType)
        Select Case DisplayType
            Case ModBusRam.D700SynchronizationDisplayType.Numeric
                nmUpDown.DecimalPlaces = 0
                nmUpDown.Minimum = minVal
                nmUpDown.Maximum = maxVal
                nmUpDown.Value = defVal
                nmUpDown.Increment = 1
            Case ModBusRam.D700SynchronizationDisplayType.UpDown
                nmUpDown.DecimalPlaces = 1
                nmUpDown.Minimum = minVal / 10D
                nmUpDown.Maximum = maxVal / 10D
                nmUpDown.Value = defVal / 10D
                nmUpDown.Increment = 0.1D
            Case ModBusRam.D700SynchronizationDisplayType.Percent
                nmUpDown.DecimalPlaces = 2
                nmUpDown.Minimum = minVal / 100D
                nmUpDown.Maximum = maxVal / 100D
                nmUpDown.Value = defVal / 100D
                nmUpDown.Increment = 0.01D
        End Select
    End Sub
    ''' <summary>
    ''' Chooses the divisor from the box's DecimalPlaces, so it relies on one of the property
    ''' setters above having run first. Given DecimalPlaces 1, a val of 255 becomes 25.5. Three
    ''' decimals, or any other count, leaves the value unchanged, and a result outside
    ''' Minimum..Maximum makes NumericUpDown throw.
    ''' </summary>
    Private Sub SetNumUpDown_SynchronizationValue(ByRef numUpDown As NumericUpDown, ByVal val As Integer)
        Select Case numUpDown.DecimalPlaces
            Case 0
                numUpDown.Value = val
            Case 1
                numUpDown.Value = val / 10D
            Case 2
                numUpDown.Value = val / 100D
        End Select
    End Sub
    ''' <summary>
    ''' Turns a displayed value back into the raw track bar position. With decimalSpaces 1, a val of
    ''' 25.5 gives 255. CInt rounds halves to even, so 0.25 with decimalSpaces 1 gives CInt(2.5) =
    ''' 2. Any decimalSpaces other than 0, 1 or 2 leaves the track bar as it was.
    ''' </summary>
    Private Sub SetTrackBar_SynchronizationValue(ByRef trcBar As TrackBar, ByVal val As Double, ByVal decimalSpaces As Integer)
        Select Case decimalSpaces
            Case 0
                trcBar.Value = CInt(val)
            Case 1
                trcBar.Value = CInt(10 * val)
            Case 2
                trcBar.Value = CInt(100 * val)
        End Select
    End Sub
    ''' <summary>
    ''' Keeps the configuration tree in step with the synchronization tabs. The tab names are
    ''' matched to children 0 through 9 of top-level node 8, in that order.
    ''' </summary>
    Private Sub TbCntrl_Synchronization_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbCntrl_Synchronization.SelectedIndexChanged
        Select Case TbCntrl_Synchronization.SelectedTab.Name
            Case TbPg_NoBrakeTransfer.Name
                ' Assumes node 8 has at least ten children arranged in the same order as the tabs.
                ' Fewer children would throw here.
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(8).Nodes(0)
            Case TbPg_SynchronizationOptions.Name
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(8).Nodes(1)
            Case TbPg_GainOptions.Name
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(8).Nodes(2)
            Case TbPg_AnalogOutputs.Name
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(8).Nodes(3)
            Case TbPg_SoftTransfer.Name
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(8).Nodes(4)
            Case TbPg_LoadSharing.Name
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(8).Nodes(5)
            Case TbPg_PeakLopping.Name
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(8).Nodes(6)
            Case TbPg_PowerExport.Name
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(8).Nodes(7)
            Case TbPg_G59Protections.Name
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(8).Nodes(8)
            Case TbPg_UpDownPlsOutput.Name
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(8).Nodes(9)
        End Select
        ' Runs whether or not a tab matched, so the tree always takes focus after a tab change.
        TrVw_MainConfig.Select()
    End Sub

    ''' <summary>
    ''' Clears the combo box before filling it, so repeated calls do not add the items twice. The
    ''' order of the list fixes each item's SelectedIndex.
    ''' </summary>
    Private Sub SetControlBox_SynchronizationInsufficientStartupPowerAction()
        Dim insufficientStartupPowerAction As String
        cmbBx_InsufficientStartupPowerAction.Items.Clear()
        For Each insufficientStartupPowerAction In ModBusRam.D700_InsufficientStartupPowerActionList
            cmbBx_InsufficientStartupPowerAction.Items.Add(insufficientStartupPowerAction)
        Next
    End Sub
    ''' <summary>
    ''' Same clear-then-refill pattern, fed from the minimum genset fail action list.
    ''' </summary>
    Private Sub SetControlBox_SynchronizationMinimumGensetFailAction()
        Dim minimumGensetFailAction As String
        cmbBx_MinimumGensetFailAction.Items.Clear()
        For Each minimumGensetFailAction In ModBusRam.D700_MinimumGensetFailActionList
            cmbBx_MinimumGensetFailAction.Items.Add(minimumGensetFailAction)
        Next
    End Sub
    ''' <summary>
    ''' Same pattern for the multi-genset start-up options.
    ''' </summary>
    Private Sub SetControlBox_MutliGensetStartUpOption()
        Dim gensetStartUpOption As String
        cmbBx_MultiGensetStartUpOption.Items.Clear()
        For Each gensetStartUpOption In ModBusRam.D700_MultiGensetStartUpOptionList
            cmbBx_MultiGensetStartUpOption.Items.Add(gensetStartUpOption)
        Next
    End Sub
    ''' <summary>
    ''' Same pattern, filling the excitation loss alarm box.
    ''' </summary>
    Private Sub SetControlBox_SynchronizationExcitationAction()
        Dim excitationAction As String
        cmbBx_ExcitationLossAlarm.Items.Clear()
        For Each excitationAction In ModBusRam.D700_ExcitationLossAlarmList
            cmbBx_ExcitationLossAlarm.Items.Add(excitationAction)
        Next
    End Sub
    ''' <summary>
    ''' The item order matters here: SetSynchronizationBitParametersValues treats SelectedIndex 1 of
    ''' this box as a flag bit.
    ''' </summary>
    Private Sub SetControlBox_SynchronizationLoadManagmentMethod()
        Dim loadManagmentMethod As String
        cmbBx_LoadManagmentMethod.Items.Clear()
        For Each loadManagmentMethod In ModBusRam.D700_LoadManagmentMethodList
            cmbBx_LoadManagmentMethod.Items.Add(loadManagmentMethod)
        Next
    End Sub
    ''' <summary>
    ''' AddRange adds the whole baud rate list in one call, after the clear.
    ''' </summary>
    Private Sub SetControlBox_SynchronizationDatalinkBaudRate()
        cmbBx_DatalinkBaudRate.Items.Clear()
        cmbBx_DatalinkBaudRate.Items.AddRange(ModBusRam.D700_DatalinkBaudRateList)
    End Sub
    ''' <summary>
    ''' As with the load management box, index 1 of this list drives a bit in the packed word.
    ''' </summary>
    Private Sub SetControlBox_SynchronizationVoltDiffChck()
        cmbBx_VoltDiffChck.Items.Clear()
        cmbBx_VoltDiffChck.Items.AddRange(ModBusRam.D700_VoltDiffCheckList)
    End Sub

    ''' <summary>
    ''' Packs the on/off settings into one integer, one bit per setting. Check boxes fill bits 1
    ''' through 512, and three combo boxes add bits 1024, 4096 and 32768 when their SelectedIndex is
    ''' 1. This function leaves 2048, 8192 and 16384 clear.
    ''' </summary>
    Private Function SetSynchronizationBitParametersValues() As Integer
        Dim valueToSend As Integer = 0
        ' Bits combine by Or, so governor control together with AVR control gives 1 Or 8 = 9.
        If chkBx_GovernorControlEnable.Checked Then valueToSend = valueToSend Or 1
        If chkBx_GovernorReversePolarity.Checked Then valueToSend = valueToSend Or 2
        If chkBx_GovernorDroopEnable.Checked Then valueToSend = valueToSend Or 4
        If chkBx_AVRControlEnable.Checked Then valueToSend = valueToSend Or 8
        If chkBx_AVRReversePolarity.Checked Then valueToSend = valueToSend Or 16
        If chkBx_AVRDroopEnable.Checked Then valueToSend = valueToSend Or 32
        If chkBx_NoBrakeTransferEnable.Checked Then valueToSend = valueToSend Or 64
        If chkBx_SoftTransferEnable.Checked Then valueToSend = valueToSend Or 128
        If chkBx_PeakLoppingEnable.Checked Then valueToSend = valueToSend Or 256
        If chkBx_PowerExportEnable.Checked Then valueToSend = valueToSend Or 512
        ' Only index 1 sets the bit. Index 0, or -1 when nothing is selected, leaves it clear.
        If cmbBx_LoadManagmentMethod.SelectedIndex = 1 Then valueToSend = valueToSend Or 1024
        If cmbBx_VoltDiffChck.SelectedIndex = 1 Then valueToSend = valueToSend Or 4096
        ' 32768 is the top bit of a 16-bit word. With every bit set, the total is 1023 + 1024 +
        ' 4096 + 32768 = 38911, which still fits the CUShort conversion done when saving.
        If cmbBx_PeakLoppingPriority.SelectedIndex = 1 Then valueToSend = valueToSend Or 32768
        Return valueToSend
    End Function
    ''' <summary>
    ''' Copies every synchronization control into SynchronizationGlobalParametersFileArray at fixed
    ''' slots, then mirrors the array as unsigned 16-bit values in
    ''' SynchronizationGlobalParametersFileArrayU.
    ''' </summary>
    Private Sub SynchronizationParametersToFile()

        Dim sum As Integer
        Dim ix As Integer

        Try
            ' Zeroes the whole array first, so any slot not assigned below is saved as 0 rather
            ' than keeping a value from an earlier call.
            For ix = 0 To SynchronizationGlobalParametersFileArray.Length - 1
                SynchronizationGlobalParametersFileArray(ix) = 0
            Next
            ' Track bars are stored as their raw integer positions, without the display scaling
            ' the up-down boxes use. The slot numbers are the fixed layout of the array.
            SynchronizationGlobalParametersFileArray(8) = trcBr_ReversePower.Value
            SynchronizationGlobalParametersFileArray(17) = trcBr_SychronizationTimer.Value
            SynchronizationGlobalParametersFileArray(18) = trcBr_ContactorTimer.Value
            ' This slot is given by HarmChnIxMax rather than a literal, so its value decides where
            ' this track bar lands.
            SynchronizationGlobalParametersFileArray(HarmChnIxMax) = trcBr_MaxFrequencyDifferenc.Value
            SynchronizationGlobalParametersFileArray(20) = trcBr_MaxVoltageDifference.Value
            SynchronizationGlobalParametersFileArray(21) = trcBr_MaxAngleDifference.Value
            SynchronizationGlobalParametersFileArray(81) = trcBr_PhaseOfset.Value

            ' Up-down boxes and combo boxes are read through the Get helpers rather than directly
            ' from their Value or SelectedIndex.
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


            ' The groups below follow the settings pages, not the slot order. The slots are
            ' scattered on purpose and must match the layout used when the array is read back.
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

            ' Slot 89 holds the packed bit word from SetSynchronizationBitParametersValues.
            SynchronizationGlobalParametersFileArray(89) = SetSynchronizationBitParametersValues()

            sum = 0
            For ix = 0 To SynchronizationGlobalParametersFileArray.Length - 1
                ' CUShort throws an OverflowException for a negative value or one above 65535. The
                ' loop would then stop partway, and the remaining entries of the U array would
                ' keep their earlier contents. The U array must be at least as long as the source
                ' array.
                SynchronizationGlobalParametersFileArrayU(ix) = CUShort(SynchronizationGlobalParametersFileArray(ix))
                sum = sum + CUShort(SynchronizationGlobalParametersFileArray(ix))
            Next

        Catch ex As Exception
            ' Every exception is caught here and only shown when debugg is set, so the caller gets
            ' no sign that the arrays are incomplete.
            If debugg Then MsgBox("SynchronizationParametersToFile() : ---> " & ex.ToString)
        End Try

    End Sub


 End Class
End Namespace
