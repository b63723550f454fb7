' Builds the synchronization settings pages of the main form and packs their values into an
' integer array for saving. Setup helpers give each TrackBar and NumericUpDown a range and
' starting value. Raw integer settings are shown as decimals by dividing by 10, 100 or 1000, or by
' multiplying by 10, according to the display type. Other helpers fill the option combo boxes from
' ModBusRam lists and keep the configuration tree in step with the selected tab.
' SynchronizationParametersToFile then reads every control back into fixed slots of
' SynchronizationGlobalParametersFileArray. It also fills an unsigned copy of that array.
Imports BelvoTroMultiControls
Imports System.Threading.Thread


Namespace D9001D
Partial Public Class MainFrm_D545

#Region " Synchronization Form Management Routines "


    ''' <summary>
    ''' Sets up the exponential power factor TrackBar and writes its text labels. Minimum, maximum
    ''' and value are set in that order, so the value is checked against the new range. Only the
    ''' three-decimal display type changes the value text. The other display types match an empty
    ''' Case, so the value text keeps whatever it showed before. The value and type labels written
    ''' are the form's own Lbl_ExpPowFactor controls, not the labels passed in.
    ''' </summary>
    Private Sub Set_SynchParameters_ExpPowFactor(ByRef trcBar As TrackBar, ByRef lblValue As Label, ByRef lblCapInd As Label, _
                                                 ByVal minVal As Integer, ByVal maxVal As Integer, ByVal defVal As Integer,  _
                                                 ByVal DisplayType As D700SynchronizationDisplayType)
        trcBar.Minimum = minVal
        trcBar.Maximum = maxVal
        trcBar.Value = defVal

        Select Case DisplayType
            Case ModBusRam.D700SynchronizationDisplayType.SynchronizationDisplay_NoDecPoints
            Case ModBusRam.D700SynchronizationDisplayType.SynchronizationDisplay_1DecPoint
            Case ModBusRam.D700SynchronizationDisplayType.SynchronizationDisplay_2DecPoints
            Case ModBusRam.D700SynchronizationDisplayType.SynchronizationDisplay_3DecPoints
                Lbl_ExpPowFactor_Value.Text = String.Format("{0:0.000}", CDec(defVal) / 1000)
        End Select

        ' A raw value of 1000 means unity (1.000) and gets no type text. Below 1000, for example
        ' 950 shown as 0.950, the label reads the "Ind" language entry; above 1000, for example
        ' 1050, it reads "Cap". A missing key in languageDict throws here.
        Select Case defVal
            Case 1000
                Lbl_ExpPowFactor_Type.Text = ""
            Case Is < 1000
                Lbl_ExpPowFactor_Type.Text = MainControlModule.languageDict.Item("Ind")
            Case Is > 1000
                Lbl_ExpPowFactor_Type.Text = MainControlModule.languageDict.Item("Cap")
        End Select
    End Sub

    ''' <summary>
    ''' Sets up a TrackBar and its paired NumericUpDown from the same raw integer range. The
    ''' TrackBar always holds the raw integer. The NumericUpDown shows it scaled by the display
    ''' type. For example, with one decimal point, 0..500 with a default of 235 becomes 0.0..50.0
    ''' with 23.5 shown and a step of 0.1.
    ''' </summary>
    Private Sub Set_SynchronizationParamatersGUI_Object(ByRef trcBar As TrackBar, ByRef nmUpDown As NumericUpDown, _
                                                        ByVal minVal As Integer, ByVal maxVal As Integer, ByVal defVal As Integer, _
                                                        ByVal DisplayType As D700SynchronizationDisplayType)
        trcBar.Minimum = minVal
        trcBar.Maximum = maxVal
        trcBar.Value = defVal

        ' Minimum and Maximum are set before Value, because a NumericUpDown throws if Value falls
        ' outside its current range. If the display type matches none of these cases, the
        ' NumericUpDown is left as it was.
        Select Case DisplayType
            Case ModBusRam.D700SynchronizationDisplayType.SynchronizationDisplay_NoDecPoints
                nmUpDown.DecimalPlaces = 0
                nmUpDown.Minimum = minVal
                nmUpDown.Maximum = maxVal
                nmUpDown.Value = defVal
                nmUpDown.Increment = 1

            Case ModBusRam.D700SynchronizationDisplayType.SynchronizationDisplay_1DecPoint
                nmUpDown.DecimalPlaces = 1
                nmUpDown.Minimum = CDec(minVal) / 10
                nmUpDown.Maximum = CDec(maxVal) / 10
                nmUpDown.Value = CDec(defVal) / 10
                nmUpDown.Increment = 0.1

            Case ModBusRam.D700SynchronizationDisplayType.SynchronizationDisplay_2DecPoints
                nmUpDown.DecimalPlaces = 2
                nmUpDown.Minimum = CDec(minVal) / 100
                nmUpDown.Maximum = CDec(maxVal) / 100
                nmUpDown.Value = CDec(defVal) / 100
                nmUpDown.Increment = 0.01

            Case ModBusRam.D700SynchronizationDisplayType.SynchronizationDisplay_3DecPoints
                nmUpDown.DecimalPlaces = 3
                nmUpDown.Minimum = CDec(minVal) / 1000
                nmUpDown.Maximum = CDec(maxVal) / 1000
                nmUpDown.Value = CDec(defVal) / 1000
                nmUpDown.Increment = 0.001

            ' This type multiplies rather than divides. A raw range of 0..50 with a default of 5
            ' shows as 0..500 with 50, and each step moves by 10. So one raw unit equals 10
            ' displayed units.
            Case ModBusRam.D700SynchronizationDisplayType.SynchronizationDisplay_Times10
                nmUpDown.DecimalPlaces = 0
                nmUpDown.Minimum = CDec(minVal) * 10
                nmUpDown.Maximum = CDec(maxVal) * 10
                nmUpDown.Value = CDec(defVal) * 10
                nmUpDown.Increment = 10
        End Select
    End Sub

    ''' <summary>
    ''' Works like the setup above but only for a NumericUpDown with no TrackBar. It handles only
    ''' the none, one and two decimal point types. For the three-decimal and times-10 types, no case
    ''' matches, so the control keeps its earlier range and value.
    ''' </summary>
    Private Sub SetNumUpDown_SynchronizationProperties(ByRef nmUpDown As NumericUpDown, _
                                                                  ByVal minVal As Integer, ByVal maxVal As Integer, ByVal defVal As Integer, _
                                                                  ByVal DisplayType As D700SynchronizationDisplayType)

        Select Case DisplayType
            Case ModBusRam.D700SynchronizationDisplayType.SynchronizationDisplay_NoDecPoints
                nmUpDown.DecimalPlaces = 0
                nmUpDown.Minimum = minVal
                nmUpDown.Maximum = maxVal
                nmUpDown.Value = defVal
                nmUpDown.Increment = 1

            Case ModBusRam.D700SynchronizationDisplayType.SynchronizationDisplay_1DecPoint
                nmUpDown.DecimalPlaces = 1
                nmUpDown.Minimum = CDec(minVal) / 10
                nmUpDown.Maximum = CDec(maxVal) / 10
                nmUpDown.Value = CDec(defVal) / 10
                nmUpDown.Increment = 0.1

            Case ModBusRam.D700SynchronizationDisplayType.SynchronizationDisplay_2DecPoints
                nmUpDown.DecimalPlaces = 2
                nmUpDown.Minimum = CDec(minVal) / 100
                nmUpDown.Maximum = CDec(maxVal) / 100
                nmUpDown.Value = CDec(defVal) / 100
                nmUpDown.Increment = 0.01
        End Select
    End Sub

    ''' <summary>
    ''' Puts a raw integer into a NumericUpDown, scaled by its current DecimalPlaces. So a
    ''' properties setup must run first. For example, 235 with one decimal place shows 23.5.
    ''' Controls with three or more decimal places are left unchanged. A value outside the control's
    ''' range throws.
    ''' </summary>
    Private Sub SetNumUpDown_SynchronizationValue(ByRef numUpDown As NumericUpDown, ByVal val As Integer)

        Select Case numUpDown.DecimalPlaces
            Case 0
                numUpDown.Value = val
            Case 1
                numUpDown.Value = CDec(val) / 10
            Case 2
                numUpDown.Value = CDec(val) / 100
        End Select
    End Sub

    ''' <summary>
    ''' Does the opposite of the scaling above: turns a displayed decimal back into the TrackBar's
    ''' raw integer. For example, 23.5 with one decimal space gives CInt(235.0) = 235. CInt rounds
    ''' to the nearest integer and sends halves to the even one. Any decimalSpaces value other than
    ''' 0, 1 or 2 leaves the TrackBar untouched.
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
    ''' Keeps the configuration tree in step with the synchronization tab control. Each tab maps to
    ''' a fixed child of top-level node 8, from child 0 for no-break transfer to child 9 for up/down
    ''' pulse output. So the order of those tree nodes must match these indices. A tab not listed
    ''' leaves the tree selection as it is. The tree is still given focus afterwards.
    ''' </summary>
    Private Sub TbCntrl_Synchronization_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbCntrl_Synchronization.SelectedIndexChanged
        Select Case TbCntrl_Synchronization.SelectedTab.Name
            Case TbPg_NoBrakeTransfer.Name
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
        TrVw_MainConfig.Select()
    End Sub


    ''' <summary>
    ''' Fills the insufficient startup power action combo from its ModBusRam list. Clearing first
    ''' means repeated calls do not duplicate entries, but the current selection is lost. The item
    ''' order must match the index that is later read back as the stored value.
    ''' </summary>
    Private Sub SetControlBox_SynchronizationInsufficientStartupPowerAction()
        cmbBx_InsufficientStartupPowerAction.Items.Clear()

        For Each action As String In ModBusRam.D700_InsufficientStartupPowerActionList
            cmbBx_InsufficientStartupPowerAction.Items.Add(action)
        Next
    End Sub

    ''' <summary>
    ''' Fills the minimum genset fail action combo from its list. Items are cleared first, so the
    ''' selection is reset.
    ''' </summary>
    Private Sub SetControlBox_SynchronizationMinimumGensetFailAction()
        cmbBx_MinimumGensetFailAction.Items.Clear()

        For Each action As String In ModBusRam.D700_MinimumGensetFailActionList
            cmbBx_MinimumGensetFailAction.Items.Add(action)
        Next
    End Sub

    ''' <summary>
    ''' Fills the multi-genset startup option combo. As with the other fillers, the list order sets
    ''' the index each option takes.
    ''' </summary>
    Private Sub SetControlBox_MutliGensetStartUpOption()
        cmbBx_MultiGensetStartUpOption.Items.Clear()

        For Each opt As String In ModBusRam.D700_MultiGensetStartUpOptionList
            cmbBx_MultiGensetStartUpOption.Items.Add(opt)
        Next
    End Sub

    ''' <summary>
    ''' Fills the excitation loss alarm combo from its ModBusRam list, after clearing it.
    ''' </summary>
    Private Sub SetControlBox_SynchronizationExcitationAction()
        cmbBx_ExcitationLossAlarm.Items.Clear()

        For Each action As String In ModBusRam.D700_ExcitationLossAlarmList
            cmbBx_ExcitationLossAlarm.Items.Add(action)
        Next
    End Sub

    ''' <summary>
    ''' Fills the load management method combo. The bit-mask builder below reads its index 1 as a
    ''' flag, so the list's second entry carries that meaning.
    ''' </summary>
    Private Sub SetControlBox_SynchronizationLoadManagmentMethod()
        cmbBx_LoadManagmentMethod.Items.Clear()

        For Each meth As String In ModBusRam.D700_LoadManagmentMethodList
            cmbBx_LoadManagmentMethod.Items.Add(meth)
        Next
    End Sub

    ''' <summary>
    ''' Loads the datalink baud rate choices in one AddRange call instead of a loop.
    ''' </summary>
    Private Sub SetControlBox_SynchronizationDatalinkBaudRate()
        cmbBx_DatalinkBaudRate.Items.Clear()
        cmbBx_DatalinkBaudRate.Items.AddRange(ModBusRam.D700_DatalinkBaudRateList)
    End Sub

    ''' <summary>
    ''' Loads the voltage difference check choices. Index 1 of this list is read as a flag by the
    ''' bit-mask builder.
    ''' </summary>
    Private Sub SetControlBox_SynchronizationVoltDiffChck()
        cmbBx_VoltDiffChck.Items.Clear()
        cmbBx_VoltDiffChck.Items.AddRange(ModBusRam.D700_VoltDiffCheckList)
    End Sub

    ''' <summary>
    ''' Packs the synchronization on/off options into one integer, one bit per option. Bits 0x1 to
    ''' 0x200 come from check boxes. Bit 0x400 is set when the load management method combo is at
    ''' index 1, and bit 0x1000 when the voltage difference check combo is at index 1. For example,
    ''' with only governor control and AVR control enabled, the result is 0x1 Or 0x8 = 9. An
    ''' unselected combo (index -1) adds no bit.
    ''' </summary>
    Private Function SetSynchronizationBitParametersValues() As Integer
        Dim iSynchBitValues As Integer = 0
        If chkBx_GovernorControlEnable.Checked = True Then iSynchBitValues = iSynchBitValues Or &H1
        If chkBx_GovernorReversePolarity.Checked = True Then iSynchBitValues = iSynchBitValues Or &H2
        If chkBx_GovernorDroopEnable.Checked = True Then iSynchBitValues = iSynchBitValues Or &H4
        If chkBx_AVRControlEnable.Checked = True Then iSynchBitValues = iSynchBitValues Or &H8
        If chkBx_AVRReversePolarity.Checked = True Then iSynchBitValues = iSynchBitValues Or &H10
        If chkBx_AVRDroopEnable.Checked = True Then iSynchBitValues = iSynchBitValues Or &H20
        If chkBx_NoBrakeTransferEnable.Checked = True Then iSynchBitValues = iSynchBitValues Or &H40
        If chkBx_SoftTransferEnable.Checked = True Then iSynchBitValues = iSynchBitValues Or &H80

        If chkBx_PeakLoppingEnable.Checked = True Then iSynchBitValues = iSynchBitValues Or &H100
        If chkBx_PowerExportEnable.Checked = True Then iSynchBitValues = iSynchBitValues Or &H200
        If cmbBx_LoadManagmentMethod.SelectedIndex = 1 Then iSynchBitValues = iSynchBitValues Or &H400
        If cmbBx_VoltDiffChck.SelectedIndex = 1 Then iSynchBitValues = iSynchBitValues Or &H1000

        Return iSynchBitValues
    End Function


    ''' <summary>
    ''' Copies every synchronization control into its fixed slot of
    ''' SynchronizationGlobalParametersFileArray, then fills
    ''' SynchronizationGlobalParametersFileArrayU from it. The slot numbers are the file layout, so
    ''' moving a control to a different index changes the saved format. TrackBars give raw integers
    ''' directly. NumericUpDowns and combos go through the GetSynchronizationParameter helpers.
    ''' </summary>
    Private Sub SynchronizationParametersToFile()
        Try
            Dim iByteCntr As Integer
            ' Every slot is zeroed first. Slots that no control writes below, such as 49 and 88,
            ' are then saved as 0 rather than keeping values from an earlier call.
            For iByteCntr = 0 To SynchronizationGlobalParametersFileArray.Length - 1
                SynchronizationGlobalParametersFileArray(iByteCntr) = 0
            Next

            SynchronizationGlobalParametersFileArray(8) = trcBr_ReversePower.Value
            SynchronizationGlobalParametersFileArray(17) = trcBr_SychronizationTimer.Value
            SynchronizationGlobalParametersFileArray(18) = trcBr_ContactorTimer.Value
            SynchronizationGlobalParametersFileArray(19) = trcBr_MaxFrequencyDifferenc.Value
            SynchronizationGlobalParametersFileArray(20) = trcBr_MaxVoltageDifference.Value
            SynchronizationGlobalParametersFileArray(21) = trcBr_MaxAngleDifference.Value
            SynchronizationGlobalParametersFileArray(81) = trcBr_PhaseOfset.Value

            SynchronizationGlobalParametersFileArray(2) = Me.GetSynchronizationParameters_NmUpDown_Value(nmUpDown_DatalinkAdress)
            SynchronizationGlobalParametersFileArray(79) = Me.GetSynchronizationParameters_NmUpDown_Value(nmUpDown_GensetNumberInSystem)
            SynchronizationGlobalParametersFileArray(78) = Me.GetSynchronizationParameter_CmbBox_Value(cmbBx_DatalinkBaudRate)

            SynchronizationGlobalParametersFileArray(3) = Me.GetSynchronizationParameters_NmUpDown_Value(nmUpDown_DeviceRunStopPriority)
            SynchronizationGlobalParametersFileArray(5) = Me.GetSynchronizationParameter_CmbBox_Value(cmbBx_MultiGensetStartUpOption)
            SynchronizationGlobalParametersFileArray(82) = Me.GetSynchronizationParameters_NmUpDown_Value(nmUpDown_NumberOfMainSyncUnitsInSystem)
            SynchronizationGlobalParametersFileArray(22) = Me.GetSynchronizationParameters_NmUpDown_Value(nmUpDown_DwellTimeOut)

            SynchronizationGlobalParametersFileArray(7) = Me.GetSynchronizationParameter_CmbBox_Value(cmbBx_InsufficientStartupPowerAction)
            SynchronizationGlobalParametersFileArray(80) = Me.GetSynchronizationParameter_CmbBox_Value(cmbBx_MinimumGensetFailAction)
            SynchronizationGlobalParametersFileArray(87) = Me.GetSynchronizationParameter_CmbBox_Value(cmbBx_ExcitationLossAlarm)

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

            ' Slot 89 holds the packed option bits, built from the check boxes and the two flag
            ' combos.
            SynchronizationGlobalParametersFileArray(89) = SetSynchronizationBitParametersValues()

            Dim CheckSum As Integer = 0
            ' Each entry is converted with CUShort. A negative value or one above 65535 throws
            ' OverflowException and stops the loop. That case is handled by the Catch below.
            For iByteCntr = 0 To SynchronizationGlobalParametersFileArray.Length - 1
                SynchronizationGlobalParametersFileArrayU(iByteCntr) = CUShort(SynchronizationGlobalParametersFileArray(iByteCntr))
                CheckSum = CheckSum + CUShort(SynchronizationGlobalParametersFileArray(iByteCntr))
            Next

        Catch ex As Exception
            ' Any failure, including a slot index beyond the array's length or an overflowing
            ' value, is reported only when Show_Error_Msg is set. Otherwise it is swallowed, and
            ' the arrays may be left only partly filled.
            If Show_Error_Msg Then
                MsgBox("SynchronizationParametersToFile() : ---> " + ex.ToString)
            End If
        End Try

    End Sub

#End Region

End Class
End Namespace
