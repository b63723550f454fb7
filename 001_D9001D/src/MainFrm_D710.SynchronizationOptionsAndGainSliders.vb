' Drives the synchronization settings page of MainFrm_D710. It unpacks the configuration bit word
' CnfgSynPrm.BitParam(0) into check boxes and two-choice combo boxes, and selects combo indices
' straight from raw parameter values. It also enables group boxes according to a device type code,
' and loads integer register values into paired TrackBar and NumericUpDown controls with range
' clamping and decimal scaling. The bit word is kept in SynchronizationGlobalArray(89), which the
' rest of the form shares. Loading resets every control before setting any, so ticks from an
' earlier configuration do not survive a reload. The scroll handlers copy user changes from each
' track bar to its numeric box and do nothing while AllEvntEnb is False, so bulk loading can set
' controls without triggering them.
Namespace D9001D
Partial Public Class MainFrm_D710
    Inherits System.Windows.Forms.Form

#Region "SYNCHRONIZATION_Parameters"

    ''' <summary>
    ''' Rebuilds the GUI state from the bit word in two steps. First
    ''' SynchronizationClearAllCheckBoxes resets every control, then each tested mask that is set
    ''' ticks its check box or moves its combo box to index 1. The code only ever sets True or index
    ''' 1, so without the reset, controls left on by a previously loaded configuration would stay
    ''' on. Example: a word with only the BIT0 and BIT3 masks set ends with GovernorControlEnable
    ''' and AVRControlEnable ticked, every other box clear and all three combos at index 0.
    ''' </summary>
    Private Sub LoadSynchronizationBitParametersToGUIObjects()
        Try
            Dim isBitSet As Boolean

            SynchronizationClearAllCheckBoxes()
            ' The word is stored in the shared array before testing, so anything reading
            ' SynchronizationGlobalArray(89) sees the same bits the controls were built from.
            SynchronizationGlobalArray(89) = CnfgSynPrm.BitParam(0)

            ' Each test ANDs the word with a single mask and compares the result against zero, so
            ' only that one bit decides the control. Masks BIT11, BIT13 and BIT14 are not read
            ' here and change no control.
            isBitSet = (SynchronizationGlobalArray(89) And BIT6) > 0
            If isBitSet Then
                chkBx_NoBrakeTransferEnable.Checked = True
            End If
            isBitSet = (SynchronizationGlobalArray(89) And BIT10) > 0
            If isBitSet Then
                ' For the combo boxes a set bit means index 1, and a clear bit leaves the index 0
                ' set by the reset. Each of these combos must therefore offer at least two items.
                cmbBx_LoadManagmentMethod.SelectedIndex = 1
            End If
            isBitSet = (SynchronizationGlobalArray(89) And BIT2) > 0
            If isBitSet Then
                chkBx_GovernorDroopEnable.Checked = True
            End If
            isBitSet = (SynchronizationGlobalArray(89) And BIT0) > 0
            If isBitSet Then
                chkBx_GovernorControlEnable.Checked = True
            End If
            isBitSet = (SynchronizationGlobalArray(89) And BIT1) > 0
            If isBitSet Then
                chkBx_GovernorReversePolarity.Checked = True
            End If
            isBitSet = (SynchronizationGlobalArray(89) And BIT5) > 0
            If isBitSet Then
                chkBx_AVRDroopEnable.Checked = True
            End If
            isBitSet = (SynchronizationGlobalArray(89) And BIT3) > 0
            If isBitSet Then
                chkBx_AVRControlEnable.Checked = True
            End If
            isBitSet = (SynchronizationGlobalArray(89) And BIT4) > 0
            If isBitSet Then
                chkBx_AVRReversePolarity.Checked = True
            End If
            isBitSet = (SynchronizationGlobalArray(89) And BIT7) > 0
            If isBitSet Then
                chkBx_SoftTransferEnable.Checked = True
            End If
            isBitSet = (SynchronizationGlobalArray(89) And BIT8) > 0
            If isBitSet Then
                chkBx_PeakLoppingEnable.Checked = True
            End If
            isBitSet = (SynchronizationGlobalArray(89) And BIT9) > 0
            If isBitSet Then
                chkBx_PowerExportEnable.Checked = True
            End If
            isBitSet = (SynchronizationGlobalArray(89) And BIT12) > 0
            If isBitSet Then
                cmbBx_VoltDiffChck.SelectedIndex = 1
            End If
            isBitSet = (SynchronizationGlobalArray(89) And BIT15) > 0
            If isBitSet Then
                cmbBx_PeakLoppingPriority.SelectedIndex = 1
            End If
        Catch ex As Exception
            'MessageBox
            Dim showMessage As Boolean = False
            ' An exception, for example from a combo with fewer than two items, stops the sequence
            ' at that test. Controls handled before the failure keep their new state and the rest
            ' keep the reset state. No message appears because showMessage is False.
            If showMessage Then
                MessageBox.Show("LoadSynchronizationBitParametersToGUIObjects() --> " & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Puts every control that LoadSynchronizationBitParametersToGUIObjects can set back to its off
    ''' state: check boxes cleared and the three bit-driven combo boxes at index 0. A new bit-driven
    ''' control must be added here as well, or a reload will not clear it.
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
    ''' Selects the baud rate entry whose list position equals defVal. The raw parameter value is
    ''' used directly as the index, so the combo items must be ordered to match the stored encoding.
    ''' A value below -1, or at or above the item count, makes SelectedIndex throw
    ''' ArgumentOutOfRangeException, which is caught and leaves the previous selection.
    ''' </summary>
    Private Sub SynchronizationParametersDatalinkBaudRateSelectItem(ByVal defVal As Int32)
        Try
            cmbBx_DatalinkBaudRate.SelectedIndex = defVal
        Catch ex As Exception
            'MessageBox
            Dim showMessage As Boolean = False
            If showMessage Then
                MessageBox.Show("SynchronizationParametersDatalinkBaudRateSelectItem() --> " & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same value-as-index mapping as the baud rate selector, for the multi-genset
    ''' start-up option. An out-of-range defVal is dropped without a message.
    ''' </summary>
    Private Sub SynchronizationParameterMultiGensetStartUpOption(ByVal defVal As Int32)
        Try
            cmbBx_MultiGensetStartUpOption.SelectedIndex = defVal
        Catch ex As Exception
            'MessageBox
            Dim showMessage As Boolean = False
            If showMessage Then
                MessageBox.Show("SynchronizationParameterMultiGensetStartUpOption() --> " & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' The value is again used as the list position, so the insufficient start-up power action
    ''' items must follow the stored order.
    ''' </summary>
    Private Sub SynchronizationParametersInsufficientStartUpPowerAction(ByVal defVal As Int32)
        Try
            cmbBx_InsufficientStartupPowerAction.SelectedIndex = defVal
        Catch ex As Exception
            'MessageBox
            Dim showMessage As Boolean = False
            If showMessage Then
                MessageBox.Show("SynchronizationParametersInsufficientStartUpPowerAction() --> " & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    Private Sub SynchronizationParameterMinimumGensetFailAction(ByVal defVal As Int32)
        Try
            cmbBx_MinimumGensetFailAction.SelectedIndex = defVal
        Catch ex As Exception
            'MessageBox
            Dim showMessage As Boolean = False
            If showMessage Then
                MessageBox.Show("SynchronizationParameterMinimumGensetFailAction() --> " & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' As in the other selectors, a defVal of -1 is accepted by SelectedIndex and clears the
    ''' selection rather than throwing.
    ''' </summary>
    Private Sub SynchronizationParameterExcitationLossAlarm(ByVal defVal As Int32)
        Try
            cmbBx_ExcitationLossAlarm.SelectedIndex = defVal
        Catch ex As Exception
            'MessageBox
            Dim showMessage As Boolean = False
            If showMessage Then
                MessageBox.Show("SynchronizationParameterExcitationLossAlarm() --> " & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the sibling selectors this one has no Try block, so an out-of-range defVal raises
    ''' ArgumentOutOfRangeException to the caller. The BIT10 test in
    ''' LoadSynchronizationBitParametersToGUIObjects also writes this combo, so whichever of the two
    ''' runs last decides the shown index.
    ''' </summary>
    Private Sub SynchronizationParameterLoadManagmentMethod(ByVal defVal As Int32)
        cmbBx_LoadManagmentMethod.SelectedIndex = defVal
    End Sub

#Region "SynchronizationFrameEnable"

    ''' <summary>
    ''' Chooses which group boxes are usable from the device type code. Code &amp;HD500 disables all
    ''' frames and then re-enables only the no-brake transfer frame, while the other listed codes
    ''' enable every frame. A code not listed leaves every frame's Enabled state as it was, so an
    ''' unknown code arriving after &amp;HD500 keeps the restricted layout.
    ''' </summary>
    Private Sub SynchronizationPagesEnabledByDeviceType(ByVal devTypeInfo As UInt16)
        Select Case devTypeInfo
            Case &HD500
                ' Disabling everything before enabling the one frame makes the result independent
                ' of whichever device type was shown before.
                SynchronizationParametersDisableAllFrames()
                GrBxCnt_NoBrakeTransfer_Frame.Enabled = True

            Case &HD700, &HD710, &HD711
                SynchronizationParametersEnableAllFrames()

            Case &HD545
                SynchronizationParametersEnableAllFrames()

            Case &HD509
                SynchronizationParametersEnableAllFrames()

        End Select
    End Sub

    ''' <summary>
    ''' This list and the disable list must name the same group boxes. A frame added to only one of
    ''' them would stay enabled, or stay disabled, across device changes.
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
    ''' In Windows Forms, disabling a GroupBox also disables the controls inside it, so the
    ''' contained track bars cannot be scrolled and their Scroll handlers below cannot run.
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

#Region "Set_Synchronization_TrackBar_NumericUpDown_Value"

    ''' <summary>
    ''' Loads one register value into a TrackBar and its NumericUpDown. defVal is clamped into the
    ''' track bar's Minimum..Maximum range, the clamped integer goes to the track bar, and the
    ''' numeric box gets that integer scaled by DisplayType. Example: defVal 250 with a 0..200 track
    ''' bar and Coeff_D10 sets the track bar to 200 and the numeric box to 20, then warns that the
    ''' value was limited, naming LblText. The numeric box's own range must cover the scaled track
    ''' bar range, or its Value setter throws.
    ''' </summary>
    Private Sub Set_SynchPrmGUI_Obj_Val(ByRef trcBar As System.Windows.Forms.TrackBar, ByRef nmUpDown As System.Windows.Forms.NumericUpDown, ByVal defVal As Int32, ByVal DisplayType As ModBusRam.D700SynchronizationDisplayType, Optional ByVal LblText As String = "")
        ' This procedure sets the values for a TrackBar and a NumericUpDown form object
        ' They will be set to the value of defVal
        '------------------------------------------------------------------------------------
        Dim ErrFlg As Boolean
        Try
            Dim InValue As Int32 = defVal
            'Checking on max and min value 
            'LblText is to put namaed of parameter and in case of error it will shoe to user in messagebox
            ErrFlg = False
            InValue = defVal
            ' ErrFlg records that the input was replaced, so the warning is shown only after both
            ' controls already hold the clamped value.
            If InValue < trcBar.Minimum Then
                InValue = trcBar.Minimum
                ErrFlg = True
            ElseIf InValue > trcBar.Maximum Then
                InValue = trcBar.Maximum
                ErrFlg = True
            End If
            trcBar.Value = InValue
            '------------------------------------------------------------------------------------------------------
            Select Case DisplayType
                Case ModBusRam.D700SynchronizationDisplayType.Coeff_X10
                    ' Coeff_X10 multiplies instead of dividing: a raw 5 shows as 50.
                    nmUpDown.Value = CDec(InValue) * 10
                Case ModBusRam.D700SynchronizationDisplayType.Coeff
                    nmUpDown.Value = CDec(InValue)
                Case ModBusRam.D700SynchronizationDisplayType.Coeff_D10
                    ' Decimal division keeps the fraction exactly: a raw 123 gives 12.3 here and
                    ' 1.23 under Coeff_D100.
                    nmUpDown.Value = CDec(InValue) / 10
                Case ModBusRam.D700SynchronizationDisplayType.Coeff_D100
                    nmUpDown.Value = CDec(InValue) / 100
            End Select
            '------------------------------------------------------------------------------------------------------
            If ErrFlg Then 'LblText is to put namaed of parameter and in case of error it will shoe to user in messagebox
                Dim MsgStr As String
                MsgStr = LblText & " "
                ' Both halves of the message come from languageDict, so the text follows the
                ' active language. The reported value is the numeric box's scaled value, not the
                ' raw integer.
                MsgStr = MsgStr & languageDict("SetSynchPrmMsg1") & vbCrLf
                MsgStr = MsgStr & LblText & " "
                MsgStr = MsgStr & languageDict("SetSynchPrmMsg2") & " " & CStr(nmUpDown.Value)
                MessageBox.Show(MsgStr, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            'MessageBox
            If True Then
                ' This catch always shows a message naming both controls. If the numeric box
                ' rejects the scaled value, the track bar has already been set by then, so the two
                ' controls disagree.
                MessageBox.Show("Set_SynchronizationParamatersGUI_Object_Value() --> " & vbCrLf & trcBar.Name & vbCrLf & nmUpDown.Name & vbCrLf & ex.Message)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Sets only a NumericUpDown, for parameters that have no track bar, and does no clamping. The
    ''' three mapped DisplayType values scale as in Set_SynchPrmGUI_Obj_Val, and any other type
    ''' leaves the control unchanged. A value outside the control's range is dropped by the catch
    ''' without a message.
    ''' </summary>
    Private Sub Set_SynchronizationParamatersGUI_Object_NmUpDown_Value(ByRef nmUpDown As System.Windows.Forms.NumericUpDown, ByVal defVal As Int32, ByVal DisplayType As ModBusRam.D700SynchronizationDisplayType)
        ' This procedure sets the value of a NumericUpDown form object to defVal
        '------------------------------------------------------------------------------------
        Try
            Dim InValue As Int32 = defVal
            Select Case DisplayType
                Case ModBusRam.D700SynchronizationDisplayType.Coeff
                    nmUpDown.Value = CDec(InValue)
                Case ModBusRam.D700SynchronizationDisplayType.Coeff_D10
                    nmUpDown.Value = CDec(InValue) / 10
                Case ModBusRam.D700SynchronizationDisplayType.Coeff_D100
                    nmUpDown.Value = CDec(InValue) / 100
            End Select
            '------------------------------------------------------------------------------------------------------
        Catch ex As Exception
            'MessageBox
            If False Then
                MessageBox.Show("Set_SynchronizationParamatersGUI_Object_NmUpDown_Value() --> " & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Shows the export power factor, which is stored as one integer around 1000. Exactly 1000 gets
    ''' an empty type label, values below 1000 get the inductive label, and values above 1000 get
    ''' the capacitive label with their magnitude mirrored around 1000. The track bar keeps the raw
    ''' stored integer, while the value label shows the mirrored and scaled figure.
    ''' </summary>
    Private Sub Set_SynchParameters_ExpPowFactor(ByRef trcBar As System.Windows.Forms.TrackBar, ByRef lblValue As System.Windows.Forms.Label, ByRef lblCapInd As System.Windows.Forms.Label, ByVal defVal As Int32, ByVal DisplayType As ModBusRam.D700SynchronizationDisplayType)
        'Power Export Power Factor
        Try
            Dim InValue As Int32 = defVal
            Dim ValueStr As String
            Dim T_Ind_Cap As Int32
            'Checking on max and min value 
            InValue = defVal
            ' Unlike Set_SynchPrmGUI_Obj_Val, an out-of-range value is not clamped but replaced
            ' with 1000, and a localized warning is shown before the track bar is set. If 1000
            ' itself lies outside the track bar range, the assignment throws and the catch ends
            ' the method without a message, leaving both labels unchanged.
            If InValue < trcBar.Minimum Or InValue > trcBar.Maximum Then
                InValue = 1000 'default
                ValueStr = languageDict("ExpPowFacMsg1") & vbCrLf
                ValueStr = ValueStr & languageDict("ExpPowFacMsg2")
                MessageBox.Show(ValueStr, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            trcBar.Value = InValue
            '------------------------------------------------------------------------------------------------------
            T_Ind_Cap = InValue
            Dim MainPowFac As Int32 = InValue
            ' The raw value 1050 is shown as capacitive 950 because 2000 - 1050 = 950, while 950
            ' is shown as inductive 950. Both read 0.950 under Coeff_D1000, so only the type label
            ' tells them apart.
            Select Case T_Ind_Cap
                Case 1000
                    Lbl_ExpPowFactor_Type.Text = ""
                    MainPowFac = InValue
                Case Is < 1000
                    Lbl_ExpPowFactor_Type.Text = languageDict("Ind")
                    MainPowFac = InValue
                Case Is > 1000
                    Lbl_ExpPowFactor_Type.Text = languageDict("Cap")
                    MainPowFac = 2000 - InValue
            End Select
            ' Coeff_X10 has no case here, so with that type the value label keeps its previous
            ' text.
            Select Case DisplayType
                Case ModBusRam.D700SynchronizationDisplayType.Coeff
                    Lbl_ExpPowFactor_Value.Text = String.Format("{0}", MainPowFac)
                Case ModBusRam.D700SynchronizationDisplayType.Coeff_D10
                    Lbl_ExpPowFactor_Value.Text = String.Format("{0:0.0}", CDec(MainPowFac) / 10)
                Case ModBusRam.D700SynchronizationDisplayType.Coeff_D100
                    Lbl_ExpPowFactor_Value.Text = String.Format("{0:0.00}", CDec(MainPowFac) / 100)
                Case ModBusRam.D700SynchronizationDisplayType.Coeff_D1000
                    Lbl_ExpPowFactor_Value.Text = String.Format("{0:0.000}", CDec(MainPowFac) / 1000)
            End Select
        Catch ex As Exception
            'MessageBox
            If False Then
                MessageBox.Show("Set_SynchParameters_ExpPowFactor() --> " & vbCrLf & trcBar.Name & vbCrLf & ex.Message)
            End If
        End Try
    End Sub

#End Region


    ''' <summary>
    ''' Unlike the synchronization handlers, this pair copies values one to one in both directions
    ''' without scaling. TrackBar.Scroll is raised only by user interaction, so setting the track
    ''' bar from the numeric box below does not loop back into this handler.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Eng_FuelVolumePerInputPulses_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_Eng_FuelVolumePerInputPulses.Scroll
        If Not AllEvntEnb Then Exit Sub
        ''---------AllEvents must be desabled----------'''''''
        nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses.Value = CDec(TrckBr_Cnfg_Eng_FuelVolumePerInputPulses.Value)
    End Sub

    ''' <summary>
    ''' NumericUpDown.ValueChanged is also raised by programmatic changes, so the Scroll handler
    ''' above lands here. The guard keeps bulk loads from pushing values into the track bar. CInt
    ''' rounds a fractional value to the nearest integer with halves going to even, so 2.5 moves the
    ''' track bar to 2. The numeric range must stay inside the track bar range, or the
    ''' TrackBar.Value setter throws.
    ''' </summary>
    Private Sub nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses.ValueChanged
        If Not AllEvntEnb Then Exit Sub
        ''---------AllEvents must be desabled----------'''''''
        TrckBr_Cnfg_Eng_FuelVolumePerInputPulses.Value = CInt(nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses.Value)
    End Sub

    ''' <summary>
    ''' This pair is linked one way only: the numeric box follows the raw track bar value with no
    ''' scale factor applied.
    ''' </summary>
    Private Sub trcBr_BusbarFailureTimer_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_BusbarFailureTimer.Scroll
        If Not AllEvntEnb Then Exit Sub
        ''---------AllEvents must be desabled----------'''''''
        nmUpDown_BusbarFailureTimer.Value = CDec(trcBr_BusbarFailureTimer.Value)
    End Sub

    ''' <summary>
    ''' This handler and those after it pass the raw track bar integer and its numeric box to
    ''' SetNumUpDown_SynchronizationValue. Any scaling for a pair is therefore decided there, not in
    ''' each handler.
    ''' </summary>
    Private Sub trcBr_ReversePower_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_ReversePower.Scroll
        If Not AllEvntEnb Then Exit Sub
        ''---------AllEvents must be desabled----------'''''''
        SetNumUpDown_SynchronizationValue(nmUpDown_ReversePower, trcBr_ReversePower.Value)
    End Sub

    Private Sub trcBr_SychronizationTimer_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_SychronizationTimer.Scroll
        If Not AllEvntEnb Then Exit Sub
        ''---------AllEvents must be desabled----------'''''''
        SetNumUpDown_SynchronizationValue(nmUpDown_SynchronizationTimer, trcBr_SychronizationTimer.Value)
    End Sub

    Private Sub trcBr_ContactorTimer_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_ContactorTimer.Scroll
        If Not AllEvntEnb Then Exit Sub
        ''---------AllEvents must be desabled----------'''''''
        SetNumUpDown_SynchronizationValue(nmUpDown_ContactorTimer, trcBr_ContactorTimer.Value)
    End Sub

    Private Sub trcBr_MaxFrequencyDifferenc_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_MaxFrequencyDifferenc.Scroll
        If Not AllEvntEnb Then Exit Sub
        ''---------AllEvents must be desabled----------'''''''
        SetNumUpDown_SynchronizationValue(nmUpDown_MaxFrequencyDifference, trcBr_MaxFrequencyDifferenc.Value)
    End Sub

    Private Sub trcBr_MaxVoltageDifference_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_MaxVoltageDifference.Scroll
        If Not AllEvntEnb Then Exit Sub
        ''---------AllEvents must be desabled----------'''''''
        SetNumUpDown_SynchronizationValue(nmUpDown_MaxVoltageDifference, trcBr_MaxVoltageDifference.Value)
    End Sub

    Private Sub trcBr_MaxAngleDifference_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_MaxAngleDifference.Scroll
        If Not AllEvntEnb Then Exit Sub
        ''---------AllEvents must be desabled----------'''''''
        SetNumUpDown_SynchronizationValue(nmUpDown_MaxAngleDifference, trcBr_MaxAngleDifference.Value)
    End Sub

    Private Sub trcBr_PhaseOfset_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_PhaseOfset.Scroll
        If Not AllEvntEnb Then Exit Sub
        ''---------AllEvents must be desabled----------'''''''
        SetNumUpDown_SynchronizationValue(nmUpDown_PhaseOfset, trcBr_PhaseOfset.Value)
    End Sub

    Private Sub trcBr_GensetActivePowerRate_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_GensetActivePowerRate.Scroll
        If Not AllEvntEnb Then Exit Sub
        ''---------AllEvents must be desabled----------'''''''
        SetNumUpDown_SynchronizationValue(nmUpDown_GensetActivePowerRate, trcBr_GensetActivePowerRate.Value)
    End Sub

    Private Sub trcBr_GensetReactivePowerRate_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_GensetReactivePowerRate.Scroll
        If Not AllEvntEnb Then Exit Sub
        ''---------AllEvents must be desabled----------'''''''
        SetNumUpDown_SynchronizationValue(nmUpDown_GensetReactivePowerRate, trcBr_GensetReactivePowerRate.Value)
    End Sub

    Private Sub trcBr_MasterChangeDelay_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_MasterChangeDelay.Scroll
        If Not AllEvntEnb Then Exit Sub
        ''---------AllEvents must be desabled----------'''''''
        SetNumUpDown_SynchronizationValue(nmUpDown_MasterChangeDelay, trcBr_MasterChangeDelay.Value)
    End Sub

    Private Sub trcBr_MultiGensetStartUpPower_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_MultiGensetStartUpPower.Scroll
        If Not AllEvntEnb Then Exit Sub
        ''---------AllEvents must be desabled----------'''''''
        SetNumUpDown_SynchronizationValue(nmUpDown_MultiGensetStartUpPower, trcBr_MultiGensetStartUpPower.Value)
    End Sub

    Private Sub trcBr_DeadBusbarLimit_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_DeadBusbarLimit.Scroll
        If Not AllEvntEnb Then Exit Sub
        ''---------AllEvents must be desabled----------'''''''
        SetNumUpDown_SynchronizationValue(nmUpDown_DeadBusbarLimit, trcBr_DeadBusbarLimit.Value)
    End Sub

    ''' <summary>
    ''' Scroll fires only on user input, so code that changes a gain track bar directly does not
    ''' update its numeric box. Loaders such as Set_SynchPrmGUI_Obj_Val therefore set both controls
    ''' themselves.
    ''' </summary>
    Private Sub trcBr_PhaseGlobalGain_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_PhaseGlobalGain.Scroll
        If Not AllEvntEnb Then Exit Sub
        ''---------AllEvents must be desabled----------'''''''
        SetNumUpDown_SynchronizationValue(nmUpDown_PhaseGlobalGain, trcBr_PhaseGlobalGain.Value)
    End Sub

    Private Sub trcBr_PhasePGain_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_PhasePGain.Scroll
        If Not AllEvntEnb Then Exit Sub
        ''---------AllEvents must be desabled----------'''''''
        SetNumUpDown_SynchronizationValue(nmUpDown_PhasePGain, trcBr_PhasePGain.Value)
    End Sub

    Private Sub trcBr_PhaseIGain_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_PhaseIGain.Scroll
        If Not AllEvntEnb Then Exit Sub
        ''---------AllEvents must be desabled----------'''''''
        SetNumUpDown_SynchronizationValue(nmUpDown_PhaseIGain, trcBr_PhaseIGain.Value)
    End Sub

    Private Sub trcBr_PhaseDGain_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_PhaseDGain.Scroll
        If Not AllEvntEnb Then Exit Sub
        ''---------AllEvents must be desabled----------'''''''
        SetNumUpDown_SynchronizationValue(nmUpDown_PhaseDGain, trcBr_PhaseDGain.Value)
    End Sub

    Private Sub trcBr_FrequencyGGain_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_FrequencyGGain.Scroll
        If Not AllEvntEnb Then Exit Sub
        ''---------AllEvents must be desabled----------'''''''
        SetNumUpDown_SynchronizationValue(nmUpDown_FrequencyGGain, trcBr_FrequencyGGain.Value)
    End Sub

    Private Sub trcBr_FrequencyPGain_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_FrequencyPGain.Scroll
        If Not AllEvntEnb Then Exit Sub
        ''---------AllEvents must be desabled----------'''''''
        SetNumUpDown_SynchronizationValue(nmUpDown_FrequencyPGain, trcBr_FrequencyPGain.Value)
    End Sub

    Private Sub trcBr_FrequencyIGain_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_FrequencyIGain.Scroll
        If Not AllEvntEnb Then Exit Sub
        ''---------AllEvents must be desabled----------'''''''
        SetNumUpDown_SynchronizationValue(nmUpDown_FrequencyIGain, trcBr_FrequencyIGain.Value)
    End Sub

    Private Sub trcBr_FrequencyDGain_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_FrequencyDGain.Scroll
        If Not AllEvntEnb Then Exit Sub
        ''---------AllEvents must be desabled----------'''''''
        SetNumUpDown_SynchronizationValue(nmUpDown_FrequencyDGain, trcBr_FrequencyDGain.Value)
    End Sub

    Private Sub trcBr_VoltageGGain_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_VoltageGGain.Scroll
        If Not AllEvntEnb Then Exit Sub
        ''---------AllEvents must be desabled----------'''''''
        SetNumUpDown_SynchronizationValue(nmUpDown_VoltageGGain, trcBr_VoltageGGain.Value)
    End Sub

    Private Sub trcBr_VoltagePGain_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_VoltagePGain.Scroll
        If Not AllEvntEnb Then Exit Sub
        ''---------AllEvents must be desabled----------'''''''
        SetNumUpDown_SynchronizationValue(nmUpDown_VoltagePGain, trcBr_VoltagePGain.Value)
    End Sub

    Private Sub trcBr_VoltageIGain_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_VoltageIGain.Scroll
        If Not AllEvntEnb Then Exit Sub
        ''---------AllEvents must be desabled----------'''''''
        SetNumUpDown_SynchronizationValue(nmUpDown_VoltageIGain, trcBr_VoltageIGain.Value)
    End Sub

    Private Sub trcBr_VoltageDGain_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_VoltageDGain.Scroll
        If Not AllEvntEnb Then Exit Sub
        ''---------AllEvents must be desabled----------'''''''
        SetNumUpDown_SynchronizationValue(nmUpDown_VoltageDGain, trcBr_VoltageDGain.Value)
    End Sub

    ''' <summary>
    ''' The nominal frequency and nominal voltage gain pairs sit in group boxes that are disabled
    ''' for device code &amp;HD500. These handlers can run only when the device type has enabled
    ''' those frames.
    ''' </summary>
    Private Sub trcBr_NominalFrequencyGGain_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_NominalFrequencyGGain.Scroll
        If Not AllEvntEnb Then Exit Sub
        ''---------AllEvents must be desabled----------'''''''
        SetNumUpDown_SynchronizationValue(nmUpDown_NominalFrequencyGGain, trcBr_NominalFrequencyGGain.Value)
    End Sub

    Private Sub trcBr_NominalFrequencyPGain_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_NominalFrequencyPGain.Scroll
        If Not AllEvntEnb Then Exit Sub
        ''---------AllEvents must be desabled----------'''''''
        SetNumUpDown_SynchronizationValue(nmUpDown_NominalFrequencyPGain, trcBr_NominalFrequencyPGain.Value)
    End Sub

    Private Sub trcBr_NominalFrequencyIGain_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_NominalFrequencyIGain.Scroll
        If Not AllEvntEnb Then Exit Sub
        ''---------AllEvents must be desabled----------'''''''
        SetNumUpDown_SynchronizationValue(nmUpDown_NominalFrequencyIGain, trcBr_NominalFrequencyIGain.Value)
    End Sub

    Private Sub trcBr_NominalFrequencyDGain_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_NominalFrequencyDGain.Scroll
        If Not AllEvntEnb Then Exit Sub
        ''---------AllEvents must be desabled----------'''''''
        SetNumUpDown_SynchronizationValue(nmUpDown_NominalFrequencyDGain, trcBr_NominalFrequencyDGain.Value)
    End Sub

    Private Sub trcBr_NominalVoltageGGain_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_NominalVoltageGGain.Scroll
        If Not AllEvntEnb Then Exit Sub
        ''---------AllEvents must be desabled----------'''''''
        SetNumUpDown_SynchronizationValue(nmUpDown_NominalVoltageGGain, trcBr_NominalVoltageGGain.Value)
    End Sub

    Private Sub trcBr_NominalVoltagePGain_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_NominalVoltagePGain.Scroll
        If Not AllEvntEnb Then Exit Sub
        ''---------AllEvents must be desabled----------'''''''
        SetNumUpDown_SynchronizationValue(nmUpDown_NominalVoltagePGain, trcBr_NominalVoltagePGain.Value)
    End Sub

    Private Sub trcBr_NominalVoltageIGain_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_NominalVoltageIGain.Scroll
        If Not AllEvntEnb Then Exit Sub
        ''---------AllEvents must be desabled----------'''''''
        SetNumUpDown_SynchronizationValue(nmUpDown_NominalVoltageIGain, trcBr_NominalVoltageIGain.Value)
    End Sub

    Private Sub trcBr_NominalVoltageDGain_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_NominalVoltageDGain.Scroll
        ' AllEvntEnb is read on every scroll. Setting it to False before a bulk reload and back to
        ' True afterwards is what stops these handlers from overwriting freshly loaded numeric
        ' boxes.
        If Not AllEvntEnb Then Exit Sub
        ''---------AllEvents must be desabled----------'''''''
        SetNumUpDown_SynchronizationValue(nmUpDown_NominalVoltageDGain, trcBr_NominalVoltageDGain.Value)
    End Sub

#End Region

End Class
End Namespace
