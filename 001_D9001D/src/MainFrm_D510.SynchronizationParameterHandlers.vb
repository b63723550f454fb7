' Moves generator synchronization settings between paired slider and numeric box controls, the
' shared SynchronizationGlobalArray and the CnfgSynPrm register and bit arrays. The ModBusRam
' limit table first sets each slider's raw range and each box's scaled range. The load path then
' copies SRegParam into the array and clamps each stored value into its slider, and the save path
' rebuilds the array from the boxes and writes it back with a separate bit word. Sliders hold raw
' register integers and boxes show them scaled by display type, so the scroll and value-changed
' handlers convert in both directions, but only while AllEvntEnb is set.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Threading
Imports System.IO
Imports System.IO.File
Imports System.Math
Imports DK_MultiControls.ControlBox
Imports DK_MultiControls.SegDisplay

Namespace D9001D
Partial Public Class MainFrm_D510
    Inherits System.Windows.Forms.Form

#Region "  Synchronization configuration Parameters "
    ''' <summary>
    ''' Walks each row of the limit table, using column 0 as the parameter id and handing columns 2,
    ''' 3, 1 and 4 to the matching slider and box pair as minimum, maximum, default and display
    ''' type. Ids with no case are skipped, and id 99 fills the voltage-difference combo that the
    ''' bit word later reads by index.
    ''' </summary>
    Private Sub LoadValuesToGUI_GensetSynchronizationParameters()
        Dim BoxCntr_Limit As Int64
        ' UBound with no rank argument gives the last index of the first dimension, so the loop
        ' runs once per row of the table.
        For Ix = 0 To UBound(ModBusRam.D700SynchronizationParametersLimit)
            BoxCntr_Limit = ModBusRam.D700SynchronizationParametersLimit(Ix, 0)
            Select Case BoxCntr_Limit
                Case 14

                Case 33                                             ' Synchronization timer
                    ' The call takes minimum, maximum and then default, so the columns are passed
                    ' in the order 2, 3, 1, not in column order.
                    Set_SynchronizationParamatersGUI_Object(trcBr_SychronizationTimer, nmUpDown_SynchronizationTimer, ModBusRam.D700SynchronizationParametersLimit(Ix, 2), ModBusRam.D700SynchronizationParametersLimit(Ix, 3), ModBusRam.D700SynchronizationParametersLimit(Ix, 1), ModBusRam.D700SynchronizationParametersLimit(Ix, 4))
                Case 34                                             ' Contactor timer
                    Set_SynchronizationParamatersGUI_Object(trcBr_ContactorTimer, nmUpDown_ContactorTimer, ModBusRam.D700SynchronizationParametersLimit(Ix, 2), ModBusRam.D700SynchronizationParametersLimit(Ix, 3), ModBusRam.D700SynchronizationParametersLimit(Ix, 1), ModBusRam.D700SynchronizationParametersLimit(Ix, 4))
                Case 35
                    Set_SynchronizationParamatersGUI_Object(trcBr_MaxFrequencyDifferenc, nmUpDown_MaxFrequencyDifference, ModBusRam.D700SynchronizationParametersLimit(Ix, 2), ModBusRam.D700SynchronizationParametersLimit(Ix, 3), ModBusRam.D700SynchronizationParametersLimit(Ix, 1), ModBusRam.D700SynchronizationParametersLimit(Ix, 4))
                Case 36
                    Set_SynchronizationParamatersGUI_Object(trcBr_MaxVoltageDifference, nmUpDown_MaxVoltageDifference, ModBusRam.D700SynchronizationParametersLimit(Ix, 2), ModBusRam.D700SynchronizationParametersLimit(Ix, 3), ModBusRam.D700SynchronizationParametersLimit(Ix, 1), ModBusRam.D700SynchronizationParametersLimit(Ix, 4))
                Case 37
                    Set_SynchronizationParamatersGUI_Object(trcBr_MaxAngleDifference, nmUpDown_MaxAngleDifference, ModBusRam.D700SynchronizationParametersLimit(Ix, 2), ModBusRam.D700SynchronizationParametersLimit(Ix, 3), ModBusRam.D700SynchronizationParametersLimit(Ix, 1), ModBusRam.D700SynchronizationParametersLimit(Ix, 4))
                Case 38
                    Set_SynchronizationParamatersGUI_Object(trcBr_PhaseOfset, nmUpDown_PhaseOfset, ModBusRam.D700SynchronizationParametersLimit(Ix, 2), ModBusRam.D700SynchronizationParametersLimit(Ix, 3), ModBusRam.D700SynchronizationParametersLimit(Ix, 1), ModBusRam.D700SynchronizationParametersLimit(Ix, 4))
                Case 11     ' = SNYR_StartGenConMaxNum
                    SetControlBox_MutliGensetStartUpOption()
                Case 31     ' =SNYR_RefExcitationAction
                    SetControlBox_SynchronizationExcitationAction()
                Case 13     '= SNYR_UnderPower; '
                    SetControlBox_SynchronizationInsufficientStartupPowerAction()
                Case 15
                    SetControlBox_SynchronizationLoadManagmentMethod()
                Case 6  '= DTLR_Rate
                    SetControlBox_SynchronizationDatalinkBaudRate()
                Case 8  '= SNYR_MinGenTunedAction 
                    SetControlBox_SynchronizationMinimumGensetFailAction()
                Case 99 ' = D700 Parameter List.txt file note release D7.00  PN=99;  Voltage Differential chk
                    SetControlBox_SynchronizationVoltDiffChck()
            End Select
        Next Ix
    End Sub

    ''' <summary>
    ''' Applies one row of limits to a slider and box pair. The slider always works in raw register
    ''' units, while the box's range, value and step are the raw numbers scaled by the display type.
    ''' Example: BX01 with min 0, max 600 and default 125 gives a slider from 0 to 600 at 125 and a
    ''' box from 0.0 to 60.0 at 12.5, stepping by 0.1.
    ''' </summary>
    Private Sub Set_SynchronizationParamatersGUI_Object(ByRef trcBar As TrackBar, ByRef nmUpDown As NumericUpDown, ByVal minVal As Integer, ByVal maxVal As Integer, ByVal defVal As Integer, ByVal DisplayType As ModBusRam.D700SynchronizationDisplayType)
        ' Minimum and Maximum are set before Value because a TrackBar throws when Value falls
        ' outside its current range.
        trcBar.Minimum = minVal                                                     ' Set the minimum value of the scroll bar. 
        trcBar.Maximum = maxVal                                                     ' Set the maximum value of the scroll bar. 
        trcBar.Value = defVal                                                     ' Set the value of the scroll bar.
        Select Case DisplayType
            Case ModBusRam.D700SynchronizationDisplayType.BX1
                ' For every display type the box's range is set before its Value, because
                ' NumericUpDown rejects an out-of-range Value with an exception. Setting Value
                ' raises ValueChanged, whose handler acts only while AllEvntEnb is set.
                nmUpDown.DecimalPlaces = 0
                nmUpDown.Minimum = minVal
                nmUpDown.Maximum = maxVal
                nmUpDown.Value = defVal
                ' An Increment of 1 here, against 10 for BX10, is what the conversion helpers and
                ' handlers test to tell these two zero-decimal types apart.
                nmUpDown.Increment = 1
            Case ModBusRam.D700SynchronizationDisplayType.BX01 ' word + "." + word;
                nmUpDown.DecimalPlaces = 1
                nmUpDown.Minimum = CDec(minVal) / 10
                nmUpDown.Maximum = CDec(maxVal) / 10
                nmUpDown.Value = CDec(defVal) / 10
                nmUpDown.Increment = 0.1D
            Case ModBusRam.D700SynchronizationDisplayType.BX001
                nmUpDown.DecimalPlaces = 2
                nmUpDown.Minimum = CDec(minVal) / 100
                nmUpDown.Maximum = CDec(maxVal) / 100
                nmUpDown.Value = CDec(defVal) / 100
                nmUpDown.Increment = 0.01D
            Case ModBusRam.D700SynchronizationDisplayType.BX0001
                nmUpDown.DecimalPlaces = 3                                          ' cnf_k_factor = D730_factor / 1000
                ' With three places, raw 1250 shows as 1.250 and each step moves the box by 0.001.
                nmUpDown.Minimum = CDec(minVal) / 1000
                nmUpDown.Maximum = CDec(maxVal) / 1000
                nmUpDown.Value = CDec(defVal) / 1000
                nmUpDown.Increment = 0.001D
            ' BX10 keeps no decimal places but multiplies by 10, so raw 35 shows as 350
            ' and each box step of 10 matches one slider step.
            Case ModBusRam.D700SynchronizationDisplayType.BX10
                nmUpDown.DecimalPlaces = 0
                nmUpDown.Minimum = CDec(minVal) * 10
                nmUpDown.Maximum = CDec(maxVal) * 10
                nmUpDown.Value = CDec(defVal) * 10
                nmUpDown.Increment = 10

        End Select
    End Sub

    ''' <summary>
    ''' Pushes a raw slider value into its box, choosing the scale from the box's DecimalPlaces and,
    ''' for zero places, its Increment, rather than from a display type. Example: a one-decimal box
    ''' receiving raw 125 shows 12.5. A box with any other number of places is left unchanged.
    ''' </summary>
    Private Sub SetNumUpDown_SynchronizationValue(ByRef numUpDown As NumericUpDown, ByVal val As Integer)
        Select Case numUpDown.DecimalPlaces
            Case 0  ' Display_Int_Var, or BX10 (steps of 10), whose box shows ten times the slider
                numUpDown.Value = val * If(numUpDown.Increment = 10, 10, 1)
            Case 1  ' Display_0_0 "." Word);
                numUpDown.Value = CDec(val) / 10
            Case 2  ' Display_0_00 "." 00Word);
                numUpDown.Value = CDec(val) / 100
        End Select
    End Sub

    ''' <summary>
    ''' Does the reverse of SetNumUpDown_SynchronizationValue. It takes a box value that callers
    ''' have already divided by 10 for BX10 boxes and scales it back to raw slider units by the
    ''' decimal count. CInt rounds to the nearest integer, with halves going to even, so a Double
    ''' product that lands just beside a whole number still gives that number. Example: 1.25 on a
    ''' two-decimal box becomes 125.
    ''' </summary>
    Private Sub SetTrackBar_SynchronizationValue(ByRef trcBar As TrackBar, ByVal val As Double, ByVal decimalSpaces As Integer)
        Select Case decimalSpaces
            Case 0  ' Display_Int_Var
                trcBar.Value = CInt(val) ' Set the value of the scroll bar.
            Case 1  ' Display_0_0 "." Word);
                trcBar.Value = CInt(10 * val)
            Case 2  ' Display_0_00 "." 00Word);
                trcBar.Value = CInt(100 * val)
        End Select
    End Sub

    ''' <summary>
    ''' When the no-break-transfer tab is chosen, this selects the matching node in the
    ''' configuration tree, the first child of the ninth top-level node. Focus then moves to the
    ''' tree whichever tab was picked.
    ''' </summary>
    Private Sub TbCntrl_Synchronization_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbCntrl_Synchronization.SelectedIndexChanged
        Select Case TbCntrl_Synchronization.SelectedTab.Name
            Case TbPg_NoBrakeTransfer.Name
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(8).Nodes(0)
        End Select
        TrVw_MainConfig.Select()
    End Sub

    Private Sub SetControlBox_SynchronizationInsufficientStartupPowerAction()
    End Sub

    Private Sub SetControlBox_SynchronizationMinimumGensetFailAction()
    End Sub

    Private Sub SetControlBox_MutliGensetStartUpOption()
    End Sub

    Private Sub SetControlBox_SynchronizationExcitationAction()

    End Sub
    Private Sub SetControlBox_SynchronizationLoadManagmentMethod()
    End Sub

    Private Sub SetControlBox_SynchronizationDatalinkBaudRate()

    End Sub

    ''' <summary>
    ''' The items are cleared before being added so that repeated limit loads don't stack duplicate
    ''' entries. Item order matters because index 1 is read as setting bit &amp;H1000.
    ''' </summary>
    Private Sub SetControlBox_SynchronizationVoltDiffChck()
        cmbBx_VoltDiffChck.Items.Clear()
        cmbBx_VoltDiffChck.Items.AddRange(ModBusRam.D700_VoltDiffCheckList)
    End Sub

    ''' <summary>
    ''' Builds the synchronization bit word from the two on-screen controls, and every other bit
    ''' stays 0. Example: a ticked checkbox and the combo at index 1 give &amp;H40 Or &amp;H1000 =
    ''' &amp;H1040. LoadSynchronizationBitParametersToGUIObjects decodes the same two bits.
    ''' </summary>
    Private Function SetSynchronizationBitParametersValues() As Integer
        Dim tmpInt As Integer = 0
        If chkBx_NoBrakeTransferEnable.Checked Then                 ' No break transfer enable
            tmpInt = tmpInt Or &H40 '0x0040  //fm 54; 
        End If
        If cmbBx_VoltDiffChck.SelectedIndex = 1 Then                                ' D700_VoltDiffCheckList = New Object() {"False", "True"}
            tmpInt = tmpInt Or &H1000 ' 0x1000  //fm99
        End If
        Return tmpInt
    End Function

    ''' <summary>
    ''' Rebuilds SynchronizationGlobalArray from the six boxes in raw register units. The array is
    ''' zeroed first, so every other entry, including index 89 that holds the bit word on load,
    ''' leaves GetPageSynPrm as 0.
    ''' </summary>
    Private Sub SetSynchronizationParamatersValuesFromGUIObject()
        ' Length - 1 clears every entry, not only the 0 to 97 range that is copied out afterwards.
        For Ix = 0 To SynchronizationGlobalArray.Length - 1
            SynchronizationGlobalArray(Ix) = 0  ' Clear any default valuez who can be different that 0
        Next Ix
        SynchronizationGlobalArray(17) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_SynchronizationTimer)        ' SynchronizationTimer 
        SynchronizationGlobalArray(18) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_ContactorTimer)              ' Contactor timer
        SynchronizationGlobalArray(19) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_MaxFrequencyDifference)      ' Max frequency difference
        SynchronizationGlobalArray(20) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_MaxVoltageDifference)        ' Max voltage difference
        SynchronizationGlobalArray(21) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_MaxAngleDifference)          ' Max angle difference 
        ' The phase offset is stored with 60 added, and LoadSynchroniztionParametersToGUIObjects
        ' subtracts it again. Example: -15 on a whole-number box is stored as 45.
        SynchronizationGlobalArray(81) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_PhaseOfset) + 60              ' BOXCNTR_SynchPhaseOfsetSeting -= 60; 
    End Sub

    ''' <summary>
    ''' Converts a box value back to its raw register integer by reversing the decimal scaling and
    ''' rounding half away from zero. Examples: 12.5 on a one-decimal box gives 125, and 350 on a
    ''' BX10 box gives 35. Any exception, such as an overflow in Convert.ToInt32, is swallowed and
    ''' the result stays 0. A box with three or more decimal places matches no case and also returns
    ''' 0.
    ''' </summary>
    Private Function GetSynchronizationParameters_NmUpDown_Value(ByRef nmUpDown As NumericUpDown) As Integer
        Dim tmpInt As Integer
        Dim tmpDecimal As Decimal
        Try
            Select Case nmUpDown.DecimalPlaces
                Case 0  'ModBusRam.Display_Int_Var, or BX10 (steps of 10), whose box shows ten times the register
                    tmpDecimal = Math.Round(nmUpDown.Value / If(nmUpDown.Increment = 10, 10, 1), 0, MidpointRounding.AwayFromZero)
                    tmpInt = Convert.ToInt32(tmpDecimal)
                Case 1  ' ModBusRam.Display_0_0 "." Word);
                    tmpDecimal = Math.Round(nmUpDown.Value * 10, 0, MidpointRounding.AwayFromZero)
                    tmpInt = Convert.ToInt32(tmpDecimal)
                Case 2  ' ModBusRam.Display_0_00 "." 00Word);
                    tmpDecimal = Math.Round(nmUpDown.Value * 100, 0, MidpointRounding.AwayFromZero)
                    tmpInt = Convert.ToInt32(tmpDecimal)
            End Select
        Catch ex As Exception
        End Try
        Return tmpInt
    End Function

    ''' <summary>
    ''' This is the save path. It refreshes SynchronizationGlobalArray from the boxes, copies
    ''' entries 0 to 97 into the register array and stores the bit word separately in BitParam(0).
    ''' The refresh must run first, because the copy reads the array as it stands.
    ''' </summary>
    Private Sub GetPageSynPrm()
        SetSynchronizationParamatersValuesFromGUIObject()
        ' With the fixed bound of 97, both arrays need at least 98 entries.
        For Ix = 0 To 97
            CnfgSynPrm.SRegParam(Ix) = SynchronizationGlobalArray(Ix)
        Next Ix
        CnfgSynPrm.BitParam(0) = SetSynchronizationBitParametersValues()
    End Sub

    ''' <summary>
    ''' This is the load path, working in the opposite direction to GetPageSynPrm. Slider ranges
    ''' must already be set from the limit table, because placing the values clamps them to those
    ''' ranges.
    ''' </summary>
    Private Sub SetPageSyncConfig()
        LoadSynchroniztionParametersToGUIObjects()                                              ' download the values holded into the SynchronizationGlobalArray() to the GUI objects.
        LoadSynchronizationBitParametersToGUIObjects()                                          ' Put back the configuration into the check boxes on the screen  set BitParam()
    End Sub

    ''' <summary>
    ''' Copies registers 0 to 97 into SynchronizationGlobalArray, then places entries 17 to 21 and
    ''' 81 into their controls. Each display type is taken from column 4 of limit-table rows 33 to
    ''' 38, and the caption label text is passed along for the range warning. If the copy loop
    ''' throws, no control is updated and the error is dropped silently.
    ''' </summary>
    Private Sub LoadSynchroniztionParametersToGUIObjects()
        Try
            For Ix = 0 To 97
                SynchronizationGlobalArray(Ix) = CnfgSynPrm.SRegParam(Ix)
            Next Ix
            Set_SynchPrmGUI_Obj_Val(trcBr_SychronizationTimer, nmUpDown_SynchronizationTimer, SynchronizationGlobalArray(17),
                           ModBusRam.D700SynchronizationParametersLimit(33, 4), Label5.Text)

            Set_SynchPrmGUI_Obj_Val(trcBr_ContactorTimer, nmUpDown_ContactorTimer, SynchronizationGlobalArray(18),
                           ModBusRam.D700SynchronizationParametersLimit(34, 4), Label7.Text)

            Set_SynchPrmGUI_Obj_Val(trcBr_MaxFrequencyDifferenc, nmUpDown_MaxFrequencyDifference, SynchronizationGlobalArray(19),
                           ModBusRam.D700SynchronizationParametersLimit(35, 4), Label9.Text)

            Set_SynchPrmGUI_Obj_Val(trcBr_MaxVoltageDifference, nmUpDown_MaxVoltageDifference, SynchronizationGlobalArray(20),
                           ModBusRam.D700SynchronizationParametersLimit(36, 4), Label11.Text)

            Set_SynchPrmGUI_Obj_Val(trcBr_MaxAngleDifference, nmUpDown_MaxAngleDifference, SynchronizationGlobalArray(21),
                           ModBusRam.D700SynchronizationParametersLimit(37, 4), Label13.Text)

            ' Subtracting 60 reverses the offset added on save, so a stored 60 loads as 0.
            Set_SynchPrmGUI_Obj_Val(trcBr_PhaseOfset, nmUpDown_PhaseOfset, SynchronizationGlobalArray(81) - 60,
                           ModBusRam.D700SynchronizationParametersLimit(38, 4), Label15.Text)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Decodes BitParam(0) into the controls. Everything is reset first because each test can only
    ''' switch a control on; without the reset, a bit that is 0 would leave the earlier state
    ''' showing. Example: &amp;H1040 ticks the checkbox and selects index 1, while &amp;H40 alone
    ''' ticks the checkbox and leaves the combo at 0. The word is also kept in
    ''' SynchronizationGlobalArray(89).
    ''' </summary>
    Private Sub LoadSynchronizationBitParametersToGUIObjects()
        Try
            ' If the combo is still empty, setting index 0 inside the reset throws, and the catch
            ' then skips both bit tests.
            SynchronizationClearAllCheckBoxes()
            SynchronizationGlobalArray(89) = CnfgSynPrm.BitParam(0)
            If (SynchronizationGlobalArray(89) And &H40) > 0 Then chkBx_NoBrakeTransferEnable.Checked = True ' Enable no break transfer
            ' Selecting index 1 needs at least two combo items. With fewer items the assignment
            ' throws and the catch below drops it.
            If (SynchronizationGlobalArray(89) And &H1000) > 0 Then cmbBx_VoltDiffChck.SelectedIndex = 1  'False = 0; True = 1
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Index 0 is the combo entry that leaves bit &amp;H1000 clear when the word is rebuilt.
    ''' </summary>
    Private Sub SynchronizationClearAllCheckBoxes()
        chkBx_NoBrakeTransferEnable.Checked = False
        cmbBx_VoltDiffChck.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Enables or disables the no-break-transfer frame for a device type code. The enable and
    ''' disable helpers each touch only that one frame, so every listed code ends with the frame
    ''' enabled, and a code that isn't listed leaves it as it was.
    ''' </summary>
    Private Sub SynchronizationPagesEnabledByDeviceType(ByVal devTypeInfo As UShort)
        Select Case devTypeInfo
            Case 54528                      ' D510/00
                SynchronizationParametersDisableAllFrames()
                GrBxCnt_NoBrakeTransfer_Frame.Enabled = True
            Case 55040                      ' D512/00
                SynchronizationParametersEnableAllFrames()
            Case 54597                      ' D510/00
                SynchronizationParametersEnableAllFrames()
            Case 54537                      ' D510/00
                SynchronizationParametersEnableAllFrames()
        End Select
    End Sub

    Private Sub SynchronizationParametersEnableAllFrames()
        GrBxCnt_NoBrakeTransfer_Frame.Enabled = True
    End Sub

    Private Sub SynchronizationParametersDisableAllFrames()
        GrBxCnt_NoBrakeTransfer_Frame.Enabled = False
    End Sub

    ''' <summary>
    ''' Places one stored raw value into a slider and box pair, first clamping it to the slider's
    ''' current range so that neither control rejects it. If clamping happens, a localized warning
    ''' built from the caption and languageDict messages reports the value the box actually shows.
    ''' Example: a slider range of 0 to 600, a stored 750 and BX01 give a slider at 600, a box at
    ''' 60.0 and a warning. Exceptions are shown in a message box instead of propagating.
    ''' </summary>
    Private Sub Set_SynchPrmGUI_Obj_Val(ByRef trcBar As TrackBar, ByRef nmUpDown As NumericUpDown, ByVal defVal As Integer, ByVal DisplayType As ModBusRam.D700SynchronizationDisplayType, Optional ByVal LblText As String = "")
        Try
            Dim msgBoxFlg As Boolean = False
            Dim msgBoxInt As Integer = defVal
            If msgBoxInt < trcBar.Minimum Then
                msgBoxInt = trcBar.Minimum
                msgBoxFlg = True
            ElseIf msgBoxInt > trcBar.Maximum Then
                msgBoxInt = trcBar.Maximum
                msgBoxFlg = True
            End If
            trcBar.Value = msgBoxInt                                                     ' Set the value of the scroll bar.

            Select Case DisplayType
                Case ModBusRam.D700SynchronizationDisplayType.BX10
                    nmUpDown.Value = CDec(msgBoxInt) * 10
                Case ModBusRam.D700SynchronizationDisplayType.BX1
                    nmUpDown.Value = msgBoxInt
                Case ModBusRam.D700SynchronizationDisplayType.BX01
                    ' CDec before dividing makes this Decimal division, so 125 / 10 gives exactly
                    ' 12.5; dividing Integer by Integer in VB would go through Double.
                    nmUpDown.Value = CDec(msgBoxInt) / 10     ' cnf_k_factor = D730_factor / 10; 
                Case ModBusRam.D700SynchronizationDisplayType.BX001
                    nmUpDown.Value = CDec(msgBoxInt) / 100     ' cnf_k_factor = D730_factor / 100; 
            End Select
            If msgBoxFlg Then
                Dim MsgBoxTxt As String = LblText + " "
                MsgBoxTxt += languageDict("SetSynchPrmMsg1") + vbCrLf
                MsgBoxTxt += LblText + " "
                ' The value quoted is the box's scaled value, not the raw register number.
                MsgBoxTxt += languageDict("SetSynchPrmMsg2") + " " & CStr(nmUpDown.Value)
                MessageBox.Show(MsgBoxTxt, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

        Catch ex As Exception
            ' The message names both controls so that a failure can be traced to the exact pair.
            If True Then MessageBox.Show("Set_SynchronizationParamatersGUI_Object_Value() --> " + vbCrLf + trcBar.Name + vbCrLf + nmUpDown.Name + vbCrLf + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Sets only the box, with no clamping and no slider update. A value outside the box range
    ''' throws and is dropped, leaving the box unchanged.
    ''' </summary>
    Private Sub Set_SynchronizationParamatersGUI_Object_NmUpDown_Value(ByRef nmUpDown As NumericUpDown, ByVal defVal As Integer, ByVal DisplayType As ModBusRam.D700SynchronizationDisplayType)

        Try
            Select Case DisplayType
                Case ModBusRam.D700SynchronizationDisplayType.BX1
                    nmUpDown.Value = defVal
                Case ModBusRam.D700SynchronizationDisplayType.BX01
                    nmUpDown.Value = CDec(defVal) / 10     ' cnf_k_factor = D730_factor / 10; 
                Case ModBusRam.D700SynchronizationDisplayType.BX001
                    nmUpDown.Value = CDec(defVal) / 100     ' cnf_k_factor = D730_factor / 100; 
            End Select
        Catch ex As Exception
        End Try
    End Sub

    ' BOXCNTR_Cnfg_Eng_FuelVolumePerInputPulses -------------------------------------------
    Private Sub TrckBr_Cnfg_Eng_FuelVolumePerInputPulses_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Copies the slider value to the box one to one with no scaling, so both controls need the
        ' same range.
        If AllEvntEnb Then nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses.Value = TrckBr_Cnfg_Eng_FuelVolumePerInputPulses.Value
    End Sub

    Private Sub nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses_ValueChanged(sender As System.Object, e As System.EventArgs)
        If AllEvntEnb Then
            ' Convert.ToInt32 rounds a fractional box value to the nearest integer, with halves
            ' going to even, before it reaches the slider.
            TrckBr_Cnfg_Eng_FuelVolumePerInputPulses.Value = Convert.ToInt32(nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses.Value)
        End If

    End Sub

    ''' <summary>
    ''' Keeps the box in step with the slider for the synchronization timer, and the Scroll handlers
    ''' below follow the same pattern. Scroll fires only on user movement, not when code sets
    ''' TrackBar.Value, so the box handler's write back to this slider does not re-enter here.
    ''' </summary>
    Private Sub trcBr_SychronizationTimer_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_SychronizationTimer.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_SynchronizationTimer, trcBr_SychronizationTimer.Value)
        End If
    End Sub

    Private Sub trcBr_ContactorTimer_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_ContactorTimer.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_ContactorTimer, trcBr_ContactorTimer.Value)
        End If
    End Sub

    Private Sub trcBr_MaxFrequencyDifferenc_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_MaxFrequencyDifferenc.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_MaxFrequencyDifference, trcBr_MaxFrequencyDifferenc.Value)
        End If
    End Sub

    Private Sub trcBr_MaxVoltageDifference_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_MaxVoltageDifference.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_MaxVoltageDifference, trcBr_MaxVoltageDifference.Value)
        End If
    End Sub

    Private Sub trcBr_MaxAngleDifference_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_MaxAngleDifference.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_MaxAngleDifference, trcBr_MaxAngleDifference.Value)
        End If
    End Sub

    ''' <summary>
    ''' The +60 storage offset is not applied here; the box shows the same offset the slider holds.
    ''' </summary>
    Private Sub trcBr_PhaseOfset_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_PhaseOfset.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_PhaseOfset, trcBr_PhaseOfset.Value)
        End If
    End Sub

    ''' <summary>
    ''' Keeps the slider in step with the box. A BX10 box, recognised by its Increment of 10, is
    ''' divided by 10 first, and then SetTrackBar_SynchronizationValue rescales by the decimal
    ''' count. Example: 350 on a BX10 box becomes 35 on the slider, and 12.5 on a one-decimal box
    ''' becomes 125.
    ''' </summary>
    Private Sub nmUpDown_SynchronizationTimer_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_SynchronizationTimer.ValueChanged
        If AllEvntEnb Then
            SetTrackBar_SynchronizationValue(trcBr_SychronizationTimer, nmUpDown_SynchronizationTimer.Value / If(nmUpDown_SynchronizationTimer.Increment = 10, 10, 1), nmUpDown_SynchronizationTimer.DecimalPlaces)
        End If
    End Sub

    Private Sub nmUpDown_ContactorTimer_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_ContactorTimer.ValueChanged
        If AllEvntEnb Then
            SetTrackBar_SynchronizationValue(trcBr_ContactorTimer, nmUpDown_ContactorTimer.Value / If(nmUpDown_ContactorTimer.Increment = 10, 10, 1), nmUpDown_ContactorTimer.DecimalPlaces)
        End If
    End Sub

    Private Sub nmUpDown_MaxFrequencyDifference_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_MaxFrequencyDifference.ValueChanged
        If AllEvntEnb Then
            SetTrackBar_SynchronizationValue(trcBr_MaxFrequencyDifferenc, nmUpDown_MaxFrequencyDifference.Value / If(nmUpDown_MaxFrequencyDifference.Increment = 10, 10, 1), nmUpDown_MaxFrequencyDifference.DecimalPlaces)
        End If
    End Sub

    Private Sub nmUpDown_MaxVoltageDifference_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_MaxVoltageDifference.ValueChanged
        If AllEvntEnb Then
            SetTrackBar_SynchronizationValue(trcBr_MaxVoltageDifference, nmUpDown_MaxVoltageDifference.Value / If(nmUpDown_MaxVoltageDifference.Increment = 10, 10, 1), nmUpDown_MaxVoltageDifference.DecimalPlaces)
        End If
    End Sub

    ''' <summary>
    ''' Uses the same conversion as the synchronization timer handler, with the angle difference box
    ''' and slider.
    ''' </summary>
    Private Sub nmUpDown_MaxAngleDifference_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_MaxAngleDifference.ValueChanged
        If AllEvntEnb Then
            SetTrackBar_SynchronizationValue(trcBr_MaxAngleDifference, nmUpDown_MaxAngleDifference.Value / If(nmUpDown_MaxAngleDifference.Increment = 10, 10, 1), nmUpDown_MaxAngleDifference.DecimalPlaces)
        End If
    End Sub

#End Region
End Class
End Namespace
