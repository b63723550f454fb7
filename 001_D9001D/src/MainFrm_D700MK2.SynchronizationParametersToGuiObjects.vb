' Copies the 98 synchronization register values from the configuration object into the shared
' SynchronizationGlobalArray, then pushes each value into the form's paired track bar and numeric
' up-down controls, along with that parameter's limit entry and its label text. A core set of
' timers and difference limits is always loaded. The remaining controls, such as datalink
' settings, gains, governor and AVR outputs, ramps, peak lopping, export power and pulse settings,
' are loaded only when PrmTypInfo(0) matches one of four type codes. Option-type parameters go
' through dedicated helper methods rather than the track bar helper. Any exception stops loading
' at that point and is reported in a message box.
Imports System
Imports System.Windows.Forms
Imports System.Drawing
Imports System.IO.Ports
Imports Microsoft.VisualBasic
Imports System.Math
Imports System.Collections.Generic 'LIST MANAGMENT
Imports System.Data.SqlClient
Imports D9001D.MBVariable
Imports D9001D.ModBusRam
Imports D9001D.D700.RS485


Namespace D9001D
Partial Public Class MainFrm_D700MK2
    Inherits System.Windows.Forms.Form

#Region "********************** LOAD SYNCHRONIZATION PARAMETERS *****************************"

    '----------------------------------------------------------------------
    'LoadSynchroniztionParametersToGUIObjects
    'PURPOSE: TAKES SYNCHRONIZATION PARAMETERS FROM 
    '         SYNCHRONIZATION REGISTER MODBUS ARRAY AND
    '         SHOW IN GUI OBJECTS
    'PROCEDE:
    '         CALLS:
    '                1- Set_SynchPrmGUI_Obj_Val
    '                2- Set_SynchronizationParamatersGUI_Object_NmUpDown_Value
    '                3- SynchronizationParametersDatalinkBaudRateSelectItem(SynchronizationGlobalArray(78))
    '                4- SynchronizationParametersInsufficientStartUpPowerAction(SynchronizationGlobalArray(7))
    '                5- SynchronizationParameterMinimumGensetFailAction(SynchronizationGlobalArray(80))
    '                6- SynchronizationParameterExcitationLossAlarm(SynchronizationGlobalArray(87))
    '----------------------------------------------------------------------
    Private Sub LoadSynchroniztionParametersToGUIObjects()

        ' Every step below sits in one Try block, so a failure part way through leaves earlier
        ' controls updated and later ones unchanged. The form is not rolled back.
        Try


            Dim I As Integer
            ' The index runs from 0 to 97 inclusive, which is 98 entries. Both
            ' CnfgSynPrm.SRegParam and SynchronizationGlobalArray must hold at least 98 elements.
            ' Otherwise an index error is raised here, the Catch block reports it, and no control
            ' is updated.
            For I = 0 To 97
                ' The snapshot must be taken first, because every call below reads
                ' SynchronizationGlobalArray rather than CnfgSynPrm. If this copy were skipped,
                ' the controls would show whatever the shared array held from an earlier load.
                SynchronizationGlobalArray(I) = CnfgSynPrm.SRegParam(I)
            Next I

            ' Each Set_SynchPrmGUI_Obj_Val call pairs a track bar and a numeric up-down with one
            ' register value. It also passes column 4 of that parameter's row in
            ' D700SynchronizationParametersLimit and the caption of the matching label. Register
            ' indexes and limit rows do not follow the same numbering: register 8 here uses limit
            ' row 14.
            Set_SynchPrmGUI_Obj_Val(trcBr_ReversePower, nmUpDown_ReversePower, SynchronizationGlobalArray(8), D700SynchronizationParametersLimit(14, 4), Label2.Text)
            Set_SynchPrmGUI_Obj_Val(trcBr_SychronizationTimer, nmUpDown_SynchronizationTimer, SynchronizationGlobalArray(17), D700SynchronizationParametersLimit(33, 4), Label5.Text)
            Set_SynchPrmGUI_Obj_Val(trcBr_ContactorTimer, nmUpDown_ContactorTimer, SynchronizationGlobalArray(18), D700SynchronizationParametersLimit(34, 4), Label7.Text)
            Set_SynchPrmGUI_Obj_Val(trcBr_MaxFrequencyDifferenc, nmUpDown_MaxFrequencyDifference, SynchronizationGlobalArray(HarmChnIxMax), D700SynchronizationParametersLimit(35, 4), Label9.Text)
            Set_SynchPrmGUI_Obj_Val(trcBr_MaxVoltageDifference, nmUpDown_MaxVoltageDifference, SynchronizationGlobalArray(20), D700SynchronizationParametersLimit(36, 4), Label11.Text)
            Set_SynchPrmGUI_Obj_Val(trcBr_MaxAngleDifference, nmUpDown_MaxAngleDifference, SynchronizationGlobalArray(21), D700SynchronizationParametersLimit(37, 4), Label13.Text)
            ' The register value is shifted down by 60 before it is shown. For example, a stored
            ' 75 is passed to the controls as 15, and a stored 60 is passed as 0. Any code that
            ' writes this control back to the register has to add the 60 again.
            Set_SynchPrmGUI_Obj_Val(trcBr_PhaseOfset, nmUpDown_PhaseOfset, SynchronizationGlobalArray(81) - 60, D700SynchronizationParametersLimit(38, 4), Label15.Text)

            ' The extended parameter set is shown only for these four PrmTypInfo(0) codes. For any
            ' other code, the controls inside the If block keep whatever values they already held.
            Dim QstPrmVal As Boolean = (PrmTypInfo(0) = 55040) Or (PrmTypInfo(0) = 55041) Or (PrmTypInfo(0) = 54597) Or (PrmTypInfo(0) = 55042)

            If QstPrmVal Then

                ' Plain numeric settings with no track bar go through
                ' Set_SynchronizationParamatersGUI_Object_NmUpDown_Value. That method receives
                ' only the up-down control, the register value and the column-4 limit entry, with
                ' no label text.
                Set_SynchronizationParamatersGUI_Object_NmUpDown_Value(nmUpDown_DatalinkAdress, SynchronizationGlobalArray(2), D700SynchronizationParametersLimit(4, 4))
                Set_SynchronizationParamatersGUI_Object_NmUpDown_Value(nmUpDown_GensetNumberInSystem, SynchronizationGlobalArray(79), D700SynchronizationParametersLimit(7, 4))
                ' The baud rate register is handled by a selection helper instead of a numeric
                ' control. How the stored value maps to an item is decided inside
                ' SynchronizationParametersDatalinkBaudRateSelectItem.
                SynchronizationParametersDatalinkBaudRateSelectItem(SynchronizationGlobalArray(78))
                Set_SynchronizationParamatersGUI_Object_NmUpDown_Value(nmUpDown_DeviceRunStopPriority, SynchronizationGlobalArray(3), D700SynchronizationParametersLimit(5, 4))
                ' This is an option-type register like the baud rate. Its value is handed
                ' unchanged to its own helper, along with the actions for registers 7, 80 and 87
                ' below.
                SynchronizationParameterMultiGensetStartUpOption(SynchronizationGlobalArray(5))
                Set_SynchronizationParamatersGUI_Object_NmUpDown_Value(nmUpDown_NumberOfMainSyncUnitsInSystem, SynchronizationGlobalArray(82), D700SynchronizationParametersLimit(9, 4))
                Set_SynchronizationParamatersGUI_Object_NmUpDown_Value(nmUpDown_DwellTimeOut, SynchronizationGlobalArray(22), D700SynchronizationParametersLimit(39, 4))
                SynchronizationParametersInsufficientStartUpPowerAction(SynchronizationGlobalArray(7))
                SynchronizationParameterMinimumGensetFailAction(SynchronizationGlobalArray(80))
                SynchronizationParameterExcitationLossAlarm(SynchronizationGlobalArray(87))
                ' The genset active and reactive power rates come from registers 0 and 1 and use
                ' limit rows 0 and 1. The mains rates use registers 84 and 85 further down but
                ' limit rows 2 and 3.
                Set_SynchPrmGUI_Obj_Val(trcBr_GensetActivePowerRate, nmUpDown_GensetActivePowerRate, SynchronizationGlobalArray(0), D700SynchronizationParametersLimit(0, 4), Label32.Text)
                Set_SynchPrmGUI_Obj_Val(trcBr_GensetReactivePowerRate, nmUpDown_GensetReactivePowerRate, SynchronizationGlobalArray(1), D700SynchronizationParametersLimit(1, 4), Label34.Text)
                Set_SynchPrmGUI_Obj_Val(trcBr_MasterChangeDelay, nmUpDown_MasterChangeDelay, SynchronizationGlobalArray(4), D700SynchronizationParametersLimit(10, 4), Label44.Text)
                Set_SynchPrmGUI_Obj_Val(trcBr_MultiGensetStartUpPower, nmUpDown_MultiGensetStartUpPower, SynchronizationGlobalArray(6), D700SynchronizationParametersLimit(12, 4), Label47.Text)
                Set_SynchPrmGUI_Obj_Val(trcBr_DeadBusbarLimit, nmUpDown_DeadBusbarLimit, SynchronizationGlobalArray(83), D700SynchronizationParametersLimit(16, 4), Label95.Text)

                ' These two timers read CnfgElcPrm.SRegParam directly, at indexes 58 and 59,
                ' rather than the synchronization snapshot. They therefore reflect the electrical
                ' parameter set at the moment of this call, and SetNumUpDwnValue applies no limit
                ' entry.
                SetNumUpDwnValue(nmUpDown_BusbarFailureTimer, CnfgElcPrm.SRegParam(58))
                SetNumUpDwnValue(NumUpDwn_Synch_BusbrRdy_Tmr, CnfgElcPrm.SRegParam(59))


                Set_SynchPrmGUI_Obj_Val(trcBr_PhaseGlobalGain, nmUpDown_PhaseGlobalGain, SynchronizationGlobalArray(23), D700SynchronizationParametersLimit(40, 4), Label52.Text)
                Set_SynchPrmGUI_Obj_Val(trcBr_PhasePGain, nmUpDown_PhasePGain, SynchronizationGlobalArray(24), D700SynchronizationParametersLimit(41, 4), Label54.Text)
                Set_SynchPrmGUI_Obj_Val(trcBr_PhaseIGain, nmUpDown_PhaseIGain, SynchronizationGlobalArray(25), D700SynchronizationParametersLimit(42, 4), Label56.Text)
                Set_SynchPrmGUI_Obj_Val(trcBr_PhaseDGain, nmUpDown_PhaseDGain, SynchronizationGlobalArray(26), D700SynchronizationParametersLimit(43, 4), Label58.Text)
                Set_SynchPrmGUI_Obj_Val(trcBr_FrequencyGGain, nmUpDown_FrequencyGGain, SynchronizationGlobalArray(27), D700SynchronizationParametersLimit(44, 4), Label22.Text)
                Set_SynchPrmGUI_Obj_Val(trcBr_FrequencyPGain, nmUpDown_FrequencyPGain, SynchronizationGlobalArray(28), D700SynchronizationParametersLimit(45, 4), Label20.Text)
                Set_SynchPrmGUI_Obj_Val(trcBr_FrequencyIGain, nmUpDown_FrequencyIGain, SynchronizationGlobalArray(29), D700SynchronizationParametersLimit(46, 4), Label18.Text)
                Set_SynchPrmGUI_Obj_Val(trcBr_FrequencyDGain, nmUpDown_FrequencyDGain, SynchronizationGlobalArray(30), D700SynchronizationParametersLimit(47, 4), Label16.Text)
                Set_SynchPrmGUI_Obj_Val(trcBr_VoltageGGain, nmUpDown_VoltageGGain, SynchronizationGlobalArray(31), D700SynchronizationParametersLimit(48, 4), Label30.Text)
                Set_SynchPrmGUI_Obj_Val(trcBr_VoltagePGain, nmUpDown_VoltagePGain, SynchronizationGlobalArray(32), D700SynchronizationParametersLimit(49, 4), Label28.Text)
                Set_SynchPrmGUI_Obj_Val(trcBr_VoltageIGain, nmUpDown_VoltageIGain, SynchronizationGlobalArray(33), D700SynchronizationParametersLimit(50, 4), Label26.Text)
                Set_SynchPrmGUI_Obj_Val(trcBr_VoltageDGain, nmUpDown_VoltageDGain, SynchronizationGlobalArray(34), D700SynchronizationParametersLimit(51, 4), Label24.Text)
                ' The nominal frequency and voltage gains use registers 70 to 77 and limit rows 66
                ' to 73, so the limit row is four less than the register index throughout this
                ' group.
                Set_SynchPrmGUI_Obj_Val(trcBr_NominalFrequencyGGain, nmUpDown_NominalFrequencyGGain, SynchronizationGlobalArray(70), D700SynchronizationParametersLimit(66, 4), Label74.Text)
                Set_SynchPrmGUI_Obj_Val(trcBr_NominalFrequencyPGain, nmUpDown_NominalFrequencyPGain, SynchronizationGlobalArray(71), D700SynchronizationParametersLimit(67, 4), Label72.Text)
                Set_SynchPrmGUI_Obj_Val(trcBr_NominalFrequencyIGain, nmUpDown_NominalFrequencyIGain, SynchronizationGlobalArray(72), D700SynchronizationParametersLimit(68, 4), Label70.Text)
                Set_SynchPrmGUI_Obj_Val(trcBr_NominalFrequencyDGain, nmUpDown_NominalFrequencyDGain, SynchronizationGlobalArray(73), D700SynchronizationParametersLimit(69, 4), Label68.Text)
                Set_SynchPrmGUI_Obj_Val(trcBr_NominalVoltageGGain, nmUpDown_NominalVoltageGGain, SynchronizationGlobalArray(74), D700SynchronizationParametersLimit(70, 4), Label66.Text)
                Set_SynchPrmGUI_Obj_Val(trcBr_NominalVoltagePGain, nmUpDown_NominalVoltagePGain, SynchronizationGlobalArray(75), D700SynchronizationParametersLimit(71, 4), Label64.Text)
                Set_SynchPrmGUI_Obj_Val(trcBr_NominalVoltageIGain, nmUpDown_NominalVoltageIGain, SynchronizationGlobalArray(76), D700SynchronizationParametersLimit(72, 4), Label62.Text)
                Set_SynchPrmGUI_Obj_Val(trcBr_NominalVoltageDGain, nmUpDown_NominalVoltageDGain, SynchronizationGlobalArray(77), D700SynchronizationParametersLimit(73, 4), Label60.Text)
                ' The governor and AVR output limits, rest points and droops use registers 9 to 16
                ' in order. Their limit rows are not consecutive: rows 20 and 21 are followed by
                ' 23, rows 26 to 28 by 30, and the first entry uses HarmChnIxMax as its row.
                Set_SynchPrmGUI_Obj_Val(trcBr_GovernorOutLowLimit, nmUpDown_GovernorOutLowLimit, SynchronizationGlobalArray(9), D700SynchronizationParametersLimit(HarmChnIxMax, 4), Label111.Text)
                Set_SynchPrmGUI_Obj_Val(trcBr_GovernorOutHighLimit, nmUpDown_GovernorOutHighLimit, SynchronizationGlobalArray(10), D700SynchronizationParametersLimit(20, 4), Label108.Text)
                Set_SynchPrmGUI_Obj_Val(trcBr_GovernorOutRestPoint, nmUpDown_GovernorOutRestPoint, SynchronizationGlobalArray(11), D700SynchronizationParametersLimit(21, 4), Label106.Text)
                Set_SynchPrmGUI_Obj_Val(trcBr_GovernorOutDroop, nmUpDown_GovernorOutDroop, SynchronizationGlobalArray(12), D700SynchronizationParametersLimit(23, 4), Label98.Text)
                Set_SynchPrmGUI_Obj_Val(trcBr_AVROutLowLimit, nmUpDown_AVROutLowLimit, SynchronizationGlobalArray(13), D700SynchronizationParametersLimit(26, 4), Label104.Text)
                Set_SynchPrmGUI_Obj_Val(trcBr_AVROutHighLimit, nmUpDown_AVROutHighLimit, SynchronizationGlobalArray(14), D700SynchronizationParametersLimit(27, 4), Label102.Text)
                Set_SynchPrmGUI_Obj_Val(trcBr_AVROutRestPoint, nmUpDown_AVROutRestPoint, SynchronizationGlobalArray(15), D700SynchronizationParametersLimit(28, 4), Label100.Text)
                Set_SynchPrmGUI_Obj_Val(trcBr_AVROutDroop, nmUpDown_AVROutDroop, SynchronizationGlobalArray(16), D700SynchronizationParametersLimit(30, 4), Label114.Text)
                ' The soft transfer timer and the ramp settings use registers 35 to 39 with limit
                ' rows 53 to 57. That keeps a fixed offset of 18 between register index and limit
                ' row.
                Set_SynchPrmGUI_Obj_Val(trcBr_SoftTransferTimer, nmUpDown_SoftTransferTimer, SynchronizationGlobalArray(35), D700SynchronizationParametersLimit(53, 4), Label129.Text)
                Set_SynchPrmGUI_Obj_Val(trcBr_kWRamp, nmUpDown_kWRamp, SynchronizationGlobalArray(36), D700SynchronizationParametersLimit(54, 4), Label126.Text)
                Set_SynchPrmGUI_Obj_Val(trcBr_kVArRamp, nmUpDown_kVArRamp, SynchronizationGlobalArray(37), D700SynchronizationParametersLimit(55, 4), Label124.Text)
                Set_SynchPrmGUI_Obj_Val(trcBr_RampOnHighLimit, nmUpDown_RampOnHighLimit, SynchronizationGlobalArray(38), D700SynchronizationParametersLimit(56, 4), Label120.Text)
                Set_SynchPrmGUI_Obj_Val(trcBr_RampOffLowLimit, nmUpDown_RampOffLowLimit, SynchronizationGlobalArray(39), D700SynchronizationParametersLimit(57, 4), Label118.Text)
                ' The kW and kVAr share gains use registers 62 to 69 and limit rows 58 to 65,
                ' which is four less than the register index.
                Set_SynchPrmGUI_Obj_Val(trcBr_kWShareGGain, nmUpDown_kWShareGGain, SynchronizationGlobalArray(62), D700SynchronizationParametersLimit(58, 4), Label143.Text)
                Set_SynchPrmGUI_Obj_Val(trcBr_kWSharePGain, nmUpDown_kWSharePGain, SynchronizationGlobalArray(63), D700SynchronizationParametersLimit(59, 4), Label140.Text)
                Set_SynchPrmGUI_Obj_Val(trcBr_kWShareIGain, nmUpDown_kWShareIGain, SynchronizationGlobalArray(64), D700SynchronizationParametersLimit(60, 4), Label138.Text)
                Set_SynchPrmGUI_Obj_Val(trcBr_kWShareDGain, nmUpDown_kWShareDGain, SynchronizationGlobalArray(65), D700SynchronizationParametersLimit(61, 4), Label136.Text)
                Set_SynchPrmGUI_Obj_Val(trcBr_kVArShareGGain, nmUpDown_kVArShareGGain, SynchronizationGlobalArray(66), D700SynchronizationParametersLimit(62, 4), Label145.Text)
                Set_SynchPrmGUI_Obj_Val(trcBr_kVArSharePGain, nmUpDown_kVArSharePGain, SynchronizationGlobalArray(67), D700SynchronizationParametersLimit(63, 4), Label134.Text)
                Set_SynchPrmGUI_Obj_Val(trcBr_kVArShareIGain, nmUpDown_kVArShareIGain, SynchronizationGlobalArray(68), D700SynchronizationParametersLimit(64, 4), Label132.Text)
                Set_SynchPrmGUI_Obj_Val(trcBr_kVArShareDGain, nmUpDown_kVArShareDGain, SynchronizationGlobalArray(69), D700SynchronizationParametersLimit(65, 4), Label130.Text)
                ' Load management inhibit delay uses register 86 with row 78. The genset start and
                ' stop delays that follow use registers 58 to 61 with rows 74 to 77.
                Set_SynchPrmGUI_Obj_Val(trcBr_LoadManagmentInhibitDelay, nmUpDown_LoadManagmentInhibitDelay, SynchronizationGlobalArray(86), D700SynchronizationParametersLimit(78, 4), Label147.Text)
                Set_SynchPrmGUI_Obj_Val(trcBr_GensetDelayedStart, nmUpDown_GensetDelayedStart, SynchronizationGlobalArray(58), D700SynchronizationParametersLimit(74, 4), Label153.Text)
                Set_SynchPrmGUI_Obj_Val(trcBr_GensetQuickStart, nmUpDown_GensetQuickStart, SynchronizationGlobalArray(59), D700SynchronizationParametersLimit(75, 4), Label151.Text)
                Set_SynchPrmGUI_Obj_Val(trcBr_GensetDelayedStop, nmUpDown_GensetDelayedStop, SynchronizationGlobalArray(60), D700SynchronizationParametersLimit(76, 4), Label149.Text)
                Set_SynchPrmGUI_Obj_Val(trcBr_GensetRunStopDelay, nmUpDown_GensetRunStopDelay, SynchronizationGlobalArray(61), D700SynchronizationParametersLimit(77, 4), Label163.Text)
                ' The peak lopping settings use registers 44 to 47 and limit rows 84 to 87, which
                ' is the register index plus 40.
                Set_SynchPrmGUI_Obj_Val(trcBr_PeakLoppingMaxMainsPower, nmUpDown_PeakLoppingMaxMainsPower, SynchronizationGlobalArray(44), D700SynchronizationParametersLimit(84, 4), Label162.Text)
                Set_SynchPrmGUI_Obj_Val(trcBr_PeakLoppingStartPower, nmUpDown_PeakLoppingStartPower, SynchronizationGlobalArray(45), D700SynchronizationParametersLimit(85, 4), Label159.Text)
                Set_SynchPrmGUI_Obj_Val(trcBr_PeakLoppingStopPower, nmUpDown_PeakLoppingStopPower, SynchronizationGlobalArray(46), D700SynchronizationParametersLimit(86, 4), Label157.Text)
                Set_SynchPrmGUI_Obj_Val(trcBr_PeakLoppingDelay, nmUpDown_PeakLoppingDelay, SynchronizationGlobalArray(47), D700SynchronizationParametersLimit(87, 4), Label155.Text)
                Set_SynchPrmGUI_Obj_Val(trcBr_MainsActivePowerRate, nmUpDown_MainsActivePowerRate, SynchronizationGlobalArray(84), D700SynchronizationParametersLimit(2, 4), Label38.Text)
                Set_SynchPrmGUI_Obj_Val(trcBr_MainsReactivePowerRate, nmUpDown_MainsReactivePowerRate, SynchronizationGlobalArray(85), D700SynchronizationParametersLimit(3, 4), Label36.Text)
                Set_SynchPrmGUI_Obj_Val(trcBr_ExportedPower, nmUpDown_ExportedPower, SynchronizationGlobalArray(48), D700SynchronizationParametersLimit(89, 4), Label181.Text)


                ' The exported power factor is the only value shown through
                ' Set_SynchParameters_ExpPowFactor. That helper receives a track bar and two
                ' labels, one for the value and one for the type, instead of an up-down control.
                ' How register 49 is split between the two labels is decided there.
                Set_SynchParameters_ExpPowFactor(TrckBr_ExpPowFactor, Lbl_ExpPowFactor_Value, Lbl_ExpPowFactor_Type, SynchronizationGlobalArray(49), D700SynchronizationParametersLimit(90, 4))
                ' This entry's limit row is given by MBPollTimeMin rather than a literal. The ramp
                ' and frequency barrier entries that follow use registers 90 and 91 with rows 101
                ' and 102.
                Set_SynchPrmGUI_Obj_Val(TrckBr_MinExpPow, NumUpDwn_MinExpPow, SynchronizationGlobalArray(89), D700SynchronizationParametersLimit(MBPollTimeMin, 4), Lbl_MinExpPow.Text)

                Set_SynchPrmGUI_Obj_Val(TrckBr_ExpPowRamp, NumUpDwn_ExpPowRamp, SynchronizationGlobalArray(90), D700SynchronizationParametersLimit(101, 4), Lbl_ExpPowRamp.Text)
                Set_SynchPrmGUI_Obj_Val(TrckBr_FreqBarrier, NumUpDwn_FreqBarrier, SynchronizationGlobalArray(91), D700SynchronizationParametersLimit(102, 4), Lbl_FreqBarrier.Text)


                ' The fixed kW and fixed power factor gains use registers 50 to 57 and limit rows
                ' 91 to 98, which is the register index plus 41.
                Set_SynchPrmGUI_Obj_Val(trcBr_FixedkWGGain, nmUpDown_FixedkWGGain, SynchronizationGlobalArray(50), D700SynchronizationParametersLimit(91, 4), Label176.Text)
                Set_SynchPrmGUI_Obj_Val(trcBr_FixedkWPGain, nmUpDown_FixedkWPGain, SynchronizationGlobalArray(51), D700SynchronizationParametersLimit(92, 4), Label168.Text)
                Set_SynchPrmGUI_Obj_Val(trcBr_FixedkWIGain, nmUpDown_FixedkWIGain, SynchronizationGlobalArray(52), D700SynchronizationParametersLimit(93, 4), Label174.Text)
                Set_SynchPrmGUI_Obj_Val(trcBr_FixedkWDGain, nmUpDown_FixedkWDGain, SynchronizationGlobalArray(53), D700SynchronizationParametersLimit(94, 4), Label172.Text)
                Set_SynchPrmGUI_Obj_Val(trcBr_FixedPowerFactorGGain, nmUpDown_FixedPowerFactorGGain, SynchronizationGlobalArray(54), D700SynchronizationParametersLimit(95, 4), Label170.Text)
                Set_SynchPrmGUI_Obj_Val(trcBr_FixedPowerFactorPGain, nmUpDown_FixedPowerFactorPGain, SynchronizationGlobalArray(55), D700SynchronizationParametersLimit(96, 4), Label165.Text)
                Set_SynchPrmGUI_Obj_Val(trcBr_FixedPowerFactorIGain, nmUpDown_FixedPowerFactorIGain, SynchronizationGlobalArray(56), D700SynchronizationParametersLimit(97, 4), Label183.Text)
                Set_SynchPrmGUI_Obj_Val(trcBr_FixedPowerFactorDGain, nmUpDown_FixedPowerFactorDGain, SynchronizationGlobalArray(57), D700SynchronizationParametersLimit(98, 4), Label185.Text)
                ' Parallel check delay, reverse power limit, RoCoF limit and vector shift limit
                ' use registers 40 to 43 and limit rows 79 to 82.
                Set_SynchPrmGUI_Obj_Val(trcBr_ParallelCheckDelay, nmUpDown_ParallelCheckDelay, SynchronizationGlobalArray(40), D700SynchronizationParametersLimit(79, 4), Label200.Text)
                Set_SynchPrmGUI_Obj_Val(trcBr_ReversePowerLimit, nmUpDown_ReversePowerLimit, SynchronizationGlobalArray(41), D700SynchronizationParametersLimit(80, 4), Label197.Text)
                Set_SynchPrmGUI_Obj_Val(trcBr_RoCoFLimit, nmUpDown_RoCoFLimit, SynchronizationGlobalArray(42), D700SynchronizationParametersLimit(81, 4), Label195.Text)
                Set_SynchPrmGUI_Obj_Val(trcBr_VectorShiftLimit, nmUpDown_VectorShiftLimit, SynchronizationGlobalArray(43), D700SynchronizationParametersLimit(82, 4), Label193.Text)

                ' The speed pulse minimum, maximum and delay use registers 92 to 94 and limit rows
                ' 103 to 105.
                Set_SynchPrmGUI_Obj_Val(TrckBr_SpeedPulseMin, NumUpDwn_SpeedPulseMin, SynchronizationGlobalArray(92), D700SynchronizationParametersLimit(103, 4), Lbl_SpeedPulseMin.Text)
                Set_SynchPrmGUI_Obj_Val(TrckBr_SpeedPulseMax, NumUpDwn_SpeedPulseMax, SynchronizationGlobalArray(93), D700SynchronizationParametersLimit(104, 4), Lbl_SpeedPulseMax.Text)
                Set_SynchPrmGUI_Obj_Val(TrckBr_SpeedPulseDelay, NumUpDwn_SpeedPulseDelay, SynchronizationGlobalArray(94), D700SynchronizationParametersLimit(105, 4), Lbl_SpeedPulseDelay.Text)

                ' The voltage pulse settings use the last three registers of the snapshot, 95 to
                ' 97, with rows 106 to 108. Register 97 is the highest index copied by the loop
                ' above.
                Set_SynchPrmGUI_Obj_Val(TrckBr_VoltPulseMin, NumUpDwn_VoltPulseMin, SynchronizationGlobalArray(95), D700SynchronizationParametersLimit(106, 4), Lbl_VoltPulseMin.Text)
                Set_SynchPrmGUI_Obj_Val(TrckBr_VoltPulseMax, NumUpDwn_VoltPulseMax, SynchronizationGlobalArray(96), D700SynchronizationParametersLimit(107, 4), Lbl_VoltPulseMax.Text)
                Set_SynchPrmGUI_Obj_Val(TrckBr_VoltPulseDelay, NumUpDwn_VoltPulseDelay, SynchronizationGlobalArray(97), D700SynchronizationParametersLimit(108, 4), Lbl_VoltPulseDelay.Text)

            End If

        Catch ex As Exception
            ' This QstPrmVal is a separate local set to True, so the message box appears for every
            ' caught exception. The message carries the method name and the exception text, and
            ' the exception is not passed on to the caller.
            Dim QstPrmVal As Boolean = True
            If QstPrmVal Then MessageBox.Show("LoadSynchroniztionParametersToGUIObjects() --> " & vbCrLf & ex.Message,
                                              MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

#End Region

End Class
End Namespace
