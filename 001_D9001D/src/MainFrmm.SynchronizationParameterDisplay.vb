' Fills the synchronization screen of the form from a limit table. One private method walks
' ModBusRam.D700SynchronizationParametersLimit row by row, reads the parameter id in column 0 and
' passes the other columns to a setter chosen by that id. Three setters take row data: one for a
' pair of controls, one for a single numeric control, and one for the exported power factor slider
' with its two labels. The option list setters are called with no row data at all. The table must
' be filled before the method is called, because the method only reads it and keeps no state of
' its own between calls.
Imports System.Runtime.InteropServices
Imports System.IO.Ports
Namespace D9001D
Partial Public Class MainFrmm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Walks the synchronization limit table and applies each row to the controls for its parameter
    ''' id. Rows are matched by the id in column 0, not by row position, so the table may list ids
    ''' in any order. A row whose id has no Case here is read and skipped without error. If an id
    ''' appears in two rows, the setter is called once for each row, in row order.
    ''' </summary>
    Private Sub LoadValuesToGUI_GensetSynchronizationParameters()
        '+++++++++++++++++++++++++++++++++
        ' This function is used to load, 
        ' Limit, value and unit of all 
        ' synchronization parameters to 
        ' the GUI
        '+++++++++++++++++++++++++++++++++     
        Dim index As Integer = 0
        ' UBound with no dimension argument gives the upper bound of the first dimension, so this
        ' loop counts rows, not columns. The bound is inclusive, so a table with a single row
        ' still gets one pass. The table must be allocated before this runs, because UBound raises
        ' an exception when the array is Nothing.
        For index = 0 To UBound(ModBusRam.D700SynchronizationParametersLimit)
            ' Column 0 holds the parameter id. The Case labels are grouped by screen section, not
            ' sorted, and their order has no effect because Select Case compares values. Keep each
            ' id on a single Case, since only the first matching Case runs for a row.
            Select Case (ModBusRam.D700SynchronizationParametersLimit(index, 0))
                'Cas système
                Case 14
                    ' The slider and numeric pair setter takes column 2, then column 3, then
                    ' column 1, then column 4 as the display type. This is not the table's column
                    ' order. Every call below repeats the same mapping, so a change to the table
                    ' layout or to the setter's parameter list must be made in all of them
                    ' together.
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_ReversePower, Me.nmUpDown_ReversePower, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                              ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                              CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                ' Ids 33 to 38 are the next group of synchronization timers and limits after id
                ' 14. There is no Case for id 32, so a row carrying 32 passes through the Select
                ' Case without touching any control.
                Case 33
                    ' The two controls passed here have differently spelled names,
                    ' trcBr_SychronizationTimer and nmUpDown_SynchronizationTimer, so searching
                    ' for one name will not find the other when tracing this parameter.
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_SychronizationTimer, Me.nmUpDown_SynchronizationTimer, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                                ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                                CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                ' Id 34 does not depend on id 33. Each reads only its own row, so the contactor
                ' timer controls keep their previous state if the table has no row for 34.
                Case 34
                    ' Worked example of the argument order: a row holding 34, 10, 0, 500, 1 in
                    ' columns 0 to 4 produces a call with 0, then 500, then 10, then 1 converted
                    ' to the display type.
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_ContactorTimer, Me.nmUpDown_ContactorTimer, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                                ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                                CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                ' Ids 35, 36 and 37 are three separate difference limits. Each is matched by its
                ' own Case, and nothing here links their ranges or values to each other.
                Case 35
                    ' The slider name trcBr_MaxFrequencyDifferenc and the numeric name
                    ' nmUpDown_MaxFrequencyDifference are spelled differently, so both must be
                    ' written exactly as they stand when this call is edited.
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_MaxFrequencyDifferenc, Me.nmUpDown_MaxFrequencyDifference, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                                ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                                CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                ' Id 36 follows the same pattern as id 35. Pointing it at other controls only
                ' means changing the first two arguments; the table columns read stay the same.
                Case 36
                    ' Column 4 is converted with CType to the display type enum. For a numeric
                    ' value, CType does not check that the number names a defined member of the
                    ' enum, so an unexpected code reaches the setter unchanged.
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_MaxVoltageDifference, Me.nmUpDown_MaxVoltageDifference, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                                ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                                CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                ' Id 37 is the last of the three difference limits. Its row is applied no matter
                ' where the rows for 35, 36 and 37 sit in the table relative to each other.
                Case 37
                    ' Every pair call reads columns 1 to 4, so the table needs at least five
                    ' columns. A narrower second dimension makes the read of index 4 raise
                    ' IndexOutOfRangeException on the first row that matches a Case.
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_MaxAngleDifference, Me.nmUpDown_MaxAngleDifference, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                                ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                                CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                ' Id 38 closes the group of synchronization limits that use the control pair. The
                ' next Case, id 39, switches to the single control setter.
                Case 38
                    ' No other Case writes to trcBr_PhaseOfset or nmUpDown_PhaseOfset, so this row
                    ' alone decides how the phase offset controls are set up.
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_PhaseOfset, Me.nmUpDown_PhaseOfset, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                               ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                               CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                ' Id 39 sits among ids 33 to 38 but has its own Case and setter, so moving its row
                ' in the table does not affect them.
                Case 39
                    ' Ids 39, 4, 7, 5 and 9 have no slider on the screen, so they go through
                    ' SetNumUpDown_SynchronizationProperties. It takes the same four table values
                    ' in the same order, with no slider argument. Moving one of them to the pair
                    ' setter needs a matching slider control on the form.
                    Call SetNumUpDown_SynchronizationProperties(Me.nmUpDown_DwellTimeOut, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                               ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                               CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                ' Id 4 comes after id 39 in this list. Even so, a row for id 4 near the top of the
                ' table is handled before a row for id 39 further down, because the loop runs in
                ' row order.
                Case 4
                    ' Worked example: a row of 4, 5, 1, 247, 0 produces nmUpDown_DatalinkAdress
                    ' with 1, then 247, then 5, then display type 0.
                    Call SetNumUpDown_SynchronizationProperties(Me.nmUpDown_DatalinkAdress, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                                ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                                CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                ' Id 7 is handled like id 4, and its row affects only
                ' nmUpDown_GensetNumberInSystem.
                Case 7
                    ' Nothing here relates id 7 to id 9, though both describe counts in the
                    ' system. Each control is set from its own row, so keeping the two consistent
                    ' depends only on the table contents.
                    Call SetNumUpDown_SynchronizationProperties(Me.nmUpDown_GensetNumberInSystem, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                               ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                               CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                ' Id 5 goes to nmUpDown_DeviceRunStopPriority through the single control setter. A
                ' missing row for 5 leaves that control as it was, with no error raised.
                Case 5
                    ' As in the other single control calls, the first table value passed is column
                    ' 2, not column 1, so reordering the setter's parameters would shift every one
                    ' of these five calls together.
                    Call SetNumUpDown_SynchronizationProperties(Me.nmUpDown_DeviceRunStopPriority, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                               ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                               CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                ' Id 9 is the last of the single control entries in this list. All five of them
                ' are ids below 40 and sit in the system section.
                Case 9
                    ' If the element type of the table is wider than the setter's parameter types,
                    ' any narrowing happens at this call, not in the loop. That holds for all four
                    ' values passed.
                    Call SetNumUpDown_SynchronizationProperties(Me.nmUpDown_NumberOfMainSyncUnitsInSystem, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                              ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                              CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                ' No column of the row is read for id 11, so its columns 1 to 4 are never
                ' converted or range checked here. Any content in them passes without error for
                ' this id.
                Case 11
                    ' The option list setters, used for ids 11, 31, 13, 15, 6, 8 and 99, take no
                    ' arguments, so nothing from the row is passed to them. The row only decides
                    ' whether the call happens at all. If one of these ids is absent from the
                    ' table, this method never sets up that list.
                    Call SetControlBox_MutliGensetStartUpOption()
                ' With a numeric element type, a row left at its default reads 0 in column 0 and
                ' matches this Case. Such an unfilled row would still reach the genset active
                ' power rate controls, with zero in every argument.
                Case 0
                    ' The genset active power rate (id 0) and the mains active power rate (id 2)
                    ' come from different rows and go to different control pairs, so changing one
                    ' row leaves the other pair as it was.
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_GensetActivePowerRate, Me.nmUpDown_GensetActivePowerRate, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                            ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                            CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                    ' Paramètre Groupe
                Case 1
                    ' Id 1 mirrors id 0 for reactive power. It is set from its own row and is
                    ' independent of the mains reactive power rate handled under id 3.
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_GensetReactivePowerRate, Me.nmUpDown_GensetReactivePowerRate, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                                ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                                CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                ' Id 10 is a genset timing entry. Nothing in the code connects it to the start and
                ' stop delays, ids 74 to 78, which are handled further down.
                Case 10
                    ' Worked example: a row of 10, 30, 0, 600, 2 gives the master change delay
                    ' pair 0 and 600 as its first two values, then 30, then display type 2.
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_MasterChangeDelay, Me.nmUpDown_MasterChangeDelay, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                               ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                               CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                ' Id 12 is a numeric power value, while id 13, next in the numbering, is an option
                ' list. The two use different kinds of setter and are placed apart in this list.
                Case 12
                    ' The multi genset start up power pair takes the whole row. Its option list
                    ' counterpart, id 11, takes nothing from its row, so only this half of the
                    ' start up settings depends on the table's columns.
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_MultiGensetStartUpPower, Me.nmUpDown_MultiGensetStartUpPower, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                                ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                                CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                ' There is no Case for ids 17 and 18, so rows carrying them are passed over like
                ' any other unknown id.
                Case 16
                    ' Trace of an unknown id: a row with 17 in column 0 matches no Case. No column
                    ' of that row is read beyond column 0, and the loop moves on to the next
                    ' index.
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_DeadBusbarLimit, Me.nmUpDown_DeadBusbarLimit, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                                ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                                CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                ' Id 31 appears between id 16 and id 13, out of numeric order. Only the value in
                ' column 0 decides whether this list setter runs.
                Case 31
                    ' Id 31 is an option list placed among the genset numeric parameters. As with
                    ' the other option lists, only the presence of the row matters here.
                    Call SetControlBox_SynchronizationExcitationAction()

                ' Ids 13, 15, 6 and 8 follow as one-line Cases because their setters take no
                ' arguments, so each costs only the id match.
                Case 13
                    ' For id 13 the row's display type in column 4 is never converted, so a code
                    ' there that the enum does not define causes no problem for this row.
                    Call SetControlBox_SynchronizationInsufficientStartupPowerAction()
                ' Id 15 works like id 13: the only condition for setting up its list is that some
                ' row carries the id.
                Case 15
                    ' Any control whose state depends on the load management choice is not touched
                    ' again here. This call alone is made for id 15.
                    Call SetControlBox_SynchronizationLoadManagmentMethod()
                ' Ids 6 and 4 both belong to the datalink, yet they take different paths. Id 4
                ' goes through the single control setter with row data, and id 6 goes through a
                ' list setter with none.
                Case 6
                    ' Because the baud rate list setter receives nothing from the table, changes
                    ' to row 6's limit columns have no visible effect through this method.
                    Call SetControlBox_SynchronizationDatalinkBaudRate()
                ' Id 8 is the last option list in the genset section. The only other option list
                ' placed later is id 99, among the mains protection limits.
                Case 8
                    ' With no row for id 8, the minimum genset fail action list is never set up by
                    ' this method, and no error or message is raised.
                    Call SetControlBox_SynchronizationMinimumGensetFailAction()
                ' Ids 40 to 47 are the phase and frequency gain sets, four each, taken in the
                ' order G, P, I, D that the control names follow.
                Case 40
                    ' Each phase gain, ids 40 to 43, comes from its own row. If the table lacks
                    ' one of them, that control pair stays unset while the others are still
                    ' filled.
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_PhaseGlobalGain, Me.nmUpDown_PhaseGlobalGain, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                                ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                                CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                ' Id 41 is the phase P gain. It follows id 40 here, but the two rows can appear in
                ' the table in either order.
                Case 41
                    ' Worked example for id 41: a row of 41, 2, 0, 100, 3 gives the P gain pair 0,
                    ' then 100, then 2, then display type 3.
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_PhasePGain, Me.nmUpDown_PhasePGain, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                                ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                                CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                Case 42
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_PhaseIGain, Me.nmUpDown_PhaseIGain, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                                ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                                CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                ' Id 43 completes the phase gain set. The loop keeps no record of which of 40 to
                ' 43 it has seen, so a missing member goes unreported.
                Case 43
                    ' The phase D gain pair receives its values in the same 2, 3, 1, 4 column
                    ' order, with column 4 passed as the display type.
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_PhaseDGain, Me.nmUpDown_PhaseDGain, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                               ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                               CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                Case 44
                    ' The frequency G gain is set from its own row only. Its range in columns 2
                    ' and 3 is not compared with the other frequency gains.
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_FrequencyGGain, Me.nmUpDown_FrequencyGGain, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                               ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                               CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                ' Id 45 is the frequency P gain. Like every other gain id, it has exactly one
                ' Case, so a second Case for it would never be reached.
                Case 45
                    ' The frequency P gain call has the same layout as the phase P gain call under
                    ' id 41, with only the control pair swapped.
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_FrequencyPGain, Me.nmUpDown_FrequencyPGain, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                               ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                               CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                ' Id 47 is listed before id 46. Since matching is by value, this placement does
                ' not change which controls each row reaches.
                Case 47
                    ' Id 47 drives the frequency D gain pair. It is matched only when a row's id
                    ' is exactly 47.
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_FrequencyDGain, Me.nmUpDown_FrequencyDGain, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                              ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                              CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                Case 46
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_FrequencyIGain, Me.nmUpDown_FrequencyIGain, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                              ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                              CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                Case 48
                    ' The voltage G gain is filled from its own row, in the same way as the
                    ' frequency G gain under id 44.
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_VoltageGGain, Me.nmUpDown_VoltageGGain, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                            ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                            CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                ' Id 49 is the voltage P gain, independent of the other voltage gains.
                Case 49
                    ' No scaling is done in this method. Whatever columns 1 to 3 hold reach the
                    ' voltage P gain setter as they are.
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_VoltagePGain, Me.nmUpDown_VoltagePGain, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                            ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                            CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                Case 50
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_VoltageIGain, Me.nmUpDown_VoltageIGain, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                            ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                            CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                ' Id 51 closes the voltage gain set. After it, the list jumps to ids 66 to 73.
                Case 51
                    ' The voltage D gain pair is the last control of the 48 to 51 group set from
                    ' the table.
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_VoltageDGain, Me.nmUpDown_VoltageDGain, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                            ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                            CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                ' Ids 66 to 69 and 70 to 73 are the nominal frequency and nominal voltage gain
                ' sets. They sit beside the other gain sets, ahead of the governor and AVR
                ' outputs, which have lower ids.
                Case 66
                    ' The nominal frequency G gain is separate from the frequency G gain under id
                    ' 44. Each has its own row and its own control pair.
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_NominalFrequencyGGain, Me.nmUpDown_NominalFrequencyGGain, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                            ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                            CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                ' Id 67 is the nominal frequency P gain.
                Case 67
                    ' Worked example: a row of 67, 4, 0, 200, 1 gives the nominal frequency P gain
                    ' pair 0, then 200, then 4, then display type 1.
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_NominalFrequencyPGain, Me.nmUpDown_NominalFrequencyPGain, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                          ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                          CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                Case 68
                    ' This call differs from the id 46 call only in its control pair. The table
                    ' columns read are the same.
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_NominalFrequencyIGain, Me.nmUpDown_NominalFrequencyIGain, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                           ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                           CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                ' Id 69 completes the nominal frequency gain set.
                Case 69
                    ' The nominal frequency D gain pair is set from row 69 only, whatever the rows
                    ' for 66 to 68 contain.
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_NominalFrequencyDGain, Me.nmUpDown_NominalFrequencyDGain, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                          ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                          CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                Case 70
                    ' The nominal voltage G gain is filled independently of the voltage G gain
                    ' under id 48.
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_NominalVoltageGGain, Me.nmUpDown_NominalVoltageGGain, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                          ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                          CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                ' Id 71 is the nominal voltage P gain.
                Case 71
                    ' The nominal voltage P gain call follows the shared layout, with column 4
                    ' converted to the display type.
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_NominalVoltagePGain, Me.nmUpDown_NominalVoltagePGain, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                          ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                          CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                Case 72
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_NominalVoltageIGain, Me.nmUpDown_NominalVoltageIGain, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                          ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                          CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                ' Id 73 ends the nominal voltage gain set and the last of the gain groups before
                ' the governor outputs.
                Case 73
                    ' After this call, the nominal gain controls reflect only the rows present in
                    ' the table. Nothing clears controls for ids the table lacks.
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_NominalVoltageDGain, Me.nmUpDown_NominalVoltageDGain, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                          ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                          CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                Case 19
                    ' The governor output entries use ids 19, 20, 21 and 23, and the AVR output
                    ' entries use 26, 27, 28 and 30. Ids 22 and 29 have no Case, so rows with
                    ' those ids are skipped.
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_GovernorOutLowLimit, Me.nmUpDown_GovernorOutLowLimit, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                                 ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                                 CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                Case 20
                    ' The low limit and high limit come from separate rows and are applied
                    ' independently. Nothing here checks that a low value is below its matching
                    ' high value, for the governor, the AVR, the ramp limits (ids 56 and 57), the
                    ' peak lopping start and stop powers (ids 85 and 86) or the pulse limits (ids
                    ' 103 to 108).
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_GovernorOutHighLimit, Me.nmUpDown_GovernorOutHighLimit, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                                 ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                                 CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                ' Id 21, the governor rest point, is set independently of the low and high limits.
                ' Nothing here keeps the rest point between them.
                Case 21
                    ' The rest point call uses the same argument layout as the governor limit
                    ' calls above it.
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_GovernorOutRestPoint, Me.nmUpDown_GovernorOutRestPoint, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                                 ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                                 CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                ' Id 23 is the governor droop and ends the governor group. The AVR group below
                ' mirrors it with ids seven higher: 19 to 26, 20 to 27, 21 to 28 and 23 to 30.
                Case 23
                    ' The governor droop pair is filled from row 23 alone, with no link to the AVR
                    ' droop under id 30.
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_GovernorOutDroop, Me.nmUpDown_GovernorOutDroop, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                                 ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                                 CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                ' Ids 24 and 25 have no Case, so rows carrying them are skipped before the AVR
                ' group starts at 26.
                Case 26
                    ' The AVR low limit call has the same layout as the governor low limit call
                    ' under id 19, with only the control pair changed.
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_AVROutLowLimit, Me.nmUpDown_AVROutLowLimit, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                                 ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                                 CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                ' Id 27 is the AVR high limit, applied from its own row with no check against id
                ' 26.
                Case 27
                    ' Worked example: a row of 27, 5, 0, 100, 2 gives the AVR high limit pair 0,
                    ' then 100, then 5, then display type 2.
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_AVROutHighLimit, Me.nmUpDown_AVROutHighLimit, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                                 ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                                 CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                ' Id 28 is the AVR rest point. As with the governor, no code here keeps it inside
                ' the AVR low and high limits.
                Case 28
                    ' The AVR rest point pair takes the shared column order.
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_AVROutRestPoint, Me.nmUpDown_AVROutRestPoint, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                                 ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                                 CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                ' Id 30 is the AVR droop and closes the AVR group.
                Case 30
                    ' The AVR droop pair is set independently of the governor droop under id 23.
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_AVROutDroop, Me.nmUpDown_AVROutDroop, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                                 ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                                 CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                ' Id 52 has no Case, so the soft transfer group here begins at id 53.
                Case 53
                    ' The soft transfer timer pair is filled from row 53 only.
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_SoftTransferTimer, Me.nmUpDown_SoftTransferTimer, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                                 ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                                 CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                ' Id 54 is the kW ramp. Id 55, the kVAr ramp, is a separate row with its own
                ' controls.
                Case 54
                    ' The kW ramp call uses the shared argument layout, with column 1 passed
                    ' third.
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_kWRamp, Me.nmUpDown_kWRamp, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                                 ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                                 CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                ' Id 55 is the kVAr ramp, matched by value alone.
                Case 55
                    ' The kVAr ramp pair takes its values from row 55, with no link to the kW
                    ' ramp.
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_kVArRamp, Me.nmUpDown_kVArRamp, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                            ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                            CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                ' Id 56 is the ramp on high limit. Its row is applied on its own.
                Case 56
                    ' Worked example: a row of 56, 10, 0, 100, 1 gives the ramp on high limit pair
                    ' 0, then 100, then 10, then display type 1.
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_RampOnHighLimit, Me.nmUpDown_RampOnHighLimit, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                            ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                            CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                ' Id 57 is the ramp off low limit and ends the ramp group.
                Case 57
                    ' The ramp off low limit pair takes the shared column order.
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_RampOffLowLimit, Me.nmUpDown_RampOffLowLimit, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                          ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                          CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                Case 58
                    ' The load sharing gains follow the same G, P, I, D pattern: ids 58 to 61 for
                    ' kW and 62 to 65 for kVAr. Every set uses the pair setter with the shared
                    ' argument mapping.
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_kWShareGGain, Me.nmUpDown_kWShareGGain, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                                ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                                CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                ' Id 59 is the kW share P gain.
                Case 59
                    ' The kW share P gain pair is filled from row 59, in the same way as the other
                    ' P gains.
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_kWSharePGain, Me.nmUpDown_kWSharePGain, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                                ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                                CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                Case 60
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_kWShareIGain, Me.nmUpDown_kWShareIGain, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                                ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                                CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                ' Id 61 ends the kW share gain set.
                Case 61
                    ' The kW share D gain pair takes its values from row 61 alone.
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_kWShareDGain, Me.nmUpDown_kWShareDGain, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                            ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                            CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                Case 62
                    ' The kVAr share G gain is filled independently of the kW share G gain under
                    ' id 58.
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_kVArShareGGain, Me.nmUpDown_kVArShareGGain, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                                ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                                CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                ' Id 63 is the kVAr share P gain.
                Case 63
                    ' The kVAr share P gain pair receives columns 2, 3 and 1, then column 4 as the
                    ' display type.
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_kVArSharePGain, Me.nmUpDown_kVArSharePGain, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                            ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                            CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                Case 64
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_kVArShareIGain, Me.nmUpDown_kVArShareIGain, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                           ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                           CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                ' Id 65 completes the kVAr share gain set.
                Case 65
                    ' The kVAr share D gain pair is the last load sharing control filled from the
                    ' table.
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_kVArShareDGain, Me.nmUpDown_kVArShareDGain, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                         ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                         CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                Case 78
                    ' Id 78 is listed ahead of ids 74 to 77. Its position in the list has no
                    ' effect on matching.
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_LoadManagmentInhibitDelay, Me.nmUpDown_LoadManagmentInhibitDelay, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                        ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                        CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                ' Ids 74 to 77 are the genset delayed start, quick start, delayed stop and run
                ' stop delay, each set from its own row.
                Case 74
                    ' The delayed start pair has no check against the delayed stop under id 76.
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_GensetDelayedStart, Me.nmUpDown_GensetDelayedStart, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                       ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                       CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                ' Id 75 is the genset quick start.
                Case 75
                    ' The quick start pair follows the shared column order.
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_GensetQuickStart, Me.nmUpDown_GensetQuickStart, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                                  ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                                  CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                ' Id 76 is the genset delayed stop.
                Case 76
                    ' The delayed stop pair is filled from row 76 alone.
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_GensetDelayedStop, Me.nmUpDown_GensetDelayedStop, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                               ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                               CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                ' Id 77 ends the start and stop delay group. Id 78 was already handled above.
                Case 77
                    ' The run stop delay pair takes its values from row 77 only.
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_GensetRunStopDelay, Me.nmUpDown_GensetRunStopDelay, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                               ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                               CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                ' Id 83 has no Case, so rows with it are skipped. The peak lopping entries run
                ' from 84 to 87.
                Case 84
                    ' The peak lopping maximum mains power pair is filled from row 84 and is not
                    ' compared with the start or stop powers.
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_PeakLoppingMaxMainsPower, Me.nmUpDown_PeakLoppingMaxMainsPower, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                         ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                         CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                ' Id 85 is the peak lopping start power.
                Case 85
                    ' Worked example: a row of 85, 20, 0, 1000, 1 gives the start power pair 0,
                    ' then 1000, then 20, then display type 1.
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_PeakLoppingStartPower, Me.nmUpDown_PeakLoppingStartPower, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                         ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                         CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                ' Id 86 is the peak lopping stop power, applied on its own.
                Case 86
                    ' The stop power pair takes the shared column order.
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_PeakLoppingStopPower, Me.nmUpDown_PeakLoppingStopPower, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                        ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                        CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                ' Id 87 is the peak lopping delay and closes that group.
                Case 87
                    ' The peak lopping delay pair is filled from row 87 alone.
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_PeakLoppingDelay, Me.nmUpDown_PeakLoppingDelay, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                       ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                       CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                    ' Paramètre Réseau
                Case 2
                    ' Ids 2 and 3 are the mains power rates. The Case for id 0, the genset active
                    ' power rate, sits above the genset heading, because the section comments only
                    ' mark grouping in the text.
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_MainsActivePowerRate, Me.nmUpDown_MainsActivePowerRate, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                                ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                                CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                ' Id 3 is the mains reactive power rate, set from its own row.
                Case 3
                    ' The mains reactive power rate pair follows the shared column order and has
                    ' no link to the genset reactive power rate under id 1.
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_MainsReactivePowerRate, Me.nmUpDown_MainsReactivePowerRate, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                                 ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                                 CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                'Graduated threshold
                Case 89
                    ' Id 88 has no Case. Id 89 is the first entry under the graduated threshold
                    ' heading, and it uses the ordinary pair setter, unlike id 90 right after it.
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_ExportedPower, Me.nmUpDown_ExportedPower, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                                   ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                                   CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                Case 90
                    ' Id 90 is the only parameter shown with a slider and two labels instead of a
                    ' numeric input, so it has its own setter. The four table values still follow
                    ' the slider and labels in the same column order, 2, 3, 1, 4. A change to that
                    ' mapping has to be repeated here as well.
                    Call Set_SynchParameters_ExpPowFactor(Me.TrckBr_ExpPowFactor, Me.Lbl_ExpPowFactor_Value, Me.Lbl_ExpPowFactor_Type, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                                    ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                                    CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))

                Case 100
                    ' Ids 100 to 102 appear between id 90 and id 91 in the text, but they use the
                    ' ordinary pair setter and the same argument mapping as the rest.
                    Call Set_SynchronizationParamatersGUI_Object(Me.TrckBr_MinExpPow, Me.NumUpDwn_MinExpPow, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                                ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                                CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                ' Id 101 is the exported power ramp.
                Case 101
                    ' The controls here use the TrckBr_ and NumUpDwn_ prefixes, not trcBr_ and
                    ' nmUpDown_, so a search by prefix has to cover both spellings.
                    Call Set_SynchronizationParamatersGUI_Object(Me.TrckBr_ExpPowRamp, Me.NumUpDwn_ExpPowRamp, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                                ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                                CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                ' Id 102 is the frequency barrier, the last of the 100 to 102 group.
                Case 102
                    ' Worked example: a row of 102, 1, 0, 50, 2 gives the frequency barrier pair
                    ' 0, then 50, then 1, then display type 2.
                    Call Set_SynchronizationParamatersGUI_Object(Me.TrckBr_FreqBarrier, Me.NumUpDwn_FreqBarrier, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                                ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                                CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))

                Case 91
                    ' The fixed kW gains (ids 91 to 94) and fixed power factor gains (ids 95 to
                    ' 98) are two further G, P, I, D sets, each handled one row per control pair.
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_FixedkWGGain, Me.nmUpDown_FixedkWGGain, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                                ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                                CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                ' Id 92 is the fixed kW P gain.
                Case 92
                    ' The fixed kW P gain pair is filled from row 92 only.
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_FixedkWPGain, Me.nmUpDown_FixedkWPGain, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                                ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                                CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                Case 93
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_FixedkWIGain, Me.nmUpDown_FixedkWIGain, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                                ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                                CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                ' Id 94 ends the fixed kW gain set.
                Case 94
                    ' The fixed kW D gain pair takes its values from row 94 alone.
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_FixedkWDGain, Me.nmUpDown_FixedkWDGain, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                              ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                              CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                Case 95
                    ' The fixed power factor G gain is filled independently of the fixed kW G gain
                    ' under id 91.
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_FixedPowerFactorGGain, Me.nmUpDown_FixedPowerFactorGGain, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                              ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                              CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                ' Id 96 is the fixed power factor P gain.
                Case 96
                    ' The fixed power factor P gain pair receives columns 2, 3 and 1, then column
                    ' 4 as the display type.
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_FixedPowerFactorPGain, Me.nmUpDown_FixedPowerFactorPGain, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                            ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                            CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                Case 97
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_FixedPowerFactorIGain, Me.nmUpDown_FixedPowerFactorIGain, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                           ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                           CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                ' Id 98 completes the fixed power factor gain set.
                Case 98
                    ' The fixed power factor D gain pair is set from row 98 only.
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_FixedPowerFactorDGain, Me.nmUpDown_FixedPowerFactorDGain, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                          ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                          CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                ' Ids 79 to 82 each use the pair setter for their own protection or check limit,
                ' and none of their values is compared with another.
                Case 79
                    ' The parallel check delay pair is filled from row 79 alone.
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_ParallelCheckDelay, Me.nmUpDown_ParallelCheckDelay, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                                ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                                CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                Case 80
                    ' Id 80 drives its own control pair, separate from the one for id 14 further
                    ' up. Editing one of these rows in the table does not affect the other's
                    ' controls.
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_ReversePowerLimit, Me.nmUpDown_ReversePowerLimit, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                                 ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                                 CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                ' Id 81 is the RoCoF limit.
                Case 81
                    ' The RoCoF limit pair follows the shared column order.
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_RoCoFLimit, Me.nmUpDown_RoCoFLimit, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                                 ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                                 CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                ' Id 82 is the vector shift limit, the last of the 79 to 82 group.
                Case 82
                    ' The vector shift limit pair takes its values from row 82 only.
                    Call Set_SynchronizationParamatersGUI_Object(Me.trcBr_VectorShiftLimit, Me.nmUpDown_VectorShiftLimit, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                                 ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                                 CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                Case 99
                    ' Id 99 is an option list placed among the mains protection limits. It behaves
                    ' like the other option lists, where only the presence of the row matters.
                    Call SetControlBox_SynchronizationVoltDiffChck()
                    'Paramètre Synchronisation suite
                Case 103
                    ' Ids 103 to 108 give a min, a max and a delay for speed pulses and then for
                    ' voltage pulses, each on its own row and its own control pair.
                    Call Set_SynchronizationParamatersGUI_Object(Me.TrckBr_SpeedPulseMin, Me.NumUpDwn_SpeedPulseMin, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                                 ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                                 CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                ' Id 104 is the speed pulse maximum. Nothing here checks it against the minimum
                ' under id 103.
                Case 104
                    ' The speed pulse maximum pair uses the TrckBr_ and NumUpDwn_ controls with
                    ' the shared column order.
                    Call Set_SynchronizationParamatersGUI_Object(Me.TrckBr_SpeedPulseMax, Me.NumUpDwn_SpeedPulseMax, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                                 ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                                 CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                ' Id 105 is the speed pulse delay.
                Case 105
                    ' Worked example: a row of 105, 10, 0, 500, 1 gives the speed pulse delay pair
                    ' 0, then 500, then 10, then display type 1.
                    Call Set_SynchronizationParamatersGUI_Object(Me.TrckBr_SpeedPulseDelay, Me.NumUpDwn_SpeedPulseDelay, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                                 ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                                 CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                ' Id 106 starts the voltage pulse entries, which mirror the speed pulse entries at
                ' ids three higher.
                Case 106
                    ' The voltage pulse minimum pair is filled from row 106 alone.
                    Call Set_SynchronizationParamatersGUI_Object(Me.TrckBr_VoltPulseMin, Me.NumUpDwn_VoltPulseMin, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                                 ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                                 CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                ' Id 107 is the voltage pulse maximum.
                Case 107
                    ' The voltage pulse maximum pair follows the shared column order.
                    Call Set_SynchronizationParamatersGUI_Object(Me.TrckBr_VoltPulseMax, Me.NumUpDwn_VoltPulseMax, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                                 ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                                 CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))
                ' Id 108 is the voltage pulse delay and the highest id with a Case. A row with a
                ' larger id, or a negative one, reaches End Select without a match.
                Case 108
                    ' After this call the loop moves to the next row. When the last index has been
                    ' handled, the method returns with no result and no error.
                    Call Set_SynchronizationParamatersGUI_Object(Me.TrckBr_VoltPulseDelay, Me.NumUpDwn_VoltPulseDelay, ModBusRam.D700SynchronizationParametersLimit(index, 2), _
                                                                 ModBusRam.D700SynchronizationParametersLimit(index, 3), ModBusRam.D700SynchronizationParametersLimit(index, 1), _
                                                                 CType(ModBusRam.D700SynchronizationParametersLimit(index, 4), ModBusRam.D700SynchronizationDisplayType))

            End Select
        Next
    End Sub
End Class
End Namespace
