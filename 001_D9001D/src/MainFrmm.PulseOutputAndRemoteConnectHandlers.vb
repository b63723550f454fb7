' Keeps paired numeric boxes and track bars on the device configuration form in step, and sets up
' the form's controls after a remote link is opened. Almost every handler exits at once while
' AllEvntEnb is False, so code can load controls without the pairs echoing into each other. Box
' handlers push their value into the matching track bar, some scaled by ten, and scroll handlers
' write back the other way; the phase-neutral and phase-phase nominal voltage boxes also feed each
' other. Remote_Connect picks a per-link routine from ConnectionDataPack.ConnectionType, and that
' routine resets request state, records ConnectType and, if FindDevice reports a known model code,
' enables controls through SetMainFrmBtn, otherwise clears them through ClrMainFrmBtn.
' ConnectStatus must already hold the link result before Remote_Connect runs, since none of these
' routines sets it.
Imports D9001D.ModbusTCP
Imports System.Math
Imports System.Data.OleDb
Imports System.Data.SqlClient

Namespace D9001D
Partial Public Class MainFrmm
    Inherits System.Windows.Forms.Form

#Region "Transient device data updating"

    ''' <summary>
    ''' The handlers from here to the speed and voltage pulse group pass the box value unscaled as a
    ''' Double together with its DecimalPlaces, so any scaling to the track bar's integer range
    ''' happens inside SetTrackBar_SynchronizationValue.
    ''' </summary>
    Private Sub nmUpDown_ParallelCheckDelay_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_ParallelCheckDelay.ValueChanged
        If AllEvntEnb = False Then Exit Sub
        SetTrackBar_SynchronizationValue(trcBr_ParallelCheckDelay, Convert.ToDouble(nmUpDown_ParallelCheckDelay.Value), nmUpDown_ParallelCheckDelay.DecimalPlaces)
    End Sub

    Private Sub nmUpDown_ReversePowerLimit_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_ReversePowerLimit.ValueChanged
        If AllEvntEnb = False Then Exit Sub
        SetTrackBar_SynchronizationValue(trcBr_ReversePowerLimit, Convert.ToDouble(nmUpDown_ReversePowerLimit.Value), nmUpDown_ReversePowerLimit.DecimalPlaces)
    End Sub

    Private Sub nmUpDown_RoCoFLimit_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_RoCoFLimit.ValueChanged
        If AllEvntEnb = False Then Exit Sub
        SetTrackBar_SynchronizationValue(trcBr_RoCoFLimit, Convert.ToDouble(nmUpDown_RoCoFLimit.Value), nmUpDown_RoCoFLimit.DecimalPlaces)
    End Sub

    Private Sub nmUpDown_VectorShiftLimit_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_VectorShiftLimit.ValueChanged
        If AllEvntEnb = False Then Exit Sub
        SetTrackBar_SynchronizationValue(trcBr_VectorShiftLimit, Convert.ToDouble(nmUpDown_VectorShiftLimit.Value), nmUpDown_VectorShiftLimit.DecimalPlaces)
    End Sub

    Private Sub NumUpDwn_Synch_BusbrRdy_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Synch_BusbrRdy_Tmr.ValueChanged
        If AllEvntEnb = False Then Exit Sub
        SetTrackBar_SynchronizationValue(TrckBr_Synch_BusbrRdy_Tmr, Convert.ToDouble(NumUpDwn_Synch_BusbrRdy_Tmr.Value), NumUpDwn_Synch_BusbrRdy_Tmr.DecimalPlaces)
    End Sub

    Private Sub NumUpDwn_MinExpPow_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_MinExpPow.ValueChanged
        If AllEvntEnb = False Then Exit Sub
        SetTrackBar_SynchronizationValue(TrckBr_MinExpPow, Convert.ToDouble(NumUpDwn_MinExpPow.Value), NumUpDwn_MinExpPow.DecimalPlaces)
    End Sub

    Private Sub NumUpDwn_ExpPowRamp_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_ExpPowRamp.ValueChanged
        If AllEvntEnb = False Then Exit Sub
        SetTrackBar_SynchronizationValue(TrckBr_ExpPowRamp, Convert.ToDouble(NumUpDwn_ExpPowRamp.Value), NumUpDwn_ExpPowRamp.DecimalPlaces)
    End Sub

    Private Sub NumUpDwn_FreqBarrier_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_FreqBarrier.ValueChanged
        If AllEvntEnb = False Then Exit Sub
        SetTrackBar_SynchronizationValue(TrckBr_FreqBarrier, Convert.ToDouble(NumUpDwn_FreqBarrier.Value), NumUpDwn_FreqBarrier.DecimalPlaces)
    End Sub

    ''' <summary>
    ''' Pulse settings are divided by ten and rounded to an Int32 before they reach the track bar.
    ''' Convert.ToInt32 rounds halves to even, so 1250 gives 125, 1255 gives 126 and 1245 gives 124.
    ''' </summary>
    Private Sub NumUpDwn_SpeedPulseMin_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_SpeedPulseMin.ValueChanged
        If AllEvntEnb = False Then Exit Sub
        SetTrackBar_SynchronizationValue(TrckBr_SpeedPulseMin, Convert.ToInt32(NumUpDwn_SpeedPulseMin.Value / 10), NumUpDwn_SpeedPulseMin.DecimalPlaces)
    End Sub

    Private Sub NumUpDwn_SpeedPulseMax_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_SpeedPulseMax.ValueChanged
        If AllEvntEnb = False Then Exit Sub
        SetTrackBar_SynchronizationValue(TrckBr_SpeedPulseMax, Convert.ToInt32(NumUpDwn_SpeedPulseMax.Value / 10), NumUpDwn_SpeedPulseMax.DecimalPlaces)
    End Sub

    Private Sub NumUpDwn_SpeedPulseDelay_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_SpeedPulseDelay.ValueChanged
        If AllEvntEnb = False Then Exit Sub
        SetTrackBar_SynchronizationValue(TrckBr_SpeedPulseDelay, Convert.ToInt32(NumUpDwn_SpeedPulseDelay.Value / 10), NumUpDwn_SpeedPulseDelay.DecimalPlaces)
    End Sub

    Private Sub NumUpDwn_VoltPulseMin_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_VoltPulseMin.ValueChanged
        If AllEvntEnb = False Then Exit Sub
        SetTrackBar_SynchronizationValue(TrckBr_VoltPulseMin, Convert.ToInt32(NumUpDwn_VoltPulseMin.Value / 10), NumUpDwn_VoltPulseMin.DecimalPlaces)
    End Sub

    Private Sub NumUpDwn_VoltPulseMax_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_VoltPulseMax.ValueChanged
        If AllEvntEnb = False Then Exit Sub
        SetTrackBar_SynchronizationValue(TrckBr_VoltPulseMax, Convert.ToInt32(NumUpDwn_VoltPulseMax.Value / 10), NumUpDwn_VoltPulseMax.DecimalPlaces)
    End Sub

    Private Sub NumUpDwn_VoltPulseDelay_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_VoltPulseDelay.ValueChanged
        If AllEvntEnb = False Then Exit Sub
        SetTrackBar_SynchronizationValue(TrckBr_VoltPulseDelay, Convert.ToInt32(NumUpDwn_VoltPulseDelay.Value / 10), NumUpDwn_VoltPulseDelay.DecimalPlaces)
    End Sub

    Private Sub Btn_ExpPowFactor_Up_Click(sender As Object, e As EventArgs) Handles Btn_ExpPowFactor_Up.Click
        If AllEvntEnb = False Then Exit Sub

        ' The guard keeps the step inside the bar's range, because assigning a TrackBar.Value
        ' above Maximum throws ArgumentOutOfRangeException.
        If Not (TrckBr_ExpPowFactor.Value = TrckBr_ExpPowFactor.Maximum) Then
            TrckBr_ExpPowFactor.Value += 1
        End If

    End Sub

    Private Sub Btn_ExpPowFactor_Down_Click(sender As Object, e As EventArgs) Handles Btn_ExpPowFactor_Down.Click
        If AllEvntEnb = False Then Exit Sub

        ' Same guard at the lower end, against Minimum.
        If Not (TrckBr_ExpPowFactor.Value = TrckBr_ExpPowFactor.Minimum) Then
            TrckBr_ExpPowFactor.Value -= 1
        End If

    End Sub

    Private Sub TrckBr_Cnfg_GnNomVlt3_Scroll(sender As Object, e As EventArgs)

        If AllEvntEnb = False Then Exit Sub

        ' The track bar holds tenths of the box value, so a bar value of 2300 shows as 230.0.
        ' Assigning the box raises its ValueChanged handler, which writes the same tenths back to
        ' the bar and updates the phase-phase box.
        NumUpDwn_Cnfg_GnNomVlt3.Value = CDec(TrckBr_Cnfg_GnNomVlt3.Value) / 10

        ' Both limit label setters take the same argument and run after the nominal value has
        ' changed.
        GensVoltLimLblSet(&HFF)
        MainsVoltLimLblSet(&HFF)

        RfrshDisplydVal()

    End Sub

    Private Sub NumUpDwn_Cnfg_GnNomVlt3_ValueChanged(sender As Object, e As EventArgs)

        If AllEvntEnb = False Then Exit Sub

        ' Box to bar is the reverse scaling: 230.4 becomes 2304. The phase-phase box is then set
        ' from this value times CoefPhNTPhPh, which runs its own handler and writes a quotient
        ' back here. NumericUpDown raises ValueChanged only when the new Value differs, so the
        ' exchange stops once a write leaves a box unchanged.
        TrckBr_Cnfg_GnNomVlt3.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnNomVlt3.Value * 10)
        NumUpDwn_Cnfg_GnNomVltPhPh3.Value = NumUpDwn_Cnfg_GnNomVlt3.Value * CoefPhNTPhPh

        GensVoltLimLblSet(&HFF)
        MainsVoltLimLblSet(&HFF)

        RfrshDisplydVal()
    End Sub

    Private Sub NumUpDwn_Cnfg_GnNomVltPhPh3_ValueChanged(sender As Object, e As EventArgs)
        If AllEvntEnb = False Then Exit Sub

        TrckBr_Cnfg_GnNomVltPhPh3.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnNomVltPhPh3.Value * 10)
        ' The phase-neutral value is taken as phase-phase divided by 1.732, e.g. 400.0 gives about
        ' 230.95, and it is clamped to the target box's Minimum and Maximum, because assigning a
        ' NumericUpDown.Value outside that range throws.
        Dim tmpDec As Decimal = NumUpDwn_Cnfg_GnNomVltPhPh3.Value / 1.732D
        If tmpDec < NumUpDwn_Cnfg_GnNomVlt3.Minimum Then tmpDec = NumUpDwn_Cnfg_GnNomVlt3.Minimum
        If tmpDec > NumUpDwn_Cnfg_GnNomVlt3.Maximum Then tmpDec = NumUpDwn_Cnfg_GnNomVlt3.Maximum
        NumUpDwn_Cnfg_GnNomVlt3.Value = tmpDec

    End Sub

    Private Sub TrckBr_Cnfg_GnNomVltPhPh3_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnNomVltPhPh3.Scroll

        If AllEvntEnb = False Then Exit Sub

        ' The bar keeps phase-phase volts in tenths; setting the box runs its handler, which also
        ' recomputes the phase-neutral box.
        NumUpDwn_Cnfg_GnNomVltPhPh3.Value = CDec(TrckBr_Cnfg_GnNomVltPhPh3.Value) / 10

    End Sub

    Private Sub TrckBr_Cnfg_GnNomFrq3_Scroll(sender As Object, e As EventArgs)

        If AllEvntEnb = False Then Exit Sub

        ' Frequency also lives in tenths on the bar, so 500 shows as 50.0 in the box.
        NumUpDwn_Cnfg_GnNomFrq3.Value = CDec(TrckBr_Cnfg_GnNomFrq3.Value) / 10

        GensFrqLimLblSet(&HFF)
        MainsFrqLimLblSet(&HFF)

    End Sub

    Private Sub NumUpDwn_Cnfg_GnNomFrq3_ValueChanged(sender As Object, e As EventArgs)

        If AllEvntEnb = False Then Exit Sub

        ' Writing the bar does not re-enter this handler through the frequency scroll handler,
        ' because TrackBar raises Scroll only for user input, not for code that sets Value.
        TrckBr_Cnfg_GnNomFrq3.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnNomFrq3.Value * 10)

        GensFrqLimLblSet(&HFF)
        MainsFrqLimLblSet(&HFF)
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrCur3_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnOvrCur3.Scroll
        If AllEvntEnb = False Then Exit Sub

        ' Over-current box and bar share one unit, so values are copied without scaling.
        NumUpDwn_Cnfg_GnOvrCur3.Value = TrckBr_Cnfg_GnOvrCur3.Value

    End Sub

    Private Sub NumUpDwn_Cnfg_GnOvrCur3_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnOvrCur3.ValueChanged

        If AllEvntEnb = False Then Exit Sub

        TrckBr_Cnfg_GnOvrCur3.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnOvrCur3.Value)

    End Sub

    ''' <summary>
    ''' Checked selects 1 and unchecked selects 5 for the CT secondary box, through
    ''' SetNumUpDwnValue. This handler has no AllEvntEnb check, so it also acts while the form is
    ''' being loaded.
    ''' </summary>
    Private Sub ChckBx_Cnfg_CTSec_CheckedChanged(sender As Object, e As EventArgs) Handles ChckBx_Cnfg_CTSec.CheckedChanged
        Try
            If ChckBx_Cnfg_CTSec.Checked = True Then
                SetNumUpDwnValue(NumUpDwn_Cnfg_GnCTSec, 1)
            Else
                SetNumUpDwnValue(NumUpDwn_Cnfg_GnCTSec, 5)
            End If

        Catch ex As Exception
            ' TmpBol is set to False just before the test, so a caught exception is not shown in a
            ' message box.
            Dim TmpBol As Boolean = False
            If TmpBol = True Then MessageBox.Show("MainFrmm/ChckBx_Cnfg_CTSec_CheckedChanged()-->" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub NumUpDwn_Cnfg_IdlSpdStop_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_IdlSpdStop_Tmr.ValueChanged

        If AllEvntEnb = False Then Exit Sub

        ' The box value is rounded to an Int32 for the bar, which has no decimals.
        TrckBr_Cnfg_IdlSpdStop_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_IdlSpdStop_Tmr.Value)
        TrckBr_Cnfg_IdlSpdStop_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_IdlSpdStop_Tmr.Value)
    End Sub

    Private Sub TrckBr_Cnfg_IdlSpdStop_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_IdlSpdStop_Tmr.Scroll
        ' This handler has no AllEvntEnb check. Setting the box raises its ValueChanged, which
        ' writes the same integer back to the bar.
        NumUpDwn_Cnfg_IdlSpdStop_Tmr.Value = TrckBr_Cnfg_IdlSpdStop_Tmr.Value
    End Sub
