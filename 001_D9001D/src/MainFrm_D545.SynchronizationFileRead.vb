' Loads a saved set of synchronization parameters from SynchronizationGlobalParametersFileArray
' into the form's trackbars, numeric boxes, combo boxes and checkboxes. The method reads only that
' array and the limit table in ModBusRam. It never opens a file itself, so the array must already
' hold the loaded values before it is called. It runs in three stages: the always-shown
' parameters, then a larger group gated on DeviceType, then one packed flag word decoded bit by
' bit into checkboxes and combo boxes. DeviceType decides how much of the form is refreshed.
Imports System.Threading
Imports System.math
Namespace D9001D
Partial Public Class MainFrm_D545
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Most values go through Set_SynchPrmGUI_Obj_Val. Each call gets a trackbar and numeric box
    ''' pair, one element of the file array, the column-4 entry of one row of
    ''' D700SynchronizationParametersLimit, and a label text. The file index and the limit row are
    ''' unrelated, so each pair has to be kept matched by hand: Reverse Power reads file element 8
    ''' with limit row 14, and Synchronizer Timeout reads element 17 with row 33. HarmChnIxMax is
    ''' used as an index in two calls. Only the first two calls pass a label's text; the rest pass
    ''' an empty string. Everything inside the DeviceType = 1 block is skipped for any other
    ''' DeviceType, so those controls keep their earlier values.
    ''' </summary>
    Private Sub ReadSynchronizationParametersFromFile()
        ''DISPLAYED PARAMETERS
        ''Reverse Power Limit 1..20 [%]
        Set_SynchPrmGUI_Obj_Val(trcBr_ReversePower, nmUpDown_ReversePower, SynchronizationGlobalParametersFileArray(8), ModBusRam.D700SynchronizationParametersLimit(14, 4), Label2.Text)
        ''Synchronizer Timeout 1.0..30.0 [Sec]
        Set_SynchPrmGUI_Obj_Val(trcBr_SychronizationTimer, nmUpDown_SynchronizationTimer, SynchronizationGlobalParametersFileArray(17), ModBusRam.D700SynchronizationParametersLimit(33, 4), Label5.Text)
        ''Change Over Delay 0.0..500.0 [Sec]
        Set_SynchPrmGUI_Obj_Val(trcBr_ContactorTimer, nmUpDown_ContactorTimer, SynchronizationGlobalParametersFileArray(18), ModBusRam.D700SynchronizationParametersLimit(34, 4), "")
        ''Maximum Frequency Difference 0.0...2.0 [Hz]
        Set_SynchPrmGUI_Obj_Val(trcBr_MaxFrequencyDifferenc, nmUpDown_MaxFrequencyDifference, SynchronizationGlobalParametersFileArray(HarmChnIxMax), ModBusRam.D700SynchronizationParametersLimit(35, 4), "")
        '        Maximum Volt Difference 5...50 [% Un]
        Set_SynchPrmGUI_Obj_Val(trcBr_MaxVoltageDifference, nmUpDown_MaxVoltageDifference, SynchronizationGlobalParametersFileArray(20), ModBusRam.D700SynchronizationParametersLimit(36, 4), "")
        '        Maximum Angle Difference 2.0...20.0 [*deg]
        Set_SynchPrmGUI_Obj_Val(trcBr_MaxAngleDifference, nmUpDown_MaxAngleDifference, SynchronizationGlobalParametersFileArray(21), ModBusRam.D700SynchronizationParametersLimit(37, 4), "")
        ''Phase Offset Adjust -10.0...10.0 [*deg]
        Set_SynchPrmGUI_Obj_Val(trcBr_PhaseOfset, nmUpDown_PhaseOfset, SynchronizationGlobalParametersFileArray(81), ModBusRam.D700SynchronizationParametersLimit(38, 4), "")
        ''PARAMETERS VISIBLE ONLY ON THE USER LEVEL
        If DeviceType = 1 Then
            ''TextBoxes
            ''Datalink Address 2...127'
            Set_SynchronizationParamatersGUI_Object_NmUpDown_Value(nmUpDown_DatalinkAdress, SynchronizationGlobalParametersFileArray(2), ModBusRam.D700SynchronizationParametersLimit(4, 4))

            ''Genset Number in System 1...5'
            Set_SynchronizationParamatersGUI_Object_NmUpDown_Value(nmUpDown_GensetNumberInSystem, SynchronizationGlobalParametersFileArray(79), ModBusRam.D700SynchronizationParametersLimit(7, 4))
            ''Datalink Baud Rate        1200..19200'
            SynchronizationParametersDatalinkBaudRateSelectItem(SynchronizationGlobalParametersFileArray(78))
            ''Device Run Stop Priority 1...65535'
            Set_SynchronizationParamatersGUI_Object_NmUpDown_Value(nmUpDown_DeviceRunStopPriority, SynchronizationGlobalParametersFileArray(3), ModBusRam.D700SynchronizationParametersLimit(5, 4))
            ''Multi Genset StartUp Option
            SynchronizationParameterMultiGensetStartUpOption(SynchronizationGlobalParametersFileArray(5))
            ''Number Of Main Sync Units In System 1...4'
            Set_SynchronizationParamatersGUI_Object_NmUpDown_Value(nmUpDown_NumberOfMainSyncUnitsInSystem, SynchronizationGlobalParametersFileArray(82), ModBusRam.D700SynchronizationParametersLimit(9, 4))
            ''Dwell Time Out 1...15 [Sec]'
            Set_SynchronizationParamatersGUI_Object_NmUpDown_Value(nmUpDown_DwellTimeOut, SynchronizationGlobalParametersFileArray(22), ModBusRam.D700SynchronizationParametersLimit(39, 4))
            ''Insufficient StartUp Power Action         Ramp, Delay'
            SynchronizationParametersInsufficientStartUpPowerAction(SynchronizationGlobalParametersFileArray(7))

            ''Minimum Genset Fail Action  Relay Break, Stop Then Break, None'
            SynchronizationParameterMinimumGensetFailAction(SynchronizationGlobalParametersFileArray(80))
            ''Excitation Loss Alarm  Enabled, Disabled'
            SynchronizationParameterExcitationLossAlarm(SynchronizationGlobalParametersFileArray(87))
            ''TrackBar and NumericUpDown boxes
            ''Genset Active Power Rate            0.1...10.0 [%/Sec]         
            Set_SynchPrmGUI_Obj_Val(trcBr_GensetActivePowerRate, nmUpDown_GensetActivePowerRate, SynchronizationGlobalParametersFileArray(0), ModBusRam.D700SynchronizationParametersLimit(0, 4), "")
            ''Genset Reactive Power Rate          1.0...100.0 [%/Sec]
            Set_SynchPrmGUI_Obj_Val(trcBr_GensetReactivePowerRate, nmUpDown_GensetReactivePowerRate, SynchronizationGlobalParametersFileArray(1), ModBusRam.D700SynchronizationParametersLimit(1, 4), "")
            ''Master Change Delay                 1...10000 [Msec]
            Set_SynchPrmGUI_Obj_Val(trcBr_MasterChangeDelay, nmUpDown_MasterChangeDelay, SynchronizationGlobalParametersFileArray(4), ModBusRam.D700SynchronizationParametersLimit(10, 4), "")
            ''Multi Genset StartUp Power          3...25 [kV or %]
            Set_SynchPrmGUI_Obj_Val(trcBr_MultiGensetStartUpPower, nmUpDown_MultiGensetStartUpPower, SynchronizationGlobalParametersFileArray(6), ModBusRam.D700SynchronizationParametersLimit(12, 4), "")
            ''Dead Busbar Power Limit             1...25 [kV or %]         'Dead Bus voltage Limit
            Set_SynchPrmGUI_Obj_Val(trcBr_DeadBusbarLimit, nmUpDown_DeadBusbarLimit, SynchronizationGlobalParametersFileArray(83), ModBusRam.D700SynchronizationParametersLimit(16, 4), "")

            ''Phase Global Gain                   1...1000 
            Set_SynchPrmGUI_Obj_Val(trcBr_PhaseGlobalGain, nmUpDown_PhaseGlobalGain, SynchronizationGlobalParametersFileArray(23), ModBusRam.D700SynchronizationParametersLimit(40, 4), "")

            ''Phase P Gain                        1...500 
            Set_SynchPrmGUI_Obj_Val(trcBr_PhasePGain, nmUpDown_PhasePGain, SynchronizationGlobalParametersFileArray(24), ModBusRam.D700SynchronizationParametersLimit(41, 4), "")
            ''Phase I Gain                        1...500 
            Set_SynchPrmGUI_Obj_Val(trcBr_PhaseIGain, nmUpDown_PhaseIGain, SynchronizationGlobalParametersFileArray(25), ModBusRam.D700SynchronizationParametersLimit(42, 4), "")
            ''Phase D Gain                        1...500
            Set_SynchPrmGUI_Obj_Val(trcBr_PhaseDGain, nmUpDown_PhaseDGain, SynchronizationGlobalParametersFileArray(26), ModBusRam.D700SynchronizationParametersLimit(43, 4), "")
            ''Frequency G Gain                    1...1000
            Set_SynchPrmGUI_Obj_Val(trcBr_FrequencyGGain, nmUpDown_FrequencyGGain, SynchronizationGlobalParametersFileArray(27), ModBusRam.D700SynchronizationParametersLimit(44, 4), "")
            ''Frequency P Gain                    1...1000
            Set_SynchPrmGUI_Obj_Val(trcBr_FrequencyPGain, nmUpDown_FrequencyPGain, SynchronizationGlobalParametersFileArray(28), ModBusRam.D700SynchronizationParametersLimit(45, 4), "")
            ''Frequency I Gain                    1...1000
            Set_SynchPrmGUI_Obj_Val(trcBr_FrequencyIGain, nmUpDown_FrequencyIGain, SynchronizationGlobalParametersFileArray(29), ModBusRam.D700SynchronizationParametersLimit(46, 4), "")
            ''Frequency D Gain                    1...1000 
            Set_SynchPrmGUI_Obj_Val(trcBr_FrequencyDGain, nmUpDown_FrequencyDGain, SynchronizationGlobalParametersFileArray(30), ModBusRam.D700SynchronizationParametersLimit(47, 4), "")
            ''Voltage G Gain                      1...500 
            Set_SynchPrmGUI_Obj_Val(trcBr_VoltageGGain, nmUpDown_VoltageGGain, SynchronizationGlobalParametersFileArray(31), ModBusRam.D700SynchronizationParametersLimit(48, 4), "")
            ''Voltage P Gain                      1...1000
            Set_SynchPrmGUI_Obj_Val(trcBr_VoltagePGain, nmUpDown_VoltagePGain, SynchronizationGlobalParametersFileArray(32), ModBusRam.D700SynchronizationParametersLimit(49, 4), "")
            ''Voltage I Gain                      1...1000
            Set_SynchPrmGUI_Obj_Val(trcBr_VoltageIGain, nmUpDown_VoltageIGain, SynchronizationGlobalParametersFileArray(33), ModBusRam.D700SynchronizationParametersLimit(50, 4), "")
            ''Voltage D Gain                      1...1000 
            Set_SynchPrmGUI_Obj_Val(trcBr_VoltageDGain, nmUpDown_VoltageDGain, SynchronizationGlobalParametersFileArray(34), ModBusRam.D700SynchronizationParametersLimit(51, 4), "")
            ''Nominal Frequency G Gain            0.0...50.0
            Set_SynchPrmGUI_Obj_Val(trcBr_NominalFrequencyGGain, nmUpDown_NominalFrequencyGGain, SynchronizationGlobalParametersFileArray(70), ModBusRam.D700SynchronizationParametersLimit(66, 4), "")
            ''Nominal Frequency P Gain            0.0...50.0
            Set_SynchPrmGUI_Obj_Val(trcBr_NominalFrequencyPGain, nmUpDown_NominalFrequencyPGain, SynchronizationGlobalParametersFileArray(71), ModBusRam.D700SynchronizationParametersLimit(67, 4), "")
            ''Nominal Frequency I Gain            0.0...15.0
            Set_SynchPrmGUI_Obj_Val(trcBr_NominalFrequencyIGain, nmUpDown_NominalFrequencyIGain, SynchronizationGlobalParametersFileArray(72), ModBusRam.D700SynchronizationParametersLimit(68, 4), "")
            ''Nominal Frequency D Gain            0.0...50.0 
            Set_SynchPrmGUI_Obj_Val(trcBr_NominalFrequencyDGain, nmUpDown_NominalFrequencyDGain, SynchronizationGlobalParametersFileArray(73), ModBusRam.D700SynchronizationParametersLimit(69, 4), "")
            ''nominal Voltage G Gain              0.0...50.0
            Set_SynchPrmGUI_Obj_Val(trcBr_NominalVoltageGGain, nmUpDown_NominalVoltageGGain, SynchronizationGlobalParametersFileArray(74), ModBusRam.D700SynchronizationParametersLimit(70, 4), "")
            ''Nominal Voltage P Gain              0.0...15.0
            Set_SynchPrmGUI_Obj_Val(trcBr_NominalVoltagePGain, nmUpDown_NominalVoltagePGain, SynchronizationGlobalParametersFileArray(75), ModBusRam.D700SynchronizationParametersLimit(71, 4), "")
            ''Nominal Voltage I Gain              0.0...50.0 
            Set_SynchPrmGUI_Obj_Val(trcBr_NominalVoltageIGain, nmUpDown_NominalVoltageIGain, SynchronizationGlobalParametersFileArray(76), ModBusRam.D700SynchronizationParametersLimit(72, 4), "")
            ''Nominal Voltage D Gain              0.0...15.0
            Set_SynchPrmGUI_Obj_Val(trcBr_NominalVoltageDGain, nmUpDown_NominalVoltageDGain, SynchronizationGlobalParametersFileArray(77), ModBusRam.D700SynchronizationParametersLimit(73, 4), "")
            ''Governor OutPut Low Limit           0...1000
            Set_SynchPrmGUI_Obj_Val(trcBr_GovernorOutLowLimit, nmUpDown_GovernorOutLowLimit, SynchronizationGlobalParametersFileArray(9), ModBusRam.D700SynchronizationParametersLimit(HarmChnIxMax, 4), "")
            ''Governor OutPut High Limit          0...10000 
            Set_SynchPrmGUI_Obj_Val(trcBr_GovernorOutHighLimit, nmUpDown_GovernorOutHighLimit, SynchronizationGlobalParametersFileArray(10), ModBusRam.D700SynchronizationParametersLimit(20, 4), "")
            ''Governor OutPut Rest Point          1000...9000 
            Set_SynchPrmGUI_Obj_Val(trcBr_GovernorOutRestPoint, nmUpDown_GovernorOutRestPoint, SynchronizationGlobalParametersFileArray(11), ModBusRam.D700SynchronizationParametersLimit(21, 4), "")
            ''Governor OutPut Droop               0.0...20.0 
            Set_SynchPrmGUI_Obj_Val(trcBr_GovernorOutDroop, nmUpDown_GovernorOutDroop, SynchronizationGlobalParametersFileArray(12), ModBusRam.D700SynchronizationParametersLimit(23, 4), "")
            ''AVR Output Low Limit                -----
            Set_SynchPrmGUI_Obj_Val(trcBr_AVROutLowLimit, nmUpDown_AVROutLowLimit, SynchronizationGlobalParametersFileArray(13), ModBusRam.D700SynchronizationParametersLimit(26, 4), "")
            ''AVR Output High Limit               -----
            Set_SynchPrmGUI_Obj_Val(trcBr_AVROutHighLimit, nmUpDown_AVROutHighLimit, SynchronizationGlobalParametersFileArray(14), ModBusRam.D700SynchronizationParametersLimit(27, 4), "")
            ''AVR Output Rest Point               -----
            Set_SynchPrmGUI_Obj_Val(trcBr_AVROutRestPoint, nmUpDown_AVROutRestPoint, SynchronizationGlobalParametersFileArray(15), ModBusRam.D700SynchronizationParametersLimit(28, 4), "")
            ''AVR Output Droop                    -----
            Set_SynchPrmGUI_Obj_Val(trcBr_AVROutDroop, nmUpDown_AVROutDroop, SynchronizationGlobalParametersFileArray(16), ModBusRam.D700SynchronizationParametersLimit(30, 4), "")
            ''Soft transfer Timer                 0.0...30.0 [Sec]
            Set_SynchPrmGUI_Obj_Val(trcBr_SoftTransferTimer, nmUpDown_SoftTransferTimer, SynchronizationGlobalParametersFileArray(35), ModBusRam.D700SynchronizationParametersLimit(53, 4), "")
            ''kW Ramp                             5.0...205.0 [kW/Sec]
            Set_SynchPrmGUI_Obj_Val(trcBr_kWRamp, nmUpDown_kWRamp, SynchronizationGlobalParametersFileArray(36), ModBusRam.D700SynchronizationParametersLimit(54, 4), "")
            ''kVAr Ramp                           5.0.....205.0 [kVAr/Sec]
            Set_SynchPrmGUI_Obj_Val(trcBr_kVArRamp, nmUpDown_kVArRamp, SynchronizationGlobalParametersFileArray(37), ModBusRam.D700SynchronizationParametersLimit(55, 4), "")
            ''Ramp On High Limit                  85.0...99.0 [%]
            Set_SynchPrmGUI_Obj_Val(trcBr_RampOnHighLimit, nmUpDown_RampOnHighLimit, SynchronizationGlobalParametersFileArray(38), ModBusRam.D700SynchronizationParametersLimit(56, 4), "")
            ''Ramp Off Low Limit                  10.0...90.0 [%]
            Set_SynchPrmGUI_Obj_Val(trcBr_RampOffLowLimit, nmUpDown_RampOffLowLimit, SynchronizationGlobalParametersFileArray(39), ModBusRam.D700SynchronizationParametersLimit(57, 4), "")
            ''kW Share G Gain                     0...500
            Set_SynchPrmGUI_Obj_Val(trcBr_kWShareGGain, nmUpDown_kWShareGGain, SynchronizationGlobalParametersFileArray(62), ModBusRam.D700SynchronizationParametersLimit(58, 4), "")
            ''kW Share P Gain                     0...500
            Set_SynchPrmGUI_Obj_Val(trcBr_kWSharePGain, nmUpDown_kWSharePGain, SynchronizationGlobalParametersFileArray(63), ModBusRam.D700SynchronizationParametersLimit(59, 4), "")
            ''kW Share I Gain                     0...500
            Set_SynchPrmGUI_Obj_Val(trcBr_kWShareIGain, nmUpDown_kWShareIGain, SynchronizationGlobalParametersFileArray(64), ModBusRam.D700SynchronizationParametersLimit(60, 4), "")
            ''kW Share D Gain                     0...500
            Set_SynchPrmGUI_Obj_Val(trcBr_kWShareDGain, nmUpDown_kWShareDGain, SynchronizationGlobalParametersFileArray(65), ModBusRam.D700SynchronizationParametersLimit(61, 4), "")
            ''kVAr Share G Gain                   0...500
            Set_SynchPrmGUI_Obj_Val(trcBr_kVArShareGGain, nmUpDown_kVArShareGGain, SynchronizationGlobalParametersFileArray(66), ModBusRam.D700SynchronizationParametersLimit(62, 4), "")
            ''kVAr Share P Gain                   0...500
            Set_SynchPrmGUI_Obj_Val(trcBr_kVArSharePGain, nmUpDown_kVArSharePGain, SynchronizationGlobalParametersFileArray(67), ModBusRam.D700SynchronizationParametersLimit(63, 4), "")
            ''kVAr Share I Gain                   0...500
            Set_SynchPrmGUI_Obj_Val(trcBr_kVArShareIGain, nmUpDown_kVArShareIGain, SynchronizationGlobalParametersFileArray(68), ModBusRam.D700SynchronizationParametersLimit(64, 4), "")
            ''kVAr Share D Gain                   0...500
            Set_SynchPrmGUI_Obj_Val(trcBr_kVArShareDGain, nmUpDown_kVArShareDGain, SynchronizationGlobalParametersFileArray(69), ModBusRam.D700SynchronizationParametersLimit(65, 4), "")
            ''Load Management Inhibit Delay       1...25 [Sec]
            Set_SynchPrmGUI_Obj_Val(trcBr_LoadManagmentInhibitDelay, nmUpDown_LoadManagmentInhibitDelay, SynchronizationGlobalParametersFileArray(86), ModBusRam.D700SynchronizationParametersLimit(78, 4), "")
            ''Genset Delayed Start                0...200 [0.1 Sec]
            Set_SynchPrmGUI_Obj_Val(trcBr_GensetDelayedStart, nmUpDown_GensetDelayedStart, SynchronizationGlobalParametersFileArray(58), ModBusRam.D700SynchronizationParametersLimit(74, 4), "")
            ''Genset Quick Start                  0...18000 [0.1 Sec]
            Set_SynchPrmGUI_Obj_Val(trcBr_GensetQuickStart, nmUpDown_GensetQuickStart, SynchronizationGlobalParametersFileArray(59), ModBusRam.D700SynchronizationParametersLimit(75, 4), "")
            ''Genset Delayed Stop                 0...100 [0.1 Sec]
            Set_SynchPrmGUI_Obj_Val(trcBr_GensetDelayedStop, nmUpDown_GensetDelayedStop, SynchronizationGlobalParametersFileArray(60), ModBusRam.D700SynchronizationParametersLimit(76, 4), "")
            ''Genset Run stop Delay               1...10000 [Sec]
            Set_SynchPrmGUI_Obj_Val(trcBr_GensetRunStopDelay, nmUpDown_GensetRunStopDelay, SynchronizationGlobalParametersFileArray(61), ModBusRam.D700SynchronizationParametersLimit(77, 4), "")
            ''Peak Lopping Max. Mains Power       0...25 [kV or %]
            Set_SynchPrmGUI_Obj_Val(trcBr_PeakLoppingMaxMainsPower, nmUpDown_PeakLoppingMaxMainsPower, SynchronizationGlobalParametersFileArray(44), ModBusRam.D700SynchronizationParametersLimit(84, 4), "")
            ''Peak Lopping Start Power            0...25 [kV or %]
            Set_SynchPrmGUI_Obj_Val(trcBr_PeakLoppingStartPower, nmUpDown_PeakLoppingStartPower, SynchronizationGlobalParametersFileArray(45), ModBusRam.D700SynchronizationParametersLimit(85, 4), "")
            ''Peak Lopping Stop Power             0...25 [kV or %]
            Set_SynchPrmGUI_Obj_Val(trcBr_PeakLoppingStopPower, nmUpDown_PeakLoppingStopPower, SynchronizationGlobalParametersFileArray(46), ModBusRam.D700SynchronizationParametersLimit(86, 4), "")
            ''Peak Lopping Delay                  0...60 [Sec]
            Set_SynchPrmGUI_Obj_Val(trcBr_PeakLoppingDelay, nmUpDown_PeakLoppingDelay, SynchronizationGlobalParametersFileArray(47), ModBusRam.D700SynchronizationParametersLimit(87, 4), "")
            ''Mains Active Power Rate              10 - 2000		106
            Set_SynchPrmGUI_Obj_Val(trcBr_MainsActivePowerRate, nmUpDown_MainsActivePowerRate, SynchronizationGlobalParametersFileArray(84), ModBusRam.D700SynchronizationParametersLimit(2, 4), "")
            ''Mains Reactive Power Rate          10 - 2000		107
            Set_SynchPrmGUI_Obj_Val(trcBr_MainsReactivePowerRate, nmUpDown_MainsReactivePowerRate, SynchronizationGlobalParametersFileArray(85), ModBusRam.D700SynchronizationParametersLimit(3, 4), "")
            ''Exported Power                    0 - 25000		68
            Set_SynchPrmGUI_Obj_Val(trcBr_ExportedPower, nmUpDown_ExportedPower, SynchronizationGlobalParametersFileArray(48), ModBusRam.D700SynchronizationParametersLimit(89, 4), "")
            ''Fixed kW G Gain                    0 - 500		69
            Set_SynchPrmGUI_Obj_Val(trcBr_FixedkWGGain, nmUpDown_FixedkWGGain, SynchronizationGlobalParametersFileArray(50), ModBusRam.D700SynchronizationParametersLimit(91, 4), "")
            ''Fixed kW P Gain                    0 - 500		70
            Set_SynchPrmGUI_Obj_Val(trcBr_FixedkWPGain, nmUpDown_FixedkWPGain, SynchronizationGlobalParametersFileArray(51), ModBusRam.D700SynchronizationParametersLimit(92, 4), "")
            ''Fixed kW I Gain                    0 - 500		71
            Set_SynchPrmGUI_Obj_Val(trcBr_FixedkWIGain, nmUpDown_FixedkWIGain, SynchronizationGlobalParametersFileArray(52), ModBusRam.D700SynchronizationParametersLimit(93, 4), "")
            ''Fixed kW D Gain                    0 - 500		72
            Set_SynchPrmGUI_Obj_Val(trcBr_FixedkWDGain, nmUpDown_FixedkWDGain, SynchronizationGlobalParametersFileArray(53), ModBusRam.D700SynchronizationParametersLimit(94, 4), "")
            ''Fixed Power Factor G Gain          0 - 500		73
            Set_SynchPrmGUI_Obj_Val(trcBr_FixedPowerFactorGGain, nmUpDown_FixedPowerFactorGGain, SynchronizationGlobalParametersFileArray(54), ModBusRam.D700SynchronizationParametersLimit(95, 4), "")
            ''Fixed Power Factor P Gain           0 - 500		74
            Set_SynchPrmGUI_Obj_Val(trcBr_FixedPowerFactorPGain, nmUpDown_FixedPowerFactorPGain, SynchronizationGlobalParametersFileArray(55), ModBusRam.D700SynchronizationParametersLimit(96, 4), "")
            ''Fixed Power Factor I Gain           0 - 500		75
            Set_SynchPrmGUI_Obj_Val(trcBr_FixedPowerFactorIGain, nmUpDown_FixedPowerFactorIGain, SynchronizationGlobalParametersFileArray(56), ModBusRam.D700SynchronizationParametersLimit(97, 4), "")
            ''Fixed Power Factor D Gain           0 - 500		76
            Set_SynchPrmGUI_Obj_Val(trcBr_FixedPowerFactorDGain, nmUpDown_FixedPowerFactorDGain, SynchronizationGlobalParametersFileArray(57), ModBusRam.D700SynchronizationParametersLimit(98, 4), "")
            ''Parallel Check Delay               1 - 30.0 [Sec]		45
            Set_SynchPrmGUI_Obj_Val(trcBr_ParallelCheckDelay, nmUpDown_ParallelCheckDelay, SynchronizationGlobalParametersFileArray(40), ModBusRam.D700SynchronizationParametersLimit(79, 4), "")
            ''Reverse Power Limit                1 - 20.0 [%]		46
            Set_SynchPrmGUI_Obj_Val(trcBr_ReversePowerLimit, nmUpDown_ReversePowerLimit, SynchronizationGlobalParametersFileArray(41), ModBusRam.D700SynchronizationParametersLimit(80, 4), "")
            ''RoCoF Limit                        0 - 50 [Hz/Sec]		47
            Set_SynchPrmGUI_Obj_Val(trcBr_RoCoFLimit, nmUpDown_RoCoFLimit, SynchronizationGlobalParametersFileArray(42), ModBusRam.D700SynchronizationParametersLimit(81, 4), "")
            ''Vector Shift Limit                 1 - 20 [deg]		48
            Set_SynchPrmGUI_Obj_Val(trcBr_VectorShiftLimit, nmUpDown_VectorShiftLimit, SynchronizationGlobalParametersFileArray(43), ModBusRam.D700SynchronizationParametersLimit(82, 4), "")
        End If
        ''CheckBoxes
        SynchronizationClearAllCheckBoxes()
        ' Element 89 is a packed flag word, and each control below tests one bit of it. For a
        ' non-negative word and a single-bit mask, the And gives either 0 or the mask itself, so
        ' "> 0" means that bit is set. The code below only ever checks boxes or selects index 1,
        ' and never unchecks anything. It therefore depends on the clear call just above running
        ' first. Without it, a bit that is 0 in this load could leave a box still checked from an
        ' earlier load. Bit 64 (value 64) turns on No Break Transfer; for example, a word of 96
        ' sets both this box and, through bit 32, AVR droop.
        If (SynchronizationGlobalParametersFileArray(89) And 64) > 0 Then chkBx_NoBrakeTransferEnable.Checked = True
        ' Bit 1024 picks entry 1 of the load management method list. This method never assigns any
        ' other index. When the bit is 0, the combo box keeps whatever index it already had,
        ' unless the clear call above resets it. For example, a word of 1280 (1024 + 256) selects
        ' index 1 here and also enables peak lopping. A word of 256 leaves this combo box
        ' untouched.
        If (SynchronizationGlobalParametersFileArray(89) And 1024) > 0 Then cmbBx_LoadManagmentMethod.SelectedIndex = 1 ''Mains Active Power Balancing
        ' Bit 4096 selects entry 1 of the voltage difference check list. Like the line above, the
        ' 0 case assigns nothing, so the previous selection stays. For example, 4096 And 4096
        ' gives 4096, which is greater than 0, so index 1 is selected. A word of 2048 gives 0
        ' here, and no other test in this method reacts to that value.
        If (SynchronizationGlobalParametersFileArray(89) And 4096) > 0 Then cmbBx_VoltDiffChck.SelectedIndex = 1

        ' Bit 4 enables governor droop. The governor flags sit in the three low bits: 1 is
        ' control, 2 is reverse polarity and 4 is droop. For example, a word of 5 gives 5 And 4 =
        ' 4, which checks this box, and 5 And 1 = 1 on the next line, which checks control enable.
        ' Polarity stays unchecked because 5 And 2 = 0.
        If (SynchronizationGlobalParametersFileArray(89) And 4) > 0 Then chkBx_GovernorDroopEnable.Checked = True
        ' Bit 1 is the lowest bit, so any odd word enables governor control. For example, 7 And 1
        ' = 1 checks it, while 6 And 1 = 0 does not. With 6, the tests for bits 2 and 4 are still
        ' met, so polarity and droop are checked even though governor control is not.
        If (SynchronizationGlobalParametersFileArray(89) And 1) > 0 Then chkBx_GovernorControlEnable.Checked = True
        ' Bit 2 sets governor reverse polarity. For example, 3 And 2 = 2 and 6 And 2 = 2 both
        ' check it, while 5 And 2 = 0 leaves it as the clear call set it. The test reads only this
        ' bit, so polarity can come out checked whether or not the control enable bit is set.
        If (SynchronizationGlobalParametersFileArray(89) And 2) > 0 Then chkBx_GovernorReversePolarity.Checked = True
        ' Bit 32 enables AVR droop. The AVR flags are 8 for control, 16 for reverse polarity and
        ' 32 for droop, which is the governor group shifted up three bits. For example, a word of
        ' 40 (32 + 8) checks AVR droop here and AVR control on the next line.
        If (SynchronizationGlobalParametersFileArray(89) And 32) > 0 Then chkBx_AVRDroopEnable.Checked = True
        ' Bit 8 enables AVR control. For example, 40 And 8 = 8, which checks it. A word of 48 (32
        ' + 16) gives 48 And 8 = 0, so AVR control stays unchecked while AVR droop and AVR reverse
        ' polarity are both checked.
        If (SynchronizationGlobalParametersFileArray(89) And 8) > 0 Then chkBx_AVRControlEnable.Checked = True
        ' Bit 16 sets AVR reverse polarity. For example, 24 And 16 = 16, which checks it, and 24
        ' And 8 = 8 checks AVR control on the line above. A word of 8 alone gives 0 here, so
        ' control is enabled with normal polarity.
        If (SynchronizationGlobalParametersFileArray(89) And 16) > 0 Then chkBx_AVRReversePolarity.Checked = True
        ' Bit 128 enables soft transfer. For example, a word of 133 (128 + 4 + 1) checks soft
        ' transfer, governor droop and governor control, and leaves every other box unchecked.
        ' This flag is decoded whatever DeviceType is, even though the soft transfer timer itself
        ' is loaded only inside the DeviceType = 1 block.
        If (SynchronizationGlobalParametersFileArray(89) And 128) > 0 Then chkBx_SoftTransferEnable.Checked = True
        ' Bit 256 enables peak lopping. For example, 768 And 256 = 256, which checks it. The peak
        ' lopping power and delay values are loaded only when DeviceType is 1, but this checkbox
        ' is still set from the word for any DeviceType, so the box can be checked while those
        ' numeric controls keep older values.
        If (SynchronizationGlobalParametersFileArray(89) And 256) > 0 Then chkBx_PeakLoppingEnable.Checked = True
        ' Bit 512 enables power export. For example, 768 And 512 = 512, so a word of 768 checks
        ' both peak lopping and power export. A word of 1024 gives 0 here and affects only the
        ' load management combo box. The exported power value itself is read from file element 48,
        ' and only when DeviceType is 1.
        If (SynchronizationGlobalParametersFileArray(89) And 512) > 0 Then chkBx_PowerExportEnable.Checked = True
    End Sub

End Class
End Namespace
