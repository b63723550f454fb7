' Fills the form's synchronization controls from values already held in
' SynchronizationGlobalParametersFileArray, which this code reads but does not modify. Most
' numeric parameters go to a shared setter that receives both a track bar and a numeric up-down,
' together with one entry from column 4 of D700SynchronizationParametersLimit. A few go to an
' up-down-only setter, and enumerated ones go to dedicated selection routines. A small group loads
' for every device, and a much larger group loads only when DeviceType is 1. Finally, after a
' reset call, element 89 is decoded bit by bit into check boxes and combo-box indices, so the
' array must be populated before this method runs.
Imports System.IO.Ports
Namespace D9001D
Partial Public Class MainFrm_D700MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes no arguments and returns nothing; all input comes from the two form-level arrays and
    ''' DeviceType, and all output goes into controls. The file element and the limit row are chosen
    ''' separately in every call. For example, reverse power reads file element 8 but limit row 14,
    ''' so adding or moving a parameter means updating both numbers in that one call.
    ''' </summary>
    Private Sub ReadSynchronizationParametersFromFile()

        ' Unlike every later call, this one and the next pass a label's current text as the last
        ' argument instead of an empty string, so the setter receives whatever those labels show
        ' at the moment of loading.
        Call Set_SynchPrmGUI_Obj_Val(trcBr_ReversePower, nmUpDown_ReversePower, SynchronizationGlobalParametersFileArray(8), D700SynchronizationParametersLimit(14, 4), Label2.Text)

        Call Set_SynchPrmGUI_Obj_Val(trcBr_SychronizationTimer, nmUpDown_SynchronizationTimer, SynchronizationGlobalParametersFileArray(17), D700SynchronizationParametersLimit(33, 4), Label5.Text)
        ' Elements 17 to 21 map to limit rows 33 to 37, an offset of 16. Phase offset breaks that
        ' pattern by reading element 81 with row 38.
        Call Set_SynchPrmGUI_Obj_Val(trcBr_ContactorTimer, nmUpDown_ContactorTimer, SynchronizationGlobalParametersFileArray(18), D700SynchronizationParametersLimit(34, 4), "")
        Call Set_SynchPrmGUI_Obj_Val(trcBr_MaxFrequencyDifferenc, nmUpDown_MaxFrequencyDifference, SynchronizationGlobalParametersFileArray(19), D700SynchronizationParametersLimit(35, 4), "")
        Call Set_SynchPrmGUI_Obj_Val(trcBr_MaxVoltageDifference, nmUpDown_MaxVoltageDifference, SynchronizationGlobalParametersFileArray(20), D700SynchronizationParametersLimit(36, 4), "")
        Call Set_SynchPrmGUI_Obj_Val(trcBr_MaxAngleDifference, nmUpDown_MaxAngleDifference, SynchronizationGlobalParametersFileArray(21), D700SynchronizationParametersLimit(37, 4), "")
        Call Set_SynchPrmGUI_Obj_Val(trcBr_PhaseOfset, nmUpDown_PhaseOfset, SynchronizationGlobalParametersFileArray(81), D700SynchronizationParametersLimit(38, 4), "")

        ' Everything up to the End If loads only for DeviceType 1. For any other value, those
        ' controls keep whatever they showed before, because nothing in this method resets them.
        ' The calls above this If run for every device type.
        If (DeviceType = 1) Then
            ' These up-down-only calls pass no track bar. The selection routines mixed in with
            ' them receive only the raw file value, and no column-4 limit entry is passed for
            ' those settings at all.
            Call Set_SynchronizationParamatersGUI_Object_NmUpDown_Value(nmUpDown_DatalinkAdress, SynchronizationGlobalParametersFileArray(2), D700SynchronizationParametersLimit(4, 4))
            Call Set_SynchronizationParamatersGUI_Object_NmUpDown_Value(nmUpDown_GensetNumberInSystem, SynchronizationGlobalParametersFileArray(79), D700SynchronizationParametersLimit(7, 4))
            Call SynchronizationParametersDatalinkBaudRateSelectItem(SynchronizationGlobalParametersFileArray(78))
            Call Set_SynchronizationParamatersGUI_Object_NmUpDown_Value(nmUpDown_DeviceRunStopPriority, SynchronizationGlobalParametersFileArray(3), D700SynchronizationParametersLimit(5, 4))
            Call SynchronizationParameterMultiGensetStartUpOption(SynchronizationGlobalParametersFileArray(5))
            Call Set_SynchronizationParamatersGUI_Object_NmUpDown_Value(nmUpDown_NumberOfMainSyncUnitsInSystem, SynchronizationGlobalParametersFileArray(82), D700SynchronizationParametersLimit(9, 4))
            Call Set_SynchronizationParamatersGUI_Object_NmUpDown_Value(nmUpDown_DwellTimeOut, SynchronizationGlobalParametersFileArray(22), D700SynchronizationParametersLimit(39, 4))
            Call SynchronizationParametersInsufficientStartUpPowerAction(SynchronizationGlobalParametersFileArray(7))
            Call SynchronizationParameterMinimumGensetFailAction(SynchronizationGlobalParametersFileArray(80))
            Call SynchronizationParameterExcitationLossAlarm(SynchronizationGlobalParametersFileArray(87))
            ' Rated genset powers are one of the few places where file element and limit row
            ' coincide: elements 0 and 1 use rows 0 and 1.
            Call Set_SynchPrmGUI_Obj_Val(trcBr_GensetActivePowerRate, nmUpDown_GensetActivePowerRate, SynchronizationGlobalParametersFileArray(0), D700SynchronizationParametersLimit(0, 4), "")
            Call Set_SynchPrmGUI_Obj_Val(trcBr_GensetReactivePowerRate, nmUpDown_GensetReactivePowerRate, SynchronizationGlobalParametersFileArray(1), D700SynchronizationParametersLimit(1, 4), "")
            Call Set_SynchPrmGUI_Obj_Val(trcBr_MasterChangeDelay, nmUpDown_MasterChangeDelay, SynchronizationGlobalParametersFileArray(4), D700SynchronizationParametersLimit(10, 4), "")
            Call Set_SynchPrmGUI_Obj_Val(trcBr_MultiGensetStartUpPower, nmUpDown_MultiGensetStartUpPower, SynchronizationGlobalParametersFileArray(6), D700SynchronizationParametersLimit(12, 4), "")
            Call Set_SynchPrmGUI_Obj_Val(trcBr_DeadBusbarLimit, nmUpDown_DeadBusbarLimit, SynchronizationGlobalParametersFileArray(83), D700SynchronizationParametersLimit(16, 4), "")
            ' The phase, frequency and voltage gain blocks follow a regular stride: elements 23 to
            ' 34 use limit rows 40 to 51, an offset of 17. Each block is ordered G, P, I, D.
            Call Set_SynchPrmGUI_Obj_Val(trcBr_PhaseGlobalGain, nmUpDown_PhaseGlobalGain, SynchronizationGlobalParametersFileArray(23), D700SynchronizationParametersLimit(40, 4), "")
            Call Set_SynchPrmGUI_Obj_Val(trcBr_PhasePGain, nmUpDown_PhasePGain, SynchronizationGlobalParametersFileArray(24), D700SynchronizationParametersLimit(41, 4), "")
            Call Set_SynchPrmGUI_Obj_Val(trcBr_PhaseIGain, nmUpDown_PhaseIGain, SynchronizationGlobalParametersFileArray(25), D700SynchronizationParametersLimit(42, 4), "")
            Call Set_SynchPrmGUI_Obj_Val(trcBr_PhaseDGain, nmUpDown_PhaseDGain, SynchronizationGlobalParametersFileArray(26), D700SynchronizationParametersLimit(43, 4), "")
            Call Set_SynchPrmGUI_Obj_Val(trcBr_FrequencyGGain, nmUpDown_FrequencyGGain, SynchronizationGlobalParametersFileArray(27), D700SynchronizationParametersLimit(44, 4), "")
            Call Set_SynchPrmGUI_Obj_Val(trcBr_FrequencyPGain, nmUpDown_FrequencyPGain, SynchronizationGlobalParametersFileArray(28), D700SynchronizationParametersLimit(45, 4), "")
            Call Set_SynchPrmGUI_Obj_Val(trcBr_FrequencyIGain, nmUpDown_FrequencyIGain, SynchronizationGlobalParametersFileArray(29), D700SynchronizationParametersLimit(46, 4), "")
            Call Set_SynchPrmGUI_Obj_Val(trcBr_FrequencyDGain, nmUpDown_FrequencyDGain, SynchronizationGlobalParametersFileArray(30), D700SynchronizationParametersLimit(47, 4), "")
            Call Set_SynchPrmGUI_Obj_Val(trcBr_VoltageGGain, nmUpDown_VoltageGGain, SynchronizationGlobalParametersFileArray(31), D700SynchronizationParametersLimit(48, 4), "")
            Call Set_SynchPrmGUI_Obj_Val(trcBr_VoltagePGain, nmUpDown_VoltagePGain, SynchronizationGlobalParametersFileArray(32), D700SynchronizationParametersLimit(49, 4), "")
            Call Set_SynchPrmGUI_Obj_Val(trcBr_VoltageIGain, nmUpDown_VoltageIGain, SynchronizationGlobalParametersFileArray(33), D700SynchronizationParametersLimit(50, 4), "")
            Call Set_SynchPrmGUI_Obj_Val(trcBr_VoltageDGain, nmUpDown_VoltageDGain, SynchronizationGlobalParametersFileArray(34), D700SynchronizationParametersLimit(51, 4), "")
            ' Nominal frequency and voltage gains read elements 70 to 77 against rows 66 to 73, an
            ' offset of 4.
            Call Set_SynchPrmGUI_Obj_Val(trcBr_NominalFrequencyGGain, nmUpDown_NominalFrequencyGGain, SynchronizationGlobalParametersFileArray(70), D700SynchronizationParametersLimit(66, 4), "")
            Call Set_SynchPrmGUI_Obj_Val(trcBr_NominalFrequencyPGain, nmUpDown_NominalFrequencyPGain, SynchronizationGlobalParametersFileArray(71), D700SynchronizationParametersLimit(67, 4), "")
            Call Set_SynchPrmGUI_Obj_Val(trcBr_NominalFrequencyIGain, nmUpDown_NominalFrequencyIGain, SynchronizationGlobalParametersFileArray(72), D700SynchronizationParametersLimit(68, 4), "")
            Call Set_SynchPrmGUI_Obj_Val(trcBr_NominalFrequencyDGain, nmUpDown_NominalFrequencyDGain, SynchronizationGlobalParametersFileArray(73), D700SynchronizationParametersLimit(69, 4), "")
            Call Set_SynchPrmGUI_Obj_Val(trcBr_NominalVoltageGGain, nmUpDown_NominalVoltageGGain, SynchronizationGlobalParametersFileArray(74), D700SynchronizationParametersLimit(70, 4), "")
            Call Set_SynchPrmGUI_Obj_Val(trcBr_NominalVoltagePGain, nmUpDown_NominalVoltagePGain, SynchronizationGlobalParametersFileArray(75), D700SynchronizationParametersLimit(71, 4), "")
            Call Set_SynchPrmGUI_Obj_Val(trcBr_NominalVoltageIGain, nmUpDown_NominalVoltageIGain, SynchronizationGlobalParametersFileArray(76), D700SynchronizationParametersLimit(72, 4), "")
            Call Set_SynchPrmGUI_Obj_Val(trcBr_NominalVoltageDGain, nmUpDown_NominalVoltageDGain, SynchronizationGlobalParametersFileArray(77), D700SynchronizationParametersLimit(73, 4), "")
            ' Governor and AVR output settings skip limit rows 22, 24, 25 and 29. Elements 9 to 12
            ' use rows 19, 20, 21 and 23, and elements 13 to 16 use rows 26, 27, 28 and 30, so no
            ' single offset describes them.
            Call Set_SynchPrmGUI_Obj_Val(trcBr_GovernorOutLowLimit, nmUpDown_GovernorOutLowLimit, SynchronizationGlobalParametersFileArray(9), D700SynchronizationParametersLimit(19, 4), "")
            Call Set_SynchPrmGUI_Obj_Val(trcBr_GovernorOutHighLimit, nmUpDown_GovernorOutHighLimit, SynchronizationGlobalParametersFileArray(10), D700SynchronizationParametersLimit(20, 4), "")
            Call Set_SynchPrmGUI_Obj_Val(trcBr_GovernorOutRestPoint, nmUpDown_GovernorOutRestPoint, SynchronizationGlobalParametersFileArray(11), D700SynchronizationParametersLimit(21, 4), "")
            Call Set_SynchPrmGUI_Obj_Val(trcBr_GovernorOutDroop, nmUpDown_GovernorOutDroop, SynchronizationGlobalParametersFileArray(12), D700SynchronizationParametersLimit(23, 4), "")
            Call Set_SynchPrmGUI_Obj_Val(trcBr_AVROutLowLimit, nmUpDown_AVROutLowLimit, SynchronizationGlobalParametersFileArray(13), D700SynchronizationParametersLimit(26, 4), "")
            Call Set_SynchPrmGUI_Obj_Val(trcBr_AVROutHighLimit, nmUpDown_AVROutHighLimit, SynchronizationGlobalParametersFileArray(14), D700SynchronizationParametersLimit(27, 4), "")
            Call Set_SynchPrmGUI_Obj_Val(trcBr_AVROutRestPoint, nmUpDown_AVROutRestPoint, SynchronizationGlobalParametersFileArray(15), D700SynchronizationParametersLimit(28, 4), "")
            Call Set_SynchPrmGUI_Obj_Val(trcBr_AVROutDroop, nmUpDown_AVROutDroop, SynchronizationGlobalParametersFileArray(16), D700SynchronizationParametersLimit(30, 4), "")

            ' Soft transfer and ramp settings map elements 35 to 39 to rows 53 to 57, an offset of
            ' 18.
            Call Set_SynchPrmGUI_Obj_Val(trcBr_SoftTransferTimer, nmUpDown_SoftTransferTimer, SynchronizationGlobalParametersFileArray(35), D700SynchronizationParametersLimit(53, 4), "")
            Call Set_SynchPrmGUI_Obj_Val(trcBr_kWRamp, nmUpDown_kWRamp, SynchronizationGlobalParametersFileArray(36), D700SynchronizationParametersLimit(54, 4), "")
            Call Set_SynchPrmGUI_Obj_Val(trcBr_kVArRamp, nmUpDown_kVArRamp, SynchronizationGlobalParametersFileArray(37), D700SynchronizationParametersLimit(55, 4), "")
            Call Set_SynchPrmGUI_Obj_Val(trcBr_RampOnHighLimit, nmUpDown_RampOnHighLimit, SynchronizationGlobalParametersFileArray(38), D700SynchronizationParametersLimit(56, 4), "")
            Call Set_SynchPrmGUI_Obj_Val(trcBr_RampOffLowLimit, nmUpDown_RampOffLowLimit, SynchronizationGlobalParametersFileArray(39), D700SynchronizationParametersLimit(57, 4), "")

            ' Load-share gains map elements 62 to 69 to rows 58 to 65, element minus 4. The timers
            ' that follow jump around: element 86 uses row 78, and elements 58 to 61 use rows 74
            ' to 77.
            Call Set_SynchPrmGUI_Obj_Val(trcBr_kWShareGGain, nmUpDown_kWShareGGain, SynchronizationGlobalParametersFileArray(62), D700SynchronizationParametersLimit(58, 4), "")
            Call Set_SynchPrmGUI_Obj_Val(trcBr_kWSharePGain, nmUpDown_kWSharePGain, SynchronizationGlobalParametersFileArray(63), D700SynchronizationParametersLimit(59, 4), "")
            Call Set_SynchPrmGUI_Obj_Val(trcBr_kWShareIGain, nmUpDown_kWShareIGain, SynchronizationGlobalParametersFileArray(64), D700SynchronizationParametersLimit(60, 4), "")
            Call Set_SynchPrmGUI_Obj_Val(trcBr_kWShareDGain, nmUpDown_kWShareDGain, SynchronizationGlobalParametersFileArray(65), D700SynchronizationParametersLimit(61, 4), "")
            Call Set_SynchPrmGUI_Obj_Val(trcBr_kVArShareGGain, nmUpDown_kVArShareGGain, SynchronizationGlobalParametersFileArray(66), D700SynchronizationParametersLimit(62, 4), "")
            Call Set_SynchPrmGUI_Obj_Val(trcBr_kVArSharePGain, nmUpDown_kVArSharePGain, SynchronizationGlobalParametersFileArray(67), D700SynchronizationParametersLimit(63, 4), "")
            Call Set_SynchPrmGUI_Obj_Val(trcBr_kVArShareIGain, nmUpDown_kVArShareIGain, SynchronizationGlobalParametersFileArray(68), D700SynchronizationParametersLimit(64, 4), "")
            Call Set_SynchPrmGUI_Obj_Val(trcBr_kVArShareDGain, nmUpDown_kVArShareDGain, SynchronizationGlobalParametersFileArray(69), D700SynchronizationParametersLimit(65, 4), "")
            Call Set_SynchPrmGUI_Obj_Val(trcBr_LoadManagmentInhibitDelay, nmUpDown_LoadManagmentInhibitDelay, SynchronizationGlobalParametersFileArray(86), D700SynchronizationParametersLimit(78, 4), "")
            Call Set_SynchPrmGUI_Obj_Val(trcBr_GensetDelayedStart, nmUpDown_GensetDelayedStart, SynchronizationGlobalParametersFileArray(58), D700SynchronizationParametersLimit(74, 4), "")
            Call Set_SynchPrmGUI_Obj_Val(trcBr_GensetQuickStart, nmUpDown_GensetQuickStart, SynchronizationGlobalParametersFileArray(59), D700SynchronizationParametersLimit(75, 4), "")
            Call Set_SynchPrmGUI_Obj_Val(trcBr_GensetDelayedStop, nmUpDown_GensetDelayedStop, SynchronizationGlobalParametersFileArray(60), D700SynchronizationParametersLimit(76, 4), "")
            Call Set_SynchPrmGUI_Obj_Val(trcBr_GensetRunStopDelay, nmUpDown_GensetRunStopDelay, SynchronizationGlobalParametersFileArray(61), D700SynchronizationParametersLimit(77, 4), "")

            ' Peak-lopping values map elements 44 to 47 to rows 84 to 87, element plus 40. Mains
            ' rates read elements 84 and 85 against rows 2 and 3, and exported power reads element
            ' 48 against row 89.
            Call Set_SynchPrmGUI_Obj_Val(trcBr_PeakLoppingMaxMainsPower, nmUpDown_PeakLoppingMaxMainsPower, SynchronizationGlobalParametersFileArray(44), D700SynchronizationParametersLimit(84, 4), "")
            Call Set_SynchPrmGUI_Obj_Val(trcBr_PeakLoppingStartPower, nmUpDown_PeakLoppingStartPower, SynchronizationGlobalParametersFileArray(45), D700SynchronizationParametersLimit(85, 4), "")
            Call Set_SynchPrmGUI_Obj_Val(trcBr_PeakLoppingStopPower, nmUpDown_PeakLoppingStopPower, SynchronizationGlobalParametersFileArray(46), D700SynchronizationParametersLimit(86, 4), "")
            Call Set_SynchPrmGUI_Obj_Val(trcBr_PeakLoppingDelay, nmUpDown_PeakLoppingDelay, SynchronizationGlobalParametersFileArray(47), D700SynchronizationParametersLimit(87, 4), "")
            Call Set_SynchPrmGUI_Obj_Val(trcBr_MainsActivePowerRate, nmUpDown_MainsActivePowerRate, SynchronizationGlobalParametersFileArray(84), D700SynchronizationParametersLimit(2, 4), "")
            Call Set_SynchPrmGUI_Obj_Val(trcBr_MainsReactivePowerRate, nmUpDown_MainsReactivePowerRate, SynchronizationGlobalParametersFileArray(85), D700SynchronizationParametersLimit(3, 4), "")
            Call Set_SynchPrmGUI_Obj_Val(trcBr_ExportedPower, nmUpDown_ExportedPower, SynchronizationGlobalParametersFileArray(48), D700SynchronizationParametersLimit(89, 4), "")

            ' Fixed kW and power-factor gains map elements 50 to 57 to rows 91 to 98, element plus
            ' 41.
            Call Set_SynchPrmGUI_Obj_Val(trcBr_FixedkWGGain, nmUpDown_FixedkWGGain, SynchronizationGlobalParametersFileArray(50), D700SynchronizationParametersLimit(91, 4), "")
            Call Set_SynchPrmGUI_Obj_Val(trcBr_FixedkWPGain, nmUpDown_FixedkWPGain, SynchronizationGlobalParametersFileArray(51), D700SynchronizationParametersLimit(92, 4), "")
            Call Set_SynchPrmGUI_Obj_Val(trcBr_FixedkWIGain, nmUpDown_FixedkWIGain, SynchronizationGlobalParametersFileArray(52), D700SynchronizationParametersLimit(93, 4), "")
            Call Set_SynchPrmGUI_Obj_Val(trcBr_FixedkWDGain, nmUpDown_FixedkWDGain, SynchronizationGlobalParametersFileArray(53), D700SynchronizationParametersLimit(94, 4), "")
            Call Set_SynchPrmGUI_Obj_Val(trcBr_FixedPowerFactorGGain, nmUpDown_FixedPowerFactorGGain, SynchronizationGlobalParametersFileArray(54), D700SynchronizationParametersLimit(95, 4), "")
            Call Set_SynchPrmGUI_Obj_Val(trcBr_FixedPowerFactorPGain, nmUpDown_FixedPowerFactorPGain, SynchronizationGlobalParametersFileArray(55), D700SynchronizationParametersLimit(96, 4), "")
            Call Set_SynchPrmGUI_Obj_Val(trcBr_FixedPowerFactorIGain, nmUpDown_FixedPowerFactorIGain, SynchronizationGlobalParametersFileArray(56), D700SynchronizationParametersLimit(97, 4), "")
            Call Set_SynchPrmGUI_Obj_Val(trcBr_FixedPowerFactorDGain, nmUpDown_FixedPowerFactorDGain, SynchronizationGlobalParametersFileArray(57), D700SynchronizationParametersLimit(98, 4), "")
            ' Elements 40 to 43 map to rows 79 to 82, element plus 39, across this group and the
            ' next.
            Call Set_SynchPrmGUI_Obj_Val(trcBr_ParallelCheckDelay, nmUpDown_ParallelCheckDelay, SynchronizationGlobalParametersFileArray(40), D700SynchronizationParametersLimit(79, 4), "")
            Call Set_SynchPrmGUI_Obj_Val(trcBr_ReversePowerLimit, nmUpDown_ReversePowerLimit, SynchronizationGlobalParametersFileArray(41), D700SynchronizationParametersLimit(80, 4), "")

            Call Set_SynchPrmGUI_Obj_Val(trcBr_RoCoFLimit, nmUpDown_RoCoFLimit, SynchronizationGlobalParametersFileArray(42), D700SynchronizationParametersLimit(81, 4), "")
            Call Set_SynchPrmGUI_Obj_Val(trcBr_VectorShiftLimit, nmUpDown_VectorShiftLimit, SynchronizationGlobalParametersFileArray(43), D700SynchronizationParametersLimit(82, 4), "")
        End If

        ' Must stay before the bit tests. Every test below only assigns the set state (Checked = 1
        ' or SelectedIndex = 1) and does nothing when its bit is clear. Without a prior reset, a
        ' flag set by an earlier load would stay shown after loading a file where that bit is
        ' clear.
        Call SynchronizationClearAllCheckBoxes()

        ' Element 89 is a flag word tested with And, where a non-zero result means the bit is set.
        ' For example, a value of &H105 contains &H100, &H4 and &H1, so peak lopping, governor
        ' droop and governor control get checked while every other control here keeps its reset
        ' state. Bits &H800, &H2000 and &H4000 are not read by this method.
        If ((SynchronizationGlobalParametersFileArray(89) And &H40) > 0) Then chkBx_NoBrakeTransferEnable.Checked = 1
        ' Each of these three combo boxes is a two-way choice held in one bit. A set bit selects
        ' index 1, and a clear bit leaves the current index untouched.
        If ((SynchronizationGlobalParametersFileArray(89) And &H400) > 0) Then cmbBx_LoadManagmentMethod.SelectedIndex = 1
        If ((SynchronizationGlobalParametersFileArray(89) And &H1000) > 0) Then cmbBx_VoltDiffChck.SelectedIndex = 1
        If ((SynchronizationGlobalParametersFileArray(89) And &H8000) > 0) Then cmbBx_PeakLoppingPriority.SelectedIndex = 1
        ' Assigning the integer 1 to Checked becomes True through VB's implicit conversion. The
        ' tests are not in bit order, which does no harm because each one touches a different
        ' control.
        If ((SynchronizationGlobalParametersFileArray(89) And &H4) > 0) Then chkBx_GovernorDroopEnable.Checked = 1
        If ((SynchronizationGlobalParametersFileArray(89) And &H1) > 0) Then chkBx_GovernorControlEnable.Checked = 1
        If ((SynchronizationGlobalParametersFileArray(89) And &H2) > 0) Then chkBx_GovernorReversePolarity.Checked = 1
        If ((SynchronizationGlobalParametersFileArray(89) And &H20) > 0) Then chkBx_AVRDroopEnable.Checked = 1
        If ((SynchronizationGlobalParametersFileArray(89) And &H8) > 0) Then chkBx_AVRControlEnable.Checked = 1
        If ((SynchronizationGlobalParametersFileArray(89) And &H10) > 0) Then chkBx_AVRReversePolarity.Checked = 1
        ' Soft transfer, peak lopping and power export are enabled by &H80, &H100 and &H200. Their
        ' numeric values were loaded only for DeviceType 1, but these check boxes are set for
        ' every device type.
        If ((SynchronizationGlobalParametersFileArray(89) And &H80) > 0) Then chkBx_SoftTransferEnable.Checked = 1
        If ((SynchronizationGlobalParametersFileArray(89) And &H100) > 0) Then chkBx_PeakLoppingEnable.Checked = 1
        If ((SynchronizationGlobalParametersFileArray(89) And &H200) > 0) Then chkBx_PowerExportEnable.Checked = 1

    End Sub

End Class
End Namespace
