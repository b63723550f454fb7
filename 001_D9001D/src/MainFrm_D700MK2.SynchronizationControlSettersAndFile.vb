' Configures the synchronization pages of the main form and collects their settings into a flat
' parameter array. The setter methods give each TrackBar and NumericUpDown pair one raw integer
' range. The track bar keeps the raw integer, and the spin box shows it scaled by the display
' type, so a stored 125 appears as 12.5 or 1.25. The combo-box fillers rebuild their option lists
' from shared arrays, and the item order fixes the indices that later become flag bits.
' SynchronizationParametersToFile reads every control back into
' SynchronizationGlobalParametersFileArray, packs the flags with
' SetSynchronizationBitParametersValues, and mirrors the result into
' SynchronizationGlobalParametersFileArrayU. The controls must therefore be ranged and filled
' before it runs. A tab-change handler keeps the configuration tree's selection in step with the
' synchronization tab that is showing.
Imports System.IO.Ports
Imports Microsoft.VisualBasic
Imports System.Threading.ThreadAbortException
Imports System.Security.AccessControl
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Window
Imports System.Windows.Forms.VisualStyles
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Math

Imports DK_MultiControls
Imports D9001D.MainControlModule
Imports D9001D.ModBusRam
Imports D9001D.LogManagement
Imports D9001D.GtkControlFile
Imports D9001D.D700ControlModule1
Imports D9001D.RDS_ComModule
Imports D9001D.FileManagment
Imports D9001D.PrototypePhase2



