Option Strict Off
Option Explicit On

Imports D9001D.ModBusCom


Namespace D9001D
Partial Public Class MainFrm_D545
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Fills the synchronization page from the parameters last read from the device. It first takes
    ''' a snapshot of the register values into SynchronizationGlobalArray, then pushes each value
    ''' into its slider and number-box pair. Every pair is limited by column 4 of the matching row
    ''' in ModBusRam.D700SynchronizationParametersLimit, and each call also passes its unit label
    ''' text. The phase offset is the one value shifted before display: the stored register minus
    ''' 60. A stored 75 shows as 15, and a stored 60 shows as 0. Code that writes the offset back to
    ''' the device has to add the 60 again.
    ''' </summary>
    Private Sub LoadSynchroniztionParametersToGUIObjects()
        ' Any exception, whether from the copy, a limit lookup or a control setter, ends the
        ' method and shows its message to the user. Controls set before that point keep their new values, and the
        ' rest keep their old ones. A partly refreshed page is therefore possible, and it gives no
        ' sign of which step stopped.
        Try

            ' The bounds are inclusive, so this copies 98 entries, indices 0 through 97. Index 97
            ' (voltage pulse delay) is the highest one read below, so lowering the upper bound
            ' leaves that control showing an unrefreshed value. Both CnfgSynPrm.SRegParam and
            ' SynchronizationGlobalArray must hold at least 98 elements. If either is shorter, the
            ' copy throws before any control is touched, and the screen keeps all of its previous
            ' values. A device register added above index 97 also needs this bound raised, or its
            ' array slot is never filled.
            For i As Integer = 0 To 97 Step 1
                ' Every control call below reads from this array, not from SRegParam. The copy
                ' therefore has to finish before any of them run, and the screen shows this
                ' snapshot even if SRegParam changes while the page is loading.
                SynchronizationGlobalArray(i) = CnfgSynPrm.SRegParam(i)
            Next

            'Reverse power
            Call Set_SynchPrmGUI_Obj_Val(trcBr_ReversePower, nmUpDown_ReversePower, SynchronizationGlobalArray(8), ModBusRam.D700SynchronizationParametersLimit(14, 4), Label2.Text)

            'Synchronization Timer
            Call Set_SynchPrmGUI_Obj_Val(trcBr_SychronizationTimer, nmUpDown_SynchronizationTimer, SynchronizationGlobalArray(17), ModBusRam.D700SynchronizationParametersLimit(33, 4), Label5.Text)

            'Contactor Timer
            Call Set_SynchPrmGUI_Obj_Val(trcBr_ContactorTimer, nmUpDown_ContactorTimer, SynchronizationGlobalArray(18), ModBusRam.D700SynchronizationParametersLimit(34, 4), Label7.Text)

            'Frequency Difference
            Call Set_SynchPrmGUI_Obj_Val(trcBr_MaxFrequencyDifferenc, nmUpDown_MaxFrequencyDifference, SynchronizationGlobalArray(HarmChnIxMax), ModBusRam.D700SynchronizationParametersLimit(35, 4), Label9.Text)

            'Voltage difference
            Call Set_SynchPrmGUI_Obj_Val(trcBr_MaxVoltageDifference, nmUpDown_MaxVoltageDifference, SynchronizationGlobalArray(20), ModBusRam.D700SynchronizationParametersLimit(36, 4), Label11.Text)

            'Maximum angle difference
            Call Set_SynchPrmGUI_Obj_Val(trcBr_MaxAngleDifference, nmUpDown_MaxAngleDifference, SynchronizationGlobalArray(21), ModBusRam.D700SynchronizationParametersLimit(37, 4), Label13.Text)

            'Phase offset
            Call Set_SynchPrmGUI_Obj_Val(trcBr_PhaseOfset, nmUpDown_PhaseOfset, SynchronizationGlobalArray(81) - 60, ModBusRam.D700SynchronizationParametersLimit(38, 4), Label15.Text)


            ' Only these four type codes in PrmTypInfo(0) load the extended networking, gain,
            ' ramp, pulse and peak-lopping settings. For any other code, only the seven controls
            ' above are refreshed, and every control in this block keeps whatever it showed
            ' before. A new device type that uses these settings must have its code added to this
            ' test. Inside the block, the array index and the limit-table row for a setting do not
            ' follow a fixed offset: array 2 uses row 4, array 79 uses row 7, and array 84 uses
            ' row 2. Check each pair against the limit table on its own rather than inferring one
            ' from its neighbours. The busbar failure and ready timers here read
            ' CnfgElcPrm.SRegParam(58) and (59) directly, not the synchronization array. The baud
            ' rate, start-up option, power action, fail action and excitation loss values go to
            ' their own selector routines instead of a slider pair.
            If PrmTypInfo(0) = 55040 Or PrmTypInfo(0) = 55041 Or PrmTypInfo(0) = 54597 Or PrmTypInfo(0) = 55042 Then

                'D700 IS Datalink Adress
                Call Set_SynchronizationParamatersGUI_Object_NmUpDown_Value(nmUpDown_DatalinkAdress, SynchronizationGlobalArray(2), ModBusRam.D700SynchronizationParametersLimit(4, 4))

                'D700 IS GensetNumberInSystem
                Call Set_SynchronizationParamatersGUI_Object_NmUpDown_Value(nmUpDown_GensetNumberInSystem, SynchronizationGlobalArray(79), ModBusRam.D700SynchronizationParametersLimit(7, 4))

                'D700 DatalinkBaudRate
                Call SynchronizationParametersDatalinkBaudRateSelectItem(SynchronizationGlobalArray(78))

                'D700 IS DeviceRunStopPriority
                Call Set_SynchronizationParamatersGUI_Object_NmUpDown_Value(nmUpDown_DeviceRunStopPriority, SynchronizationGlobalArray(3), ModBusRam.D700SynchronizationParametersLimit(5, 4))

                'D700 IS MultiGensetStartUpOption
                Call SynchronizationParameterMultiGensetStartUpOption(SynchronizationGlobalArray(5))

                'D700 IS Number Of Main SyncUnits In System
                Call Set_SynchronizationParamatersGUI_Object_NmUpDown_Value(nmUpDown_NumberOfMainSyncUnitsInSystem, SynchronizationGlobalArray(82), ModBusRam.D700SynchronizationParametersLimit(9, 4))

                'D700 IS DwellTimeOut 
                Call Set_SynchronizationParamatersGUI_Object_NmUpDown_Value(nmUpDown_DwellTimeOut, SynchronizationGlobalArray(22), ModBusRam.D700SynchronizationParametersLimit(39, 4))

                'D700 IS InsufficientStartUpPowerAction
                Call SynchronizationParametersInsufficientStartUpPowerAction(SynchronizationGlobalArray(7))

                'D700 IS MinimumGensetFailAction
                Call SynchronizationParameterMinimumGensetFailAction(SynchronizationGlobalArray(80))

                'D700 IS Excitation Loss Alarm Alarm 
                Call SynchronizationParameterExcitationLossAlarm(SynchronizationGlobalArray(87))

                'Full rated Active power
                Call Set_SynchPrmGUI_Obj_Val(trcBr_GensetActivePowerRate, nmUpDown_GensetActivePowerRate, SynchronizationGlobalArray(0), ModBusRam.D700SynchronizationParametersLimit(0, 4), Label32.Text)

                'Full rated Reactive power
                Call Set_SynchPrmGUI_Obj_Val(trcBr_GensetReactivePowerRate, nmUpDown_GensetReactivePowerRate, SynchronizationGlobalArray(1), ModBusRam.D700SynchronizationParametersLimit(1, 4), Label34.Text)

                'Master Change Delay
                Call Set_SynchPrmGUI_Obj_Val(trcBr_MasterChangeDelay, nmUpDown_MasterChangeDelay, SynchronizationGlobalArray(4), ModBusRam.D700SynchronizationParametersLimit(10, 4), Label44.Text)

                'Multi Genset Start Up Power
                Call Set_SynchPrmGUI_Obj_Val(trcBr_MultiGensetStartUpPower, nmUpDown_MultiGensetStartUpPower, SynchronizationGlobalArray(6), ModBusRam.D700SynchronizationParametersLimit(12, 4), Label47.Text)

                'D700 IS Dead Busbar Limit
                Call Set_SynchPrmGUI_Obj_Val(trcBr_DeadBusbarLimit, nmUpDown_DeadBusbarLimit, SynchronizationGlobalArray(83), ModBusRam.D700SynchronizationParametersLimit(16, 4), Label95.Text)

                'D545 IS  Busbar Failure Timer
                Call SetNumUpDwnValue(nmUpDown_BusbarFailureTimer, CnfgElcPrm.SRegParam(58))

                'D545 IS  Busbar Ready Timer
                Call SetNumUpDwnValue(NumUpDwn_Synch_BusbrRdy_Tmr, CnfgElcPrm.SRegParam(59))

                'D700 IS Phase Global Gain
                Call Set_SynchPrmGUI_Obj_Val(trcBr_PhaseGlobalGain, nmUpDown_PhaseGlobalGain, SynchronizationGlobalArray(23), ModBusRam.D700SynchronizationParametersLimit(40, 4), Label52.Text)

                'D700 IS Phase P Gain
                Call Set_SynchPrmGUI_Obj_Val(trcBr_PhasePGain, nmUpDown_PhasePGain, SynchronizationGlobalArray(24), ModBusRam.D700SynchronizationParametersLimit(41, 4), Label54.Text)

                'D700 IS Phase I Gain
                Call Set_SynchPrmGUI_Obj_Val(trcBr_PhaseIGain, nmUpDown_PhaseIGain, SynchronizationGlobalArray(25), ModBusRam.D700SynchronizationParametersLimit(42, 4), Label56.Text)

                'D700 IS Phase D Gain
                Call Set_SynchPrmGUI_Obj_Val(trcBr_PhaseDGain, nmUpDown_PhaseDGain, SynchronizationGlobalArray(26), ModBusRam.D700SynchronizationParametersLimit(43, 4), Label58.Text)

                'D700 IS Frequency G Gain
                Call Set_SynchPrmGUI_Obj_Val(trcBr_FrequencyGGain, nmUpDown_FrequencyGGain, SynchronizationGlobalArray(27), ModBusRam.D700SynchronizationParametersLimit(44, 4), Label22.Text)

                'D700 IS Frequency P Gain
                Call Set_SynchPrmGUI_Obj_Val(trcBr_FrequencyPGain, nmUpDown_FrequencyPGain, SynchronizationGlobalArray(28), ModBusRam.D700SynchronizationParametersLimit(45, 4), Label20.Text)

                'D700 IS Frequency I Gain
                Call Set_SynchPrmGUI_Obj_Val(trcBr_FrequencyIGain, nmUpDown_FrequencyIGain, SynchronizationGlobalArray(29), ModBusRam.D700SynchronizationParametersLimit(46, 4), Label18.Text)

                'D700 IS Frequency D Gain
                Call Set_SynchPrmGUI_Obj_Val(trcBr_FrequencyDGain, nmUpDown_FrequencyDGain, SynchronizationGlobalArray(30), ModBusRam.D700SynchronizationParametersLimit(47, 4), Label16.Text)

                'D700 IS Voltage  G Gain
                Call Set_SynchPrmGUI_Obj_Val(trcBr_VoltageGGain, nmUpDown_VoltageGGain, SynchronizationGlobalArray(31), ModBusRam.D700SynchronizationParametersLimit(48, 4), Label30.Text)

                'D700 IS Voltage  P Gain
                Call Set_SynchPrmGUI_Obj_Val(trcBr_VoltagePGain, nmUpDown_VoltagePGain, SynchronizationGlobalArray(32), ModBusRam.D700SynchronizationParametersLimit(49, 4), Label28.Text)

                'D700 IS Voltage  I Gain
                Call Set_SynchPrmGUI_Obj_Val(trcBr_VoltageIGain, nmUpDown_VoltageIGain, SynchronizationGlobalArray(33), ModBusRam.D700SynchronizationParametersLimit(50, 4), Label26.Text)

                'D700 IS Voltage  D Gain
                Call Set_SynchPrmGUI_Obj_Val(trcBr_VoltageDGain, nmUpDown_VoltageDGain, SynchronizationGlobalArray(34), ModBusRam.D700SynchronizationParametersLimit(51, 4), Label24.Text)

                'D700 IS Nominal Frequency  G Gain
                Call Set_SynchPrmGUI_Obj_Val(trcBr_NominalFrequencyGGain, nmUpDown_NominalFrequencyGGain, SynchronizationGlobalArray(70), ModBusRam.D700SynchronizationParametersLimit(66, 4), Label74.Text)
                'D700 IS Nominal Frequency  P Gain
                Call Set_SynchPrmGUI_Obj_Val(trcBr_NominalFrequencyPGain, nmUpDown_NominalFrequencyPGain, SynchronizationGlobalArray(71), ModBusRam.D700SynchronizationParametersLimit(67, 4), Label72.Text)
                'D700 IS Nominal Frequency  I Gain
                Call Set_SynchPrmGUI_Obj_Val(trcBr_NominalFrequencyIGain, nmUpDown_NominalFrequencyIGain, SynchronizationGlobalArray(72), ModBusRam.D700SynchronizationParametersLimit(68, 4), Label70.Text)
                'D700 IS Nominal Frequency  D Gain
                Call Set_SynchPrmGUI_Obj_Val(trcBr_NominalFrequencyDGain, nmUpDown_NominalFrequencyDGain, SynchronizationGlobalArray(73), ModBusRam.D700SynchronizationParametersLimit(69, 4), Label68.Text)

                'D700 IS Nominal Voltage  G Gain
                Call Set_SynchPrmGUI_Obj_Val(trcBr_NominalVoltageGGain, nmUpDown_NominalVoltageGGain, SynchronizationGlobalArray(74), ModBusRam.D700SynchronizationParametersLimit(70, 4), Label66.Text)
                'D700 IS Nominal Voltage P Gain
                Call Set_SynchPrmGUI_Obj_Val(trcBr_NominalVoltagePGain, nmUpDown_NominalVoltagePGain, SynchronizationGlobalArray(75), ModBusRam.D700SynchronizationParametersLimit(71, 4), Label64.Text)

                'D700 IS Nominal Voltage  I Gain
                Call Set_SynchPrmGUI_Obj_Val(trcBr_NominalVoltageIGain, nmUpDown_NominalVoltageIGain, SynchronizationGlobalArray(76), ModBusRam.D700SynchronizationParametersLimit(72, 4), Label62.Text)

                'D700 IS Nominal Voltage  D Gain
                Call Set_SynchPrmGUI_Obj_Val(trcBr_NominalVoltageDGain, nmUpDown_NominalVoltageDGain, SynchronizationGlobalArray(77), ModBusRam.D700SynchronizationParametersLimit(73, 4), Label60.Text)

                'D700 IS Governor Out Low Limit
                Call Set_SynchPrmGUI_Obj_Val(trcBr_GovernorOutLowLimit, nmUpDown_GovernorOutLowLimit, SynchronizationGlobalArray(9), ModBusRam.D700SynchronizationParametersLimit(HarmChnIxMax, 4), Label111.Text)

                'D700 IS Governor Out High Limit
                Call Set_SynchPrmGUI_Obj_Val(trcBr_GovernorOutHighLimit, nmUpDown_GovernorOutHighLimit, SynchronizationGlobalArray(10), ModBusRam.D700SynchronizationParametersLimit(20, 4), Label108.Text)

                'D700 IS Governor Out Rest Point
                Call Set_SynchPrmGUI_Obj_Val(trcBr_GovernorOutRestPoint, nmUpDown_GovernorOutRestPoint, SynchronizationGlobalArray(11), ModBusRam.D700SynchronizationParametersLimit(21, 4), Label106.Text)

                'D700 IS Governor Out Droop
                Call Set_SynchPrmGUI_Obj_Val(trcBr_GovernorOutDroop, nmUpDown_GovernorOutDroop, SynchronizationGlobalArray(12), ModBusRam.D700SynchronizationParametersLimit(23, 4), Label98.Text)

                'D700 IS AVR Out Low Limit
                Call Set_SynchPrmGUI_Obj_Val(trcBr_AVROutLowLimit, nmUpDown_AVROutLowLimit, SynchronizationGlobalArray(13), ModBusRam.D700SynchronizationParametersLimit(26, 4), Label104.Text)

                'D700 IS AVR Out High Limit
                Call Set_SynchPrmGUI_Obj_Val(trcBr_AVROutHighLimit, nmUpDown_AVROutHighLimit, SynchronizationGlobalArray(14), ModBusRam.D700SynchronizationParametersLimit(27, 4), Label102.Text)

                'D700 IS AVR Out Rest Point
                Call Set_SynchPrmGUI_Obj_Val(trcBr_AVROutRestPoint, nmUpDown_AVROutRestPoint, SynchronizationGlobalArray(15), ModBusRam.D700SynchronizationParametersLimit(28, 4), Label100.Text)

                'D700 IS AVR Out Droop
                Call Set_SynchPrmGUI_Obj_Val(trcBr_AVROutDroop, nmUpDown_AVROutDroop, SynchronizationGlobalArray(16), ModBusRam.D700SynchronizationParametersLimit(30, 4), Label114.Text)

                'D700 IS Soft Transfer Timer
                Call Set_SynchPrmGUI_Obj_Val(trcBr_SoftTransferTimer, nmUpDown_SoftTransferTimer, SynchronizationGlobalArray(35), ModBusRam.D700SynchronizationParametersLimit(53, 4), Label129.Text)

                'D700 IS kW Ramp
                Call Set_SynchPrmGUI_Obj_Val(trcBr_kWRamp, nmUpDown_kWRamp, SynchronizationGlobalArray(36), ModBusRam.D700SynchronizationParametersLimit(54, 4), Label126.Text)

                'D700 IS kVAr Ramp
                Call Set_SynchPrmGUI_Obj_Val(trcBr_kVArRamp, nmUpDown_kVArRamp, SynchronizationGlobalArray(37), ModBusRam.D700SynchronizationParametersLimit(55, 4), Label124.Text)

                'D700 IS RampOnHighLimit
                Call Set_SynchPrmGUI_Obj_Val(trcBr_RampOnHighLimit, nmUpDown_RampOnHighLimit, SynchronizationGlobalArray(38), ModBusRam.D700SynchronizationParametersLimit(56, 4), Label120.Text)

                'D700 IS RampOffLowLimit
                Call Set_SynchPrmGUI_Obj_Val(trcBr_RampOffLowLimit, nmUpDown_RampOffLowLimit, SynchronizationGlobalArray(39), ModBusRam.D700SynchronizationParametersLimit(57, 4), Label118.Text)

                'D700 IS kW Share G Gain
                Call Set_SynchPrmGUI_Obj_Val(trcBr_kWShareGGain, nmUpDown_kWShareGGain, SynchronizationGlobalArray(62), ModBusRam.D700SynchronizationParametersLimit(58, 4), Label143.Text)

                'D700 IS kW Share P Gain
                Call Set_SynchPrmGUI_Obj_Val(trcBr_kWSharePGain, nmUpDown_kWSharePGain, SynchronizationGlobalArray(63), ModBusRam.D700SynchronizationParametersLimit(59, 4), Label140.Text)

                'D700 IS kW Share I Gain
                Call Set_SynchPrmGUI_Obj_Val(trcBr_kWShareIGain, nmUpDown_kWShareIGain, SynchronizationGlobalArray(64), ModBusRam.D700SynchronizationParametersLimit(60, 4), Label138.Text)

                'D700 IS kW Share D Gain
                Call Set_SynchPrmGUI_Obj_Val(trcBr_kWShareDGain, nmUpDown_kWShareDGain, SynchronizationGlobalArray(65), ModBusRam.D700SynchronizationParametersLimit(61, 4), Label136.Text)

                'D700 IS kVAr Share G Gain
                Call Set_SynchPrmGUI_Obj_Val(trcBr_kVArShareGGain, nmUpDown_kVArShareGGain, SynchronizationGlobalArray(66), ModBusRam.D700SynchronizationParametersLimit(62, 4), Label145.Text)

                'D700 IS kVAr Share P Gain
                Call Set_SynchPrmGUI_Obj_Val(trcBr_kVArSharePGain, nmUpDown_kVArSharePGain, SynchronizationGlobalArray(67), ModBusRam.D700SynchronizationParametersLimit(63, 4), Label134.Text)

                'D700 IS kVAr Share I Gain
                Call Set_SynchPrmGUI_Obj_Val(trcBr_kVArShareIGain, nmUpDown_kVArShareIGain, SynchronizationGlobalArray(68), ModBusRam.D700SynchronizationParametersLimit(64, 4), Label132.Text)

                'D700 IS kVAr Share D Gain
                Call Set_SynchPrmGUI_Obj_Val(trcBr_kVArShareDGain, nmUpDown_kVArShareDGain, SynchronizationGlobalArray(69), ModBusRam.D700SynchronizationParametersLimit(65, 4), Label130.Text)

                'D700 IS LoadManagmentInhibitDelay
                Call Set_SynchPrmGUI_Obj_Val(trcBr_LoadManagmentInhibitDelay, nmUpDown_LoadManagmentInhibitDelay, SynchronizationGlobalArray(86), ModBusRam.D700SynchronizationParametersLimit(78, 4), Label147.Text)

                'D700 IS GensetDelayedStart
                Call Set_SynchPrmGUI_Obj_Val(trcBr_GensetDelayedStart, nmUpDown_GensetDelayedStart, SynchronizationGlobalArray(58), ModBusRam.D700SynchronizationParametersLimit(74, 4), Label153.Text)

                'D700 IS GensetQuickStart
                Call Set_SynchPrmGUI_Obj_Val(trcBr_GensetQuickStart, nmUpDown_GensetQuickStart, SynchronizationGlobalArray(59), ModBusRam.D700SynchronizationParametersLimit(75, 4), Label151.Text)

                'D700 IS GensetDelayedStop
                Call Set_SynchPrmGUI_Obj_Val(trcBr_GensetDelayedStop, nmUpDown_GensetDelayedStop, SynchronizationGlobalArray(60), ModBusRam.D700SynchronizationParametersLimit(76, 4), Label149.Text)

                'D700 IS GensetRunStopDelay
                Call Set_SynchPrmGUI_Obj_Val(trcBr_GensetRunStopDelay, nmUpDown_GensetRunStopDelay, SynchronizationGlobalArray(61), ModBusRam.D700SynchronizationParametersLimit(77, 4), Label163.Text)

                'D700 IS Peak Lopping MaxMainsPower
                Call Set_SynchPrmGUI_Obj_Val(trcBr_PeakLoppingMaxMainsPower, nmUpDown_PeakLoppingMaxMainsPower, SynchronizationGlobalArray(44), ModBusRam.D700SynchronizationParametersLimit(84, 4), Label162.Text)

                'D700 IS Peak Lopping StartPower
                Call Set_SynchPrmGUI_Obj_Val(trcBr_PeakLoppingStartPower, nmUpDown_PeakLoppingStartPower, SynchronizationGlobalArray(45), ModBusRam.D700SynchronizationParametersLimit(85, 4), Label159.Text)

                'D700 IS Peak Lopping StopPower
                Call Set_SynchPrmGUI_Obj_Val(trcBr_PeakLoppingStopPower, nmUpDown_PeakLoppingStopPower, SynchronizationGlobalArray(46), ModBusRam.D700SynchronizationParametersLimit(86, 4), Label157.Text)

                'D700 IS Peak Lopping Delay 
                Call Set_SynchPrmGUI_Obj_Val(trcBr_PeakLoppingDelay, nmUpDown_PeakLoppingDelay, SynchronizationGlobalArray(47), ModBusRam.D700SynchronizationParametersLimit(87, 4), Label155.Text)

                'D700 IS Mains Active Power Rate
                Call Set_SynchPrmGUI_Obj_Val(trcBr_MainsActivePowerRate, nmUpDown_MainsActivePowerRate, SynchronizationGlobalArray(84), ModBusRam.D700SynchronizationParametersLimit(2, 4), Label38.Text)

                'D700 IS Mains Reactive Power Rate
                Call Set_SynchPrmGUI_Obj_Val(trcBr_MainsReactivePowerRate, nmUpDown_MainsReactivePowerRate, SynchronizationGlobalArray(85), ModBusRam.D700SynchronizationParametersLimit(3, 4), Label36.Text)

                'D700 IS Exported Power
                Call Set_SynchPrmGUI_Obj_Val(trcBr_ExportedPower, nmUpDown_ExportedPower, SynchronizationGlobalArray(48), ModBusRam.D700SynchronizationParametersLimit(89, 4), Label181.Text)

                'D700 IS ExportedPower Factor
                Call Set_SynchParameters_ExpPowFactor(TrckBr_ExpPowFactor, Lbl_ExpPowFactor_Value, Lbl_ExpPowFactor_Type, SynchronizationGlobalArray(49), ModBusRam.D700SynchronizationParametersLimit(90, 4))

                'D700 IS Minimum Exported Power
                Call Set_SynchPrmGUI_Obj_Val(TrckBr_MinExpPow, NumUpDwn_MinExpPow, SynchronizationGlobalArray(89), ModBusRam.D700SynchronizationParametersLimit(MBPollTimeMin, 4), Lbl_MinExpPow.Text)

                'D700 IS Exported Power Ramp 
                Call Set_SynchPrmGUI_Obj_Val(TrckBr_ExpPowRamp, NumUpDwn_ExpPowRamp, SynchronizationGlobalArray(90), ModBusRam.D700SynchronizationParametersLimit(101, 4), Lbl_ExpPowRamp.Text)

                'D700 IS Frequency Barrier
                Call Set_SynchPrmGUI_Obj_Val(TrckBr_FreqBarrier, NumUpDwn_FreqBarrier, SynchronizationGlobalArray(91), ModBusRam.D700SynchronizationParametersLimit(102, 4), Lbl_FreqBarrier.Text)

                'D700 IS Fixed Gain 
                Call Set_SynchPrmGUI_Obj_Val(trcBr_FixedkWGGain, nmUpDown_FixedkWGGain, SynchronizationGlobalArray(50), ModBusRam.D700SynchronizationParametersLimit(91, 4), Label176.Text)

                'D700 IS Fixed Gain 
                Call Set_SynchPrmGUI_Obj_Val(trcBr_FixedkWPGain, nmUpDown_FixedkWPGain, SynchronizationGlobalArray(51), ModBusRam.D700SynchronizationParametersLimit(92, 4), Label168.Text)

                'D700 IS Fixed Gain 
                Call Set_SynchPrmGUI_Obj_Val(trcBr_FixedkWIGain, nmUpDown_FixedkWIGain, SynchronizationGlobalArray(52), ModBusRam.D700SynchronizationParametersLimit(93, 4), Label174.Text)

                'D700 IS Fixed Gain 
                Call Set_SynchPrmGUI_Obj_Val(trcBr_FixedkWDGain, nmUpDown_FixedkWDGain, SynchronizationGlobalArray(53), ModBusRam.D700SynchronizationParametersLimit(94, 4), Label172.Text)

                'D700 IS Fixed Gain 
                Call Set_SynchPrmGUI_Obj_Val(trcBr_FixedPowerFactorGGain, nmUpDown_FixedPowerFactorGGain, SynchronizationGlobalArray(54), ModBusRam.D700SynchronizationParametersLimit(95, 4), Label170.Text)

                'D700 IS Fixed Gain 
                Call Set_SynchPrmGUI_Obj_Val(trcBr_FixedPowerFactorPGain, nmUpDown_FixedPowerFactorPGain, SynchronizationGlobalArray(55), ModBusRam.D700SynchronizationParametersLimit(96, 4), Label165.Text)

                'D700 IS Fixed Gain 
                Call Set_SynchPrmGUI_Obj_Val(trcBr_FixedPowerFactorIGain, nmUpDown_FixedPowerFactorIGain, SynchronizationGlobalArray(56), ModBusRam.D700SynchronizationParametersLimit(97, 4), Label183.Text)

                'D700 IS Fixed Gain 
                Call Set_SynchPrmGUI_Obj_Val(trcBr_FixedPowerFactorDGain, nmUpDown_FixedPowerFactorDGain, SynchronizationGlobalArray(57), ModBusRam.D700SynchronizationParametersLimit(98, 4), Label185.Text)

                'D700 IS ParallelCheckDelay
                Call Set_SynchPrmGUI_Obj_Val(trcBr_ParallelCheckDelay, nmUpDown_ParallelCheckDelay, SynchronizationGlobalArray(40), ModBusRam.D700SynchronizationParametersLimit(79, 4), Label200.Text)

                'D700 IS ReversePowerLimit
                Call Set_SynchPrmGUI_Obj_Val(trcBr_ReversePowerLimit, nmUpDown_ReversePowerLimit, SynchronizationGlobalArray(41), ModBusRam.D700SynchronizationParametersLimit(80, 4), Label197.Text)

                'D700 IS RoCoFLimit
                Call Set_SynchPrmGUI_Obj_Val(trcBr_RoCoFLimit, nmUpDown_RoCoFLimit, SynchronizationGlobalArray(42), ModBusRam.D700SynchronizationParametersLimit(81, 4), Label195.Text)

                'D700 IS VectorShiftLimit
                Call Set_SynchPrmGUI_Obj_Val(trcBr_VectorShiftLimit, nmUpDown_VectorShiftLimit, SynchronizationGlobalArray(43), ModBusRam.D700SynchronizationParametersLimit(82, 4), Label193.Text)

                '----------------------------------------------------------------------------------------------------------------------------------------
                'D700 IS Speed Pulse Min
                Call Set_SynchPrmGUI_Obj_Val(TrckBr_SpeedPulseMin, NumUpDwn_SpeedPulseMin, SynchronizationGlobalArray(92), ModBusRam.D700SynchronizationParametersLimit(103, 4), Lbl_SpeedPulseMin.Text)

                'D700 IS Speed Pulse Max
                Call Set_SynchPrmGUI_Obj_Val(TrckBr_SpeedPulseMax, NumUpDwn_SpeedPulseMax, SynchronizationGlobalArray(93), ModBusRam.D700SynchronizationParametersLimit(104, 4), Lbl_SpeedPulseMax.Text)

                'D700 IS Speed Pulse Delay
                Call Set_SynchPrmGUI_Obj_Val(TrckBr_SpeedPulseDelay, NumUpDwn_SpeedPulseDelay, SynchronizationGlobalArray(94), ModBusRam.D700SynchronizationParametersLimit(105, 4), Lbl_SpeedPulseDelay.Text)
                '-----------------------------------------------------------------------------------------------------------------------------------------

                'D700 IS Voltage Pulse Min
                Call Set_SynchPrmGUI_Obj_Val(TrckBr_VoltPulseMin, NumUpDwn_VoltPulseMin, SynchronizationGlobalArray(95), ModBusRam.D700SynchronizationParametersLimit(106, 4), Lbl_VoltPulseMin.Text)

                'D700 IS Voltage Pulse Max
                Call Set_SynchPrmGUI_Obj_Val(TrckBr_VoltPulseMax, NumUpDwn_VoltPulseMax, SynchronizationGlobalArray(96), ModBusRam.D700SynchronizationParametersLimit(107, 4), Lbl_VoltPulseMax.Text)

                'D700 IS Voltage Pulse Delay
                Call Set_SynchPrmGUI_Obj_Val(TrckBr_VoltPulseDelay, NumUpDwn_VoltPulseDelay, SynchronizationGlobalArray(97), ModBusRam.D700SynchronizationParametersLimit(108, 4), Lbl_VoltPulseDelay.Text)

            End If

        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message)
        End Try

    End Sub

End Class
End Namespace
