' Sets up and reads the synchronization-parameter controls on the form. Track bars always hold raw
' integers. Number boxes show those integers scaled by a D700SynchronizationDisplayType factor,
' and combo boxes are filled from fixed item lists. SynchronizationParametersToFile reads every
' control into fixed slots of a shared Int32 array, adds a bit word built from check boxes and
' combo choices, then copies each slot to a UInt16 array and sums the slots. The combo boxes and
' control ranges must be set up before that read, because the bit word and several slots depend on
' selected indexes and current values.
Namespace D9001D
Partial Public Class MainFrm_D500MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only its SelectedIndex is read here: index 1 sets bit &amp;H8000 of the word built by
    ''' SetSynchronizationBitParametersValues.
    ''' </summary>
    Friend WithEvents cmbBx_PeakLoppingPriority As System.Windows.Forms.ComboBox

#Region "D700 Issues Windows"

    '-----------------------------------------------------------------------------------------------------------------------------

#End Region   'D700 Issues Windows

#Region "D700 Synchronization"

#Region "D700 Synchronization Parameters Properties"

    ''' <summary>
    ''' Filled slot by slot in SynchronizationParametersToFile. It must already hold at least 90
    ''' elements, since index 89 is written. If it is Nothing, .Length throws and the error ends in
    ''' that method's Catch.
    ''' </summary>
    Public SynchronizationGlobalParametersFileArray() As Int32
    ''' <summary>
    ''' UInt16 copy of SynchronizationGlobalParametersFileArray, written index by index. It needs at
    ''' least as many elements as the Int32 array, or the copy loop throws at the first missing
    ''' index.
    ''' </summary>
    Public SynchronizationGlobalParametersFileArrayU() As UInt16

    '-------------------------------------------------------------------------------------------------------------------------

    Private Sub Set_SynchParameters_ExpPowFactor(ByRef trcBar As TrackBar, ByRef lblValue As Label, ByRef lblCapInd As Label, _
                                                 minVal As Integer, maxVal As Integer, defVal As Integer, _
                                                 DisplayType As D700SynchronizationDisplayType)

        ' Writes the form's Lbl_ExpPowFactor_Value and Lbl_ExpPowFactor_Type labels directly. The
        ' range is set before Value because a TrackBar throws ArgumentOutOfRangeException for a
        ' value outside Minimum..Maximum, so defVal must lie within minVal..maxVal.
        trcBar.Minimum = minVal
        trcBar.Maximum = maxVal
        trcBar.Value = defVal

        Select Case DisplayType

            Case D700SynchronizationDisplayType.BX1

            Case D700SynchronizationDisplayType.BX01

            Case D700SynchronizationDisplayType.BX001

            ' Only BX0001 writes the value label. The other display types leave its previous
            ' text. Example: 950 shows "0.950".
            Case D700SynchronizationDisplayType.BX0001
                Lbl_ExpPowFactor_Value.Text = String.Format("{0:0.000}", defVal / 1000D)

        End Select


        ' Picks the type label from defVal measured against 1000. For example, 1000 clears it, 950
        ' gives the "Ind" text and 1200 gives the "Cap" text, each looked up in languageDict.
        Select Case defVal

            Case 1000
                Lbl_ExpPowFactor_Type.Text = ""

            Case Is < 1000
                Lbl_ExpPowFactor_Type.Text = languageDict("Ind")

            Case Is > 1000
                Lbl_ExpPowFactor_Type.Text = languageDict("Cap")

        End Select



    End Sub

    Private Sub Set_SynchronizationParamatersGUI_Object(ByRef trcBar As TrackBar, ByRef nmUpDown As NumericUpDown, _
                                                        minVal As Integer, maxVal As Integer, defVal As Integer, _
                                                        DisplayType As D700SynchronizationDisplayType)

        ' The track bar holds the raw integer and the number box shows it scaled by DisplayType.
        ' For example, BX01 with 0, 500 and 125 gives a box range of 0.0 to 50.0 with 12.5
        ' shown.
        trcBar.Minimum = minVal
        trcBar.Maximum = maxVal
        ' A defVal outside minVal..maxVal throws here, before the number box is touched. Nothing
        ' in this method ties later changes of one control to the other.
        trcBar.Value = defVal

        Select Case DisplayType

            Case D700SynchronizationDisplayType.BX1
                ' DecimalPlaces is set first so the box can show the scaled fraction.
                ' SetNumUpDown_SynchronizationValue later reads it back to choose its divisor.
                nmUpDown.DecimalPlaces = 0
                nmUpDown.Minimum = minVal
                nmUpDown.Maximum = maxVal
                nmUpDown.Value = defVal
                nmUpDown.Increment = 1

            Case D700SynchronizationDisplayType.BX01
                nmUpDown.DecimalPlaces = 1
                ' Dividing by a Decimal literal keeps the result exact in Decimal. For example,
                ' 125 / 10D is exactly 12.5, with no binary-fraction error.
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

            ' BX10 scales up rather than down. For example, 0, 100 and 50 give a box range of 0 to
            ' 1000 showing 500, stepping by 10. Because DecimalPlaces is 0 here,
            ' SetNumUpDown_SynchronizationValue treats such a box like BX1.
            Case D700SynchronizationDisplayType.BX10
                nmUpDown.DecimalPlaces = 0
                nmUpDown.Minimum = minVal * 10D
                nmUpDown.Maximum = maxVal * 10D
                nmUpDown.Value = defVal * 10D
                nmUpDown.Increment = 10

        End Select


    End Sub

    ''' <summary>
    ''' This sets the DecimalPlaces that SetNumUpDown_SynchronizationValue relies on. Run it for a
    ''' box before pushing raw values into that box.
    ''' </summary>
    Private Sub SetNumUpDown_SynchronizationProperties(ByRef nmUpDown As NumericUpDown, minVal As Integer, maxVal As Integer, _
                                                    defVal As Integer, DisplayType As D700SynchronizationDisplayType)

        ' Same scaling as Set_SynchronizationParamatersGUI_Object but without a track bar.
        ' BX0001 and BX10 have no case here, so a box given either type keeps its
        ' previous settings.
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
    ''' Turns a raw integer into the box's display value by the scale implied by its current
    ''' DecimalPlaces. For example, 125 becomes 12.5 with one place and 1.25 with two. Any other
    ''' DecimalPlaces leaves Value as it was. A result outside the box's range throws
    ''' ArgumentOutOfRangeException.
    ''' </summary>
    Private Sub SetNumUpDown_SynchronizationValue(ByRef numUpDown As NumericUpDown, val As Integer)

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
    ''' Inverse of the number-box scaling: a display value is multiplied back to the track bar's raw
    ''' integer. For example, 12.5 with one decimal gives 125. Any other decimalSpaces value leaves
    ''' the track bar unchanged.
    ''' </summary>
    Private Sub SetTrackBar_SynchronizationValue(ByRef trcBar As TrackBar, val As Double, decimalSpaces As Integer)

        Select Case decimalSpaces

            Case 0
                ' CInt rounds to the nearest integer, with halves going to even, rather than
                ' truncating. So 100 * 0.29, which is 28.999999999999996 in Double, still gives
                ' 29. A result outside the track bar's range throws.
                trcBar.Value = CInt(val)

            Case 1
                trcBar.Value = CInt(10 * val)

            Case 2
                trcBar.Value = CInt(100 * val)

        End Select


    End Sub

#End Region    'D700 Synchronization Parameters Properties

#Region "D700 Synchronization Parameters Control Boxes"

    'SynchronizationInsufficientStartupPowerAction------------------------------------------------------------------------------------------
    Private Sub SetControlBox_SynchronizationInsufficientStartupPowerAction()
        ' Clearing first lets this run more than once without duplicating entries. It also drops
        ' any selection, so SelectedIndex is -1 until an item is chosen.
        cmbBx_InsufficientStartupPowerAction.Items.Clear()

        ' Items keep the list's order, so each item's index matches its position in
        ' D700_InsufficientStartupPowerActionList.
        For Each item In D700_InsufficientStartupPowerActionList
            cmbBx_InsufficientStartupPowerAction.Items.Add(item)
        Next

    End Sub

    'SynchronizationMinimumGensetFailAction-------------------------------------------------------------------------------------------------
    Private Sub SetControlBox_SynchronizationMinimumGensetFailAction()
        cmbBx_MinimumGensetFailAction.Items.Clear()

        ' Same clear-and-refill pattern, with indexes following D700_MinimumGensetFailActionList.
        For Each item In D700_MinimumGensetFailActionList
            cmbBx_MinimumGensetFailAction.Items.Add(item)
        Next

    End Sub

    ''' <summary>
    ''' Refills cmbBx_MultiGensetStartUpOption from D700_MultiGensetStartUpOptionList in list order,
    ''' clearing first so repeated calls add nothing twice.
    ''' </summary>
    Private Sub SetControlBox_MutliGensetStartUpOption()
        cmbBx_MultiGensetStartUpOption.Items.Clear()

        For Each item In D700_MultiGensetStartUpOptionList
            cmbBx_MultiGensetStartUpOption.Items.Add(item)
        Next

    End Sub

    'SynchronizationExcitationAction--------------------------------------------------------------------------------------------------------
    Private Sub SetControlBox_SynchronizationExcitationAction()
        cmbBx_ExcitationLossAlarm.Items.Clear()

        ' Indexes follow D700_ExcitationLossAlarmList order.
        For Each item In D700_ExcitationLossAlarmList
            cmbBx_ExcitationLossAlarm.Items.Add(item)
        Next

    End Sub

    'SynchronizationLoadManagmentMethod-----------------------------------------------------------------------------------------------------
    Private Sub SetControlBox_SynchronizationLoadManagmentMethod()
        cmbBx_LoadManagmentMethod.Items.Clear()

        ' The order of D700_LoadManagmentMethodList matters: whichever item lands at index 1 is
        ' the one that sets bit &H400 in SetSynchronizationBitParametersValues.
        For Each item In D700_LoadManagmentMethodList
            cmbBx_LoadManagmentMethod.Items.Add(item)
        Next

    End Sub

    'SynchronizationDatalinkBaudRate--------------------------------------------------------------------------------------------------------
    Private Sub SetControlBox_SynchronizationDatalinkBaudRate()

        cmbBx_DatalinkBaudRate.Items.Clear()
        ' AddRange adds the whole list at once, in order, after the clear.
        cmbBx_DatalinkBaudRate.Items.AddRange(D700_DatalinkBaudRateList)

    End Sub

    'SynchronizationVoltDiffChck------------------------------------------------------------------------------------------------------------
    Private Sub SetControlBox_SynchronizationVoltDiffChck()

        cmbBx_VoltDiffChck.Items.Clear()
        ' The item at index 1 of D700_VoltDiffCheckList is the choice that sets bit &H1000 in the
        ' bit word.
        cmbBx_VoltDiffChck.Items.AddRange(D700_VoltDiffCheckList)


    End Sub

#End Region

#Region "D700 Synchronization Parameters Control Box Values"

    ''' <summary>
    ''' Builds one word with a bit per option. The ten check boxes take &amp;H1 through &amp;H200,
    ''' and the combo choices take &amp;H400, &amp;H1000 and &amp;H8000. For example, governor
    ''' control, AVR control and load method index 1 give &amp;H1 Or &amp;H8 Or &amp;H400 =
    ''' &amp;H409, which is 1033.
    ''' </summary>
    Private Function SetSynchronizationBitParametersValues() As Integer
        Dim bytResault As Integer = 0


        ' Bits are only ever ORed in from a starting 0. An unchecked box leaves its bit clear, so
        ' no earlier state leaks into the result.
        If chkBx_GovernorControlEnable.Checked Then
            bytResault = bytResault Or &H1
        End If

        If chkBx_GovernorReversePolarity.Checked Then
            bytResault = bytResault Or &H2
        End If

        If chkBx_GovernorDroopEnable.Checked Then
            bytResault = bytResault Or &H4
        End If

        If chkBx_AVRControlEnable.Checked Then
            bytResault = bytResault Or &H8
        End If

        If chkBx_AVRReversePolarity.Checked Then
            bytResault = bytResault Or &H10
        End If

        If chkBx_AVRDroopEnable.Checked Then
            bytResault = bytResault Or &H20
        End If

        If chkBx_NoBrakeTransferEnable.Checked Then
            bytResault = bytResault Or &H40
        End If

        If chkBx_SoftTransferEnable.Checked Then
            bytResault = bytResault Or &H80
        End If

        If chkBx_PeakLoppingEnable.Checked Then
            bytResault = bytResault Or &H100
        End If

        If chkBx_PowerExportEnable.Checked Then
            bytResault = bytResault Or &H200
        End If

        ' Only index 1 sets the bit. Index 0, any higher index, and -1 (no selection, as after the
        ' combo is refilled) all leave it clear.
        If cmbBx_LoadManagmentMethod.SelectedIndex = 1 Then
            bytResault = bytResault Or &H400
        End If

        If cmbBx_VoltDiffChck.SelectedIndex = 1 Then
            bytResault = bytResault Or &H1000
        End If


        ' &H800, &H2000 and &H4000 are never set.
        If cmbBx_PeakLoppingPriority.SelectedIndex = 1 Then
            bytResault = bytResault Or &H8000
        End If


        ' With every option on, the result is &H97FF, which is 38911. That stays below 65536, so
        ' the CUShort copy in SynchronizationParametersToFile accepts this slot.
        Return bytResault

    End Function

#End Region 'D700 Synchronization Parameters Control Box Values


#Region "D700 Synchronization Parameters File Output"

    ''' <summary>
    ''' Collects the whole parameter set into SynchronizationGlobalParametersFileArray, then copies
    ''' it to SynchronizationGlobalParametersFileArrayU. Track bars contribute their raw integer
    ''' Value, not the scaled number shown beside them. Number boxes and combo boxes go through
    ''' their own getter functions.
    ''' </summary>
    Private Sub SynchronizationParametersToFile()

        Try

            Dim i As Integer
            Dim iChksum As Integer

            ' Zeroing first means slots given no control below, such as 49, 88 and any index past
            ' 89, are stored as 0 rather than keeping values from an earlier call.
            For i = 0 To SynchronizationGlobalParametersFileArray.Length - 1
                SynchronizationGlobalParametersFileArray(i) = 0
            Next
            'Global variables---------------------------------------

            SynchronizationGlobalParametersFileArray(8) = trcBr_ReversePower.Value
            SynchronizationGlobalParametersFileArray(17) = trcBr_SychronizationTimer.Value
            SynchronizationGlobalParametersFileArray(18) = trcBr_ContactorTimer.Value
            SynchronizationGlobalParametersFileArray(19) = trcBr_MaxFrequencyDifferenc.Value
            SynchronizationGlobalParametersFileArray(20) = trcBr_MaxVoltageDifference.Value
            SynchronizationGlobalParametersFileArray(21) = trcBr_MaxAngleDifference.Value
            SynchronizationGlobalParametersFileArray(81) = trcBr_PhaseOfset.Value

            'Synchronization Parameters------------------------------------
            SynchronizationGlobalParametersFileArray(2) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_DatalinkAdress)
            ' The slot numbers are the fixed layout of the array, not the order of the statements.
            ' Moving a control to another index changes where its value lands in both arrays.
            SynchronizationGlobalParametersFileArray(79) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_GensetNumberInSystem)
            SynchronizationGlobalParametersFileArray(78) = GetSynchronizationParameter_CmbBox_Value(cmbBx_DatalinkBaudRate)
            SynchronizationGlobalParametersFileArray(3) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_DeviceRunStopPriority)
            SynchronizationGlobalParametersFileArray(5) = GetSynchronizationParameter_CmbBox_Value(cmbBx_MultiGensetStartUpOption)
            SynchronizationGlobalParametersFileArray(82) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_NumberOfMainSyncUnitsInSystem)

            SynchronizationGlobalParametersFileArray(22) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_DwellTimeOut)
            SynchronizationGlobalParametersFileArray(7) = GetSynchronizationParameter_CmbBox_Value(cmbBx_InsufficientStartupPowerAction)
            SynchronizationGlobalParametersFileArray(80) = GetSynchronizationParameter_CmbBox_Value(cmbBx_MinimumGensetFailAction)
            SynchronizationGlobalParametersFileArray(87) = GetSynchronizationParameter_CmbBox_Value(cmbBx_ExcitationLossAlarm)

            ' Slots 0, 1, 4 and 6 are filled here, after slots 2, 3 and 5 above. The grouping
            ' follows the form's sections, not the index order.
            SynchronizationGlobalParametersFileArray(0) = trcBr_GensetActivePowerRate.Value
            SynchronizationGlobalParametersFileArray(1) = trcBr_GensetReactivePowerRate.Value
            SynchronizationGlobalParametersFileArray(4) = trcBr_MasterChangeDelay.Value
            SynchronizationGlobalParametersFileArray(6) = trcBr_MultiGensetStartUpPower.Value
            SynchronizationGlobalParametersFileArray(83) = trcBr_DeadBusbarLimit.Value

            'PID Parameters------------------------------------------------

            SynchronizationGlobalParametersFileArray(23) = trcBr_PhaseGlobalGain.Value
            SynchronizationGlobalParametersFileArray(24) = trcBr_PhasePGain.Value
            SynchronizationGlobalParametersFileArray(25) = trcBr_PhaseIGain.Value
            SynchronizationGlobalParametersFileArray(26) = trcBr_PhaseDGain.Value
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

            'Hi and Low Limits--------------------------------------------

            SynchronizationGlobalParametersFileArray(9) = trcBr_GovernorOutLowLimit.Value
            SynchronizationGlobalParametersFileArray(10) = trcBr_GovernorOutHighLimit.Value
            SynchronizationGlobalParametersFileArray(11) = trcBr_GovernorOutRestPoint.Value
            SynchronizationGlobalParametersFileArray(12) = trcBr_GovernorOutDroop.Value
            SynchronizationGlobalParametersFileArray(13) = trcBr_AVROutLowLimit.Value
            SynchronizationGlobalParametersFileArray(14) = trcBr_AVROutHighLimit.Value
            SynchronizationGlobalParametersFileArray(15) = trcBr_AVROutRestPoint.Value
            SynchronizationGlobalParametersFileArray(16) = trcBr_AVROutDroop.Value

            '----------------------------------------------------------
            SynchronizationGlobalParametersFileArray(35) = trcBr_SoftTransferTimer.Value
            SynchronizationGlobalParametersFileArray(36) = trcBr_kWRamp.Value
            SynchronizationGlobalParametersFileArray(37) = trcBr_kVArRamp.Value
            SynchronizationGlobalParametersFileArray(38) = trcBr_RampOnHighLimit.Value
            SynchronizationGlobalParametersFileArray(39) = trcBr_RampOffLowLimit.Value

            ''Power Scaling------------------------------------------------
            SynchronizationGlobalParametersFileArray(62) = trcBr_kWShareGGain.Value
            SynchronizationGlobalParametersFileArray(63) = trcBr_kWSharePGain.Value
            SynchronizationGlobalParametersFileArray(64) = trcBr_kWShareIGain.Value
            SynchronizationGlobalParametersFileArray(65) = trcBr_kWShareDGain.Value
            SynchronizationGlobalParametersFileArray(66) = trcBr_kVArShareGGain.Value
            SynchronizationGlobalParametersFileArray(67) = trcBr_kVArSharePGain.Value
            SynchronizationGlobalParametersFileArray(68) = trcBr_kVArShareIGain.Value
            SynchronizationGlobalParametersFileArray(69) = trcBr_kVArShareDGain.Value
            SynchronizationGlobalParametersFileArray(86) = trcBr_LoadManagmentInhibitDelay.Value

            ''Start Stop limits--------------------------------------------
            SynchronizationGlobalParametersFileArray(58) = trcBr_GensetDelayedStart.Value
            SynchronizationGlobalParametersFileArray(59) = trcBr_GensetQuickStart.Value
            SynchronizationGlobalParametersFileArray(60) = trcBr_GensetDelayedStop.Value
            SynchronizationGlobalParametersFileArray(61) = trcBr_GensetRunStopDelay.Value

            ' Peak Loping---------------------------------------------------
            SynchronizationGlobalParametersFileArray(44) = trcBr_PeakLoppingMaxMainsPower.Value
            SynchronizationGlobalParametersFileArray(45) = trcBr_PeakLoppingStartPower.Value
            SynchronizationGlobalParametersFileArray(46) = trcBr_PeakLoppingStopPower.Value
            SynchronizationGlobalParametersFileArray(47) = trcBr_PeakLoppingDelay.Value

            SynchronizationGlobalParametersFileArray(84) = trcBr_MainsActivePowerRate.Value
            SynchronizationGlobalParametersFileArray(85) = trcBr_MainsReactivePowerRate.Value

            ''fixed frequencyFactor--------------------------------------
            SynchronizationGlobalParametersFileArray(48) = trcBr_ExportedPower.Value
            SynchronizationGlobalParametersFileArray(50) = trcBr_FixedkWGGain.Value
            SynchronizationGlobalParametersFileArray(51) = trcBr_FixedkWPGain.Value
            SynchronizationGlobalParametersFileArray(52) = trcBr_FixedkWIGain.Value
            SynchronizationGlobalParametersFileArray(53) = trcBr_FixedkWDGain.Value

            SynchronizationGlobalParametersFileArray(54) = trcBr_FixedPowerFactorGGain.Value
            SynchronizationGlobalParametersFileArray(55) = trcBr_FixedPowerFactorPGain.Value
            SynchronizationGlobalParametersFileArray(56) = trcBr_FixedPowerFactorIGain.Value
            SynchronizationGlobalParametersFileArray(57) = trcBr_FixedPowerFactorDGain.Value

            '' Fail Safe - D500MK2-----------------------------------------------------
            SynchronizationGlobalParametersFileArray(40) = trcBr_ParallelCheckDelay.Value
            SynchronizationGlobalParametersFileArray(41) = trcBr_ReversePowerLimit.Value
            SynchronizationGlobalParametersFileArray(42) = trcBr_RoCoFLimit.Value
            SynchronizationGlobalParametersFileArray(43) = trcBr_VectorShiftLimit.Value

            ''Bit Parameters----------------------------------------------
            SynchronizationGlobalParametersFileArray(89) = SetSynchronizationBitParametersValues()
            ' Reset here so each call sums only this call's slots.
            iChksum = 0

            ' The copy runs over the Int32 array's length, so the UInt16 array must be at least as
            ' long.
            For i = 0 To SynchronizationGlobalParametersFileArray.Length - 1

                ' CUShort throws OverflowException for any slot below 0 or above 65535, for
                ' example a track bar whose minimum is negative. The loop then stops at that slot,
                ' leaving later UInt16 slots as they were, and control passes to the Catch.
                SynchronizationGlobalParametersFileArrayU(i) = CUShort(SynchronizationGlobalParametersFileArray(i))
                ' Each slot's UInt16 value is added to the sum. For example, slots holding 100 and
                ' 50 with all others 0 give 150. Even 90 slots at 65535 total about 5.9 million,
                ' well inside Integer.
                iChksum = iChksum + CUShort(SynchronizationGlobalParametersFileArray(i))

            Next

        Catch ex As Exception
            ' Errors are shown only when DisplayErrorInd is set. Otherwise the method returns
            ' quietly with the arrays partly written.
            If DisplayErrorInd Then
                MsgBox("SynchronizationParametersToFile() : ---> " + ex.ToString)
            End If


        End Try


    End Sub

#End Region ' D700 Synchronization Parameters File Output
#End Region ' End of D700 Synchronization

End Class
End Namespace
