' Copies the synchronization parameters held in SynchronizationGlobalParametersFileArray into this
' form's sliders, numeric up-downs, check boxes and combo boxes. Most numeric values go through
' Set_SynchPrmGUI_Obj_Val, which receives a trackbar, its numeric up-down, one stored value and
' column 4 of one row of D700SynchronizationParametersLimit. A few values go through up-down-only
' or selection helpers instead. Seven timing and difference values are loaded for every device,
' the large remainder only when DeviceType is 1. Element 89 is then read as a bit field, after
' SynchronizationClearAllCheckBoxes, and the method reads array indexes up to 89.
Imports System.IO.Ports
Imports D9001D.D500_HMI_1
Imports D9001D.ModBusRam
Imports D9001D.ModbusCRC16
Imports System.Drawing.Drawing2D
Imports System.Math
Imports D9001D.ModbusSlave.HardwareRamData
Namespace D9001D
Partial Public Class MainFrm_D500MK2
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' No file access happens in this method; every value is taken from
    ''' SynchronizationGlobalParametersFileArray, so that array must be filled before this runs or
    ''' the controls get whatever it currently holds. Each call pairs one array index with one limit
    ''' row, and the two usually differ (reverse power reads index 8 against row 14). When a
    ''' parameter is added or moved, both numbers must be changed together. Column 4 is the only
    ''' limit column used anywhere here.
    ''' </summary>
    Private Sub ReadSynchronizationParametersFromFile()
        'use the same functions in D700SynchronizationParametersSettingsWindow.vb
        'this code similar to the synchronization set values window code
        'read all paramaters that have computer limits from the file and put them on a bar with labels
        Set_SynchPrmGUI_Obj_Val(trcBr_ReversePower, nmUpDown_ReversePower, SynchronizationGlobalParametersFileArray(8),
                                 D700SynchronizationParametersLimit(14, 4), Label2.Text)
        ' Only this call and the reverse power call above hand a label's current text to the
        ' helper; every other call passes an empty string in that position.
        Set_SynchPrmGUI_Obj_Val(trcBr_SychronizationTimer, nmUpDown_SynchronizationTimer, SynchronizationGlobalParametersFileArray(17),
                                 D700SynchronizationParametersLimit(33, 4), Label5.Text)
        ' These calls, from reverse power down to phase offset, sit outside the DeviceType test,
        ' so they are the only slider values refreshed for devices other than type 1.
        Set_SynchPrmGUI_Obj_Val(trcBr_ContactorTimer, nmUpDown_ContactorTimer, SynchronizationGlobalParametersFileArray(18),
                                 D700SynchronizationParametersLimit(34, 4), "")
        ' The array index here comes from HarmChnIxMax rather than a literal, so which stored
        ' element fills the frequency difference control depends on that constant's value. The
        ' neighbouring calls read indexes 18 and 20 with limit rows 34 to 36.
        Set_SynchPrmGUI_Obj_Val(trcBr_MaxFrequencyDifferenc, nmUpDown_MaxFrequencyDifference, SynchronizationGlobalParametersFileArray(HarmChnIxMax),
                                 D700SynchronizationParametersLimit(35, 4), "")
        Set_SynchPrmGUI_Obj_Val(trcBr_MaxVoltageDifference, nmUpDown_MaxVoltageDifference, SynchronizationGlobalParametersFileArray(20),
                                 D700SynchronizationParametersLimit(36, 4), "")
        Set_SynchPrmGUI_Obj_Val(trcBr_MaxAngleDifference, nmUpDown_MaxAngleDifference, SynchronizationGlobalParametersFileArray(21),
                                 D700SynchronizationParametersLimit(37, 4), "")
        ' Phase offset is stored at index 81, far from the 17 to 21 run before it, while its limit
        ' row 38 follows straight on from 37. The file layout and the limit table are therefore
        ' ordered independently of each other.
        Set_SynchPrmGUI_Obj_Val(trcBr_PhaseOfset, nmUpDown_PhaseOfset, SynchronizationGlobalParametersFileArray(81),
                                 D700SynchronizationParametersLimit(38, 4), "")


        ' Everything inside this block runs only when DeviceType equals 1. For any other value
        ' this method does not write the controls below, so they keep whatever they held before.
        ' Only the seven calls above and the flag bits at the end then update the form.
        If (DeviceType = 1) Then
            ' Datalink address, genset number, run/stop priority, number of main sync units and
            ' dwell timeout go to numeric up-downs alone. The helper for these takes the value and
            ' one limit entry but no trackbar.
            Set_SynchronizationParamatersGUI_Object_NmUpDown_Value(nmUpDown_DatalinkAdress, SynchronizationGlobalParametersFileArray(2), D700SynchronizationParametersLimit(4, 4))
            Set_SynchronizationParamatersGUI_Object_NmUpDown_Value(nmUpDown_GensetNumberInSystem, SynchronizationGlobalParametersFileArray(79), D700SynchronizationParametersLimit(7, 4))
            ' Baud rate, the multi-genset start-up option and the three action and alarm settings
            ' below hand the raw stored value to their own selection routines without any limit
            ' row. Any range handling for them therefore lies in those routines, not here.
            SynchronizationParametersDatalinkBaudRateSelectItem(SynchronizationGlobalParametersFileArray(78))
            Set_SynchronizationParamatersGUI_Object_NmUpDown_Value(nmUpDown_DeviceRunStopPriority, SynchronizationGlobalParametersFileArray(3), D700SynchronizationParametersLimit(5, 4))
            SynchronizationParameterMultiGensetStartUpOption(SynchronizationGlobalParametersFileArray(5))
            Set_SynchronizationParamatersGUI_Object_NmUpDown_Value(nmUpDown_NumberOfMainSyncUnitsInSystem, SynchronizationGlobalParametersFileArray(82), D700SynchronizationParametersLimit(9, 4))
            Set_SynchronizationParamatersGUI_Object_NmUpDown_Value(nmUpDown_DwellTimeOut, SynchronizationGlobalParametersFileArray(22), D700SynchronizationParametersLimit(39, 4))
            SynchronizationParametersInsufficientStartUpPowerAction(SynchronizationGlobalParametersFileArray(7))
            SynchronizationParameterMinimumGensetFailAction(SynchronizationGlobalParametersFileArray(80))
            SynchronizationParameterExcitationLossAlarm(SynchronizationGlobalParametersFileArray(87))
            ' The genset power rates at indexes 0 and 1 use limit rows 0 and 1, one of the few
            ' places where array index and limit row coincide. The mains power rates further down
            ' use indexes 84 and 85 with rows 2 and 3.
            Set_SynchPrmGUI_Obj_Val(trcBr_GensetActivePowerRate, nmUpDown_GensetActivePowerRate, SynchronizationGlobalParametersFileArray(0),
                                    D700SynchronizationParametersLimit(0, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_GensetReactivePowerRate, nmUpDown_GensetReactivePowerRate, SynchronizationGlobalParametersFileArray(1),
                                    D700SynchronizationParametersLimit(1, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_MasterChangeDelay, nmUpDown_MasterChangeDelay, SynchronizationGlobalParametersFileArray(4),
                                    D700SynchronizationParametersLimit(10, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_MultiGensetStartUpPower, nmUpDown_MultiGensetStartUpPower, SynchronizationGlobalParametersFileArray(6),
                                    D700SynchronizationParametersLimit(12, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_DeadBusbarLimit, nmUpDown_DeadBusbarLimit, SynchronizationGlobalParametersFileArray(83),
                                    D700SynchronizationParametersLimit(16, 4), "")
            'governor and avr pid gain gui objects
            Set_SynchPrmGUI_Obj_Val(trcBr_PhaseGlobalGain, nmUpDown_PhaseGlobalGain, SynchronizationGlobalParametersFileArray(23),
                                    D700SynchronizationParametersLimit(40, 4), "")
            ' The phase, frequency and voltage gain groups each read four consecutive array
            ' indexes (23 to 34) against four consecutive limit rows (40 to 51), always in G, P,
            ' I, D order. Keeping both runs aligned keeps each gain checked against its own
            ' limits.
            Set_SynchPrmGUI_Obj_Val(trcBr_PhasePGain, nmUpDown_PhasePGain, SynchronizationGlobalParametersFileArray(24),
                                    D700SynchronizationParametersLimit(41, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_PhaseIGain, nmUpDown_PhaseIGain, SynchronizationGlobalParametersFileArray(25),
                                    D700SynchronizationParametersLimit(42, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_PhaseDGain, nmUpDown_PhaseDGain, SynchronizationGlobalParametersFileArray(26),
                                    D700SynchronizationParametersLimit(43, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_FrequencyGGain, nmUpDown_FrequencyGGain, SynchronizationGlobalParametersFileArray(27),
                                    D700SynchronizationParametersLimit(44, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_FrequencyPGain, nmUpDown_FrequencyPGain, SynchronizationGlobalParametersFileArray(28),
                                    D700SynchronizationParametersLimit(45, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_FrequencyIGain, nmUpDown_FrequencyIGain, SynchronizationGlobalParametersFileArray(29),
                                    D700SynchronizationParametersLimit(46, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_FrequencyDGain, nmUpDown_FrequencyDGain, SynchronizationGlobalParametersFileArray(30),
                                    D700SynchronizationParametersLimit(47, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_VoltageGGain, nmUpDown_VoltageGGain, SynchronizationGlobalParametersFileArray(31),
                                    D700SynchronizationParametersLimit(48, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_VoltagePGain, nmUpDown_VoltagePGain, SynchronizationGlobalParametersFileArray(32),
                                    D700SynchronizationParametersLimit(49, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_VoltageIGain, nmUpDown_VoltageIGain, SynchronizationGlobalParametersFileArray(33),
                                    D700SynchronizationParametersLimit(50, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_VoltageDGain, nmUpDown_VoltageDGain, SynchronizationGlobalParametersFileArray(34),
                                    D700SynchronizationParametersLimit(51, 4), "")
            'D500_CORE releted changes
            Set_SynchPrmGUI_Obj_Val(trcBr_NominalFrequencyGGain, nmUpDown_NominalFrequencyGGain, SynchronizationGlobalParametersFileArray(70),
                                                                D700SynchronizationParametersLimit(66, 4), "")
            ' The nominal frequency and voltage gains follow the same G, P, I, D pattern, with
            ' indexes 70 to 77 read against rows 66 to 73.
            Set_SynchPrmGUI_Obj_Val(trcBr_NominalFrequencyPGain, nmUpDown_NominalFrequencyPGain, SynchronizationGlobalParametersFileArray(71),
                                    D700SynchronizationParametersLimit(67, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_NominalFrequencyIGain, nmUpDown_NominalFrequencyIGain, SynchronizationGlobalParametersFileArray(72),
                                    D700SynchronizationParametersLimit(68, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_NominalFrequencyDGain, nmUpDown_NominalFrequencyDGain, SynchronizationGlobalParametersFileArray(73),
                                    D700SynchronizationParametersLimit(69, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_NominalVoltageGGain, nmUpDown_NominalVoltageGGain, SynchronizationGlobalParametersFileArray(74),
                                    D700SynchronizationParametersLimit(70, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_NominalVoltagePGain, nmUpDown_NominalVoltagePGain, SynchronizationGlobalParametersFileArray(75),
                                    D700SynchronizationParametersLimit(71, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_NominalVoltageIGain, nmUpDown_NominalVoltageIGain, SynchronizationGlobalParametersFileArray(76),
                                    D700SynchronizationParametersLimit(72, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_NominalVoltageDGain, nmUpDown_NominalVoltageDGain, SynchronizationGlobalParametersFileArray(77),
                                    D700SynchronizationParametersLimit(73, 4), "")
            'end of d500 core changes

            '-------------------------------------------------------------------------------------------------------------------------
            'General Gov avr configuration of the set values
            '-------------------------------------------------------------------------------------------------------------------------
            Set_SynchPrmGUI_Obj_Val(trcBr_GovernorOutLowLimit, nmUpDown_GovernorOutLowLimit, SynchronizationGlobalParametersFileArray(9),
                                    D700SynchronizationParametersLimit(HarmChnIxMax, 4), "")
            ' The governor limit rows go 20, 21, 23, skipping 22, and the AVR rows below go 26,
            ' 27, 28, 30, skipping 29. Array indexes 9 to 16 run without gaps. The low-limit call
            ' just above takes its limit row from HarmChnIxMax rather than a literal.
            Set_SynchPrmGUI_Obj_Val(trcBr_GovernorOutHighLimit, nmUpDown_GovernorOutHighLimit, SynchronizationGlobalParametersFileArray(10),
                                   D700SynchronizationParametersLimit(20, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_GovernorOutRestPoint, nmUpDown_GovernorOutRestPoint, SynchronizationGlobalParametersFileArray(11),
                                    D700SynchronizationParametersLimit(21, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_GovernorOutDroop, nmUpDown_GovernorOutDroop, SynchronizationGlobalParametersFileArray(12),
                                    D700SynchronizationParametersLimit(23, 4), "")

            Set_SynchPrmGUI_Obj_Val(trcBr_AVROutLowLimit, nmUpDown_AVROutLowLimit, SynchronizationGlobalParametersFileArray(13),
                                    D700SynchronizationParametersLimit(26, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_AVROutHighLimit, nmUpDown_AVROutHighLimit, SynchronizationGlobalParametersFileArray(14),
                                    D700SynchronizationParametersLimit(27, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_AVROutRestPoint, nmUpDown_AVROutRestPoint, SynchronizationGlobalParametersFileArray(15),
                                    D700SynchronizationParametersLimit(28, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_AVROutDroop, nmUpDown_AVROutDroop, SynchronizationGlobalParametersFileArray(16),
                                    D700SynchronizationParametersLimit(30, 4), "")
            '-------------------------------------------------------------------------------------------------------------------------
            'soft transfer
            '-------------------------------------------------------------------------------------------------------------------------
            Set_SynchPrmGUI_Obj_Val(trcBr_SoftTransferTimer, nmUpDown_SoftTransferTimer, SynchronizationGlobalParametersFileArray(35),
                                    D700SynchronizationParametersLimit(53, 4), "")
            ' The soft transfer values occupy indexes 35 to 39 with limit rows 53 to 57, a fixed
            ' offset of 18. A new value in this group has to keep that offset.
            Set_SynchPrmGUI_Obj_Val(trcBr_kWRamp, nmUpDown_kWRamp, SynchronizationGlobalParametersFileArray(36),
                                    D700SynchronizationParametersLimit(54, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_kVArRamp, nmUpDown_kVArRamp, SynchronizationGlobalParametersFileArray(37),
                                    D700SynchronizationParametersLimit(55, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_RampOnHighLimit, nmUpDown_RampOnHighLimit, SynchronizationGlobalParametersFileArray(38),
                                    D700SynchronizationParametersLimit(56, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_RampOffLowLimit, nmUpDown_RampOffLowLimit, SynchronizationGlobalParametersFileArray(39),
                                    D700SynchronizationParametersLimit(57, 4), "")
            'kw share
            Set_SynchPrmGUI_Obj_Val(trcBr_kWShareGGain, nmUpDown_kWShareGGain, SynchronizationGlobalParametersFileArray(62),
                                    D700SynchronizationParametersLimit(58, 4), "")
            ' The kW share gains at indexes 62 to 65 match rows 58 to 61, and the kVAr share gains
            ' at 66 to 69 match rows 62 to 65. Both groups are offset by 4.
            Set_SynchPrmGUI_Obj_Val(trcBr_kWSharePGain, nmUpDown_kWSharePGain, SynchronizationGlobalParametersFileArray(63),
                                    D700SynchronizationParametersLimit(59, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_kWShareIGain, nmUpDown_kWShareIGain, SynchronizationGlobalParametersFileArray(64),
                                    D700SynchronizationParametersLimit(60, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_kWShareDGain, nmUpDown_kWShareDGain, SynchronizationGlobalParametersFileArray(65),
                                    D700SynchronizationParametersLimit(61, 4), "")
            'kv share
            Set_SynchPrmGUI_Obj_Val(trcBr_kVArShareGGain, nmUpDown_kVArShareGGain, SynchronizationGlobalParametersFileArray(66),
                                    D700SynchronizationParametersLimit(62, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_kVArSharePGain, nmUpDown_kVArSharePGain, SynchronizationGlobalParametersFileArray(67),
                                    D700SynchronizationParametersLimit(63, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_kVArShareIGain, nmUpDown_kVArShareIGain, SynchronizationGlobalParametersFileArray(68),
                                    D700SynchronizationParametersLimit(64, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_kVArShareDGain, nmUpDown_kVArShareDGain, SynchronizationGlobalParametersFileArray(69),
                                    D700SynchronizationParametersLimit(65, 4), "")

            ' The load management inhibit delay reads index 86 against row 78. The four start/stop
            ' delays after it read indexes 58 to 61 against rows 74 to 77, so here the row order
            ' does not follow the index order.
            Set_SynchPrmGUI_Obj_Val(trcBr_LoadManagmentInhibitDelay, nmUpDown_LoadManagmentInhibitDelay, SynchronizationGlobalParametersFileArray(86),
                                                                D700SynchronizationParametersLimit(78, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_GensetDelayedStart, nmUpDown_GensetDelayedStart, SynchronizationGlobalParametersFileArray(58),
                                     D700SynchronizationParametersLimit(74, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_GensetQuickStart, nmUpDown_GensetQuickStart, SynchronizationGlobalParametersFileArray(59),
                                    D700SynchronizationParametersLimit(75, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_GensetDelayedStop, nmUpDown_GensetDelayedStop, SynchronizationGlobalParametersFileArray(60),
                                    D700SynchronizationParametersLimit(76, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_GensetRunStopDelay, nmUpDown_GensetRunStopDelay, SynchronizationGlobalParametersFileArray(61),
                                    D700SynchronizationParametersLimit(77, 4), "")

            ' The peak lopping values at indexes 44 to 47 use rows 84 to 87, an offset of 40.
            Set_SynchPrmGUI_Obj_Val(trcBr_PeakLoppingMaxMainsPower, nmUpDown_PeakLoppingMaxMainsPower, SynchronizationGlobalParametersFileArray(44),
                                    D700SynchronizationParametersLimit(84, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_PeakLoppingStartPower, nmUpDown_PeakLoppingStartPower, SynchronizationGlobalParametersFileArray(45),
                                    D700SynchronizationParametersLimit(85, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_PeakLoppingStopPower, nmUpDown_PeakLoppingStopPower, SynchronizationGlobalParametersFileArray(46),
                                    D700SynchronizationParametersLimit(86, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_PeakLoppingDelay, nmUpDown_PeakLoppingDelay, SynchronizationGlobalParametersFileArray(47),
                                    D700SynchronizationParametersLimit(87, 4), "")


            Set_SynchPrmGUI_Obj_Val(trcBr_MainsActivePowerRate, nmUpDown_MainsActivePowerRate, SynchronizationGlobalParametersFileArray(84),
                                    D700SynchronizationParametersLimit(2, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_MainsReactivePowerRate, nmUpDown_MainsReactivePowerRate, SynchronizationGlobalParametersFileArray(85),
                                    D700SynchronizationParametersLimit(3, 4), "")
            ' Exported power at index 48 uses row 89. The fixed kW gains at 50 to 53 use rows 91
            ' to 94, and the fixed power factor gains at 54 to 57 use rows 95 to 98. Every pair in
            ' this stretch keeps an offset of 41.
            Set_SynchPrmGUI_Obj_Val(trcBr_ExportedPower, nmUpDown_ExportedPower, SynchronizationGlobalParametersFileArray(48),
                                    D700SynchronizationParametersLimit(89, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_FixedkWGGain, nmUpDown_FixedkWGGain, SynchronizationGlobalParametersFileArray(50),
                                    D700SynchronizationParametersLimit(91, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_FixedkWPGain, nmUpDown_FixedkWPGain, SynchronizationGlobalParametersFileArray(51),
                                    D700SynchronizationParametersLimit(92, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_FixedkWIGain, nmUpDown_FixedkWIGain, SynchronizationGlobalParametersFileArray(52),
                                   D700SynchronizationParametersLimit(93, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_FixedkWDGain, nmUpDown_FixedkWDGain, SynchronizationGlobalParametersFileArray(53),
                                    D700SynchronizationParametersLimit(94, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_FixedPowerFactorGGain, nmUpDown_FixedPowerFactorGGain, SynchronizationGlobalParametersFileArray(54),
                                    D700SynchronizationParametersLimit(95, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_FixedPowerFactorPGain, nmUpDown_FixedPowerFactorPGain, SynchronizationGlobalParametersFileArray(55),
                                    D700SynchronizationParametersLimit(96, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_FixedPowerFactorIGain, nmUpDown_FixedPowerFactorIGain, SynchronizationGlobalParametersFileArray(56),
                                    D700SynchronizationParametersLimit(97, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_FixedPowerFactorDGain, nmUpDown_FixedPowerFactorDGain, SynchronizationGlobalParametersFileArray(57),
                                    D700SynchronizationParametersLimit(98, 4), "")
            '-------------------------------------------------------------------------------------------------------------------------------------------------------------------
            'Mains check
            '-------------------------------------------------------------------------------------------------------------------------------------------------------------------
            Set_SynchPrmGUI_Obj_Val(trcBr_ParallelCheckDelay, nmUpDown_ParallelCheckDelay, SynchronizationGlobalParametersFileArray(40),
                                    D700SynchronizationParametersLimit(79, 4), "")
            ' The mains check values at indexes 40 to 43 use rows 79 to 82, an offset of 39. They
            ' are the last calls inside the DeviceType 1 block.
            Set_SynchPrmGUI_Obj_Val(trcBr_ReversePowerLimit, nmUpDown_ReversePowerLimit, SynchronizationGlobalParametersFileArray(41),
                                    D700SynchronizationParametersLimit(80, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_RoCoFLimit, nmUpDown_RoCoFLimit, SynchronizationGlobalParametersFileArray(42),
                                   D700SynchronizationParametersLimit(81, 4), "")
            Set_SynchPrmGUI_Obj_Val(trcBr_VectorShiftLimit, nmUpDown_VectorShiftLimit, SynchronizationGlobalParametersFileArray(43),
                                    D700SynchronizationParametersLimit(82, 4), "")

        End If

        ' The bit tests below only ever set a check box to True or a combo's SelectedIndex to 1,
        ' and none of them sets False or index 0. That is why this call has to come first: a
        ' control whose bit is clear keeps exactly the state it had after this point, so any reset
        ' must happen here.
        SynchronizationClearAllCheckBoxes()
        ' Element 89 is a packed bit field, and each bit is read by masking with And and testing
        ' for a non-zero result. For example, a stored 1029 (1024 + 4 + 1) selects index 1 in the
        ' load management combo and checks governor droop and governor control. Every other
        ' control below is left untouched in that case.
        If ((SynchronizationGlobalParametersFileArray(89) And 64) > 0) Then chkBx_NoBrakeTransferEnable.Checked = True
        ' Three of the masks (1024, 4096 and 32768) choose the second entry of a combo box rather
        ' than ticking a check box. Each of those combos needs at least two items, or setting
        ' SelectedIndex to 1 throws.
        If ((SynchronizationGlobalParametersFileArray(89) And 1024) > 0) Then cmbBx_LoadManagmentMethod.SelectedIndex = 1
        If ((SynchronizationGlobalParametersFileArray(89) And 4096) > 0) Then cmbBx_VoltDiffChck.SelectedIndex = 1
        If ((SynchronizationGlobalParametersFileArray(89) And 32768) > 0) Then cmbBx_PeakLoppingPriority.SelectedIndex = 1
        ' The bits are tested out of numeric order. Together the masks cover 1 through 1024 plus
        ' 4096 and 32768, so bits 2048, 8192 and 16384 have no effect on the form here. Unlike
        ' most of the numeric values, these flags are applied for every DeviceType.
        If ((SynchronizationGlobalParametersFileArray(89) And 4) > 0) Then chkBx_GovernorDroopEnable.Checked = True
        If ((SynchronizationGlobalParametersFileArray(89) And 1) > 0) Then chkBx_GovernorControlEnable.Checked = True
        If ((SynchronizationGlobalParametersFileArray(89) And 2) > 0) Then chkBx_GovernorReversePolarity.Checked = True
        If ((SynchronizationGlobalParametersFileArray(89) And 32) > 0) Then chkBx_AVRDroopEnable.Checked = True
        If ((SynchronizationGlobalParametersFileArray(89) And 8) > 0) Then chkBx_AVRControlEnable.Checked = True
        If ((SynchronizationGlobalParametersFileArray(89) And 16) > 0) Then chkBx_AVRReversePolarity.Checked = True
        ' Bits 128, 256 and 512 tick the soft transfer, peak lopping and power export boxes. Their
        ' numeric settings are loaded only inside the DeviceType 1 block, so for other device
        ' types these boxes can be ticked while their sliders were not refreshed by this method.
        If ((SynchronizationGlobalParametersFileArray(89) And 128) > 0) Then chkBx_SoftTransferEnable.Checked = True
        If ((SynchronizationGlobalParametersFileArray(89) And 256) > 0) Then chkBx_PeakLoppingEnable.Checked = True
        If ((SynchronizationGlobalParametersFileArray(89) And 512) > 0) Then chkBx_PowerExportEnable.Checked = True
    End Sub


End Class
End Namespace
