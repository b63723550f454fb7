' Copies the synchronization settings shown on this form into the shared
' SynchronizationGlobalArray as integers. The sub first zeroes the whole array and then fills
' fixed indices from NumericUpDown, ComboBox and TrackBar controls. NumericUpDown values go
' through GetSynchronizationParameters_NmUpDown_Value, which scales each value by its control's
' DecimalPlaces so that fractional settings are stored as whole numbers. Each setting's place is
' set by its array index, not by the order of the assignments, so code that reads the array must
' use the same index for each setting and undo the same decimal scaling.
Imports System
Imports System.IO
Imports System.IO.Ports
Imports System.Math
Imports System.Data.OleDb
Imports System.Windows.forms
Imports System.Object
Imports System.Convert
Imports DK_MultiControls


Namespace D9001D
Partial Public Class MainFrm_D545
    Inherits System.Windows.Forms.Form

    '***************************************************************************************************************************************************************************************************
    '*     Sub:  Function to get all value from synchronization Dialog - objects      
    '***************************************************************************************************************************************************************************************************
    Private Sub SetSynchronizationParamatersValuesFromGUIObject()

        ' Clear the values
        For nIndex As Integer = 0 To SynchronizationGlobalArray.Length - 1
            ' Zeroing first makes every slot that is not assigned below read as 0 rather than keep
            ' a value from an earlier call. Index 88 and any index past 97 are such slots.
            SynchronizationGlobalArray(nIndex) = 0
        Next

        ' Get the values from the NumericUpDowns that we defined it as NumericUpDown in the form. to Get the decimal places for each 
        ' Param. and to distinguish different types from each other.
        ' NOTE: the value is taken from GUI and not from the database/file at this stage!!
        SynchronizationGlobalArray(8) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_ReversePower)
        ' From here on the indices do not follow the order of the assignments. For example, 17 to
        ' 22 come right after 8, and 0 and 1 are filled later. Always look at the index, not the
        ' position of the line, when adding or moving a setting.
        SynchronizationGlobalArray(17) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_SynchronizationTimer)
        SynchronizationGlobalArray(18) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_ContactorTimer)
        SynchronizationGlobalArray(19) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_MaxFrequencyDifference)
        SynchronizationGlobalArray(20) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_MaxVoltageDifference)
        SynchronizationGlobalArray(21) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_MaxAngleDifference)
        ' The offset 60 is added after the decimal scaling, not before it. With 0 decimal places,
        ' a control showing -15 stores 45. With 1 decimal place, -1.5 becomes -15 and is then
        ' stored as 45. A reader of index 81 must subtract 60 before undoing the scaling.
        SynchronizationGlobalArray(81) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_PhaseOfset) + 60
        SynchronizationGlobalArray(2) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_DatalinkAdress)
        SynchronizationGlobalArray(79) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_GensetNumberInSystem)

        ' Combo box settings are stored as whatever integer
        ' GetSynchronizationParameter_CmbBox_Value returns for the current selection. They do not
        ' go through the DecimalPlaces scaling used for the NumericUpDown controls. Indices 5, 7,
        ' 78, 80 and 87 are filled this way.
        SynchronizationGlobalArray(78) = GetSynchronizationParameter_CmbBox_Value(cmbBx_DatalinkBaudRate)
        SynchronizationGlobalArray(3) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_DeviceRunStopPriority)
        SynchronizationGlobalArray(5) = GetSynchronizationParameter_CmbBox_Value(cmbBx_MultiGensetStartUpOption)
        SynchronizationGlobalArray(82) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_NumberOfMainSyncUnitsInSystem)
        SynchronizationGlobalArray(22) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_DwellTimeOut)
        SynchronizationGlobalArray(7) = GetSynchronizationParameter_CmbBox_Value(cmbBx_InsufficientStartupPowerAction)
        SynchronizationGlobalArray(80) = GetSynchronizationParameter_CmbBox_Value(cmbBx_MinimumGensetFailAction)
        SynchronizationGlobalArray(87) = GetSynchronizationParameter_CmbBox_Value(cmbBx_ExcitationLossAlarm)

        ' Rate, delay and power settings are scaled by their own control's DecimalPlaces. So the
        ' same displayed number can be stored differently depending on how each control was set
        ' up.
        SynchronizationGlobalArray(0) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_GensetActivePowerRate)
        SynchronizationGlobalArray(1) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_GensetReactivePowerRate)
        SynchronizationGlobalArray(4) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_MasterChangeDelay)
        SynchronizationGlobalArray(6) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_MultiGensetStartUpPower)
        SynchronizationGlobalArray(83) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_DeadBusbarLimit)

        ' Each controller group takes four consecutive slots in G, P, I, D order: phase at 23 to
        ' 26, frequency at 27 to 30 and voltage at 31 to 34. A gain of 0.25 on a control with two
        ' decimal places is stored as 25.
        SynchronizationGlobalArray(23) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_PhaseGlobalGain)
        SynchronizationGlobalArray(24) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_PhasePGain)
        SynchronizationGlobalArray(25) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_PhaseIGain)
        SynchronizationGlobalArray(26) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_PhaseDGain)


        SynchronizationGlobalArray(27) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_FrequencyGGain)
        SynchronizationGlobalArray(28) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_FrequencyPGain)
        SynchronizationGlobalArray(29) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_FrequencyIGain)
        SynchronizationGlobalArray(30) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_FrequencyDGain)

        SynchronizationGlobalArray(31) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_VoltageGGain)
        SynchronizationGlobalArray(32) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_VoltagePGain)
        SynchronizationGlobalArray(33) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_VoltageIGain)
        SynchronizationGlobalArray(34) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_VoltageDGain)

        ' The nominal-frequency gains take slots 70 to 73 and the nominal-voltage gains take 74 to
        ' 77. Both groups keep the same G, P, I, D order as the groups above.
        SynchronizationGlobalArray(70) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_NominalFrequencyGGain)
        SynchronizationGlobalArray(71) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_NominalFrequencyPGain)
        SynchronizationGlobalArray(72) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_NominalFrequencyIGain)
        SynchronizationGlobalArray(73) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_NominalFrequencyDGain)

        SynchronizationGlobalArray(74) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_NominalVoltageGGain)
        SynchronizationGlobalArray(75) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_NominalVoltagePGain)
        SynchronizationGlobalArray(76) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_NominalVoltageIGain)
        SynchronizationGlobalArray(77) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_NominalVoltageDGain)

        ' The governor output limits, rest point and droop fill 9 to 12. The AVR output set in the
        ' same order fills 13 to 16.
        SynchronizationGlobalArray(9) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_GovernorOutLowLimit)
        SynchronizationGlobalArray(10) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_GovernorOutHighLimit)
        SynchronizationGlobalArray(11) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_GovernorOutRestPoint)
        SynchronizationGlobalArray(12) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_GovernorOutDroop)
        SynchronizationGlobalArray(13) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_AVROutLowLimit)
        SynchronizationGlobalArray(14) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_AVROutHighLimit)
        SynchronizationGlobalArray(15) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_AVROutRestPoint)
        SynchronizationGlobalArray(16) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_AVROutDroop)

        SynchronizationGlobalArray(35) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_SoftTransferTimer)
        SynchronizationGlobalArray(36) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_kWRamp)
        SynchronizationGlobalArray(37) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_kVArRamp)
        SynchronizationGlobalArray(38) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_RampOnHighLimit)
        SynchronizationGlobalArray(39) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_RampOffLowLimit)

        ' The kW sharing gains take 62 to 65 and the kVAr sharing gains take 66 to 69, again in G,
        ' P, I, D order.
        SynchronizationGlobalArray(62) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_kWShareGGain)
        SynchronizationGlobalArray(63) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_kWSharePGain)
        SynchronizationGlobalArray(64) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_kWShareIGain)
        SynchronizationGlobalArray(65) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_kWShareDGain)
        SynchronizationGlobalArray(66) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_kVArShareGGain)
        SynchronizationGlobalArray(67) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_kVArSharePGain)
        SynchronizationGlobalArray(68) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_kVArShareIGain)
        SynchronizationGlobalArray(69) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_kVArShareDGain)

        SynchronizationGlobalArray(86) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_LoadManagmentInhibitDelay)

        SynchronizationGlobalArray(58) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_GensetDelayedStart)
        SynchronizationGlobalArray(59) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_GensetQuickStart)
        SynchronizationGlobalArray(60) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_GensetDelayedStop)
        SynchronizationGlobalArray(61) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_GensetRunStopDelay)

        SynchronizationGlobalArray(44) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_PeakLoppingMaxMainsPower)
        SynchronizationGlobalArray(45) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_PeakLoppingStartPower)
        SynchronizationGlobalArray(46) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_PeakLoppingStopPower)
        SynchronizationGlobalArray(47) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_PeakLoppingDelay)
        SynchronizationGlobalArray(84) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_MainsActivePowerRate)
        SynchronizationGlobalArray(85) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_MainsReactivePowerRate)

        SynchronizationGlobalArray(48) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_ExportedPower)
        ' A TrackBar's Value is already an Integer, so it is stored exactly as it is, with no
        ' rounding and no decimal scaling.
        SynchronizationGlobalArray(49) = TrckBr_ExpPowFactor.Value

        ' These three controls use a different naming style but go through the same scaling
        ' helper. Their stored integers therefore depend on each control's DecimalPlaces in the
        ' same way.
        SynchronizationGlobalArray(89) = GetSynchronizationParameters_NmUpDown_Value(NumUpDwn_MinExpPow) ' v3.43.07
        SynchronizationGlobalArray(90) = GetSynchronizationParameters_NmUpDown_Value(NumUpDwn_ExpPowRamp)		 ' v3.43.07
        SynchronizationGlobalArray(91) = GetSynchronizationParameters_NmUpDown_Value(NumUpDwn_FreqBarrier)		 ' v3.43.07

        ' The fixed-kW gains fill 50 to 53 and the fixed power-factor gains fill 54 to 57, each
        ' group in G, P, I, D order.
        SynchronizationGlobalArray(50) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_FixedkWGGain)
        SynchronizationGlobalArray(51) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_FixedkWPGain)
        SynchronizationGlobalArray(52) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_FixedkWIGain)
        SynchronizationGlobalArray(53) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_FixedkWDGain)
        SynchronizationGlobalArray(54) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_FixedPowerFactorGGain)
        SynchronizationGlobalArray(55) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_FixedPowerFactorPGain)
        SynchronizationGlobalArray(56) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_FixedPowerFactorIGain)
        SynchronizationGlobalArray(57) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_FixedPowerFactorDGain)

        SynchronizationGlobalArray(40) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_ParallelCheckDelay)
        SynchronizationGlobalArray(41) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_ReversePowerLimit)
        SynchronizationGlobalArray(42) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_RoCoFLimit)
        SynchronizationGlobalArray(43) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_VectorShiftLimit)
        ' Slots 92 to 97 hold the speed and voltage pulse minimum, maximum and delay, taken
        ' straight from the track bars as unscaled integers.
        SynchronizationGlobalArray(92) = TrckBr_SpeedPulseMin.Value
        SynchronizationGlobalArray(93) = TrckBr_SpeedPulseMax.Value
        SynchronizationGlobalArray(94) = TrckBr_SpeedPulseDelay.Value
        SynchronizationGlobalArray(95) = TrckBr_VoltPulseMin.Value
        SynchronizationGlobalArray(96) = TrckBr_VoltPulseMax.Value
        SynchronizationGlobalArray(97) = TrckBr_VoltPulseDelay.Value

    End Sub
    '***************************************************************************************************************************************************************************************************
    '*     Function to get the Value of a nmuericUpDown from synchronization Dialog form      
    '***************************************************************************************************************************************************************************************************
    Private Function GetSynchronizationParameters_NmUpDown_Value(ByRef nmUpDown As NumericUpDown) As Integer

        ' Any exception raised by the scaling or by the conversion is caught and ignored, and the
        ' function then returns 0. For example, Convert.ToInt32 throws when the scaled value falls
        ' outside the Int32 range.
        Try

            ' The value is kept as a Decimal until the last step, so the multiply by 10 or 100 and
            ' the rounding happen without binary floating-point error.
            Dim result As Decimal

            ' Getting the value. We set the the number of Decimal Palces for each NumericUpDown in SynchronizationForm/This Form/InitializeForm() subroutine. 
            ' so we use nmUpDwn.DecimalPlaces to Get its value and 
            ' by using Math.round() we can round off for example:12.22222 to 0 DecimalPlaces->> 12
            Select Case nmUpDown.DecimalPlaces
                ' MidpointRounding.AwayFromZero sends halves away from zero: 12.5 becomes 13 and
                ' -12.5 becomes -13. With the default banker's rounding, 12.5 would become 12.
                Case 0
                    ' for the numbers with 0 decimal places (Ex: for "55" Round (55)-> 55)
                    result = Math.Round(nmUpDown.Value, 0, MidpointRounding.AwayFromZero)
                    ' By this point result is already a whole number, so Convert.ToInt32 only
                    ' changes the type and does no further rounding.
                    Return Convert.ToInt32(result)
                ' With one decimal place the value is multiplied by 10 before rounding: 14.6
                ' becomes 146. A reader of the array divides by 10 to get 14.6 back.
                Case 1
                    ' for the numbers with 1 decimal places (Ex: for "14.6" Round (146)->>> 14.6)
                    result = Math.Round((nmUpDown.Value * 10), 0, MidpointRounding.AwayFromZero)
                    Return Convert.ToInt32(result)
                ' With two decimal places the factor is 100: 55.55 becomes 5555. If Value held
                ' more digits than shown, for example 55.555, it would round away from zero to
                ' 5556.
                Case 2
                    ' for the numbers with 2 decimal places (Ex: for "55.55" Round (5555)-> 55.55)
                    result = Math.Round((nmUpDown.Value * 100), 0, MidpointRounding.AwayFromZero)
                    Return Convert.ToInt32(result)
            End Select

        Catch ex As Exception
        End Try

        ' This line is reached when DecimalPlaces is 3 or more, or after a caught exception.
        ' Either way the stored value is 0, which the caller cannot tell apart from a real setting
        ' of zero.
        Return 0

    End Function

End Class
End Namespace
