' Loads the synchronization settings page from the stored configuration and keeps its paired
' controls in step. LoadSynchronizationBitParametersToGUIObjects first resets every checkbox and
' combo it handles. It then copies CnfgSynPrm.BitParam(0) into SynchronizationGlobalArray(89) and
' turns on each control whose bit is set. Helper setters write stored integers into combo indexes,
' into a track bar and numeric box pair (with range clamping and decimal scaling), or into the
' export power factor labels. SynchronizationPagesEnabledByDeviceType enables or disables the
' parameter group boxes by device code. The Scroll and ValueChanged handlers copy a control's
' value to its partner only while AllEvntEnb is True.
Imports System.IO.Ports
Imports System.IO
Imports System.Math
Imports Microsoft.VisualBasic.Devices
Imports D9001D.ModBusRam


Namespace D9001D
Partial Public Class MainFrm_D700MK2
    Inherits System.Windows.Forms.Form

#Region "Load Synchronization Parameters"

    ''' <summary>
    ''' Decodes one bit word into the page's controls. Each test can only check a box or pick index
    ''' 1, never undo one, so the whole result depends on the reset that runs first. Example:
    ''' BitParam(0) = &amp;H8401 sets bit 0 (governor control), bit 10 (load management index 1) and
    ''' bit 15 (peak lopping priority index 1); everything else stays cleared. Bits 11, 13 and 14
    ''' are not read here.
    ''' </summary>
    Private Sub LoadSynchronizationBitParametersToGUIObjects()
        Try
            ' Without this reset, a box checked by an earlier load would stay checked when the new
            ' word has that bit clear.
            SynchronizationClearAllCheckBoxes()

            ' Set GUI component values
            SynchronizationGlobalArray(89) = CnfgSynPrm.BitParam(0)

            ' No Brake Transfer
            If (SynchronizationGlobalArray(89) And &H40) > 0 Then
                ' Bit 6 (&H40). The bit tests below do not run in bit order, and each one is
                ' independent of the others.
                chkBx_NoBrakeTransferEnable.Checked = True
            End If

            ' Synchronization Load Managment Method :
            '-------------------------------------------------------------------------
            If (SynchronizationGlobalArray(89) And &H400) > 0 Then
                ' Bit 10 (&H400) chooses index 1. When the bit is clear, the combo keeps index 0
                ' from the reset.
                cmbBx_LoadManagmentMethod.SelectedIndex = 1
            End If

            ' Governor Droop Enable
            If (SynchronizationGlobalArray(89) And &H4) > 0 Then
                ' Bit 2 (&H4).
                chkBx_GovernorDroopEnable.Checked = True
            End If

            ' Governor Control Enable
            If (SynchronizationGlobalArray(89) And &H1) > 0 Then
                ' Bit 0 (&H1), the lowest bit of the word.
                chkBx_GovernorControlEnable.Checked = True
            End If

            ' Governor Reverse Polarity
            If (SynchronizationGlobalArray(89) And &H2) > 0 Then
                ' Bit 1 (&H2).
                chkBx_GovernorReversePolarity.Checked = True
            End If

            ' AVR Droop
            If (SynchronizationGlobalArray(89) And &H20) > 0 Then
                ' Bit 5 (&H20).
                chkBx_AVRDroopEnable.Checked = True
            End If

            ' AVR Control
            If (SynchronizationGlobalArray(89) And &H8) > 0 Then
                ' Bit 3 (&H8).
                chkBx_AVRControlEnable.Checked = True
            End If

            ' AVR Reverse Polarity
            If (SynchronizationGlobalArray(89) And &H10) > 0 Then
                ' Bit 4 (&H10).
                chkBx_AVRReversePolarity.Checked = True
            End If

            ' Soft Transfer
            If (SynchronizationGlobalArray(89) And &H80) > 0 Then
                ' Bit 7 (&H80).
                chkBx_SoftTransferEnable.Checked = True
            End If

            ' Peak Lopping
            If (SynchronizationGlobalArray(89) And &H100) > 0 Then
                ' Bit 8 (&H100).
                chkBx_PeakLoppingEnable.Checked = True
            End If

            ' Power Export
            If (SynchronizationGlobalArray(89) And &H200) > 0 Then
                ' Bit 9 (&H200).
                chkBx_PowerExportEnable.Checked = True
            End If

            ' Bit 12 (&H1000) chooses index 1 of the voltage difference check combo. When the bit
            ' is clear, the combo keeps index 0.
            If (SynchronizationGlobalArray(89) And &H1000) > 0 Then
                cmbBx_VoltDiffChck.SelectedIndex = 1
            End If


            ' Peak Power Priority (bit 15)
            If (SynchronizationGlobalArray(89) And &H8000) > 0 Then
                ' Bit 15 is the highest bit tested. &H8000 is the positive value 32768 here, so
                ' the "> 0" test works the same way as for the lower bits.
                cmbBx_PeakLoppingPriority.SelectedIndex = 1
            End If

        Catch ex As Exception
            ' The constant False condition means the message box never appears. An exception is
            ' dropped, and any control not yet reached keeps its cleared state.
            If False Then
                MessageBox.Show("LoadSynchronizationBitParametersToGUIObjects() --> " & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Puts every control that the bit loader touches into its "bit clear" state: boxes unchecked
    ''' and combos at index 0. This list must cover the same controls as the loader, or a stale
    ''' value can survive a reload.
    ''' </summary>
    Private Sub SynchronizationClearAllCheckBoxes()
        ' No brake transfer
        chkBx_NoBrakeTransferEnable.Checked = False

        ' Synchronization Load Managment Method :
        '-------------------------------------------------------------------------
        cmbBx_LoadManagmentMethod.SelectedIndex = 0

        ' Governor Droop Enable
        chkBx_GovernorDroopEnable.Checked = False
        ' Governor Control Enable
        chkBx_GovernorControlEnable.Checked = False
        ' Governor Reverse Polarity
        chkBx_GovernorReversePolarity.Checked = False

        ' AVR Droop
        chkBx_AVRDroopEnable.Checked = False
        ' AVR Control
        chkBx_AVRControlEnable.Checked = False
        ' AVR Reverse Polarity
        chkBx_AVRReversePolarity.Checked = False

        ' Soft Transfer
        chkBx_SoftTransferEnable.Checked = False

        ' Peak Lopping
        chkBx_PeakLoppingEnable.Checked = False
        ' Power Export
        chkBx_PowerExportEnable.Checked = False

        ' Volt Diff Combobox
        cmbBx_VoltDiffChck.SelectedIndex = 0

        ' Peak Power Priority
        cmbBx_PeakLoppingPriority.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' The stored value is used directly as SelectedIndex. An index below -1, or at or above the
    ''' item count, makes WinForms throw ArgumentOutOfRangeException. That exception is swallowed
    ''' silently and the previous selection stays. A value of -1 clears the selection.
    ''' </summary>
    Private Sub SynchronizationParametersDatalinkBaudRateSelectItem(ByVal defVal As Integer)
        Try
            cmbBx_DatalinkBaudRate.SelectedIndex = defVal
        Catch ex As Exception
            If False Then
                MessageBox.Show("SynchronizationParametersDatalinkBaudRateSelectItem() --> " & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as the baud rate setter: the raw index goes into the combo, and a failing value
    ''' leaves the old selection with no message.
    ''' </summary>
    Private Sub SynchronizationParameterMultiGensetStartUpOption(ByVal defVal As Integer)
        Try
            cmbBx_MultiGensetStartUpOption.SelectedIndex = defVal
        Catch ex As Exception
            If False Then
                MessageBox.Show("SynchronizationParameterMultiGensetStartUpOption() --> " & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Same silent-index pattern, applied to the insufficient start-up power action combo.
    ''' </summary>
    Private Sub SynchronizationParametersInsufficientStartUpPowerAction(ByVal defVal As Integer)
        Try
            cmbBx_InsufficientStartupPowerAction.SelectedIndex = defVal
        Catch ex As Exception
            If False Then
                MessageBox.Show("SynchronizationParametersInsufficientStartUpPowerAction() --> " & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Same silent-index pattern, applied to the minimum genset fail action combo.
    ''' </summary>
    Private Sub SynchronizationParameterMinimumGensetFailAction(ByVal defVal As Integer)
        Try
            cmbBx_MinimumGensetFailAction.SelectedIndex = defVal
        Catch ex As Exception
            If False Then
                MessageBox.Show("SynchronizationParameterMinimumGensetFailAction() --> " & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Same silent-index pattern, applied to the excitation loss alarm combo.
    ''' </summary>
    Private Sub SynchronizationParameterExcitationLossAlarm(ByVal defVal As Integer)
        Try
            cmbBx_ExcitationLossAlarm.SelectedIndex = defVal
        Catch ex As Exception
            If False Then
                MessageBox.Show("SynchronizationParameterExcitationLossAlarm() --> " & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Unlike its sibling setters, this one has no Try block, so an out-of-range index throws
    ''' straight to the caller.
    ''' </summary>
    Private Sub SynchronizationParameterLoadManagmentMethod(ByVal defVal As Integer)
        cmbBx_LoadManagmentMethod.SelectedIndex = defVal
    End Sub

    ''' <summary>
    ''' Chooses which parameter frames can be edited from a 16-bit device code. A code not listed in
    ''' any Case leaves every frame's Enabled state as it already was.
    ''' </summary>
    Private Sub SynchronizationPagesEnabledByDeviceType(ByVal devTypeInfo As UInt16)

        Select Case devTypeInfo

            Case &HD500
                ' Set all Param Groups disabled except "No Brake Transfer Frame"
                SynchronizationParametersDisableAllFrames()
                ' The order matters: everything is disabled first and then this one frame is
                ' re-enabled. Reversing the two steps would leave this frame disabled as well.
                GrBxCnt_NoBrakeTransfer_Frame.Enabled = True

            ' The three D700 codes, D545 and D509 all get the full page. The separate Case blocks
            ' below behave identically to this one.
            Case &HD700, &HD701, &HD702
                SynchronizationParametersEnableAllFrames()

            Case &HD545
                SynchronizationParametersEnableAllFrames()

            Case &HD509
                SynchronizationParametersEnableAllFrames()

        End Select

    End Sub

    ''' <summary>
    ''' Sets the same 16 group boxes that the disable routine clears. Both lists must name the same
    ''' controls so that switching between device codes fully toggles the page.
    ''' </summary>
    Private Sub SynchronizationParametersEnableAllFrames()

        GrBxCnt_NoBrakeTransfer_Frame.Enabled = True
        GrBxCnt_SynchCommunication.Enabled = True
        GrBxCnt_SynchOptions.Enabled = True
        GrBxCnt_SynchPhaseGains.Enabled = True
        GrBxCnt_SynchFrequencyGains.Enabled = True
        GrBxCnt_SynchVoltageGains.Enabled = True
        GrBxCnt_SynchNominalFrequency.Enabled = True
        GrBxCnt_SynchNominalVoltage.Enabled = True
        GrBxCnt_SynchGovernorOutputs.Enabled = True
        GrBxCnt_SynchAVROutputs.Enabled = True
        GrBxCnt_SynchSoftTransfer.Enabled = True
        GrBxCnt_SynchLoadSharing.Enabled = True
        GrBxCnt_SynchPeakLopping.Enabled = True
        GrBxCnt_SynchPowerExport.Enabled = True
        GrBxCnt_SynchG59Protections.Enabled = True
        GrpBx_Synch_UpDownPlsOutput.Enabled = True


    End Sub

    ''' <summary>
    ''' Mirror of the enable routine, used before re-enabling single frames for restricted devices.
    ''' </summary>
    Private Sub SynchronizationParametersDisableAllFrames()
        GrBxCnt_NoBrakeTransfer_Frame.Enabled = False
        GrBxCnt_SynchCommunication.Enabled = False
        GrBxCnt_SynchOptions.Enabled = False
        GrBxCnt_SynchPhaseGains.Enabled = False
        GrBxCnt_SynchFrequencyGains.Enabled = False
        GrBxCnt_SynchVoltageGains.Enabled = False
        GrBxCnt_SynchNominalFrequency.Enabled = False
        GrBxCnt_SynchNominalVoltage.Enabled = False
        GrBxCnt_SynchGovernorOutputs.Enabled = False
        GrBxCnt_SynchAVROutputs.Enabled = False
        GrBxCnt_SynchSoftTransfer.Enabled = False
        GrBxCnt_SynchLoadSharing.Enabled = False
        GrBxCnt_SynchPeakLopping.Enabled = False
        GrBxCnt_SynchPowerExport.Enabled = False
        GrBxCnt_SynchG59Protections.Enabled = False
        GrpBx_Synch_UpDownPlsOutput.Enabled = False
    End Sub


#End Region

#Region "'Synchronization Set Parameters From File"

    ''' <summary>
    ''' Takes a raw stored integer, clamps it to the track bar's range and stores it on the bar. It
    ''' then shows it in the numeric box scaled by the display type. Example: BX01 with range 0..500
    ''' and defVal 253 gives bar 253 and box 25.3; defVal 600 is clamped to 500, the box shows 50.0,
    ''' and a warning appears. BX10 multiplies, so 12 shows as 120.
    ''' </summary>
    Private Sub Set_SynchPrmGUI_Obj_Val(ByRef trcBar As TrackBar, ByRef nmUpDown As NumericUpDown, ByVal defVal As Integer, ByVal DisplayType As D700SynchronizationDisplayType, Optional ByVal LblText As String = "")
        Try

            ' Records whether clamping happened, so the warning is shown only after both controls
            ' hold the corrected value.
            Dim defMaxMinExceeded As Boolean = False
            Dim TotalMaxMinExceeded_StrMes As String

            Dim defValReplacment As Integer = defVal

            ' Check Limits
            '-------------------------------------------------------------------------------
            If (defValReplacment < trcBar.Minimum) Then
                defValReplacment = trcBar.Minimum
                defMaxMinExceeded = True
            ElseIf (defValReplacment > trcBar.Maximum) Then
                defValReplacment = trcBar.Maximum
                defMaxMinExceeded = True
            End If

            ' Assigning Value in code does not raise the bar's Scroll event, so the Scroll
            ' handlers below do not fire from here.
            trcBar.Value = defValReplacment

            ' Any display type without a case here, including BX0001, leaves the numeric box
            ' unchanged while the bar is still updated. A scaled value outside the box's own
            ' Minimum/Maximum throws after the bar is already set.
            Select Case DisplayType
                Case D700SynchronizationDisplayType.BX10
                    nmUpDown.Value = defValReplacment * 10D
                Case D700SynchronizationDisplayType.BX1
                    nmUpDown.Value = defValReplacment
                Case D700SynchronizationDisplayType.BX01
                    nmUpDown.Value = defValReplacment / 10D
                Case D700SynchronizationDisplayType.BX001
                    nmUpDown.Value = defValReplacment / 100D
            End Select


            ' The warning reads "label text, first localized message", then on a new line "label
            ' text, second localized message, box value". The value shown is the scaled, clamped
            ' one, not the raw input.
            If defMaxMinExceeded Then
                TotalMaxMinExceeded_StrMes = LblText & " "

                TotalMaxMinExceeded_StrMes = TotalMaxMinExceeded_StrMes & languageDict("SetSynchPrmMsg1") & vbCrLf ' " Maximum and Minimum Exceeded."

                TotalMaxMinExceeded_StrMes = TotalMaxMinExceeded_StrMes & LblText & " "
                TotalMaxMinExceeded_StrMes = TotalMaxMinExceeded_StrMes & languageDict("SetSynchPrmMsg2") & " " & nmUpDown.Value '" Value was set to " 

                MessageBox.Show(TotalMaxMinExceeded_StrMes, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

        Catch ex As Exception
            ' This handler's constant True condition always shows the failure, naming both
            ' controls so the broken pair can be found.
            If True Then
                Dim catchStrMessage As String
                catchStrMessage = "Set_SynchronizationParamatersGUI_Object_Value() --> " & vbCrLf
                catchStrMessage &= trcBar.Name & vbCrLf
                catchStrMessage &= nmUpDown.Name & vbCrLf
                catchStrMessage &= ex.Message

                MessageBox.Show(catchStrMessage)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Sets only the numeric box, with no clamping and no track bar. BX10 and BX0001 have no case,
    ''' so those leave the box unchanged. An out-of-range value throws, and the exception is
    ''' discarded silently.
    ''' </summary>
    Private Sub Set_SynchronizationParamatersGUI_Object_NmUpDown_Value(ByRef nmUpDown As NumericUpDown, ByVal defVal As Integer, ByVal DisplayType As D700SynchronizationDisplayType)
        Try

            Select Case DisplayType
                Case D700SynchronizationDisplayType.BX1
                    nmUpDown.Value = defVal
                Case D700SynchronizationDisplayType.BX01
                    nmUpDown.Value = defVal / 10D
                Case D700SynchronizationDisplayType.BX001
                    nmUpDown.Value = defVal / 100D
            End Select

        Catch ex As Exception
            If False Then
                MessageBox.Show("Set_SynchronizationParamatersGUI_Object_NmUpDown_Value() --> " & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Shows an export power factor stored as an integer centred on 1000. The value goes on the bar
    ''' as-is, and the form labels Lbl_ExpPowFactor_Type and Lbl_ExpPowFactor_Value get the
    ''' direction and the magnitude. Example with BX0001: 950 gives "IND" and "0.950"; 1050 gives
    ''' "CAP" and 2000 - 1050 = 950, which is "0.950"; 1000 gives an empty type and "1.000".
    ''' </summary>
    Private Sub Set_SynchParameters_ExpPowFactor(ByRef trcBar As TrackBar, ByRef lblValue As Label, ByRef lblCapInd As Label, ByVal defVal As Integer, ByVal DisplayType As D700SynchronizationDisplayType)
        Try

            Dim trcbrValue As Integer
            Dim lblValue_GUI As Integer
            Dim MaxMinExceeded_StrMes As String

            trcbrValue = defVal

            ' An out-of-range value is not clamped to the nearer bound. It is replaced by the
            ' centre value 1000, so 3000 and -5 both end up at 1000.
            If (trcbrValue < trcBar.Minimum Or trcbrValue > trcBar.Maximum) Then
                trcbrValue = 1000

                MaxMinExceeded_StrMes = languageDict("ExpPowFacMsg1") & vbCrLf ' " Maximum and Minimum Exceeded."
                MaxMinExceeded_StrMes += languageDict("ExpPowFacMsg2") '" Value was set to 1.000"

                MessageBox.Show(MaxMinExceeded_StrMes, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

            trcBar.Value = trcbrValue

            lblValue_GUI = trcbrValue

            ' Values above 1000 are mirrored around 1000, so the capacitive side reads as a
            ' magnitude of 1000 or less, just like the inductive side.
            Select Case trcbrValue

                Case 1000

                    Lbl_ExpPowFactor_Type.Text = ""
                    lblValue_GUI = trcbrValue

                Case Is < 1000

                    Lbl_ExpPowFactor_Type.Text = languageDict("Ind") ' "IND"
                    lblValue_GUI = trcbrValue

                Case Is > 1000

                    Lbl_ExpPowFactor_Type.Text = languageDict("Cap") ' "CAP"
                    lblValue_GUI = 2000 - trcbrValue

            End Select

            ' BX10 has no case, so with that display type the value label keeps its old text while
            ' the type label is still updated.
            Select Case DisplayType
                Case D700SynchronizationDisplayType.BX1
                    Lbl_ExpPowFactor_Value.Text = String.Format("{0}", lblValue_GUI)
                Case D700SynchronizationDisplayType.BX01
                    Lbl_ExpPowFactor_Value.Text = String.Format("{0:0.0}", lblValue_GUI / 10D)
                Case D700SynchronizationDisplayType.BX001
                    Lbl_ExpPowFactor_Value.Text = String.Format("{0:0.00}", lblValue_GUI / 100D)
                Case D700SynchronizationDisplayType.BX0001
                    Lbl_ExpPowFactor_Value.Text = String.Format("{0:0.000}", lblValue_GUI / 1000D)
            End Select


        Catch ex As Exception
            ' The constant False condition suppresses this message, so a failure while setting the
            ' bar or labels goes unreported.
            If False Then
                MessageBox.Show("Set_SynchParameters_ExpPowFactor() --> " & vbCrLf & trcBar.Name & vbCrLf & ex.Message)
            End If
        End Try
    End Sub

#End Region


    ''' <summary>
    ''' Copies the bar value to the numeric box. Setting Value raises the box's ValueChanged, which
    ''' writes the same integer back to the bar. The loop stops there, because a Value set in code
    ''' does not raise Scroll.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Eng_FuelVolumePerInputPulses_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_Eng_FuelVolumePerInputPulses.Scroll
        If AllEvntEnb Then
            nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses.Value = TrckBr_Cnfg_Eng_FuelVolumePerInputPulses.Value
        End If
    End Sub

    ''' <summary>
    ''' The Decimal box value is narrowed to the bar's Integer with round-half-to-even, so 2.5
    ''' becomes 2. A box value outside the bar's range throws here, and this handler does not catch
    ''' it.
    ''' </summary>
    Private Sub nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Eng_FuelVolumePerInputPulses.Value = nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses.Value
        End If
    End Sub


    ''' <summary>
    ''' A direct copy with no scaling, so the bar's integer must also be valid for the box's range
    ''' and decimal places.
    ''' </summary>
    Private Sub trcBr_BusbarFailureTimer_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles trcBr_BusbarFailureTimer.Scroll
        If AllEvntEnb Then
            nmUpDown_BusbarFailureTimer.Value = trcBr_BusbarFailureTimer.Value
        End If
    End Sub

    ''' <summary>
    ''' From here on, each handler passes the raw bar integer and its paired numeric box to
    ''' SetNumUpDown_SynchronizationValue. This file does no scaling or range checking for these
    ''' pairs. Scroll fires only on user movement, so bar values set by the loaders above do not
    ''' reach these handlers.
    ''' </summary>
    Private Sub trcBr_ReversePower_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles trcBr_ReversePower.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_ReversePower, trcBr_ReversePower.Value)
        End If
    End Sub

    ''' <summary>
    ''' The bar and box names differ in spelling and must be kept as they are, because the Handles
    ''' clause binds to the designer's control name.
    ''' </summary>
    Private Sub trcBr_SychronizationTimer_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles trcBr_SychronizationTimer.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_SynchronizationTimer, trcBr_SychronizationTimer.Value)
        End If
    End Sub

    Private Sub trcBr_ContactorTimer_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles trcBr_ContactorTimer.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_ContactorTimer, trcBr_ContactorTimer.Value)
        End If
    End Sub

    ''' <summary>
    ''' This bar's name lacks the final letter that its box has. Both names must match the
    ''' designer's fields exactly for the Handles clause and the call to compile.
    ''' </summary>
    Private Sub trcBr_MaxFrequencyDifferenc_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles trcBr_MaxFrequencyDifferenc.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_MaxFrequencyDifference, trcBr_MaxFrequencyDifferenc.Value)
        End If
    End Sub

    Private Sub trcBr_MaxVoltageDifference_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles trcBr_MaxVoltageDifference.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_MaxVoltageDifference, trcBr_MaxVoltageDifference.Value)
        End If
    End Sub

    Private Sub trcBr_MaxAngleDifference_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles trcBr_MaxAngleDifference.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_MaxAngleDifference, trcBr_MaxAngleDifference.Value)
        End If
    End Sub

    ''' <summary>
    ''' Phase offset pair. It has the same forwarding pattern and the same AllEvntEnb gate as the
    ''' timers above.
    ''' </summary>
    Private Sub trcBr_PhaseOfset_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles trcBr_PhaseOfset.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_PhaseOfset, trcBr_PhaseOfset.Value)
        End If
    End Sub

    ''' <summary>
    ''' The active and reactive power rate bars each forward to their own box. Keep the pairing
    ''' one-to-one when adding rows.
    ''' </summary>
    Private Sub trcBr_GensetActivePowerRate_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles trcBr_GensetActivePowerRate.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_GensetActivePowerRate, trcBr_GensetActivePowerRate.Value)
        End If
    End Sub

    Private Sub trcBr_GensetReactivePowerRate_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles trcBr_GensetReactivePowerRate.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_GensetReactivePowerRate, trcBr_GensetReactivePowerRate.Value)
        End If
    End Sub

    ''' <summary>
    ''' Master change delay pair. Only user scrolling reaches this handler; values loaded from a
    ''' file do not.
    ''' </summary>
    Private Sub trcBr_MasterChangeDelay_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles trcBr_MasterChangeDelay.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_MasterChangeDelay, trcBr_MasterChangeDelay.Value)
        End If
    End Sub

    Private Sub trcBr_MultiGensetStartUpPower_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles trcBr_MultiGensetStartUpPower.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_MultiGensetStartUpPower, trcBr_MultiGensetStartUpPower.Value)
        End If
    End Sub

    ''' <summary>
    ''' Dead busbar limit pair, forwarded unscaled like the others.
    ''' </summary>
    Private Sub trcBr_DeadBusbarLimit_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles trcBr_DeadBusbarLimit.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_DeadBusbarLimit, trcBr_DeadBusbarLimit.Value)
        End If
    End Sub

    ''' <summary>
    ''' The phase, frequency, voltage, nominal frequency and nominal voltage groups each have four
    ''' gain bars (G, P, I, D) wired in this same way. A new gain needs its own handler and matching
    ''' control names.
    ''' </summary>
    Private Sub trcBr_PhaseGlobalGain_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles trcBr_PhaseGlobalGain.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_PhaseGlobalGain, trcBr_PhaseGlobalGain.Value)
        End If
    End Sub

    Private Sub trcBr_PhasePGain_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles trcBr_PhasePGain.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_PhasePGain, trcBr_PhasePGain.Value)
        End If
    End Sub

    Private Sub trcBr_PhaseIGain_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles trcBr_PhaseIGain.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_PhaseIGain, trcBr_PhaseIGain.Value)
        End If
    End Sub

    Private Sub trcBr_PhaseDGain_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles trcBr_PhaseDGain.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_PhaseDGain, trcBr_PhaseDGain.Value)
        End If
    End Sub

    Private Sub trcBr_FrequencyGGain_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles trcBr_FrequencyGGain.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_FrequencyGGain, trcBr_FrequencyGGain.Value)
        End If
    End Sub

    Private Sub trcBr_FrequencyPGain_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles trcBr_FrequencyPGain.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_FrequencyPGain, trcBr_FrequencyPGain.Value)
        End If
    End Sub

    Private Sub trcBr_FrequencyIGain_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles trcBr_FrequencyIGain.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_FrequencyIGain, trcBr_FrequencyIGain.Value)
        End If
    End Sub


    ''' <summary>
    ''' Frequency D gain closes the frequency group of four handlers.
    ''' </summary>
    Private Sub trcBr_FrequencyDGain_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles trcBr_FrequencyDGain.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_FrequencyDGain, trcBr_FrequencyDGain.Value)
        End If
    End Sub

    Private Sub trcBr_VoltageGGain_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles trcBr_VoltageGGain.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_VoltageGGain, trcBr_VoltageGGain.Value)
        End If
    End Sub

    Private Sub trcBr_VoltagePGain_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles trcBr_VoltagePGain.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_VoltagePGain, trcBr_VoltagePGain.Value)
        End If
    End Sub

    Private Sub trcBr_VoltageIGain_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles trcBr_VoltageIGain.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_VoltageIGain, trcBr_VoltageIGain.Value)
        End If
    End Sub

    Private Sub trcBr_VoltageDGain_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles trcBr_VoltageDGain.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_VoltageDGain, trcBr_VoltageDGain.Value)
        End If
    End Sub

    ''' <summary>
    ''' The nominal frequency gains belong to the GrBxCnt_SynchNominalFrequency frame, which the
    ''' device-type routine may disable. When it is disabled, these bars cannot be scrolled and this
    ''' handler does not run.
    ''' </summary>
    Private Sub trcBr_NominalFrequencyGGain_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles trcBr_NominalFrequencyGGain.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_NominalFrequencyGGain, trcBr_NominalFrequencyGGain.Value)
        End If
    End Sub

    Private Sub trcBr_NominalFrequencyPGain_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles trcBr_NominalFrequencyPGain.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_NominalFrequencyPGain, trcBr_NominalFrequencyPGain.Value)
        End If
    End Sub

    Private Sub trcBr_NominalFrequencyIGain_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles trcBr_NominalFrequencyIGain.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_NominalFrequencyIGain, trcBr_NominalFrequencyIGain.Value)
        End If
    End Sub

    Private Sub trcBr_NominalFrequencyDGain_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles trcBr_NominalFrequencyDGain.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_NominalFrequencyDGain, trcBr_NominalFrequencyDGain.Value)
        End If
    End Sub

    ''' <summary>
    ''' The nominal voltage gains sit in GrBxCnt_SynchNominalVoltage and follow the same enable rule
    ''' as the nominal frequency group.
    ''' </summary>
    Private Sub trcBr_NominalVoltageGGain_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles trcBr_NominalVoltageGGain.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_NominalVoltageGGain, trcBr_NominalVoltageGGain.Value)
        End If
    End Sub

    Private Sub trcBr_NominalVoltagePGain_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles trcBr_NominalVoltagePGain.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_NominalVoltagePGain, trcBr_NominalVoltagePGain.Value)
        End If
    End Sub

    Private Sub trcBr_NominalVoltageIGain_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles trcBr_NominalVoltageIGain.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_NominalVoltageIGain, trcBr_NominalVoltageIGain.Value)
        End If
    End Sub

    ''' <summary>
    ''' This is the last gain handler. Like the rest, it does nothing while AllEvntEnb is False.
    ''' </summary>
    Private Sub trcBr_NominalVoltageDGain_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles trcBr_NominalVoltageDGain.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_NominalVoltageDGain, trcBr_NominalVoltageDGain.Value)
        End If
    End Sub

End Class
End Namespace