Namespace D9001D
Partial Public Class MainFrm_D700MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets up the export power factor track bar from a raw value in thousandths and labels the
    ''' factor. Minimum and Maximum are set before Value, so the default is checked against the new
    ''' range, and a default outside it makes the TrackBar throw. The text is written to the form's
    ''' Lbl_ExpPowFactor_Value and Lbl_ExpPowFactor_Type controls.
    ''' </summary>
    Private Sub Set_SynchParameters_ExpPowFactor(ByRef trcBar As TrackBar, ByRef lblValue As Label, ByRef lblCapInd As Label, _
                                                      ByVal minVal As Integer, ByVal maxVal As Integer, ByVal defVal As Integer, ByVal DisplayType As D700SynchronizationDisplayType)


        trcBar.Minimum = minVal
        trcBar.Maximum = maxVal
        trcBar.Value = defVal

        ' Only the BX0001 case writes text, because the three Case lines above it have empty
        ' bodies and VB cases do not fall through. Example: defVal 950 divided by 1000D shows
        ' "0.950".
        Select Case DisplayType

            Case D700SynchronizationDisplayType.BX1
            Case D700SynchronizationDisplayType.BX01
            Case D700SynchronizationDisplayType.BX001
            Case D700SynchronizationDisplayType.BX0001
                Lbl_ExpPowFactor_Value.Text = String.Format("{0:0.000}", (defVal / 1000D))

        End Select


        ' A raw 1000 is a factor of exactly 1.000 and clears the type label. Values below it show
        ' the languageDict entry under key "Ind" and values above it show the entry under "Cap".
        ' For example, 950 gives the "Ind" text and 1050 gives the "Cap" text.
        Select Case defVal

            Case 1000
                Lbl_ExpPowFactor_Type.Text = ""
            Case Is < 1000
                Lbl_ExpPowFactor_Type.Text = languageDict.Item("Ind")
            Case Is > 1000
                Lbl_ExpPowFactor_Type.Text = languageDict.Item("Cap")

        End Select

    End Sub

    ''' <summary>
    ''' Pairs a track bar and a spin box over one raw integer range. The track bar always holds raw
    ''' integers, while the spin box shows them scaled by DisplayType: BX01 divides by 10, BX001 by
    ''' 100, BX0001 by 1000, and BX10 multiplies by 10. Example with BX01, min 0, max 500 and
    ''' default 125: the track bar runs 0 to 500 at 125, and the spin box runs 0.0 to 50.0 at 12.5
    ''' in steps of 0.1.
    ''' </summary>
    Private Sub Set_SynchronizationParamatersGUI_Object(ByRef trcBar As TrackBar, ByRef nmUpDown As NumericUpDown, _
                                                        ByVal minVal As Integer, ByVal maxVal As Integer, _
                                                        ByVal defVal As Integer, ByVal DisplayType As D700SynchronizationDisplayType)

        ' The same order applies as in the spin-box cases below: limits first, then Value. defVal
        ' must therefore lie within minVal to maxVal or the TrackBar throws.
        trcBar.Minimum = minVal
        trcBar.Maximum = maxVal
        trcBar.Value = defVal

        ' Each case sets Minimum and Maximum before Value, so the scaled default is validated
        ' against the new limits, and one outside them makes NumericUpDown throw. Dividing by a
        ' Decimal literal keeps the scaled value exact, so 125 / 10D is exactly 12.5. Any
        ' DisplayType without a case leaves the spin box untouched.
        Select Case DisplayType

            Case D700SynchronizationDisplayType.BX1
                nmUpDown.DecimalPlaces = 0
                nmUpDown.Minimum = minVal
                nmUpDown.Maximum = maxVal
                nmUpDown.Value = defVal
                nmUpDown.Increment = 1

            Case D700SynchronizationDisplayType.BX01
                nmUpDown.DecimalPlaces = 1
                nmUpDown.Minimum = minVal / 10D
                nmUpDown.Maximum = maxVal / 10D
                nmUpDown.Value = defVal / 10D
                nmUpDown.Increment = 0.1


            Case D700SynchronizationDisplayType.BX001
                nmUpDown.DecimalPlaces = 2
                nmUpDown.Minimum = minVal / 100D
                nmUpDown.Maximum = maxVal / 100D
                nmUpDown.Value = defVal / 100D
                nmUpDown.Increment = 0.01


            Case D700SynchronizationDisplayType.BX0001
                nmUpDown.DecimalPlaces = 3
                nmUpDown.Minimum = minVal / 1000D
                nmUpDown.Maximum = maxVal / 1000D
                nmUpDown.Value = defVal / 1000D
                nmUpDown.Increment = 0.001

            ' BX10 scales up instead of down: a raw 25 shows as 250, and the arrows move by 10, so
            ' each arrow step is one raw unit.
            Case D700SynchronizationDisplayType.BX10
                nmUpDown.DecimalPlaces = 0
                nmUpDown.Minimum = minVal * 10D
                nmUpDown.Maximum = maxVal * 10D
                nmUpDown.Value = defVal * 10D
                nmUpDown.Increment = 10

        End Select

    End Sub

    ''' <summary>
    ''' Set the maximum,minimum and value of the passed Universal DK Numberic UpDown Control for the Synchronization Parameter 
    ''' </summary>
    ''' <param name="nmUpDown"></param>
    ''' <param name="minVal"></param>
    ''' <param name="maxVal"></param>
    ''' <param name="defVal"></param>
    ''' <param name="DisplayType"></param>
    ''' <remarks></remarks>
    Private Sub SetNumUpDown_SynchronizationProperties(ByRef nmUpDown As NumericUpDown, _
                                                        ByVal minVal As Integer, ByVal maxVal As Integer, _
                                                        ByVal defVal As Integer, ByVal DisplayType As D700SynchronizationDisplayType)

        ' Uses the same scaling as Set_SynchronizationParamatersGUI_Object, but for the spin box
        ' alone and only for BX1, BX01 and BX001. Any other DisplayType leaves the control as it
        ' was. The DecimalPlaces set here is what SetNumUpDown_SynchronizationValue later reads to
        ' choose its divisor.
        Select Case DisplayType

            Case D700SynchronizationDisplayType.BX1
                nmUpDown.DecimalPlaces = 0
                nmUpDown.Minimum = minVal
                nmUpDown.Maximum = maxVal
                nmUpDown.Value = defVal
                nmUpDown.Increment = 1

            Case D700SynchronizationDisplayType.BX01
                nmUpDown.DecimalPlaces = 1
                nmUpDown.Minimum = minVal / 10D
                nmUpDown.Maximum = maxVal / 10D
                nmUpDown.Value = defVal / 10D
                nmUpDown.Increment = 0.1

            Case D700SynchronizationDisplayType.BX001
                nmUpDown.DecimalPlaces = 2
                nmUpDown.Minimum = minVal / 100D
                nmUpDown.Maximum = maxVal / 100D
                nmUpDown.Value = defVal / 100D
                nmUpDown.Increment = 0.01

        End Select

    End Sub

    ''' <summary>
    ''' Set the value of the passed Universal DK NumericUpDown Control for the Synchronization Parameter according to the DecimalPlace Attribute of the NumericUpDown Control
    ''' </summary>
    ''' <param name="numUpDown"></param>
    ''' <param name="val"></param>
    ''' <remarks></remarks>
    Private Sub SetNumUpDown_SynchronizationValue(ByRef numUpDown As NumericUpDown, ByVal val As Integer)

        ' DecimalPlaces acts as the scale, so it must already have been set by one of the range
        ' setters. Example: a raw 1234 on a two-place box becomes 12.34. Any other DecimalPlaces
        ' leaves Value unchanged, and a scaled value outside Minimum to Maximum makes the control
        ' throw.
        Select Case numUpDown.DecimalPlaces

            Case 0
                numUpDown.Value = val

            Case 1
                numUpDown.Value = val / 10D

            Case 2
                numUpDown.Value = val / 100D

        End Select

    End Sub

    ''' <summary>
    ''' Set the value of the passed Universal DK TrackBar Control for the Synchronization Parameter according to the parameter DecimalSpaces
    ''' </summary>
    ''' <param name="trcBar"></param>
    ''' <param name="val"></param>
    ''' <param name="decimalSpaces"></param>
    ''' <remarks></remarks>
    Private Sub SetTrackBar_SynchronizationValue(ByRef trcBar As TrackBar, ByVal val As Double, ByVal decimalSpaces As Integer)

        ' Turns a scaled spin-box value back into the raw integer the track bar holds, the reverse
        ' of SetNumUpDown_SynchronizationValue. Assigning the Double to the Integer Value property
        ' rounds to the nearest whole number, which absorbs binary error. For example, 12.3 with
        ' one decimal space gives 123.00000000000001 and stores 123. A result outside the track
        ' bar range throws, and other decimalSpaces values change nothing.
        Select Case decimalSpaces

            Case 0
                trcBar.Value = val

            Case 1
                trcBar.Value = 10.0# * val

            Case 2
                trcBar.Value = 100.0# * val

        End Select

    End Sub


    ''' <summary>
    ''' Select the specific Node in the TreeView TrVw_MainConfig according to the Current Tab Control in the TbCntrl_Synchronization
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TbCntrl_Synchronization_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbCntrl_Synchronization.SelectedIndexChanged

        ' Maps each synchronization tab, matched by name, to a fixed child of the root node at
        ' index 8, Nodes(0) to Nodes(9) in the order listed. Reordering those children, or
        ' inserting a root node before index 8, would select the wrong entry. A tab not listed
        ' keeps the current selection.
        Select Case TbCntrl_Synchronization.SelectedTab.Name

            Case TbPg_NoBrakeTransfer.Name
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(8).Nodes(0)

            Case TbPg_SynchronizationOptions.Name
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(8).Nodes(1)

            Case TbPg_GainOptions.Name
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(8).Nodes(2)

            Case TbPg_AnalogOutputs.Name
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(8).Nodes(3)

            Case TbPg_SoftTransfer.Name
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(8).Nodes(4)

            Case TbPg_LoadSharing.Name
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(8).Nodes(5)

            Case TbPg_PeakLopping.Name
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(8).Nodes(6)

            Case TbPg_PowerExport.Name
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(8).Nodes(7)

            Case TbPg_G59Protections.Name
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(8).Nodes(8)

            Case TbPg_UpDownPlsOutput.Name
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(8).Nodes(9)

        End Select

        ' With the TreeView's default HideSelection, a selected node is highlighted only while the
        ' tree has focus, so this call makes the new selection show. It runs even when no tab
        ' matched.
        TrVw_MainConfig.Select()


    End Sub

    ''' <summary>
    ''' Clear the Items of the cmbBx_InsufficientStartupPowerAction Control Box and Add the Insufficient Start Up Power Action Possible Actions from the Array D700_InsufficientStartupPowerActionList
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetControlBox_SynchronizationInsufficientStartupPowerAction()

        ' Clearing first stops repeated calls from duplicating items and drops any current
        ' selection, so SelectedIndex reads -1 until an item is chosen again. Items are added in
        ' array order, which fixes the index each option gets.
        Me.cmbBx_InsufficientStartupPowerAction.Items.Clear()

        For Each InsufficientStartupPowerAction As String In D700_InsufficientStartupPowerActionList

            Me.cmbBx_InsufficientStartupPowerAction.Items.Add(InsufficientStartupPowerAction)

        Next

    End Sub

    ''' <summary>
    ''' Clear the Items of the cmbBx_MinimumGensetFailAction Control Box and Add the Minimum Genset Fail Action Possible Actions from the Array D700_MinimumGensetFailActionList
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetControlBox_SynchronizationMinimumGensetFailAction()

        ' This uses the same rebuild pattern: each string's position in
        ' D700_MinimumGensetFailActionList becomes its item index.
        Me.cmbBx_MinimumGensetFailAction.Items.Clear()

        For Each MinimumGensetFailAction As String In D700_MinimumGensetFailActionList

            Me.cmbBx_MinimumGensetFailAction.Items.Add(MinimumGensetFailAction)

        Next

    End Sub

    ''' <summary>
    ''' Clear the Items of the cmbBx_MultiGensetStartUpOption Control Box and Add the Multi Genset Start Up Option Possible Actions from the Array D700_MultiGensetStartUpOptionList
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetControlBox_MutliGensetStartUpOption()

        ' Clearing before adding keeps the list equal to D700_MultiGensetStartUpOptionList however
        ' many times the page is set up.
        Me.cmbBx_MultiGensetStartUpOption.Items.Clear()

        For Each MultiGensetStartUpOption As String In D700_MultiGensetStartUpOptionList

            Me.cmbBx_MultiGensetStartUpOption.Items.Add(MultiGensetStartUpOption)

        Next

    End Sub

    ''' <summary>
    ''' Clear the Items of the cmbBx_ExcitationLossAlarm Control Box and Add the Exciation Loss Alarm Possible Actions from the Array D700_ExcitationLossAlarmList
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetControlBox_SynchronizationExcitationAction()

        ' The item order follows D700_ExcitationLossAlarmList, so that array's order decides each
        ' option's index.
        Me.cmbBx_ExcitationLossAlarm.Items.Clear()

        For Each ExcitationLossAlarm As String In D700_ExcitationLossAlarmList

            Me.cmbBx_ExcitationLossAlarm.Items.Add(ExcitationLossAlarm)

        Next

    End Sub

    ''' <summary>
    ''' Clear the Items of the cmbBx_LoadManagmentMethod Control Box and Add the Load Managment Method Possible methods from the Array D700_LoadManagmentMethodList
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetControlBox_SynchronizationLoadManagmentMethod()

        ' Item order matters here: the entry at index 1 of D700_LoadManagmentMethodList is the
        ' option that sets bit B10 in SetSynchronizationBitParametersValues.
        Me.cmbBx_LoadManagmentMethod.Items.Clear()

        For Each LoadManagmentMethod As String In D700_LoadManagmentMethodList

            Me.cmbBx_LoadManagmentMethod.Items.Add(LoadManagmentMethod)

        Next

    End Sub

    ''' <summary>
    ''' Clear the Items of the cmbBx_DatalinkBaudRate Control Box and Add the Available Data Link Baud Rate 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetControlBox_SynchronizationDatalinkBaudRate()

        Me.cmbBx_DatalinkBaudRate.Items.Clear()

        ' AddRange adds the whole baud-rate array in one call and keeps the array's order as the
        ' item indices.
        Me.cmbBx_DatalinkBaudRate.Items.AddRange(D700_DatalinkBaudRateList)


    End Sub

    ''' <summary>
    ''' Clear the Items of the cmbBx_VoltDiffChck Control Box and Add the Available Voltage Difference Check Options
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetControlBox_SynchronizationVoltDiffChck()

        Me.cmbBx_VoltDiffChck.Items.Clear()

        ' The entry at index 1 of D700_VoltDiffCheckList is the option that sets bit B12 of the
        ' packed flags.
        Me.cmbBx_VoltDiffChck.Items.AddRange(D700_VoltDiffCheckList)


    End Sub

    ''' <summary>
    ''' Packs the page's on/off settings into one integer flag word, which
    ''' SynchronizationParametersToFile stores at index 89. Check boxes set B0 to B9 when checked.
    ''' Three combo boxes set B10, B12 and B15, but only when their SelectedIndex is exactly 1;
    ''' index 0, -1 (nothing chosen) or 2 and above leave the bit clear. B11, B13 and B14 are never
    ''' set here. Example: governor enable, AVR enable and soft transfer checked gives 1 + 8 + 128 =
    ''' 137.
    ''' </summary>
    Private Function SetSynchronizationBitParametersValues() As Integer

        Dim SynchronizationBitParametersValues As Integer = 0  ' Assigning with a integer value we dont have to check if the value has ever been assigned yet

        '*****************************(B0)*******************************************************
        If chkBx_GovernorControlEnable.Checked = True Then
            SynchronizationBitParametersValues = SynchronizationBitParametersValues Or 1
        End If


        '*****************************(B1)*******************************************************
        If chkBx_GovernorReversePolarity.Checked = True Then
            SynchronizationBitParametersValues = SynchronizationBitParametersValues Or 2
        End If


        '*****************************(B2)*******************************************************
        If chkBx_GovernorDroopEnable.Checked = True Then
            SynchronizationBitParametersValues = SynchronizationBitParametersValues Or 4
        End If

        '*****************************(B3)*******************************************************
        If chkBx_AVRControlEnable.Checked = True Then
            SynchronizationBitParametersValues = SynchronizationBitParametersValues Or 8
        End If

        '*****************************(B4)*******************************************************
        If chkBx_AVRReversePolarity.Checked = True Then
            SynchronizationBitParametersValues = SynchronizationBitParametersValues Or 16
        End If

        '*****************************(B5)*******************************************************
        If chkBx_AVRDroopEnable.Checked = True Then
            SynchronizationBitParametersValues = SynchronizationBitParametersValues Or 32
        End If

        '*****************************(B6)*******************************************************
        If chkBx_NoBrakeTransferEnable.Checked = True Then
            SynchronizationBitParametersValues = SynchronizationBitParametersValues Or 64
        End If

        '*****************************(B7)*******************************************************
        If chkBx_SoftTransferEnable.Checked = True Then
            SynchronizationBitParametersValues = SynchronizationBitParametersValues Or 128
        End If

        '*****************************(B8)*******************************************************
        If chkBx_PeakLoppingEnable.Checked = True Then
            SynchronizationBitParametersValues = SynchronizationBitParametersValues Or 256
        End If

        '*****************************(B9)*******************************************************
        If chkBx_PowerExportEnable.Checked = True Then
            SynchronizationBitParametersValues = SynchronizationBitParametersValues Or 512
        End If


        '*****************************(B10)*******************************************************
        If cmbBx_LoadManagmentMethod.SelectedIndex = 1 Then
            SynchronizationBitParametersValues = SynchronizationBitParametersValues Or 1024
        End If


        '*****************************(B12)*******************************************************
        If cmbBx_VoltDiffChck.SelectedIndex = 1 Then
            SynchronizationBitParametersValues = SynchronizationBitParametersValues Or 4096
        End If

        '*****************************(B15)*******************************************************
        If cmbBx_PeakLoppingPriority.SelectedIndex = 1 Then
            ' B15 is the highest bit used, so the word is at most 38911 with every bit set. That
            ' means it always fits the 16-bit copy made in SynchronizationParametersToFile.
            SynchronizationBitParametersValues = SynchronizationBitParametersValues Or 32768
        End If

        Return SynchronizationBitParametersValues

    End Function

    ''' <summary>
    ''' Transfer the Synchronization Parameter defined by the GUI of the Synchronization Page into the array SynchronizationGlobalParametersFileArray
    '''  and its copy SynchronizationGlobalParametersFileArrayU
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SynchronizationParametersToFile()


        Dim k As Integer
        Dim j As Integer

        Try

            ' Every slot is zeroed first, so positions this method never writes, such as 49 and
            ' 88, go out as 0 instead of keeping values from an earlier call.
            For k = 0 To SynchronizationGlobalParametersFileArray.Length - 1

                SynchronizationGlobalParametersFileArray(k) = 0

            Next


            'Top Section Genset ...
            SynchronizationGlobalParametersFileArray(8) = trcBr_ReversePower.Value
            ' Track bars give their raw integer Value directly, the unscaled number that the
            ' paired spin boxes show divided or multiplied. The slot numbers are fixed positions
            ' in the array and do not follow page order, so each index must stay paired with its
            ' own control.
            SynchronizationGlobalParametersFileArray(17) = trcBr_SychronizationTimer.Value
            SynchronizationGlobalParametersFileArray(18) = trcBr_ContactorTimer.Value
            SynchronizationGlobalParametersFileArray(19) = trcBr_MaxFrequencyDifferenc.Value
            SynchronizationGlobalParametersFileArray(20) = trcBr_MaxVoltageDifference.Value
            SynchronizationGlobalParametersFileArray(21) = trcBr_MaxAngleDifference.Value
            SynchronizationGlobalParametersFileArray(81) = trcBr_PhaseOfset.Value

            ' Spin boxes and combo boxes are read through the GetSynchronizationParameter helpers
            ' instead of their own Value or SelectedIndex. How a scaled or selected entry becomes
            ' a stored integer is decided in those helpers.
            SynchronizationGlobalParametersFileArray(2) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_DatalinkAdress)
            SynchronizationGlobalParametersFileArray(79) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_GensetNumberInSystem)
            SynchronizationGlobalParametersFileArray(78) = GetSynchronizationParameter_CmbBox_Value(cmbBx_DatalinkBaudRate)
            SynchronizationGlobalParametersFileArray(3) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_DeviceRunStopPriority)
            SynchronizationGlobalParametersFileArray(5) = GetSynchronizationParameter_CmbBox_Value(cmbBx_MultiGensetStartUpOption)
            SynchronizationGlobalParametersFileArray(82) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_NumberOfMainSyncUnitsInSystem)
            SynchronizationGlobalParametersFileArray(22) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_DwellTimeOut)
            SynchronizationGlobalParametersFileArray(7) = GetSynchronizationParameter_CmbBox_Value(cmbBx_InsufficientStartupPowerAction)
            SynchronizationGlobalParametersFileArray(80) = GetSynchronizationParameter_CmbBox_Value(cmbBx_MinimumGensetFailAction)
            SynchronizationGlobalParametersFileArray(87) = GetSynchronizationParameter_CmbBox_Value(cmbBx_ExcitationLossAlarm)


            'Schronization Options Tabpage

            SynchronizationGlobalParametersFileArray(0) = trcBr_GensetActivePowerRate.Value
            SynchronizationGlobalParametersFileArray(1) = trcBr_GensetReactivePowerRate.Value
            SynchronizationGlobalParametersFileArray(4) = trcBr_MasterChangeDelay.Value
            SynchronizationGlobalParametersFileArray(6) = trcBr_MultiGensetStartUpPower.Value
            SynchronizationGlobalParametersFileArray(83) = trcBr_DeadBusbarLimit.Value


            'Gain Optiond Tabpage
            SynchronizationGlobalParametersFileArray(23) = trcBr_PhaseGlobalGain.Value
            SynchronizationGlobalParametersFileArray(24) = trcBr_PhasePGain.Value
            SynchronizationGlobalParametersFileArray(25) = trcBr_PhaseIGain.Value
            SynchronizationGlobalParametersFileArray(26) = trcBr_PhaseDGain.Value

            ' Each control loop keeps its four gains in consecutive slots in G, P, I, D order:
            ' phase at 23 to 26, frequency at 27 to 30 and voltage at 31 to 34. The nominal
            ' frequency and nominal voltage loops follow the same pattern at 70 to 73 and 74 to
            ' 77.
            SynchronizationGlobalParametersFileArray(27) = trcBr_FrequencyGGain.Value
            SynchronizationGlobalParametersFileArray(28) = trcBr_FrequencyPGain.Value
            SynchronizationGlobalParametersFileArray(29) = trcBr_FrequencyIGain.Value
            SynchronizationGlobalParametersFileArray(30) = trcBr_FrequencyDGain.Value

            SynchronizationGlobalParametersFileArray(31) = trcBr_VoltageGGain.Value
            SynchronizationGlobalParametersFileArray(32) = trcBr_VoltagePGain.Value
            SynchronizationGlobalParametersFileArray(33) = trcBr_VoltageIGain.Value
            SynchronizationGlobalParametersFileArray(34) = trcBr_VoltageDGain.Value

            SynchronizationGlobalParametersFileArray(70) = trcBr_NominalFrequencyGGain.Value
            SynchronizationGlobalParametersFileArray(71) = trcBr_NominalFrequencyPGain.Value
            SynchronizationGlobalParametersFileArray(72) = trcBr_NominalFrequencyIGain.Value
            SynchronizationGlobalParametersFileArray(73) = trcBr_NominalFrequencyDGain.Value

            SynchronizationGlobalParametersFileArray(74) = trcBr_NominalVoltageGGain.Value
            SynchronizationGlobalParametersFileArray(75) = trcBr_NominalVoltagePGain.Value
            SynchronizationGlobalParametersFileArray(76) = trcBr_NominalVoltageIGain.Value
            SynchronizationGlobalParametersFileArray(77) = trcBr_NominalVoltageDGain.Value

            ' The governor output low limit, high limit, rest point and droop take slots 9 to 12.
            ' The AVR set mirrors them at 13 to 16 in the same order.
            SynchronizationGlobalParametersFileArray(9) = trcBr_GovernorOutLowLimit.Value
            SynchronizationGlobalParametersFileArray(10) = trcBr_GovernorOutHighLimit.Value
            SynchronizationGlobalParametersFileArray(11) = trcBr_GovernorOutRestPoint.Value
            SynchronizationGlobalParametersFileArray(12) = trcBr_GovernorOutDroop.Value

            SynchronizationGlobalParametersFileArray(13) = trcBr_AVROutLowLimit.Value
            SynchronizationGlobalParametersFileArray(14) = trcBr_AVROutHighLimit.Value
            SynchronizationGlobalParametersFileArray(15) = trcBr_AVROutRestPoint.Value
            SynchronizationGlobalParametersFileArray(16) = trcBr_AVROutDroop.Value

            ' Soft TranSFER Tabpage
            SynchronizationGlobalParametersFileArray(35) = trcBr_SoftTransferTimer.Value
            SynchronizationGlobalParametersFileArray(36) = trcBr_kWRamp.Value
            SynchronizationGlobalParametersFileArray(37) = trcBr_kVArRamp.Value
            SynchronizationGlobalParametersFileArray(38) = trcBr_RampOnHighLimit.Value
            SynchronizationGlobalParametersFileArray(39) = trcBr_RampOffLowLimit.Value


            'Load Sharing
            SynchronizationGlobalParametersFileArray(62) = trcBr_kWShareGGain.Value
            SynchronizationGlobalParametersFileArray(63) = trcBr_kWSharePGain.Value
            SynchronizationGlobalParametersFileArray(64) = trcBr_kWShareIGain.Value
            SynchronizationGlobalParametersFileArray(65) = trcBr_kWShareDGain.Value

            ' Load sharing uses the same G, P, I, D layout, with kW at 62 to 65 and kVAr at 66 to
            ' 69.
            SynchronizationGlobalParametersFileArray(66) = trcBr_kVArShareGGain.Value
            SynchronizationGlobalParametersFileArray(67) = trcBr_kVArSharePGain.Value
            SynchronizationGlobalParametersFileArray(68) = trcBr_kVArShareIGain.Value
            SynchronizationGlobalParametersFileArray(69) = trcBr_kVArShareDGain.Value
            SynchronizationGlobalParametersFileArray(86) = trcBr_LoadManagmentInhibitDelay.Value

            SynchronizationGlobalParametersFileArray(58) = trcBr_GensetDelayedStart.Value
            SynchronizationGlobalParametersFileArray(59) = trcBr_GensetQuickStart.Value
            SynchronizationGlobalParametersFileArray(60) = trcBr_GensetDelayedStop.Value
            SynchronizationGlobalParametersFileArray(61) = trcBr_GensetRunStopDelay.Value

            ' Peak Lopping TapPage
            SynchronizationGlobalParametersFileArray(44) = trcBr_PeakLoppingMaxMainsPower.Value
            SynchronizationGlobalParametersFileArray(45) = trcBr_PeakLoppingStartPower.Value
            SynchronizationGlobalParametersFileArray(46) = trcBr_PeakLoppingStopPower.Value
            SynchronizationGlobalParametersFileArray(47) = trcBr_PeakLoppingDelay.Value
            SynchronizationGlobalParametersFileArray(84) = trcBr_MainsActivePowerRate.Value
            SynchronizationGlobalParametersFileArray(85) = trcBr_MainsReactivePowerRate.Value

            ' Power Export Tabpage
            SynchronizationGlobalParametersFileArray(48) = trcBr_ExportedPower.Value
            ' The fixed kW and fixed power factor gain sets follow the G, P, I, D pattern at 50 to
            ' 53 and 54 to 57. Slot 49, between the exported power and these gains, keeps the zero
            ' from the clearing loop.
            SynchronizationGlobalParametersFileArray(50) = trcBr_FixedkWGGain.Value
            SynchronizationGlobalParametersFileArray(51) = trcBr_FixedkWPGain.Value
            SynchronizationGlobalParametersFileArray(52) = trcBr_FixedkWIGain.Value
            SynchronizationGlobalParametersFileArray(53) = trcBr_FixedkWDGain.Value

            SynchronizationGlobalParametersFileArray(54) = trcBr_FixedPowerFactorGGain.Value
            SynchronizationGlobalParametersFileArray(55) = trcBr_FixedPowerFactorPGain.Value
            SynchronizationGlobalParametersFileArray(56) = trcBr_FixedPowerFactorIGain.Value
            SynchronizationGlobalParametersFileArray(57) = trcBr_FixedPowerFactorDGain.Value


            ' G59 Protections Tab Page
            SynchronizationGlobalParametersFileArray(40) = trcBr_ParallelCheckDelay.Value
            SynchronizationGlobalParametersFileArray(41) = trcBr_ReversePowerLimit.Value
            SynchronizationGlobalParametersFileArray(42) = trcBr_RoCoFLimit.Value
            SynchronizationGlobalParametersFileArray(43) = trcBr_VectorShiftLimit.Value

            'Up Down Ouput Pulse

            SynchronizationGlobalParametersFileArray(89) = SetSynchronizationBitParametersValues()

            Dim CheckSum As Integer = 0

            ' Copies every slot into the unsigned array SynchronizationGlobalParametersFileArrayU
            ' and adds each unsigned value to CheckSum in index order. CUShort throws
            ' OverflowException for a value below 0 or above 65535. The Catch then ends the copy
            ' part-way, so the later U slots keep their earlier contents.
            For j = 0 To SynchronizationGlobalParametersFileArray.Length - 1
                SynchronizationGlobalParametersFileArrayU(j) = CUShort(SynchronizationGlobalParametersFileArray(j))
                CheckSum = CheckSum + CUShort(SynchronizationGlobalParametersFileArray(j))
            Next


        Catch ex As Exception

            ' Any exception from the controls, the helpers or the conversions ends the method
            ' silently unless debugBln is set. Slots already written by then keep their new
            ' values.
            If debugBln Then MsgBox("SynchronizationParametersToFile() : ---> " & ex.ToString)

        End Try

    End Sub


End Class
End Namespace
