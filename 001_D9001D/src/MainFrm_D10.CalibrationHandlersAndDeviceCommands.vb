' Keeps each calibration setting's numeric box and slider showing the same value, and sends
' single-register commands to the device from the menu. Every sync handler acts only while
' AllEvntEnb is true, so code can fill both controls during loading without one pushing values
' into the other. The menu clicks do not talk to the device. They store a request number in
' RequestType and set RequestPending and FastRqstRspns. The command methods share one sequence:
' clear MBWrRegBuf, set MBRegisterDataVar to 1, call SetMBVars with a first argument that differs
' per command, then call Glb_WriteSingleRegister and report success or any exception in a message
' box.
Namespace D9001D
Partial Public Class MainFrm_D10
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Scroll fires only when the user moves the slider, not when code sets TrackBar.Value, so the
    ''' box-to-slider handlers cannot bounce back into these Scroll handlers in a loop. Assigning
    ''' NumericUpDown.Value outside the box's Minimum and Maximum throws
    ''' ArgumentOutOfRangeException, so each slider's range must fit inside its box's range.
    ''' </summary>
    Private Sub TrckBr_AlternatorHighVoltWarnLim_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_AlternatorHighVoltWarnLim.Scroll
        If AllEvntEnb Then NumUpDwn_AlternatorHighVoltWarnLim.Value = TrckBr_AlternatorHighVoltWarnLim.Value
    End Sub

    ''' <summary>
    ''' Convert.ToInt32 on a Decimal rounds half to even, so a box showing 2.5 moves the slider to 2
    ''' and 3.5 moves it to 4. A value outside the slider's Minimum and Maximum throws. When a
    ''' Scroll handler sets the box, it raises this handler again, but that only writes the same
    ''' whole number back to the slider.
    ''' </summary>
    Private Sub NumUpDwn_AlternatorHighVoltShutdownLim_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_AlternatorHighVoltShutdownLim.ValueChanged
        If AllEvntEnb Then TrckBr_AlternatorHighVoltShutdownLim.Value = Convert.ToInt32(NumUpDwn_AlternatorHighVoltShutdownLim.Value)
    End Sub

    Private Sub TrckBr_AlternatorHighVoltShutdownLim_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_AlternatorHighVoltShutdownLim.Scroll
        If AllEvntEnb Then NumUpDwn_AlternatorHighVoltShutdownLim.Value = TrckBr_AlternatorHighVoltShutdownLim.Value
    End Sub

    Private Sub NumUpDwn_AlternatorHighVoltDelayTimer_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_AlternatorHighVoltDelayTimer.ValueChanged
        If AllEvntEnb Then TrckBr_AlternatorHighVoltDelayTimer.Value = Convert.ToInt32(NumUpDwn_AlternatorHighVoltDelayTimer.Value)
    End Sub

    Private Sub TrckBr_AlternatorHighVoltDelayTimer_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_AlternatorHighVoltDelayTimer.Scroll
        If AllEvntEnb Then NumUpDwn_AlternatorHighVoltDelayTimer.Value = TrckBr_AlternatorHighVoltDelayTimer.Value
    End Sub

    ''' <summary>
    ''' Like the pairs above, this one maps box and slider one to one, so one slider tick equals one
    ''' unit in the box.
    ''' </summary>
    Private Sub NumUpDwn_SoftStartThresholdVolt_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_SoftStartThresholdVolt.ValueChanged
        If AllEvntEnb Then TrckBr_SoftStartThresholdVolt.Value = Convert.ToInt32(NumUpDwn_SoftStartThresholdVolt.Value)
    End Sub

    Private Sub TrckBr_SoftStartThresholdVolt_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_SoftStartThresholdVolt.Scroll
        If AllEvntEnb Then NumUpDwn_SoftStartThresholdVolt.Value = TrckBr_SoftStartThresholdVolt.Value
    End Sub

    Private Sub NumUpDwn_TrimVoltage_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_TrimVoltage.ValueChanged
        If AllEvntEnb Then TrckBr_TrimVoltage.Value = Convert.ToInt32(NumUpDwn_TrimVoltage.Value)
    End Sub

    Private Sub TrckBr_TrimVoltage_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_TrimVoltage.Scroll
        If AllEvntEnb Then NumUpDwn_TrimVoltage.Value = TrckBr_TrimVoltage.Value
    End Sub

    Private Sub NumUpDwn_GlobalGain_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_GlobalGain.ValueChanged
        If AllEvntEnb Then TrckBr_GlobalGain.Value = Convert.ToInt32(NumUpDwn_GlobalGain.Value)
    End Sub

    Private Sub TrckBr_GlobalGain_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_GlobalGain.Scroll
        If AllEvntEnb Then NumUpDwn_GlobalGain.Value = TrckBr_GlobalGain.Value
    End Sub

    Private Sub NumUpDwn_ProportionalGain_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_ProportionalGain.ValueChanged
        If AllEvntEnb Then TrckBr_ProportionalGain.Value = Convert.ToInt32(NumUpDwn_ProportionalGain.Value)
    End Sub

    Private Sub TrckBr_ProportionalGain_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_ProportionalGain.Scroll
        If AllEvntEnb Then NumUpDwn_ProportionalGain.Value = TrckBr_ProportionalGain.Value
    End Sub

    Private Sub NumUpDwn_IntegralGain_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_IntegralGain.ValueChanged
        If AllEvntEnb Then TrckBr_IntegralGain.Value = Convert.ToInt32(NumUpDwn_IntegralGain.Value)
    End Sub

    Private Sub TrckBr_IntegralGain_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_IntegralGain.Scroll
        If AllEvntEnb Then NumUpDwn_IntegralGain.Value = TrckBr_IntegralGain.Value
    End Sub

    Private Sub NumUpDwn_DifferentialGain_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_DifferentialGain.ValueChanged
        If AllEvntEnb Then TrckBr_DifferentialGain.Value = Convert.ToInt32(NumUpDwn_DifferentialGain.Value)
    End Sub

    Private Sub TrckBr_DifferentialGain_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_DifferentialGain.Scroll
        If AllEvntEnb Then NumUpDwn_DifferentialGain.Value = TrckBr_DifferentialGain.Value
    End Sub

    ''' <summary>
    ''' Whole numbers that round-trip unchanged, such as 12, stay identical in both controls. A
    ''' fractional box value is rounded on the slider and is only replaced if the user then drags
    ''' the slider.
    ''' </summary>
    Private Sub NumUpDwn_DroopVoltage_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_DroopVoltage.ValueChanged
        If AllEvntEnb Then TrckBr_DroopVoltage.Value = Convert.ToInt32(NumUpDwn_DroopVoltage.Value)
    End Sub

    Private Sub TrckBr_DroopVoltage_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_DroopVoltage.Scroll
        If AllEvntEnb Then NumUpDwn_DroopVoltage.Value = TrckBr_DroopVoltage.Value
    End Sub

    Private Sub NumUpDwn_MaximumDroopCurrent_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_MaximumDroopCurrent.ValueChanged
        If AllEvntEnb Then TrckBr_MaximumDroopCurrent.Value = Convert.ToInt32(NumUpDwn_MaximumDroopCurrent.Value)
    End Sub

    Private Sub TrckBr_MaximumDroopCurrent_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_MaximumDroopCurrent.Scroll
        If AllEvntEnb Then NumUpDwn_MaximumDroopCurrent.Value = TrckBr_MaximumDroopCurrent.Value
    End Sub

    Private Sub NumUpDwn_MaximumExcitationCurrent_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_MaximumExcitationCurrent.ValueChanged
        If AllEvntEnb Then TrckBr_MaximumExcitationCurrent.Value = Convert.ToInt32(NumUpDwn_MaximumExcitationCurrent.Value)
    End Sub

    Private Sub TrckBr_MaximumExcitationCurrent_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_MaximumExcitationCurrent.Scroll
        If AllEvntEnb Then NumUpDwn_MaximumExcitationCurrent.Value = TrckBr_MaximumExcitationCurrent.Value
    End Sub

    Private Sub NumUpDwn_MinimumExcitationCurrent_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_MinimumExcitationCurrent.ValueChanged
        If AllEvntEnb Then TrckBr_MinimumExcitationCurrent.Value = Convert.ToInt32(NumUpDwn_MinimumExcitationCurrent.Value)
    End Sub

    Private Sub TrckBr_MinimumExcitationCurrent_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_MinimumExcitationCurrent.Scroll
        If AllEvntEnb Then NumUpDwn_MinimumExcitationCurrent.Value = TrckBr_MinimumExcitationCurrent.Value
    End Sub

    ''' <summary>
    ''' The slider works in tenths of the box's value, which lets a box with one decimal place get a
    ''' distinct tick per step. For example, 12.3 becomes 123. With more decimals the product is
    ''' rounded half to even, so 12.35 becomes 123.5 and lands on 124.
    ''' </summary>
    Private Sub NumUpDwn_ExcitationCurrentHighAlarmLimit_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_ExcitationCurrentHighAlarmLimit.ValueChanged
        If AllEvntEnb Then TrckBr_ExcitationCurrentHighAlarmLimit.Value = Convert.ToInt32(NumUpDwn_ExcitationCurrentHighAlarmLimit.Value * 10)
    End Sub

    ''' <summary>
    ''' CDec makes the division by 10 a Decimal operation, so tick 123 gives exactly 12.3 for the
    ''' Decimal Value property without passing through a Double. The box's range must cover the
    ''' slider's range divided by 10, or the assignment throws.
    ''' </summary>
    Private Sub TrckBr_ExcitationCurrentHighAlarmLimit_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_ExcitationCurrentHighAlarmLimit.Scroll
        If AllEvntEnb Then NumUpDwn_ExcitationCurrentHighAlarmLimit.Value = CDec(TrckBr_ExcitationCurrentHighAlarmLimit.Value) / 10
    End Sub

    ''' <summary>
    ''' This pair returns to a one-to-one mapping, unlike the tenths-scaled excitation limit just
    ''' above.
    ''' </summary>
    Private Sub NumUpDwn_AlternatorCurrentHighAlarmLimit_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_AlternatorCurrentHighAlarmLimit.ValueChanged
        If AllEvntEnb Then TrckBr_AlternatorCurrentHighAlarmLimit.Value = Convert.ToInt32(NumUpDwn_AlternatorCurrentHighAlarmLimit.Value)
    End Sub

    Private Sub TrckBr_AlternatorCurrentHighAlarmLimit_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_AlternatorCurrentHighAlarmLimit.Scroll
        If AllEvntEnb Then NumUpDwn_AlternatorCurrentHighAlarmLimit.Value = TrckBr_AlternatorCurrentHighAlarmLimit.Value
    End Sub

    Private Sub NumUpDwn_ExcAltCurrAlarmDelayTmr_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_ExcAltCurrAlarmDelayTmr.ValueChanged
        If AllEvntEnb Then TrckBr_ExcAltCurrAlarmDelayTmr.Value = Convert.ToInt32(NumUpDwn_ExcAltCurrAlarmDelayTmr.Value)
    End Sub

    Private Sub TrckBr_ExcAltCurrAlarmDelayTmr_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_ExcAltCurrAlarmDelayTmr.Scroll
        If AllEvntEnb Then NumUpDwn_ExcAltCurrAlarmDelayTmr.Value = TrckBr_ExcAltCurrAlarmDelayTmr.Value
    End Sub

    Private Sub NumUpDwn_AlternatorCurrentTransRatio_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_AlternatorCurrentTransRatio.ValueChanged
        If AllEvntEnb Then TrckBr_AlternatorCurrentTransRatio.Value = Convert.ToInt32(NumUpDwn_AlternatorCurrentTransRatio.Value)
    End Sub

    Private Sub TrckBr_AlternatorCurrentTransRatio_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_AlternatorCurrentTransRatio.Scroll
        If AllEvntEnb Then NumUpDwn_AlternatorCurrentTransRatio.Value = TrckBr_AlternatorCurrentTransRatio.Value
    End Sub

    ''' <summary>
    ''' Both knee setpoints use the same tenths scaling as the excitation limit. A box value of 1.5
    ''' becomes tick 15, and dragging to tick 15 sets the box back to 1.5.
    ''' </summary>
    Private Sub NumUpDwn_KneeSetpoint1_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_KneeSetpoint1.ValueChanged
        If AllEvntEnb Then TrckBr_KneeSetpoint1.Value = Convert.ToInt32(NumUpDwn_KneeSetpoint1.Value * 10)
    End Sub

    Private Sub TrckBr_KneeSetpoint1_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_KneeSetpoint1.Scroll
        If AllEvntEnb Then NumUpDwn_KneeSetpoint1.Value = CDec(TrckBr_KneeSetpoint1.Value) / 10
    End Sub

    Private Sub NumUpDwn_KneeSetpoint2_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_KneeSetpoint2.ValueChanged
        If AllEvntEnb Then TrckBr_KneeSetpoint2.Value = Convert.ToInt32(NumUpDwn_KneeSetpoint2.Value * 10)
    End Sub

    Private Sub TrckBr_KneeSetpoint2_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_KneeSetpoint2.Scroll
        If AllEvntEnb Then NumUpDwn_KneeSetpoint2.Value = CDec(TrckBr_KneeSetpoint2.Value) / 10
    End Sub

    ''' <summary>
    ''' The knee target voltage is not scaled, unlike the two setpoints before it, so its slider
    ''' moves in whole units.
    ''' </summary>
    Private Sub NumUpDwn_KneeTargetVoltage_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_KneeTargetVoltage.ValueChanged
        If AllEvntEnb Then TrckBr_KneeTargetVoltage.Value = Convert.ToInt32(NumUpDwn_KneeTargetVoltage.Value)
    End Sub

    Private Sub TrckBr_KneeTargetVoltage_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_KneeTargetVoltage.Scroll
        If AllEvntEnb Then NumUpDwn_KneeTargetVoltage.Value = TrckBr_KneeTargetVoltage.Value
    End Sub

    Private Sub NumUpDwn_KneeRecoveryRampRate_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_KneeRecoveryRampRate.ValueChanged
        If AllEvntEnb Then TrckBr_KneeRecoveryRampRate.Value = Convert.ToInt32(NumUpDwn_KneeRecoveryRampRate.Value)
    End Sub

    Private Sub TrckBr_KneeRecoveryRampRate_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_KneeRecoveryRampRate.Scroll
        If AllEvntEnb Then NumUpDwn_KneeRecoveryRampRate.Value = TrckBr_KneeRecoveryRampRate.Value
    End Sub

    Private Sub NumUpDwn_LowFrequencyAlarmDelayTimer_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_LowFrequencyAlarmDelayTimer.ValueChanged
        If AllEvntEnb Then TrckBr_LowFrequencyAlarmDelayTimer.Value = Convert.ToInt32(NumUpDwn_LowFrequencyAlarmDelayTimer.Value)
    End Sub

    Private Sub TrckBr_LowFrequencyAlarmDelayTimer_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_LowFrequencyAlarmDelayTimer.Scroll
        If AllEvntEnb Then NumUpDwn_LowFrequencyAlarmDelayTimer.Value = TrckBr_LowFrequencyAlarmDelayTimer.Value
    End Sub

    ''' <summary>
    ''' The temperature limit and delay pairs below follow the same one-to-one rule. Their box and
    ''' slider ranges must agree for the same reason as every other pair.
    ''' </summary>
    Private Sub NumUpDwn_DevInternalTempHighLimit_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_DevInternalTempHighLimit.ValueChanged
        If AllEvntEnb Then TrckBr_DevInternalTempHighLimit.Value = Convert.ToInt32(NumUpDwn_DevInternalTempHighLimit.Value)
    End Sub

    Private Sub TrckBr_DevInternalTempHighLimit_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_DevInternalTempHighLimit.Scroll
        If AllEvntEnb Then NumUpDwn_DevInternalTempHighLimit.Value = TrckBr_DevInternalTempHighLimit.Value
    End Sub

    Private Sub NumUpDwn_AlternatorTempHighLimit_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_AlternatorTempHighLimit.ValueChanged
        If AllEvntEnb Then TrckBr_AlternatorTempHighLimit.Value = Convert.ToInt32(NumUpDwn_AlternatorTempHighLimit.Value)
    End Sub

    Private Sub TrckBr_AlternatorTempHighLimit_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_AlternatorTempHighLimit.Scroll
        If AllEvntEnb Then NumUpDwn_AlternatorTempHighLimit.Value = TrckBr_AlternatorTempHighLimit.Value
    End Sub

    Private Sub NumUpDwn_TempAlarmDelayTimer_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_TempAlarmDelayTimer.ValueChanged
        If AllEvntEnb Then TrckBr_TempAlarmDelayTimer.Value = Convert.ToInt32(NumUpDwn_TempAlarmDelayTimer.Value)
    End Sub

    Private Sub TrckBr_TempAlarmDelayTimer_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_TempAlarmDelayTimer.Scroll
        If AllEvntEnb Then NumUpDwn_TempAlarmDelayTimer.Value = TrckBr_TempAlarmDelayTimer.Value
    End Sub

    ''' <summary>
    ''' The click does no device I/O itself. It records request 6 and raises RequestPending, with
    ''' FastRqstRspns also set. Clicking again before the request is handled simply rewrites the
    ''' same three values.
    ''' </summary>
    Private Sub ToolStripMenuItemBootMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemBootMode.Click
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub

    ''' <summary>
    ''' Writes data value 1 through SetMBVars with first argument 38. A return of 1 from
    ''' Glb_WriteSingleRegister is the only result that produces feedback. Any other value returns
    ''' silently, with no message.
    ''' </summary>
    Private Sub BootMode()
        Try
            Dim RetVal As Byte = 0
            ' Clearing the shared write buffer first stops bytes left over from an earlier write
            ' from going out with this command.
            Array.Clear(MBWrRegBuf, 0, MBWrRegBuf.Length)
            MBRegisterDataVar = 1
            SetMBVars(38, 1, 1)
            RetVal = Glb_WriteSingleRegister()
            If (RetVal = 1) Then
                MsgBox("Write OK... ", MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        Catch ex As Exception
            ' The exception is shown and then swallowed, so the caller carries on as if the method
            ' had returned normally. The method name in the text tells which command failed.
            MsgBox("BootMode()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Records request 7 the same way as the boot-mode click. Only the number stored in RequestType
    ''' differs.
    ''' </summary>
    Private Sub ResetPIDAndDevicStateToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ResetPIDAndDevicStateToolStripMenuItem.Click
        RequestType = 7
        RequestPending = True
        FastRqstRspns = True
    End Sub

    ''' <summary>
    ''' Same sequence as BootMode, but the first SetMBVars argument is 8192. Keep the buffer clear
    ''' and the data value 1 before SetMBVars, since Glb_WriteSingleRegister reads this shared
    ''' state.
    ''' </summary>
    Private Sub ResetPIDAndDevicState()
        Try
            Dim RetVal As Byte = 0
            Array.Clear(MBWrRegBuf, 0, MBWrRegBuf.Length)
            MBRegisterDataVar = 1
            SetMBVars(8192, 1, 1)
            RetVal = Glb_WriteSingleRegister()
            If (RetVal = 1) Then
                MsgBox("Write OK... ", MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        Catch ex As Exception
            MsgBox("ResetPIDAndDevicState()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Records request 8. Nothing is confirmed to the user here, so any feedback comes only from
    ''' the command method.
    ''' </summary>
    Private Sub ReturnFactorySettingsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReturnFactorySettingsToolStripMenuItem.Click
        RequestType = 8
        RequestPending = True
        FastRqstRspns = True
    End Sub

    ''' <summary>
    ''' Same sequence with first argument 8193. Only a return of 1 from the write brings up a
    ''' message.
    ''' </summary>
    Private Sub ReturnFactorySettings()
        Try
            Dim RetVal As Byte = 0
            Array.Clear(MBWrRegBuf, 0, MBWrRegBuf.Length)
            MBRegisterDataVar = 1
            SetMBVars(8193, 1, 1)
            RetVal = Glb_WriteSingleRegister()
            If (RetVal = 1) Then
                MsgBox("Write OK... ", MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        Catch ex As Exception
            MsgBox("ReturnFactorySettings()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Records request 9 in RequestType and raises the same two flags.
    ''' </summary>
    Private Sub ResetAlarmsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ResetAlarmsToolStripMenuItem.Click
        RequestType = 9
        RequestPending = True
        FastRqstRspns = True
    End Sub

    ''' <summary>
    ''' Same sequence with first argument 8194. A failure is shown with the method name as a prefix
    ''' and not rethrown.
    ''' </summary>
    Private Sub ResetAlarms()
        Try
            Dim RetVal As Byte = 0
            Array.Clear(MBWrRegBuf, 0, MBWrRegBuf.Length)
            MBRegisterDataVar = 1
            SetMBVars(8194, 1, 1)
            RetVal = Glb_WriteSingleRegister()
            If (RetVal = 1) Then
                MsgBox("Write OK... ", MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        Catch ex As Exception
            MsgBox("ResetAlarms()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Records request 10, the highest number used by these menu handlers.
    ''' </summary>
    Private Sub RestartDeviceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RestartDeviceToolStripMenuItem.Click
        RequestType = 10
        RequestPending = True
        FastRqstRspns = True
    End Sub

    ''' <summary>
    ''' Same sequence with first argument 8196. Data value 1 and the two trailing SetMBVars
    ''' arguments match the other commands.
    ''' </summary>
    Private Sub RestartDevice()
        Try
            Dim RetVal As Byte = 0
            Array.Clear(MBWrRegBuf, 0, MBWrRegBuf.Length)
            MBRegisterDataVar = 1
            SetMBVars(8196, 1, 1)
            RetVal = Glb_WriteSingleRegister()
            If (RetVal = 1) Then
                MsgBox("Write OK... ", MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        Catch ex As Exception
            MsgBox("RestartDevice()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Indexes 0 through 5 cap nominal voltage at 277, and all later indexes cap it at 484. With no
    ''' selection, SelectedIndex is -1, which falls into the 277 case. This handler is not gated by
    ''' AllEvntEnb, so it also runs while the form is being filled. When the limit drops from 484 to
    ''' 277, both controls pull a larger current value down to the new maximum.
    ''' </summary>
    Private Sub CmbBx_RegulationTopology_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBx_RegulationTopology.SelectedIndexChanged
        If (CmbBx_RegulationTopology.SelectedIndex < 6) Then
            NumUpDwn_NominalVoltage.Maximum = 277
            TrckBr_NominalVoltage.Maximum = 277
        Else
            NumUpDwn_NominalVoltage.Maximum = 484
            TrckBr_NominalVoltage.Maximum = 484
        End If
    End Sub

    ''' <summary>
    ''' Plain holder for five serial-link settings, each a Byte and so limited to 0 through 255. It
    ''' has no validation or behaviour, so any meaning given to the values is up to the code that
    ''' fills and reads it.
    ''' </summary>
    Public Class CommSettings
        Public SlvAdr As Byte
        Public BaudRate As Byte
        Public DataBits As Byte
        Public StopBits As Byte
        Public Parity As Byte
    End Class

End Class
End Namespace
