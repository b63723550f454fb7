' Fills the synchronization tab of the main form from the device's configuration registers. The
' routine first copies 98 raw values from CnfgSynPrm.SRegParam into the form-wide
' SynchronizationGlobalArray. It then hands each value, together with column 4 of a matching row
' of ModBusRam.D700SynchronizationParametersLimit, to one of several setter helpers that update a
' trackbar, numeric box or selector. A small group of timing and phase controls is filled for
' every device type. The much larger remainder is filled only when the first entry of
' MBVariable.PrmTypInfo matches one of four type codes. The copy has to finish before any setter
' runs, because the setters read the array rather than the source registers.
Imports D9001D.DK_MultiControls
Imports System.Windows.Forms.DataVisualization.Charting

Namespace D9001D
Partial Public Class MainFrmm

#Region "Load Synchronization Parameters parameters "

    ''' <summary>
    ''' Reads from CnfgSynPrm, CnfgElcPrm, MBVariable and ModBusRam, and writes
    ''' SynchronizationGlobalArray plus the form's controls. It returns nothing, so a caller learns
    ''' of a failure only through the message box.
    ''' </summary>
    Private Sub LoadSynchroniztionParametersToGUIObjects()

        ' Any exception ends the fill at the failing call and shows its message. Every control after it
        ' keeps its previous value, and if the exception comes from the loop, the array copy is
        ' only partly done.
        Try
            ' Copies indices 0 through 97 inclusive, which is 98 values; 97 is also the highest
            ' array index read anywhere below.
            For index As Integer = 0 To 97 Step 1
                ' SRegParam and SynchronizationGlobalArray must both have at least 98 elements. If
                ' either is shorter, an index exception is raised, and the Catch turns it into a
                ' message box.
                SynchronizationGlobalArray(index) = CnfgSynPrm.SRegParam(index)
            Next

            ' The trackbar and numeric box are passed as a pair that are edited together. The
            ' fourth argument reads column 4 of row 14, so the array index (8) and the limit row
            ' are unrelated numbers that have to be kept matched by hand when a parameter is
            ' moved.
            Set_SynchPrmGUI_Obj_Val(trcBr_ReversePower, nmUpDown_ReversePower, SynchronizationGlobalArray(8), ModBusRam.D700SynchronizationParametersLimit(14, 4), Label2.Text)

            ' The synchronization and contactor timers use entries 17 and 18 with consecutive
            ' limit rows 33 and 34. Entries 20 and 21 below continue with rows 36 and 37.
            Set_SynchPrmGUI_Obj_Val(trcBr_SychronizationTimer, nmUpDown_SynchronizationTimer, SynchronizationGlobalArray(17), ModBusRam.D700SynchronizationParametersLimit(33, 4), Label5.Text)

            Set_SynchPrmGUI_Obj_Val(trcBr_ContactorTimer, nmUpDown_ContactorTimer, SynchronizationGlobalArray(18), ModBusRam.D700SynchronizationParametersLimit(34, 4), Label7.Text)

            ' The array index here is the value of HarmChnIxMax rather than a literal, so changing
            ' that constant also changes which register this control shows. The same constant
            ' selects a limit row for the governor low limit further down.
            Set_SynchPrmGUI_Obj_Val(trcBr_MaxFrequencyDifferenc, nmUpDown_MaxFrequencyDifference, SynchronizationGlobalArray(HarmChnIxMax), ModBusRam.D700SynchronizationParametersLimit(35, 4), Label9.Text)

            Set_SynchPrmGUI_Obj_Val(trcBr_MaxVoltageDifference, nmUpDown_MaxVoltageDifference, SynchronizationGlobalArray(20), ModBusRam.D700SynchronizationParametersLimit(36, 4), Label11.Text)

            Set_SynchPrmGUI_Obj_Val(trcBr_MaxAngleDifference, nmUpDown_MaxAngleDifference, SynchronizationGlobalArray(21), ModBusRam.D700SynchronizationParametersLimit(37, 4), Label13.Text)

            ' The register is offset by 60 before display, so a stored 75 shows as 15, a stored 60
            ' as 0, and a stored 40 as -20. If the control's value is stored back, 60 has to be
            ' added again for the register to keep its meaning.
            Set_SynchPrmGUI_Obj_Val(trcBr_PhaseOfset, nmUpDown_PhaseOfset, (SynchronizationGlobalArray(81) - 60), ModBusRam.D700SynchronizationParametersLimit(38, 4), Label15.Text)

            ' Uses Or, not OrElse, so all four comparisons run, which makes no difference for
            ' plain integer compares. For any other value of PrmTypInfo(0), none of the controls
            ' below are touched and they keep what they showed before, even though
            ' SynchronizationGlobalArray has already been refreshed.
            If MBVariable.PrmTypInfo(0) = 55040 Or MBVariable.PrmTypInfo(0) = 55041 Or MBVariable.PrmTypInfo(0) = 54597 Or MBVariable.PrmTypInfo(0) = 55042 Then

                ' This helper receives only the numeric box, with no trackbar or label text. The
                ' datalink address, genset number, priority, main sync unit count and dwell
                ' timeout therefore have no slider partner.
                Set_SynchronizationParamatersGUI_Object_NmUpDown_Value(nmUpDown_DatalinkAdress, SynchronizationGlobalArray(2), ModBusRam.D700SynchronizationParametersLimit(4, 4))
                Set_SynchronizationParamatersGUI_Object_NmUpDown_Value(nmUpDown_GensetNumberInSystem, SynchronizationGlobalArray(79), ModBusRam.D700SynchronizationParametersLimit(7, 4))
                ' The baud rate, start-up option and three action settings are passed only the raw
                ' register value, with no limit row; their own methods decide how that value maps
                ' onto a control.
                SynchronizationParametersDatalinkBaudRateSelectItem(SynchronizationGlobalArray(78))

                Set_SynchronizationParamatersGUI_Object_NmUpDown_Value(nmUpDown_DeviceRunStopPriority, SynchronizationGlobalArray(3), ModBusRam.D700SynchronizationParametersLimit(5, 4))
                SynchronizationParameterMultiGensetStartUpOption(SynchronizationGlobalArray(5))
                Set_SynchronizationParamatersGUI_Object_NmUpDown_Value(nmUpDown_NumberOfMainSyncUnitsInSystem, SynchronizationGlobalArray(82), ModBusRam.D700SynchronizationParametersLimit(9, 4))

                ' Dwell timeout pairs entry 22 with limit row 39, directly after the angle
                ' difference at entry 21 and row 37.
                Set_SynchronizationParamatersGUI_Object_NmUpDown_Value(nmUpDown_DwellTimeOut, SynchronizationGlobalArray(22), ModBusRam.D700SynchronizationParametersLimit(39, 4))

                SynchronizationParametersInsufficientStartUpPowerAction(SynchronizationGlobalArray(7))

                SynchronizationParameterMinimumGensetFailAction(SynchronizationGlobalArray(80))

                SynchronizationParameterExcitationLossAlarm(SynchronizationGlobalArray(87))

                ' Rows 0 and 1 of the limits table pair with array entries 0 and 1. From here on
                ' the index and the row drift apart again: 4 uses row 10, 6 uses row 12, and 83
                ' uses row 16.
                Set_SynchPrmGUI_Obj_Val(trcBr_GensetActivePowerRate, nmUpDown_GensetActivePowerRate, SynchronizationGlobalArray(0), ModBusRam.D700SynchronizationParametersLimit(0, 4), Label32.Text)

                Set_SynchPrmGUI_Obj_Val(trcBr_GensetReactivePowerRate, nmUpDown_GensetReactivePowerRate, SynchronizationGlobalArray(1), ModBusRam.D700SynchronizationParametersLimit(1, 4), Label34.Text)

                Set_SynchPrmGUI_Obj_Val(trcBr_MasterChangeDelay, nmUpDown_MasterChangeDelay, SynchronizationGlobalArray(4), ModBusRam.D700SynchronizationParametersLimit(10, 4), Label44.Text)

                Set_SynchPrmGUI_Obj_Val(trcBr_MultiGensetStartUpPower, nmUpDown_MultiGensetStartUpPower, SynchronizationGlobalArray(6), ModBusRam.D700SynchronizationParametersLimit(12, 4), Label47.Text)

                Set_SynchPrmGUI_Obj_Val(trcBr_DeadBusbarLimit, nmUpDown_DeadBusbarLimit, SynchronizationGlobalArray(83), ModBusRam.D700SynchronizationParametersLimit(16, 4), Label95.Text)

                ' These two read CnfgElcPrm directly instead of the copied synchronization array,
                ' so they show electrical-parameter registers 58 and 59 and depend on that
                ' configuration object being loaded. No limit row is passed for them.
                SetNumUpDwnValue(nmUpDown_BusbarFailureTimer, CnfgElcPrm.SRegParam(58))
                SetNumUpDwnValue(NumUpDwn_Synch_BusbrRdy_Tmr, CnfgElcPrm.SRegParam(59))


                ''''''''''''''''''''''''
                'Fixed Pid Gain Values
                ''''''''''''''''''''''''
                Set_SynchPrmGUI_Obj_Val(trcBr_PhaseGlobalGain, nmUpDown_PhaseGlobalGain, SynchronizationGlobalArray(23), ModBusRam.D700SynchronizationParametersLimit(40, 4), Label52.Text)

                ' Each controller group uses four consecutive array entries and four consecutive
                ' limit rows, in G, P, I, D order. Phase uses entries 23–26 with rows 40–43,
                ' frequency uses 27–30 with 44–47, and voltage uses 31–34 with 48–51.
                Set_SynchPrmGUI_Obj_Val(trcBr_PhasePGain, nmUpDown_PhasePGain, SynchronizationGlobalArray(24), ModBusRam.D700SynchronizationParametersLimit(41, 4), Label54.Text)

                Set_SynchPrmGUI_Obj_Val(trcBr_PhaseIGain, nmUpDown_PhaseIGain, SynchronizationGlobalArray(25), ModBusRam.D700SynchronizationParametersLimit(42, 4), Label56.Text)

                Set_SynchPrmGUI_Obj_Val(trcBr_PhaseDGain, nmUpDown_PhaseDGain, SynchronizationGlobalArray(26), ModBusRam.D700SynchronizationParametersLimit(43, 4), Label58.Text)

                Set_SynchPrmGUI_Obj_Val(trcBr_FrequencyGGain, nmUpDown_FrequencyGGain, SynchronizationGlobalArray(27), ModBusRam.D700SynchronizationParametersLimit(44, 4), Label22.Text)

                Set_SynchPrmGUI_Obj_Val(trcBr_FrequencyPGain, nmUpDown_FrequencyPGain, SynchronizationGlobalArray(28), ModBusRam.D700SynchronizationParametersLimit(45, 4), Label20.Text)

                Set_SynchPrmGUI_Obj_Val(trcBr_FrequencyIGain, nmUpDown_FrequencyIGain, SynchronizationGlobalArray(29), ModBusRam.D700SynchronizationParametersLimit(46, 4), Label18.Text)

                Set_SynchPrmGUI_Obj_Val(trcBr_FrequencyDGain, nmUpDown_FrequencyDGain, SynchronizationGlobalArray(30), ModBusRam.D700SynchronizationParametersLimit(47, 4), Label16.Text)

                Set_SynchPrmGUI_Obj_Val(trcBr_VoltageGGain, nmUpDown_VoltageGGain, SynchronizationGlobalArray(31), ModBusRam.D700SynchronizationParametersLimit(48, 4), Label30.Text)

                Set_SynchPrmGUI_Obj_Val(trcBr_VoltagePGain, nmUpDown_VoltagePGain, SynchronizationGlobalArray(32), ModBusRam.D700SynchronizationParametersLimit(49, 4), Label28.Text)

                Set_SynchPrmGUI_Obj_Val(trcBr_VoltageIGain, nmUpDown_VoltageIGain, SynchronizationGlobalArray(33), ModBusRam.D700SynchronizationParametersLimit(50, 4), Label26.Text)

                Set_SynchPrmGUI_Obj_Val(trcBr_VoltageDGain, nmUpDown_VoltageDGain, SynchronizationGlobalArray(34), ModBusRam.D700SynchronizationParametersLimit(51, 4), Label24.Text)

                ' The nominal frequency and voltage gains continue the same pattern with entries
                ' 70–77 and limit rows 66–73, so inserting a gain means shifting both ranges
                ' together.
                Set_SynchPrmGUI_Obj_Val(trcBr_NominalFrequencyGGain, nmUpDown_NominalFrequencyGGain, SynchronizationGlobalArray(70), ModBusRam.D700SynchronizationParametersLimit(66, 4), Label74.Text)

                Set_SynchPrmGUI_Obj_Val(trcBr_NominalFrequencyPGain, nmUpDown_NominalFrequencyPGain, SynchronizationGlobalArray(71), ModBusRam.D700SynchronizationParametersLimit(67, 4), Label72.Text)

                Set_SynchPrmGUI_Obj_Val(trcBr_NominalFrequencyIGain, nmUpDown_NominalFrequencyIGain, SynchronizationGlobalArray(72), ModBusRam.D700SynchronizationParametersLimit(68, 4), Label70.Text)

                Set_SynchPrmGUI_Obj_Val(trcBr_NominalFrequencyDGain, nmUpDown_NominalFrequencyDGain, SynchronizationGlobalArray(73), ModBusRam.D700SynchronizationParametersLimit(69, 4), Label68.Text)
                Set_SynchPrmGUI_Obj_Val(trcBr_NominalVoltageGGain, nmUpDown_NominalVoltageGGain, SynchronizationGlobalArray(74), ModBusRam.D700SynchronizationParametersLimit(70, 4), Label66.Text)

                Set_SynchPrmGUI_Obj_Val(trcBr_NominalVoltagePGain, nmUpDown_NominalVoltagePGain, SynchronizationGlobalArray(75), ModBusRam.D700SynchronizationParametersLimit(71, 4), Label64.Text)

                Set_SynchPrmGUI_Obj_Val(trcBr_NominalVoltageIGain, nmUpDown_NominalVoltageIGain, SynchronizationGlobalArray(76), ModBusRam.D700SynchronizationParametersLimit(72, 4), Label62.Text)

                Set_SynchPrmGUI_Obj_Val(trcBr_NominalVoltageDGain, nmUpDown_NominalVoltageDGain, SynchronizationGlobalArray(77), ModBusRam.D700SynchronizationParametersLimit(73, 4), Label60.Text)

                ' The limit row for the governor low limit is the value of HarmChnIxMax, not a
                ' literal. The high limit, rest point and droop then use rows 20, 21 and 23, with
                ' row 22 not read here.
                Set_SynchPrmGUI_Obj_Val(trcBr_GovernorOutLowLimit, nmUpDown_GovernorOutLowLimit, SynchronizationGlobalArray(9), ModBusRam.D700SynchronizationParametersLimit(HarmChnIxMax, 4), Label111.Text)

                Set_SynchPrmGUI_Obj_Val(trcBr_GovernorOutHighLimit, nmUpDown_GovernorOutHighLimit, SynchronizationGlobalArray(10), ModBusRam.D700SynchronizationParametersLimit(20, 4), Label108.Text)

                Set_SynchPrmGUI_Obj_Val(trcBr_GovernorOutRestPoint, nmUpDown_GovernorOutRestPoint, SynchronizationGlobalArray(11), ModBusRam.D700SynchronizationParametersLimit(21, 4), Label106.Text)

                Set_SynchPrmGUI_Obj_Val(trcBr_GovernorOutDroop, nmUpDown_GovernorOutDroop, SynchronizationGlobalArray(12), ModBusRam.D700SynchronizationParametersLimit(23, 4), Label98.Text)

                ' The AVR settings take entries 13–16 against limit rows 26, 27, 28 and 30.
                Set_SynchPrmGUI_Obj_Val(trcBr_AVROutLowLimit, nmUpDown_AVROutLowLimit, SynchronizationGlobalArray(13), ModBusRam.D700SynchronizationParametersLimit(26, 4), Label104.Text)

                Set_SynchPrmGUI_Obj_Val(trcBr_AVROutHighLimit, nmUpDown_AVROutHighLimit, SynchronizationGlobalArray(14), ModBusRam.D700SynchronizationParametersLimit(27, 4), Label102.Text)

                Set_SynchPrmGUI_Obj_Val(trcBr_AVROutRestPoint, nmUpDown_AVROutRestPoint, SynchronizationGlobalArray(15), ModBusRam.D700SynchronizationParametersLimit(28, 4), Label100.Text)

                Set_SynchPrmGUI_Obj_Val(trcBr_AVROutDroop, nmUpDown_AVROutDroop, SynchronizationGlobalArray(16), ModBusRam.D700SynchronizationParametersLimit(30, 4), Label114.Text)

                ''''''''''''''''''''''''''''''''''''''''''''''''''''
                'Power Load Management Groop Parametres
                ''''''''''''''''''''''''''''''''''''''''''''''''''''
                Set_SynchPrmGUI_Obj_Val(trcBr_SoftTransferTimer, nmUpDown_SoftTransferTimer, SynchronizationGlobalArray(35), ModBusRam.D700SynchronizationParametersLimit(53, 4), Label129.Text)

                ' The soft transfer timer above and the ramps here map entries 35–39 one to one
                ' onto limit rows 53–57.
                Set_SynchPrmGUI_Obj_Val(trcBr_kWRamp, nmUpDown_kWRamp, SynchronizationGlobalArray(36), ModBusRam.D700SynchronizationParametersLimit(54, 4), Label126.Text)

                Set_SynchPrmGUI_Obj_Val(trcBr_kVArRamp, nmUpDown_kVArRamp, SynchronizationGlobalArray(37), ModBusRam.D700SynchronizationParametersLimit(55, 4), Label124.Text)

                Set_SynchPrmGUI_Obj_Val(trcBr_RampOnHighLimit, nmUpDown_RampOnHighLimit, SynchronizationGlobalArray(38), ModBusRam.D700SynchronizationParametersLimit(56, 4), Label120.Text)

                Set_SynchPrmGUI_Obj_Val(trcBr_RampOffLowLimit, nmUpDown_RampOffLowLimit, SynchronizationGlobalArray(39), ModBusRam.D700SynchronizationParametersLimit(57, 4), Label118.Text)

                ' The kW share gains read entries 62–65 against rows 58–61, and the kVAr share
                ' gains that follow read entries 66–69 against rows 62–65.
                Set_SynchPrmGUI_Obj_Val(trcBr_kWShareGGain, nmUpDown_kWShareGGain, SynchronizationGlobalArray(62), ModBusRam.D700SynchronizationParametersLimit(58, 4), Label143.Text)

                Set_SynchPrmGUI_Obj_Val(trcBr_kWSharePGain, nmUpDown_kWSharePGain, SynchronizationGlobalArray(63), ModBusRam.D700SynchronizationParametersLimit(59, 4), Label140.Text)

                Set_SynchPrmGUI_Obj_Val(trcBr_kWShareIGain, nmUpDown_kWShareIGain, SynchronizationGlobalArray(64), ModBusRam.D700SynchronizationParametersLimit(60, 4), Label138.Text)

                Set_SynchPrmGUI_Obj_Val(trcBr_kWShareDGain, nmUpDown_kWShareDGain, SynchronizationGlobalArray(65), ModBusRam.D700SynchronizationParametersLimit(61, 4), Label136.Text)
                Set_SynchPrmGUI_Obj_Val(trcBr_kVArShareGGain, nmUpDown_kVArShareGGain, SynchronizationGlobalArray(66), ModBusRam.D700SynchronizationParametersLimit(62, 4), Label145.Text)

                Set_SynchPrmGUI_Obj_Val(trcBr_kVArSharePGain, nmUpDown_kVArSharePGain, SynchronizationGlobalArray(67), ModBusRam.D700SynchronizationParametersLimit(63, 4), Label134.Text)

                Set_SynchPrmGUI_Obj_Val(trcBr_kVArShareIGain, nmUpDown_kVArShareIGain, SynchronizationGlobalArray(68), ModBusRam.D700SynchronizationParametersLimit(64, 4), Label132.Text)

                Set_SynchPrmGUI_Obj_Val(trcBr_kVArShareDGain, nmUpDown_kVArShareDGain, SynchronizationGlobalArray(69), ModBusRam.D700SynchronizationParametersLimit(65, 4), Label130.Text)

                Set_SynchPrmGUI_Obj_Val(trcBr_LoadManagmentInhibitDelay, nmUpDown_LoadManagmentInhibitDelay, SynchronizationGlobalArray(86), ModBusRam.D700SynchronizationParametersLimit(78, 4), Label147.Text)

                ' Genset start and stop delays read entries 58–61 against rows 74–77. The load
                ' management inhibit delay just before them sits at entry 86 with row 78.
                Set_SynchPrmGUI_Obj_Val(trcBr_GensetDelayedStart, nmUpDown_GensetDelayedStart, SynchronizationGlobalArray(58), ModBusRam.D700SynchronizationParametersLimit(74, 4), Label153.Text)

                Set_SynchPrmGUI_Obj_Val(trcBr_GensetQuickStart, nmUpDown_GensetQuickStart, SynchronizationGlobalArray(59), ModBusRam.D700SynchronizationParametersLimit(75, 4), Label151.Text)

                Set_SynchPrmGUI_Obj_Val(trcBr_GensetDelayedStop, nmUpDown_GensetDelayedStop, SynchronizationGlobalArray(60), ModBusRam.D700SynchronizationParametersLimit(76, 4), Label149.Text)

                Set_SynchPrmGUI_Obj_Val(trcBr_GensetRunStopDelay, nmUpDown_GensetRunStopDelay, SynchronizationGlobalArray(61), ModBusRam.D700SynchronizationParametersLimit(77, 4), Label163.Text)

                ' Peak lopping settings use entries 44–47 with rows 84–87, while the mains rates
                ' after them (entries 84 and 85) go back to rows 2 and 3 near the top of the
                ' table.
                Set_SynchPrmGUI_Obj_Val(trcBr_PeakLoppingMaxMainsPower, nmUpDown_PeakLoppingMaxMainsPower, SynchronizationGlobalArray(44), ModBusRam.D700SynchronizationParametersLimit(84, 4), Label162.Text)

                Set_SynchPrmGUI_Obj_Val(trcBr_PeakLoppingStartPower, nmUpDown_PeakLoppingStartPower, SynchronizationGlobalArray(45), ModBusRam.D700SynchronizationParametersLimit(85, 4), Label159.Text)

                Set_SynchPrmGUI_Obj_Val(trcBr_PeakLoppingStopPower, nmUpDown_PeakLoppingStopPower, SynchronizationGlobalArray(46), ModBusRam.D700SynchronizationParametersLimit(86, 4), Label157.Text)

                Set_SynchPrmGUI_Obj_Val(trcBr_PeakLoppingDelay, nmUpDown_PeakLoppingDelay, SynchronizationGlobalArray(47), ModBusRam.D700SynchronizationParametersLimit(87, 4), Label155.Text)

                Set_SynchPrmGUI_Obj_Val(trcBr_MainsActivePowerRate, nmUpDown_MainsActivePowerRate, SynchronizationGlobalArray(84), ModBusRam.D700SynchronizationParametersLimit(2, 4), Label38.Text)

                Set_SynchPrmGUI_Obj_Val(trcBr_MainsReactivePowerRate, nmUpDown_MainsReactivePowerRate, SynchronizationGlobalArray(85), ModBusRam.D700SynchronizationParametersLimit(3, 4), Label36.Text)

                Set_SynchPrmGUI_Obj_Val(trcBr_ExportedPower, nmUpDown_ExportedPower, SynchronizationGlobalArray(48), ModBusRam.D700SynchronizationParametersLimit(89, 4), Label181.Text)

                ' Export power factor is shown by a trackbar and two labels, one for the value and
                ' one named for its type, instead of a numeric box. No label text is passed as a
                ' last argument, and how the register is split between the two labels is left to
                ' that helper.
                Set_SynchParameters_ExpPowFactor(TrckBr_ExpPowFactor, Lbl_ExpPowFactor_Value, Lbl_ExpPowFactor_Type, SynchronizationGlobalArray(49), ModBusRam.D700SynchronizationParametersLimit(90, 4))
                ' The limit row for minimum exported power is the value of MBPollTimeMin, not a
                ' literal; the ramp and frequency barrier that follow use rows 101 and 102 with
                ' entries 90 and 91.
                Set_SynchPrmGUI_Obj_Val(TrckBr_MinExpPow, NumUpDwn_MinExpPow, SynchronizationGlobalArray(89), ModBusRam.D700SynchronizationParametersLimit(MBPollTimeMin, 4), Lbl_MinExpPow.Text)
                Set_SynchPrmGUI_Obj_Val(TrckBr_ExpPowRamp, NumUpDwn_ExpPowRamp, SynchronizationGlobalArray(90), ModBusRam.D700SynchronizationParametersLimit(101, 4), Lbl_ExpPowRamp.Text)
                Set_SynchPrmGUI_Obj_Val(TrckBr_FreqBarrier, NumUpDwn_FreqBarrier, SynchronizationGlobalArray(91), ModBusRam.D700SynchronizationParametersLimit(102, 4), Lbl_FreqBarrier.Text)


                ' Fixed kW gains take entries 50–53 against rows 91–94, and the fixed power factor
                ' gains continue with entries 54–57 against rows 95–98.
                Set_SynchPrmGUI_Obj_Val(trcBr_FixedkWGGain, nmUpDown_FixedkWGGain, SynchronizationGlobalArray(50), ModBusRam.D700SynchronizationParametersLimit(91, 4), Label176.Text)

                Set_SynchPrmGUI_Obj_Val(trcBr_FixedkWPGain, nmUpDown_FixedkWPGain, SynchronizationGlobalArray(51), ModBusRam.D700SynchronizationParametersLimit(92, 4), Label168.Text)

                Set_SynchPrmGUI_Obj_Val(trcBr_FixedkWIGain, nmUpDown_FixedkWIGain, SynchronizationGlobalArray(52), ModBusRam.D700SynchronizationParametersLimit(93, 4), Label174.Text)

                Set_SynchPrmGUI_Obj_Val(trcBr_FixedkWDGain, nmUpDown_FixedkWDGain, SynchronizationGlobalArray(53), ModBusRam.D700SynchronizationParametersLimit(94, 4), Label172.Text)

                Set_SynchPrmGUI_Obj_Val(trcBr_FixedPowerFactorGGain, nmUpDown_FixedPowerFactorGGain, SynchronizationGlobalArray(54), ModBusRam.D700SynchronizationParametersLimit(95, 4), Label170.Text)

                Set_SynchPrmGUI_Obj_Val(trcBr_FixedPowerFactorPGain, nmUpDown_FixedPowerFactorPGain, SynchronizationGlobalArray(55), ModBusRam.D700SynchronizationParametersLimit(96, 4), Label165.Text)

                Set_SynchPrmGUI_Obj_Val(trcBr_FixedPowerFactorIGain, nmUpDown_FixedPowerFactorIGain, SynchronizationGlobalArray(56), ModBusRam.D700SynchronizationParametersLimit(97, 4), Label183.Text)

                Set_SynchPrmGUI_Obj_Val(trcBr_FixedPowerFactorDGain, nmUpDown_FixedPowerFactorDGain, SynchronizationGlobalArray(57), ModBusRam.D700SynchronizationParametersLimit(98, 4), Label185.Text)

                ''''''''''''''''''''''''''''''''''''''''''''''''''''
                'Safery Groop Parametres
                ''''''''''''''''''''''''''''''''''''''''''''''''''''
                Set_SynchPrmGUI_Obj_Val(trcBr_ParallelCheckDelay, nmUpDown_ParallelCheckDelay, SynchronizationGlobalArray(40), ModBusRam.D700SynchronizationParametersLimit(79, 4), Label200.Text)

                ' The parallel check delay above and the three limits here use entries 40–43
                ' against rows 79–82.
                Set_SynchPrmGUI_Obj_Val(trcBr_ReversePowerLimit, nmUpDown_ReversePowerLimit, SynchronizationGlobalArray(41), ModBusRam.D700SynchronizationParametersLimit(80, 4), Label197.Text)

                Set_SynchPrmGUI_Obj_Val(trcBr_RoCoFLimit, nmUpDown_RoCoFLimit, SynchronizationGlobalArray(42), ModBusRam.D700SynchronizationParametersLimit(81, 4), Label195.Text)

                Set_SynchPrmGUI_Obj_Val(trcBr_VectorShiftLimit, nmUpDown_VectorShiftLimit, SynchronizationGlobalArray(43), ModBusRam.D700SynchronizationParametersLimit(82, 4), Label193.Text)

                ' Speed and voltage pulse settings take entries 92–97 with rows 103–108. Entry 97
                ' is the last one the copy loop fills, so a register added beyond it would also
                ' need the loop bound raised.
                Set_SynchPrmGUI_Obj_Val(TrckBr_SpeedPulseMin, NumUpDwn_SpeedPulseMin, SynchronizationGlobalArray(92), ModBusRam.D700SynchronizationParametersLimit(103, 4), Lbl_SpeedPulseMin.Text)
                Set_SynchPrmGUI_Obj_Val(TrckBr_SpeedPulseMax, NumUpDwn_SpeedPulseMax, SynchronizationGlobalArray(93), ModBusRam.D700SynchronizationParametersLimit(104, 4), Lbl_SpeedPulseMax.Text)
                Set_SynchPrmGUI_Obj_Val(TrckBr_SpeedPulseDelay, NumUpDwn_SpeedPulseDelay, SynchronizationGlobalArray(94), ModBusRam.D700SynchronizationParametersLimit(105, 4), Lbl_SpeedPulseDelay.Text)
                Set_SynchPrmGUI_Obj_Val(TrckBr_VoltPulseMin, NumUpDwn_VoltPulseMin, SynchronizationGlobalArray(95), ModBusRam.D700SynchronizationParametersLimit(106, 4), Lbl_VoltPulseMin.Text)
                Set_SynchPrmGUI_Obj_Val(TrckBr_VoltPulseMax, NumUpDwn_VoltPulseMax, SynchronizationGlobalArray(96), ModBusRam.D700SynchronizationParametersLimit(107, 4), Lbl_VoltPulseMax.Text)
                Set_SynchPrmGUI_Obj_Val(TrckBr_VoltPulseDelay, NumUpDwn_VoltPulseDelay, SynchronizationGlobalArray(97), ModBusRam.D700SynchronizationParametersLimit(108, 4), Lbl_VoltPulseDelay.Text)


            End If

        Catch ex As Exception
            ' Only the message text is shown, with no stack trace and no sign of which control
            ' failed, and the method then returns normally.
            System.Windows.Forms.MessageBox.Show(ex.Message)
        End Try

    End Sub

#End Region


End Class
End Namespace
