' Loads synchronization settings that are already held in SynchronizationGlobalParametersFileArray
' into the form's controls. Most numeric settings drive a trackbar and numeric up-down pair
' through Set_SynchPrmGUI_Obj_Val. Each of those calls gets the stored value plus one row of
' D700SynchronizationParametersLimit, always column 4. A short group runs for every device, and a
' much larger group runs only when DeviceType is 1. Last, the checkboxes are cleared and element
' 89 is read as a bit mask, where each set bit checks a box or sets a combo box to index 1. The
' array must be filled before this runs, because nothing here reads a file itself.
Namespace D9001D
Partial Public Class MainFrmm
    Inherits Form

    ''' <summary>
    ''' The pairing of array element to limit row is chosen by hand for each control and follows no
    ''' single rule, so when adding or moving a setting, both indices must be changed together. The
    ''' order is common settings, then device-specific settings, then flag bits, and the flags must
    ''' come after the clear call near the end.
    ''' </summary>
    Private Sub ReadSynchronizationParametersFromFile()

        ' Only this call and the next one pass a label's text as the last argument, and every
        ' other pair passes an empty string. Element 8 is checked against limit row 14.
        Set_SynchPrmGUI_Obj_Val(trcBr_ReversePower, nmUpDown_ReversePower, SynchronizationGlobalParametersFileArray(8), D700SynchronizationParametersLimit(14, 4), Label2.Text)
        Set_SynchPrmGUI_Obj_Val(trcBr_SychronizationTimer, nmUpDown_SynchronizationTimer, SynchronizationGlobalParametersFileArray(17), D700SynchronizationParametersLimit(33, 4), Label5.Text)
        Set_SynchPrmGUI_Obj_Val(trcBr_ContactorTimer, nmUpDown_ContactorTimer, SynchronizationGlobalParametersFileArray(18), D700SynchronizationParametersLimit(34, 4), "")
        ' The array index here is HarmChnIxMax rather than a literal. Changing that value
        ' therefore changes which stored element feeds the maximum frequency difference control.
        Set_SynchPrmGUI_Obj_Val(trcBr_MaxFrequencyDifferenc, nmUpDown_MaxFrequencyDifference, SynchronizationGlobalParametersFileArray(HarmChnIxMax), D700SynchronizationParametersLimit(35, 4), "")
        Set_SynchPrmGUI_Obj_Val(trcBr_MaxVoltageDifference, nmUpDown_MaxVoltageDifference, SynchronizationGlobalParametersFileArray(20), D700SynchronizationParametersLimit(36, 4), "")
        Set_SynchPrmGUI_Obj_Val(trcBr_MaxAngleDifference, nmUpDown_MaxAngleDifference, SynchronizationGlobalParametersFileArray(21), D700SynchronizationParametersLimit(37, 4), "")
        ' Element 81 pairs with limit row 38, so the neighbouring rows 33 to 37 go with elements
        ' 17 to 21 while the array index jumps.
        Set_SynchPrmGUI_Obj_Val(trcBr_PhaseOfset, nmUpDown_PhaseOfset, SynchronizationGlobalParametersFileArray(81), D700SynchronizationParametersLimit(38, 4), "")

        ' For any DeviceType other than 1, none of the controls in this block are touched. They
        ' keep whatever values they showed before this call.
        If DeviceType = 1 Then
            ' These single up-down settings go through a helper that takes no trackbar and no
            ' label text, only the control, the stored value and a limit row.
            Set_SynchronizationParamatersGUI_Object_NmUpDown_Value(nmUpDown_DatalinkAdress, SynchronizationGlobalParametersFileArray(2), D700SynchronizationParametersLimit(4, 4))
            Set_SynchronizationParamatersGUI_Object_NmUpDown_Value(nmUpDown_GensetNumberInSystem, SynchronizationGlobalParametersFileArray(79), D700SynchronizationParametersLimit(7, 4))
            ' Selection settings such as baud rate, start-up option and fail actions pass the raw
            ' stored value with no limit row. Turning the value into a shown choice is left to
            ' each helper.
            SynchronizationParametersDatalinkBaudRateSelectItem(SynchronizationGlobalParametersFileArray(78))
            Set_SynchronizationParamatersGUI_Object_NmUpDown_Value(nmUpDown_DeviceRunStopPriority, SynchronizationGlobalParametersFileArray(3), D700SynchronizationParametersLimit(5, 4))
            ' Element 5 is the start-up option, and element 6, read further down, is the matching
            ' start-up power value.
            SynchronizationParameterMultiGensetStartUpOption(SynchronizationGlobalParametersFileArray(5))
            Set_SynchronizationParamatersGUI_Object_NmUpDown_Value(nmUpDown_NumberOfMainSyncUnitsInSystem, SynchronizationGlobalParametersFileArray(82), D700SynchronizationParametersLimit(9, 4))
            Set_SynchronizationParamatersGUI_Object_NmUpDown_Value(nmUpDown_DwellTimeOut, SynchronizationGlobalParametersFileArray(22), D700SynchronizationParametersLimit(39, 4))
            SynchronizationParametersInsufficientStartUpPowerAction(SynchronizationGlobalParametersFileArray(7))
            SynchronizationParameterMinimumGensetFailAction(SynchronizationGlobalParametersFileArray(80))
            ' Element 87 is read here, between the up-down settings that end at 82 and the flag
            ' word at 89.
            SynchronizationParameterExcitationLossAlarm(SynchronizationGlobalParametersFileArray(87))

            ' Rated powers come from the first two elements and are paired with limit rows 0 and
            ' 1. The mains ratings, elements 84 and 85, use rows 2 and 3 further down.
            Set_SynchPrmGUI_Obj_Val(trcBr_GensetActivePowerRate, nmUpDown_GensetActivePowerRate, SynchronizationGlobalParametersFileArray(0), D700SynchronizationParametersLimit(0, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_GensetReactivePowerRate, nmUpDown_GensetReactivePowerRate, SynchronizationGlobalParametersFileArray(1), D700SynchronizationParametersLimit(1, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_MasterChangeDelay, nmUpDown_MasterChangeDelay, SynchronizationGlobalParametersFileArray(4), D700SynchronizationParametersLimit(10, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_MultiGensetStartUpPower, nmUpDown_MultiGensetStartUpPower, SynchronizationGlobalParametersFileArray(6), D700SynchronizationParametersLimit(12, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_DeadBusbarLimit, nmUpDown_DeadBusbarLimit, SynchronizationGlobalParametersFileArray(83), D700SynchronizationParametersLimit(16, 4), "")
            ' The phase, frequency and voltage gains use elements 23 to 34 and limit rows 40 to
            ' 51, a fixed offset of 17. For example, element 26 (phase D gain) uses row 43.
            Set_SynchPrmGUI_Obj_Val(trcBr_PhaseGlobalGain, nmUpDown_PhaseGlobalGain, SynchronizationGlobalParametersFileArray(23), D700SynchronizationParametersLimit(40, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_PhasePGain, nmUpDown_PhasePGain, SynchronizationGlobalParametersFileArray(24), D700SynchronizationParametersLimit(41, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_PhaseIGain, nmUpDown_PhaseIGain, SynchronizationGlobalParametersFileArray(25), D700SynchronizationParametersLimit(42, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_PhaseDGain, nmUpDown_PhaseDGain, SynchronizationGlobalParametersFileArray(26), D700SynchronizationParametersLimit(43, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_FrequencyGGain, nmUpDown_FrequencyGGain, SynchronizationGlobalParametersFileArray(27), D700SynchronizationParametersLimit(44, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_FrequencyPGain, nmUpDown_FrequencyPGain, SynchronizationGlobalParametersFileArray(28), D700SynchronizationParametersLimit(45, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_FrequencyIGain, nmUpDown_FrequencyIGain, SynchronizationGlobalParametersFileArray(29), D700SynchronizationParametersLimit(46, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_FrequencyDGain, nmUpDown_FrequencyDGain, SynchronizationGlobalParametersFileArray(30), D700SynchronizationParametersLimit(47, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_VoltageGGain, nmUpDown_VoltageGGain, SynchronizationGlobalParametersFileArray(31), D700SynchronizationParametersLimit(48, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_VoltagePGain, nmUpDown_VoltagePGain, SynchronizationGlobalParametersFileArray(32), D700SynchronizationParametersLimit(49, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_VoltageIGain, nmUpDown_VoltageIGain, SynchronizationGlobalParametersFileArray(33), D700SynchronizationParametersLimit(50, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_VoltageDGain, nmUpDown_VoltageDGain, SynchronizationGlobalParametersFileArray(34), D700SynchronizationParametersLimit(51, 4), "")
            ' The nominal frequency and voltage gains use elements 70 to 77 with limit rows 66 to
            ' 73, an offset of minus 4.
            Set_SynchPrmGUI_Obj_Val(trcBr_NominalFrequencyGGain, nmUpDown_NominalFrequencyGGain, SynchronizationGlobalParametersFileArray(70), D700SynchronizationParametersLimit(66, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_NominalFrequencyPGain, nmUpDown_NominalFrequencyPGain, SynchronizationGlobalParametersFileArray(71), D700SynchronizationParametersLimit(67, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_NominalFrequencyIGain, nmUpDown_NominalFrequencyIGain, SynchronizationGlobalParametersFileArray(72), D700SynchronizationParametersLimit(68, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_NominalFrequencyDGain, nmUpDown_NominalFrequencyDGain, SynchronizationGlobalParametersFileArray(73), D700SynchronizationParametersLimit(69, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_NominalVoltageGGain, nmUpDown_NominalVoltageGGain, SynchronizationGlobalParametersFileArray(74), D700SynchronizationParametersLimit(70, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_NominalVoltagePGain, nmUpDown_NominalVoltagePGain, SynchronizationGlobalParametersFileArray(75), D700SynchronizationParametersLimit(71, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_NominalVoltageIGain, nmUpDown_NominalVoltageIGain, SynchronizationGlobalParametersFileArray(76), D700SynchronizationParametersLimit(72, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_NominalVoltageDGain, nmUpDown_NominalVoltageDGain, SynchronizationGlobalParametersFileArray(77), D700SynchronizationParametersLimit(73, 4), "")
            ' The governor and AVR output limits skip limit rows. Governor uses HarmChnIxMax, 20,
            ' 21 and 23, and AVR uses 26, 27, 28 and 30, so rows 22, 24, 25 and 29 are not read in
            ' this method. Do not assume that consecutive elements take consecutive rows.
            Set_SynchPrmGUI_Obj_Val(trcBr_GovernorOutLowLimit, nmUpDown_GovernorOutLowLimit, SynchronizationGlobalParametersFileArray(9), D700SynchronizationParametersLimit(HarmChnIxMax, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_GovernorOutHighLimit, nmUpDown_GovernorOutHighLimit, SynchronizationGlobalParametersFileArray(10), D700SynchronizationParametersLimit(20, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_GovernorOutRestPoint, nmUpDown_GovernorOutRestPoint, SynchronizationGlobalParametersFileArray(11), D700SynchronizationParametersLimit(21, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_GovernorOutDroop, nmUpDown_GovernorOutDroop, SynchronizationGlobalParametersFileArray(12), D700SynchronizationParametersLimit(23, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_AVROutLowLimit, nmUpDown_AVROutLowLimit, SynchronizationGlobalParametersFileArray(13), D700SynchronizationParametersLimit(26, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_AVROutHighLimit, nmUpDown_AVROutHighLimit, SynchronizationGlobalParametersFileArray(14), D700SynchronizationParametersLimit(27, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_AVROutRestPoint, nmUpDown_AVROutRestPoint, SynchronizationGlobalParametersFileArray(15), D700SynchronizationParametersLimit(28, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_AVROutDroop, nmUpDown_AVROutDroop, SynchronizationGlobalParametersFileArray(16), D700SynchronizationParametersLimit(30, 4), "")
            ' Elements 35 to 39 (soft transfer timer, ramps and ramp limits) map to limit rows 53
            ' to 57, an offset of 18.
            Set_SynchPrmGUI_Obj_Val(trcBr_SoftTransferTimer, nmUpDown_SoftTransferTimer, SynchronizationGlobalParametersFileArray(35), D700SynchronizationParametersLimit(53, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_kWRamp, nmUpDown_kWRamp, SynchronizationGlobalParametersFileArray(36), D700SynchronizationParametersLimit(54, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_kVArRamp, nmUpDown_kVArRamp, SynchronizationGlobalParametersFileArray(37), D700SynchronizationParametersLimit(55, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_RampOnHighLimit, nmUpDown_RampOnHighLimit, SynchronizationGlobalParametersFileArray(38), D700SynchronizationParametersLimit(56, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_RampOffLowLimit, nmUpDown_RampOffLowLimit, SynchronizationGlobalParametersFileArray(39), D700SynchronizationParametersLimit(57, 4), "")
            ' Load-share gains use elements 62 to 69 and limit rows 58 to 65, an offset of minus
            ' 4, with kW in the first four and kVAr in the last four.
            Set_SynchPrmGUI_Obj_Val(trcBr_kWShareGGain, nmUpDown_kWShareGGain, SynchronizationGlobalParametersFileArray(62), D700SynchronizationParametersLimit(58, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_kWSharePGain, nmUpDown_kWSharePGain, SynchronizationGlobalParametersFileArray(63), D700SynchronizationParametersLimit(59, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_kWShareIGain, nmUpDown_kWShareIGain, SynchronizationGlobalParametersFileArray(64), D700SynchronizationParametersLimit(60, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_kWShareDGain, nmUpDown_kWShareDGain, SynchronizationGlobalParametersFileArray(65), D700SynchronizationParametersLimit(61, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_kVArShareGGain, nmUpDown_kVArShareGGain, SynchronizationGlobalParametersFileArray(66), D700SynchronizationParametersLimit(62, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_kVArSharePGain, nmUpDown_kVArSharePGain, SynchronizationGlobalParametersFileArray(67), D700SynchronizationParametersLimit(63, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_kVArShareIGain, nmUpDown_kVArShareIGain, SynchronizationGlobalParametersFileArray(68), D700SynchronizationParametersLimit(64, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_kVArShareDGain, nmUpDown_kVArShareDGain, SynchronizationGlobalParametersFileArray(69), D700SynchronizationParametersLimit(65, 4), "")
            ' Element 86 goes with limit row 78, which sits just after the genset delay rows 74 to
            ' 77 used below.
            Set_SynchPrmGUI_Obj_Val(trcBr_LoadManagmentInhibitDelay, nmUpDown_LoadManagmentInhibitDelay, SynchronizationGlobalParametersFileArray(86), D700SynchronizationParametersLimit(78, 4), "")
            ' Elements 58 to 61 (delayed start, quick start, delayed stop and run/stop delay) use
            ' limit rows 74 to 77.
            Set_SynchPrmGUI_Obj_Val(trcBr_GensetDelayedStart, nmUpDown_GensetDelayedStart, SynchronizationGlobalParametersFileArray(58), D700SynchronizationParametersLimit(74, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_GensetQuickStart, nmUpDown_GensetQuickStart, SynchronizationGlobalParametersFileArray(59), D700SynchronizationParametersLimit(75, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_GensetDelayedStop, nmUpDown_GensetDelayedStop, SynchronizationGlobalParametersFileArray(60), D700SynchronizationParametersLimit(76, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_GensetRunStopDelay, nmUpDown_GensetRunStopDelay, SynchronizationGlobalParametersFileArray(61), D700SynchronizationParametersLimit(77, 4), "")
            ' The peak lopping settings are elements 44 to 47 with limit rows 84 to 87, an offset
            ' of 40.
            Set_SynchPrmGUI_Obj_Val(trcBr_PeakLoppingMaxMainsPower, nmUpDown_PeakLoppingMaxMainsPower, SynchronizationGlobalParametersFileArray(44), D700SynchronizationParametersLimit(84, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_PeakLoppingStartPower, nmUpDown_PeakLoppingStartPower, SynchronizationGlobalParametersFileArray(45), D700SynchronizationParametersLimit(85, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_PeakLoppingStopPower, nmUpDown_PeakLoppingStopPower, SynchronizationGlobalParametersFileArray(46), D700SynchronizationParametersLimit(86, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_PeakLoppingDelay, nmUpDown_PeakLoppingDelay, SynchronizationGlobalParametersFileArray(47), D700SynchronizationParametersLimit(87, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_MainsActivePowerRate, nmUpDown_MainsActivePowerRate, SynchronizationGlobalParametersFileArray(84), D700SynchronizationParametersLimit(2, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_MainsReactivePowerRate, nmUpDown_MainsReactivePowerRate, SynchronizationGlobalParametersFileArray(85), D700SynchronizationParametersLimit(3, 4), "")
            ' Element 48 uses row 89. Element 49 and limit row 90 are not read anywhere in this
            ' method.
            Set_SynchPrmGUI_Obj_Val(trcBr_ExportedPower, nmUpDown_ExportedPower, SynchronizationGlobalParametersFileArray(48), D700SynchronizationParametersLimit(89, 4), "")
            ' Fixed kW and fixed power factor gains use elements 50 to 57 and limit rows 91 to 98,
            ' an offset of 41. For example, element 54 (fixed PF G gain) uses row 95.
            Set_SynchPrmGUI_Obj_Val(trcBr_FixedkWGGain, nmUpDown_FixedkWGGain, SynchronizationGlobalParametersFileArray(50), D700SynchronizationParametersLimit(91, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_FixedkWPGain, nmUpDown_FixedkWPGain, SynchronizationGlobalParametersFileArray(51), D700SynchronizationParametersLimit(92, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_FixedkWIGain, nmUpDown_FixedkWIGain, SynchronizationGlobalParametersFileArray(52), D700SynchronizationParametersLimit(93, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_FixedkWDGain, nmUpDown_FixedkWDGain, SynchronizationGlobalParametersFileArray(53), D700SynchronizationParametersLimit(94, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_FixedPowerFactorGGain, nmUpDown_FixedPowerFactorGGain, SynchronizationGlobalParametersFileArray(54), D700SynchronizationParametersLimit(95, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_FixedPowerFactorPGain, nmUpDown_FixedPowerFactorPGain, SynchronizationGlobalParametersFileArray(55), D700SynchronizationParametersLimit(96, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_FixedPowerFactorIGain, nmUpDown_FixedPowerFactorIGain, SynchronizationGlobalParametersFileArray(56), D700SynchronizationParametersLimit(97, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_FixedPowerFactorDGain, nmUpDown_FixedPowerFactorDGain, SynchronizationGlobalParametersFileArray(57), D700SynchronizationParametersLimit(98, 4), "")

            ' Elements 40 to 43 (parallel check delay, reverse power, RoCoF and vector shift
            ' limits) use rows 79 to 82.
            Set_SynchPrmGUI_Obj_Val(trcBr_ParallelCheckDelay, nmUpDown_ParallelCheckDelay, SynchronizationGlobalParametersFileArray(40), D700SynchronizationParametersLimit(79, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_ReversePowerLimit, nmUpDown_ReversePowerLimit, SynchronizationGlobalParametersFileArray(41), D700SynchronizationParametersLimit(80, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_RoCoFLimit, nmUpDown_RoCoFLimit, SynchronizationGlobalParametersFileArray(42), D700SynchronizationParametersLimit(81, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_VectorShiftLimit, nmUpDown_VectorShiftLimit, SynchronizationGlobalParametersFileArray(43), D700SynchronizationParametersLimit(82, 4), "")
        End If

        ' The checks below only ever set a box to checked and never uncheck it. Clearing first
        ' stops a flag that is off in the new data from staying checked from an earlier load. The
        ' combo boxes below are only ever set to index 1 in this method.
        SynchronizationClearAllCheckBoxes()
        ' Element 89 is a flag word tested bit by bit with And. For example, a value of 69 (64 + 4
        ' + 1) checks no-brake transfer, governor droop and governor control, and leaves every
        ' other flag alone.
        If (SynchronizationGlobalParametersFileArray(89) And 64) > 0 Then
            chkBx_NoBrakeTransferEnable.Checked = True
        End If
        ' Bits 10, 12 and 15 (1024, 4096, 32768) each move a combo box to index 1 instead of
        ' checking a box. When the bit is clear, the combo box keeps whatever index it had.
        If (SynchronizationGlobalParametersFileArray(89) And 1024) > 0 Then
            cmbBx_LoadManagmentMethod.SelectedIndex = 1
        End If
        If (SynchronizationGlobalParametersFileArray(89) And 4096) > 0 Then
            cmbBx_VoltDiffChck.SelectedIndex = 1
        End If
        If (SynchronizationGlobalParametersFileArray(89) And 32768) > 0 Then
            cmbBx_PeakLoppingPriority.SelectedIndex = 1
        End If

        ' Bits 0 to 2 belong to the governor (control, reverse polarity, droop). Each test is
        ' independent of the others, so the order in which they appear does not change the result.
        If (SynchronizationGlobalParametersFileArray(89) And 4) > 0 Then
            chkBx_GovernorDroopEnable.Checked = True
        End If
        If (SynchronizationGlobalParametersFileArray(89) And 1) > 0 Then
            chkBx_GovernorControlEnable.Checked = True
        End If
        If (SynchronizationGlobalParametersFileArray(89) And 2) > 0 Then
            chkBx_GovernorReversePolarity.Checked = True
        End If
        ' Bits 3 to 5 (8, 16, 32) are the AVR counterparts of the governor bits 0 to 2, in the
        ' same control, polarity, droop order.
        If (SynchronizationGlobalParametersFileArray(89) And 32) > 0 Then
            chkBx_AVRDroopEnable.Checked = True
        End If
        If (SynchronizationGlobalParametersFileArray(89) And 8) > 0 Then
            chkBx_AVRControlEnable.Checked = True
        End If
        If (SynchronizationGlobalParametersFileArray(89) And 16) > 0 Then
            chkBx_AVRReversePolarity.Checked = True
        End If
        ' Bits 7, 8 and 9 cover soft transfer, peak lopping and power export. Bits 11, 13 and 14
        ' of element 89 are not tested anywhere in this method.
        If (SynchronizationGlobalParametersFileArray(89) And 128) > 0 Then
            chkBx_SoftTransferEnable.Checked = True
        End If
        If (SynchronizationGlobalParametersFileArray(89) And 256) > 0 Then
            chkBx_PeakLoppingEnable.Checked = True
        End If
        ' Bit 9 (512) is the last flag handled here. Any higher bit other than 10, 12 and 15 has
        ' no effect on the form.
        If (SynchronizationGlobalParametersFileArray(89) And 512) > 0 Then
            chkBx_PowerExportEnable.Checked = True
        End If

    End Sub

End Class
End Namespace
