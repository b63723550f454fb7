' Moves synchronization settings into the form's controls and keeps paired track bars and numeric
' boxes in step as the user drags. A bit word is copied from CnfgSynPrm.BitParam(0) into
' SynchronizationGlobalArray(89). It is then decoded into check boxes and two-state combo boxes,
' after each of those controls has been reset to its cleared state. Raw integers are clamped to a
' track bar's range and shown in a numeric box, scaled by a D700SynchronizationDisplayType value;
' the exported power factor goes to labels instead. Group boxes are enabled or disabled together
' by a device type code, and each Scroll and ValueChanged handler here acts only while
' MBVariable.AllEvntEnb is True.
Imports System.IO.Ports
Imports System.Windows.Forms.DataVisualization.Charting

Namespace D9001D
Partial Public Class MainFrmm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Decodes the synchronization bit word into the form. The word is kept in
    ''' SynchronizationGlobalArray(89), which is shared form state, and every test reads it from
    ''' there. Each test masks one bit and checks for a non-zero result. A set bit turns its control
    ''' on; a clear bit leaves the control as the reset left it. Example: a word of 1029 (1024+4+1)
    ''' selects index 1 of the load management combo and checks governor droop and governor control,
    ''' and every other control stays cleared.
    ''' </summary>
    Private Sub LoadSynchronizationBitParametersToGUIObjects()
        Try
            'CLEAR ALL OF THE CHECKBOX BY DEFAULT
            Call SynchronizationClearAllCheckBoxes()

            '////////////////////////////////////////////////////////////////////////////////////////////////////////////////////
            'START DOING CHECK BY MASKING WITH THE GLOBAL ARRAY FOR SYNCHRONIZATION PARAMETER TO TURN ON OR OFF THE CHECKBOX BASE
            'ON THE BIT ON THE MICROCONTROLLER PROCESSOR. I HAVE TO DO AN AND WITH THE VALUE IN THE ARRAY AND COMPARE IF SOME 
            'VALUE IF DIFFERENT FROM 0. IF SO, THAT MEAN THE BIT WHERE SET ON THAT SPECIFIC POSITION OF THE BYTE
            '////////////////////////////////////////////////////////////////////////////////////////////////////////////////////
            SynchronizationGlobalArray(89) = CnfgSynPrm.BitParam(0)
            If (SynchronizationGlobalArray(89) And 64) > 0 Then chkBx_NoBrakeTransferEnable.Checked = True 'bit 6=NO break transfer
            ' The combo boxes only ever receive index 0 (bit clear, from the reset) or index 1
            ' (bit set). Each combo therefore needs at least two items, or the assignment throws.
            If (SynchronizationGlobalArray(89) And 1024) > 0 Then
                cmbBx_LoadManagmentMethod.SelectedIndex = 1 'bit 10 (1024=Speed/active load managment)
            End If

            If (SynchronizationGlobalArray(89) And 4) > 0 Then
                chkBx_GovernorDroopEnable.Checked = True 'bit 2=Governor droop
            End If

            If (SynchronizationGlobalArray(89) And 1) > 0 Then
                chkBx_GovernorControlEnable.Checked = True 'bit 0=Governor force control
            End If

            If (SynchronizationGlobalArray(89) And 2) > 0 Then
                chkBx_GovernorReversePolarity.Checked = True 'bit 1=Governor reverse polarity
            End If

            If (SynchronizationGlobalArray(89) And 32) > 0 Then
                chkBx_AVRDroopEnable.Checked = True 'bit 5=AVR droop
            End If

            If (SynchronizationGlobalArray(89) And 8) > 0 Then
                chkBx_AVRControlEnable.Checked = True 'bit 3=AVR force control
            End If

            If (SynchronizationGlobalArray(89) And 16) > 0 Then
                chkBx_AVRReversePolarity.Checked = True 'bit 4=AVR reverse polarity
            End If

            If (SynchronizationGlobalArray(89) And 128) > 0 Then
                chkBx_SoftTransferEnable.Checked = True 'bit 7 soft transfert enable
            End If

            If (SynchronizationGlobalArray(89) And 256) > 0 Then
                chkBx_PeakLoppingEnable.Checked = True 'bit 8 peak lopping enable 
            End If

            If (SynchronizationGlobalArray(89) And 512) > 0 Then
                chkBx_PowerExportEnable.Checked = True 'bit 9 = power exportation enable
            End If

            ' Masks 2048, 8192 and 16384 (bits 11, 13 and 14) are not tested, so those bits change
            ' nothing on the form here.
            If (SynchronizationGlobalArray(89) And 4096) > 0 Then
                cmbBx_VoltDiffChck.SelectedIndex = 1 'bit 12 0=±0.5Volt 1=±0.1Volt
            End If

            If (SynchronizationGlobalArray(89) And 32768) > 0 Then
                cmbBx_PeakLoppingPriority.SelectedIndex = 1 'bit 15 = peak lopping priority
            End If

        Catch ex As Exception
            ' ShowErrMsg is fixed at False, so the exception is swallowed without a message. A
            ' failure partway through leaves the controls cleared, with only the bits decoded
            ' before the failure applied.
            Dim ShowErrMsg As Boolean = False
            If ShowErrMsg Then
                MessageBox.Show("LoadSynchronizationBitParametersToGUIObjects() --> " & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Puts every control driven by the bit word into its bit-clear state: check boxes unchecked
    ''' and the three combo boxes at index 0. It has no Try of its own, so an exception propagates
    ''' to the caller, for example from a combo box with no items rejecting index 0.
    ''' </summary>
    Private Sub SynchronizationClearAllCheckBoxes()
        chkBx_NoBrakeTransferEnable.Checked = False
        cmbBx_LoadManagmentMethod.SelectedIndex = 0
        chkBx_GovernorDroopEnable.Checked = False
        chkBx_GovernorControlEnable.Checked = False
        chkBx_GovernorReversePolarity.Checked = False
        chkBx_AVRDroopEnable.Checked = False
        chkBx_AVRControlEnable.Checked = False
        chkBx_AVRReversePolarity.Checked = False
        chkBx_SoftTransferEnable.Checked = False
        chkBx_PeakLoppingEnable.Checked = False
        chkBx_PowerExportEnable.Checked = False
        cmbBx_VoltDiffChck.SelectedIndex = 0
        cmbBx_PeakLoppingPriority.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Selects the baud rate entry by position, so defVal must be a valid item index, or -1 to
    ''' clear the selection. Any other value throws inside the Try. Because ShowErrMsg is False, the
    ''' combo then keeps its previous selection and no message appears.
    ''' </summary>
    Private Sub SynchronizationParametersDatalinkBaudRateSelectItem(ByVal defVal As Int32)

        Try
            cmbBx_DatalinkBaudRate.SelectedIndex = defVal
        Catch ex As Exception
            Dim ShowErrMsg As Boolean = False
            If ShowErrMsg Then
                MessageBox.Show("SynchronizationParametersDatalinkBaudRateSelectItem() --> " & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Finally

        End Try

    End Sub


    ''' <summary>
    ''' defVal is used directly as the item index, the same way as in the baud rate selector. An
    ''' out-of-range value is silently ignored and the prior choice stays.
    ''' </summary>
    Private Sub SynchronizationParameterMultiGensetStartUpOption(ByVal defVal As Int32)

        Try
            cmbBx_MultiGensetStartUpOption.SelectedIndex = defVal
        Catch ex As Exception
            Dim ShowErrMsg As Boolean = False
            If ShowErrMsg Then
                MessageBox.Show("SynchronizationParameterMultiGensetStartUpOption() --> " & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Uses the same positional selection; an invalid index leaves the current item selected with
    ''' no message.
    ''' </summary>
    Private Sub SynchronizationParametersInsufficientStartUpPowerAction(ByVal defVal As Int32)

        Try
            cmbBx_InsufficientStartupPowerAction.SelectedIndex = defVal
        Catch ex As Exception
            Dim ShowErrMsg As Boolean = False
            If ShowErrMsg Then
                MessageBox.Show("SynchronizationParametersInsufficientStartUpPowerAction() --> " & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Uses the same positional selection with silent failure; the caller must pass an index that
    ''' exists in the combo's item list.
    ''' </summary>
    Private Sub SynchronizationParameterMinimumGensetFailAction(ByVal defVal As Int32)

        Try
            cmbBx_MinimumGensetFailAction.SelectedIndex = defVal
        Catch ex As Exception
            Dim ShowErrMsg As Boolean = False
            If ShowErrMsg Then
                MessageBox.Show("SynchronizationParameterMinimumGensetFailAction() --> " & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Uses the same pattern again; the swallowed exception means a bad defVal cannot be told apart
    ''' from a valid one by looking at the form.
    ''' </summary>
    Private Sub SynchronizationParameterExcitationLossAlarm(ByVal defVal As Int32)

        Try
            cmbBx_ExcitationLossAlarm.SelectedIndex = defVal
        Catch ex As Exception
            Dim ShowErrMsg As Boolean = False
            If ShowErrMsg Then
                MessageBox.Show("SynchronizationParameterExcitationLossAlarm() --> " & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Unlike the other selectors, this one has no Try, so an index outside the item range raises
    ''' ArgumentOutOfRangeException to the caller. It drives the same combo box that bit 10 sets in
    ''' the bit-word loader, so whichever of the two runs later decides what is shown.
    ''' </summary>
    Private Sub SynchronizationParameterLoadManagmentMethod(defVal As Int32)
        cmbBx_LoadManagmentMethod.SelectedIndex = defVal
    End Sub


    ''' <summary>
    ''' Enables the synchronization group boxes according to a device type code. Code 54528 disables
    ''' every frame and then re-enables only the no-break-transfer frame. Codes 55040, 55041, 55042,
    ''' 54597 and 54537 enable every frame. Any other code matches no case, so each frame keeps
    ''' whatever Enabled state an earlier call left.
    ''' </summary>
    Private Sub SynchronizationPagesEnabledByDeviceType(ByVal devTypeInfo As UInt16)
        Select Case devTypeInfo
            Case 54528
                ' Disabling everything first is what makes this case exclusive. Enabling only the
                ' single frame would leave frames enabled by an earlier device type still usable.
                SynchronizationParametersDisableAllFrames()
                GrBxCnt_NoBrakeTransfer_Frame.Enabled = True

            Case 55040, 55041, 55042

                SynchronizationParametersEnableAllFrames()

            Case 54597
                SynchronizationParametersEnableAllFrames()

            Case 54537
                SynchronizationParametersEnableAllFrames()

        End Select
    End Sub

    ''' <summary>
    ''' Enables all sixteen synchronization frames. The disable routine below must list the same
    ''' controls so that a change of device type fully reverses this one.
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
    ''' Mirrors the enable routine. A frame added to one list but not the other would keep its
    ''' previous state across device type changes.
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
    ''' Shows a raw value on a track bar and its paired numeric box. The value is first clamped to
    ''' the bar's Minimum..Maximum, and the clamped raw value goes to the bar. The box receives it
    ''' scaled by DisplayType: SynchWith_0 multiplies by 10, SynchWith_1 copies, and SynchWith_10
    ''' and SynchWith_100 divide. Example: defVal 1234 on a 0..1000 bar with SynchWith_10 sets the
    ''' bar to 1000, the box to 100.0, and then raises the range warning.
    ''' </summary>
    Private Sub Set_SynchPrmGUI_Obj_Val(ByRef trcBar As TrackBar, ByRef nmUpDown As NumericUpDown, defVal As Int32, ByVal DisplayType As ModBusRam.D700SynchronizationDisplayType, Optional ByVal LblText As String = "")

        Try
            Dim RangeErr As Boolean = False
            Dim RangeVal As Int32 = defVal

            ' Clamping must happen before the assignment, because TrackBar.Value throws for a
            ' value outside Minimum..Maximum.
            If (RangeVal < trcBar.Minimum) Then
                RangeVal = trcBar.Minimum
                RangeErr = True
            ElseIf (RangeVal > trcBar.Maximum) Then
                RangeVal = trcBar.Maximum
                RangeErr = True
            End If

            trcBar.Value = RangeVal

            ' The box is scaled from the clamped value rather than defVal, so it agrees with the
            ' bar. A DisplayType with no case here leaves the box unchanged. The scaled result
            ' must also fit the box's own Minimum..Maximum, since NumericUpDown.Value throws
            ' otherwise.
            Select Case DisplayType

                Case ModBusRam.D700SynchronizationDisplayType.SynchWith_0
                    ' CDec keeps the arithmetic in Decimal; a raw 25 shows as 250.
                    nmUpDown.Value = CDec(RangeVal) * 10

                Case ModBusRam.D700SynchronizationDisplayType.SynchWith_1
                    nmUpDown.Value = RangeVal

                Case ModBusRam.D700SynchronizationDisplayType.SynchWith_10
                    ' Decimal division keeps the fraction exact: 1234 / 10 gives 123.4 rather than
                    ' a rounded whole number.
                    nmUpDown.Value = CDec(RangeVal) / 10

                Case ModBusRam.D700SynchronizationDisplayType.SynchWith_100
                    nmUpDown.Value = CDec(RangeVal) / 100

            End Select
            ' The warning is built only after both controls are set, so it can quote the box's
            ' clamped, scaled value. Its text is the label, the first dictionary message, a line
            ' break, the label again, the second message and the value. If the scaling above
            ' threw, control jumps to the catch and this warning never appears.
            If (RangeErr) Then
                Dim ErrorMsg As String = LblText & " "
                ErrorMsg &= MainControlModule.languageDict("SetSynchPrmMsg1") & vbNewLine
                ErrorMsg &= LblText & " "
                ErrorMsg &= MainControlModule.languageDict("SetSynchPrmMsg2") & " " & nmUpDown.Value
                MessageBox.Show(ErrorMsg, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

        Catch ex As Exception
            ' Here ShowErrMsg is True, so unlike the other methods in this file a failure is
            ' reported, naming both controls. The message text names
            ' Set_SynchronizationParamatersGUI_Object_Value rather than this method's own name.
            Dim ShowErrMsg As Boolean = True
            If ShowErrMsg Then
                MessageBox.Show("Set_SynchronizationParamatersGUI_Object_Value() --> " & vbNewLine & trcBar.Name & vbNewLine & nmUpDown.Name & vbNewLine & ex.Message)
            End If
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Scales a raw value into a numeric box alone, with no track bar and no clamping. Only
    ''' SynchWith_1, SynchWith_10 and SynchWith_100 are handled; SynchWith_0 or any other type
    ''' leaves the box as it was. A scaled value outside the box's range throws and is swallowed, so
    ''' the box quietly keeps its old value. Example: defVal 5 with SynchWith_100 gives 0.05.
    ''' </summary>
    Private Sub Set_SynchronizationParamatersGUI_Object_NmUpDown_Value(ByRef nmUpDown As NumericUpDown, defVal As Int32, ByVal DisplayType As ModBusRam.D700SynchronizationDisplayType)
        Try

            Select Case DisplayType

                Case ModBusRam.D700SynchronizationDisplayType.SynchWith_1
                    nmUpDown.Value = defVal

                Case ModBusRam.D700SynchronizationDisplayType.SynchWith_10
                    nmUpDown.Value = CDec(defVal) / 10

                Case ModBusRam.D700SynchronizationDisplayType.SynchWith_100
                    nmUpDown.Value = CDec(defVal) / 100

            End Select

        Catch ex As Exception
            Dim ShowErrMsg As Boolean = False
            If ShowErrMsg Then
                MessageBox.Show("Set_SynchronizationParamatersGUI_Object_NmUpDown_Value() --> " & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Shows an exported power factor stored as a number around 1000, using a track bar and two
    ''' labels. Below 1000 the type label gets the dictionary's "Ind" text and the value is shown as
    ''' is. Above 1000 it gets "Cap" and the value is folded to 2000 minus the value; exactly 1000
    ''' gets an empty type label. Example: 1050 with SynchWith_1000 shows Cap and 0.950, and 980
    ''' shows Ind and 0.980. The output goes to Lbl_ExpPowFactor_Type and Lbl_ExpPowFactor_Value on
    ''' this form.
    ''' </summary>
    Private Sub Set_SynchParameters_ExpPowFactor(ByRef trcBar As TrackBar, ByRef lblValue As Label, ByRef lblCapInd As Label, defVal As Int32, ByVal DisplayType As ModBusRam.D700SynchronizationDisplayType)
        Try

            Dim rangeVal As Int32 = defVal
            Dim displayVal As Int32

            ' An out-of-range input is replaced by 1000 rather than clamped to the nearest end,
            ' and the user is warned. 1000 must itself lie inside the bar's range, or the
            ' assignment that follows throws and the catch hides it.
            If (rangeVal < trcBar.Minimum Or (rangeVal > trcBar.Maximum)) Then
                rangeVal = 1000
                Dim ErrorMsg As String = MainControlModule.languageDict("ExpPowFacMsg1") & vbNewLine
                ErrorMsg &= MainControlModule.languageDict("ExpPowFacMsg2")
                MessageBox.Show(ErrorMsg, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            trcBar.Value = rangeVal

            displayVal = rangeVal


            ' Select Case tests 1000 first, so the two Is cases split the remaining values into
            ' strictly below and strictly above it.
            Select Case rangeVal

                Case 1000

                    Me.Lbl_ExpPowFactor_Type.Text = ""
                    displayVal = rangeVal

                Case Is < 1000

                    Me.Lbl_ExpPowFactor_Type.Text = MainControlModule.languageDict("Ind")
                    displayVal = rangeVal

                Case Is > 1000

                    Me.Lbl_ExpPowFactor_Type.Text = MainControlModule.languageDict("Cap")
                    ' Folding keeps the displayed figure at or below 1000 on both sides: a
                    ' capacitive 1200 shows as 800, the same figure as an inductive 800.
                    displayVal = 2000 - rangeVal

            End Select

            ' Formatting uses the current culture's decimal separator. A DisplayType with no case,
            ' such as SynchWith_0, leaves the value label unchanged even though the type label has
            ' already been updated.
            Select Case DisplayType

                Case ModBusRam.D700SynchronizationDisplayType.SynchWith_1
                    Me.Lbl_ExpPowFactor_Value.Text = String.Format("{0}", displayVal)

                Case ModBusRam.D700SynchronizationDisplayType.SynchWith_10
                    Me.Lbl_ExpPowFactor_Value.Text = String.Format("{0:0.0}", CDec(displayVal) / 10)

                Case ModBusRam.D700SynchronizationDisplayType.SynchWith_100
                    Me.Lbl_ExpPowFactor_Value.Text = String.Format("{0:0.00}", CDec(displayVal) / 100)

                Case ModBusRam.D700SynchronizationDisplayType.SynchWith_1000
                    Me.Lbl_ExpPowFactor_Value.Text = String.Format("{0:0.000}", CDec(displayVal) / 1000)
            End Select
        Catch ex As Exception
            Dim ShowErrMsg As Boolean = False
            If ShowErrMsg Then
                MessageBox.Show("Set_SynchParameters_ExpPowFactor() --> " & vbNewLine & trcBar.Name & vbNewLine & ex.Message)
            End If
        Finally

        End Try


    End Sub

    ''' <summary>
    ''' Copies the bar position into the box one to one. Setting the box raises its ValueChanged,
    ''' which writes the same value back to the bar. A TrackBar.Value change made in code does not
    ''' raise Scroll, so the round trip stops there.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Eng_FuelVolumePerInputPulses_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_Eng_FuelVolumePerInputPulses.Scroll
        If MBVariable.AllEvntEnb Then
            Me.nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses.Value = TrckBr_Cnfg_Eng_FuelVolumePerInputPulses.Value
        End If
    End Sub

    ''' <summary>
    ''' CInt rounds halves to even, so a box value of 2.5 puts the bar at 2 and 3.5 puts it at 4. A
    ''' box value outside the bar's range makes the assignment throw, and nothing here catches it.
    ''' </summary>
    Private Sub nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses.ValueChanged
        If MBVariable.AllEvntEnb Then
            Me.TrckBr_Cnfg_Eng_FuelVolumePerInputPulses.Value = CInt(nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses.Value)
        End If
    End Sub

    ''' <summary>
    ''' An unscaled copy: the bar's raw value becomes the box value directly, so the box's range
    ''' must cover the bar's or the assignment throws.
    ''' </summary>
    Private Sub trcBr_BusbarFailureTimer_Scroll(sender As Object, e As EventArgs) Handles trcBr_BusbarFailureTimer.Scroll
        If MBVariable.AllEvntEnb Then
            nmUpDown_BusbarFailureTimer.Value = trcBr_BusbarFailureTimer.Value
        End If
    End Sub

    ''' <summary>
    ''' Passes the paired box and the raw bar value to SetNumUpDown_SynchronizationValue. This
    ''' handler and each one below act only while MBVariable.AllEvntEnb is True. When it is False,
    ''' dragging moves the bar but the box keeps its old value, leaving the pair out of step until
    ''' values are loaded again.
    ''' </summary>
    Private Sub trcBr_ReversePower_Scroll(sender As Object, e As EventArgs) Handles trcBr_ReversePower.Scroll
        If MBVariable.AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_ReversePower, trcBr_ReversePower.Value)
        End If
    End Sub

    ''' <summary>
    ''' Follows the same pattern; note the control name is spelled trcBr_SychronizationTimer, which
    ''' the Handles clause must match exactly.
    ''' </summary>
    Private Sub trcBr_SychronizationTimer_Scroll(sender As Object, e As EventArgs) Handles trcBr_SychronizationTimer.Scroll
        If MBVariable.AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_SynchronizationTimer, trcBr_SychronizationTimer.Value)
        End If
    End Sub

    Private Sub trcBr_ContactorTimer_Scroll(sender As Object, e As EventArgs) Handles trcBr_ContactorTimer.Scroll
        If MBVariable.AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_ContactorTimer, trcBr_ContactorTimer.Value)
        End If
    End Sub

    ''' <summary>
    ''' The bar is named trcBr_MaxFrequencyDifferenc while its box is
    ''' nmUpDown_MaxFrequencyDifference, so the pairing here is by explicit reference, not by a
    ''' shared name.
    ''' </summary>
    Private Sub trcBr_MaxFrequencyDifferenc_Scroll(sender As Object, e As EventArgs) Handles trcBr_MaxFrequencyDifferenc.Scroll
        If MBVariable.AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_MaxFrequencyDifference, trcBr_MaxFrequencyDifferenc.Value)
        End If
    End Sub

    Private Sub trcBr_MaxVoltageDifference_Scroll(sender As Object, e As EventArgs) Handles trcBr_MaxVoltageDifference.Scroll
        If MBVariable.AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_MaxVoltageDifference, trcBr_MaxVoltageDifference.Value)
        End If
    End Sub

    Private Sub trcBr_MaxAngleDifference_Scroll(sender As Object, e As EventArgs) Handles trcBr_MaxAngleDifference.Scroll
        If MBVariable.AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_MaxAngleDifference, trcBr_MaxAngleDifference.Value)
        End If
    End Sub

    Private Sub trcBr_PhaseOfset_Scroll(sender As Object, e As EventArgs) Handles trcBr_PhaseOfset.Scroll
        If MBVariable.AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_PhaseOfset, trcBr_PhaseOfset.Value)
        End If
    End Sub

    Private Sub trcBr_GensetActivePowerRate_Scroll(sender As Object, e As EventArgs) Handles trcBr_GensetActivePowerRate.Scroll
        If MBVariable.AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_GensetActivePowerRate, trcBr_GensetActivePowerRate.Value)
        End If
    End Sub

    Private Sub trcBr_GensetReactivePowerRate_Scroll(sender As Object, e As EventArgs) Handles trcBr_GensetReactivePowerRate.Scroll
        If MBVariable.AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_GensetReactivePowerRate, trcBr_GensetReactivePowerRate.Value)
        End If
    End Sub

    Private Sub trcBr_MasterChangeDelay_Scroll(sender As Object, e As EventArgs) Handles trcBr_MasterChangeDelay.Scroll
        If MBVariable.AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_MasterChangeDelay, trcBr_MasterChangeDelay.Value)
        End If
    End Sub

    Private Sub trcBr_MultiGensetStartUpPower_Scroll(sender As Object, e As EventArgs) Handles trcBr_MultiGensetStartUpPower.Scroll
        If MBVariable.AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_MultiGensetStartUpPower, trcBr_MultiGensetStartUpPower.Value)
        End If
    End Sub

    Private Sub trcBr_DeadBusbarLimit_Scroll(sender As Object, e As EventArgs) Handles trcBr_DeadBusbarLimit.Scroll
        If MBVariable.AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_DeadBusbarLimit, trcBr_DeadBusbarLimit.Value)
        End If
    End Sub

    Private Sub trcBr_PhaseGlobalGain_Scroll(sender As Object, e As EventArgs) Handles trcBr_PhaseGlobalGain.Scroll
        If MBVariable.AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_PhaseGlobalGain, trcBr_PhaseGlobalGain.Value)
        End If
    End Sub

    Private Sub trcBr_PhasePGain_Scroll(sender As Object, e As EventArgs) Handles trcBr_PhasePGain.Scroll
        If MBVariable.AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_PhasePGain, trcBr_PhasePGain.Value)
        End If
    End Sub

    Private Sub trcBr_PhaseIGain_Scroll(sender As Object, e As EventArgs) Handles trcBr_PhaseIGain.Scroll
        If MBVariable.AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_PhaseIGain, trcBr_PhaseIGain.Value)
        End If
    End Sub

    Private Sub trcBr_PhaseDGain_Scroll(sender As Object, e As EventArgs) Handles trcBr_PhaseDGain.Scroll
        If MBVariable.AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_PhaseDGain, trcBr_PhaseDGain.Value)
        End If
    End Sub

    Private Sub trcBr_FrequencyGGain_Scroll(sender As Object, e As EventArgs) Handles trcBr_FrequencyGGain.Scroll
        If MBVariable.AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_FrequencyGGain, trcBr_FrequencyGGain.Value)
        End If
    End Sub

    Private Sub trcBr_FrequencyPGain_Scroll(sender As Object, e As EventArgs) Handles trcBr_FrequencyPGain.Scroll
        If MBVariable.AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_FrequencyPGain, trcBr_FrequencyPGain.Value)
        End If
    End Sub

    Private Sub trcBr_FrequencyIGain_Scroll(sender As Object, e As EventArgs) Handles trcBr_FrequencyIGain.Scroll
        If MBVariable.AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_FrequencyIGain, trcBr_FrequencyIGain.Value)
        End If
    End Sub

    Private Sub trcBr_FrequencyDGain_Scroll(sender As Object, e As EventArgs) Handles trcBr_FrequencyDGain.Scroll
        If MBVariable.AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_FrequencyDGain, trcBr_FrequencyDGain.Value)
        End If
    End Sub

    Private Sub trcBr_VoltageGGain_Scroll(sender As Object, e As EventArgs) Handles trcBr_VoltageGGain.Scroll
        If MBVariable.AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_VoltageGGain, trcBr_VoltageGGain.Value)
        End If
    End Sub

    Private Sub trcBr_VoltagePGain_Scroll(sender As Object, e As EventArgs) Handles trcBr_VoltagePGain.Scroll
        If MBVariable.AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_VoltagePGain, trcBr_VoltagePGain.Value)
        End If
    End Sub

    Private Sub trcBr_VoltageIGain_Scroll(sender As Object, e As EventArgs) Handles trcBr_VoltageIGain.Scroll
        If MBVariable.AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_VoltageIGain, trcBr_VoltageIGain.Value)
        End If
    End Sub

    Private Sub trcBr_VoltageDGain_Scroll(sender As Object, e As EventArgs) Handles trcBr_VoltageDGain.Scroll
        If MBVariable.AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_VoltageDGain, trcBr_VoltageDGain.Value)
        End If
    End Sub

    ''' <summary>
    ''' The nominal frequency and nominal voltage groups repeat the same four-bar pattern, each bar
    ''' paired with the box of the matching name.
    ''' </summary>
    Private Sub trcBr_NominalFrequencyGGain_Scroll(sender As Object, e As EventArgs) Handles trcBr_NominalFrequencyGGain.Scroll
        If MBVariable.AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_NominalFrequencyGGain, trcBr_NominalFrequencyGGain.Value)
        End If
    End Sub

    Private Sub trcBr_NominalFrequencyPGain_Scroll(sender As Object, e As EventArgs) Handles trcBr_NominalFrequencyPGain.Scroll
        If MBVariable.AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_NominalFrequencyPGain, trcBr_NominalFrequencyPGain.Value)
        End If
    End Sub

    Private Sub trcBr_NominalFrequencyIGain_Scroll(sender As Object, e As EventArgs) Handles trcBr_NominalFrequencyIGain.Scroll
        If MBVariable.AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_NominalFrequencyIGain, trcBr_NominalFrequencyIGain.Value)
        End If
    End Sub

    Private Sub trcBr_NominalFrequencyDGain_Scroll(sender As Object, e As EventArgs) Handles trcBr_NominalFrequencyDGain.Scroll
        If MBVariable.AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_NominalFrequencyDGain, trcBr_NominalFrequencyDGain.Value)
        End If
    End Sub

    Private Sub trcBr_NominalVoltageGGain_Scroll(sender As Object, e As EventArgs) Handles trcBr_NominalVoltageGGain.Scroll
        If MBVariable.AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_NominalVoltageGGain, trcBr_NominalVoltageGGain.Value)
        End If
    End Sub

    Private Sub trcBr_NominalVoltagePGain_Scroll(sender As Object, e As EventArgs) Handles trcBr_NominalVoltagePGain.Scroll
        If MBVariable.AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_NominalVoltagePGain, trcBr_NominalVoltagePGain.Value)
        End If
    End Sub

    Private Sub trcBr_NominalVoltageIGain_Scroll(sender As Object, e As EventArgs) Handles trcBr_NominalVoltageIGain.Scroll
        If MBVariable.AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_NominalVoltageIGain, trcBr_NominalVoltageIGain.Value)
        End If
    End Sub

    Private Sub trcBr_NominalVoltageDGain_Scroll(sender As Object, e As EventArgs) Handles trcBr_NominalVoltageDGain.Scroll
        If MBVariable.AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_NominalVoltageDGain, trcBr_NominalVoltageDGain.Value)
        End If
    End Sub

    ''' <summary>
    ''' The governor output low limit pair follows the shared pattern. Its box is updated only from
    ''' the bar here, so a value typed into the box does not move the bar through this file.
    ''' </summary>
    Private Sub trcBr_GovernorOutLowLimit_Scroll(sender As Object, e As EventArgs) Handles trcBr_GovernorOutLowLimit.Scroll
        If MBVariable.AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_GovernorOutLowLimit, trcBr_GovernorOutLowLimit.Value)
        End If
    End Sub
End Class
End Namespace
