' Copies the synchronization parameter block from CnfgSynPrm.SRegParam into the form's
' SynchronizationGlobalArray, then loads each value into its trackbar, numeric up-down and label
' through shared helper routines. Six timing and difference settings are loaded for every device.
' All the others are loaded only when MBVariable.PrmTypInfo(0) equals one of five fixed codes.
' Every helper call takes a value from the working array, never from the source block, together
' with column 4 of one row of ModBusRam.D700SynchronizationParametersLimit. That row number
' usually differs from the array index, so the two must be kept paired when controls are added or
' moved.
Imports System.IO.Ports
Imports System.Threading
Imports AquaGauge
Imports System.Drawing.Drawing2D
Imports Microsoft.VisualBasic.PowerPacks
Namespace D9001D
Partial Public Class MainFrm_D500MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs as one pass with no result. The only things it changes are SynchronizationGlobalArray
    ''' and the controls handed to the helpers. A repeated call copies the array again and visits
    ''' the same controls in the same order.
    ''' </summary>
    Private Sub LoadSynchroniztionParametersToGUIObjects()
        Dim CntInt32_Tmp As Int32
        ' Holds the result of the device-code test, which decides how much of the form gets
        ' loaded.
        Dim Boolean_Tmp As Boolean
        ' All the work sits in one Try. An exception from any helper ends the load at that call.
        ' Controls set before it keep their new values, and the ones after it keep what they
        ' showed before.
        Try
            ' Copies exactly 98 entries, indices 0 through 97, and 97 is the highest index read
            ' below. Both arrays need at least that many slots, or the loop fails before any
            ' control is touched.
            For CntInt32_Tmp = 0 To 97
                ' Every later call reads this copy rather than CnfgSynPrm.SRegParam itself.
                SynchronizationGlobalArray(CntInt32_Tmp) = CnfgSynPrm.SRegParam(CntInt32_Tmp)
            Next

            ' Each call passes a trackbar, its numeric box, the stored value, column 4 of one
            ' limits-table row and the text of the neighbouring label. The table row is not the
            ' array index. For example, index 17 goes with row 33 and index 18 with row 34, an
            ' offset of 16 that holds through index 21 and row 37.
            Set_SynchPrmGUI_Obj_Val(Me.trcBr_SychronizationTimer, Me.nmUpDown_SynchronizationTimer, SynchronizationGlobalArray(17), ModBusRam.D700SynchronizationParametersLimit(33, 4), Me.Label5.Text)
            Set_SynchPrmGUI_Obj_Val(Me.trcBr_ContactorTimer, Me.nmUpDown_ContactorTimer, SynchronizationGlobalArray(18), ModBusRam.D700SynchronizationParametersLimit(34, 4), Me.Label7.Text)
            Set_SynchPrmGUI_Obj_Val(Me.trcBr_MaxFrequencyDifferenc, Me.nmUpDown_MaxFrequencyDifference, SynchronizationGlobalArray(19), ModBusRam.D700SynchronizationParametersLimit(35, 4), Me.Label9.Text)
            Set_SynchPrmGUI_Obj_Val(Me.trcBr_MaxVoltageDifference, Me.nmUpDown_MaxVoltageDifference, SynchronizationGlobalArray(20), ModBusRam.D700SynchronizationParametersLimit(36, 4), Me.Label11.Text)
            Set_SynchPrmGUI_Obj_Val(Me.trcBr_MaxAngleDifference, Me.nmUpDown_MaxAngleDifference, SynchronizationGlobalArray(21), ModBusRam.D700SynchronizationParametersLimit(37, 4), Me.Label13.Text)
            ' The phase offset is the only value shifted before it reaches a control. It is stored
            ' with 60 added, so a stored 60 arrives as 0 and a stored 45 as -15. A value taken
            ' back from these controls is therefore 60 below the stored one.
            Set_SynchPrmGUI_Obj_Val(Me.trcBr_PhaseOfset, Me.nmUpDown_PhaseOfset, SynchronizationGlobalArray(81) - 60, ModBusRam.D700SynchronizationParametersLimit(38, 4), Me.Label15.Text)
            ' Only these five values of PrmTypInfo(0) make the test true. Or evaluates every
            ' comparison, which does no harm here because each is a plain integer test.
            Boolean_Tmp = MBVariable.PrmTypInfo(0) = 55040 Or MBVariable.PrmTypInfo(0) = 55041 Or MBVariable.PrmTypInfo(0) = 54597 Or MBVariable.PrmTypInfo(0) = 54530 Or MBVariable.PrmTypInfo(0) = 54546
            ' For any other code, including zero, this whole block is skipped. Its controls keep
            ' their previous contents, even though the copy loop has already refreshed their array
            ' entries.
            If (Boolean_Tmp = True) Then
                Set_SynchPrmGUI_Obj_Val(Me.trcBr_ReversePower, Me.nmUpDown_ReversePower, SynchronizationGlobalArray(8), ModBusRam.D700SynchronizationParametersLimit(14, 4), Me.Label2.Text)
                ' Calls to the NmUpDown-only helper pass just the numeric box, the value and the
                ' limit entry, with no trackbar or label.
                Set_SynchronizationParamatersGUI_Object_NmUpDown_Value(Me.nmUpDown_DatalinkAdress, SynchronizationGlobalArray(2), ModBusRam.D700SynchronizationParametersLimit(4, 4))
                Set_SynchronizationParamatersGUI_Object_NmUpDown_Value(Me.nmUpDown_GensetNumberInSystem, SynchronizationGlobalArray(79), ModBusRam.D700SynchronizationParametersLimit(7, 4))

                ' The baud rate and the start-up, power-action, fail-action and excitation
                ' settings go through dedicated routines. These take only the raw stored value,
                ' from indices 78, 5, 7, 80 and 87, and no limits-table row.
                SynchronizationParametersDatalinkBaudRateSelectItem(SynchronizationGlobalArray(78))

                Set_SynchronizationParamatersGUI_Object_NmUpDown_Value(Me.nmUpDown_DeviceRunStopPriority, SynchronizationGlobalArray(3), ModBusRam.D700SynchronizationParametersLimit(5, 4))
                SynchronizationParameterMultiGensetStartUpOption(SynchronizationGlobalArray(5))

                Set_SynchronizationParamatersGUI_Object_NmUpDown_Value(Me.nmUpDown_NumberOfMainSyncUnitsInSystem, SynchronizationGlobalArray(82), ModBusRam.D700SynchronizationParametersLimit(9, 4))
                ' Dwell timeout is loaded into a numeric box only, from index 22 and row 39. Its
                ' array neighbours 17 to 21 all get trackbars.
                Set_SynchronizationParamatersGUI_Object_NmUpDown_Value(Me.nmUpDown_DwellTimeOut, SynchronizationGlobalArray(22), ModBusRam.D700SynchronizationParametersLimit(39, 4))
                SynchronizationParametersInsufficientStartUpPowerAction(SynchronizationGlobalArray(7))
                SynchronizationParameterMinimumGensetFailAction(SynchronizationGlobalArray(80))
                SynchronizationParameterExcitationLossAlarm(SynchronizationGlobalArray(87))
                ' The genset rating pair uses indices 0 and 1 with limit rows 0 and 1, one of the
                ' few places where index and row coincide.
                Set_SynchPrmGUI_Obj_Val(Me.trcBr_GensetActivePowerRate, Me.nmUpDown_GensetActivePowerRate, SynchronizationGlobalArray(0), ModBusRam.D700SynchronizationParametersLimit(0, 4), Me.Label32.Text)
                Set_SynchPrmGUI_Obj_Val(Me.trcBr_GensetReactivePowerRate, Me.nmUpDown_GensetReactivePowerRate, SynchronizationGlobalArray(1), ModBusRam.D700SynchronizationParametersLimit(1, 4), Me.Label34.Text)
                Set_SynchPrmGUI_Obj_Val(Me.trcBr_MasterChangeDelay, Me.nmUpDown_MasterChangeDelay, SynchronizationGlobalArray(4), ModBusRam.D700SynchronizationParametersLimit(10, 4), Me.Label44.Text)
                Set_SynchPrmGUI_Obj_Val(Me.trcBr_MultiGensetStartUpPower, Me.nmUpDown_MultiGensetStartUpPower, SynchronizationGlobalArray(6), ModBusRam.D700SynchronizationParametersLimit(12, 4), Me.Label47.Text)
                ' The dead busbar limit reads index 83 with row 16. The index is far from the
                ' other rows in this group, so it cannot be found by counting along the array.
                Set_SynchPrmGUI_Obj_Val(Me.trcBr_DeadBusbarLimit, Me.nmUpDown_DeadBusbarLimit, SynchronizationGlobalArray(83), ModBusRam.D700SynchronizationParametersLimit(16, 4), Me.Label95.Text)
                ' Both busbar timers come straight from CnfgElcPrm.SRegParam entries 58 and 59,
                ' not from SynchronizationGlobalArray. The copy loop above does not cover them,
                ' and they use SetNumUpDwnValue with no limits row.
                Me.SetNumUpDwnValue(Me.nmUpDown_BusbarFailureTimer, CnfgElcPrm.SRegParam(58))    ' Bus Bar Failure Timer
                Me.SetNumUpDwnValue(Me.NumUpDwn_Synch_BusbrRdy_Tmr, CnfgElcPrm.SRegParam(59))    ' Bus Bar Ready Timer
                ' Phase, frequency and voltage each get four gains from consecutive indices 23 to
                ' 34 and consecutive rows 40 to 51. Both numbers step by one per control: phase G
                ' is index 23 with row 40, and voltage D is index 34 with row 51.
                Set_SynchPrmGUI_Obj_Val(Me.trcBr_PhaseGlobalGain, Me.nmUpDown_PhaseGlobalGain, SynchronizationGlobalArray(23), ModBusRam.D700SynchronizationParametersLimit(40, 4), Me.Label52.Text)
                Set_SynchPrmGUI_Obj_Val(Me.trcBr_PhasePGain, Me.nmUpDown_PhasePGain, SynchronizationGlobalArray(24), ModBusRam.D700SynchronizationParametersLimit(41, 4), Me.Label54.Text)
                Set_SynchPrmGUI_Obj_Val(Me.trcBr_PhaseIGain, Me.nmUpDown_PhaseIGain, SynchronizationGlobalArray(25), ModBusRam.D700SynchronizationParametersLimit(42, 4), Me.Label56.Text)
                Set_SynchPrmGUI_Obj_Val(Me.trcBr_PhaseDGain, Me.nmUpDown_PhaseDGain, SynchronizationGlobalArray(26), ModBusRam.D700SynchronizationParametersLimit(43, 4), Me.Label58.Text)

                Set_SynchPrmGUI_Obj_Val(Me.trcBr_FrequencyGGain, Me.nmUpDown_FrequencyGGain, SynchronizationGlobalArray(27), ModBusRam.D700SynchronizationParametersLimit(44, 4), Me.Label22.Text)
                Set_SynchPrmGUI_Obj_Val(Me.trcBr_FrequencyPGain, Me.nmUpDown_FrequencyPGain, SynchronizationGlobalArray(28), ModBusRam.D700SynchronizationParametersLimit(45, 4), Me.Label20.Text)
                Set_SynchPrmGUI_Obj_Val(Me.trcBr_FrequencyIGain, Me.nmUpDown_FrequencyIGain, SynchronizationGlobalArray(29), ModBusRam.D700SynchronizationParametersLimit(46, 4), Me.Label18.Text)
                Set_SynchPrmGUI_Obj_Val(Me.trcBr_FrequencyDGain, Me.nmUpDown_FrequencyDGain, SynchronizationGlobalArray(30), ModBusRam.D700SynchronizationParametersLimit(47, 4), Me.Label16.Text)

                Set_SynchPrmGUI_Obj_Val(Me.trcBr_VoltageGGain, Me.nmUpDown_VoltageGGain, SynchronizationGlobalArray(31), ModBusRam.D700SynchronizationParametersLimit(48, 4), Me.Label30.Text)
                Set_SynchPrmGUI_Obj_Val(Me.trcBr_VoltagePGain, Me.nmUpDown_VoltagePGain, SynchronizationGlobalArray(32), ModBusRam.D700SynchronizationParametersLimit(49, 4), Me.Label28.Text)
                Set_SynchPrmGUI_Obj_Val(Me.trcBr_VoltageIGain, Me.nmUpDown_VoltageIGain, SynchronizationGlobalArray(33), ModBusRam.D700SynchronizationParametersLimit(50, 4), Me.Label26.Text)
                Set_SynchPrmGUI_Obj_Val(Me.trcBr_VoltageDGain, Me.nmUpDown_VoltageDGain, SynchronizationGlobalArray(34), ModBusRam.D700SynchronizationParametersLimit(51, 4), Me.Label24.Text)
                '... ... ...  Nominal Regulation
                Set_SynchPrmGUI_Obj_Val(Me.trcBr_NominalFrequencyGGain, Me.nmUpDown_NominalFrequencyGGain, SynchronizationGlobalArray(70), ModBusRam.D700SynchronizationParametersLimit(66, 4), Me.Label74.Text)
                Set_SynchPrmGUI_Obj_Val(Me.trcBr_NominalFrequencyPGain, Me.nmUpDown_NominalFrequencyPGain, SynchronizationGlobalArray(71), ModBusRam.D700SynchronizationParametersLimit(67, 4), Me.Label72.Text)
                Set_SynchPrmGUI_Obj_Val(Me.trcBr_NominalFrequencyIGain, Me.nmUpDown_NominalFrequencyIGain, SynchronizationGlobalArray(72), ModBusRam.D700SynchronizationParametersLimit(68, 4), Me.Label70.Text)
                Set_SynchPrmGUI_Obj_Val(Me.trcBr_NominalFrequencyDGain, Me.nmUpDown_NominalFrequencyDGain, SynchronizationGlobalArray(73), ModBusRam.D700SynchronizationParametersLimit(69, 4), Me.Label68.Text)
                Set_SynchPrmGUI_Obj_Val(Me.trcBr_NominalVoltageGGain, Me.nmUpDown_NominalVoltageGGain, SynchronizationGlobalArray(74), ModBusRam.D700SynchronizationParametersLimit(70, 4), Me.Label66.Text)
                Set_SynchPrmGUI_Obj_Val(Me.trcBr_NominalVoltagePGain, Me.nmUpDown_NominalVoltagePGain, SynchronizationGlobalArray(75), ModBusRam.D700SynchronizationParametersLimit(71, 4), Me.Label64.Text)
                Set_SynchPrmGUI_Obj_Val(Me.trcBr_NominalVoltageIGain, Me.nmUpDown_NominalVoltageIGain, SynchronizationGlobalArray(76), ModBusRam.D700SynchronizationParametersLimit(72, 4), Me.Label62.Text)
                Set_SynchPrmGUI_Obj_Val(Me.trcBr_NominalVoltageDGain, Me.nmUpDown_NominalVoltageDGain, SynchronizationGlobalArray(77), ModBusRam.D700SynchronizationParametersLimit(73, 4), Me.Label60.Text)
                '... ... ...  Generating Parameters
                Set_SynchPrmGUI_Obj_Val(Me.trcBr_GovernorOutLowLimit, Me.nmUpDown_GovernorOutLowLimit, SynchronizationGlobalArray(9), ModBusRam.D700SynchronizationParametersLimit(19, 4), Me.Label111.Text)   ' Low Limit
                Set_SynchPrmGUI_Obj_Val(Me.trcBr_GovernorOutHighLimit, Me.nmUpDown_GovernorOutHighLimit, SynchronizationGlobalArray(10), ModBusRam.D700SynchronizationParametersLimit(20, 4), Me.Label108.Text)  ' Hign Limit
                Set_SynchPrmGUI_Obj_Val(Me.trcBr_GovernorOutRestPoint, Me.nmUpDown_GovernorOutRestPoint, SynchronizationGlobalArray(11), ModBusRam.D700SynchronizationParametersLimit(21, 4), Me.Label106.Text)  ' Rest Point
                Set_SynchPrmGUI_Obj_Val(Me.trcBr_GovernorOutDroop, Me.nmUpDown_GovernorOutDroop, SynchronizationGlobalArray(12), ModBusRam.D700SynchronizationParametersLimit(23, 4), Me.Label98.Text)     ' Droop
                Set_SynchPrmGUI_Obj_Val(Me.trcBr_AVROutLowLimit, Me.nmUpDown_AVROutLowLimit, SynchronizationGlobalArray(13), ModBusRam.D700SynchronizationParametersLimit(26, 4), Me.Label104.Text)      ' Low Limit
                Set_SynchPrmGUI_Obj_Val(Me.trcBr_AVROutHighLimit, Me.nmUpDown_AVROutHighLimit, SynchronizationGlobalArray(14), ModBusRam.D700SynchronizationParametersLimit(27, 4), Me.Label102.Text)    ' Hign Limit
                Set_SynchPrmGUI_Obj_Val(Me.trcBr_AVROutRestPoint, Me.nmUpDown_AVROutRestPoint, SynchronizationGlobalArray(15), ModBusRam.D700SynchronizationParametersLimit(28, 4), Me.Label100.Text)    ' Rest Point
                Set_SynchPrmGUI_Obj_Val(Me.trcBr_AVROutDroop, Me.nmUpDown_AVROutDroop, SynchronizationGlobalArray(16), ModBusRam.D700SynchronizationParametersLimit(30, 4), Me.Label114.Text)       ' Droop
                '... ... ... Power Management kW Control:
                Set_SynchPrmGUI_Obj_Val(Me.trcBr_SoftTransferTimer, Me.nmUpDown_SoftTransferTimer, SynchronizationGlobalArray(35), ModBusRam.D700SynchronizationParametersLimit(53, 4), Me.Label129.Text)   ' Soft Transfer Timer
                Set_SynchPrmGUI_Obj_Val(Me.trcBr_kWRamp, Me.nmUpDown_kWRamp, SynchronizationGlobalArray(36), ModBusRam.D700SynchronizationParametersLimit(54, 4), Me.Label126.Text)               ' kw Ramp
                Set_SynchPrmGUI_Obj_Val(Me.trcBr_kVArRamp, Me.nmUpDown_kVArRamp, SynchronizationGlobalArray(37), ModBusRam.D700SynchronizationParametersLimit(55, 4), Me.Label124.Text)            ' kvar Ramp
                Set_SynchPrmGUI_Obj_Val(Me.trcBr_RampOnHighLimit, Me.nmUpDown_RampOnHighLimit, SynchronizationGlobalArray(38), ModBusRam.D700SynchronizationParametersLimit(56, 4), Me.Label120.Text) ' Ramp On High Limit
                Set_SynchPrmGUI_Obj_Val(Me.trcBr_RampOffLowLimit, Me.nmUpDown_RampOffLowLimit, SynchronizationGlobalArray(39), ModBusRam.D700SynchronizationParametersLimit(57, 4), Me.Label118.Text)  ' Ramp Off Low Limit
                '... ... ... Power Management kVar Control:
                Set_SynchPrmGUI_Obj_Val(Me.trcBr_kWShareGGain, Me.nmUpDown_kWShareGGain, SynchronizationGlobalArray(62), ModBusRam.D700SynchronizationParametersLimit(58, 4), Me.Label143.Text)
                Set_SynchPrmGUI_Obj_Val(Me.trcBr_kWSharePGain, Me.nmUpDown_kWSharePGain, SynchronizationGlobalArray(63), ModBusRam.D700SynchronizationParametersLimit(59, 4), Me.Label140.Text)
                Set_SynchPrmGUI_Obj_Val(Me.trcBr_kWShareIGain, Me.nmUpDown_kWShareIGain, SynchronizationGlobalArray(64), ModBusRam.D700SynchronizationParametersLimit(60, 4), Me.Label138.Text)
                Set_SynchPrmGUI_Obj_Val(Me.trcBr_kWShareDGain, Me.nmUpDown_kWShareDGain, SynchronizationGlobalArray(65), ModBusRam.D700SynchronizationParametersLimit(61, 4), Me.Label136.Text)
                Set_SynchPrmGUI_Obj_Val(Me.trcBr_kVArShareGGain, Me.nmUpDown_kVArShareGGain, SynchronizationGlobalArray(66), ModBusRam.D700SynchronizationParametersLimit(62, 4), Me.Label145.Text)
                Set_SynchPrmGUI_Obj_Val(Me.trcBr_kVArSharePGain, Me.nmUpDown_kVArSharePGain, SynchronizationGlobalArray(67), ModBusRam.D700SynchronizationParametersLimit(63, 4), Me.Label134.Text)
                Set_SynchPrmGUI_Obj_Val(Me.trcBr_kVArShareIGain, Me.nmUpDown_kVArShareIGain, SynchronizationGlobalArray(68), ModBusRam.D700SynchronizationParametersLimit(64, 4), Me.Label132.Text)
                Set_SynchPrmGUI_Obj_Val(Me.trcBr_kVArShareDGain, Me.nmUpDown_kVArShareDGain, SynchronizationGlobalArray(69), ModBusRam.D700SynchronizationParametersLimit(65, 4), Me.Label130.Text)
                ' The inhibit delay uses index 86 with row 78. The four genset start and stop
                ' delays that follow read indices 58 to 61 with rows 74 to 77.
                Set_SynchPrmGUI_Obj_Val(Me.trcBr_LoadManagmentInhibitDelay, Me.nmUpDown_LoadManagmentInhibitDelay, SynchronizationGlobalArray(86), ModBusRam.D700SynchronizationParametersLimit(78, 4), Me.Label147.Text)
                Set_SynchPrmGUI_Obj_Val(Me.trcBr_GensetDelayedStart, Me.nmUpDown_GensetDelayedStart, SynchronizationGlobalArray(58), ModBusRam.D700SynchronizationParametersLimit(74, 4), Me.Label153.Text)
                Set_SynchPrmGUI_Obj_Val(Me.trcBr_GensetQuickStart, Me.nmUpDown_GensetQuickStart, SynchronizationGlobalArray(59), ModBusRam.D700SynchronizationParametersLimit(75, 4), Me.Label151.Text)
                Set_SynchPrmGUI_Obj_Val(Me.trcBr_GensetDelayedStop, Me.nmUpDown_GensetDelayedStop, SynchronizationGlobalArray(60), ModBusRam.D700SynchronizationParametersLimit(76, 4), Me.Label149.Text)
                Set_SynchPrmGUI_Obj_Val(Me.trcBr_GensetRunStopDelay, Me.nmUpDown_GensetRunStopDelay, SynchronizationGlobalArray(61), ModBusRam.D700SynchronizationParametersLimit(77, 4), Me.Label163.Text)
                ' Peak lopping values come from indices 44 to 47 with rows 84 to 87, an offset of
                ' 40.
                Set_SynchPrmGUI_Obj_Val(Me.trcBr_PeakLoppingMaxMainsPower, Me.nmUpDown_PeakLoppingMaxMainsPower, SynchronizationGlobalArray(44), ModBusRam.D700SynchronizationParametersLimit(84, 4), Me.Label162.Text)
                Set_SynchPrmGUI_Obj_Val(Me.trcBr_PeakLoppingStartPower, Me.nmUpDown_PeakLoppingStartPower, SynchronizationGlobalArray(45), ModBusRam.D700SynchronizationParametersLimit(85, 4), Me.Label159.Text)
                Set_SynchPrmGUI_Obj_Val(Me.trcBr_PeakLoppingStopPower, Me.nmUpDown_PeakLoppingStopPower, SynchronizationGlobalArray(46), ModBusRam.D700SynchronizationParametersLimit(86, 4), Me.Label157.Text)
                Set_SynchPrmGUI_Obj_Val(Me.trcBr_PeakLoppingDelay, Me.nmUpDown_PeakLoppingDelay, SynchronizationGlobalArray(47), ModBusRam.D700SynchronizationParametersLimit(87, 4), Me.Label155.Text)
                '... ... ... Fixed Power Control:
                Set_SynchPrmGUI_Obj_Val(Me.trcBr_MainsActivePowerRate, Me.nmUpDown_MainsActivePowerRate, SynchronizationGlobalArray(84), ModBusRam.D700SynchronizationParametersLimit(2, 4), Me.Label38.Text)
                Set_SynchPrmGUI_Obj_Val(Me.trcBr_MainsReactivePowerRate, Me.nmUpDown_MainsReactivePowerRate, SynchronizationGlobalArray(85), ModBusRam.D700SynchronizationParametersLimit(3, 4), Me.Label36.Text)
                '......Exported Power...
                Set_SynchPrmGUI_Obj_Val(Me.trcBr_ExportedPower, Me.nmUpDown_ExportedPower, SynchronizationGlobalArray(48), ModBusRam.D700SynchronizationParametersLimit(89, 4), Me.Label181.Text)
                ' The exported power factor has its own helper. It receives a trackbar and two
                ' labels instead of a numeric box, plus the value at index 49 and the entry at row
                ' 90.
                Set_SynchParameters_ExpPowFactor(Me.TrckBr_ExpPowFactor, Me.Lbl_ExpPowFactor_Value, Me.Lbl_ExpPowFactor_Type, SynchronizationGlobalArray(49), ModBusRam.D700SynchronizationParametersLimit(90, 4))
                Set_SynchPrmGUI_Obj_Val(Me.TrckBr_MinExpPow, Me.NumUpDwn_MinExpPow, SynchronizationGlobalArray(89), ModBusRam.D700SynchronizationParametersLimit(MBPollTimeMin, 4), Lbl_MinExpPow.Text)
                ' The ramp and frequency barrier read indices 90 and 91 with rows 101 and 102.
                ' Their label text is passed without Me., which still names the same form fields.
                Set_SynchPrmGUI_Obj_Val(Me.TrckBr_ExpPowRamp, Me.NumUpDwn_ExpPowRamp, SynchronizationGlobalArray(90), ModBusRam.D700SynchronizationParametersLimit(101, 4), Lbl_ExpPowRamp.Text)
                Set_SynchPrmGUI_Obj_Val(Me.TrckBr_FreqBarrier, Me.NumUpDwn_FreqBarrier, SynchronizationGlobalArray(91), ModBusRam.D700SynchronizationParametersLimit(102, 4), Lbl_FreqBarrier.Text)
                ' Fixed kW and power factor gains use consecutive indices 50 to 57 and rows 91 to
                ' 98, an offset of 41.
                Set_SynchPrmGUI_Obj_Val(Me.trcBr_FixedkWGGain, Me.nmUpDown_FixedkWGGain, SynchronizationGlobalArray(50), ModBusRam.D700SynchronizationParametersLimit(91, 4), Me.Label176.Text)
                Set_SynchPrmGUI_Obj_Val(Me.trcBr_FixedkWPGain, Me.nmUpDown_FixedkWPGain, SynchronizationGlobalArray(51), ModBusRam.D700SynchronizationParametersLimit(92, 4), Me.Label168.Text)
                Set_SynchPrmGUI_Obj_Val(Me.trcBr_FixedkWIGain, Me.nmUpDown_FixedkWIGain, SynchronizationGlobalArray(52), ModBusRam.D700SynchronizationParametersLimit(93, 4), Me.Label174.Text)
                Set_SynchPrmGUI_Obj_Val(Me.trcBr_FixedkWDGain, Me.nmUpDown_FixedkWDGain, SynchronizationGlobalArray(53), ModBusRam.D700SynchronizationParametersLimit(94, 4), Me.Label172.Text)
                Set_SynchPrmGUI_Obj_Val(Me.trcBr_FixedPowerFactorGGain, Me.nmUpDown_FixedPowerFactorGGain, SynchronizationGlobalArray(54), ModBusRam.D700SynchronizationParametersLimit(95, 4), Me.Label170.Text)
                Set_SynchPrmGUI_Obj_Val(Me.trcBr_FixedPowerFactorPGain, Me.nmUpDown_FixedPowerFactorPGain, SynchronizationGlobalArray(55), ModBusRam.D700SynchronizationParametersLimit(96, 4), Me.Label165.Text)
                Set_SynchPrmGUI_Obj_Val(Me.trcBr_FixedPowerFactorIGain, Me.nmUpDown_FixedPowerFactorIGain, SynchronizationGlobalArray(56), ModBusRam.D700SynchronizationParametersLimit(97, 4), Me.Label183.Text)
                Set_SynchPrmGUI_Obj_Val(Me.trcBr_FixedPowerFactorDGain, Me.nmUpDown_FixedPowerFactorDGain, SynchronizationGlobalArray(57), ModBusRam.D700SynchronizationParametersLimit(98, 4), Me.Label185.Text)
                '     Catching Settings....
                Set_SynchPrmGUI_Obj_Val(Me.trcBr_ParallelCheckDelay, Me.nmUpDown_ParallelCheckDelay, SynchronizationGlobalArray(40), ModBusRam.D700SynchronizationParametersLimit(79, 4), Me.Label200.Text)
                Set_SynchPrmGUI_Obj_Val(Me.trcBr_ReversePowerLimit, Me.nmUpDown_ReversePowerLimit, SynchronizationGlobalArray(41), ModBusRam.D700SynchronizationParametersLimit(80, 4), Me.Label197.Text)
                Set_SynchPrmGUI_Obj_Val(Me.trcBr_RoCoFLimit, Me.nmUpDown_RoCoFLimit, SynchronizationGlobalArray(42), ModBusRam.D700SynchronizationParametersLimit(81, 4), Me.Label195.Text)
                Set_SynchPrmGUI_Obj_Val(Me.trcBr_VectorShiftLimit, Me.nmUpDown_VectorShiftLimit, SynchronizationGlobalArray(43), ModBusRam.D700SynchronizationParametersLimit(82, 4), Me.Label193.Text)
                '  Pulse Increment Decrement Of Regulation
                Set_SynchPrmGUI_Obj_Val(Me.TrckBr_SpeedPulseMin, Me.NumUpDwn_SpeedPulseMin, SynchronizationGlobalArray(92), ModBusRam.D700SynchronizationParametersLimit(103, 4), Lbl_SpeedPulseMin.Text)
                Set_SynchPrmGUI_Obj_Val(Me.TrckBr_SpeedPulseMax, Me.NumUpDwn_SpeedPulseMax, SynchronizationGlobalArray(93), ModBusRam.D700SynchronizationParametersLimit(104, 4), Lbl_SpeedPulseMax.Text)
                Set_SynchPrmGUI_Obj_Val(Me.TrckBr_SpeedPulseDelay, Me.NumUpDwn_SpeedPulseDelay, SynchronizationGlobalArray(94), ModBusRam.D700SynchronizationParametersLimit(105, 4), Lbl_SpeedPulseDelay.Text)
                Set_SynchPrmGUI_Obj_Val(Me.TrckBr_VoltPulseMin, Me.NumUpDwn_VoltPulseMin, SynchronizationGlobalArray(95), ModBusRam.D700SynchronizationParametersLimit(106, 4), Lbl_VoltPulseMin.Text)
                Set_SynchPrmGUI_Obj_Val(Me.TrckBr_VoltPulseMax, Me.NumUpDwn_VoltPulseMax, SynchronizationGlobalArray(96), ModBusRam.D700SynchronizationParametersLimit(107, 4), Lbl_VoltPulseMax.Text)
                Set_SynchPrmGUI_Obj_Val(Me.TrckBr_VoltPulseDelay, Me.NumUpDwn_VoltPulseDelay, SynchronizationGlobalArray(97), ModBusRam.D700SynchronizationParametersLimit(108, 4), Lbl_VoltPulseDelay.Text)
            End If
        Catch ex As Exception
            Boolean_Tmp = False
            If (Boolean_Tmp = True) Then
                MessageBox.Show("LoadSynchroniztionParametersToGUIObjects() --> " & ControlChars.NewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

End Class
End Namespace
