' Copies the current synchronization settings from the form's controls into
' SynchronizationGlobalArray, one integer per slot, with each slot index taken from a SynchCH
' member. Numeric up-downs are turned into fixed-point integers by
' GetSynchronizationParameters_NmUpDown_Value according to their DecimalPlaces. Combo boxes
' contribute their selected index through GetSynchronizationParameter_CmbBox_Value, and track bars
' contribute their raw Value. SetSynchronizationParamatersValuesFromGUIObject rebuilds the whole
' array in one pass, so calling it after any control change leaves every slot matching the screen.
Imports System.Threading 'Needed for thread Sleep
Imports System.Math
Imports System.Management
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Windows

Imports System.Data 'Needed to Import excel
Imports System.Data.OleDb 'Needed to Import excel

Imports System.IO.MemoryStream
Imports System.Xml.Serialization


Namespace D9001D
Partial Public Class MainFrmm
    Inherits System.Windows.Forms.Form


    ''16. LOCAL FUNCTIONS 
    ''----------------------


    '=============================================
    Private Sub SetSynchronizationParamatersValuesFromGUIObject()
        'This function Updates the SynchronizationGlobalArray values with values set in Numeric
        'Up_Downs and comboBoxes for the relevant synchronization parameters
        'Usually used when a value is changed in GUI object to keep the underlying memory array updated

        Dim Ix As Integer

        ' Every slot is zeroed before the copy, so any index that is not written below ends up as
        ' 0 rather than keeping a value from an earlier call.
        For Ix = 0 To SynchronizationGlobalArray.Length - 1
            SynchronizationGlobalArray(Ix) = 0
        Next

        ' Each line uses the same pattern: the SynchCH member picks the slot, and the helper
        ' supplies the control value scaled to an integer. For example, an up-down with one
        ' decimal place that shows 2.5 stores 25.
        SynchronizationGlobalArray(SynchCH.ReversePower) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_ReversePower)
        SynchronizationGlobalArray(SynchCH.SynchronizationTimer) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_SynchronizationTimer)
        SynchronizationGlobalArray(SynchCH.ContactorTimer) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_ContactorTimer)
        SynchronizationGlobalArray(SynchCH.MaxFrequencyDifference) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_MaxFrequencyDifference)
        SynchronizationGlobalArray(SynchCH.MaxVoltageDifference) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_MaxVoltageDifference)
        SynchronizationGlobalArray(SynchCH.MaxAngleDifference) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_MaxAngleDifference)
        ' The phase offset is stored 60 higher than the scaled control value, so a reader of this
        ' slot has to subtract 60 to recover it. With 0 decimal places, -15 shown becomes 45. With
        ' 1 decimal place, -1.5 becomes -15 + 60 = 45, because the 60 is added after scaling.
        SynchronizationGlobalArray(SynchCH.PhaseOfset) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_PhaseOfset) + 60
        SynchronizationGlobalArray(SynchCH.DatalinkAdress) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_DatalinkAdress)
        SynchronizationGlobalArray(SynchCH.GensetNumberInSystem) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_GensetNumberInSystem)
        ' A combo box is stored as its SelectedIndex, not its text, so the order of the items in
        ' the list is the encoding. Reordering, inserting or removing items changes the numbers
        ' written here.
        SynchronizationGlobalArray(SynchCH.DatalinkBaudRate) = _
        GetSynchronizationParameter_CmbBox_Value(cmbBx_DatalinkBaudRate)
        SynchronizationGlobalArray(SynchCH.DeviceRunStopPriority) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_DeviceRunStopPriority)
        ' This slot also comes from an index, so the first item in this list and a combo box with
        ' nothing selected both store 0.
        SynchronizationGlobalArray(SynchCH.MultiGensetStartUpOption) = _
        GetSynchronizationParameter_CmbBox_Value(cmbBx_MultiGensetStartUpOption)
        SynchronizationGlobalArray(SynchCH.NumberOfMainSyncUnitsInSystem) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_NumberOfMainSyncUnitsInSystem)
        SynchronizationGlobalArray(SynchCH.DwellTimeOut) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_DwellTimeOut)
        SynchronizationGlobalArray(SynchCH.InsufficientStartupPowerAction) = _
        GetSynchronizationParameter_CmbBox_Value(cmbBx_InsufficientStartupPowerAction)
        SynchronizationGlobalArray(SynchCH.MinimumGensetFailAction) = _
        GetSynchronizationParameter_CmbBox_Value(cmbBx_MinimumGensetFailAction)
        SynchronizationGlobalArray(SynchCH.ExcitationLossAlarm) = _
        GetSynchronizationParameter_CmbBox_Value(cmbBx_ExcitationLossAlarm)
        SynchronizationGlobalArray(SynchCH.GensetActivePowerRate) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_GensetActivePowerRate)
        SynchronizationGlobalArray(SynchCH.GensetReactivePowerRate) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_GensetReactivePowerRate)
        SynchronizationGlobalArray(SynchCH.MasterChangeDelay) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_MasterChangeDelay)
        SynchronizationGlobalArray(SynchCH.MultiGensetStartUpPower) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_MultiGensetStartUpPower)
        SynchronizationGlobalArray(SynchCH.DeadBusbarLimit) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_DeadBusbarLimit)
        SynchronizationGlobalArray(SynchCH.PhaseGlobalGain) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_PhaseGlobalGain)
        SynchronizationGlobalArray(SynchCH.PhasePGain) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_PhasePGain)
        SynchronizationGlobalArray(SynchCH.PhaseIGain) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_PhaseIGain)
        SynchronizationGlobalArray(SynchCH.PhaseDGain) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_PhaseDGain)
        SynchronizationGlobalArray(SynchCH.FrequencyGGain) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_FrequencyGGain)
        SynchronizationGlobalArray(SynchCH.FrequencyPGain) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_FrequencyPGain)
        SynchronizationGlobalArray(SynchCH.FrequencyIGain) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_FrequencyIGain)
        SynchronizationGlobalArray(SynchCH.FrequencyDGain) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_FrequencyDGain)
        SynchronizationGlobalArray(SynchCH.VoltageGGain) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_VoltageGGain)
        SynchronizationGlobalArray(SynchCH.VoltagePGain) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_VoltagePGain)
        SynchronizationGlobalArray(SynchCH.VoltageIGain) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_VoltageIGain)
        SynchronizationGlobalArray(SynchCH.VoltageDGain) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_VoltageDGain)
        SynchronizationGlobalArray(SynchCH.NominalFrequencyGGain) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_NominalFrequencyGGain)
        SynchronizationGlobalArray(SynchCH.NominalFrequencyPGain) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_NominalFrequencyPGain)
        SynchronizationGlobalArray(SynchCH.NominalFrequencyIGain) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_NominalFrequencyIGain)
        SynchronizationGlobalArray(SynchCH.NominalFrequencyDGain) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_NominalFrequencyDGain)
        SynchronizationGlobalArray(SynchCH.NominalVoltageGGain) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_NominalVoltageGGain)
        SynchronizationGlobalArray(SynchCH.NominalVoltagePGain) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_NominalVoltagePGain)
        SynchronizationGlobalArray(SynchCH.NominalVoltageIGain) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_NominalVoltageIGain)
        SynchronizationGlobalArray(SynchCH.NominalVoltageDGain) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_NominalVoltageDGain)
        ' The low limit, high limit and rest point are copied independently, and nothing here
        ' checks their order against each other.
        SynchronizationGlobalArray(SynchCH.GovernorOutLowLimit) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_GovernorOutLowLimit)
        SynchronizationGlobalArray(SynchCH.GovernorOutHighLimit) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_GovernorOutHighLimit)
        SynchronizationGlobalArray(SynchCH.GovernorOutRestPoint) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_GovernorOutRestPoint)
        SynchronizationGlobalArray(SynchCH.GovernorOutDroop) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_GovernorOutDroop)
        SynchronizationGlobalArray(SynchCH.AVROutLowLimit) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_AVROutLowLimit)
        SynchronizationGlobalArray(SynchCH.AVROutHighLimit) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_AVROutHighLimit)
        SynchronizationGlobalArray(SynchCH.AVROutRestPoint) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_AVROutRestPoint)
        SynchronizationGlobalArray(SynchCH.AVROutDroop) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_AVROutDroop)
        SynchronizationGlobalArray(SynchCH.SoftTransferTimer) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_SoftTransferTimer)
        SynchronizationGlobalArray(SynchCH.kWRamp) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_kWRamp)
        SynchronizationGlobalArray(SynchCH.kVArRamp) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_kVArRamp)
        SynchronizationGlobalArray(SynchCH.RampOnHighLimit) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_RampOnHighLimit)
        SynchronizationGlobalArray(SynchCH.RampOffLowLimit) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_RampOffLowLimit)
        SynchronizationGlobalArray(SynchCH.kWShareGGain) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_kWShareGGain)
        SynchronizationGlobalArray(SynchCH.kWSharePGain) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_kWSharePGain)
        SynchronizationGlobalArray(SynchCH.kWShareIGain) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_kWShareIGain)
        SynchronizationGlobalArray(SynchCH.kWShareDGain) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_kWShareDGain)
        SynchronizationGlobalArray(SynchCH.kVArShareGGain) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_kVArShareGGain)
        SynchronizationGlobalArray(SynchCH.kVArSharePGain) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_kVArSharePGain)
        SynchronizationGlobalArray(SynchCH.kVArShareIGain) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_kVArShareIGain)
        SynchronizationGlobalArray(SynchCH.kVArShareDGain) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_kVArShareDGain)
        ' This is the last entry of the main block. The grouped timers, peak settings and PID sets
        ' that follow fill further SynchCH slots in the same way.
        SynchronizationGlobalArray(SynchCH.LoadManagmentInhibitDelay) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_LoadManagmentInhibitDelay)

        'Engine start stop timers
        SynchronizationGlobalArray(SynchCH.GensetDelayedStart) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_GensetDelayedStart)
        ' These start and stop timers are scaled the same way, so a timer control with decimal
        ' places stores tenths or hundredths, not whole units.
        SynchronizationGlobalArray(SynchCH.GensetQuickStart) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_GensetQuickStart)
        SynchronizationGlobalArray(SynchCH.GensetDelayedStop) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_GensetDelayedStop)
        SynchronizationGlobalArray(SynchCH.GensetRunStopDelay) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_GensetRunStopDelay)

        'Peak Lopping
        SynchronizationGlobalArray(SynchCH.PeakLoppingMaxMainsPower) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_PeakLoppingMaxMainsPower)
        ' The start and stop power thresholds are stored exactly as entered, and their relative
        ' order is not enforced here.
        SynchronizationGlobalArray(SynchCH.PeakLoppingStartPower) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_PeakLoppingStartPower)
        SynchronizationGlobalArray(SynchCH.PeakLoppingStopPower) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_PeakLoppingStopPower)
        SynchronizationGlobalArray(SynchCH.PeakLoppingDelay) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_PeakLoppingDelay)

        ' The mains power ratings go through the same up-down scaling as the genset ratings above.
        SynchronizationGlobalArray(SynchCH.MainsActivePowerRate) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_MainsActivePowerRate)
        SynchronizationGlobalArray(SynchCH.MainsReactivePowerRate) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_MainsReactivePowerRate)

        SynchronizationGlobalArray(SynchCH.ExportedPower) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_ExportedPower)

        ' This track bar value is copied raw, without the decimal scaling that the up-downs get,
        ' so its integer range is whatever Minimum and Maximum the track bar allows.
        SynchronizationGlobalArray(SynchCH.ExportPowerFunctionActive) = TrckBr_ExpPowFactor.Value

        ' These three controls use a different name prefix, but they pass through the same scaling
        ' helper as the nmUpDown controls.
        SynchronizationGlobalArray(SynchCH.ExportPowerMinimum) = _
        GetSynchronizationParameters_NmUpDown_Value(NumUpDwn_MinExpPow)
        SynchronizationGlobalArray(SynchCH.ExportPowerRampRate) = _
        GetSynchronizationParameters_NmUpDown_Value(NumUpDwn_ExpPowRamp)
        SynchronizationGlobalArray(SynchCH.FreqBarrier) = _
        GetSynchronizationParameters_NmUpDown_Value(NumUpDwn_FreqBarrier)

        'Fixed kW PID settings
        SynchronizationGlobalArray(SynchCH.FixedkWGGain) = _
         GetSynchronizationParameters_NmUpDown_Value(nmUpDown_FixedkWGGain)
        ' The fixed kW PID gains follow the same G, P, I, D slot pattern and scaling as the other
        ' controller groups.
        SynchronizationGlobalArray(SynchCH.FixedkWPGain) = _
         GetSynchronizationParameters_NmUpDown_Value(nmUpDown_FixedkWPGain)
        SynchronizationGlobalArray(SynchCH.FixedkWIGain) = _
         GetSynchronizationParameters_NmUpDown_Value(nmUpDown_FixedkWIGain)
        SynchronizationGlobalArray(SynchCH.FixedkWDGain) = _
         GetSynchronizationParameters_NmUpDown_Value(nmUpDown_FixedkWDGain)
        'Fixed power Factor PID controller
        SynchronizationGlobalArray(SynchCH.FixedPowerFactorGGain) = _
         GetSynchronizationParameters_NmUpDown_Value(nmUpDown_FixedPowerFactorGGain)
        ' The fixed power factor gains are scaled per control, like the other PID sets.
        SynchronizationGlobalArray(SynchCH.FixedPowerFactorPGain) = _
         GetSynchronizationParameters_NmUpDown_Value(nmUpDown_FixedPowerFactorPGain)
        SynchronizationGlobalArray(SynchCH.FixedPowerFactorIGain) = _
         GetSynchronizationParameters_NmUpDown_Value(nmUpDown_FixedPowerFactorIGain)
        SynchronizationGlobalArray(SynchCH.FixedPowerFactorDGain) = _
         GetSynchronizationParameters_NmUpDown_Value(nmUpDown_FixedPowerFactorDGain)

        'Mains failure settings
        SynchronizationGlobalArray(SynchCH.ParallelCheckDelay) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_ParallelCheckDelay)
        ' The mains failure limits are plain up-down values with the usual fixed-point scaling.
        SynchronizationGlobalArray(SynchCH.ReversePowerLimit) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_ReversePowerLimit)
        SynchronizationGlobalArray(SynchCH.RoCoFLimit) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_RoCoFLimit)
        SynchronizationGlobalArray(SynchCH.VectorShiftLimit) = _
        GetSynchronizationParameters_NmUpDown_Value(nmUpDown_VectorShiftLimit)

        'Speed and voltage match PID controllers
        SynchronizationGlobalArray(SynchCH.SpeedPulseMin) = TrckBr_SpeedPulseMin.Value
        SynchronizationGlobalArray(SynchCH.SpeedPulseMax) = TrckBr_SpeedPulseMax.Value
        SynchronizationGlobalArray(SynchCH.SpeedPulseDelay) = TrckBr_SpeedPulseDelay.Value

        ' These voltage pulse slots mirror the three speed pulse slots above and are copied raw in
        ' the same way.
        SynchronizationGlobalArray(SynchCH.VoltPulseMin) = TrckBr_VoltPulseMin.Value
        SynchronizationGlobalArray(SynchCH.VoltPulseMax) = TrckBr_VoltPulseMax.Value
        SynchronizationGlobalArray(SynchCH.VoltPulseDelay) = TrckBr_VoltPulseDelay.Value


    End Sub

    '=============================================
    Private Function GetSynchronizationParameters_NmUpDown_Value( _
        ByRef nmUpDown As NumericUpDown) As Int32
        'Gets the correct value from the NumericUpDown objects 
        'in dependency of the value of the DecimalPlaces property 

        Dim TempVal As Decimal
        ' Any exception inside the Select is caught, and the function then returns the Int32
        ' default of 0, which the caller stores in the array slot.
        Try

            ' DecimalPlaces 0, 1 or 2 selects a multiplier of 1, 10 or 100. This turns the Decimal
            ' shown in the control into a whole number that fits one Int32 slot.
            Select Case nmUpDown.DecimalPlaces

                Case 0
                    ' Value is a Decimal, so the rounding is exact, and AwayFromZero sends halves
                    ' outward: 2.5 becomes 3 and -2.5 becomes -3.
                    TempVal = Math.Round(nmUpDown.Value, 0, MidpointRounding.AwayFromZero)
                    ' Convert.ToInt32 throws an OverflowException if the rounded value is outside
                    ' the Int32 range. That exception is caught below and produces 0.
                    GetSynchronizationParameters_NmUpDown_Value = Convert.ToInt32(TempVal)

                Case 1
                    ' Multiplying before rounding keeps one decimal digit as an integer. 12.3
                    ' gives 123, and a value carrying extra precision such as 12.35 gives 123.5,
                    ' which rounds to 124.
                    TempVal = Math.Round(nmUpDown.Value * 10, 0, MidpointRounding.AwayFromZero)
                    GetSynchronizationParameters_NmUpDown_Value = Convert.ToInt32(TempVal)

                Case 2
                    ' Two decimal places are kept as hundredths: 0.07 becomes 7, and 1.005 becomes
                    ' 100.5, which rounds to 101.
                    TempVal = Math.Round(nmUpDown.Value * 100, 0, MidpointRounding.AwayFromZero)
                    GetSynchronizationParameters_NmUpDown_Value = Convert.ToInt32(TempVal)
            End Select

        Catch ex As Exception
            ' The message box appears only when ShowExceptionErrors is set. Whether or not it
            ' appears, the returned value is 0, so a failed conversion silently writes 0 into the
            ' array.
            If ShowExceptionErrors Then
                MessageBox.Show("MainFrmm/GetSynchronizationParameters_NmUpDown_Value()-->" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, _
                MessageBoxButtons.OK, MessageBoxIcon.Error)


            End If
        End Try

    End Function

    ''' <summary>
    ''' Returns the combo box's SelectedIndex as the stored value. When nothing is selected, the
    ''' index is -1 and is mapped to 0, which makes no selection indistinguishable from choosing the
    ''' first item.
    ''' </summary>
    Private Function GetSynchronizationParameter_CmbBox_Value( _
        ByRef cmbBx As ComboBox) As Int32

        Dim Ix As Integer = cmbBx.SelectedIndex

        'Handle invalid
        If Ix < 0 Then Ix = 0    'Default value

        Return Ix
    End Function

End Class
End Namespace
