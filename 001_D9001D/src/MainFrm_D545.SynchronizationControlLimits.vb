' Copies a table of synchronization parameter limits onto the main form's controls, one table row
' at a time. Each row of D700SynchronizationParametersLimit holds a parameter ID in column 0 and
' four more values in columns 1 to 4, and the ID alone decides which controls that row configures.
' Most IDs go to Set_SynchronizationParamatersGUI_Object with a track bar and numeric up-down
' pair. A few go to an up-down-only helper, ID 90 goes to a label-based helper, and some IDs only
' trigger argument-less SetControlBox_ routines that never see the row's values. The table is
' shared form state and must already be filled when
' LoadValuesToGUI_GensetSynchronizationParameters runs, because this method only reads it.
Namespace D9001D
Partial Public Class MainFrm_D545
    Inherits Form

    ''' <summary>
    ''' Makes one pass over the whole limit table and returns nothing. An ID with no branch is not
    ''' reported, so the only visible effect is whatever the called helpers do to the controls. The
    ''' method keeps no state between calls; ParmID and i are local. Anything that happens when it
    ''' is called twice therefore depends on the helpers, not on this loop.
    ''' </summary>
    Private Sub LoadValuesToGUI_GensetSynchronizationParameters()

        ' Declared as Int64 and compared against Integer literals, which VB widens, so each test
        ' is plain integer equality. It is overwritten at the top of every iteration, so an ID
        ' from one row never carries over to the next.
        Dim ParmID As Int64
        ' UBound with no dimension argument returns the upper bound of the first dimension, so i
        ' walks the rows from 0 up to and including the last one. With zero rows UBound gives -1
        ' and the body never runs. If the table is Nothing, UBound throws before any control is
        ' touched. Row order in the table is the order in which controls get configured.
        For i As Integer = 0 To UBound(D700SynchronizationParametersLimit)
            ' Column 0 acts only as a key: it picks the branch and is never passed to a helper.
            ' Every row that matches a value-taking branch then reads columns 1 through 4. Such
            ' rows therefore need at least five columns, or the indexing throws partway through
            ' the loop and leaves earlier rows applied and later rows not.
            ParmID = D700SynchronizationParametersLimit(i, 0)

            ' Each ID gets its own If instead of ElseIf or Select Case, so every row is compared
            ' against every branch. No two branches test the same ID, so at most one fires per
            ' row, and the order of the branches has no effect on the result. For example, a row
            ' holding {14, a, b, c, d} calls the helper with (b, c, a, d). If an ID appears twice
            ' in the table, it is applied twice to the same controls, and the later row is applied
            ' last.
            If (ParmID = 14) Then
                ' Every value-taking call in this method passes the columns in the order 2, 3, 1,
                ' 4, not in column order. A new branch must copy that order exactly. All the
                ' arguments come from the same array, so a swapped index still compiles and simply
                ' hands the helper values in the wrong positions.
                Set_SynchronizationParamatersGUI_Object(trcBr_ReversePower, nmUpDown_ReversePower, _
                                                  D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                  D700SynchronizationParametersLimit(i, 4))
            End If

            ' IDs 33 through 38 each pair a track bar with a numeric up-down through the same
            ' helper. ID 39, which follows them in numbering, takes the up-down-only path further
            ' down.
            If (ParmID = 33) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_SychronizationTimer, nmUpDown_SynchronizationTimer, _
                                                  D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                  D700SynchronizationParametersLimit(i, 4))
            End If

            ' The track bar name here is trcBr_ContactorTimer, and it is paired with
            ' nmUpDown_ContactorTimer. Each branch is the only place that links an ID to its two
            ' controls, so renaming a control means editing the matching branch.
            If (ParmID = 34) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_ContactorTimer, nmUpDown_ContactorTimer, _
                                                 D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                 D700SynchronizationParametersLimit(i, 4))
            End If

            ' ID 35 targets trcBr_MaxFrequencyDifferenc as spelled. The spelling of each control
            ' name must match the form's field exactly, because the branch refers to it directly.
            If (ParmID = 35) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_MaxFrequencyDifferenc, nmUpDown_MaxFrequencyDifference, _
                                                  D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                  D700SynchronizationParametersLimit(i, 4))
            End If

            ' IDs 36 and 37 sit next to each other in the table numbering and use identical
            ' argument layouts. Only the control pair differs between them.
            If (ParmID = 36) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_MaxVoltageDifference, nmUpDown_MaxVoltageDifference, _
                                                  D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                  D700SynchronizationParametersLimit(i, 4))
            End If


            ' Each branch uses the same index i as the enclosing loop, so all four values come
            ' from the row whose ID just matched, never from a neighbouring row.
            If (ParmID = 37) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_MaxAngleDifference, nmUpDown_MaxAngleDifference, _
                                                   D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                   D700SynchronizationParametersLimit(i, 4))
            End If

            ' ID 38 ends the run of paired controls that starts at 33. After it the code jumps to
            ' lower IDs, so the listing order of the branches does not follow the numbering.
            If (ParmID = 38) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_PhaseOfset, nmUpDown_PhaseOfset, _
                                                   D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                   D700SynchronizationParametersLimit(i, 4))
            End If

            ' IDs 39, 4, 7, 5 and 9 go to SetNumUpDown_SynchronizationProperties, which receives
            ' only a numeric up-down and no track bar. These settings therefore have nothing to
            ' keep in step with a slider. The same four columns are still passed in the 2, 3, 1, 4
            ' order.
            If (ParmID = 39) Then
                SetNumUpDown_SynchronizationProperties(nmUpDown_DwellTimeOut, _
                                                   D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                   D700SynchronizationParametersLimit(i, 4))
            End If

            ' ID 4 is a low ID but shares the up-down-only path with 39. Which helper a branch
            ' uses depends on its controls, not on its numeric range.
            If (ParmID = 4) Then
                SetNumUpDown_SynchronizationProperties(nmUpDown_DatalinkAdress, _
                                                   D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                   D700SynchronizationParametersLimit(i, 4))
            End If

            ' ID 7 is tested before 5 here. Since each branch matches a single value and they are
            ' independent, swapping these blocks would not change the outcome.
            If (ParmID = 7) Then
                SetNumUpDown_SynchronizationProperties(nmUpDown_GensetNumberInSystem, _
                                                   D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                   D700SynchronizationParametersLimit(i, 4))
            End If

            If (ParmID = 5) Then
                SetNumUpDown_SynchronizationProperties(nmUpDown_DeviceRunStopPriority, _
                                                   D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                   D700SynchronizationParametersLimit(i, 4))
            End If

            ' ID 9 is the last of the up-down-only branches. ID 8, numbered between 7 and 9, is
            ' handled further down by an argument-less combo setter instead.
            If (ParmID = 9) Then
                SetNumUpDown_SynchronizationProperties(nmUpDown_NumberOfMainSyncUnitsInSystem, _
                                                   D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                   D700SynchronizationParametersLimit(i, 4))
            End If

            ' IDs 11, 31, 13, 15, 6, 8 and 99 call SetControlBox_ routines that take no arguments.
            ' Columns 1 to 4 of those rows are not passed, so editing those columns in the table
            ' has no effect on these controls through this method. The row only decides whether
            ' the routine runs at all.
            If (ParmID = 11) Then
                SetControlBox_MutliGensetStartUpOption()
            End If

            ' IDs 0 and 1 configure the genset rate controls. Their mains counterparts, IDs 2 and
            ' 3, are handled much later, which does not matter because branch order has no effect.
            If (ParmID = 0) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_GensetActivePowerRate, nmUpDown_GensetActivePowerRate, _
                                                   D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                   D700SynchronizationParametersLimit(i, 4))
            End If

            If (ParmID = 1) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_GensetReactivePowerRate, nmUpDown_GensetReactivePowerRate, _
                                                   D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                   D700SynchronizationParametersLimit(i, 4))
            End If

            ' ID 10 and ID 12 both use the paired helper. ID 11, numbered between them, goes to a
            ' combo setter above, so the three neighbouring IDs take two different paths.
            If (ParmID = 10) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_MasterChangeDelay, nmUpDown_MasterChangeDelay, _
                                                   D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                   D700SynchronizationParametersLimit(i, 4))
            End If

            If (ParmID = 12) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_MultiGensetStartUpPower, nmUpDown_MultiGensetStartUpPower, _
                                                   D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                   D700SynchronizationParametersLimit(i, 4))
            End If

            ' ID 16 is the last paired branch below 19. No branch tests 17 or 18, so a row
            ' carrying either ID passes through the loop without touching any control.
            If (ParmID = 16) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_DeadBusbarLimit, nmUpDown_DeadBusbarLimit, _
                                                   D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                   D700SynchronizationParametersLimit(i, 4))
            End If

            ' i is local to this method, so the SetControlBox_ routines called in these branches
            ' cannot see which row triggered them. If one of these IDs appears in two rows, the
            ' routine runs twice, once per row.
            If (ParmID = 31) Then
                SetControlBox_SynchronizationExcitationAction()
            End If

            ' ID 13 triggers its setter with no row data, exactly as ID 31 does above. Its
            ' neighbours 12 and 14 both use the paired helper.
            If (ParmID = 13) Then
                SetControlBox_SynchronizationInsufficientStartupPowerAction()
            End If

            If (ParmID = 15) Then
                SetControlBox_SynchronizationLoadManagmentMethod()
            End If

            ' ID 6 is another argument-less setter. Together with 4, 5, 7, 8 and 9, it shows that
            ' the low IDs mix three different helper styles.
            If (ParmID = 6) Then
                SetControlBox_SynchronizationDatalinkBaudRate()
            End If

            ' ID 8 is the last of this run of combo setters. Only ID 99, near the end of the loop,
            ' uses the same argument-less style.
            If (ParmID = 8) Then
                SetControlBox_SynchronizationMinimumGensetFailAction()
            End If

            ' Gain IDs come in blocks of four, always numbered G, P, I, D in ascending order. The
            ' blocks are: 40–43 phase, 44–47 frequency, 48–51 voltage, 58–61 kW share, 62–65 kVAr
            ' share, 66–69 nominal frequency, 70–73 nominal voltage, 91–94 fixed kW and 95–98
            ' fixed power factor. Adding a gain means adding one branch per letter to the right
            ' block.
            If (ParmID = 40) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_PhaseGlobalGain, nmUpDown_PhaseGlobalGain, _
                                                    D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                    D700SynchronizationParametersLimit(i, 4))
            End If

            If (ParmID = 41) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_PhasePGain, nmUpDown_PhasePGain, _
                                                    D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                    D700SynchronizationParametersLimit(i, 4))
            End If

            If (ParmID = 43) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_PhaseDGain, nmUpDown_PhaseDGain, _
                                                    D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                    D700SynchronizationParametersLimit(i, 4))
            End If

            If (ParmID = 42) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_PhaseIGain, nmUpDown_PhaseIGain, _
                                                    D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                    D700SynchronizationParametersLimit(i, 4))
            End If

            If (ParmID = 44) Then
                ' The frequency block starts at 44 with the G gain, matching the pattern of the
                ' phase block one step of four earlier.
                Set_SynchronizationParamatersGUI_Object(trcBr_FrequencyGGain, nmUpDown_FrequencyGGain, _
                                                   D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                   D700SynchronizationParametersLimit(i, 4))
            End If

            If (ParmID = 45) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_FrequencyPGain, nmUpDown_FrequencyPGain, _
                                                   D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                   D700SynchronizationParametersLimit(i, 4))
            End If


            ' The frequency block repeats the phase block's listing quirk: D (47) is tested before
            ' I (46). The IDs still follow the I-then-D numbering.
            If (ParmID = 47) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_FrequencyDGain, nmUpDown_FrequencyDGain, _
                                                    D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                    D700SynchronizationParametersLimit(i, 4))
            End If

            If (ParmID = 46) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_FrequencyIGain, nmUpDown_FrequencyIGain, _
                                                    D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                    D700SynchronizationParametersLimit(i, 4))
            End If

            ' The voltage block runs 48–51 and is listed in plain G, P, I, D order, unlike the
            ' phase and frequency blocks.
            If (ParmID = 48) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_VoltageGGain, nmUpDown_VoltageGGain, _
                                                   D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                   D700SynchronizationParametersLimit(i, 4))
            End If


            If (ParmID = 49) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_VoltagePGain, nmUpDown_VoltagePGain, _
                                                   D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                   D700SynchronizationParametersLimit(i, 4))
            End If


            If (ParmID = 50) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_VoltageIGain, nmUpDown_VoltageIGain, _
                                                   D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                   D700SynchronizationParametersLimit(i, 4))
            End If

            If (ParmID = 51) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_VoltageDGain, nmUpDown_VoltageDGain, _
                                                   D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                   D700SynchronizationParametersLimit(i, 4))
            End If

            ' The nominal frequency block takes IDs 66–69. It follows the share blocks in
            ' numbering, but is listed before them in the code.
            If (ParmID = 66) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_NominalFrequencyGGain, nmUpDown_NominalFrequencyGGain, _
                                                   D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                   D700SynchronizationParametersLimit(i, 4))
            End If


            If (ParmID = 67) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_NominalFrequencyPGain, nmUpDown_NominalFrequencyPGain, _
                                                   D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                   D700SynchronizationParametersLimit(i, 4))
            End If

            If (ParmID = 68) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_NominalFrequencyIGain, nmUpDown_NominalFrequencyIGain, _
                                                   D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                   D700SynchronizationParametersLimit(i, 4))
            End If

            If (ParmID = 69) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_NominalFrequencyDGain, nmUpDown_NominalFrequencyDGain, _
                                                   D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                   D700SynchronizationParametersLimit(i, 4))
            End If


            ' The nominal voltage block takes IDs 70–73 in the same G, P, I, D order. The ID after
            ' it, 74, belongs to the genset start and stop timers.
            If (ParmID = 70) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_NominalVoltageGGain, nmUpDown_NominalVoltageGGain, _
                                                   D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                   D700SynchronizationParametersLimit(i, 4))
            End If


            If (ParmID = 71) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_NominalVoltagePGain, nmUpDown_NominalVoltagePGain, _
                                                    D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                    D700SynchronizationParametersLimit(i, 4))
            End If


            If (ParmID = 72) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_NominalVoltageIGain, nmUpDown_NominalVoltageIGain, _
                                                    D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                    D700SynchronizationParametersLimit(i, 4))
            End If


            If (ParmID = 73) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_NominalVoltageDGain, nmUpDown_NominalVoltageDGain, _
                                                   D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                   D700SynchronizationParametersLimit(i, 4))
            End If


            ' The governor output IDs are 19, 20, 21 and 23, and no branch tests 22. The AVR block
            ' below mirrors this with 26, 27, 28 and 30, leaving 29 without a branch, and 24 and
            ' 25 between the two blocks have no branch either.
            If (ParmID = 19) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_GovernorOutLowLimit, nmUpDown_GovernorOutLowLimit, _
                                                  D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                  D700SynchronizationParametersLimit(i, 4))
            End If


            If (ParmID = 20) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_GovernorOutHighLimit, nmUpDown_GovernorOutHighLimit, _
                                                  D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                  D700SynchronizationParametersLimit(i, 4))
            End If

            If (ParmID = 21) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_GovernorOutRestPoint, nmUpDown_GovernorOutRestPoint, _
                                                   D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                   D700SynchronizationParametersLimit(i, 4))
            End If

            ' ID 23 targets the governor droop controls. It skips 22, so the droop entry is not
            ' adjacent to the rest point entry in numbering.
            If (ParmID = 23) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_GovernorOutDroop, nmUpDown_GovernorOutDroop, _
                                                   D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                   D700SynchronizationParametersLimit(i, 4))
            End If


            ' The AVR low and high limits, IDs 26 and 27, follow the same low, high, rest, droop
            ' layout as the governor block. The same helper and argument order are used.
            If (ParmID = 26) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_AVROutLowLimit, nmUpDown_AVROutLowLimit, _
                                                  D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                  D700SynchronizationParametersLimit(i, 4))
            End If


            If (ParmID = 27) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_AVROutHighLimit, nmUpDown_AVROutHighLimit, _
                                                  D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                  D700SynchronizationParametersLimit(i, 4))
            End If

            If (ParmID = 28) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_AVROutRestPoint, nmUpDown_AVROutRestPoint, _
                                                   D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                   D700SynchronizationParametersLimit(i, 4))
            End If

            ' ID 30 is the AVR droop. Like 23 for the governor, it sits one number past a gap
            ' (29).
            If (ParmID = 30) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_AVROutDroop, nmUpDown_AVROutDroop, _
                                                  D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                  D700SynchronizationParametersLimit(i, 4))
            End If


            ' ID 53 starts a run of soft transfer and ramp settings. No branch tests 52, the
            ' number just after the voltage D gain.
            If (ParmID = 53) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_SoftTransferTimer, nmUpDown_SoftTransferTimer, _
                                                  D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                  D700SynchronizationParametersLimit(i, 4))
            End If

            ' IDs 54 and 55 are the kW and kVAr ramps, and 56 and 57 are the ramp high and low
            ' limits. All four use the paired helper with columns 2, 3, 1, 4.
            If (ParmID = 54) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_kWRamp, nmUpDown_kWRamp, _
                                                 D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                 D700SynchronizationParametersLimit(i, 4))
            End If

            If (ParmID = 55) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_kVArRamp, nmUpDown_kVArRamp, _
                                                D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                D700SynchronizationParametersLimit(i, 4))
            End If

            If (ParmID = 56) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_RampOnHighLimit, nmUpDown_RampOnHighLimit, _
                                                D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                D700SynchronizationParametersLimit(i, 4))
            End If


            ' ID 57 targets the RampOffLowLimit controls. Its partner, 56, is handled just above,
            ' and the two rows are applied independently.
            If (ParmID = 57) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_RampOffLowLimit, nmUpDown_RampOffLowLimit, _
                                                  D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                  D700SynchronizationParametersLimit(i, 4))
            End If


            ' The kW share gains use IDs 58–61 and the kVAr share gains use 62–65. Both follow the
            ' G, P, I, D numbering with no listing quirks.
            If (ParmID = 58) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_kWShareGGain, nmUpDown_kWShareGGain, _
                                                  D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                  D700SynchronizationParametersLimit(i, 4))
            End If

            If (ParmID = 59) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_kWSharePGain, nmUpDown_kWSharePGain, _
                                                   D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                   D700SynchronizationParametersLimit(i, 4))
            End If


            If (ParmID = 60) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_kWShareIGain, nmUpDown_kWShareIGain, _
                                                   D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                   D700SynchronizationParametersLimit(i, 4))
            End If

            If (ParmID = 61) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_kWShareDGain, nmUpDown_kWShareDGain, _
                                                  D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                  D700SynchronizationParametersLimit(i, 4))
            End If

            ' ID 62 starts the kVAr share block right after the kW share D gain at 61, so the two
            ' share blocks form one unbroken run of IDs, 58 to 65.
            If (ParmID = 62) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_kVArShareGGain, nmUpDown_kVArShareGGain, _
                                                   D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                   D700SynchronizationParametersLimit(i, 4))
            End If


            If (ParmID = 63) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_kVArSharePGain, nmUpDown_kVArSharePGain, _
                                                   D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                   D700SynchronizationParametersLimit(i, 4))
            End If

            If (ParmID = 64) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_kVArShareIGain, nmUpDown_kVArShareIGain, _
                                                   D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                   D700SynchronizationParametersLimit(i, 4))
            End If

            If (ParmID = 65) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_kVArShareDGain, nmUpDown_kVArShareDGain, _
                                                   D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                   D700SynchronizationParametersLimit(i, 4))
            End If

            ' ID 78 is tested before 74–77, although it comes after them in numbering. Because
            ' each branch matches one value, this listing order has no effect.
            If (ParmID = 78) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_LoadManagmentInhibitDelay, nmUpDown_LoadManagmentInhibitDelay, _
                                                   D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                   D700SynchronizationParametersLimit(i, 4))
            End If

            ' IDs 74 to 77 are the genset delayed start, quick start, delayed stop and run-stop
            ' delay. Each pairs a track bar and an up-down through the shared helper.
            If (ParmID = 74) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_GensetDelayedStart, nmUpDown_GensetDelayedStart, _
                                                                  D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                                  D700SynchronizationParametersLimit(i, 4))
            End If

            If (ParmID = 75) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_GensetQuickStart, nmUpDown_GensetQuickStart, _
                                                                  D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                                  D700SynchronizationParametersLimit(i, 4))
            End If

            If (ParmID = 76) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_GensetDelayedStop, nmUpDown_GensetDelayedStop, _
                                                                  D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                                  D700SynchronizationParametersLimit(i, 4))
            End If

            ' ID 77 ends the timer run. ID 78, handled above, and ID 79, handled further down,
            ' continue the numbering on other controls.
            If (ParmID = 77) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_GensetRunStopDelay, nmUpDown_GensetRunStopDelay, _
                                                                  D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                                  D700SynchronizationParametersLimit(i, 4))
            End If

            ' The PeakLopping settings take IDs 84 to 87, named as the controls spell them. No
            ' branch tests 83 or 88, so rows with those IDs configure nothing here.
            If (ParmID = 84) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_PeakLoppingMaxMainsPower, nmUpDown_PeakLoppingMaxMainsPower, _
                                                 D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                 D700SynchronizationParametersLimit(i, 4))
            End If

            If (ParmID = 85) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_PeakLoppingStartPower, nmUpDown_PeakLoppingStartPower, _
                                                D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                D700SynchronizationParametersLimit(i, 4))
            End If

            If (ParmID = 86) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_PeakLoppingStopPower, nmUpDown_PeakLoppingStopPower, _
                                                D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                D700SynchronizationParametersLimit(i, 4))
            End If

            If (ParmID = 87) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_PeakLoppingDelay, nmUpDown_PeakLoppingDelay, _
                                                D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                D700SynchronizationParametersLimit(i, 4))
            End If

            ' IDs 2 and 3 configure the mains rate controls. They reuse the same paired helper as
            ' the genset rates at 0 and 1.
            If (ParmID = 2) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_MainsActivePowerRate, nmUpDown_MainsActivePowerRate, _
                                                D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                D700SynchronizationParametersLimit(i, 4))
            End If

            If (ParmID = 3) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_MainsReactivePowerRate, nmUpDown_MainsReactivePowerRate, _
                                                D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                D700SynchronizationParametersLimit(i, 4))
            End If

            ' ID 89 targets the exported power controls. The ID after it, 90, takes a different
            ' helper.
            If (ParmID = 89) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_ExportedPower, nmUpDown_ExportedPower, _
                                                 D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                 D700SynchronizationParametersLimit(i, 4))
            End If

            ' ID 90 is the only branch that calls Set_SynchParameters_ExpPowFactor. That helper
            ' gets a track bar and two labels instead of a numeric up-down. It still receives
            ' columns 2, 3, 1, 4 in the usual order, so the table row for 90 has the same layout
            ' as every other row.
            If (ParmID = 90) Then
                Set_SynchParameters_ExpPowFactor(TrckBr_ExpPowFactor, Lbl_ExpPowFactor_Value, Lbl_ExpPowFactor_Type, _
                                                 D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                 D700SynchronizationParametersLimit(i, 4))

            End If

            ' IDs 100 to 102 and 103 to 108 use controls named with TrckBr_ and NumUpDwn_ prefixes
            ' instead of trcBr_ and nmUpDown_. They still go through the same paired helper, so
            ' only the control names differ.
            If (ParmID = 100) Then
                Set_SynchronizationParamatersGUI_Object(TrckBr_MinExpPow, NumUpDwn_MinExpPow, _
                                                 D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                 D700SynchronizationParametersLimit(i, 4))
            End If

            If (ParmID = 101) Then
                Set_SynchronizationParamatersGUI_Object(TrckBr_ExpPowRamp, NumUpDwn_ExpPowRamp, _
                                                 D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                 D700SynchronizationParametersLimit(i, 4))
            End If

            If (ParmID = 102) Then
                Set_SynchronizationParamatersGUI_Object(TrckBr_FreqBarrier, NumUpDwn_FreqBarrier, _
                                                 D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                 D700SynchronizationParametersLimit(i, 4))
            End If

            ' The fixed kW gains use IDs 91–94 and the fixed power factor gains use 95–98. Both
            ' blocks are in G, P, I, D order, and the blocks are listed in the code after 100–102,
            ' although they are numbered before them.
            If (ParmID = 91) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_FixedkWGGain, nmUpDown_FixedkWGGain, _
                                                   D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                   D700SynchronizationParametersLimit(i, 4))
            End If

            If (ParmID = 92) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_FixedkWPGain, nmUpDown_FixedkWPGain, _
                                                   D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                   D700SynchronizationParametersLimit(i, 4))
            End If

            If (ParmID = 93) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_FixedkWIGain, nmUpDown_FixedkWIGain, _
                                                   D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                   D700SynchronizationParametersLimit(i, 4))
            End If

            If (ParmID = 94) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_FixedkWDGain, nmUpDown_FixedkWDGain, _
                                                   D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                   D700SynchronizationParametersLimit(i, 4))
            End If

            ' ID 95 starts the fixed power factor block straight after the fixed kW D gain at 94.
            If (ParmID = 95) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_FixedPowerFactorGGain, nmUpDown_FixedPowerFactorGGain, _
                                                   D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                   D700SynchronizationParametersLimit(i, 4))
            End If

            If (ParmID = 96) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_FixedPowerFactorPGain, nmUpDown_FixedPowerFactorPGain, _
                                                   D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                   D700SynchronizationParametersLimit(i, 4))
            End If

            If (ParmID = 97) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_FixedPowerFactorIGain, nmUpDown_FixedPowerFactorIGain, _
                                                   D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                   D700SynchronizationParametersLimit(i, 4))
            End If

            If (ParmID = 98) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_FixedPowerFactorDGain, nmUpDown_FixedPowerFactorDGain, _
                                                   D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                   D700SynchronizationParametersLimit(i, 4))
            End If

            ' IDs 79 to 82 cover the parallel check delay, reverse power limit, RoCoF limit and
            ' vector shift limit. ID 80's controls are separate from ID 14's ReversePower
            ' controls.
            If (ParmID = 79) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_ParallelCheckDelay, nmUpDown_ParallelCheckDelay, _
                                                   D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                   D700SynchronizationParametersLimit(i, 4))
            End If

            If (ParmID = 80) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_ReversePowerLimit, nmUpDown_ReversePowerLimit, _
                                                   D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                   D700SynchronizationParametersLimit(i, 4))
            End If

            If (ParmID = 81) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_RoCoFLimit, nmUpDown_RoCoFLimit, _
                                                  D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                  D700SynchronizationParametersLimit(i, 4))
            End If

            ' ID 82 targets the vector shift controls and is the highest ID in this run. The next
            ' number, 83, has no branch.
            If (ParmID = 82) Then
                Set_SynchronizationParamatersGUI_Object(trcBr_VectorShiftLimit, nmUpDown_VectorShiftLimit, _
                                                            D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                            D700SynchronizationParametersLimit(i, 4))
            End If

            ' ID 99 is the last argument-less setter. As with 11 and the other SetControlBox_ IDs,
            ' its row's columns 1 to 4 are not read.
            If (ParmID = 99) Then
                SetControlBox_SynchronizationVoltDiffChck()
            End If

            ' IDs 103 to 105 are the speed pulse minimum, maximum and delay, and 106 to 108 are
            ' the matching voltage pulse settings. All six pass columns 2, 3, 1, 4 to the paired
            ' helper.
            If (ParmID = 103) Then
                Set_SynchronizationParamatersGUI_Object(TrckBr_SpeedPulseMin, NumUpDwn_SpeedPulseMin, _
                                                        D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                        D700SynchronizationParametersLimit(i, 4))
            End If

            If (ParmID = 104) Then
                Set_SynchronizationParamatersGUI_Object(TrckBr_SpeedPulseMax, NumUpDwn_SpeedPulseMax, _
                                                        D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                        D700SynchronizationParametersLimit(i, 4))
            End If

            If (ParmID = 105) Then
                Set_SynchronizationParamatersGUI_Object(TrckBr_SpeedPulseDelay, NumUpDwn_SpeedPulseDelay, _
                                                        D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                        D700SynchronizationParametersLimit(i, 4))
            End If

            ' The voltage pulse block mirrors the speed pulse block three IDs higher, so min, max
            ' and delay sit at the same offsets in both blocks.
            If (ParmID = 106) Then
                Set_SynchronizationParamatersGUI_Object(TrckBr_VoltPulseMin, NumUpDwn_VoltPulseMin, _
                                                        D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                        D700SynchronizationParametersLimit(i, 4))
            End If

            If (ParmID = 107) Then
                Set_SynchronizationParamatersGUI_Object(TrckBr_VoltPulseMax, NumUpDwn_VoltPulseMax, _
                                                        D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                        D700SynchronizationParametersLimit(i, 4))
            End If

            ' ID 108 is the highest ID tested. Any row with a larger ID, or a negative one,
            ' matches no branch and is skipped without notice.
            If (ParmID = 108) Then
                Set_SynchronizationParamatersGUI_Object(TrckBr_VoltPulseDelay, NumUpDwn_VoltPulseDelay, _
                                                        D700SynchronizationParametersLimit(i, 2), D700SynchronizationParametersLimit(i, 3), D700SynchronizationParametersLimit(i, 1), _
                                                        D700SynchronizationParametersLimit(i, 4))
            End If
        Next

    End Sub

End Class
End Namespace
