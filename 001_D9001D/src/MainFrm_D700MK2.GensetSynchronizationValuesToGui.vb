' Copies limit settings from the shared table ModBusRam.D700SynchronizationParametersLimit onto
' the synchronization controls of MainFrm_D700MK2, one table row at a time.
' LoadValuesToGUI_GensetSynchronizationParameters reads each row's id from column 0 and picks the
' control or control pair tied to that id. It then passes the row's columns 1 to 4 to one of three
' setters: a slider-and-number-box setter, a number-box-only setter or the exported power factor
' setter. For seven selector ids it instead calls an argument-free setter. The table is the only
' data this file reads, and every change to a control goes through those setter calls, so the
' table must hold current data before the method runs.
Namespace D9001D
Partial Public Class MainFrm_D700MK2
    Inherits System.Windows.Forms.Form

#Region "Member Declaration"

#End Region

#Region "Main Functions"

    ''' <summary>
    ''' Walks every row of ModBusRam.D700SynchronizationParametersLimit and uses the id in column 0
    ''' to hand that row's limit values to the matching controls. Rows are applied in array order.
    ''' When two rows carry the same id, the setter for that id runs twice and the later row is
    ''' applied last.
    ''' </summary>
    Private Sub LoadValuesToGUI_GensetSynchronizationParameters()

        ' Row index into the first dimension of the limit table.
        Dim lIndex As Integer

        ' UBound with no dimension argument gives the upper bound of the first dimension, so each
        ' row is visited once, starting at 0. A table bounded at -1 runs no iterations. A table
        ' that is Nothing makes UBound throw, so the table has to be filled before this runs.
        For lIndex = 0 To UBound(ModBusRam.D700SynchronizationParametersLimit)

            ' Column 0 is read for every row, so every row needs at least that column. Rows whose
            ' id reaches a slider or number box case also need columns 1 to 4. Ids with no Case
            ' below, such as 17, 18, 22, 24, 25, 29, 52, 83 or 88, fall through without touching
            ' any control. Each Case is a single distinct constant, so the listing order does not
            ' matter. A new id must not repeat an existing one, because Select Case runs only the
            ' first matching branch.
            Select Case ModBusRam.D700SynchronizationParametersLimit(lIndex, 0)

                ' Slider-and-number-box cases pass the row's columns in the order 2, 3, 1, 4, not
                ' in index order. The callee's parameter order decides what each column sets, so
                ' keep this order when adding a case. For a row (14, 1, 0, 100, 2), the call for
                ' id 14 receives 0, 100, 1 and 2.
                Case 14

                    ' The slider and the number box go into one call, so both take their settings
                    ' from the same row.
                    Call Set_SynchronizationParamatersGUI_Object(trcBr_ReversePower, nmUpDown_ReversePower, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                ' Ids 33 to 38 form an unbroken run of six slider-and-number-box cases. Each id
                ' names exactly one control pair, so a row for one of them never reaches a pair
                ' that belongs to another id in this method.
                Case 33

                    ' The table is indexed with two subscripts, so it is a two-dimensional array
                    ' and every row has the same column count. If its second dimension ends below
                    ' 4, the first row that reaches a pair or number-box case throws
                    ' IndexOutOfRangeException. Rows already visited stay applied, and later rows
                    ' are skipped.
                    Call Set_SynchronizationParamatersGUI_Object(trcBr_SychronizationTimer, nmUpDown_SynchronizationTimer, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                ' Values go to the setter exactly as they are stored in the table. This method
                ' does no scaling, rounding, clamping or range checking, so any conversion has to
                ' happen in the setter or when the table is filled.
                Case 34

                    ' Select Case evaluates column 0 once per row and then tests the Case
                    ' constants from top to bottom until one matches. A row with id 35 is compared
                    ' against 14, 33 and 34 first and then stops here.
                    Call Set_SynchronizationParamatersGUI_Object(trcBr_ContactorTimer, nmUpDown_ContactorTimer, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                ' Ids 35, 36 and 37 drive separate pairs for the maximum frequency, voltage and
                ' angle differences, so each takes its settings from its own table row.
                Case 35

                    ' Column 0 only chooses the branch and is never passed to a setter. For a row
                    ' (35, 1, 0, 50, 1), this call receives 0, 50, 1 and 1.
                    Call Set_SynchronizationParamatersGUI_Object(trcBr_MaxFrequencyDifferenc, nmUpDown_MaxFrequencyDifference, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                Case 36

                    ' If the table has no row with id 36, this call never runs and the pair keeps
                    ' whatever settings it already had.
                    Call Set_SynchronizationParamatersGUI_Object(trcBr_MaxVoltageDifference, nmUpDown_MaxVoltageDifference, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                Case 37

                    ' Id 37 is configured independently of ids 35 and 36. Nothing in this method
                    ' checks that rows for related ids agree with each other.
                    Call Set_SynchronizationParamatersGUI_Object(trcBr_MaxAngleDifference, nmUpDown_MaxAngleDifference, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                ' Id 38 closes the run that began at 33. The next case, 39, is handled by the
                ' number-box-only setter instead.
                Case 38

                    Call Set_SynchronizationParamatersGUI_Object(trcBr_PhaseOfset, nmUpDown_PhaseOfset, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                Case 39

                    ' Ids 39, 4, 7, 5 and 9 have only a number box, so the shorter setter is used.
                    ' It still takes the same four columns in the same 2, 3, 1, 4 order.
                    Call SetNumUpDown_SynchronizationProperties(nmUpDown_DwellTimeOut, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                ' Every id from 0 to 16 has a case, split across three kinds of setter. Ids 0 to
                ' 3, 10, 12, 14 and 16 are pairs, ids 4, 5, 7 and 9 are number boxes, and ids 6,
                ' 8, 11, 13 and 15 are selectors.
                Case 4

                    ' Only the number box nmUpDown_DatalinkAdress is passed here. Moving this id
                    ' to the pair setter would need a matching slider control on the form, because
                    ' that setter takes the slider as its first argument.
                    Call SetNumUpDown_SynchronizationProperties(nmUpDown_DatalinkAdress, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                Case 7

                    ' For a row (7, 1, 1, 16, 1), this call receives 1, 16, 1 and 1. When several
                    ' columns hold equal values, a wrong column order would not show in the
                    ' controls, so check each position against the callee's parameters.
                    Call SetNumUpDown_SynchronizationProperties(nmUpDown_GensetNumberInSystem, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                Case 5

                    ' nmUpDown_DeviceRunStopPriority receives the same four columns in the same
                    ' positions as every other number box. The setter alone decides how they are
                    ' applied to the control.
                    Call SetNumUpDown_SynchronizationProperties(nmUpDown_DeviceRunStopPriority, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                Case 9

                    ' Id 9 is the last number-box-only case. Every case below uses the pair
                    ' setter, an argument-free selector setter, or, for id 90 only, the exported
                    ' power factor setter.
                    Call SetNumUpDown_SynchronizationProperties(nmUpDown_NumberOfMainSyncUnitsInSystem, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                Case 11

                    ' The selector setters for ids 11, 31, 13, 15, 6, 8 and 99 take no arguments,
                    ' so nothing from this row's columns 1 to 4 reaches them. The row only decides
                    ' whether the setter runs. If the table holds no row with one of these ids,
                    ' this method leaves that selector untouched.
                    Call SetControlBox_MutliGensetStartUpOption()

                ' Id 0 is a real id with its own controls. If unused rows hold 0 in column 0, each
                ' of them reconfigures the genset active power rate pair in turn, and the last
                ' such row in the table decides its final settings.
                Case 0

                    ' Ids 0 and 1 drive the genset active and reactive power rate controls. The
                    ' mains counterparts are ids 2 and 3 further down, so a row for one pair never
                    ' changes the other.
                    Call Set_SynchronizationParamatersGUI_Object(trcBr_GensetActivePowerRate, nmUpDown_GensetActivePowerRate, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                ' The genset reactive power rate controls take their settings only from an id-1
                ' row, never from the id-0 row above.
                Case 1

                    Call Set_SynchronizationParamatersGUI_Object(trcBr_GensetReactivePowerRate, nmUpDown_GensetReactivePowerRate, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                ' Id 10 configures the master change delay pair. It is the only pair id between
                ' number-box id 9 and selector id 11.
                Case 10

                    Call Set_SynchronizationParamatersGUI_Object(trcBr_MasterChangeDelay, nmUpDown_MasterChangeDelay, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                ' Id 12 configures the multi-genset start-up power pair, while id 11 above only
                ' triggers the start-up option selector. The two come from separate rows, and
                ' either can appear in the table without the other.
                Case 12

                    Call Set_SynchronizationParamatersGUI_Object(trcBr_MultiGensetStartUpPower, nmUpDown_MultiGensetStartUpPower, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                ' Id 16 configures the dead busbar limit pair, which is the top of the unbroken
                ' run of ids 0 to 16.
                Case 16

                    Call Set_SynchronizationParamatersGUI_Object(trcBr_DeadBusbarLimit, nmUpDown_DeadBusbarLimit, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                ' Ids 31, 13, 15, 6 and 8 sit together because they all use argument-free selector
                ' setters. Grouping them here has no effect on which row reaches which branch.
                Case 31

                    Call SetControlBox_SynchronizationExcitationAction()

                Case 13

                    Call SetControlBox_SynchronizationInsufficientStartupPowerAction()

                ' A duplicate id-15 row calls SetControlBox_SynchronizationLoadManagmentMethod a
                ' second time. Because no row data is passed, both calls get the same input from
                ' this method.
                Case 15

                    Call SetControlBox_SynchronizationLoadManagmentMethod()

                Case 6

                    Call SetControlBox_SynchronizationDatalinkBaudRate()

                Case 8

                    Call SetControlBox_SynchronizationMinimumGensetFailAction()

                Case 40

                    ' Ids 40 to 51 form three blocks of four, for phase, frequency and voltage.
                    ' Within each block the ids run in G, P, I, D gain order: 40 to 43 for phase,
                    ' 44 to 47 for frequency, 48 to 51 for voltage.
                    Call Set_SynchronizationParamatersGUI_Object(trcBr_PhaseGlobalGain, nmUpDown_PhaseGlobalGain, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                Case 41

                    ' For a row (41, 1, 0, 1000, 10), this call receives 0, 1000, 1 and 10. These
                    ' are the same argument positions used by every other pair in this method.
                    Call Set_SynchronizationParamatersGUI_Object(trcBr_PhasePGain, nmUpDown_PhasePGain, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                Case 42

                    Call Set_SynchronizationParamatersGUI_Object(trcBr_PhaseIGain, nmUpDown_PhaseIGain, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                Case 43

                    Call Set_SynchronizationParamatersGUI_Object(trcBr_PhaseDGain, nmUpDown_PhaseDGain, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                ' Each gain block starts four ids after the previous one. Frequency id 44 lines up
                ' with phase id 40, 45 with 41, 46 with 42 and 47 with 43.
                Case 44

                    Call Set_SynchronizationParamatersGUI_Object(trcBr_FrequencyGGain, nmUpDown_FrequencyGGain, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                Case 45

                    Call Set_SynchronizationParamatersGUI_Object(trcBr_FrequencyPGain, nmUpDown_FrequencyPGain, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                Case 47

                    Call Set_SynchronizationParamatersGUI_Object(trcBr_FrequencyDGain, nmUpDown_FrequencyDGain, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                Case 46

                    Call Set_SynchronizationParamatersGUI_Object(trcBr_FrequencyIGain, nmUpDown_FrequencyIGain, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                Case 48

                    Call Set_SynchronizationParamatersGUI_Object(trcBr_VoltageGGain, nmUpDown_VoltageGGain, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                Case 49

                    Call Set_SynchronizationParamatersGUI_Object(trcBr_VoltagePGain, nmUpDown_VoltagePGain, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                Case 50

                    Call Set_SynchronizationParamatersGUI_Object(trcBr_VoltageIGain, nmUpDown_VoltageIGain, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                Case 51

                    Call Set_SynchronizationParamatersGUI_Object(trcBr_VoltageDGain, nmUpDown_VoltageDGain, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                ' Ids 66 to 73 repeat the G, P, I, D layout for nominal frequency (66 to 69) and
                ' nominal voltage (70 to 73). Ids 58 to 65 and 91 to 98 further down follow the
                ' same layout for kW/kVAr sharing and for fixed kW/power factor.
                Case 66

                    ' For a row (66, 5, 0, 100, 1), this call receives 0, 100, 5 and 1.
                    Call Set_SynchronizationParamatersGUI_Object(trcBr_NominalFrequencyGGain, nmUpDown_NominalFrequencyGGain, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                Case 67

                    Call Set_SynchronizationParamatersGUI_Object(trcBr_NominalFrequencyPGain, nmUpDown_NominalFrequencyPGain, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                Case 68

                    Call Set_SynchronizationParamatersGUI_Object(trcBr_NominalFrequencyIGain, nmUpDown_NominalFrequencyIGain, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                Case 69

                    Call Set_SynchronizationParamatersGUI_Object(trcBr_NominalFrequencyDGain, nmUpDown_NominalFrequencyDGain, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                ' Each nominal voltage id is its nominal frequency counterpart plus four: 70 with
                ' 66, 71 with 67, 72 with 68 and 73 with 69.
                Case 70

                    Call Set_SynchronizationParamatersGUI_Object(trcBr_NominalVoltageGGain, nmUpDown_NominalVoltageGGain, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                Case 71

                    Call Set_SynchronizationParamatersGUI_Object(trcBr_NominalVoltagePGain, nmUpDown_NominalVoltagePGain, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                Case 72

                    Call Set_SynchronizationParamatersGUI_Object(trcBr_NominalVoltageIGain, nmUpDown_NominalVoltageIGain, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                Case 73

                    Call Set_SynchronizationParamatersGUI_Object(trcBr_NominalVoltageDGain, nmUpDown_NominalVoltageDGain, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                ' Governor ids 19, 20, 21 and 23 and AVR ids 26, 27, 28 and 30 line up seven
                ' apart: low limit, high limit, rest point, droop. Ids 22 and 29, which would fill
                ' the gap in each run, have no case.
                Case 19

                    ' The governor low limit, high limit and rest point are three separate pairs
                    ' fed from three separate rows. Nothing here checks that the low limit row
                    ' sits below the high limit row, so any such relation has to be kept by the
                    ' table or by the setter.
                    Call Set_SynchronizationParamatersGUI_Object(trcBr_GovernorOutLowLimit, nmUpDown_GovernorOutLowLimit, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                Case 20

                    Call Set_SynchronizationParamatersGUI_Object(trcBr_GovernorOutHighLimit, nmUpDown_GovernorOutHighLimit, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                Case 21

                    Call Set_SynchronizationParamatersGUI_Object(trcBr_GovernorOutRestPoint, nmUpDown_GovernorOutRestPoint, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                Case 23

                    Call Set_SynchronizationParamatersGUI_Object(trcBr_GovernorOutDroop, nmUpDown_GovernorOutDroop, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                Case 26

                    Call Set_SynchronizationParamatersGUI_Object(trcBr_AVROutLowLimit, nmUpDown_AVROutLowLimit, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                Case 27

                    Call Set_SynchronizationParamatersGUI_Object(trcBr_AVROutHighLimit, nmUpDown_AVROutHighLimit, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                Case 28

                    Call Set_SynchronizationParamatersGUI_Object(trcBr_AVROutRestPoint, nmUpDown_AVROutRestPoint, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                Case 30

                    Call Set_SynchronizationParamatersGUI_Object(trcBr_AVROutDroop, nmUpDown_AVROutDroop, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                ' Ids 53 to 57 form a run of five pairs: soft transfer timer, kW ramp, kVAr ramp,
                ' ramp-on high limit and ramp-off low limit.
                Case 53

                    Call Set_SynchronizationParamatersGUI_Object(trcBr_SoftTransferTimer, nmUpDown_SoftTransferTimer, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                Case 54

                    ' Ids 54 and 55 configure the kW and kVAr ramp pairs separately, so a row for
                    ' one leaves the other as it was.
                    Call Set_SynchronizationParamatersGUI_Object(trcBr_kWRamp, nmUpDown_kWRamp, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                Case 55

                    Call Set_SynchronizationParamatersGUI_Object(trcBr_kVArRamp, nmUpDown_kVArRamp, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                Case 56

                    Call Set_SynchronizationParamatersGUI_Object(trcBr_RampOnHighLimit, nmUpDown_RampOnHighLimit, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                Case 57

                    Call Set_SynchronizationParamatersGUI_Object(trcBr_RampOffLowLimit, nmUpDown_RampOffLowLimit, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                ' Each kVAr sharing id is its kW sharing counterpart plus four: 62 with 58, 63
                ' with 59, 64 with 60 and 65 with 61.
                Case 58

                    Call Set_SynchronizationParamatersGUI_Object(trcBr_kWShareGGain, nmUpDown_kWShareGGain, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                Case 59

                    Call Set_SynchronizationParamatersGUI_Object(trcBr_kWSharePGain, nmUpDown_kWSharePGain, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                Case 60

                    Call Set_SynchronizationParamatersGUI_Object(trcBr_kWShareIGain, nmUpDown_kWShareIGain, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                Case 61

                    Call Set_SynchronizationParamatersGUI_Object(trcBr_kWShareDGain, nmUpDown_kWShareDGain, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                Case 62

                    Call Set_SynchronizationParamatersGUI_Object(trcBr_kVArShareGGain, nmUpDown_kVArShareGGain, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                Case 63

                    Call Set_SynchronizationParamatersGUI_Object(trcBr_kVArSharePGain, nmUpDown_kVArSharePGain, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                Case 64

                    Call Set_SynchronizationParamatersGUI_Object(trcBr_kVArShareIGain, nmUpDown_kVArShareIGain, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                Case 65

                    Call Set_SynchronizationParamatersGUI_Object(trcBr_kVArShareDGain, nmUpDown_kVArShareDGain, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                ' Id 78 is listed ahead of 74 to 77. Because every Case is a distinct constant,
                ' moving it changes nothing.
                Case 78

                    Call Set_SynchronizationParamatersGUI_Object(trcBr_LoadManagmentInhibitDelay, nmUpDown_LoadManagmentInhibitDelay, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                ' Every id from 74 to 82 has a case, though the cases are listed in three places.
                ' Id 78 comes first, ids 74 to 77 follow here, and ids 79 to 82 appear further
                ' down.
                Case 74

                    Call Set_SynchronizationParamatersGUI_Object(trcBr_GensetDelayedStart, nmUpDown_GensetDelayedStart, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                Case 75

                    Call Set_SynchronizationParamatersGUI_Object(trcBr_GensetQuickStart, nmUpDown_GensetQuickStart, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                Case 76

                    Call Set_SynchronizationParamatersGUI_Object(trcBr_GensetDelayedStop, nmUpDown_GensetDelayedStop, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                Case 77

                    Call Set_SynchronizationParamatersGUI_Object(trcBr_GensetRunStopDelay, nmUpDown_GensetRunStopDelay, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                ' Ids 84 to 87 form a run of four peak lopping pairs: maximum mains power, start
                ' power, stop power and delay.
                Case 84

                    Call Set_SynchronizationParamatersGUI_Object(trcBr_PeakLoppingMaxMainsPower, nmUpDown_PeakLoppingMaxMainsPower, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                Case 85

                    Call Set_SynchronizationParamatersGUI_Object(trcBr_PeakLoppingStartPower, nmUpDown_PeakLoppingStartPower, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                Case 86

                    Call Set_SynchronizationParamatersGUI_Object(trcBr_PeakLoppingStopPower, nmUpDown_PeakLoppingStopPower, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                Case 87

                    Call Set_SynchronizationParamatersGUI_Object(trcBr_PeakLoppingDelay, nmUpDown_PeakLoppingDelay, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                ' Ids 2 and 3 are the mains active and reactive power rate pairs. They are listed
                ' far from ids 0 and 1, but their position has no effect on which row reaches
                ' which pair.
                Case 2

                    Call Set_SynchronizationParamatersGUI_Object(trcBr_MainsActivePowerRate, nmUpDown_MainsActivePowerRate, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                Case 3

                    Call Set_SynchronizationParamatersGUI_Object(trcBr_MainsReactivePowerRate, nmUpDown_MainsReactivePowerRate, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                ' Id 89 configures the exported power pair through the usual pair setter. Id 90,
                ' right after it, uses a different setter for the exported power factor.
                Case 89

                    Call Set_SynchronizationParamatersGUI_Object(trcBr_ExportedPower, nmUpDown_ExportedPower, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                ' For a row (90, 1, 0, 200, 1), the call receives the slider, the value label and
                ' the type label, followed by 0, 200, 1 and 1.
                Case 90

                    ' Id 90 uses a different setter that takes a slider and two labels instead of
                    ' a number box. It still receives columns 2, 3, 1, 4 in that order.
                    Call Set_SynchParameters_ExpPowFactor(TrckBr_ExpPowFactor, Lbl_ExpPowFactor_Value, Lbl_ExpPowFactor_Type, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                Case 100

                    ' Ids 100 to 108 use the TrckBr_/NumUpDwn_ controls, with the same setter and
                    ' column order as the trcBr_/nmUpDown_ pairs.
                    Call Set_SynchronizationParamatersGUI_Object(TrckBr_MinExpPow, NumUpDwn_MinExpPow, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                ' Ids 100 to 102 are listed between 90 and 91, and ids 103 to 108 come after 99.
                ' Splitting the TrckBr_ cases across the list has no effect on matching.
                Case 101

                    Call Set_SynchronizationParamatersGUI_Object(TrckBr_ExpPowRamp, NumUpDwn_ExpPowRamp, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                Case 102

                    Call Set_SynchronizationParamatersGUI_Object(TrckBr_FreqBarrier, NumUpDwn_FreqBarrier, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                ' Each fixed power factor id is its fixed kW counterpart plus four, 95 with 91
                ' through 98 with 94. This is the same spacing used by the sharing gains at 58 to
                ' 65.
                Case 91

                    Call Set_SynchronizationParamatersGUI_Object(trcBr_FixedkWGGain, nmUpDown_FixedkWGGain, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                Case 92

                    Call Set_SynchronizationParamatersGUI_Object(trcBr_FixedkWPGain, nmUpDown_FixedkWPGain, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                Case 93

                    Call Set_SynchronizationParamatersGUI_Object(trcBr_FixedkWIGain, nmUpDown_FixedkWIGain, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                Case 94

                    Call Set_SynchronizationParamatersGUI_Object(trcBr_FixedkWDGain, nmUpDown_FixedkWDGain, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                Case 95

                    Call Set_SynchronizationParamatersGUI_Object(trcBr_FixedPowerFactorGGain, nmUpDown_FixedPowerFactorGGain, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                Case 96

                    Call Set_SynchronizationParamatersGUI_Object(trcBr_FixedPowerFactorPGain, nmUpDown_FixedPowerFactorPGain, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                Case 97

                    Call Set_SynchronizationParamatersGUI_Object(trcBr_FixedPowerFactorIGain, nmUpDown_FixedPowerFactorIGain, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                Case 98

                    Call Set_SynchronizationParamatersGUI_Object(trcBr_FixedPowerFactorDGain, nmUpDown_FixedPowerFactorDGain, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                ' Ids 79 to 82 configure four pairs in a row: parallel check delay, reverse power
                ' limit, RoCoF limit and vector shift limit.
                Case 79

                    Call Set_SynchronizationParamatersGUI_Object(trcBr_ParallelCheckDelay, nmUpDown_ParallelCheckDelay, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                Case 80

                    ' Id 80 drives the reverse power limit controls, separate from the reverse
                    ' power controls of id 14. A row for one never changes the other here.
                    Call Set_SynchronizationParamatersGUI_Object(trcBr_ReversePowerLimit, nmUpDown_ReversePowerLimit, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                Case 81

                    Call Set_SynchronizationParamatersGUI_Object(trcBr_RoCoFLimit, nmUpDown_RoCoFLimit, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                Case 82

                    Call Set_SynchronizationParamatersGUI_Object(trcBr_VectorShiftLimit, nmUpDown_VectorShiftLimit, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                ' Id 99 is the only argument-free selector id above 31. In the numbering it sits
                ' between pair ids 98 and 100.
                Case 99

                    Call SetControlBox_SynchronizationVoltDiffChck()

                Case 103

                    ' Ids 103 to 105 (speed pulse) and 106 to 108 (volt pulse) line up three
                    ' apart: minimum, maximum, delay.
                    Call Set_SynchronizationParamatersGUI_Object(TrckBr_SpeedPulseMin, NumUpDwn_SpeedPulseMin, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                Case 104

                    Call Set_SynchronizationParamatersGUI_Object(TrckBr_SpeedPulseMax, NumUpDwn_SpeedPulseMax, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                Case 105

                    ' For a row (105, 10, 0, 500, 10), this call receives 0, 500, 10 and 10.
                    Call Set_SynchronizationParamatersGUI_Object(TrckBr_SpeedPulseDelay, NumUpDwn_SpeedPulseDelay, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                Case 106

                    Call Set_SynchronizationParamatersGUI_Object(TrckBr_VoltPulseMin, NumUpDwn_VoltPulseMin, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                Case 107

                    Call Set_SynchronizationParamatersGUI_Object(TrckBr_VoltPulseMax, NumUpDwn_VoltPulseMax, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

                ' Id 108 is the highest id with a case. A row with a larger id, or with any id not
                ' listed here, passes every test without a match and changes no control.
                Case 108

                    Call Set_SynchronizationParamatersGUI_Object(TrckBr_VoltPulseDelay, NumUpDwn_VoltPulseDelay, ModBusRam.D700SynchronizationParametersLimit(lIndex, 2), ModBusRam.D700SynchronizationParametersLimit(lIndex, 3), ModBusRam.D700SynchronizationParametersLimit(lIndex, 1), ModBusRam.D700SynchronizationParametersLimit(lIndex, 4))

            End Select

        Next lIndex

    End Sub


#End Region


End Class
    
End Namespace
