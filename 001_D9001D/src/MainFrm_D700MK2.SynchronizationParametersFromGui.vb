' Copies the synchronization settings shown on the form into SynchronizationGlobalArray, one slot
' per setting. The single routine first zeroes every slot and then overwrites selected slots from
' numeric up-down controls, combo boxes and track bars. Up-down and combo values pass through the
' helpers GetSynchronizationParameters_NmUpDown_Value and
' GetSynchronizationParameter_CmbBox_Value, while track bar positions are copied directly. The
' array is form-level state, so any code that reads it afterwards sees the values as they stood in
' the GUI at the moment of the call.
Imports System.Drawing.Printing
Imports System.Management
Imports System.IO.Ports
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
Imports System.Data.OleDb

Namespace D9001D
Partial Public Class MainFrm_D700MK2
    Inherits System.Windows.Forms.Form

#Region "Synchronization Marshalling"

    ''' <summary>
    ''' Rebuilds the whole array from the controls on each call, so it should run after the user's
    ''' edits are final and before anything reads SynchronizationGlobalArray. The array must already
    ''' exist: a Nothing array fails at .Length with NullReferenceException. It must also have at
    ''' least 98 elements, because the highest literal index used is 97 and a shorter array raises
    ''' IndexOutOfRangeException partway through.
    ''' </summary>
    Private Sub SetSynchronizationParamatersValuesFromGUIObject()
        Dim i As Int32

        ' Zeroing first means any slot that no statement below assigns keeps 0 rather than a value
        ' left from an earlier call. The loop bound follows the array's real length, so extra
        ' slots are cleared too.
        For i = 0 To SynchronizationGlobalArray.Length - 1
            SynchronizationGlobalArray(i) = 0
        Next

        ' Slots are assigned in GUI grouping order, not in index order, so the position of a
        ' statement says nothing about which element it fills. Check the index literal before
        ' moving or adding a setting.
        SynchronizationGlobalArray(8) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_ReversePower)
        SynchronizationGlobalArray(17) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_SynchronizationTimer)
        SynchronizationGlobalArray(18) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_ContactorTimer)
        ' This is the only assignment whose slot comes from a variable. Whatever HarmChnIxMax
        ' holds when this runs decides which element receives the maximum frequency difference. If
        ' it equals an index written later, the later statement overwrites this value.
        SynchronizationGlobalArray(HarmChnIxMax) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_MaxFrequencyDifference)
        SynchronizationGlobalArray(20) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_MaxVoltageDifference)
        SynchronizationGlobalArray(21) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_MaxAngleDifference)
        ' The stored value is shifted by 60 after the helper returns. For example, an up-down
        ' showing -15 is stored as 45 and one showing 0 is stored as 60, so whatever reads slot 81
        ' must subtract 60 to recover the displayed figure.
        SynchronizationGlobalArray(81) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_PhaseOfset) + 60
        ' Slots 2, 79 and 78 carry the datalink address, this unit's number in the system and the
        ' baud rate. The baud rate comes from a combo box, so its stored form is whatever
        ' GetSynchronizationParameter_CmbBox_Value returns, not necessarily the text shown.
        SynchronizationGlobalArray(2) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_DatalinkAdress)
        SynchronizationGlobalArray(79) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_GensetNumberInSystem)
        ' Combo boxes feed slots 78, 5, 7, 80 and 87. Every other value in this routine comes from
        ' an up-down helper or a track bar.
        SynchronizationGlobalArray(78) = GetSynchronizationParameter_CmbBox_Value(Me.cmbBx_DatalinkBaudRate)
        SynchronizationGlobalArray(3) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_DeviceRunStopPriority)
        SynchronizationGlobalArray(5) = GetSynchronizationParameter_CmbBox_Value(Me.cmbBx_MultiGensetStartUpOption)
        SynchronizationGlobalArray(82) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_NumberOfMainSyncUnitsInSystem)
        SynchronizationGlobalArray(22) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_DwellTimeOut)
        SynchronizationGlobalArray(7) = GetSynchronizationParameter_CmbBox_Value(Me.cmbBx_InsufficientStartupPowerAction)
        SynchronizationGlobalArray(80) = GetSynchronizationParameter_CmbBox_Value(Me.cmbBx_MinimumGensetFailAction)
        SynchronizationGlobalArray(87) = GetSynchronizationParameter_CmbBox_Value(Me.cmbBx_ExcitationLossAlarm)
        ' Slots 0 and 1 hold the genset active and reactive power rates, and slots 84 and 85 below
        ' hold the matching mains rates.
        SynchronizationGlobalArray(0) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_GensetActivePowerRate)
        SynchronizationGlobalArray(1) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_GensetReactivePowerRate)
        SynchronizationGlobalArray(4) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_MasterChangeDelay)
        SynchronizationGlobalArray(6) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_MultiGensetStartUpPower)
        SynchronizationGlobalArray(83) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_DeadBusbarLimit)
        ' Each controller here has four consecutive slots in the order G, P, I, D: phase uses
        ' 23–26, frequency 27–30 and voltage 31–34. Keep that order when adding gains so that
        ' consumers indexing by offset stay aligned.
        SynchronizationGlobalArray(23) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_PhaseGlobalGain)
        SynchronizationGlobalArray(24) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_PhasePGain)
        SynchronizationGlobalArray(25) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_PhaseIGain)
        SynchronizationGlobalArray(26) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_PhaseDGain)
        SynchronizationGlobalArray(27) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_FrequencyGGain)
        SynchronizationGlobalArray(28) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_FrequencyPGain)
        SynchronizationGlobalArray(29) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_FrequencyIGain)
        SynchronizationGlobalArray(30) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_FrequencyDGain)
        SynchronizationGlobalArray(31) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_VoltageGGain)
        SynchronizationGlobalArray(32) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_VoltagePGain)
        SynchronizationGlobalArray(33) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_VoltageIGain)
        SynchronizationGlobalArray(34) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_VoltageDGain)
        ' Nominal frequency and nominal voltage gains sit at 70–73 and 74–77, in the same G, P, I,
        ' D order as the groups above.
        SynchronizationGlobalArray(70) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_NominalFrequencyGGain)
        SynchronizationGlobalArray(71) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_NominalFrequencyPGain)
        SynchronizationGlobalArray(72) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_NominalFrequencyIGain)
        SynchronizationGlobalArray(73) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_NominalFrequencyDGain)
        SynchronizationGlobalArray(74) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_NominalVoltageGGain)
        SynchronizationGlobalArray(75) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_NominalVoltagePGain)
        SynchronizationGlobalArray(76) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_NominalVoltageIGain)
        SynchronizationGlobalArray(77) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_NominalVoltageDGain)
        ' Governor output limits, rest point and droop use 9–12, and the AVR counterparts use
        ' 13–16. In both groups the low limit comes before the high limit.
        SynchronizationGlobalArray(9) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_GovernorOutLowLimit)
        SynchronizationGlobalArray(10) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_GovernorOutHighLimit)
        SynchronizationGlobalArray(11) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_GovernorOutRestPoint)
        SynchronizationGlobalArray(12) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_GovernorOutDroop)
        SynchronizationGlobalArray(13) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_AVROutLowLimit)
        SynchronizationGlobalArray(14) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_AVROutHighLimit)
        SynchronizationGlobalArray(15) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_AVROutRestPoint)
        SynchronizationGlobalArray(16) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_AVROutDroop)
        ' Soft transfer, ramp rates and ramp limits fill 35–39. The kW and kVAr share gains fill
        ' 62–65 and 66–69, again in G, P, I, D order.
        SynchronizationGlobalArray(35) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_SoftTransferTimer)
        SynchronizationGlobalArray(36) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_kWRamp)
        SynchronizationGlobalArray(37) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_kVArRamp)
        SynchronizationGlobalArray(38) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_RampOnHighLimit)
        SynchronizationGlobalArray(39) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_RampOffLowLimit)
        SynchronizationGlobalArray(62) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_kWShareGGain)
        SynchronizationGlobalArray(63) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_kWSharePGain)
        SynchronizationGlobalArray(64) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_kWShareIGain)
        SynchronizationGlobalArray(65) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_kWShareDGain)
        SynchronizationGlobalArray(66) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_kVArShareGGain)
        SynchronizationGlobalArray(67) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_kVArSharePGain)
        SynchronizationGlobalArray(68) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_kVArShareIGain)
        SynchronizationGlobalArray(69) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_kVArShareDGain)
        SynchronizationGlobalArray(86) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_LoadManagmentInhibitDelay)

        ' Genset start and stop timing occupies the contiguous block 58–61.
        SynchronizationGlobalArray(58) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_GensetDelayedStart)
        SynchronizationGlobalArray(59) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_GensetQuickStart)
        SynchronizationGlobalArray(60) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_GensetDelayedStop)
        SynchronizationGlobalArray(61) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_GensetRunStopDelay)

        ' Peak lopping settings take 44–47, while the mains power rates jump to 84–85.
        SynchronizationGlobalArray(44) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_PeakLoppingMaxMainsPower)
        SynchronizationGlobalArray(45) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_PeakLoppingStartPower)
        SynchronizationGlobalArray(46) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_PeakLoppingStopPower)
        SynchronizationGlobalArray(47) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_PeakLoppingDelay)
        SynchronizationGlobalArray(84) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_MainsActivePowerRate)
        SynchronizationGlobalArray(85) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_MainsReactivePowerRate)
        'PowerExportGroup
        SynchronizationGlobalArray(48) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_ExportedPower)
        ' The track bar position is stored as its raw integer Value without a helper, so it keeps
        ' the bar's own Minimum–Maximum scale.
        SynchronizationGlobalArray(49) = TrckBr_ExpPowFactor.Value
        ' Minimum exported power, export ramp and frequency barrier were placed at 89–91, apart
        ' from exported power at 48 and power factor at 49.
        SynchronizationGlobalArray(89) = GetSynchronizationParameters_NmUpDown_Value(Me.NumUpDwn_MinExpPow)
        SynchronizationGlobalArray(90) = GetSynchronizationParameters_NmUpDown_Value(Me.NumUpDwn_ExpPowRamp)
        SynchronizationGlobalArray(91) = GetSynchronizationParameters_NmUpDown_Value(Me.NumUpDwn_FreqBarrier)
        SynchronizationGlobalArray(50) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_FixedkWGGain)
        SynchronizationGlobalArray(51) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_FixedkWPGain)
        SynchronizationGlobalArray(52) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_FixedkWIGain)
        SynchronizationGlobalArray(53) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_FixedkWDGain)
        SynchronizationGlobalArray(54) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_FixedPowerFactorGGain)
        SynchronizationGlobalArray(55) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_FixedPowerFactorPGain)
        SynchronizationGlobalArray(56) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_FixedPowerFactorIGain)
        SynchronizationGlobalArray(57) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_FixedPowerFactorDGain)

        ' Parallel check delay and the reverse power, RoCoF and vector shift limits use 40–43.
        ' Slot 41 comes from nmUpDown_ReversePowerLimit, which is a different control from
        ' nmUpDown_ReversePower at slot 8.
        SynchronizationGlobalArray(40) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_ParallelCheckDelay)
        SynchronizationGlobalArray(41) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_ReversePowerLimit)
        SynchronizationGlobalArray(42) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_RoCoFLimit)
        SynchronizationGlobalArray(43) = GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_VectorShiftLimit)

        'AnlogoSetPointGroupBox
        SynchronizationGlobalArray(92) = TrckBr_SpeedPulseMin.Value
        ' Like slot 49, the speed pulse minimum, maximum and delay in 92–94 are raw track bar
        ' positions.
        SynchronizationGlobalArray(93) = TrckBr_SpeedPulseMax.Value
        SynchronizationGlobalArray(94) = TrckBr_SpeedPulseDelay.Value
        SynchronizationGlobalArray(95) = TrckBr_VoltPulseMin.Value
        SynchronizationGlobalArray(96) = TrckBr_VoltPulseMax.Value
        ' The voltage pulse settings fill 95–97. Slot 97 is the highest literal index written, so
        ' it sets the minimum array length.
        SynchronizationGlobalArray(97) = TrckBr_VoltPulseDelay.Value
    End Sub

#End Region

End Class
End Namespace
