' Gathers the synchronization settings shown on the form's controls into the flat
' SynchronizationGlobalArray, one fixed slot per setting. The array is zeroed before any control
' is read, so a slot that no control maps to ends up as 0 rather than keeping an earlier value.
' NumericUpDown controls are read through GetSynchronizationParameters_NmUpDown_Value and combo
' boxes through GetSynchronizationParameter_CmbBox_Value, while the TrackBar positions are copied
' directly. The slots are filled in the order of the form's groups rather than in index order, so
' the slot number on each line, not its position, decides where a value lands.
Imports System.IO.Ports
Imports System.Net.Mail
Imports System.Security
Imports System.Security.Cryptography
Imports System.Text.Encoding
Imports Microsoft
Imports System.Windows.Forms.DataVisualization.Charting


Namespace D9001D
Partial Public Class MainFrm_D500MK2
    Inherits System.Windows.Forms.Form

#Region " SYNCHRONIZATION PUBLIC  VARIABLE STORE "

#Region "  public variable "

    ''' <summary>
    ''' Rebuilds the whole array on every call instead of updating only changed slots, so any caller
    ''' that needs the current form state can simply call this first. The array has to reach index
    ''' 97, the highest slot written below; a shorter array throws IndexOutOfRangeException partway
    ''' through, with the slots before that point already written.
    ''' </summary>
    Private Sub SetSynchronizationParamatersValuesFromGUIObject()
        Dim Iter As Int32
        ' Runs from 0 to Length - 1, so an empty array makes the loop do nothing and the first
        ' assignment after it then throws.
        For Iter = 0 To SynchronizationGlobalArray.Length - 1
            ' The clearing has to come before the assignments. Slot 88 is never written below, nor
            ' is any slot beyond 97, so these stay 0 only because of this loop.
            SynchronizationGlobalArray(Iter) = 0
        Next
        ' The assignments from here on each fill one slot, and apart from the slot picked by
        ' HarmChnIxMax, no literal index repeats.
        SynchronizationGlobalArray(8) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_ReversePower)                                'Parametr                       'adr=8
        SynchronizationGlobalArray(17) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_SynchronizationTimer)                     'Parametr
        SynchronizationGlobalArray(18) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_ContactorTimer)
        ' The slot here comes from HarmChnIxMax rather than a literal, so changing that value
        ' moves where the maximum frequency difference is stored. If it ever equals a literal
        ' index written further down, that later line overwrites this value.
        SynchronizationGlobalArray(HarmChnIxMax) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_MaxFrequencyDifference)                          'Parametr   HarmChnIxMax
        SynchronizationGlobalArray(20) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_MaxVoltageDifference)
        SynchronizationGlobalArray(21) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_MaxAngleDifference)
        ' The stored number is 60 more than the control shows, so a reading of 0 stores 60 and a
        ' reading of -15 stores 45. Code reading slot 81 back into the control has to subtract the
        ' same 60.
        SynchronizationGlobalArray(81) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_PhaseOfset) + 60   'Parametr
        ' Slots 2, 79, 78 and 3 hold the datalink and multi-genset addressing settings. They sit
        ' among unrelated slots, so their neighbours in the array are not their neighbours on the
        ' form.
        SynchronizationGlobalArray(2) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_DatalinkAdress)
        SynchronizationGlobalArray(79) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_GensetNumberInSystem)
        ' The combo box helper supplies the number for the baud rate choice. Slots 5, 7, 80 and 87
        ' further down use the same helper.
        SynchronizationGlobalArray(78) = GetSynchronizationParameter_CmbBox_Value(cmbBx_DatalinkBaudRate)
        SynchronizationGlobalArray(3) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_DeviceRunStopPriority)
        SynchronizationGlobalArray(5) = GetSynchronizationParameter_CmbBox_Value(cmbBx_MultiGensetStartUpOption)
        SynchronizationGlobalArray(82) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_NumberOfMainSyncUnitsInSystem)
        SynchronizationGlobalArray(22) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_DwellTimeOut)
        SynchronizationGlobalArray(7) = GetSynchronizationParameter_CmbBox_Value(cmbBx_InsufficientStartupPowerAction)
        SynchronizationGlobalArray(80) = GetSynchronizationParameter_CmbBox_Value(cmbBx_MinimumGensetFailAction)
        SynchronizationGlobalArray(87) = GetSynchronizationParameter_CmbBox_Value(cmbBx_ExcitationLossAlarm)
        ' Slots 0, 1, 4 and 6 are filled late in the method even though they are the lowest
        ' indices. Because every slot is written at most once, moving these lines does not change
        ' the result.
        SynchronizationGlobalArray(0) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_GensetActivePowerRate)
        SynchronizationGlobalArray(1) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_GensetReactivePowerRate)
        SynchronizationGlobalArray(4) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_MasterChangeDelay)
        SynchronizationGlobalArray(6) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_MultiGensetStartUpPower)
        SynchronizationGlobalArray(83) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_DeadBusbarLimit)
        ' Slots 23 to 34 hold the four gains for each of the phase, frequency and voltage loops in
        ' G, P, I, D order. The nominal frequency and voltage gains follow in 70 to 77 in the same
        ' order.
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
        ' Slots 9 to 12 hold the governor output limits, rest point and droop. Slots 13 to 16
        ' repeat that pattern for the AVR output.
        SynchronizationGlobalArray(9) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_GovernorOutLowLimit)
        SynchronizationGlobalArray(10) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_GovernorOutHighLimit)
        SynchronizationGlobalArray(11) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_GovernorOutRestPoint)
        SynchronizationGlobalArray(12) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_GovernorOutDroop)
        SynchronizationGlobalArray(13) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_AVROutLowLimit)
        SynchronizationGlobalArray(14) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_AVROutHighLimit)
        SynchronizationGlobalArray(15) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_AVROutRestPoint)
        SynchronizationGlobalArray(16) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_AVROutDroop)
        ' Slots 35 to 39 hold the soft transfer timer and the ramp settings. The kW and kVAr share
        ' gains follow in 62 to 69, again in G, P, I, D order.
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
        ' Slot 86 is followed by the genset start and stop delays in 58 to 61. The peak lopping
        ' settings fill 44 to 47 after that.
        SynchronizationGlobalArray(86) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_LoadManagmentInhibitDelay)
        SynchronizationGlobalArray(58) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_GensetDelayedStart)
        SynchronizationGlobalArray(59) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_GensetQuickStart)
        SynchronizationGlobalArray(60) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_GensetDelayedStop)
        SynchronizationGlobalArray(61) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_GensetRunStopDelay)
        SynchronizationGlobalArray(44) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_PeakLoppingMaxMainsPower)
        SynchronizationGlobalArray(45) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_PeakLoppingStartPower)
        SynchronizationGlobalArray(46) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_PeakLoppingStopPower)
        SynchronizationGlobalArray(47) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_PeakLoppingDelay)
        ' The mains power rates go to 84 and 85, next to the dead busbar limit in 83 rather than
        ' next to the other mains or export settings.
        SynchronizationGlobalArray(84) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_MainsActivePowerRate)
        SynchronizationGlobalArray(85) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_MainsReactivePowerRate)
        SynchronizationGlobalArray(48) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_ExportedPower)
        ' Slot 49 takes the TrackBar's integer Value as it stands, with no helper call, so the
        ' stored number is exactly the slider position.
        SynchronizationGlobalArray(49) = TrckBr_ExpPowFactor.Value
        ' Slots 89 to 91 come from controls named NumUpDwn_ rather than nmUpDown_, but they still
        ' pass through the same NumericUpDown helper.
        SynchronizationGlobalArray(89) = GetSynchronizationParameters_NmUpDown_Value(NumUpDwn_MinExpPow)
        SynchronizationGlobalArray(90) = GetSynchronizationParameters_NmUpDown_Value(NumUpDwn_ExpPowRamp)
        SynchronizationGlobalArray(91) = GetSynchronizationParameters_NmUpDown_Value(NumUpDwn_FreqBarrier)
        ' Slots 50 to 57 hold the fixed kW gains and then the fixed power factor gains, each in G,
        ' P, I, D order.
        SynchronizationGlobalArray(50) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_FixedkWGGain)
        SynchronizationGlobalArray(51) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_FixedkWPGain)
        SynchronizationGlobalArray(52) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_FixedkWIGain)
        SynchronizationGlobalArray(53) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_FixedkWDGain)
        SynchronizationGlobalArray(54) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_FixedPowerFactorGGain)
        SynchronizationGlobalArray(55) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_FixedPowerFactorPGain)
        SynchronizationGlobalArray(56) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_FixedPowerFactorIGain)
        SynchronizationGlobalArray(57) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_FixedPowerFactorDGain)
        ' Slots 40 to 43 hold the parallel check delay and the three protection limits.
        SynchronizationGlobalArray(40) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_ParallelCheckDelay)
        SynchronizationGlobalArray(41) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_ReversePowerLimit)
        SynchronizationGlobalArray(42) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_RoCoFLimit)
        SynchronizationGlobalArray(43) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_VectorShiftLimit)

        ' Slots 92 to 97 are copied straight from TrackBar positions, with no helper involved.
        ' These are the highest slots the method writes.
        SynchronizationGlobalArray(92) = TrckBr_SpeedPulseMin.Value
        SynchronizationGlobalArray(93) = TrckBr_SpeedPulseMax.Value
        SynchronizationGlobalArray(94) = TrckBr_SpeedPulseDelay.Value
        ' The voltage pulse minimum, maximum and delay in 95 to 97 mirror the speed pulse triple
        ' in 92 to 94, so a change to one group's layout usually has to be matched in the other.
        SynchronizationGlobalArray(95) = TrckBr_VoltPulseMin.Value
        SynchronizationGlobalArray(96) = TrckBr_VoltPulseMax.Value
        SynchronizationGlobalArray(97) = TrckBr_VoltPulseDelay.Value

    End Sub

#End Region

#End Region

End Class 'MainFrm_D500MK2
End Namespace
