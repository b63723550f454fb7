' Fills the main form's synchronization settings controls with the limits held in the shared
' ModBusRam.D700SynchronizationParametersLimit table. A single loop reads the table row by row,
' and a Select Case on each row's id routes it to one of four setters declared elsewhere in the
' class. Of the ids with a case, 86 go to a slider with a number box, five to a number box alone,
' seven to an option-box routine that takes no row data, and one to a slider with two labels. The
' result depends on what the table holds when the method is called, so it has effect only once the
' table has rows, and on an empty table it changes nothing.
Imports System.IO.Ports

Namespace D9001D
Partial Public Class MainFrm_D710
    Inherits System.Windows.Forms.Form

#Region "LOAD DATA FOR D700 SYNCHRONIZATION CONTROL LIMITS"
    'Load modbus data limit fo RAM table
    Private Sub LoadValuesToGUI_GensetSynchronizationParameters()
        ' Walks the limit table read from the controller and pushes each row's limits onto the
        ' control or controls that edit that parameter. Column 0 of a row is the parameter id, and
        ' it alone picks the target. Columns 1 to 4 are passed on to the setter unchanged.
        Dim i As Integer
        ' UBound with no dimension argument gives the upper bound of the first dimension, so this
        ' visits every row, including the last index. If the table has no rows, UBound returns -1
        ' and the loop body never runs. If the table is Nothing, UBound throws instead of
        ' skipping.
        For i = 0 To UBound(ModBusRam.D700SynchronizationParametersLimit)
            ' There is no Case Else, so a row whose id has no case is passed over without notice.
            ' Between 0 and 108, ids 17, 18, 22, 24, 25, 29, 32, 52, 83 and 88 have no case. If
            ' two rows share an id, both are applied in table order and the later one is applied
            ' last.
            Select Case ModBusRam.D700SynchronizationParametersLimit(i, 0)
                ' Cases are not in numeric order, and that is harmless because each id appears
                ' only once. If a second Case with an existing id were added, Select Case would
                ' stop at the first match and the new branch would never run.
                Case 14
                    ' The row values go in as columns 2, 3, 1, 4, not in storage order. Every call
                    ' in this method uses this same order, so any change to the setter's parameter
                    ' list has to be made in all of them together.
                    Set_SynchronizationParamatersGUI_Object(trcBr_ReversePower, nmUpDown_ReversePower, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                ' Every slider-and-box case and every number-box case reads columns 1 to 4, so the
                ' table's second dimension must reach index 4. If the table is narrower, the first
                ' such row throws IndexOutOfRangeException. Any exception from a setter has the
                ' same result, because nothing here catches errors: rows already handled keep
                ' their limits, and the remaining rows are never reached.
                Case 33
                    ' For a row holding 33, 10, 20, 30, 40 in columns 0 to 4, this call receives
                    ' trcBr_SychronizationTimer, nmUpDown_SynchronizationTimer, 20, 30, 10, 40.
                    ' Ids 33 to 38 form an unbroken run of six pairs that all use this same form.
                    Set_SynchronizationParamatersGUI_Object(trcBr_SychronizationTimer, nmUpDown_SynchronizationTimer, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                Case 34
                    Set_SynchronizationParamatersGUI_Object(trcBr_ContactorTimer, nmUpDown_ContactorTimer, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                ' The slider here is trcBr_MaxFrequencyDifferenc while the box is
                ' nmUpDown_MaxFrequencyDifference, and for id 33 the slider is
                ' trcBr_SychronizationTimer. Because the two names in a pair are not spelled
                ' alike, a search for the box name alone will not find the slider it is paired
                ' with.
                Case 35
                    Set_SynchronizationParamatersGUI_Object(trcBr_MaxFrequencyDifferenc, nmUpDown_MaxFrequencyDifference, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                Case 36
                    Set_SynchronizationParamatersGUI_Object(trcBr_MaxVoltageDifference, nmUpDown_MaxVoltageDifference, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                Case 37
                    Set_SynchronizationParamatersGUI_Object(trcBr_MaxAngleDifference, nmUpDown_MaxAngleDifference, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                ' Id 38 closes the run of pairs, and the very next id, 39, uses a different
                ' setter. Ids that sit next to each other do not always share a setter, so check
                ' which setter a case calls before copying its line for a new id.
                Case 38
                    Set_SynchronizationParamatersGUI_Object(trcBr_PhaseOfset, nmUpDown_PhaseOfset, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                ' Ids 39, 4, 7, 5 and 9 only have a number box and no slider, so they use the
                ' number-box setter. It takes the same column order 2, 3, 1, 4.
                Case 39
                    ' The number-box setter takes one control followed by the four row values,
                    ' five arguments in all, against six for the pair setter. Turning a number-box
                    ' id into a pair therefore means switching the setter and adding the slider,
                    ' not just adding one argument.
                    SetNumUpDown_SynchronizationProperties(nmUpDown_DwellTimeOut, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                ' Ids 4 to 9 alternate between setters: 4, 5, 7 and 9 are number boxes, while 6
                ' and 8 are option boxes handled further down.
                Case 4
                    SetNumUpDown_SynchronizationProperties(nmUpDown_DatalinkAdress, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                Case 7
                    SetNumUpDown_SynchronizationProperties(nmUpDown_GensetNumberInSystem, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                Case 5
                    SetNumUpDown_SynchronizationProperties(nmUpDown_DeviceRunStopPriority, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                Case 9
                    SetNumUpDown_SynchronizationProperties(nmUpDown_NumberOfMainSyncUnitsInSystem, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                ' Option-box ids (11, 31, 13, 15, 6, 8, 99) call setters that take no row values.
                ' The limits in columns 1 to 4 of these rows are not used by this method.
                Case 11
                    ' This routine takes no arguments, so if several rows carry id 11 it is simply
                    ' called again for each of them, with nothing from the rows to tell those
                    ' calls apart.
                    SetControlBox_MutliGensetStartUpOption()
                ' Id 0 is handled here, in the middle of the list. Its position has no effect on
                ' which row is applied first, because the loop order, not the case order, decides
                ' that.
                Case 0
                    ' Ids 0 and 1 feed the genset active and reactive power rate pairs, and ids 2
                    ' and 3 feed the mains pairs in the same order, so each mains id is the
                    ' matching genset id plus 2. For example, the reactive rate is id 1 for the
                    ' genset and 1 + 2 = 3 for the mains.
                    Set_SynchronizationParamatersGUI_Object(trcBr_GensetActivePowerRate, nmUpDown_GensetActivePowerRate, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                Case 1
                    Set_SynchronizationParamatersGUI_Object(trcBr_GensetReactivePowerRate, nmUpDown_GensetReactivePowerRate, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                ' Id 10 is a pair that sits between number-box id 9 and option-box id 11, so the
                ' three neighbouring ids 9, 10 and 11 each call a different setter.
                Case 10
                    Set_SynchronizationParamatersGUI_Object(trcBr_MasterChangeDelay, nmUpDown_MasterChangeDelay, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                ' From 11 to 16 the ids alternate: the odd ids 11, 13 and 15 run option-box
                ' routines and the even ids 12, 14 and 16 set slider-and-box pairs. A new id added
                ' in this range has to be matched to the control it actually drives, not to the
                ' pattern.
                Case 12
                    Set_SynchronizationParamatersGUI_Object(trcBr_MultiGensetStartUpPower, nmUpDown_MultiGensetStartUpPower, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                Case 16
                    Set_SynchronizationParamatersGUI_Object(trcBr_DeadBusbarLimit, nmUpDown_DeadBusbarLimit, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                ' For id 31 the row's column values are not passed on. Only the option box setup
                ' is run.
                Case 31
                    ' Id 31 is the only option-box id between 16 and 99. Its neighbours 30 and 33
                    ' are pairs, and 32 has no case.
                    SetControlBox_SynchronizationExcitationAction()
                Case 13
                    SetControlBox_SynchronizationInsufficientStartupPowerAction()
                Case 15
                    SetControlBox_SynchronizationLoadManagmentMethod()
                ' For id 6 the datalink baud rate options are set up by their own routine. Nothing
                ' from this row reaches it.
                Case 6
                    SetControlBox_SynchronizationDatalinkBaudRate()
                ' Ids 6 and 8 are the only option-box ids below 11, and they sit on either side of
                ' number-box id 7.
                Case 8
                    SetControlBox_SynchronizationMinimumGensetFailAction()
                Case 40
                    Set_SynchronizationParamatersGUI_Object(trcBr_PhaseGlobalGain, nmUpDown_PhaseGlobalGain, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                Case 41
                    Set_SynchronizationParamatersGUI_Object(trcBr_PhasePGain, nmUpDown_PhasePGain, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                Case 42
                    Set_SynchronizationParamatersGUI_Object(trcBr_PhaseIGain, nmUpDown_PhaseIGain, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                Case 43
                    Set_SynchronizationParamatersGUI_Object(trcBr_PhaseDGain, nmUpDown_PhaseDGain, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                Case 44
                    Set_SynchronizationParamatersGUI_Object(trcBr_FrequencyGGain, nmUpDown_FrequencyGGain, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                Case 45
                    Set_SynchronizationParamatersGUI_Object(trcBr_FrequencyPGain, nmUpDown_FrequencyPGain, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                Case 47
                    Set_SynchronizationParamatersGUI_Object(trcBr_FrequencyDGain, nmUpDown_FrequencyDGain, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                Case 46
                    Set_SynchronizationParamatersGUI_Object(trcBr_FrequencyIGain, nmUpDown_FrequencyIGain, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                Case 48
                    Set_SynchronizationParamatersGUI_Object(trcBr_VoltageGGain, nmUpDown_VoltageGGain, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                Case 49
                    Set_SynchronizationParamatersGUI_Object(trcBr_VoltagePGain, nmUpDown_VoltagePGain, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                Case 50
                    Set_SynchronizationParamatersGUI_Object(trcBr_VoltageIGain, nmUpDown_VoltageIGain, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                Case 51
                    Set_SynchronizationParamatersGUI_Object(trcBr_VoltageDGain, nmUpDown_VoltageDGain, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                ' Ids 66 to 73 continue the same four-gain scheme, with nominal frequency at 66 to
                ' 69 and nominal voltage at 70 to 73. Each nominal voltage id is the nominal
                ' frequency id for the same gain plus 4; for example, the P gain is 67 for
                ' frequency and 71 for voltage. Ids 53 to 65, which fall between 51 and 66, are
                ' handled further down.
                Case 66
                    Set_SynchronizationParamatersGUI_Object(trcBr_NominalFrequencyGGain, nmUpDown_NominalFrequencyGGain, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                Case 67
                    Set_SynchronizationParamatersGUI_Object(trcBr_NominalFrequencyPGain, nmUpDown_NominalFrequencyPGain, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                Case 68
                    Set_SynchronizationParamatersGUI_Object(trcBr_NominalFrequencyIGain, nmUpDown_NominalFrequencyIGain, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                Case 69
                    Set_SynchronizationParamatersGUI_Object(trcBr_NominalFrequencyDGain, nmUpDown_NominalFrequencyDGain, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                Case 70
                    Set_SynchronizationParamatersGUI_Object(trcBr_NominalVoltageGGain, nmUpDown_NominalVoltageGGain, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                Case 71
                    Set_SynchronizationParamatersGUI_Object(trcBr_NominalVoltagePGain, nmUpDown_NominalVoltagePGain, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                Case 72
                    Set_SynchronizationParamatersGUI_Object(trcBr_NominalVoltageIGain, nmUpDown_NominalVoltageIGain, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                Case 73
                    Set_SynchronizationParamatersGUI_Object(trcBr_NominalVoltageDGain, nmUpDown_NominalVoltageDGain, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                ' Governor outputs use ids 19, 20, 21 and 23 for the low limit, high limit, rest
                ' point and droop. The AVR output cases use the same four in the same order, each
                ' at the governor id plus 7: 19 + 7 = 26 for the low limit, through 23 + 7 = 30
                ' for droop.
                Case 19
                    Set_SynchronizationParamatersGUI_Object(trcBr_GovernorOutLowLimit, nmUpDown_GovernorOutLowLimit, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                Case 20
                    Set_SynchronizationParamatersGUI_Object(trcBr_GovernorOutHighLimit, nmUpDown_GovernorOutHighLimit, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                Case 21
                    Set_SynchronizationParamatersGUI_Object(trcBr_GovernorOutRestPoint, nmUpDown_GovernorOutRestPoint, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                Case 23
                    Set_SynchronizationParamatersGUI_Object(trcBr_GovernorOutDroop, nmUpDown_GovernorOutDroop, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                Case 26
                    Set_SynchronizationParamatersGUI_Object(trcBr_AVROutLowLimit, nmUpDown_AVROutLowLimit, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                Case 27
                    Set_SynchronizationParamatersGUI_Object(trcBr_AVROutHighLimit, nmUpDown_AVROutHighLimit, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                Case 28
                    Set_SynchronizationParamatersGUI_Object(trcBr_AVROutRestPoint, nmUpDown_AVROutRestPoint, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                Case 30
                    Set_SynchronizationParamatersGUI_Object(trcBr_AVROutDroop, nmUpDown_AVROutDroop, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                ' Ids 53 to 57 set the soft transfer timer, the kW and kVAr ramps, and the ramp-on
                ' high and ramp-off low limits. The two ramp limits are separate pairs, so each of
                ' those rows reaches only its own pair.
                Case 53
                    Set_SynchronizationParamatersGUI_Object(trcBr_SoftTransferTimer, nmUpDown_SoftTransferTimer, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                Case 54
                    Set_SynchronizationParamatersGUI_Object(trcBr_kWRamp, nmUpDown_kWRamp, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                Case 55
                    Set_SynchronizationParamatersGUI_Object(trcBr_kVArRamp, nmUpDown_kVArRamp, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                Case 56
                    Set_SynchronizationParamatersGUI_Object(trcBr_RampOnHighLimit, nmUpDown_RampOnHighLimit, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                Case 57
                    Set_SynchronizationParamatersGUI_Object(trcBr_RampOffLowLimit, nmUpDown_RampOffLowLimit, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                Case 58
                    Set_SynchronizationParamatersGUI_Object(trcBr_kWShareGGain, nmUpDown_kWShareGGain, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                Case 59
                    Set_SynchronizationParamatersGUI_Object(trcBr_kWSharePGain, nmUpDown_kWSharePGain, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                Case 60
                    Set_SynchronizationParamatersGUI_Object(trcBr_kWShareIGain, nmUpDown_kWShareIGain, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                Case 61
                    Set_SynchronizationParamatersGUI_Object(trcBr_kWShareDGain, nmUpDown_kWShareDGain, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                Case 62
                    Set_SynchronizationParamatersGUI_Object(trcBr_kVArShareGGain, nmUpDown_kVArShareGGain, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                Case 63
                    Set_SynchronizationParamatersGUI_Object(trcBr_kVArSharePGain, nmUpDown_kVArSharePGain, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                Case 64
                    Set_SynchronizationParamatersGUI_Object(trcBr_kVArShareIGain, nmUpDown_kVArShareIGain, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                Case 65
                    Set_SynchronizationParamatersGUI_Object(trcBr_kVArShareDGain, nmUpDown_kVArShareDGain, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                ' Id 78, the load management inhibit delay, is written before the genset timer run
                ' 74 to 77 (delayed start, quick start, delayed stop and run stop delay). Together
                ' they cover 74 to 78 without a gap, each with its own pair.
                Case 78
                    Set_SynchronizationParamatersGUI_Object(trcBr_LoadManagmentInhibitDelay, nmUpDown_LoadManagmentInhibitDelay, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                Case 74
                    Set_SynchronizationParamatersGUI_Object(trcBr_GensetDelayedStart, nmUpDown_GensetDelayedStart, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                Case 75
                    Set_SynchronizationParamatersGUI_Object(trcBr_GensetQuickStart, nmUpDown_GensetQuickStart, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                Case 76
                    Set_SynchronizationParamatersGUI_Object(trcBr_GensetDelayedStop, nmUpDown_GensetDelayedStop, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                Case 77
                    Set_SynchronizationParamatersGUI_Object(trcBr_GensetRunStopDelay, nmUpDown_GensetRunStopDelay, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                ' Ids 84 to 87 drive the four peak lopping pairs in this order: max mains power,
                ' start power, stop power and delay.
                Case 84
                    Set_SynchronizationParamatersGUI_Object(trcBr_PeakLoppingMaxMainsPower, nmUpDown_PeakLoppingMaxMainsPower, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                Case 85
                    Set_SynchronizationParamatersGUI_Object(trcBr_PeakLoppingStartPower, nmUpDown_PeakLoppingStartPower, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                Case 86
                    Set_SynchronizationParamatersGUI_Object(trcBr_PeakLoppingStopPower, nmUpDown_PeakLoppingStopPower, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                Case 87
                    Set_SynchronizationParamatersGUI_Object(trcBr_PeakLoppingDelay, nmUpDown_PeakLoppingDelay, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                ' Ids 2 and 3 are handled near the end of the list. Moving them would change
                ' nothing, since each id matches exactly one case.
                Case 2
                    Set_SynchronizationParamatersGUI_Object(trcBr_MainsActivePowerRate, nmUpDown_MainsActivePowerRate, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                Case 3
                    Set_SynchronizationParamatersGUI_Object(trcBr_MainsReactivePowerRate, nmUpDown_MainsReactivePowerRate, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                ' Id 89 uses a trcBr and nmUpDown pair like the other pair ids below 100, while
                ' its neighbour 90 goes to the labelled-slider setter.
                Case 89
                    Set_SynchronizationParamatersGUI_Object(trcBr_ExportedPower, nmUpDown_ExportedPower, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                ' Id 90 is the only entry that drives a slider with two labels instead of a slider
                ' and a number box. It still receives the row columns in the same 2, 3, 1, 4
                ' order.
                Case 90
                    ' The slider and both labels come first as three separate arguments, so this
                    ' call takes seven arguments where a pair call takes six. A change to the
                    ' shared column order has to be made in this setter's parameter list as well.
                    Set_SynchParameters_ExpPowFactor(TrckBr_ExpPowFactor, Lbl_ExpPowFactor_Value, Lbl_ExpPowFactor_Type, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                ' Ids 100 to 108 use controls named with the TrckBr and NumUpDwn prefixes, but
                ' they go through the same setter as the trcBr and nmUpDown pairs.
                Case 100
                    ' Ids 100 to 102 are placed between 90 and 91 in the list, and only the case
                    ' label decides which row reaches these controls.
                    Set_SynchronizationParamatersGUI_Object(TrckBr_MinExpPow, NumUpDwn_MinExpPow, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                Case 101
                    Set_SynchronizationParamatersGUI_Object(TrckBr_ExpPowRamp, NumUpDwn_ExpPowRamp, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                Case 102
                    Set_SynchronizationParamatersGUI_Object(TrckBr_FreqBarrier, NumUpDwn_FreqBarrier, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                Case 91
                    Set_SynchronizationParamatersGUI_Object(trcBr_FixedkWGGain, nmUpDown_FixedkWGGain, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                Case 92
                    Set_SynchronizationParamatersGUI_Object(trcBr_FixedkWPGain, nmUpDown_FixedkWPGain, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                Case 93
                    Set_SynchronizationParamatersGUI_Object(trcBr_FixedkWIGain, nmUpDown_FixedkWIGain, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                Case 94
                    Set_SynchronizationParamatersGUI_Object(trcBr_FixedkWDGain, nmUpDown_FixedkWDGain, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                Case 95
                    Set_SynchronizationParamatersGUI_Object(trcBr_FixedPowerFactorGGain, nmUpDown_FixedPowerFactorGGain, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                Case 96
                    Set_SynchronizationParamatersGUI_Object(trcBr_FixedPowerFactorPGain, nmUpDown_FixedPowerFactorPGain, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                Case 97
                    Set_SynchronizationParamatersGUI_Object(trcBr_FixedPowerFactorIGain, nmUpDown_FixedPowerFactorIGain, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                Case 98
                    Set_SynchronizationParamatersGUI_Object(trcBr_FixedPowerFactorDGain, nmUpDown_FixedPowerFactorDGain, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                ' Ids 79 to 82 set the parallel check delay and the reverse power, RoCoF and
                ' vector shift limits. Id 80 drives trcBr_ReversePowerLimit, a different pair from
                ' the trcBr_ReversePower that id 14 drives, so rows with ids 14 and 80 do not
                ' overwrite each other.
                Case 79
                    Set_SynchronizationParamatersGUI_Object(trcBr_ParallelCheckDelay, nmUpDown_ParallelCheckDelay, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                Case 80
                    Set_SynchronizationParamatersGUI_Object(trcBr_ReversePowerLimit, nmUpDown_ReversePowerLimit, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                Case 81
                    Set_SynchronizationParamatersGUI_Object(trcBr_RoCoFLimit, nmUpDown_RoCoFLimit, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                Case 82
                    Set_SynchronizationParamatersGUI_Object(trcBr_VectorShiftLimit, nmUpDown_VectorShiftLimit, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                ' Id 99 sits between 82 and 103 but is an option box. Like the other option boxes,
                ' it gets nothing from this row.
                Case 99
                    SetControlBox_SynchronizationVoltDiffChck()
                ' Ids 103 to 108 are two groups of three, speed pulse at 103 to 105 and volt pulse
                ' at 106 to 108, each in min, max, delay order. A volt pulse id is the speed pulse
                ' id plus 3; for example, the delay is 105 for speed and 108 for voltage.
                Case 103
                    Set_SynchronizationParamatersGUI_Object(TrckBr_SpeedPulseMin, NumUpDwn_SpeedPulseMin, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                Case 104
                    Set_SynchronizationParamatersGUI_Object(TrckBr_SpeedPulseMax, NumUpDwn_SpeedPulseMax, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                Case 105
                    Set_SynchronizationParamatersGUI_Object(TrckBr_SpeedPulseDelay, NumUpDwn_SpeedPulseDelay, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                Case 106
                    Set_SynchronizationParamatersGUI_Object(TrckBr_VoltPulseMin, NumUpDwn_VoltPulseMin, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                Case 107
                    Set_SynchronizationParamatersGUI_Object(TrckBr_VoltPulseMax, NumUpDwn_VoltPulseMax, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
                ' This is the last handled id. A row with an id above 108 reaches no case and is
                ' skipped.
                Case 108
                    ' This method carries nothing from one row to the next except the index i, so
                    ' each row is handled from its own columns alone.
                    Set_SynchronizationParamatersGUI_Object(TrckBr_VoltPulseDelay, NumUpDwn_VoltPulseDelay, ModBusRam.D700SynchronizationParametersLimit(i, 2), ModBusRam.D700SynchronizationParametersLimit(i, 3), ModBusRam.D700SynchronizationParametersLimit(i, 1), ModBusRam.D700SynchronizationParametersLimit(i, 4))
            End Select
        Next
    End Sub

#End Region

End Class
End Namespace
