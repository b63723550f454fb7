' Copies the synchronization settings shown on the form into the shared
' SynchronizationGlobalArray, one integer per slot, so that other code can read them from the
' array. The routine first clears every slot to zero and then writes each control's value into a
' fixed index. Numeric up-down values go through GetSynchronizationParameters_NmUpDown_Value,
' which turns decimal values into whole numbers by multiplying by 10 or 100 to match the control's
' decimal places. Combo boxes go through a separate helper, and track bars are stored as they are.
' Any slot this routine does not assign keeps the zero from the clearing pass.
Imports System.Math
Imports System.IO.Ports


Namespace D9001D
Partial Public Class MainFrm_D710
	Inherits Form


#Region "Synchronization form Method(s)/Function(s)"

	''' <summary>
	''' Rebuilds the whole parameter array from the current control values. Each index is set by a
	''' single assignment below, so the order of the assignments does not change the result. The
	''' clearing loop must run first: without it, slots with no control here would keep values left
	''' from an earlier fill.
	''' </summary>
	Private Sub SetSynchronizationParamatersValuesFromGUIObject()

		' =============================================================================================
		' Set All SynchronizationGlobalArray Values To 0 before writing new parameter values.
		' =============================================================================================
		Dim idx As Integer

		' The bounds come from the array's own length, so every existing slot is cleared whatever
		' size the array was given. A zero-length array skips the loop.
		For idx = 0 To (SynchronizationGlobalArray.Length - 1)
			SynchronizationGlobalArray(idx) = 0
		Next
		' =============================================================================================
		' SYNCHRONIZATION TAB-PAGE ELEMENTS
		SynchronizationGlobalArray(8) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_ReversePower)
		SynchronizationGlobalArray(17) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_SynchronizationTimer)
		SynchronizationGlobalArray(18) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_ContactorTimer)
		' Unlike its neighbours, this slot is chosen by the value of HarmChnIxMax, not by a
		' literal index. If that value ever matches another index used in this routine, the
		' assignment that runs later overwrites the earlier one.
		SynchronizationGlobalArray(HarmChnIxMax) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_MaxFrequencyDifference)
		SynchronizationGlobalArray(20) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_MaxVoltageDifference)
		SynchronizationGlobalArray(21) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_MaxAngleDifference)
		' The 60 is added after the helper has scaled the value. For example, a control with one
		' decimal place showing -0.5 gives -5 from the helper, and 55 is stored. A control showing
		' 1.1 gives 11, and 71 is stored. This keeps the stored number non-negative across the
		' control's signed range.
		SynchronizationGlobalArray(81) = ((GetSynchronizationParameters_NmUpDown_Value(nmUpDown_PhaseOfset)) + 60) ' Multiple Values Ranged between [-1.1Hz To + 1.1Hz] ==> ([-11 to 11] + 60 = [49 .. 71Hz])
		SynchronizationGlobalArray(2) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_DatalinkAdress)
		SynchronizationGlobalArray(79) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_GensetNumberInSystem)
		' Combo boxes are read through GetSynchronizationParameter_CmbBox_Value and not through
		' the numeric helper, so no decimal scaling is applied to these slots.
		SynchronizationGlobalArray(78) = GetSynchronizationParameter_CmbBox_Value(cmbBx_DatalinkBaudRate) ' Baud Rate Calculated Using ==> 9600 * (X + 1) (X = 0 .. 7)
		SynchronizationGlobalArray(3) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_DeviceRunStopPriority)
		SynchronizationGlobalArray(5) = GetSynchronizationParameter_CmbBox_Value(cmbBx_MultiGensetStartUpOption)
		SynchronizationGlobalArray(82) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_NumberOfMainSyncUnitsInSystem)
		SynchronizationGlobalArray(22) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_DwellTimeOut)
		SynchronizationGlobalArray(7) = GetSynchronizationParameter_CmbBox_Value(cmbBx_InsufficientStartupPowerAction)
		SynchronizationGlobalArray(80) = GetSynchronizationParameter_CmbBox_Value(cmbBx_MinimumGensetFailAction)
		SynchronizationGlobalArray(87) = GetSynchronizationParameter_CmbBox_Value(cmbBx_ExcitationLossAlarm)
		SynchronizationGlobalArray(0) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_GensetActivePowerRate)
		SynchronizationGlobalArray(1) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_GensetReactivePowerRate)
		SynchronizationGlobalArray(4) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_MasterChangeDelay)
		SynchronizationGlobalArray(6) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_MultiGensetStartUpPower)
		SynchronizationGlobalArray(83) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_DeadBusbarLimit)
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
		SynchronizationGlobalArray(70) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_NominalFrequencyGGain)
		SynchronizationGlobalArray(71) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_NominalFrequencyPGain)
		SynchronizationGlobalArray(72) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_NominalFrequencyIGain)
		SynchronizationGlobalArray(73) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_NominalFrequencyDGain)
		SynchronizationGlobalArray(74) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_NominalVoltageGGain)
		SynchronizationGlobalArray(75) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_NominalVoltagePGain)
		SynchronizationGlobalArray(76) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_NominalVoltageIGain)
		SynchronizationGlobalArray(77) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_NominalVoltageDGain)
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
		' TrackBar.Value is already an Integer, so it is stored directly with no rounding or
		' decimal scaling.
		SynchronizationGlobalArray(49) = TrckBr_ExpPowFactor.Value
		' These controls use a different naming style but pass through the same scaling helper as
		' the nmUpDown controls.
		SynchronizationGlobalArray(89) = GetSynchronizationParameters_NmUpDown_Value(NumUpDwn_MinExpPow)
		SynchronizationGlobalArray(90) = GetSynchronizationParameters_NmUpDown_Value(NumUpDwn_ExpPowRamp)
		SynchronizationGlobalArray(91) = GetSynchronizationParameters_NmUpDown_Value(NumUpDwn_FreqBarrier)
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
		' The six pulse track bars fill the consecutive slots 92 to 97 with their raw integer
		' positions.
		SynchronizationGlobalArray(92) = TrckBr_SpeedPulseMin.Value
		SynchronizationGlobalArray(93) = TrckBr_SpeedPulseMax.Value
		SynchronizationGlobalArray(94) = TrckBr_SpeedPulseDelay.Value
		SynchronizationGlobalArray(95) = TrckBr_VoltPulseMin.Value
		SynchronizationGlobalArray(96) = TrckBr_VoltPulseMax.Value
		SynchronizationGlobalArray(97) = TrckBr_VoltPulseDelay.Value
		' =============================================================================================
	End Sub


	''' <summary>
	''' Returns the control's value as a whole number scaled by its DecimalPlaces, so the decimal
	''' digits survive in integer form. ByRef is not used to reassign the control; only its
	''' DecimalPlaces and Value are read. If DecimalPlaces is 3 or more, no case matches and the
	''' function returns 0, the Integer default. It also returns 0 when an exception is caught.
	''' </summary>
	Private Function GetSynchronizationParameters_NmUpDown_Value(ByRef nmUpDown As NumericUpDown) As Integer
		Try
			' The scale factor is 10 raised to DecimalPlaces: 1, 10 or 100 for the three handled
			' cases.
			Select Case (nmUpDown.DecimalPlaces)
				Case 0
					' Rounding away from zero sends midpoints outward, for example 2.5 to 3 and
					' -2.5 to -3. This differs from Decimal.Round's default banker's rounding,
					' which would give 2 and -2.
					Dim dNumber As Decimal = Decimal.Round(nmUpDown.Value, 0, MidpointRounding.AwayFromZero)
					Return Convert.ToInt32(dNumber) ' 0 Digits Precised
				Case 1
					' The value is multiplied by 10 before rounding, so one decimal digit is kept
					' as an integer, for example 4.7 to 47. Extra precision is rounded off, for
					' example 4.75 to 47.5 to 48.
					Dim f As Decimal = Decimal.Round(nmUpDown.Value * 10, 0, MidpointRounding.AwayFromZero)
					Return Convert.ToInt32(f) ' 1 Significan Digits Precised
				Case 2
					' The value is multiplied by 100 before rounding, for example 0.35 to 35 and
					' -1.005 to -100.5 to -101.
					Dim fi As Decimal = Decimal.Round(nmUpDown.Value * 100, 0, MidpointRounding.AwayFromZero)
					' Convert.ToInt32 throws an OverflowException if the scaled value falls
					' outside the Int32 range. That exception is handled by the Catch block below.
					Return Convert.ToInt32(fi) ' 2 Significan Digits Precised
			End Select
		Catch ex As Exception
			' The error dialog is shown only when EnableDynamicPropertyBindingWithGensetMainFrm is
			' False. Otherwise the failure is silent, and only the 0 return value reflects it.
			If (EnableDynamicPropertyBindingWithGensetMainFrm = False) Then
				' The message names this routine and gives the exception text, using the program
				' title from MBVariable.MsgBxPrgTitleStr as the caption.
				MessageBox.Show("MainFrmm/GetSynchronizationParameters_NmUpDown_Value()-->" + vbCrLf + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
			End If
		End Try
	End Function


#End Region


End Class
End Namespace
