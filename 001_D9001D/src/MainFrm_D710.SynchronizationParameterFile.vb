' Loads a stored synchronization parameter set from SynchronizationGlobalParametersFileArray into
' the form's controls. ReadSynchronizationParametersFromFile reads the array at fixed indexes.
' Each numeric entry is paired with column 4 of one row of
' ModBusRam.D700SynchronizationParametersLimit and handed to a setter for a track bar and numeric
' up-down pair. List-style settings instead go to their own selection methods. Seven pairs are
' loaded for every device, and the rest only when DeviceType is 1; the method then decodes entry
' 89 as a bit word into check boxes and combo box selections, after
' SynchronizationClearAllCheckBoxes has run.
Imports DT_Logo

Namespace D9001D
Partial Public Class MainFrm_D710
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs straight through with no early exit and no return value. The highest array index read
    ''' is 89, so SynchronizationGlobalParametersFileArray must already hold at least 90 entries
    ''' when this is called. The limit table must reach row 98 and have a column 4, or an index will
    ''' fall out of range partway through, leaving some controls loaded and the rest untouched.
    ''' </summary>
    Private Sub ReadSynchronizationParametersFromFile()

        ' Each call passes a track bar, its numeric up-down, one array entry, column 4 of one
        ' limit row and a text argument. The array index and the limit row are independent: here
        ' entry 8 goes with row 14, so neither can be worked out from the other when a parameter
        ' is added. Only this call and the synchronization timer pass a label's text; every other
        ' call passes an empty string.
        Set_SynchPrmGUI_Obj_Val(trcBr_ReversePower, nmUpDown_ReversePower, _
                SynchronizationGlobalParametersFileArray(8), _
                ModBusRam.D700SynchronizationParametersLimit(14, 4), _
                Label2.Text)


        ' Entry 17 pairs with row 33, and entries 18 to 21 below follow with rows 34 to 37, a run
        ' where both indexes step by one together.
        Set_SynchPrmGUI_Obj_Val(trcBr_SychronizationTimer, nmUpDown_SynchronizationTimer, _
                SynchronizationGlobalParametersFileArray(17), _
                ModBusRam.D700SynchronizationParametersLimit(33, 4), _
                Label5.Text)

        Set_SynchPrmGUI_Obj_Val(trcBr_ContactorTimer, nmUpDown_ContactorTimer, _
                    SynchronizationGlobalParametersFileArray(18), _
                    ModBusRam.D700SynchronizationParametersLimit(34, 4), _
                    "")

        ' The frequency, voltage and angle difference limits come before the device type test, so
        ' they are loaded whatever DeviceType holds.
        Set_SynchPrmGUI_Obj_Val(trcBr_MaxFrequencyDifferenc, nmUpDown_MaxFrequencyDifference, _
                    SynchronizationGlobalParametersFileArray(19), _
                    ModBusRam.D700SynchronizationParametersLimit(35, 4), _
                    "")

        Set_SynchPrmGUI_Obj_Val(trcBr_MaxVoltageDifference, nmUpDown_MaxVoltageDifference, _
                    SynchronizationGlobalParametersFileArray(20), _
                    ModBusRam.D700SynchronizationParametersLimit(36, 4), _
                    "")


        Set_SynchPrmGUI_Obj_Val(trcBr_MaxAngleDifference, nmUpDown_MaxAngleDifference, _
                    SynchronizationGlobalParametersFileArray(21), _
                    ModBusRam.D700SynchronizationParametersLimit(37, 4), _
                    "")

        ' Phase offset breaks the run above: it takes entry 81 but row 38, so the limit row
        ' continues the sequence while the array index does not.
        Set_SynchPrmGUI_Obj_Val(trcBr_PhaseOfset, nmUpDown_PhaseOfset, _
                    SynchronizationGlobalParametersFileArray(81), _
                    ModBusRam.D700SynchronizationParametersLimit(38, 4), _
                    "")

        ' Everything inside this block is written only when DeviceType is 1. For any other value
        ' these controls are not touched here and keep whatever they showed before, while the
        ' seven pairs above and the flag word at the end are still applied.
        If DeviceType = 1 Then

            ' Datalink address, genset count, run/stop priority, main sync unit count and dwell
            ' time out go through a setter that takes only a numeric up-down and a limit, with no
            ' track bar or text argument.
            Set_SynchronizationParamatersGUI_Object_NmUpDown_Value(nmUpDown_DatalinkAdress, _
                    SynchronizationGlobalParametersFileArray(2), _
                    ModBusRam.D700SynchronizationParametersLimit(4, 4))


            ' Genset number in system uses entry 79 against row 7, well apart from the datalink
            ' address pairing of entry 2 with row 4 above.
            Set_SynchronizationParamatersGUI_Object_NmUpDown_Value(nmUpDown_GensetNumberInSystem, _
                    SynchronizationGlobalParametersFileArray(79), _
                    ModBusRam.D700SynchronizationParametersLimit(7, 4))

            ' The baud rate and the other option settings receive the raw array entry alone;
            ' unlike the numeric settings, no limit row is passed from here.
            SynchronizationParametersDatalinkBaudRateSelectItem(SynchronizationGlobalParametersFileArray(78))


            Set_SynchronizationParamatersGUI_Object_NmUpDown_Value(nmUpDown_DeviceRunStopPriority, _
                            SynchronizationGlobalParametersFileArray(3), _
                            ModBusRam.D700SynchronizationParametersLimit(5, 4))

            ' Entry 5 sits between run/stop priority at entry 3 and the startup power action at
            ' entry 7, but it is routed to a selection method rather than a numeric setter.
            SynchronizationParameterMultiGensetStartUpOption(SynchronizationGlobalParametersFileArray(5))

            Set_SynchronizationParamatersGUI_Object_NmUpDown_Value(nmUpDown_NumberOfMainSyncUnitsInSystem, _
                                SynchronizationGlobalParametersFileArray(82), _
                                ModBusRam.D700SynchronizationParametersLimit(9, 4))

            ' Dwell time out takes entry 22 and row 39, the row just after the phase offset row 38
            ' that is loaded before the device test.
            Set_SynchronizationParamatersGUI_Object_NmUpDown_Value(nmUpDown_DwellTimeOut, _
                                SynchronizationGlobalParametersFileArray(22), _
                            ModBusRam.D700SynchronizationParametersLimit(39, 4))

            ' Entries 7, 80 and 87 are fed the same way as entry 5 above, each going to its own
            ' selection method with no limit row.
            SynchronizationParametersInsufficientStartUpPowerAction(SynchronizationGlobalParametersFileArray(7))

            SynchronizationParameterMinimumGensetFailAction(SynchronizationGlobalParametersFileArray(80))

            SynchronizationParameterExcitationLossAlarm(SynchronizationGlobalParametersFileArray(87))


            ' Genset active and reactive power rates use entries 0 and 1 with rows 0 and 1. These
            ' are the only pairs in this method where the array index equals the limit row.
            Set_SynchPrmGUI_Obj_Val(trcBr_GensetActivePowerRate, nmUpDown_GensetActivePowerRate, _
                    SynchronizationGlobalParametersFileArray(0), _
                    ModBusRam.D700SynchronizationParametersLimit(0, 4), _
                    "")


            Set_SynchPrmGUI_Obj_Val(trcBr_GensetReactivePowerRate, nmUpDown_GensetReactivePowerRate, _
                        SynchronizationGlobalParametersFileArray(1), _
                        ModBusRam.D700SynchronizationParametersLimit(1, 4), _
                        "")

            ' Master change delay and multi genset startup power use entries 4 and 6 with rows 10
            ' and 12, stepping over row 11. Rows are therefore not consumed strictly in order.
            Set_SynchPrmGUI_Obj_Val(trcBr_MasterChangeDelay, nmUpDown_MasterChangeDelay, _
                        SynchronizationGlobalParametersFileArray(4), _
                        ModBusRam.D700SynchronizationParametersLimit(10, 4), _
                        "")

            Set_SynchPrmGUI_Obj_Val(trcBr_MultiGensetStartUpPower, nmUpDown_MultiGensetStartUpPower, _
                        SynchronizationGlobalParametersFileArray(6), _
                        ModBusRam.D700SynchronizationParametersLimit(12, 4), _
                        "")

            ' The dead busbar limit takes entry 83 but row 16, another case where a late array
            ' slot maps to an early limit row.
            Set_SynchPrmGUI_Obj_Val(trcBr_DeadBusbarLimit, nmUpDown_DeadBusbarLimit, _
                        SynchronizationGlobalParametersFileArray(83), _
                        ModBusRam.D700SynchronizationParametersLimit(16, 4), _
                        "")

            ' Phase, frequency and voltage gains come in G, P, I, D groups of four on consecutive
            ' indexes. Entries 23 to 34 map to rows 40 to 51, a fixed offset of 17; for example,
            ' entry 30, the frequency D gain, uses row 47.
            Set_SynchPrmGUI_Obj_Val(trcBr_PhaseGlobalGain, nmUpDown_PhaseGlobalGain, _
                        SynchronizationGlobalParametersFileArray(23), _
                        ModBusRam.D700SynchronizationParametersLimit(40, 4), _
                        "")


            Set_SynchPrmGUI_Obj_Val(trcBr_PhasePGain, nmUpDown_PhasePGain, _
                        SynchronizationGlobalParametersFileArray(24), _
                        ModBusRam.D700SynchronizationParametersLimit(41, 4), _
                        "")

            Set_SynchPrmGUI_Obj_Val(trcBr_PhaseIGain, nmUpDown_PhaseIGain, _
                        SynchronizationGlobalParametersFileArray(25), _
                        ModBusRam.D700SynchronizationParametersLimit(42, 4), _
                        "")


            Set_SynchPrmGUI_Obj_Val(trcBr_PhaseDGain, nmUpDown_PhaseDGain, _
                        SynchronizationGlobalParametersFileArray(26), _
                        ModBusRam.D700SynchronizationParametersLimit(43, 4), _
                        "")

            Set_SynchPrmGUI_Obj_Val(trcBr_FrequencyGGain, nmUpDown_FrequencyGGain, _
                        SynchronizationGlobalParametersFileArray(27), _
                        ModBusRam.D700SynchronizationParametersLimit(44, 4), _
                        "")

            Set_SynchPrmGUI_Obj_Val(trcBr_FrequencyPGain, nmUpDown_FrequencyPGain, _
                        SynchronizationGlobalParametersFileArray(28), _
                        ModBusRam.D700SynchronizationParametersLimit(45, 4), _
                        "")

            Set_SynchPrmGUI_Obj_Val(trcBr_FrequencyIGain, nmUpDown_FrequencyIGain, _
                        SynchronizationGlobalParametersFileArray(29), _
                        ModBusRam.D700SynchronizationParametersLimit(46, 4), _
                        "")

            Set_SynchPrmGUI_Obj_Val(trcBr_FrequencyDGain, nmUpDown_FrequencyDGain, _
                        SynchronizationGlobalParametersFileArray(30), _
                        ModBusRam.D700SynchronizationParametersLimit(47, 4), _
                        "")

            Set_SynchPrmGUI_Obj_Val(trcBr_VoltageGGain, nmUpDown_VoltageGGain, _
                        SynchronizationGlobalParametersFileArray(31), _
                        ModBusRam.D700SynchronizationParametersLimit(48, 4), _
                        "")

            Set_SynchPrmGUI_Obj_Val(trcBr_VoltagePGain, nmUpDown_VoltagePGain, _
                        SynchronizationGlobalParametersFileArray(32), _
                        ModBusRam.D700SynchronizationParametersLimit(49, 4), _
                        "")


            Set_SynchPrmGUI_Obj_Val(trcBr_VoltageIGain, nmUpDown_VoltageIGain, _
                        SynchronizationGlobalParametersFileArray(33), _
                        ModBusRam.D700SynchronizationParametersLimit(50, 4), _
                        "")

            Set_SynchPrmGUI_Obj_Val(trcBr_VoltageDGain, nmUpDown_VoltageDGain, _
                        SynchronizationGlobalParametersFileArray(34), _
                        ModBusRam.D700SynchronizationParametersLimit(51, 4), _
                        "")


            ' The nominal frequency and nominal voltage groups use entries 70 to 77 against rows
            ' 66 to 73, an offset of minus 4. For example, entry 73 pairs with row 69.
            Set_SynchPrmGUI_Obj_Val(trcBr_NominalFrequencyGGain, nmUpDown_NominalFrequencyGGain, _
                        SynchronizationGlobalParametersFileArray(70), _
                        ModBusRam.D700SynchronizationParametersLimit(66, 4), _
                        "")

            Set_SynchPrmGUI_Obj_Val(trcBr_NominalFrequencyPGain, nmUpDown_NominalFrequencyPGain, _
                        SynchronizationGlobalParametersFileArray(71), _
                        ModBusRam.D700SynchronizationParametersLimit(67, 4), _
                        "")

            Set_SynchPrmGUI_Obj_Val(trcBr_NominalFrequencyIGain, nmUpDown_NominalFrequencyIGain, _
                        SynchronizationGlobalParametersFileArray(72), _
                        ModBusRam.D700SynchronizationParametersLimit(68, 4), _
                        "")

            Set_SynchPrmGUI_Obj_Val(trcBr_NominalFrequencyDGain, nmUpDown_NominalFrequencyDGain, _
                        SynchronizationGlobalParametersFileArray(73), _
                        ModBusRam.D700SynchronizationParametersLimit(69, 4), _
                        "")

            Set_SynchPrmGUI_Obj_Val(trcBr_NominalVoltageGGain, nmUpDown_NominalVoltageGGain, _
                        SynchronizationGlobalParametersFileArray(74), _
                        ModBusRam.D700SynchronizationParametersLimit(70, 4), _
                        "")

            Set_SynchPrmGUI_Obj_Val(trcBr_NominalVoltagePGain, nmUpDown_NominalVoltagePGain, _
                        SynchronizationGlobalParametersFileArray(75), _
                        ModBusRam.D700SynchronizationParametersLimit(71, 4), _
                        "")

            Set_SynchPrmGUI_Obj_Val(trcBr_NominalVoltageIGain, nmUpDown_NominalVoltageIGain, _
                        SynchronizationGlobalParametersFileArray(76), _
                        ModBusRam.D700SynchronizationParametersLimit(72, 4), _
                        "")

            Set_SynchPrmGUI_Obj_Val(trcBr_NominalVoltageDGain, nmUpDown_NominalVoltageDGain, _
                        SynchronizationGlobalParametersFileArray(77), _
                        ModBusRam.D700SynchronizationParametersLimit(73, 4), _
                        "")


            ' Governor output settings use entries 9 to 12 with rows 19, 20, 21 and 23, so droop
            ' skips row 22. The AVR group below does the same with rows 26, 27, 28 and 30,
            ' skipping row 29.
            Set_SynchPrmGUI_Obj_Val(trcBr_GovernorOutLowLimit, nmUpDown_GovernorOutLowLimit, _
                        SynchronizationGlobalParametersFileArray(9), _
                        ModBusRam.D700SynchronizationParametersLimit(19, 4), _
                        "")

            Set_SynchPrmGUI_Obj_Val(trcBr_GovernorOutHighLimit, nmUpDown_GovernorOutHighLimit, _
                        SynchronizationGlobalParametersFileArray(10), _
                        ModBusRam.D700SynchronizationParametersLimit(20, 4), _
                        "")

            Set_SynchPrmGUI_Obj_Val(trcBr_GovernorOutRestPoint, nmUpDown_GovernorOutRestPoint, _
                        SynchronizationGlobalParametersFileArray(11), _
                        ModBusRam.D700SynchronizationParametersLimit(21, 4), _
                        "")

            Set_SynchPrmGUI_Obj_Val(trcBr_GovernorOutDroop, nmUpDown_GovernorOutDroop, _
                        SynchronizationGlobalParametersFileArray(12), _
                        ModBusRam.D700SynchronizationParametersLimit(23, 4), _
                        "")

            Set_SynchPrmGUI_Obj_Val(trcBr_AVROutLowLimit, nmUpDown_AVROutLowLimit, _
                        SynchronizationGlobalParametersFileArray(13), _
                        ModBusRam.D700SynchronizationParametersLimit(26, 4), _
                        "")

            Set_SynchPrmGUI_Obj_Val(trcBr_AVROutHighLimit, nmUpDown_AVROutHighLimit, _
                        SynchronizationGlobalParametersFileArray(14), _
                        ModBusRam.D700SynchronizationParametersLimit(27, 4), _
                        "")

            Set_SynchPrmGUI_Obj_Val(trcBr_AVROutRestPoint, nmUpDown_AVROutRestPoint, _
                        SynchronizationGlobalParametersFileArray(15), _
                        ModBusRam.D700SynchronizationParametersLimit(28, 4), _
                        "")


            ' AVR droop at entry 16 and row 30 closes the controller output settings; the next
            ' call starts the transfer and ramp settings.
            Set_SynchPrmGUI_Obj_Val(trcBr_AVROutDroop, nmUpDown_AVROutDroop, _
                        SynchronizationGlobalParametersFileArray(16), _
                        ModBusRam.D700SynchronizationParametersLimit(30, 4), _
                        "")


            'Part 2 

            Set_SynchPrmGUI_Obj_Val(trcBr_SoftTransferTimer, nmUpDown_SoftTransferTimer, _
                        SynchronizationGlobalParametersFileArray(35), _
                        ModBusRam.D700SynchronizationParametersLimit(53, 4), _
                        "")


            ' From soft transfer through the ramp off limit, the offset is a steady 18: entries 35
            ' to 39 use rows 53 to 57. For example, the kVAr ramp at entry 37 reads row 55.
            Set_SynchPrmGUI_Obj_Val(trcBr_kWRamp, nmUpDown_kWRamp, _
                        SynchronizationGlobalParametersFileArray(36), _
                        ModBusRam.D700SynchronizationParametersLimit(54, 4), _
                        "")

            Set_SynchPrmGUI_Obj_Val(trcBr_kVArRamp, nmUpDown_kVArRamp, _
                        SynchronizationGlobalParametersFileArray(37), _
                        ModBusRam.D700SynchronizationParametersLimit(55, 4), _
                        "")

            Set_SynchPrmGUI_Obj_Val(trcBr_RampOnHighLimit, nmUpDown_RampOnHighLimit, _
                        SynchronizationGlobalParametersFileArray(38), _
                        ModBusRam.D700SynchronizationParametersLimit(56, 4), _
                        "")

            Set_SynchPrmGUI_Obj_Val(trcBr_RampOffLowLimit, nmUpDown_RampOffLowLimit, _
                        SynchronizationGlobalParametersFileArray(39), _
                        ModBusRam.D700SynchronizationParametersLimit(57, 4), _
                        "")


            ' The kW and kVAr share gains reverse the direction of the offset, pairing entries 62
            ' to 69 with rows 58 to 65, an offset of minus 4. For example, entry 66, the kVAr
            ' share G gain, uses row 62.
            Set_SynchPrmGUI_Obj_Val(trcBr_kWShareGGain, nmUpDown_kWShareGGain, _
                        SynchronizationGlobalParametersFileArray(62), _
                        ModBusRam.D700SynchronizationParametersLimit(58, 4), _
                        "")

            Set_SynchPrmGUI_Obj_Val(trcBr_kWSharePGain, nmUpDown_kWSharePGain, _
                       SynchronizationGlobalParametersFileArray(63), _
                       ModBusRam.D700SynchronizationParametersLimit(59, 4), _
                       "")

            Set_SynchPrmGUI_Obj_Val(trcBr_kWShareIGain, nmUpDown_kWShareIGain, _
                      SynchronizationGlobalParametersFileArray(64), _
                      ModBusRam.D700SynchronizationParametersLimit(60, 4), _
                      "")

            Set_SynchPrmGUI_Obj_Val(trcBr_kWShareDGain, nmUpDown_kWShareDGain, _
                      SynchronizationGlobalParametersFileArray(65), _
                      ModBusRam.D700SynchronizationParametersLimit(61, 4), _
                      "")

            Set_SynchPrmGUI_Obj_Val(trcBr_kVArShareGGain, nmUpDown_kVArShareGGain, _
                      SynchronizationGlobalParametersFileArray(66), _
                      ModBusRam.D700SynchronizationParametersLimit(62, 4), _
                      "")

            Set_SynchPrmGUI_Obj_Val(trcBr_kVArSharePGain, nmUpDown_kVArSharePGain, _
                      SynchronizationGlobalParametersFileArray(67), _
                      ModBusRam.D700SynchronizationParametersLimit(63, 4), _
                      "")

            Set_SynchPrmGUI_Obj_Val(trcBr_kVArShareIGain, nmUpDown_kVArShareIGain, _
                      SynchronizationGlobalParametersFileArray(68), _
                      ModBusRam.D700SynchronizationParametersLimit(64, 4), _
                      "")

            Set_SynchPrmGUI_Obj_Val(trcBr_kVArShareDGain, nmUpDown_kVArShareDGain, _
                      SynchronizationGlobalParametersFileArray(69), _
                      ModBusRam.D700SynchronizationParametersLimit(65, 4), _
                      "")

            ' The load management inhibit delay comes from entry 86 and row 78, after the genset
            ' delay rows that follow it in the code.
            Set_SynchPrmGUI_Obj_Val(trcBr_LoadManagmentInhibitDelay, nmUpDown_LoadManagmentInhibitDelay, _
                       SynchronizationGlobalParametersFileArray(86), _
                       ModBusRam.D700SynchronizationParametersLimit(78, 4), _
                       "")

            ' Genset start and stop delays use entries 58 to 61 with rows 74 to 77. Together with
            ' the call above, this stretch is written out of row order: row 78 is loaded before
            ' rows 74 to 77.
            Set_SynchPrmGUI_Obj_Val(trcBr_GensetDelayedStart, nmUpDown_GensetDelayedStart, _
                        SynchronizationGlobalParametersFileArray(58), _
                        ModBusRam.D700SynchronizationParametersLimit(74, 4), _
                        "")

            Set_SynchPrmGUI_Obj_Val(trcBr_GensetQuickStart, nmUpDown_GensetQuickStart, _
                        SynchronizationGlobalParametersFileArray(59), _
                        ModBusRam.D700SynchronizationParametersLimit(75, 4), _
                        "")

            Set_SynchPrmGUI_Obj_Val(trcBr_GensetDelayedStop, nmUpDown_GensetDelayedStop, _
                        SynchronizationGlobalParametersFileArray(60), _
                        ModBusRam.D700SynchronizationParametersLimit(76, 4), _
                        "")

            Set_SynchPrmGUI_Obj_Val(trcBr_GensetRunStopDelay, nmUpDown_GensetRunStopDelay, _
                        SynchronizationGlobalParametersFileArray(61), _
                        ModBusRam.D700SynchronizationParametersLimit(77, 4), _
                        "")


            ' Peak lopping entries 44 to 47 use rows 84 to 87, an offset of 40. Exported power at
            ' entry 48 then jumps to row 89.
            Set_SynchPrmGUI_Obj_Val(trcBr_PeakLoppingMaxMainsPower, nmUpDown_PeakLoppingMaxMainsPower, _
                        SynchronizationGlobalParametersFileArray(44), _
                        ModBusRam.D700SynchronizationParametersLimit(84, 4), _
                        "")


            Set_SynchPrmGUI_Obj_Val(trcBr_PeakLoppingStartPower, nmUpDown_PeakLoppingStartPower, _
                        SynchronizationGlobalParametersFileArray(45), _
                        ModBusRam.D700SynchronizationParametersLimit(85, 4), _
                        "")

            Set_SynchPrmGUI_Obj_Val(trcBr_PeakLoppingStopPower, nmUpDown_PeakLoppingStopPower, _
                        SynchronizationGlobalParametersFileArray(46), _
                        ModBusRam.D700SynchronizationParametersLimit(86, 4), _
                        "")

            Set_SynchPrmGUI_Obj_Val(trcBr_PeakLoppingDelay, nmUpDown_PeakLoppingDelay, _
                        SynchronizationGlobalParametersFileArray(47), _
                        ModBusRam.D700SynchronizationParametersLimit(87, 4), _
                        "")

            ' Mains active and reactive power rates come from entries 84 and 85 but use rows 2 and
            ' 3. Those rows sit next to the genset rates at rows 0 and 1, not near the peak
            ' lopping rows.
            Set_SynchPrmGUI_Obj_Val(trcBr_MainsActivePowerRate, nmUpDown_MainsActivePowerRate, _
                        SynchronizationGlobalParametersFileArray(84), _
                        ModBusRam.D700SynchronizationParametersLimit(2, 4), _
                        "")


            Set_SynchPrmGUI_Obj_Val(trcBr_MainsReactivePowerRate, nmUpDown_MainsReactivePowerRate, _
                        SynchronizationGlobalParametersFileArray(85), _
                        ModBusRam.D700SynchronizationParametersLimit(3, 4), _
                        "")


            Set_SynchPrmGUI_Obj_Val(trcBr_ExportedPower, nmUpDown_ExportedPower, _
                        SynchronizationGlobalParametersFileArray(48), _
                        ModBusRam.D700SynchronizationParametersLimit(89, 4), _
                        "")

            ' The fixed kW and fixed power factor groups use entries 50 to 57 with rows 91 to 98,
            ' an offset of 41. Row 98, read by the fixed power factor D gain, is the highest limit
            ' row this method touches.
            Set_SynchPrmGUI_Obj_Val(trcBr_FixedkWGGain, nmUpDown_FixedkWGGain, _
                        SynchronizationGlobalParametersFileArray(50), _
                        ModBusRam.D700SynchronizationParametersLimit(91, 4), _
                        "")

            Set_SynchPrmGUI_Obj_Val(trcBr_FixedkWPGain, nmUpDown_FixedkWPGain, _
                        SynchronizationGlobalParametersFileArray(51), _
                        ModBusRam.D700SynchronizationParametersLimit(92, 4), _
                        "")

            Set_SynchPrmGUI_Obj_Val(trcBr_FixedkWIGain, nmUpDown_FixedkWIGain, _
                        SynchronizationGlobalParametersFileArray(52), _
                        ModBusRam.D700SynchronizationParametersLimit(93, 4), _
                        "")

            Set_SynchPrmGUI_Obj_Val(trcBr_FixedkWDGain, nmUpDown_FixedkWDGain, _
                        SynchronizationGlobalParametersFileArray(53), _
                        ModBusRam.D700SynchronizationParametersLimit(94, 4), _
                        "")


            Set_SynchPrmGUI_Obj_Val(trcBr_FixedPowerFactorGGain, nmUpDown_FixedPowerFactorGGain, _
                        SynchronizationGlobalParametersFileArray(54), _
                        ModBusRam.D700SynchronizationParametersLimit(95, 4), _
                        "")

            Set_SynchPrmGUI_Obj_Val(trcBr_FixedPowerFactorPGain, nmUpDown_FixedPowerFactorPGain, _
                        SynchronizationGlobalParametersFileArray(55), _
                        ModBusRam.D700SynchronizationParametersLimit(96, 4), _
                        "")

            Set_SynchPrmGUI_Obj_Val(trcBr_FixedPowerFactorIGain, nmUpDown_FixedPowerFactorIGain, _
                         SynchronizationGlobalParametersFileArray(56), _
                         ModBusRam.D700SynchronizationParametersLimit(97, 4), _
                         "")

            Set_SynchPrmGUI_Obj_Val(trcBr_FixedPowerFactorDGain, nmUpDown_FixedPowerFactorDGain, _
                        SynchronizationGlobalParametersFileArray(57), _
                        ModBusRam.D700SynchronizationParametersLimit(98, 4), _
                        "")

            ' The last four, from the parallel check delay to the vector shift limit, use entries
            ' 40 to 43 with rows 79 to 82, an offset of 39.
            Set_SynchPrmGUI_Obj_Val(trcBr_ParallelCheckDelay, nmUpDown_ParallelCheckDelay, _
                        SynchronizationGlobalParametersFileArray(40), _
                        ModBusRam.D700SynchronizationParametersLimit(79, 4), _
                        "")

            Set_SynchPrmGUI_Obj_Val(trcBr_ReversePowerLimit, nmUpDown_ReversePowerLimit, _
                       SynchronizationGlobalParametersFileArray(41), _
                       ModBusRam.D700SynchronizationParametersLimit(80, 4), _
                       "")

            Set_SynchPrmGUI_Obj_Val(trcBr_RoCoFLimit, nmUpDown_RoCoFLimit, _
                       SynchronizationGlobalParametersFileArray(42), _
                       ModBusRam.D700SynchronizationParametersLimit(81, 4), _
                       "")

            Set_SynchPrmGUI_Obj_Val(trcBr_VectorShiftLimit, nmUpDown_VectorShiftLimit, _
                      SynchronizationGlobalParametersFileArray(43), _
                      ModBusRam.D700SynchronizationParametersLimit(82, 4), _
                      "")

        End If


        ' Every line below only ticks a box or selects index 1, and none unticks a box or selects
        ' another index. A control whose bit is 0 therefore keeps whatever state it had when this
        ' call returns, so this call has to come before the bit tests.
        SynchronizationClearAllCheckBoxes()
        'Setup Check boxes 
        If (SynchronizationGlobalParametersFileArray(89) And 64) > 0 Then chkBx_NoBrakeTransferEnable.Checked = True
        ' Entry 89 is read as a bit word with a bitwise And, and a nonzero result for a mask means
        ' that bit is set. Three bits choose index 1 of a combo box rather than ticking a box:
        ' 1024 for the load management method, 4096 for the voltage difference check and 32768 for
        ' the peak lopping priority.
        If (SynchronizationGlobalParametersFileArray(89) And 1024) > 0 Then cmbBx_LoadManagmentMethod.SelectedIndex = 1
        If (SynchronizationGlobalParametersFileArray(89) And 4096) > 0 Then cmbBx_VoltDiffChck.SelectedIndex = 1
        If (SynchronizationGlobalParametersFileArray(89) And 32768) > 0 Then cmbBx_PeakLoppingPriority.SelectedIndex = 1

        ' Bits 1, 2 and 4 drive the governor boxes, and bits 8, 16 and 32 drive the matching AVR
        ' boxes. Each group of three runs in the same order: control, reverse polarity, droop.
        If (SynchronizationGlobalParametersFileArray(89) And 4) > 0 Then chkBx_GovernorDroopEnable.Checked = True
        If (SynchronizationGlobalParametersFileArray(89) And 1) > 0 Then chkBx_GovernorControlEnable.Checked = True
        If (SynchronizationGlobalParametersFileArray(89) And 2) > 0 Then chkBx_GovernorReversePolarity.Checked = True

        ' For example, a word of 37 is 32 + 4 + 1, which ticks AVR droop, governor droop and
        ' governor control. Since 37 And 64 is 0, the no-brake transfer box is left as the
        ' clearing step left it.
        If (SynchronizationGlobalParametersFileArray(89) And 32) > 0 Then chkBx_AVRDroopEnable.Checked = True
        If (SynchronizationGlobalParametersFileArray(89) And 8) > 0 Then chkBx_AVRControlEnable.Checked = True
        If (SynchronizationGlobalParametersFileArray(89) And 16) > 0 Then chkBx_AVRReversePolarity.Checked = True

        ' Bits 128, 256 and 512 tick soft transfer, peak lopping and power export. Together with
        ' bit 64 above, the tested masks are every power of two from 1 through 1024, plus 4096 and
        ' 32768, so bits 2048, 8192 and 16384 are not read here.
        If (SynchronizationGlobalParametersFileArray(89) And 128) > 0 Then chkBx_SoftTransferEnable.Checked = True
        If (SynchronizationGlobalParametersFileArray(89) And 256) > 0 Then chkBx_PeakLoppingEnable.Checked = True
        If (SynchronizationGlobalParametersFileArray(89) And 512) > 0 Then chkBx_PowerExportEnable.Checked = True

    End Sub

End Class
End Namespace
