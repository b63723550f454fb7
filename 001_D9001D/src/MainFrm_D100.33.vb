Namespace D9001D
Partial Public Class MainFrm_D100
    Inherits System.Windows.Forms.Form

    Friend WithEvents TrckBr_Cnfg_GnNomFrq3 As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_IdlSpdStop_Tmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_IdlSpdStop_Tmr As System.Windows.Forms.TrackBar
    Friend WithEvents ChckBx_Cnfg_CTSec As System.Windows.Forms.CheckBox
    Friend WithEvents TrckBr_Cnfg_GnNomVltPhPh3 As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_GnNomVltPhPh3 As System.Windows.Forms.NumericUpDown


#Region " Variables "
    'To communicate with a D100 controller
    ''' <summary>
    ''' Set to 0 for serial, 1 for TCP and Scada, 2 for USB and 5 for WebScada.
    ''' </summary>
    Public ConnectType As Integer 'D500 required to select connection
    Public PortName As String
    Public BaudSet As Integer
    Public ParitySet As Integer
    Public DeviceIsWriteable As Boolean
#End Region


#Region " Config Tab Controls "

    '******************************************************************************
    'Routine:       NumUpDwn_Cnfg_GnNomVltPhPh3_ValueChanged
    '
    '
    '******************************************************************************
    Private Sub NumUpDwn_Cnfg_GnNomVltPhPh3_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomVltPhPh3.ValueChanged

        Dim tmpDecimal As Decimal

        ' The trackbar counts in tenths, so 415.0 V becomes 4150. The product is converted to
        ' Integer, so any finer fraction is rounded. A product outside the trackbar's
        ' Minimum..Maximum throws.
        If AllEvntEnb Then

            'Set the Trackbar
            TrckBr_Cnfg_GnNomVltPhPh3.Value = NumUpDwn_Cnfg_GnNomVltPhPh3.Value * 10

            'Set the Numupdown
            tmpDecimal = NumUpDwn_Cnfg_GnNomVltPhPh3.Value / 1.732D

            'Confirm the values
            If tmpDecimal < NumUpDwn_Cnfg_GnNomVlt3.Minimum Then
                tmpDecimal = NumUpDwn_Cnfg_GnNomVlt3.Minimum
            End If
            If tmpDecimal > NumUpDwn_Cnfg_GnNomVlt3.Maximum Then
                tmpDecimal = NumUpDwn_Cnfg_GnNomVlt3.Maximum
            End If

            NumUpDwn_Cnfg_GnNomVlt3.Value = tmpDecimal
        End If

    End Sub

    '******************************************************************************
    'Routine:       TrckBr_Cnfg_GnNomVltPhPh3_Scroll
    '
    '******************************************************************************
    Private Sub TrckBr_Cnfg_GnNomVltPhPh3_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnNomVltPhPh3.Scroll

        If AllEvntEnb Then
            ' Divides by 10D to undo the tenths scale and keep a Decimal result, e.g. 4150 ->
            ' 415.0. Setting Value raises ValueChanged when the value differs.
            NumUpDwn_Cnfg_GnNomVltPhPh3.Value = TrckBr_Cnfg_GnNomVltPhPh3.Value / 10D
        End If

    End Sub


    '******************************************************************************
    'Routine:       TrckBr_Cnfg_GnNomFrq3_Scroll
    '
    '******************************************************************************
    Private Sub TrckBr_Cnfg_GnNomFrq3_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnNomFrq3.Scroll

        If AllEvntEnb Then
            ' The trackbar holds tenths of a hertz, e.g. 500 -> 50.0 Hz.
            NumUpDwn_Cnfg_GnNomFrq3.Value = TrckBr_Cnfg_GnNomFrq3.Value / 10D
            'Gen or Mains frequency as been changed lets change the min max of the Scan16 values
            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If

    End Sub

    '******************************************************************************
    'Routine:       NumUpDwn_Cnfg_GnNomFrq3_ValueChanged
    '
    '******************************************************************************
    Private Sub NumUpDwn_Cnfg_GnNomFrq3_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomFrq3.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_GnNomFrq3.Value = NumUpDwn_Cnfg_GnNomFrq3.Value * 10
            ' Both the slider and the number field refresh the generator and mains limit labels,
            ' so either input path keeps them current.
            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If

    End Sub

    '******************************************************************************
    'Routine:       TrckBr_Cnfg_GnOvrCur3_Scroll
    '
    '******************************************************************************
    Private Sub TrckBr_Cnfg_GnOvrCur3_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrCur3.Scroll

        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnOvrCur3.Value = TrckBr_Cnfg_GnOvrCur3.Value 'Cnfg mimic
        End If

    End Sub


    '******************************************************************************
    'Routine:       NumUpDwn_Cnfg_GnOvrCur3_ValueChanged
    '
    '******************************************************************************
    Private Sub NumUpDwn_Cnfg_GnOvrCur3_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrCur3.ValueChanged

        If AllEvntEnb Then
            ' Overcurrent uses a 1:1 scale between the two controls. A programmatic TrackBar.Value
            ' change does not raise Scroll, so the pair does not loop.
            TrckBr_Cnfg_GnOvrCur3.Value = NumUpDwn_Cnfg_GnOvrCur3.Value
        End If

    End Sub

    '******************************************************************************
    'Routine:       ChckBx_Cnfg_CTSec_CheckedChanged
    '
    '
    '******************************************************************************
    Private Sub ChckBx_Cnfg_CTSec_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ChckBx_Cnfg_CTSec.CheckedChanged

        ' Any exception from setting the value is caught here, and no message is shown.
        Try
            ' Checked selects 1. Unchecked selects 5.
            If ChckBx_Cnfg_CTSec.Checked Then
                SetNumUpDwnValue(NumUpDwn_Cnfg_GnCTSec, 1)
            Else
                SetNumUpDwnValue(NumUpDwn_Cnfg_GnCTSec, 5)
            End If


        Catch ex As Exception
            If False Then MessageBox.Show("MainFrm_D500/ChckBx_Cnfg_CTSec_CheckedChanged()-->" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub


    '******************************************************************************
    'Routine:       NumUpDwn_Cnfg_IdlSpdStop_Tmr_ValueChanged
    '
    '******************************************************************************
    Private Sub NumUpDwn_Cnfg_IdlSpdStop_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_IdlSpdStop_Tmr.ValueChanged

        If AllEvntEnb Then
            ' Both controls share a 1:1 scale. A value outside the trackbar range throws.
            TrckBr_Cnfg_IdlSpdStop_Tmr.Value = NumUpDwn_Cnfg_IdlSpdStop_Tmr.Value
            'Move the trackbar
            TrckBr_Cnfg_IdlSpdStop_Tmr.Value = NumUpDwn_Cnfg_IdlSpdStop_Tmr.Value
        End If

    End Sub


    '******************************************************************************
    'Routine:       TrckBr_Cnfg_IdlSpdStop_Tmr_Scroll
    '
    '******************************************************************************
    Private Sub TrckBr_Cnfg_IdlSpdStop_Tmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_IdlSpdStop_Tmr.Scroll

        ' Unlike the other handlers, this one does not check AllEvntEnb, so it updates the number
        ' field even while events are disabled.
        NumUpDwn_Cnfg_IdlSpdStop_Tmr.Value = TrckBr_Cnfg_IdlSpdStop_Tmr.Value

    End Sub

#End Region

#Region " Remote Connection Handling"

    '******************************************************************************
    'Routine:       Remote_Connect
    '
    '******************************************************************************
    Public Sub Remote_Connect()

        'Make the connection
        Select Case ConnectionDataPack.ConnectionType
            ' ConnectionDataPack.ConnectionType uses 1 TCP, 2 Scada, 3 USB, 4 Serial, and these do
            ' not match the ConnectType values the routines store. Any other value attempts no
            ' connection, and the steps below act on the existing ConnectStatus.
            Case 1
                Remote_TCP_Connect()
            Case 3
                Remote_USB_Connect()
            Case 2
                Remote_Scada_Connect()
            Case 4
                Remote_Serial_Connect()
        End Select

        'Check if we are started or not
        If ConnectStatus And ConnectionDataPack.CancelMonitoring Then
            'We do not enable the connection as we have no device active
            'We start the scada monitoring
            If FirstTimeDataReady Then
                'As we have to poll for data first clear the Write and Read buttons
                Btn_RdFrmDev.Enabled = False
                Btn_RdFrmFile.Enabled = False
            End If
            ' Scada monitoring starts only when connected and monitoring is cancelled. The read
            ' buttons are disabled only on the first data pass, so the user must wait for the
            ' poll. When not connected, neither branch runs and the polling timer keeps its
            ' current state.
            ScadaStart()
        ElseIf ConnectStatus And Not ConnectionDataPack.CancelMonitoring Then
            'Start the normal polling
            PollingTimer.Enabled = True
        End If

    End Sub

    '******************************************************************************
    'Routine:       Remote_TCP_Connect
    '
    '******************************************************************************
    Private Sub Remote_TCP_Connect()
        Dim tmpStr As String

        ' State is reset only when connected. On failure, only the buttons and icon are cleared.
        If ConnectStatus Then
            'Activate all required event processing
            RequestPending = False
            'Set the connection type
            ConnectType = 1
            'Set the boolean so the first time the data is read or the file is read it will activate a 
            'dialog for the data, all other cases will not.
            FirstTimeDataReady = True
            'Set the cancel monitoring boolean
            bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring
            'Try to get device information
            tmpStr = FindDevice()
            ' InStr returns the match position, or 0 when absent. Or combines these Integers
            ' bitwise, so any nonzero result, meaning a model found anywhere in the string,
            ' passes. This list also accepts D300, unlike the other connection routines.
            If InStr(tmpStr, "D300") Or InStr(tmpStr, "D500") Or InStr(tmpStr, "D700") Or InStr(tmpStr, "D100") Or InStr(tmpStr, "D509") Then
                SetMainFrmBtn()
                'Turn off the buttons for modbus
                BtMdTlStrpMnItm.Enabled = False
                NumUpDwn_Cnfg_ModBusAdr.Enabled = False
                NumUpDwn_Cnfg_ModBusTcpPort.Enabled = False
                'Set The conection type
                TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(1)
            Else
                'Clear the connection information
                ClrMainFrmBtn()
                'Set The conection type
                TlStrpLbl_CnctType.BackgroundImage = Nothing
            End If
        Else    'Device not connected
            'Clear connection information
            ClrMainFrmBtn()
            'Set The conection type
            TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If

    End Sub


    '******************************************************************************
    'Routine:       Remote_Scada_Connect
    '
    '******************************************************************************
    Private Sub Remote_Scada_Connect()
        Dim tmpStr As String

        If ConnectStatus Then 'Device connected

            'Activate all required event processing
            RequestPending = False
            'Set the connection type
            ConnectType = 1
            'Set the boolean so the first time the data is read or the file is read it will activate a 
            'dialog for the data, all other cases will not.
            FirstTimeDataReady = True
            'Set the cancel monitoring boolean
            bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring
            'Try to get device information
            tmpStr = FindDevice()
            If InStr(tmpStr, "D100") Or InStr(tmpStr, "D500") Or InStr(tmpStr, "D700") Or InStr(tmpStr, "D509") Then
                SetMainFrmBtn()
                'Turn off the buttons for modbus
                BtMdTlStrpMnItm.Enabled = False
                NumUpDwn_Cnfg_ModBusAdr.Enabled = False
                NumUpDwn_Cnfg_ModBusTcpPort.Enabled = False
                'Set The conection type
                TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(1)
            Else
                'Clear the connection information
                ClrMainFrmBtn()
                'Set The conection type
                TlStrpLbl_CnctType.BackgroundImage = Nothing
            End If
        Else 'Device disconnected
            'We clear the connection information
            ClrMainFrmBtn()
            'Set The conection type
            TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If


    End Sub

    ''' <summary>
    ''' Same as Remote_Scada_Connect except ConnectType is 5. The status icon still uses image 1.
    ''' </summary>
    Private Sub Remote_WebScada_Connect()
        Dim tmpStr As String

        If ConnectStatus Then 'Device connected

            'Activate all required event processing
            RequestPending = False
            'Set the connection type
            ConnectType = 5
            'Set the boolean so the first time the data is read or the file is read it will activate a 
            'dialog for the data, all other cases will not.
            FirstTimeDataReady = True
            'Set the cancel monitoring boolean
            bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring
            'Try to get device information
            tmpStr = FindDevice()
            If InStr(tmpStr, "D100") Or InStr(tmpStr, "D500") Or InStr(tmpStr, "D700") Or InStr(tmpStr, "D509") Then
                SetMainFrmBtn()
                'Turn off the buttons for modbus
                BtMdTlStrpMnItm.Enabled = False
                NumUpDwn_Cnfg_ModBusAdr.Enabled = False
                NumUpDwn_Cnfg_ModBusTcpPort.Enabled = False
                'Set The conection type
                TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(1)
            Else
                'Clear the connection information
                ClrMainFrmBtn()
                'Set The conection type
                TlStrpLbl_CnctType.BackgroundImage = Nothing
            End If
        Else 'Device disconnected
            'We clear the connection information
            ClrMainFrmBtn()
            'Set The conection type
            TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If


    End Sub


    '******************************************************************************
    'Routine:       Remote_USB_Connect
    '
    '******************************************************************************
    Private Sub Remote_USB_Connect()
        Dim tmpStr As String

        If ConnectStatus Then
            'Activate all required event processing
            RequestPending = False
            'Set the connection type
            ConnectType = 2
            'Set the boolean so the first time the data is read or the file is read it will activate a 
            'dialog for the data, all other cases will not.
            FirstTimeDataReady = True
            'Set the cancel monitoring boolean
            bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring
            'Try to get device information
            tmpStr = FindDevice()
            If InStr(tmpStr, "D100") Or InStr(tmpStr, "D500") Or InStr(tmpStr, "D700") Or InStr(tmpStr, "D509") Then
                SetMainFrmBtn()
                'Turn off the buttons for modbus
                BtMdTlStrpMnItm.Enabled = True
                ' Unlike TCP and Scada, USB leaves BtMdTlStrpMnItm enabled.
                NumUpDwn_Cnfg_ModBusAdr.Enabled = False
                NumUpDwn_Cnfg_ModBusTcpPort.Enabled = False
                'Set The conection type
                TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(2)
            Else    'Clear the connection information
                ClrMainFrmBtn()
                'Set The conection type
                TlStrpLbl_CnctType.BackgroundImage = Nothing
            End If
        Else 'Device disconnected
            'We clear the connection information
            ClrMainFrmBtn()
            'Set The conection type
            TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If

    End Sub

    '******************************************************************************
    'Routine:       Remote_Serial_Connect
    '
    '******************************************************************************
    Private Sub Remote_Serial_Connect()
        Dim tmpStr As String

        ' Port settings and state are stored before ConnectStatus is checked, so unlike the other
        ' routines these fields change even when no device is connected.
        PortName = MBSerPort.PortName
        BaudSet = MBSerPort.BaudRate
        ParitySet = MBSerPort.Parity
        'Activate all required event processing
        RequestPending = False
        'Set the connection type
        ConnectType = 0
        'Set the boolean so the first time the data is read or the file is read it will activate a 
        'dialog for the data, all other cases will not.
        FirstTimeDataReady = True
        'Set the cancel monitoring boolean
        bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring

        If ConnectStatus Then
            'Try to get device information
            tmpStr = FindDevice()
            If InStr(tmpStr, "D100") Or InStr(tmpStr, "D500") Or InStr(tmpStr, "D700") Or InStr(tmpStr, "D509") Then
                ' Address editing and the tool menu are disabled before SetMainFrmBtn, which does
                ' not change either of them.
                NumUpDwn_Cnfg_ModBusAdr.Enabled = False
                BtMdTlStrpMnItm.Enabled = False
                SetMainFrmBtn()
                'Set The conection type
                TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(0)
            Else
                ' An unrecognised device on serial clears the buttons but leaves the Modbus
                ' address editable.
                ClrMainFrmBtn()
                'Allow local ModBus change of the address
                NumUpDwn_Cnfg_ModBusAdr.Enabled = True
                'Set The conection type
                TlStrpLbl_CnctType.BackgroundImage = Nothing
            End If
        Else
            'Clear connection information
            ClrMainFrmBtn()
            'Set The conection type
            TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If

    End Sub


    '******************************************************************************
    'Routine:       SetMainFrmBtn 
    'Description:   Sets the Read and write buttons 
    '******************************************************************************
    Private Sub SetMainFrmBtn()

        'Change the read Button and the Sc&d Event Button
        Btn_RdFrmDev.Enabled = True
        Btn_Scd_Evnt_Read.Enabled = True

        'Analyse and Change the write button
        If DeviceIsWriteable Then
            ' The write button is only ever enabled here, never disabled. If the device is not
            ' writeable, it keeps whatever state it had, and ClrMainFrmBtn is what turns it off.
            Btn_WrToDev.Enabled = True
        End If

        'Change the clear counters and reset button
        SetClrCntrsRstBtn(True)

    End Sub

    '******************************************************************************
    'Routine:       ClrMainFrmBtn 
    'Description:   Clears the Read and write buttons 
    '                    Write Button
    '                    Clear Event Queue Nbr of Events Button
    '                    Scheduled Event Button
    '******************************************************************************
    Private Sub ClrMainFrmBtn()

        'Clar the read button
        Btn_RdFrmDev.Enabled = False
        'Clear the write button
        Btn_WrToDev.Enabled = False

        'Because we are local we can have access to Tracer window or Text file window
        BtMdTlStrpMnItm.Enabled = False
        'Clear the clear counters and rested button
        SetClrCntrsRstBtn(False)
        'Disable the Keyboard for now
        GrpBx_Gnrl_KeyBrd.Enabled = False
        'Disable the simulation clear buttons
        SimButEnb = False
        'Set the Device alarms to out of alarm
        TlStrpLbl2_ConSts.BackgroundImage = PrgStsLedImg(0)
        ' Indicators 2, 4 and 6 are reset to image 0. The event-read and file-read buttons are
        ' left unchanged here.
        TlStrpLbl4_ConSts.BackgroundImage = PrgStsLedImg(0)
        TlStrpLbl6_ConSts.BackgroundImage = PrgStsLedImg(0)

    End Sub

    '************************  Form_StopPollTimer  *********************************
    'Purpose:   Will Stop the polling timer
    '
    '   I/P:    
    '
    '*******************************************************************************
    Public Sub Form_StopPollTimer()

        'Stopping time
        If PollingTimer.Enabled Then
            ' Stop and Enabled = False have the same effect on a Forms timer. The check skips both
            ' when the timer is already stopped.
            PollingTimer.Stop()
            PollingTimer.Enabled = False
        End If

    End Sub

#End Region

End Class
End Namespace
