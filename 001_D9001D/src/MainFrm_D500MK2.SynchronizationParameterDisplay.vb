' Fills the synchronization, load-sharing, control-loop and protection settings on this form from
' the limit table held in ModBusRam. A single method walks the table's rows and compares column 0
' of each row with the D700SynchProp enum members. For each match it hands columns 2, 3, 1 and 4
' to one of three helpers: a slider-plus-number-box setter, a number-box-only setter, or the
' ExpPowFactor setter that also takes two labels. Option boxes are refreshed by routines that take
' no arguments, and each runs only when a row with its id is met. The table must be filled before
' the method is called. Because the method writes to the form's controls, it has to run on the
' thread that owns the form.
Imports System.Runtime.InteropServices
Imports System.Data.SqlClient
Imports D9001D.ModBusRam

Namespace D9001D
Partial Public Class MainFrm_D500MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets the synchronization, load-sharing and protection controls from
    ''' ModBusRam.D700SynchronizationParametersLimit, one table row at a time. Column 0 of each row
    ''' picks the parameter, and the remaining columns go to the helper for that parameter's
    ''' controls. This method only touches a control when a row with its id is present. Any
    ''' parameter the table leaves out keeps whatever limits, scaling and display settings its
    ''' controls already had.
    ''' </summary>
    Private Sub LoadValuesToGUI_GensetSynchronizationParameters()

        ' UBound with dimension 1 gives the last row index, so the loop visits rows 0 through that
        ' index inclusive. Every slider and number-box case reads column 4, so the second
        ' dimension must reach at least index 4. A table with no rows runs no case. An array that
        ' was never assigned makes UBound raise an error instead of returning, so the table has to
        ' be read from the controller before this runs.
        For Count_Index As Integer = 0 To UBound(ModBusRam.D700SynchronizationParametersLimit, 1)

            ' Rows are matched by the id in column 0, not by their position, so the table may list
            ' parameters in any order. There is no Case Else: a row whose id matches none of these
            ' cases is skipped without notice. If two rows carry the same id, the matching control
            ' is set twice, and the later row is applied last.
            Select Case ModBusRam.D700SynchronizationParametersLimit(Count_Index, 0)

                ' VB computes the For loop's end value once, before the first pass, but it reads
                ' ModBusRam.D700SynchronizationParametersLimit afresh on every access inside the
                ' loop. The Select test expression is evaluated once per row. The Case values are
                ' then tried from top to bottom, and only the first match runs. Because every Case
                ' here names a different enum member, the order of the cases does not change which
                ' control a row reaches.
                Case ModBusRam.D700SynchProp.ReversePower
                    ' Every slider-plus-number-box case passes the row's columns in the order 2,
                    ' 3, 1, 4, not 1 to 4. For a row at index 5 that holds ReversePower, the
                    ' helper receives (5, 2), (5, 3), (5, 1) and (5, 4), in that order. The
                    ' arguments are positional, so a new case has to keep this exact order or each
                    ' value lands in the wrong parameter.
                    Set_SynchronizationParamatersGUI_Object(trcBr_ReversePower, nmUpDown_ReversePower, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                            ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))

                ' Worked example: take a three-row table whose row 1 holds SynchronizationTimer.
                ' UBound returns 2, so the loop runs for indexes 0, 1 and 2. Only at index 1 does
                ' this case fire, passing (1,2), (1,3), (1,1) and (1,4) to the helper along with
                ' trcBr_SychronizationTimer and nmUpDown_SynchronizationTimer.
                Case ModBusRam.D700SynchProp.SynchronizationTimer
                    Set_SynchronizationParamatersGUI_Object(trcBr_SychronizationTimer, nmUpDown_SynchronizationTimer, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                            ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))

                ' The contactor timer pair takes its limits only from its own row. Nothing here
                ' links it to the synchronization timer above, so the two timers show whatever
                ' unrelated ranges their rows hold.
                Case ModBusRam.D700SynchProp.ContactorTimer
                    Set_SynchronizationParamatersGUI_Object(trcBr_ContactorTimer, nmUpDown_ContactorTimer, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                            ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))

                ' The enum member and the slider are named MaxFrequencyDifferenc, and the number
                ' box is nmUpDown_MaxFrequencyDifference. The Case and the call name them
                ' directly, so renaming any of the three means editing these lines as well.
                Case ModBusRam.D700SynchProp.MaxFrequencyDifferenc
                    Set_SynchronizationParamatersGUI_Object(trcBr_MaxFrequencyDifferenc, nmUpDown_MaxFrequencyDifference, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                            ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))

                ' The slider and the number box are class instances, so the helper receives
                ' references to the form's own trcBr_MaxVoltageDifference and
                ' nmUpDown_MaxVoltageDifference, not copies. Whatever the helper sets shows on
                ' screen at once. This holds for every control passed in this Select.
                Case ModBusRam.D700SynchProp.MaxVoltageDifference
                    Set_SynchronizationParamatersGUI_Object(trcBr_MaxVoltageDifference, nmUpDown_MaxVoltageDifference, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                            ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))

                ' This method does no arithmetic on the column values. The angle pair gets the
                ' four numbers exactly as they sit in the table, so any conversion between the
                ' stored values and what the controls display happens inside the helper or is
                ' already in the table.
                Case ModBusRam.D700SynchProp.MaxAngleDifference
                    Set_SynchronizationParamatersGUI_Object(trcBr_MaxAngleDifference, nmUpDown_MaxAngleDifference, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                            ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))

                ' Column 0 holds a single id per row, so each pass of the loop runs at most one
                ' helper or routine. A table of N rows therefore causes at most N such calls, and
                ' fewer when some ids match no Case.
                Case ModBusRam.D700SynchProp.PhaseOfset
                    Set_SynchronizationParamatersGUI_Object(trcBr_PhaseOfset, nmUpDown_PhaseOfset, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                            ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))

                Case ModBusRam.D700SynchProp.DwellTimeOut
                    ' From DwellTimeOut through NumberOfMainSyncUnitsInSystem, the parameters have
                    ' only a number box and no slider. SetNumUpDown_SynchronizationProperties
                    ' therefore receives one control, followed by the same four columns in the
                    ' same 2, 3, 1, 4 order as the slider cases.
                    SetNumUpDown_SynchronizationProperties(nmUpDown_DwellTimeOut, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
 ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))

                Case ModBusRam.D700SynchProp.SystemSetpoint_GensetActivePowerSetpoint
                    ' The box for this id is nmUpDown_DatalinkAdress. Its range and settings come
                    ' from the row whose column 0 equals SystemSetpoint_GensetActivePowerSetpoint,
                    ' so to trace where that box's limits come from, search by this enum member
                    ' rather than by the control name.
                    SetNumUpDown_SynchronizationProperties(nmUpDown_DatalinkAdress, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                          ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                ' The genset-number box takes its four values from its own row. This method does
                ' not compare them with the row for NumberOfMainSyncUnitsInSystem below, so the
                ' two boxes can show ranges that disagree.
                Case ModBusRam.D700SynchProp.GensetNumber
                    SetNumUpDown_SynchronizationProperties(nmUpDown_GensetNumberInSystem, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                         ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))

                ' The priority box is set like the other box-only rows. This case neither reads
                ' nor writes anything another case uses, so its row can come before or after any
                ' other row without changing the result.
                Case ModBusRam.D700SynchProp.DeviceRunStopPriority
                    SetNumUpDown_SynchronizationProperties(nmUpDown_DeviceRunStopPriority, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                         ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))

                ' NumberOfMainSyncUnitsInSystem is the last box-only parameter in this group. To
                ' add another box-only parameter, copy one of these calls, swap in the new control
                ' and keep the 2, 3, 1, 4 column order.
                Case ModBusRam.D700SynchProp.NumberOfMainSyncUnitsInSystem
                    SetNumUpDown_SynchronizationProperties(nmUpDown_NumberOfMainSyncUnitsInSystem, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                         ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                Case ModBusRam.D700SynchProp.SystemSetpoint_MultiGensetStartUpSetting
                    ' The option-box cases call their own fill routine and pass nothing from the
                    ' row. Columns 1 to 4 of this row are ignored, and the row only decides
                    ' whether the routine runs at all. If the table has no row with this id, this
                    ' method never fills the multi-genset start-up option box.
                    SetControlBox_MutliGensetStartUpOption()
                ' Slider cases resume here. GensetActivePowerRate and the GensetReactivePowerRate
                ' case below fill separate pairs, so the active and reactive rates may receive
                ' different ranges from their own rows.
                Case ModBusRam.D700SynchProp.GensetActivePowerRate
                    Set_SynchronizationParamatersGUI_Object(trcBr_GensetActivePowerRate, nmUpDown_GensetActivePowerRate, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                           ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))


                Case ModBusRam.D700SynchProp.GensetReactivePowerRate
                    Set_SynchronizationParamatersGUI_Object(trcBr_GensetReactivePowerRate, nmUpDown_GensetReactivePowerRate, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                           ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                ' This method can be called more than once. A later call overwrites a pair such as
                ' the master change delay only when the table present at that time holds a row
                ' with its id. Otherwise the pair keeps the values from the earlier call.
                Case ModBusRam.D700SynchProp.MasterChangeDelay
                    Set_SynchronizationParamatersGUI_Object(trcBr_MasterChangeDelay, nmUpDown_MasterChangeDelay, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                                                     ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                ' This case fills the start-up power pair. The start-up option box is refreshed by
                ' the SystemSetpoint_MultiGensetStartUpSetting case above. The two are triggered
                ' by different rows, so a table can refresh one without the other.
                Case ModBusRam.D700SynchProp.MultiGensetStartUpPower
                    Set_SynchronizationParamatersGUI_Object(trcBr_MultiGensetStartUpPower, nmUpDown_MultiGensetStartUpPower, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                                                     ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                ' Each helper call runs over two source lines joined by VB's line-continuation
                ' underscore. When editing these calls, keep a space before each underscore and
                ' keep the continued line as part of the same statement, or the call will not
                ' compile.
                Case ModBusRam.D700SynchProp.DeadBusbarLimit
                    Set_SynchronizationParamatersGUI_Object(trcBr_DeadBusbarLimit, nmUpDown_DeadBusbarLimit, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                                                                                              ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))

                Case ModBusRam.D700SynchProp.SystemSetpoint_SynchronizationExcitationAction
                    ' This and the next four option boxes follow the same rule as the multi-genset
                    ' start-up box. Each routine runs once for every row carrying its id and takes
                    ' nothing from that row's columns. If the id appears twice, the routine runs
                    ' twice.
                    SetControlBox_SynchronizationExcitationAction()
                ' The routine's name does not repeat the enum member, so to find which row
                ' triggers the insufficient-startup-power box, search for
                ' SystemSetpoint_InsufficientStartupPowerAction.
                Case ModBusRam.D700SynchProp.SystemSetpoint_InsufficientStartupPowerAction
                    SetControlBox_SynchronizationInsufficientStartupPowerAction()
                ' The option routines are called with no arguments, so this method never tells
                ' them which row index triggered them or what the row's columns hold.
                Case ModBusRam.D700SynchProp.SystemSetpoint_SynchronizationLoadManagmentMethod
                    SetControlBox_SynchronizationLoadManagmentMethod()
                ' The baud-rate row refreshes only the baud-rate option box. It does not set
                ' nmUpDown_DatalinkAdress, which is filled by the
                ' SystemSetpoint_GensetActivePowerSetpoint case.
                Case ModBusRam.D700SynchProp.SystemSetpoint_DatalinkBaudRate
                    SetControlBox_SynchronizationDatalinkBaudRate()
                ' MinimumGensetFailAction is the last of the five option routines grouped above.
                ' To add another option box, add its Case and its call; there are no columns to
                ' pass.
                Case ModBusRam.D700SynchProp.SystemSetpoint_MinimumGensetFailAction
                    SetControlBox_SynchronizationMinimumGensetFailAction()
                Case ModBusRam.D700SynchProp.PhaseGlobalGain
                    ' Each gain term of each loop is a separate row with its own slider and number
                    ' box. The terms of one loop get their limits independently of each other. A
                    ' table that lists only some terms of a loop leaves the controls for the
                    ' missing terms as they were.
                    Set_SynchronizationParamatersGUI_Object(trcBr_PhaseGlobalGain, nmUpDown_PhaseGlobalGain, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                                                   ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                ' PhasePGain fills only trcBr_PhasePGain and nmUpDown_PhasePGain. This method does
                ' not combine the global gain row with this one, so the P-gain range shown is
                ' exactly what its own row gives.
                Case ModBusRam.D700SynchProp.PhasePGain
                    Set_SynchronizationParamatersGUI_Object(trcBr_PhasePGain, nmUpDown_PhasePGain, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                                                   ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                Case ModBusRam.D700SynchProp.PhaseIGain
                    Set_SynchronizationParamatersGUI_Object(trcBr_PhaseIGain, nmUpDown_PhaseIGain, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                                                   ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                Case ModBusRam.D700SynchProp.PhaseDGain
                    Set_SynchronizationParamatersGUI_Object(trcBr_PhaseDGain, nmUpDown_PhaseDGain, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                                                   ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                ' The frequency loop's gain rows start here. Each of the four uses the same helper
                ' and column order as the phase loop but its own controls, so the frequency and
                ' phase gains stay apart even when the table gives them equal values.
                Case ModBusRam.D700SynchProp.FrequencyGGain
                    Set_SynchronizationParamatersGUI_Object(trcBr_FrequencyGGain, nmUpDown_FrequencyGGain, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                                                   ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                Case ModBusRam.D700SynchProp.FrequencyPGain
                    Set_SynchronizationParamatersGUI_Object(trcBr_FrequencyPGain, nmUpDown_FrequencyPGain, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                                                   ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                Case ModBusRam.D700SynchProp.FrequencyDGain
                    Set_SynchronizationParamatersGUI_Object(trcBr_FrequencyDGain, nmUpDown_FrequencyDGain, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                                                   ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                Case ModBusRam.D700SynchProp.FrequencyIGain
                    Set_SynchronizationParamatersGUI_Object(trcBr_FrequencyIGain, nmUpDown_FrequencyIGain, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                                                   ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                ' The voltage loop's four gain rows follow, listed G, P, I, D as in the phase
                ' loop. Each row fills its own trcBr_ and nmUpDown_ pair.
                Case ModBusRam.D700SynchProp.VoltageGGain
                    Set_SynchronizationParamatersGUI_Object(trcBr_VoltageGGain, nmUpDown_VoltageGGain, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                                                 ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))

                Case ModBusRam.D700SynchProp.VoltagePGain
                    Set_SynchronizationParamatersGUI_Object(trcBr_VoltagePGain, nmUpDown_VoltagePGain, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                                                 ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                Case ModBusRam.D700SynchProp.VoltageIGain
                    Set_SynchronizationParamatersGUI_Object(trcBr_VoltageIGain, nmUpDown_VoltageIGain, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                                                 ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))

                Case ModBusRam.D700SynchProp.VoltageDGain
                    Set_SynchronizationParamatersGUI_Object(trcBr_VoltageDGain, nmUpDown_VoltageDGain, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                                                 ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                ' The nominal-frequency and nominal-voltage loops each have four gain rows and
                ' controls of their own, separate from the frequency and voltage loops above. For
                ' example, a FrequencyPGain row never reaches the NominalFrequencyPGain pair, and
                ' a NominalFrequencyPGain row never reaches the FrequencyPGain pair.
                Case ModBusRam.D700SynchProp.NominalFrequencyGGain
                    Set_SynchronizationParamatersGUI_Object(trcBr_NominalFrequencyGGain, nmUpDown_NominalFrequencyGGain, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                                                 ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                Case ModBusRam.D700SynchProp.NominalFrequencyPGain
                    Set_SynchronizationParamatersGUI_Object(trcBr_NominalFrequencyPGain, nmUpDown_NominalFrequencyPGain, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                                                 ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                Case ModBusRam.D700SynchProp.NominalFrequencyIGain
                    Set_SynchronizationParamatersGUI_Object(trcBr_NominalFrequencyIGain, nmUpDown_NominalFrequencyIGain, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                                                 ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))

                Case ModBusRam.D700SynchProp.NominalFrequencyDGain
                    Set_SynchronizationParamatersGUI_Object(trcBr_NominalFrequencyDGain, nmUpDown_NominalFrequencyDGain, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                                                 ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                Case ModBusRam.D700SynchProp.NominalVoltageGGain
                    Set_SynchronizationParamatersGUI_Object(trcBr_NominalVoltageGGain, nmUpDown_NominalVoltageGGain, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                                                 ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                Case ModBusRam.D700SynchProp.NominalVoltagePGain
                    Set_SynchronizationParamatersGUI_Object(trcBr_NominalVoltagePGain, nmUpDown_NominalVoltagePGain, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                                                                                                                                                  ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                Case ModBusRam.D700SynchProp.NominalVoltageIGain
                    Set_SynchronizationParamatersGUI_Object(trcBr_NominalVoltageIGain, nmUpDown_NominalVoltageIGain, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                                                 ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))

                Case ModBusRam.D700SynchProp.NominalVoltageDGain
                    Set_SynchronizationParamatersGUI_Object(trcBr_NominalVoltageDGain, nmUpDown_NominalVoltageDGain, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                                                 ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))

                Case ModBusRam.D700SynchProp.GovernorOutLowLimit
                    ' The governor output low limit, high limit, rest point and droop each come
                    ' from their own row. Each range is applied exactly as the table gives it. No
                    ' range here is derived from another, and no range is compared with another.
                    Set_SynchronizationParamatersGUI_Object(trcBr_GovernorOutLowLimit, nmUpDown_GovernorOutLowLimit, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                                      ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                Case ModBusRam.D700SynchProp.GovernorOutHighLimit
                    Set_SynchronizationParamatersGUI_Object(trcBr_GovernorOutHighLimit, nmUpDown_GovernorOutHighLimit, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                              ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                Case ModBusRam.D700SynchProp.GovernorOutRestPoint
                    Set_SynchronizationParamatersGUI_Object(trcBr_GovernorOutRestPoint, nmUpDown_GovernorOutRestPoint, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                              ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                Case ModBusRam.D700SynchProp.GovernorOutDroop
                    Set_SynchronizationParamatersGUI_Object(trcBr_GovernorOutDroop, nmUpDown_GovernorOutDroop, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                             ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                Case ModBusRam.D700SynchProp.AVROutLowLimit
                    ' The AVR output settings follow the same pattern as the governor ones. There
                    ' are four independent rows, each filling its own slider and number box.
                    Set_SynchronizationParamatersGUI_Object(trcBr_AVROutLowLimit, nmUpDown_AVROutLowLimit, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                            ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                Case ModBusRam.D700SynchProp.AVROutHighLimit
                    Set_SynchronizationParamatersGUI_Object(trcBr_AVROutHighLimit, nmUpDown_AVROutHighLimit, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                                       ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                Case ModBusRam.D700SynchProp.AVROutRestPoint
                    Set_SynchronizationParamatersGUI_Object(trcBr_AVROutRestPoint, nmUpDown_AVROutRestPoint, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                                      ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                Case ModBusRam.D700SynchProp.AVROutDroop
                    Set_SynchronizationParamatersGUI_Object(trcBr_AVROutDroop, nmUpDown_AVROutDroop, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                                       ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                ' The soft-transfer timer sits between the AVR and ramp groups but uses the same
                ' slider-and-box helper. Its row is independent of both groups.
                Case ModBusRam.D700SynchProp.SoftTransferTimer
                    Set_SynchronizationParamatersGUI_Object(trcBr_SoftTransferTimer, nmUpDown_SoftTransferTimer, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                                      ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                Case ModBusRam.D700SynchProp.kWRamp
                    ' The kW and kVAr ramps and the ramp on/off limits are separate rows. A table
                    ' that lacks one of them leaves only that parameter's controls untouched.
                    Set_SynchronizationParamatersGUI_Object(trcBr_kWRamp, nmUpDown_kWRamp, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                             ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                Case ModBusRam.D700SynchProp.kVArRamp
                    Set_SynchronizationParamatersGUI_Object(trcBr_kVArRamp, nmUpDown_kVArRamp, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                             ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                Case ModBusRam.D700SynchProp.RampOnHighLimit
                    Set_SynchronizationParamatersGUI_Object(trcBr_RampOnHighLimit, nmUpDown_RampOnHighLimit, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                             ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                Case ModBusRam.D700SynchProp.RampOffLowLimit
                    Set_SynchronizationParamatersGUI_Object(trcBr_RampOffLowLimit, nmUpDown_RampOffLowLimit, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                          ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                Case ModBusRam.D700SynchProp.kWShareGGain
                    ' The kW-share and kVAr-share gain terms are one row per term, just like the
                    ' loop gains above. Each row fills only its own slider and number box.
                    Set_SynchronizationParamatersGUI_Object(trcBr_kWShareGGain, nmUpDown_kWShareGGain, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                          ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                Case ModBusRam.D700SynchProp.kWSharePGain
                    Set_SynchronizationParamatersGUI_Object(trcBr_kWSharePGain, nmUpDown_kWSharePGain, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                          ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                Case ModBusRam.D700SynchProp.kWShareIGain
                    Set_SynchronizationParamatersGUI_Object(trcBr_kWShareIGain, nmUpDown_kWShareIGain, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                          ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                Case ModBusRam.D700SynchProp.kWShareDGain
                    Set_SynchronizationParamatersGUI_Object(trcBr_kWShareDGain, nmUpDown_kWShareDGain, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                          ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                ' The kVAr-share terms start here and mirror the kW-share ones: four rows feeding
                ' four pairs. The kW and kVAr sets share no controls.
                Case ModBusRam.D700SynchProp.kVArShareGGain
                    Set_SynchronizationParamatersGUI_Object(trcBr_kVArShareGGain, nmUpDown_kVArShareGGain, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                            ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                Case ModBusRam.D700SynchProp.kVArSharePGain
                    Set_SynchronizationParamatersGUI_Object(trcBr_kVArSharePGain, nmUpDown_kVArSharePGain, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                            ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                Case ModBusRam.D700SynchProp.kVArShareIGain
                    Set_SynchronizationParamatersGUI_Object(trcBr_kVArShareIGain, nmUpDown_kVArShareIGain, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                            ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                Case ModBusRam.D700SynchProp.kVArShareDGain
                    Set_SynchronizationParamatersGUI_Object(trcBr_kVArShareDGain, nmUpDown_kVArShareDGain, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                            ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                ' The load-management inhibit delay and the four genset start, stop and run/stop
                ' timing rows below are plain slider-and-box pairs. Each is filled from its own
                ' row, in whatever order those rows appear in the table.
                Case ModBusRam.D700SynchProp.LoadManagmentInhibitDelay
                    Set_SynchronizationParamatersGUI_Object(trcBr_LoadManagmentInhibitDelay, nmUpDown_LoadManagmentInhibitDelay, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                            ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                Case ModBusRam.D700SynchProp.GensetDelayedStart
                    Set_SynchronizationParamatersGUI_Object(trcBr_GensetDelayedStart, nmUpDown_GensetDelayedStart, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                            ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                ' The quick-start pair is filled separately from the delayed-start pair above. The
                ' two need not receive related ranges, and this method does not compare them.
                Case ModBusRam.D700SynchProp.GensetQuickStart
                    Set_SynchronizationParamatersGUI_Object(trcBr_GensetQuickStart, nmUpDown_GensetQuickStart, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                            ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                Case ModBusRam.D700SynchProp.GensetDelayedStop
                    Set_SynchronizationParamatersGUI_Object(trcBr_GensetDelayedStop, nmUpDown_GensetDelayedStop, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                            ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                Case ModBusRam.D700SynchProp.GensetRunStopDelay
                    Set_SynchronizationParamatersGUI_Object(trcBr_GensetRunStopDelay, nmUpDown_GensetRunStopDelay, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                           ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                Case ModBusRam.D700SynchProp.PeakLoppingMaxMainsPower
                    ' The peak-lopping maximum mains power, start power, stop power and delay are
                    ' separate rows. The start and stop power ranges are set independently of each
                    ' other from their own rows.
                    Set_SynchronizationParamatersGUI_Object(trcBr_PeakLoppingMaxMainsPower, nmUpDown_PeakLoppingMaxMainsPower, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                                                           ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                Case ModBusRam.D700SynchProp.PeakLoppingStartPower
                    Set_SynchronizationParamatersGUI_Object(trcBr_PeakLoppingStartPower, nmUpDown_PeakLoppingStartPower, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                                      ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                Case ModBusRam.D700SynchProp.PeakLoppingStopPower
                    Set_SynchronizationParamatersGUI_Object(trcBr_PeakLoppingStopPower, nmUpDown_PeakLoppingStopPower, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                          ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                Case ModBusRam.D700SynchProp.PeakLoppingDelay
                    Set_SynchronizationParamatersGUI_Object(trcBr_PeakLoppingDelay, nmUpDown_PeakLoppingDelay, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                          ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                ' The mains active and reactive power rate pairs are separate from the genset
                ' power rate pairs filled earlier. A GensetActivePowerRate row never sets
                ' trcBr_MainsActivePowerRate, and a MainsActivePowerRate row never sets the genset
                ' pair.
                Case ModBusRam.D700SynchProp.MainsActivePowerRate
                    Set_SynchronizationParamatersGUI_Object(trcBr_MainsActivePowerRate, nmUpDown_MainsActivePowerRate, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                         ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                Case ModBusRam.D700SynchProp.MainsReactivePowerRate
                    Set_SynchronizationParamatersGUI_Object(trcBr_MainsReactivePowerRate, nmUpDown_MainsReactivePowerRate, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                            ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                ' The exported-power pair is a regular slider and box. It is filled independently
                ' of the ExpPowFactor, MinExpPow and ExpPowRamp rows that follow.
                Case ModBusRam.D700SynchProp.ExportedPower
                    Set_SynchronizationParamatersGUI_Object(trcBr_ExportedPower, nmUpDown_ExportedPower, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                                    ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                Case ModBusRam.D700SynchProp.ExpPowFactor
                    ' ExpPowFactor is the one parameter here shown with a slider and two labels
                    ' instead of a number box. Set_SynchParameters_ExpPowFactor receives the
                    ' slider, the value label and the type label, then the four columns in the
                    ' usual 2, 3, 1, 4 order.
                    Set_SynchParameters_ExpPowFactor(TrckBr_ExpPowFactor, Lbl_ExpPowFactor_Value, Lbl_ExpPowFactor_Type, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                                      ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                Case ModBusRam.D700SynchProp.MinExpPow
                    ' MinExpPow, ExpPowRamp and FreqBarrier use controls named with the TrckBr_
                    ' and NumUpDwn_ prefixes instead of trcBr_ and nmUpDown_. They still go
                    ' through Set_SynchronizationParamatersGUI_Object with the same column order,
                    ' so the different prefix changes nothing in how they are filled.
                    Set_SynchronizationParamatersGUI_Object(TrckBr_MinExpPow, NumUpDwn_MinExpPow, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                            ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                Case ModBusRam.D700SynchProp.ExpPowRamp
                    Set_SynchronizationParamatersGUI_Object(TrckBr_ExpPowRamp, NumUpDwn_ExpPowRamp, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                               ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                Case ModBusRam.D700SynchProp.FreqBarrier
                    Set_SynchronizationParamatersGUI_Object(TrckBr_FreqBarrier, NumUpDwn_FreqBarrier, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                             ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                Case ModBusRam.D700SynchProp.FixedkWGGain
                    ' The fixed-kW and fixed power-factor gain terms are again one row per term.
                    ' The kW and power-factor sets do not share rows or controls.
                    Set_SynchronizationParamatersGUI_Object(trcBr_FixedkWGGain, nmUpDown_FixedkWGGain, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                           ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                Case ModBusRam.D700SynchProp.FixedkWPGain
                    Set_SynchronizationParamatersGUI_Object(trcBr_FixedkWPGain, nmUpDown_FixedkWPGain, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                           ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                Case ModBusRam.D700SynchProp.FixedkWIGain
                    Set_SynchronizationParamatersGUI_Object(trcBr_FixedkWIGain, nmUpDown_FixedkWIGain, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                           ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                Case ModBusRam.D700SynchProp.FixedkWDGain
                    Set_SynchronizationParamatersGUI_Object(trcBr_FixedkWDGain, nmUpDown_FixedkWDGain, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                           ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                Case ModBusRam.D700SynchProp.FixedPowerFactorGGain
                    Set_SynchronizationParamatersGUI_Object(trcBr_FixedPowerFactorGGain, nmUpDown_FixedPowerFactorGGain, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                          ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                Case ModBusRam.D700SynchProp.FixedPowerFactorPGain
                    Set_SynchronizationParamatersGUI_Object(trcBr_FixedPowerFactorPGain, nmUpDown_FixedPowerFactorPGain, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                          ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                Case ModBusRam.D700SynchProp.FixedPowerFactorIGain
                    Set_SynchronizationParamatersGUI_Object(trcBr_FixedPowerFactorIGain, nmUpDown_FixedPowerFactorIGain, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                          ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                Case ModBusRam.D700SynchProp.FixedPowerFactorDGain
                    Set_SynchronizationParamatersGUI_Object(trcBr_FixedPowerFactorDGain, nmUpDown_FixedPowerFactorDGain, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                          ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                ' The parallel-check delay pair takes its four values from its own row, with the
                ' same column order as every other slider case.
                Case ModBusRam.D700SynchProp.ParallelCheckDelay
                    Set_SynchronizationParamatersGUI_Object(trcBr_ParallelCheckDelay, nmUpDown_ParallelCheckDelay, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                         ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                Case ModBusRam.D700SynchProp.ReversePowerLimit
                    ' ReversePowerLimit is a different id from ReversePower at the top of this
                    ' Select, and it fills a different pair of controls. The two enum members must
                    ' stay distinct, or one Case would take the other's rows.
                    Set_SynchronizationParamatersGUI_Object(trcBr_ReversePowerLimit, nmUpDown_ReversePowerLimit, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                         ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                ' The RoCoF and vector-shift limits use the same helper as the other protection
                ' pairs. This method passes their table values through without checking their sign
                ' or size.
                Case ModBusRam.D700SynchProp.RoCoFLimit
                    Set_SynchronizationParamatersGUI_Object(trcBr_RoCoFLimit, nmUpDown_RoCoFLimit, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                         ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                Case ModBusRam.D700SynchProp.VectorShiftLimit
                    Set_SynchronizationParamatersGUI_Object(trcBr_VectorShiftLimit, nmUpDown_VectorShiftLimit, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                         ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                Case ModBusRam.D700SynchProp.VoltageDiffCheck
                    ' VoltageDiffCheck is an option box filled by
                    ' SetControlBox_SynchronizationVoltDiffChck. Like the other option boxes, it
                    ' takes nothing from the row and only runs when a row with this id is present.
                    SetControlBox_SynchronizationVoltDiffChck()

                Case ModBusRam.D700SynchProp.SpeedPulseMin
                    ' The speed pulse and voltage pulse minimum, maximum and delay are six
                    ' separate rows. Each one maps to its own slider and number box and uses the
                    ' usual 2, 3, 1, 4 column order.
                    Set_SynchronizationParamatersGUI_Object(TrckBr_SpeedPulseMin, NumUpDwn_SpeedPulseMin, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                            ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                ' The speed-pulse maximum and the speed-pulse minimum above get their ranges from
                ' separate rows. No row or comparison here keeps the maximum's range above the
                ' minimum's.
                Case ModBusRam.D700SynchProp.SpeedPulseMax
                    Set_SynchronizationParamatersGUI_Object(TrckBr_SpeedPulseMax, NumUpDwn_SpeedPulseMax, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                            ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                Case ModBusRam.D700SynchProp.SpeedPulseDelay
                    Set_SynchronizationParamatersGUI_Object(TrckBr_SpeedPulseDelay, NumUpDwn_SpeedPulseDelay, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                                ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                Case ModBusRam.D700SynchProp.VoltPulseMin
                    Set_SynchronizationParamatersGUI_Object(TrckBr_VoltPulseMin, NumUpDwn_VoltPulseMin, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                                ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                Case ModBusRam.D700SynchProp.VoltPulseMax
                    Set_SynchronizationParamatersGUI_Object(TrckBr_VoltPulseMax, NumUpDwn_VoltPulseMax, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                                ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
                ' This is the last Case. After it the loop moves on to the next row. Once every
                ' row up to the UBound index has been tested, the method returns without any
                ' result or status, so a caller cannot tell from the call which controls were set.
                Case ModBusRam.D700SynchProp.VoltPulseDelay
                    Set_SynchronizationParamatersGUI_Object(TrckBr_VoltPulseDelay, NumUpDwn_VoltPulseDelay, ModBusRam.D700SynchronizationParametersLimit(Count_Index, 2), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 3), _
                                                                                                                                                ModBusRam.D700SynchronizationParametersLimit(Count_Index, 1), ModBusRam.D700SynchronizationParametersLimit(Count_Index, 4))
            End Select
        Next
    End Sub

End Class
End Namespace
