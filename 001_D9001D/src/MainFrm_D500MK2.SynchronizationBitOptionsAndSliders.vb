' Fills the synchronization page of the main form from device data and keeps its sliders and
' numeric fields in step. LoadSynchronizationBitParametersToGUIObjects copies one bit-field word
' into SynchronizationGlobalArray(89), resets every option control, then turns on each control
' whose bit is 1. Set_SynchPrmGUI_Obj_Val and its two variants clamp or scale a raw device integer
' by a D700SynchronizationDisplayType and show it in a slider, a numeric field or labels.
' SynchronizationPagesEnabledByDeviceType enables or disables whole group boxes by device type
' code. The Scroll and ValueChanged handlers at the end copy a control's value to its partner only
' while AllEvntEnb is True.
Imports DKITcp
Imports SharedCode.Shared
Imports System.Deployment.Application

Namespace D9001D
Partial Public Class MainFrm_D500MK2
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Maps the bits of CnfgSynPrm.BitParam(0) onto the synchronization option controls. Each test
    ''' only ever turns a control on, by setting Checked = True or SelectedIndex = 1. A bit that is
    ''' 0 therefore relies on the reset done first. For example, a word of 1029 (1024 + 4 + 1) turns
    ''' on GovernorControlEnable and GovernorDroopEnable and selects index 1 of LoadManagmentMethod.
    ''' All other controls stay at their cleared state. Bits 11, 13 and 14 are not read here.
    ''' </summary>
    Private Sub LoadSynchronizationBitParametersToGUIObjects()
        Dim DebugVar As Boolean
        Try
            ' Must run before the bit tests. Without it, a control switched on by an earlier load
            ' would stay on when the new word has that bit clear, because no test below writes
            ' False or index 0.
            SynchronizationClearAllCheckBoxes()

            ' The word is stored in the form's shared array before it is decoded. Every test below
            ' reads it back from slot 89, not from CnfgSynPrm.
            SynchronizationGlobalArray(89) = CnfgSynPrm.BitParam(0) ' CnfgBitParam0Address = 89


            'Set each checkbox of the synchronization screen(form)
            DebugVar = ((SynchronizationGlobalArray(89) And 64) > 0)      ' CnfgBitParam0Address = 89 , CnfgNoBrakeTransferEnable = 6
            If DebugVar Then chkBx_NoBrakeTransferEnable.Checked = True

            ' Mask 1024 is bit 10. The combo boxes use index 1 for a set bit, and index 0, left by
            ' the reset, for a clear bit. Bits 12 and 15 below follow the same rule.
            DebugVar = ((SynchronizationGlobalArray(89) And 1024) > 0)       ' CnfgBitParam0Address = 89 , CnfgLoadManagmentMethod = 10
            If DebugVar Then cmbBx_LoadManagmentMethod.SelectedIndex = 1

            DebugVar = ((SynchronizationGlobalArray(89) And 4) > 0)      ' CnfgBitParam0Address = 89 , CnfgGovernorDroopEnable = 2
            If DebugVar Then chkBx_GovernorDroopEnable.Checked = True

            DebugVar = ((SynchronizationGlobalArray(89) And 1) > 0)    ' CnfgBitParam0Address = 89 , CnfgGovernorControlEnable = 0
            If DebugVar Then chkBx_GovernorControlEnable.Checked = True

            DebugVar = ((SynchronizationGlobalArray(89) And 2) > 0)  ' CnfgBitParam0Address = 89 , CnfgGovernorReversePolarity = 1
            If DebugVar Then chkBx_GovernorReversePolarity.Checked = True

            DebugVar = ((SynchronizationGlobalArray(89) And 32) > 0)          ' CnfgBitParam0Address = 89 , CnfgAVRDroopEnable = 5
            If DebugVar Then chkBx_AVRDroopEnable.Checked = True

            DebugVar = ((SynchronizationGlobalArray(89) And 8) > 0)        ' CnfgBitParam0Address = 89 , CnfgAVRControlEnable = 3
            If DebugVar Then chkBx_AVRControlEnable.Checked = True

            DebugVar = ((SynchronizationGlobalArray(89) And 16) > 0)      ' CnfgBitParam0Address = 89 , CnfgAVRReversePolarity = 4
            If DebugVar Then chkBx_AVRReversePolarity.Checked = True

            DebugVar = ((SynchronizationGlobalArray(89) And 128) > 0)      ' CnfgBitParam0Address = 89 , CnfgSoftTransferEnable = 7
            If DebugVar Then chkBx_SoftTransferEnable.Checked = True

            DebugVar = ((SynchronizationGlobalArray(89) And 256) > 0)      ' CnfgBitParam0Address = 89 , CnfgPeakLoppingEnable = 8
            If DebugVar Then chkBx_PeakLoppingEnable.Checked = True

            DebugVar = ((SynchronizationGlobalArray(89) And 512) > 0)      ' CnfgBitParam0Address = 89 , CnfgPowerExportEnable = 9
            If DebugVar Then chkBx_PowerExportEnable.Checked = True

            ' Mask 4096 is bit 12, and mask 32768 below is bit 15, the highest bit of a 16-bit
            ' word.
            DebugVar = ((SynchronizationGlobalArray(89) And 4096) > 0) ' CnfgBitParam0Address = 89, CnfgVoltageDifferenceCheck = 12
            If DebugVar Then cmbBx_VoltDiffChck.SelectedIndex = 1

            DebugVar = ((SynchronizationGlobalArray(89) And 32768) > 0)      ' CnfgBitParam0Address = 89, CnfgPeakLoppingPriority = 15
            If DebugVar Then cmbBx_PeakLoppingPriority.SelectedIndex = 1

        Catch ex As Exception
            ' Any exception in the decoding, such as a combo box with fewer than two items, ends
            ' the method with no message. The controls keep whatever state they reached before the
            ' failing line.
            DebugVar = False
            If DebugVar Then MessageBox.Show("LoadSynchronizationBitParametersToGUIObjects() --> " & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' Puts every control decoded from bit word 89 back to its "bit clear" state: check boxes
    ''' unchecked and combo boxes at index 0. It covers the same thirteen controls that
    ''' LoadSynchronizationBitParametersToGUIObjects can turn on, so the two lists must be changed
    ''' together.
    ''' </summary>
    Private Sub SynchronizationClearAllCheckBoxes()
        chkBx_NoBrakeTransferEnable.Checked = False                ' CnfgBitParam0Address = 89 , CnfgNoBrakeTransferEnable = 6
        ' Index 0 must exist, so this line throws if the combo box has no items. There is no Try
        ' here, so the exception reaches the caller, which catches it.
        cmbBx_LoadManagmentMethod.SelectedIndex = 0                ' CnfgBitParam0Address = 89 , CnfgLoadManagmentMethod = 10
        chkBx_GovernorDroopEnable.Checked = False              ' CnfgBitParam0Address = 89 , CnfgGovernorDroopEnable = 2
        chkBx_GovernorControlEnable.Checked = False            ' CnfgBitParam0Address = 89 , CnfgGovernorControlEnable = 0    
        chkBx_GovernorReversePolarity.Checked = False          ' CnfgBitParam0Address = 89 , CnfgGovernorReversePolarity = 1
        chkBx_AVRDroopEnable.Checked = False                   ' CnfgBitParam0Address = 89 , CnfgAVRDroopEnable = 5
        chkBx_AVRControlEnable.Checked = False                ' CnfgBitParam0Address = 89 , CnfgAVRControlEnable = 3
        chkBx_AVRReversePolarity.Checked = False               ' CnfgBitParam0Address = 89 , CnfgAVRReversePolarity = 4
        chkBx_SoftTransferEnable.Checked = False               ' CnfgBitParam0Address = 89 , CnfgSoftTransferEnable = 7
        chkBx_PeakLoppingEnable.Checked = False                ' CnfgBitParam0Address = 89 , CnfgPeakLoppingEnable = 8
        chkBx_PowerExportEnable.Checked = False                ' CnfgBitParam0Address = 89 , CnfgPowerExportEnable = 9
        cmbBx_VoltDiffChck.SelectedIndex = 0                    ' CnfgBitParam0Address = 89, CnfgVoltageDifferenceCheck = 12
        cmbBx_PeakLoppingPriority.SelectedIndex = 0             ' CnfgBitParam0Address = 89, CnfgPeakLoppingPriority = 15
    End Sub


    ''' <summary>
    ''' Selects the baud rate entry by its position, taking the device value directly as the list
    ''' index. An index below -1 or at or past the item count throws ArgumentOutOfRangeException.
    ''' The Catch then ends the method with no message and the old selection kept.
    ''' </summary>
    Private Sub SynchronizationParametersDatalinkBaudRateSelectItem(ByVal defVal As Integer)
        Dim ExSub As String = "SynchronizationParametersDatalinkBaudRateSelectItem() --> " + vbCrLf
        Dim DebugVar As Boolean = False
        Try
            cmbBx_DatalinkBaudRate.SelectedIndex = defVal
        Catch ex As Exception
            DebugVar = False
            If DebugVar Then MessageBox.Show(ExSub & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' Same pattern as the baud rate selector: the device value is used as a list index, and an
    ''' out-of-range value is caught with no message.
    ''' </summary>
    Private Sub SynchronizationParameterMultiGensetStartUpOption(ByVal defVal As Integer)
        Dim ExSub As String = "SynchronizationParameterMultiGensetStartUpOption() --> " + vbCrLf
        Dim DebugVar As Boolean = False
        Try
            cmbBx_MultiGensetStartUpOption.SelectedIndex = defVal
        Catch ex As Exception
            DebugVar = False
            If DebugVar Then MessageBox.Show(ExSub & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' Same list-index pattern: a value with no matching entry leaves the current selection in
    ''' place.
    ''' </summary>
    Private Sub SynchronizationParametersInsufficientStartUpPowerAction(ByVal defVal As Integer)
        Dim ExSub As String = "SynchronizationParametersInsufficientStartUpPowerAction() --> " + vbCrLf
        Dim DebugVar As Boolean = False
        Try
            cmbBx_InsufficientStartupPowerAction.SelectedIndex = defVal
        Catch ex As Exception
            DebugVar = False
            If DebugVar Then MessageBox.Show(ExSub & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' Same list-index pattern, applied to the minimum genset fail action list.
    ''' </summary>
    Private Sub SynchronizationParameterMinimumGensetFailAction(ByVal defVal As Integer)
        Dim ExSub As String = "SynchronizationParameterMinimumGensetFailAction() --> " + vbCrLf
        Dim DebugVar As Boolean = False
        Try
            cmbBx_MinimumGensetFailAction.SelectedIndex = defVal
        Catch ex As Exception
            DebugVar = False
            If DebugVar Then MessageBox.Show(ExSub & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' Same list-index pattern, applied to the excitation loss alarm list.
    ''' </summary>
    Private Sub SynchronizationParameterExcitationLossAlarm(ByVal defVal As Integer)
        Dim ExSub As String = "SynchronizationParameterExcitationLossAlarm() --> " + vbCrLf
        Dim DebugVar As Boolean = False
        Try
            cmbBx_ExcitationLossAlarm.SelectedIndex = defVal
        Catch ex As Exception
            DebugVar = False
            If DebugVar Then MessageBox.Show(ExSub & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' Unlike the selectors above, this one has no Try. An out-of-range index throws
    ''' ArgumentOutOfRangeException straight to the caller.
    ''' </summary>
    Private Sub SynchronizationParameterLoadManagmentMethod(ByVal defVal As Integer)

        cmbBx_LoadManagmentMethod.SelectedIndex = defVal

    End Sub


    ''' <summary>
    ''' Chooses which group boxes of the page can be edited, from the device type code. A code that
    ''' matches no Case changes nothing, so the frames keep whatever Enabled state they had before.
    ''' </summary>
    Private Sub SynchronizationPagesEnabledByDeviceType(ByVal devTypeInfo As UInt16)
        Select Case devTypeInfo
            Case &HD500
                ' Order matters here: everything is disabled first, and then only the
                ' no-brake-transfer frame is re-enabled. This code is the only one that leaves a
                ' partly enabled page.
                SynchronizationParametersDisableAllFrames()
                GrBxCnt_NoBrakeTransfer_Frame.Enabled = True

            ' These codes, and the ones in the next three Cases, all get the same fully enabled
            ' page.
            Case &HD700, &HD701
                SynchronizationParametersEnableAllFrames()

            Case &HD502, &HD512
                SynchronizationParametersEnableAllFrames()

            Case &HD545
                SynchronizationParametersEnableAllFrames()

            Case &HD509
                SynchronizationParametersEnableAllFrames()

        End Select
    End Sub


    ''' <summary>
    ''' Enables all sixteen group boxes of the synchronization page. The list must stay the same as
    ''' the one in SynchronizationParametersDisableAllFrames, or a frame would be switched one way
    ''' and never back.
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
    ''' Disables the same sixteen group boxes that SynchronizationParametersEnableAllFrames enables.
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


    ''' <summary>
    ''' Loads one raw device value into a slider and its numeric field. The slider always holds the
    ''' raw value, clamped to its own range. The field holds the value scaled by DisplayType. For
    ''' example, raw 253 with BX01 shows 25.3, and raw 25 with BX10 shows 250.
    ''' </summary>
    Private Sub Set_SynchPrmGUI_Obj_Val(ByRef trcBar As System.Windows.Forms.TrackBar, ByRef nmUpDown As System.Windows.Forms.NumericUpDown, _
                                         ByVal defVal As Integer, ByVal DisplayType As D700SynchronizationDisplayType, _
                                         Optional ByVal LblText As String = "")
        Dim DebugVar As Boolean
        Try
            ' DebugVar serves here as a "value was clamped" flag, not as a debug switch. It
            ' decides whether the warning below is shown.
            DebugVar = False
            Dim StrMsg As String
            'Limit current data to be within min-max range of the scroll bar
            Dim newDefValue As Integer = defVal
            ' Clamping example: a slider with range 0 to 500 given raw 600 is set to 500 and the
            ' flag is raised. Raw -5 on the same slider becomes 0.
            If newDefValue < trcBar.Minimum Then
                newDefValue = trcBar.Minimum
                DebugVar = True
            ElseIf newDefValue > trcBar.Maximum Then
                newDefValue = trcBar.Maximum
                DebugVar = True
            End If

            'Set horizontal scroll bar
            trcBar.Value = newDefValue

            ' An unlisted DisplayType, such as BX0001, leaves the field unchanged.
            Select Case DisplayType
                Case D700SynchronizationDisplayType.BX10
                    ' Scaling in Decimal keeps results such as 25.3 exact. In Visual Basic,
                    ' Integer / Integer gives a Double, which can carry binary rounding into the
                    ' field.
                    nmUpDown.Value = CDec(newDefValue) * 10
                Case D700SynchronizationDisplayType.BX1
                    nmUpDown.Value = newDefValue
                Case D700SynchronizationDisplayType.BX01
                    ' The field's own Minimum and Maximum still apply. A scaled value outside them
                    ' throws, and the Catch below reports it with both control names.
                    nmUpDown.Value = CDec(newDefValue) / 10
                Case D700SynchronizationDisplayType.BX001
                    nmUpDown.Value = CDec(newDefValue) / 100
            End Select

            ' The message is built from two localized strings, each preceded by LblText. It ends
            ' with the field's value after scaling. For example, raw 600 clamped to 500 with BX01
            ' reports 50.0. With an empty LblText the message starts with a space.
            If DebugVar Then
                StrMsg = LblText + " "
                StrMsg = StrMsg + languageDict("SetSynchPrmMsg1") + vbCrLf
                StrMsg = StrMsg + LblText + " "
                StrMsg = StrMsg + languageDict("SetSynchPrmMsg2") + " " & nmUpDown.Value
                MessageBox.Show(StrMsg, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

        Catch ex As Exception
            ' Unlike most Catch blocks in this file, this one always shows a message box, naming
            ' the slider, the field and the exception text.
            DebugVar = True
            If DebugVar Then
                MessageBox.Show("Set_SynchronizationParamatersGUI_Object_Value() --> " & vbCrLf & _
                                trcBar.Name & vbCrLf & nmUpDown.Name & vbCrLf & ex.Message)
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Sets only the numeric field, with no clamping and no slider. BX10 is not handled
    ''' here, so with it the field stays unchanged. A value outside the field's range throws, and
    ''' the exception is swallowed.
    ''' </summary>
    Private Sub Set_SynchronizationParamatersGUI_Object_NmUpDown_Value(ByRef nmUpDown As System.Windows.Forms.NumericUpDown, _
                                                                           ByVal defVal As Integer, _
                                                                           ByVal DisplayType As D700SynchronizationDisplayType)

        ' Example: defVal 1234 with BX001 sets the field to 12.34, and with BX1 it sets 1234.
        Dim DebugVar As Boolean = False
        Try
            Select Case DisplayType
                Case D700SynchronizationDisplayType.BX1
                    nmUpDown.Value = defVal
                Case D700SynchronizationDisplayType.BX01
                    nmUpDown.Value = CDec(defVal) / 10
                Case D700SynchronizationDisplayType.BX001
                    nmUpDown.Value = CDec(defVal) / 100
            End Select

        Catch ex As Exception
            DebugVar = False
            If DebugVar Then
                MessageBox.Show("Set_SynchronizationParamatersGUI_Object_NmUpDown_Value() --> " & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Shows an export power factor held as an integer where 1000 is the centre point. Values below
    ''' 1000 are labelled Ind and shown as they are. Values above 1000 are labelled Cap and mirrored
    ''' back below 1000. With BX0001, 1050 shows as 0.950 Cap and 980 shows as 0.980
    ''' Ind.
    ''' </summary>
    Private Sub Set_SynchParameters_ExpPowFactor(ByRef trcBar As System.Windows.Forms.TrackBar, ByRef lblValue As System.Windows.Forms.Label, ByRef lblCapInd As System.Windows.Forms.Label, _
                                                                   ByVal defVal As Integer, ByVal DisplayType As D700SynchronizationDisplayType)
        ' The labels written below are the form's Lbl_ExpPowFactor_Type and Lbl_ExpPowFactor_Value
        ' fields, not the lblValue and lblCapInd arguments.
        Dim DebugVar As Boolean = False
        Dim StMessage As String
        Dim dispVal As Integer
        Dim defValue As Integer
        Try
            'Limit current data to be within min-max range of the scroll bar
            defValue = defVal
            ' A value outside the slider's range is replaced by the centre value 1000, not by the
            ' nearest end, and the user is warned. If 1000 is also outside the range, the slider
            ' assignment below throws and the Catch ends the method with no message and the labels
            ' unchanged.
            If (defValue < trcBar.Minimum) Or (defValue > trcBar.Maximum) Then
                defValue = 1000
                StMessage = languageDict("ExpPowFacMsg1") + vbCrLf
                StMessage = StMessage + languageDict("ExpPowFacMsg2")
                MessageBox.Show(StMessage, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Warning)

            End If

            ' The slider keeps the raw, unmirrored value. For example, 1050 stays 1050 on the
            ' slider while the label shows 950 scaled.
            trcBar.Value = defValue

            dispVal = defValue
            ' Exactly 1000 clears the type label, so with BX0001 it shows 1.000 with no Ind or Cap
            ' text.
            Select Case defValue
                Case 1000
                    Lbl_ExpPowFactor_Type.Text = ""
                    dispVal = defValue

                Case Is < 1000
                    Lbl_ExpPowFactor_Type.Text = languageDict("Ind")
                    dispVal = defValue

                Case Is > 1000
                    Lbl_ExpPowFactor_Type.Text = languageDict("Cap")
                    ' Mirrors a value across 1000. For example, 1020 becomes 1000 - 20 = 980, so
                    ' equal distances on either side show the same magnitude.
                    dispVal = 1000 - (defValue - 1000)
            End Select

            ' Any DisplayType not listed here, such as BX10, leaves the value label unchanged,
            ' even though the type label has already been updated.
            Select Case DisplayType
                Case D700SynchronizationDisplayType.BX1
                    Lbl_ExpPowFactor_Value.Text = String.Format("{0}", dispVal)
                Case D700SynchronizationDisplayType.BX01
                    Lbl_ExpPowFactor_Value.Text = String.Format("{0:0.0}", CDec(dispVal) / 10)
                Case D700SynchronizationDisplayType.BX001
                    Lbl_ExpPowFactor_Value.Text = String.Format("{0:0.00}", CDec(dispVal) / 100)
                ' BX0001 divides by 1000 and is handled only in this method. With BX0001, 950
                ' shows as 0.950.
                Case D700SynchronizationDisplayType.BX0001
                    Lbl_ExpPowFactor_Value.Text = String.Format("{0:0.000}", CDec(dispVal) / 1000)
            End Select


        Catch ex As Exception
            DebugVar = False
            If DebugVar Then
                MessageBox.Show("Set_SynchParameters_ExpPowFactor() --> " & vbCrLf & trcBar.Name & vbCrLf & ex.Message)
            End If
        End Try
    End Sub

    'Change Events
    '**********************************
    Private Sub TrckBr_Cnfg_Eng_FuelVolumePerInputPulses_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_FuelVolumePerInputPulses.Scroll
        ' This slider and its field form a two-way pair with a 1:1 value and no scaling. The
        ' slider's Scroll event is raised only by user moves, not by setting Value in code. So the
        ' write-back from the field's ValueChanged handler does not call this handler again.
        If AllEvntEnb Then nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses.Value = TrckBr_Cnfg_Eng_FuelVolumePerInputPulses.Value
    End Sub

    Private Sub nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses.ValueChanged
        ' CInt rounds half to even, so 2.5 becomes 2 and 3.5 becomes 4. This handler has no Try,
        ' so a field value outside the slider's range throws ArgumentOutOfRangeException to the
        ' event caller.
        If AllEvntEnb Then TrckBr_Cnfg_Eng_FuelVolumePerInputPulses.Value = CInt(nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses.Value)
    End Sub
    '***********************************

    Private Sub trcBr_BusbarFailureTimer_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trcBr_BusbarFailureTimer.Scroll
        ' Every handler below starts with this same guard. While AllEvntEnb is False, slider moves
        ' are not copied into the fields.
        If AllEvntEnb = False Then
            Exit Sub
        End If
        ' This slider copies its raw value straight into its field, with no display scaling. Its
        ' field's range must therefore cover the slider's range, or the assignment throws.
        nmUpDown_BusbarFailureTimer.Value = trcBr_BusbarFailureTimer.Value
    End Sub
    Private Sub trcBr_ReversePower_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_ReversePower.Scroll
        If AllEvntEnb = False Then
            Exit Sub
        End If
        ' This handler and all the ones after it hand the raw slider value to
        ' SetNumUpDown_SynchronizationValue, together with the paired field. Only this timer and
        ' the fuel volume pair above set the field directly.
        SetNumUpDown_SynchronizationValue(nmUpDown_ReversePower, trcBr_ReversePower.Value)
    End Sub
    Private Sub trcBr_SychronizationTimer_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_SychronizationTimer.Scroll
        If AllEvntEnb = False Then
            Exit Sub
        End If
        SetNumUpDown_SynchronizationValue(nmUpDown_SynchronizationTimer, trcBr_SychronizationTimer.Value)
    End Sub
    Private Sub trcBr_ContactorTimer_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_ContactorTimer.Scroll
        If AllEvntEnb = False Then
            Exit Sub
        End If
        SetNumUpDown_SynchronizationValue(nmUpDown_ContactorTimer, trcBr_ContactorTimer.Value)
    End Sub
    Private Sub trcBr_MaxFrequencyDifferenc_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_MaxFrequencyDifferenc.Scroll
        If AllEvntEnb = False Then
            Exit Sub
        End If
        SetNumUpDown_SynchronizationValue(nmUpDown_MaxFrequencyDifference, trcBr_MaxFrequencyDifferenc.Value)
    End Sub
    Private Sub trcBr_MaxVoltageDifference_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_MaxVoltageDifference.Scroll
        If AllEvntEnb = False Then
            Exit Sub
        End If
        SetNumUpDown_SynchronizationValue(nmUpDown_MaxVoltageDifference, trcBr_MaxVoltageDifference.Value)
    End Sub
    Private Sub trcBr_MaxAngleDifference_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_MaxAngleDifference.Scroll
        If AllEvntEnb = False Then
            Exit Sub
        End If
        SetNumUpDown_SynchronizationValue(nmUpDown_MaxAngleDifference, trcBr_MaxAngleDifference.Value)
    End Sub
    Private Sub trcBr_PhaseOfset_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_PhaseOfset.Scroll
        If AllEvntEnb = False Then
            Exit Sub
        End If
        SetNumUpDown_SynchronizationValue(nmUpDown_PhaseOfset, trcBr_PhaseOfset.Value)
    End Sub
    Private Sub trcBr_GensetActivePowerRate_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_GensetActivePowerRate.Scroll
        If AllEvntEnb = False Then
            Exit Sub
        End If
        SetNumUpDown_SynchronizationValue(nmUpDown_GensetActivePowerRate, trcBr_GensetActivePowerRate.Value)
    End Sub
    Private Sub trcBr_GensetReactivePowerRate_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_GensetReactivePowerRate.Scroll
        If AllEvntEnb = False Then
            Exit Sub
        End If
        SetNumUpDown_SynchronizationValue(nmUpDown_GensetReactivePowerRate, trcBr_GensetReactivePowerRate.Value)
    End Sub
    Private Sub trcBr_MasterChangeDelay_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_MasterChangeDelay.Scroll
        If AllEvntEnb = False Then
            Exit Sub
        End If
        SetNumUpDown_SynchronizationValue(nmUpDown_MasterChangeDelay, trcBr_MasterChangeDelay.Value)
    End Sub
    Private Sub trcBr_MultiGensetStartUpPower_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_MultiGensetStartUpPower.Scroll
        If AllEvntEnb = False Then
            Exit Sub
        End If
        SetNumUpDown_SynchronizationValue(nmUpDown_MultiGensetStartUpPower, trcBr_MultiGensetStartUpPower.Value)
    End Sub
    Private Sub trcBr_DeadBusbarLimit_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_DeadBusbarLimit.Scroll
        If AllEvntEnb = False Then
            Exit Sub
        End If
        SetNumUpDown_SynchronizationValue(nmUpDown_DeadBusbarLimit, trcBr_DeadBusbarLimit.Value)
    End Sub
    ''' <summary>
    ''' The phase, frequency and voltage gain handlers from here on follow the same guarded pattern.
    ''' Each one pairs one slider with one field of matching name.
    ''' </summary>
    Private Sub trcBr_PhaseGlobalGain_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_PhaseGlobalGain.Scroll
        If AllEvntEnb = False Then
            Exit Sub
        End If
        SetNumUpDown_SynchronizationValue(nmUpDown_PhaseGlobalGain, trcBr_PhaseGlobalGain.Value)
    End Sub
    Private Sub trcBr_PhasePGain_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_PhasePGain.Scroll
        If AllEvntEnb = False Then
            Exit Sub
        End If
        SetNumUpDown_SynchronizationValue(nmUpDown_PhasePGain, trcBr_PhasePGain.Value)
    End Sub
    Private Sub trcBr_PhaseIGain_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_PhaseIGain.Scroll
        If AllEvntEnb = False Then
            Exit Sub
        End If
        SetNumUpDown_SynchronizationValue(nmUpDown_PhaseIGain, trcBr_PhaseIGain.Value)
    End Sub
    Private Sub trcBr_PhaseDGain_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_PhaseDGain.Scroll
        If AllEvntEnb = False Then
            Exit Sub
        End If
        SetNumUpDown_SynchronizationValue(nmUpDown_PhaseDGain, trcBr_PhaseDGain.Value)
    End Sub
    Private Sub trcBr_FrequencyGGain_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_FrequencyGGain.Scroll
        If AllEvntEnb = False Then
            Exit Sub
        End If
        SetNumUpDown_SynchronizationValue(nmUpDown_FrequencyGGain, trcBr_FrequencyGGain.Value)
    End Sub
    Private Sub trcBr_FrequencyPGain_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_FrequencyPGain.Scroll
        If AllEvntEnb = False Then
            Exit Sub
        End If
        SetNumUpDown_SynchronizationValue(nmUpDown_FrequencyPGain, trcBr_FrequencyPGain.Value)
    End Sub
    Private Sub trcBr_FrequencyIGain_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_FrequencyIGain.Scroll
        If AllEvntEnb = False Then
            Exit Sub
        End If
        SetNumUpDown_SynchronizationValue(nmUpDown_FrequencyIGain, trcBr_FrequencyIGain.Value)
    End Sub
    Private Sub trcBr_FrequencyDGain_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_FrequencyDGain.Scroll
        If AllEvntEnb = False Then
            Exit Sub
        End If
        SetNumUpDown_SynchronizationValue(nmUpDown_FrequencyDGain, trcBr_FrequencyDGain.Value)
    End Sub
    Private Sub trcBr_VoltageGGain_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_VoltageGGain.Scroll
        If AllEvntEnb = False Then
            Exit Sub
        End If
        SetNumUpDown_SynchronizationValue(nmUpDown_VoltageGGain, trcBr_VoltageGGain.Value)
    End Sub
    Private Sub trcBr_VoltagePGain_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_VoltagePGain.Scroll
        If AllEvntEnb = False Then
            Exit Sub
        End If
        SetNumUpDown_SynchronizationValue(nmUpDown_VoltagePGain, trcBr_VoltagePGain.Value)
    End Sub
    Private Sub trcBr_VoltageIGain_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_VoltageIGain.Scroll
        If AllEvntEnb = False Then
            Exit Sub
        End If
        SetNumUpDown_SynchronizationValue(nmUpDown_VoltageIGain, trcBr_VoltageIGain.Value)
    End Sub
    Private Sub trcBr_VoltageDGain_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_VoltageDGain.Scroll
        If AllEvntEnb = False Then
            Exit Sub
        End If
        SetNumUpDown_SynchronizationValue(nmUpDown_VoltageDGain, trcBr_VoltageDGain.Value)
    End Sub
    ''' <summary>
    ''' The nominal frequency gains use the same guarded pattern. Each slider value goes to
    ''' SetNumUpDown_SynchronizationValue with its matching field.
    ''' </summary>
    Private Sub trcBr_NominalFrequencyGGain_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_NominalFrequencyGGain.Scroll
        If AllEvntEnb = False Then
            Exit Sub
        End If
        SetNumUpDown_SynchronizationValue(nmUpDown_NominalFrequencyGGain, trcBr_NominalFrequencyGGain.Value)
    End Sub
    Private Sub trcBr_NominalFrequencyPGain_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_NominalFrequencyPGain.Scroll
        If AllEvntEnb = False Then
            Exit Sub
        End If
        SetNumUpDown_SynchronizationValue(nmUpDown_NominalFrequencyPGain, trcBr_NominalFrequencyPGain.Value)
    End Sub
    Private Sub trcBr_NominalFrequencyIGain_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_NominalFrequencyIGain.Scroll
        If AllEvntEnb = False Then
            Exit Sub
        End If
        SetNumUpDown_SynchronizationValue(nmUpDown_NominalFrequencyIGain, trcBr_NominalFrequencyIGain.Value)
    End Sub
    Private Sub trcBr_NominalFrequencyDGain_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_NominalFrequencyDGain.Scroll
        If AllEvntEnb = False Then
            Exit Sub
        End If
        SetNumUpDown_SynchronizationValue(nmUpDown_NominalFrequencyDGain, trcBr_NominalFrequencyDGain.Value)
    End Sub
    Private Sub trcBr_NominalVoltageGGain_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_NominalVoltageGGain.Scroll
        If AllEvntEnb = False Then
            Exit Sub
        End If
        SetNumUpDown_SynchronizationValue(nmUpDown_NominalVoltageGGain, trcBr_NominalVoltageGGain.Value)
    End Sub
    Private Sub trcBr_NominalVoltagePGain_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_NominalVoltagePGain.Scroll
        If AllEvntEnb = False Then
            Exit Sub
        End If
        SetNumUpDown_SynchronizationValue(nmUpDown_NominalVoltagePGain, trcBr_NominalVoltagePGain.Value)
    End Sub
    Private Sub trcBr_NominalVoltageIGain_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_NominalVoltageIGain.Scroll
        If AllEvntEnb = False Then
            Exit Sub
        End If
        ' Like every handler above, this one sends only the slider value to the field. A field
        ' change made by typing is not copied back to this slider here.
        SetNumUpDown_SynchronizationValue(nmUpDown_NominalVoltageIGain, trcBr_NominalVoltageIGain.Value)
    End Sub



End Class
End Namespace
