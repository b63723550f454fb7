' Loads the synchronization page of the form from configuration values and keeps its sliders and
' numeric boxes in step. The first bit word of CnfgSynPrm.BitParam is copied into slot 89 of
' SynchronizationGlobalArray. After every option control is cleared, each set bit in that word
' checks a box or moves a combo to index 1. A device type code chooses which group boxes are
' enabled, and Set_SynchPrmGUI_Obj_Val and Set_SynchParameters_ExpPowFactor clamp and scale raw
' values into the controls. Scroll handlers run only while AllEvntEnb is True and copy a trackbar
' value to its paired numeric box, so loaders can clear that flag while they set values.
Imports System.Runtime.InteropServices
Imports System.IO.Ports
Imports D9001D.ModBusRam
Imports D9001D.HardwareCommDriver
Imports D9001D.FrmPrg
Imports D9001D.DT9812_Driver


Namespace D9001D
Partial Public Class MainFrm_D545
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Turns the bit word into control states by testing one mask per control with And. For
    ''' example, a word of 1029 (1024 + 4 + 1) sets the load management combo to index 1 and checks
    ''' governor droop and governor control, while every other control keeps its cleared state.
    ''' </summary>
    Private Sub LoadSynchronizationBitParametersToGUIObjects()
        Try
            'Clear All CheckBoxes
            SynchronizationClearAllCheckBoxes()

            ' The word is stored in slot 89 of the shared array, and every test below reads that
            ' slot rather than CnfgSynPrm, so the array holds the loaded bits after this method
            ' returns.
            SynchronizationGlobalArray(89) = CnfgSynPrm.BitParam(0)



            If (SynchronizationGlobalArray(89) And 64) > 0 Then
                chkBx_NoBrakeTransferEnable.Checked = True
            End If

            ' A set bit picks the second combo item; a clear bit leaves index 0 from the clearing
            ' step.
            If (SynchronizationGlobalArray(89) And 1024) > 0 Then
                Me.cmbBx_LoadManagmentMethod.SelectedIndex = 1
            End If

            If (SynchronizationGlobalArray(89) And 4) > 0 Then
                chkBx_GovernorDroopEnable.Checked = True
            End If

            If (SynchronizationGlobalArray(89) And 1) > 0 Then
                chkBx_GovernorControlEnable.Checked = True
            End If

            If (SynchronizationGlobalArray(89) And 2) > 0 Then
                chkBx_GovernorReversePolarity.Checked = True
            End If

            If (SynchronizationGlobalArray(89) And 32) > 0 Then
                chkBx_AVRDroopEnable.Checked = True
            End If

            If (SynchronizationGlobalArray(89) And 8) > 0 Then
                chkBx_AVRControlEnable.Checked = True
            End If

            If (SynchronizationGlobalArray(89) And 16) > 0 Then
                chkBx_AVRReversePolarity.Checked = True
            End If

            If (SynchronizationGlobalArray(89) And 128) > 0 Then
                chkBx_SoftTransferEnable.Checked = True
            End If

            If (SynchronizationGlobalArray(89) And 256) > 0 Then
                chkBx_PeakLoppingEnable.Checked = True
            End If

            If (SynchronizationGlobalArray(89) And 512) > 0 Then
                chkBx_PowerExportEnable.Checked = True
            End If


            ' Bit 4096 works the same way for the voltage difference check combo; bit 2048 is not
            ' tested by this method.
            If (SynchronizationGlobalArray(89) And 4096) > 0 Then
                cmbBx_VoltDiffChck.SelectedIndex = 1
            End If


        Catch ex As Exception

            ' The If False guard means any exception is swallowed silently, and the controls set
            ' before the failure keep their new states.
            If False Then
                MessageBox.Show("LoadSynchronizationBitParametersToGUIObjects() --> " + vbCrLf + ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Puts every control that the bit loader can change into the state that matches a clear bit:
    ''' boxes unchecked and both combos at index 0.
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

    End Sub

    ''' <summary>
    ''' Assigning SelectedIndex outside the item range throws ArgumentOutOfRangeException, which the
    ''' empty catch swallows, so the previous selection stays and no message appears.
    ''' </summary>
    Private Sub SynchronizationParametersDatalinkBaudRateSelectItem(ByVal defVal As Integer)

        Try

            cmbBx_DatalinkBaudRate.SelectedIndex = defVal

        Catch ex As Exception
            If False Then
                MessageBox.Show("SynchronizationParametersDatalinkBaudRateSelectItem() --> " + vbCrLf + ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Same pattern as the baud rate setter: an invalid index is ignored silently and the combo
    ''' keeps its earlier selection.
    ''' </summary>
    Private Sub SynchronizationParameterMultiGensetStartUpOption(ByVal defVal As Integer)
        Try

            cmbBx_MultiGensetStartUpOption.SelectedIndex = defVal

        Catch ex As Exception
            If False Then
                MessageBox.Show("SynchronizationParameterMultiGensetStartUpOption() --> " + vbCrLf + ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Same pattern: an out-of-range index is swallowed and the current selection is kept.
    ''' </summary>
    Private Sub SynchronizationParametersInsufficientStartUpPowerAction(ByVal defVal As Integer)
        Try

            cmbBx_InsufficientStartupPowerAction.SelectedIndex = defVal

        Catch ex As Exception
            If False Then
                MessageBox.Show("SynchronizationParametersInsufficientStartUpPowerAction() --> " + vbCrLf + ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Same pattern: an out-of-range index is swallowed and the current selection is kept.
    ''' </summary>
    Private Sub SynchronizationParameterMinimumGensetFailAction(ByVal defVal As Integer)
        Try

            cmbBx_MinimumGensetFailAction.SelectedIndex = defVal

        Catch ex As Exception
            If False Then
                MessageBox.Show("SynchronizationParameterMinimumGensetFailAction() --> " + vbCrLf + ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Same pattern: an out-of-range index is swallowed and the current selection is kept.
    ''' </summary>
    Private Sub SynchronizationParameterExcitationLossAlarm(ByVal defVal As Integer)
        Try

            cmbBx_ExcitationLossAlarm.SelectedIndex = defVal

        Catch ex As Exception
            If False Then
                MessageBox.Show("SynchronizationParameterExcitationLossAlarm() --> " + vbCrLf + ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' There is no Try block here, unlike the sibling setters, so an invalid index raises its
    ''' exception to the caller.
    ''' </summary>
    Private Sub SynchronizationParameterLoadManagmentMethod(ByVal defVal As Integer)

        cmbBx_LoadManagmentMethod.SelectedIndex = defVal

    End Sub

    ''' <summary>
    ''' Chooses enabled group boxes from the device type code. Code 54528 disables everything and
    ''' then enables only the no-brake transfer frame. Codes 55040, 55041, 54597 and 54537 enable
    ''' every frame. Any other code matches no case and leaves the frames as they were.
    ''' </summary>
    Private Sub SynchronizationPagesEnabledByDeviceType(ByVal devTypeInfo As UInt16)

        Select Case devTypeInfo

            Case 54528
                SynchronizationParametersDisableAllFrames()
                Me.GrBxCnt_NoBrakeTransfer_Frame.Enabled = True

            Case 55040, 55041
                SynchronizationParametersEnableAllFrames()

            Case 54597
                SynchronizationParametersEnableAllFrames()

            Case 54537
                SynchronizationParametersEnableAllFrames()

        End Select

    End Sub

    ''' <summary>
    ''' Enables the sixteen synchronization group boxes. This list must stay matched with the
    ''' disable list below, or a frame could stay enabled or disabled when the device type changes.
    ''' </summary>
    Private Sub SynchronizationParametersEnableAllFrames()

        Me.GrBxCnt_NoBrakeTransfer_Frame.Enabled = True
        Me.GrBxCnt_SynchCommunication.Enabled = True
        Me.GrBxCnt_SynchOptions.Enabled = True
        Me.GrBxCnt_SynchPhaseGains.Enabled = True
        Me.GrBxCnt_SynchFrequencyGains.Enabled = True
        Me.GrBxCnt_SynchVoltageGains.Enabled = True
        Me.GrBxCnt_SynchNominalFrequency.Enabled = True
        Me.GrBxCnt_SynchNominalVoltage.Enabled = True
        Me.GrBxCnt_SynchGovernorOutputs.Enabled = True
        Me.GrBxCnt_SynchAVROutputs.Enabled = True
        Me.GrBxCnt_SynchSoftTransfer.Enabled = True
        Me.GrBxCnt_SynchLoadSharing.Enabled = True
        Me.GrBxCnt_SynchPeakLopping.Enabled = True
        Me.GrBxCnt_SynchPowerExport.Enabled = True
        Me.GrBxCnt_SynchG59Protections.Enabled = True
        Me.GrpBx_Synch_UpDownPlsOutput.Enabled = True

    End Sub

    ''' <summary>
    ''' Mirror of the enable list; add or remove a frame in both places.
    ''' </summary>
    Private Sub SynchronizationParametersDisableAllFrames()

        Me.GrBxCnt_NoBrakeTransfer_Frame.Enabled = False
        Me.GrBxCnt_SynchCommunication.Enabled = False
        Me.GrBxCnt_SynchOptions.Enabled = False
        Me.GrBxCnt_SynchPhaseGains.Enabled = False
        Me.GrBxCnt_SynchFrequencyGains.Enabled = False
        Me.GrBxCnt_SynchVoltageGains.Enabled = False
        Me.GrBxCnt_SynchNominalFrequency.Enabled = False
        Me.GrBxCnt_SynchNominalVoltage.Enabled = False
        Me.GrBxCnt_SynchGovernorOutputs.Enabled = False
        Me.GrBxCnt_SynchAVROutputs.Enabled = False
        Me.GrBxCnt_SynchSoftTransfer.Enabled = False
        Me.GrBxCnt_SynchLoadSharing.Enabled = False
        Me.GrBxCnt_SynchPeakLopping.Enabled = False
        Me.GrBxCnt_SynchPowerExport.Enabled = False
        Me.GrBxCnt_SynchG59Protections.Enabled = False
        Me.GrpBx_Synch_UpDownPlsOutput.Enabled = False

    End Sub

    ''' <summary>
    ''' Clamps a raw value into the trackbar range, sets the trackbar, and writes the scaled value
    ''' into the numeric box. For example, with a 0..500 trackbar, defVal 620 and Tenth display, the
    ''' value is clamped to 500, the trackbar shows 500, the box shows 50, and a warning reports the
    ''' clamp.
    ''' </summary>
    Private Sub Set_SynchPrmGUI_Obj_Val(ByRef trcBar As TrackBar, ByRef nmUpDown As NumericUpDown, ByVal defVal As Integer, ByVal DisplayType As ModBusRam.D700SynchronizationDisplayType, Optional ByVal LblText As String = "")

        Try

            Dim chkVal As Boolean = False
            Dim tempDefVal As Integer = defVal
            Dim valMsgBx As String

            ' Clamping is needed because assigning TrackBar.Value outside Minimum..Maximum throws
            ' ArgumentOutOfRangeException; chkVal records that the stored value had to be changed.
            If tempDefVal < trcBar.Minimum Then
                tempDefVal = trcBar.Minimum
                chkVal = True
            ElseIf tempDefVal > trcBar.Maximum Then
                tempDefVal = trcBar.Maximum
                chkVal = True
            End If


            ' The trackbar is set before the numeric box, so if the scaled value is outside the
            ' box's own range, the trackbar already shows the new value when the catch block runs.
            trcBar.Value = tempDefVal

            Select Case DisplayType
                Case ModBusRam.D700SynchronizationDisplayType.Tens
                    ' Tens multiplies by 10, so raw 12 shows as 120; Decimal copies the value, and
                    ' Tenth and Hundredth divide as decimals, so raw 123 shows as 12.3 or 1.23.
                    nmUpDown.Value = CDec(tempDefVal) * 10
                Case ModBusRam.D700SynchronizationDisplayType.Decimal
                    nmUpDown.Value = CInt(tempDefVal)
                Case ModBusRam.D700SynchronizationDisplayType.Tenth
                    nmUpDown.Value = CDec(tempDefVal) / 10
                Case ModBusRam.D700SynchronizationDisplayType.Hundredth
                    nmUpDown.Value = CDec(tempDefVal) / 100
            End Select


            ' The warning joins the caller's label text with two localized strings from
            ' languageDict and shows the value after clamping and scaling, so the user sees the
            ' value that was actually applied.
            If chkVal = True Then

                valMsgBx = LblText & " "
                valMsgBx &= languageDict("SetSynchPrmMsg1") & vbCrLf
                valMsgBx &= LblText & " "
                valMsgBx &= languageDict("SetSynchPrmMsg2") & " " & nmUpDown.Value

                MessageBox.Show(valMsgBx, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            End If


        Catch ex As Exception

            ' Unlike the other handlers in this file, this one is active, and it names both
            ' controls so the failing parameter can be identified.
            If True Then
                MessageBox.Show("Set_SynchronizationParamatersGUI_Object_Value() --> " & vbCrLf & trcBar.Name & vbCrLf & nmUpDown.Name & vbCrLf & ex.Message)
            End If


        End Try

    End Sub

    ''' <summary>
    ''' Scales a raw value into a numeric box without touching any trackbar and without clamping.
    ''' Tens has no case here, so that display type leaves the box unchanged, and a value outside
    ''' the box's range throws and is swallowed silently.
    ''' </summary>
    Private Sub Set_SynchronizationParamatersGUI_Object_NmUpDown_Value(ByRef nmUpDown As NumericUpDown, ByVal defVal As Integer, ByVal DisplayType As ModBusRam.D700SynchronizationDisplayType)

        Try

            Select Case DisplayType
                Case ModBusRam.D700SynchronizationDisplayType.Decimal
                    nmUpDown.Value = CInt(defVal)
                Case ModBusRam.D700SynchronizationDisplayType.Tenth
                    nmUpDown.Value = CDec(defVal) / 10
                Case ModBusRam.D700SynchronizationDisplayType.Hundredth
                    nmUpDown.Value = CDec(defVal) / 100
            End Select


        Catch ex As Exception
            If False Then
                MessageBox.Show("Set_SynchronizationParamatersGUI_Object_NmUpDown_Value() --> " & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Shows a power factor that is stored as a raw number centred on 1000. Values below 1000 get
    ''' the inductive label and are shown as they are. Values above 1000 get the capacitive label
    ''' and are mirrored as 2000 minus the value. With Thousandth display, 980 shows Ind 0.980, 1050
    ''' shows Cap 0.950, and 1000 shows 1.000 with an empty type label. The result is written to
    ''' Lbl_ExpPowFactor_Type and Lbl_ExpPowFactor_Value.
    ''' </summary>
    Private Sub Set_SynchParameters_ExpPowFactor(ByRef trcBar As TrackBar, ByRef lblValue As Label, ByRef lblCapInd As Label, ByVal defVal As Integer, ByVal DisplayType As ModBusRam.D700SynchronizationDisplayType)

        Try
            Dim tempDefVal As Integer = defVal
            Dim disVal As Integer
            Dim valMsgBx As String

            ' Instead of clamping, an out-of-range value is replaced by 1000, the neutral point,
            ' and the user is warned with two localized messages.
            If (tempDefVal < trcBar.Minimum Or tempDefVal > trcBar.Maximum) Then
                tempDefVal = 1000
                valMsgBx = languageDict("ExpPowFacMsg1") & vbCrLf
                valMsgBx &= languageDict("ExpPowFacMsg2")
                MessageBox.Show(valMsgBx, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            trcBar.Value = tempDefVal
            disVal = tempDefVal

            ' The three cases cover every integer, so disVal and the type label are always set
            ' before formatting.
            Select Case (tempDefVal)

                Case (1000)
                    Lbl_ExpPowFactor_Type.Text = ""
                    disVal = tempDefVal

                Case Is < 1000
                    Lbl_ExpPowFactor_Type.Text = languageDict("Ind")
                    disVal = tempDefVal

                Case Is > 1000
                    Lbl_ExpPowFactor_Type.Text = languageDict("Cap")
                    disVal = 2000 - tempDefVal

            End Select


            ' Each format string keeps a fixed number of decimals, so 950 with Hundredth shows
            ' 9.50. Tens has no case here, so the value label is not updated for it.
            Select Case DisplayType
                Case ModBusRam.D700SynchronizationDisplayType.Decimal
                    Lbl_ExpPowFactor_Value.Text = String.Format("{0}", disVal)
                Case ModBusRam.D700SynchronizationDisplayType.Tenth
                    Lbl_ExpPowFactor_Value.Text = String.Format("{0:0.0}", CDec(disVal) / 10)
                Case ModBusRam.D700SynchronizationDisplayType.Hundredth
                    Lbl_ExpPowFactor_Value.Text = String.Format("{0:0.00}", CDec(disVal) / 100)
                Case ModBusRam.D700SynchronizationDisplayType.Thousandth
                    Lbl_ExpPowFactor_Value.Text = String.Format("{0:0.000}", CDec(disVal) / 1000)
            End Select

        Catch ex As Exception

            If False Then
                MessageBox.Show("Set_SynchParameters_ExpPowFactor() --> " & vbCrLf & trcBar.Name & vbCrLf & ex.Message)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Copies the slider position to the fuel volume box only while events are enabled, so loading
    ''' code can set both controls without their handlers copying values back and forth.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Eng_FuelVolumePerInputPulses_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_FuelVolumePerInputPulses.Scroll
        If (AllEvntEnb = True) Then
            nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses.Value = TrckBr_Cnfg_Eng_FuelVolumePerInputPulses.Value
        End If
    End Sub
    ''' <summary>
    ''' ValueChanged also fires when the box is changed from code, including from the Scroll handler
    ''' above. Writing the same value back to the trackbar does not raise Scroll, because that event
    ''' comes only from user input, so the two handlers cannot loop.
    ''' </summary>
    Private Sub nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_Eng_FuelVolumePerInputPulses.Value = nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses.Value
        End If
    End Sub
    ''' <summary>
    ''' Copies the raw trackbar value straight into the box with no scaling, unlike the handlers
    ''' below that go through SetNumUpDown_SynchronizationValue.
    ''' </summary>
    Private Sub trcBr_BusbarFailureTimer_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_BusbarFailureTimer.Scroll
        If AllEvntEnb Then
            nmUpDown_BusbarFailureTimer.Value = trcBr_BusbarFailureTimer.Value
        End If
    End Sub


    ''' <summary>
    ''' Passes the box and the raw slider value to SetNumUpDown_SynchronizationValue instead of
    ''' assigning the value directly.
    ''' </summary>
    Private Sub trcBr_ReversePower_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_ReversePower.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(Me.nmUpDown_ReversePower, Me.trcBr_ReversePower.Value)
        End If
    End Sub


    ''' <summary>
    ''' Same gated hand-off for the synchronization timer pair.
    ''' </summary>
    Private Sub trcBr_SychronizationTimer_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_SychronizationTimer.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(Me.nmUpDown_SynchronizationTimer, Me.trcBr_SychronizationTimer.Value)
        End If
    End Sub

    ''' <summary>
    ''' Same gated hand-off for the contactor timer pair.
    ''' </summary>
    Private Sub trcBr_ContactorTimer_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_ContactorTimer.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(Me.nmUpDown_ContactorTimer, Me.trcBr_ContactorTimer.Value)
        End If
    End Sub

    ''' <summary>
    ''' Same gated hand-off; note the trackbar name ends in Differenc while its box ends in
    ''' Difference.
    ''' </summary>
    Private Sub trcBr_MaxFrequencyDifferenc_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_MaxFrequencyDifferenc.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(Me.nmUpDown_MaxFrequencyDifference, Me.trcBr_MaxFrequencyDifferenc.Value)
        End If
    End Sub

    ''' <summary>
    ''' Same gated hand-off for the maximum voltage difference pair.
    ''' </summary>
    Private Sub trcBr_MaxVoltageDifference_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_MaxVoltageDifference.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(Me.nmUpDown_MaxVoltageDifference, Me.trcBr_MaxVoltageDifference.Value)
        End If
    End Sub

    ''' <summary>
    ''' Same gated hand-off for the maximum angle difference pair.
    ''' </summary>
    Private Sub trcBr_MaxAngleDifference_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_MaxAngleDifference.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(Me.nmUpDown_MaxAngleDifference, Me.trcBr_MaxAngleDifference.Value)
        End If
    End Sub

    ''' <summary>
    ''' Same gated hand-off for the phase offset pair.
    ''' </summary>
    Private Sub trcBr_PhaseOfset_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_PhaseOfset.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(Me.nmUpDown_PhaseOfset, Me.trcBr_PhaseOfset.Value)
        End If
    End Sub

    ''' <summary>
    ''' Also moves the second active power rate slider to the same raw value, so both sliders agree
    ''' before the first box is updated.
    ''' </summary>
    Private Sub trcBr_GensetActivePowerRate_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_GensetActivePowerRate.Scroll
        If AllEvntEnb = True Then
            trcBr_GensetActivePowerRate1.Value = trcBr_GensetActivePowerRate.Value
            SetNumUpDown_SynchronizationValue(Me.nmUpDown_GensetActivePowerRate, Me.trcBr_GensetActivePowerRate.Value)
        End If

    End Sub
    ''' <summary>
    ''' Same mirroring for reactive power: the second slider follows this one, and then this
    ''' slider's box is updated.
    ''' </summary>
    Private Sub trcBr_GensetReactivePowerRate_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_GensetReactivePowerRate.Scroll
        If AllEvntEnb = True Then
            trcBr_GensetReactivePowerRate1.Value = trcBr_GensetReactivePowerRate.Value
            SetNumUpDown_SynchronizationValue(Me.nmUpDown_GensetReactivePowerRate, Me.trcBr_GensetReactivePowerRate.Value)
        End If

    End Sub
    ''' <summary>
    ''' Reverse direction of the active power mirror, updating the first slider and the second box.
    ''' There is no Handles clause, so this runs only where it is attached with AddHandler.
    ''' </summary>
    Private Sub trcBr_GensetActivePowerRate1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If AllEvntEnb = True Then
            trcBr_GensetActivePowerRate.Value = trcBr_GensetActivePowerRate1.Value
            SetNumUpDown_SynchronizationValue(Me.nmUpDown_GensetActivePowerRate1, Me.trcBr_GensetActivePowerRate1.Value)
        End If
    End Sub
    ''' <summary>
    ''' Reverse direction of the reactive power mirror; like the active one, it needs an AddHandler
    ''' to run.
    ''' </summary>
    Private Sub trcBr_GensetReactivePowerRate1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If AllEvntEnb = True Then
            trcBr_GensetReactivePowerRate.Value = trcBr_GensetReactivePowerRate1.Value
            SetNumUpDown_SynchronizationValue(Me.nmUpDown_GensetReactivePowerRate1, Me.trcBr_GensetReactivePowerRate1.Value)
        End If
    End Sub

    ''' <summary>
    ''' Same gated hand-off for the master change delay pair.
    ''' </summary>
    Private Sub trcBr_MasterChangeDelay_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_MasterChangeDelay.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(Me.nmUpDown_MasterChangeDelay, Me.trcBr_MasterChangeDelay.Value)
        End If
    End Sub

    ''' <summary>
    ''' Same gated hand-off for the multi-genset start-up power pair.
    ''' </summary>
    Private Sub trcBr_MultiGensetStartUpPower_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_MultiGensetStartUpPower.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(Me.nmUpDown_MultiGensetStartUpPower, Me.trcBr_MultiGensetStartUpPower.Value)
        End If
    End Sub

    ''' <summary>
    ''' Same gated hand-off for the dead busbar limit pair.
    ''' </summary>
    Private Sub trcBr_DeadBusbarLimit_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_DeadBusbarLimit.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(Me.nmUpDown_DeadBusbarLimit, Me.trcBr_DeadBusbarLimit.Value)
        End If

    End Sub

    Private Sub trcBr_PhaseGlobalGain_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_PhaseGlobalGain.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(Me.nmUpDown_PhaseGlobalGain, Me.trcBr_PhaseGlobalGain.Value)
        End If
    End Sub

    Private Sub trcBr_PhasePGain_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_PhasePGain.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(Me.nmUpDown_PhasePGain, Me.trcBr_PhasePGain.Value)
        End If
    End Sub
    Private Sub trcBr_PhaseIGain_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_PhaseIGain.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(Me.nmUpDown_PhaseIGain, Me.trcBr_PhaseIGain.Value)
        End If
    End Sub
    Private Sub trcBr_PhaseDGain_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_PhaseDGain.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(Me.nmUpDown_PhaseDGain, Me.trcBr_PhaseDGain.Value)
        End If
    End Sub

    Private Sub trcBr_FrequencyGGain_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_FrequencyGGain.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(Me.nmUpDown_FrequencyGGain, Me.trcBr_FrequencyGGain.Value)
        End If
    End Sub
    Private Sub trcBr_FrequencyPGain_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_FrequencyPGain.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(Me.nmUpDown_FrequencyPGain, Me.trcBr_FrequencyPGain.Value)
        End If
    End Sub
    Private Sub trcBr_FrequencyIGain_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_FrequencyIGain.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(Me.nmUpDown_FrequencyIGain, Me.trcBr_FrequencyIGain.Value)
        End If
    End Sub
    Private Sub trcBr_FrequencyDGain_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_FrequencyDGain.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(Me.nmUpDown_FrequencyDGain, Me.trcBr_FrequencyDGain.Value)
        End If
    End Sub

    Private Sub trcBr_VoltageGGain_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_VoltageGGain.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(Me.nmUpDown_VoltageGGain, Me.trcBr_VoltageGGain.Value)
        End If
    End Sub
    Private Sub trcBr_VoltagePGain_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_VoltagePGain.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(Me.nmUpDown_VoltagePGain, Me.trcBr_VoltagePGain.Value)
        End If
    End Sub
    Private Sub trcBr_VoltageIGain_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_VoltageIGain.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(Me.nmUpDown_VoltageIGain, Me.trcBr_VoltageIGain.Value)
        End If
    End Sub
    Private Sub trcBr_VoltageDGain_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_VoltageDGain.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(Me.nmUpDown_VoltageDGain, Me.trcBr_VoltageDGain.Value)
        End If
    End Sub

    ''' <summary>
    ''' Nominal frequency gain group: the same pattern, gated by AllEvntEnb, for each of its four
    ''' sliders.
    ''' </summary>
    Private Sub trcBr_NominalFrequencyGGain_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_NominalFrequencyGGain.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(Me.nmUpDown_NominalFrequencyGGain, Me.trcBr_NominalFrequencyGGain.Value)
        End If
    End Sub
    Private Sub trcBr_NominalFrequencyPGain_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_NominalFrequencyPGain.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(Me.nmUpDown_NominalFrequencyPGain, Me.trcBr_NominalFrequencyPGain.Value)
        End If
    End Sub
    Private Sub trcBr_NominalFrequencyIGain_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_NominalFrequencyIGain.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(Me.nmUpDown_NominalFrequencyIGain, Me.trcBr_NominalFrequencyIGain.Value)
        End If
    End Sub
    Private Sub trcBr_NominalFrequencyDGain_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_NominalFrequencyDGain.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(Me.nmUpDown_NominalFrequencyDGain, Me.trcBr_NominalFrequencyDGain.Value)
        End If
    End Sub

    ''' <summary>
    ''' Nominal voltage gain group: the G and P sliders follow the same gated hand-off as the other
    ''' gain groups.
    ''' </summary>
    Private Sub trcBr_NominalVoltageGGain_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_NominalVoltageGGain.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(Me.nmUpDown_NominalVoltageGGain, Me.trcBr_NominalVoltageGGain.Value)
        End If
    End Sub
    Private Sub trcBr_NominalVoltagePGain_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_NominalVoltagePGain.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(Me.nmUpDown_NominalVoltagePGain, Me.trcBr_NominalVoltagePGain.Value)
        End If
    End Sub

End Class

End Namespace