#End Region

#Region "Transient device Connect"

    Public Sub Remote_Connect()

        ' Codes 1, 3, 2 and 4 select TCP, USB, SCADA and serial. Any other code runs no routine,
        ' but the monitoring checks below still run on the existing ConnectStatus.
        Select Case ConnectionDataPack.ConnectionType
            Case 1
                Call Remote_TCP_Connect()
            Case 3
                Call Remote_USB_Connect()
            Case 2
                Call Remote_Scada_Connect()
            Case 4
                Call Remote_Serial_Connect()
        End Select

        ' With monitoring cancelled, the read buttons are locked when the first-data flag is set
        ' and ScadaStart runs. Otherwise PollingTimer is enabled, and Form_StopPollTimer turns it
        ' off again. With no connection, neither path runs.
        If ConnectStatus = True And ConnectionDataPack.CancelMonitoring = True Then

            If FirstTimeDataReady = True Then
                Btn_RdFrmDev.Enabled = False
                Btn_RdFrmFile.Enabled = False
            End If

            ScadaStart()

        ElseIf ConnectStatus = True And ConnectionDataPack.CancelMonitoring = False Then

            PollingTimer.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' On a connection this resets RequestPending, sets ConnectType to 1 and copies
    ''' CancelMonitoring into bool_ScadaDataCancel before the device check.
    ''' </summary>
    Private Sub Remote_TCP_Connect()
        If ConnectStatus = True Then
            RequestPending = False
            ConnectType = 1
            FirstTimeDataReady = True
            bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring

            Dim FindDeviceVar As String = FindDevice()
            ' InStr returns the 1-based position of the code, or 0 when it is absent. Or on these
            ' integers is bitwise, so the result is nonzero when any code is found; for a device
            ' string "X D700", InStr gives 3 for D700 and the test passes.
            If (InStr(FindDeviceVar, "D701") Or InStr(FindDeviceVar, "D500") Or InStr(FindDeviceVar, "D700") Or InStr(FindDeviceVar, "D545") Or InStr(FindDeviceVar, "D509") Or InStr(FindDeviceVar, "D702")) Then

                SetMainFrmBtn()
                ' Once a TCP device is recognised, the Modbus address, TCP port, Ethernet enable
                ' and both IP address groups are locked, and the connection-type icon is set to
                ' image 1.
                BtMdTlStrpMnItm.Enabled = False

                NumUpDwn_Cnfg_ModBusAdr.Enabled = False
                NumUpDwn_Cnfg_ModBusTcpPort.Enabled = False
                ChckBx_Cnfg_EthrntEnb.Enabled = False
                GrpBx_Cnfg_Comm_IPAdr.Enabled = False
                GrpBx_Cnfg_Comm_UsrIPAdr.Enabled = False
                TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(1)

            Else
                ClrMainFrmBtn()
                TlStrpLbl_CnctType.BackgroundImage = Nothing
            End If

        Else
            ClrMainFrmBtn()
            TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If
    End Sub

    Private Sub Remote_Scada_Connect()
        ' The SCADA path does the same steps as TCP, including ConnectType 1 and icon image 1.
        If ConnectStatus = True Then

            RequestPending = False
            ConnectType = 1
            FirstTimeDataReady = True
            bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring

            Dim FindDeviceVar As String = FindDevice()
            If (InStr(FindDeviceVar, "D701") Or InStr(FindDeviceVar, "D500") Or InStr(FindDeviceVar, "D700") Or InStr(FindDeviceVar, "D545") Or InStr(FindDeviceVar, "D509") Or InStr(FindDeviceVar, "D702")) Then

                SetMainFrmBtn()
                BtMdTlStrpMnItm.Enabled = False

                NumUpDwn_Cnfg_ModBusAdr.Enabled = False
                NumUpDwn_Cnfg_ModBusTcpPort.Enabled = False
                ChckBx_Cnfg_EthrntEnb.Enabled = False
                GrpBx_Cnfg_Comm_IPAdr.Enabled = False
                GrpBx_Cnfg_Comm_UsrIPAdr.Enabled = False

                TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(1)

            Else
                ClrMainFrmBtn()
                TlStrpLbl_CnctType.BackgroundImage = Nothing
            End If

        Else
            ClrMainFrmBtn()
            TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If
    End Sub

    Private Sub Remote_WebScada_Connect()
        If ConnectStatus = True Then

            RequestPending = False
            ' This routine matches the TCP one except that it sets ConnectType to 5.
            ConnectType = 5
            FirstTimeDataReady = True
            bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring

            Dim FindDeviceVar As String = FindDevice()
            If (InStr(FindDeviceVar, "D701") Or InStr(FindDeviceVar, "D500") Or InStr(FindDeviceVar, "D700") Or InStr(FindDeviceVar, "D545") Or InStr(FindDeviceVar, "D509") Or InStr(FindDeviceVar, "D702")) Then

                SetMainFrmBtn()
                BtMdTlStrpMnItm.Enabled = False

                NumUpDwn_Cnfg_ModBusAdr.Enabled = False
                NumUpDwn_Cnfg_ModBusTcpPort.Enabled = False
                ChckBx_Cnfg_EthrntEnb.Enabled = False
                GrpBx_Cnfg_Comm_IPAdr.Enabled = False
                GrpBx_Cnfg_Comm_UsrIPAdr.Enabled = False

                TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(1)

            Else
                ClrMainFrmBtn()
                TlStrpLbl_CnctType.BackgroundImage = Nothing
            End If

        Else
            ClrMainFrmBtn()
            TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If
    End Sub

    Private Sub Remote_USB_Connect()
        If ConnectStatus = True Then

            RequestPending = False
            ' USB sets ConnectType 2 and icon image 2. Unlike TCP, it leaves BtMdTlStrpMnItm, the
            ' Ethernet enable box and the IP address group enabled, and it locks only the user IP
            ' group, the Modbus address and the TCP port.
            ConnectType = 2
            FirstTimeDataReady = True
            bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring

            Dim FindDeviceVar As String = FindDevice()
            If (InStr(FindDeviceVar, "D701") Or InStr(FindDeviceVar, "D500") Or InStr(FindDeviceVar, "D700") Or InStr(FindDeviceVar, "D545") Or InStr(FindDeviceVar, "D509") Or InStr(FindDeviceVar, "D702")) Then

                SetMainFrmBtn()
                BtMdTlStrpMnItm.Enabled = True

                NumUpDwn_Cnfg_ModBusAdr.Enabled = False
                NumUpDwn_Cnfg_ModBusTcpPort.Enabled = False
                ChckBx_Cnfg_EthrntEnb.Enabled = True
                GrpBx_Cnfg_Comm_IPAdr.Enabled = True
                GrpBx_Cnfg_Comm_UsrIPAdr.Enabled = False
                TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(2)

            Else
                ClrMainFrmBtn()
                TlStrpLbl_CnctType.BackgroundImage = Nothing
            End If

        Else
            ClrMainFrmBtn()
            TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If
    End Sub

    Private Sub Remote_Serial_Connect()

        ' Port name, baud rate and parity are copied from MBSerPort, and request state is reset,
        ' before ConnectStatus is tested. The serial path does these steps even when the link
        ' failed, unlike the other routines.
        PortName = MBSerPort.PortName
        BaudSet = MBSerPort.BaudRate
        ParitySet = MBSerPort.Parity


        RequestPending = False
        ConnectType = 0
        FirstTimeDataReady = True
        bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring


        If ConnectStatus = True Then
            Dim FindDeviceVar As String = FindDevice()
            If (InStr(FindDeviceVar, "D701") Or InStr(FindDeviceVar, "D500") Or InStr(FindDeviceVar, "D700") Or InStr(FindDeviceVar, "D545") Or InStr(FindDeviceVar, "D509") Or InStr(FindDeviceVar, "D702")) Then

                ' While a known device is on the serial link, the RS-485 enable, baud selection
                ' and Modbus address are locked. An unrecognised device unlocks these three
                ' controls again.
                ChckBx_Cnfg_Rs485Enb.Enabled = False
                CmbBx_Cnfg_Rs485_Baud.Enabled = False
                NumUpDwn_Cnfg_ModBusAdr.Enabled = False
                BtMdTlStrpMnItm.Enabled = False

                ChckBx_Cnfg_EthrntEnb.Enabled = True
                SetMainFrmBtn()

                GrpBx_Cnfg_Comm_IPAdr.Enabled = True
                GrpBx_Cnfg_Comm_UsrIPAdr.Enabled = True

                ' Serial uses icon image 0 and ConnectType 0.
                TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(0)
            Else
                ClrMainFrmBtn()

                ChckBx_Cnfg_Rs485Enb.Enabled = True
                CmbBx_Cnfg_Rs485_Baud.Enabled = True
                NumUpDwn_Cnfg_ModBusAdr.Enabled = True
                TlStrpLbl_CnctType.BackgroundImage = Nothing
            End If

        Else
            ClrMainFrmBtn()

            TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If

    End Sub

    Private Sub SetMainFrmBtn()
        Btn_RdFrmDev.Enabled = True
        Btn_Scd_Evnt_Read.Enabled = True
        ' The write button is turned on only for a writeable device, and this method never turns
        ' it off, so its earlier enabled state stays as it was.
        If DeviceIsWriteable = True Then Btn_WrToDev.Enabled = True
        SetClrCntrsRstBtn(True)

    End Sub

    ''' <summary>
    ''' Turns off every device action along with the keyboard group and SimButEnb, and sets the
    ''' three status labels to LED image 0. Remote_*_Connect calls this for a failed link or an
    ''' unrecognised device.
    ''' </summary>
    Private Sub ClrMainFrmBtn()
        Btn_RdFrmDev.Enabled = False
        Btn_Scd_Evnt_Read.Enabled = False
        Btn_WrToDev.Enabled = False
        BtMdTlStrpMnItm.Enabled = False
        SetClrCntrsRstBtn(False)

        GrpBx_Gnrl_KeyBrd.Enabled = False
        SimButEnb = False

        TlStrpLbl2_ConSts.BackgroundImage = PrgStsLedImg(0)
        TlStrpLbl4_ConSts.BackgroundImage = PrgStsLedImg(0)
        TlStrpLbl6_ConSts.BackgroundImage = PrgStsLedImg(0)
    End Sub

    Public Sub Form_StopPollTimer()
        ' Stops PollingTimer only while it is running, so calling this with polling already
        ' stopped does nothing.
        If PollingTimer.Enabled = True Then
            PollingTimer.Stop()
            PollingTimer.Enabled = False
        End If
    End Sub

#End Region


End Class
End Namespace
