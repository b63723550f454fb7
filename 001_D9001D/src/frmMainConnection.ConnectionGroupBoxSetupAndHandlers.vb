' Fills, range-checks and switches the connection-setup controls for five connection kinds, each
' identified by an integer code held in the shared _ConnectionStructure.ConnectionType: 1 network,
' 2 SCADA, 3 USB, 4 serial, 5 web SCADA. The Load...WithLastConn methods copy a saved
' ConnectionParameters into one group's controls and replace any out-of-range value with a fixed
' default. The Init...FrmVars methods set the same control ranges and re-enable controls while
' MBVariable.ConnectStatus is false. The radio-button handlers write the type code, and the
' connect and disconnect buttons dispatch on it. After a connect the last connection is saved, the
' connection grid is refilled and the forms are shown.
Imports System.IO.Ports

Namespace D9001D
Partial Public Class frmMainConnection
    Inherits System.Windows.Forms.Form

#Region "Load Last Connection"

    ''' <summary>
    ''' Selects the saved COM port if it is still present, otherwise the first port. With no ports,
    ''' the list stays empty and nothing is selected. Each NumericUpDown gets its Minimum and
    ''' Maximum before its Value, because assigning a Value outside that range throws. The
    ''' out-of-range test swaps in a default before the assignment. Any exception is swallowed, so a
    ''' failure part way leaves every later control as it was.
    ''' </summary>
    Private Sub LoadSerialGrpBxWithLastConn(connParams As ConnectionParameters)

        Try
            Dim isFound = False
            Dim isBaudValid = False
            Dim val As String()
            Dim iBaudRate As Integer

            'Populate the ports in system to list!!
            CmbBx_ComPort.DataSource = SerialPort.GetPortNames

            ' This second enumeration only feeds the emptiness test; SelectedIndex = 0 on an empty
            ' combo would throw.
            val = SerialPort.GetPortNames

            'Check for the list from saved connParams list!!
            If val.Length > 0 Then
                ' Matching is an exact string comparison, so a saved "COM3" selects only an item
                ' equal to "COM3".
                For Each sValue As String In CmbBx_ComPort.Items
                    If sValue = connParams.ComPort Then
                        isFound = True
                        CmbBx_ComPort.SelectedItem = connParams.ComPort
                        Exit For
                    End If
                Next sValue

                If Not isFound Then
                    CmbBx_ComPort.SelectedIndex = 0
                End If
            End If

            ' Each item is converted to Integer as it is assigned to iBaudRate. An item that
            ' cannot convert raises an exception, which ends the whole method through the outer
            ' Catch.
            For Each iBaudRate In CmbBx_Baud.Items

                If iBaudRate = connParams.BaudRate Then
                    isBaudValid = True
                    CmbBx_Baud.SelectedItem = connParams.BaudRate
                    Exit For
                End If

            Next iBaudRate

            If Not isBaudValid Then
                ' The fallback is the third entry of the baud list, so that list must hold at
                ' least three items.
                CmbBx_Baud.SelectedIndex = 2
            End If

            'Check the range for Parity!!
            If connParams.Parity > 2 Or connParams.Parity < 0 Then
                CmbBx_Parity.SelectedIndex = 0
            Else
                CmbBx_Parity.SelectedIndex = connParams.Parity
            End If

            If connParams.DTR = True Then
                ChckBx_DTR.Checked = True
            Else
                ChckBx_DTR.Checked = False
            End If

            If connParams.RTS = True Then
                ChckBx_RTS.Checked = True
            Else
                ChckBx_RTS.Checked = False
            End If

            ' Modbus device IDs are kept to 0..247; a saved 250 becomes 1.
            NumUpDwn_DevID_Ser.Maximum = 247
            NumUpDwn_DevID_Ser.Minimum = 0

            If connParams.ModBusAddr > 247 Or connParams.ModBusAddr < 0 Then
                NumUpDwn_DevID_Ser.Value = 1
            Else
                NumUpDwn_DevID_Ser.Value = connParams.ModBusAddr
            End If

            ' Serial scan interval is kept to 1000..100000 ms; a saved 500 becomes 1500.
            NumUpDwn_ScnInterval_Ser.Maximum = 100000
            NumUpDwn_ScnInterval_Ser.Minimum = 1000

            If connParams.ScanInterval > 100000 Or connParams.ScanInterval < 1000 Then
                NumUpDwn_ScnInterval_Ser.Value = 1500
            Else
                NumUpDwn_ScnInterval_Ser.Value = connParams.ScanInterval
            End If

            NumUpDwn_TimeOut_Ser.Maximum = 100000 ' Max variable setting 100 Seconds!!
            NumUpDwn_TimeOut_Ser.Minimum = 1000

            ' The fallback timeout, 1000, equals the minimum, so a saved 500 or 200000 both become
            ' 1000.
            If connParams.Timeout > 100000 Or connParams.Timeout < 1000 Then ' Default meter timeout!!
                NumUpDwn_TimeOut_Ser.Value = 1000
            Else
                NumUpDwn_TimeOut_Ser.Value = connParams.Timeout
            End If

            NumUpDwn_Repeat_Ser.Maximum = 255
            NumUpDwn_Repeat_Ser.Minimum = 1

            ' Repeats are kept to 1..255; a saved 0 becomes 5.
            If connParams.MaxRepeat > 255 Or connParams.MaxRepeat < 1 Then
                NumUpDwn_Repeat_Ser.Value = 5
            Else
                NumUpDwn_Repeat_Ser.Value = connParams.MaxRepeat
            End If

        Catch ex As Exception
            ' Do nothing
        End Try
    End Sub

    ''' <summary>
    ''' Fills the TCP/IP group. The port test uses whatever Minimum and Maximum NumUpDwn_MBPort
    ''' already has, not constants set here, so the 502 fallback must lie inside that range.
    ''' Interval and timeout allow a wider 100..900000 ms than serial, with 3000 as the fallback.
    ''' </summary>
    Private Sub LoadTCPIPGrpBxWithLastConn(connParams As ConnectionParameters)

        Try

            ' The address text is copied as it is, with no format check.
            TxtBx_ConMngr_MbIpAdr.Text = connParams.TCPIPAddr

            If connParams.ModBusPort > NumUpDwn_MBPort.Maximum Or connParams.ModBusPort < NumUpDwn_MBPort.Minimum Then
                NumUpDwn_MBPort.Value = 502
            Else
                NumUpDwn_MBPort.Value = connParams.ModBusPort
            End If

            NumUpDwn_DevID_Tcp.Maximum = 247
            NumUpDwn_DevID_Tcp.Minimum = 0

            If connParams.ModBusAddr > 247 Or connParams.ModBusAddr < 0 Then
                NumUpDwn_DevID_Tcp.Value = 1
            Else
                NumUpDwn_DevID_Tcp.Value = connParams.ModBusAddr
            End If

            NumUpDwn_ScnInterval_Tcp.Maximum = 900000 ' Max variable setting 15 Minutes!!
            NumUpDwn_ScnInterval_Tcp.Minimum = 100

            If connParams.ScanInterval > 900000 Or connParams.ScanInterval < 100 Then
                NumUpDwn_ScnInterval_Tcp.Value = 3000
            Else
                NumUpDwn_ScnInterval_Tcp.Value = connParams.ScanInterval
            End If

            NumUpDwn_TimeOut_Tcp.Maximum = 900000 ' Max variable setting 15 Minutes!!
            NumUpDwn_TimeOut_Tcp.Minimum = 100

            If connParams.Timeout > 900000 Or connParams.Timeout < 100 Then ' Default meter timeout!!
                NumUpDwn_TimeOut_Tcp.Value = 3000
            Else
                NumUpDwn_TimeOut_Tcp.Value = connParams.Timeout
            End If


            NumUpDwn_Repeat_Tcp.Maximum = 255
            NumUpDwn_Repeat_Tcp.Minimum = 1

            If connParams.MaxRepeat > 255 Or connParams.MaxRepeat < 1 Then ' Default meter max repeats!!
                NumUpDwn_Repeat_Tcp.Value = 5
            Else
                NumUpDwn_Repeat_Tcp.Value = connParams.MaxRepeat
            End If

            NumUpDwn_NetworkDly_Tcp.Maximum = 900000 ' Max variable setting 15 Minutes!!
            NumUpDwn_NetworkDly_Tcp.Minimum = 0

            ' Package delay may be 0; only values outside 0..900000 fall back, e.g. a saved -1
            ' becomes 500.
            If connParams.PackageDelay > 900000 Or connParams.PackageDelay < 0 Then
                NumUpDwn_NetworkDly_Tcp.Value = 500
            Else
                NumUpDwn_NetworkDly_Tcp.Value = connParams.PackageDelay
            End If

        Catch ex As Exception
            ' Do nothing
        End Try
    End Sub

    ''' <summary>
    ''' Fills the USB group with the same ID, interval and repeat rules as serial. The timeout cap
    ''' here is 10000 instead of 100000, so a saved 20000 becomes 1000 here but would be kept on
    ''' serial.
    ''' </summary>
    Private Sub LoadUSBGrpBxWithLastConn(connParams As ConnectionParameters)

        Try
            NumUpDwn_DevID_Usb.Maximum = 247
            NumUpDwn_DevID_Usb.Minimum = 0

            If connParams.ModBusAddr > 247 Or connParams.ModBusAddr < 0 Then
                NumUpDwn_DevID_Usb.Value = 1
            Else
                NumUpDwn_DevID_Usb.Value = connParams.ModBusAddr
            End If

            NumUpDwn_ScnInterval_Usb.Maximum = 100000
            NumUpDwn_ScnInterval_Usb.Minimum = 1000

            If connParams.ScanInterval > 100000 Or connParams.ScanInterval < 1000 Then
                NumUpDwn_ScnInterval_Usb.Value = 1500
            Else
                NumUpDwn_ScnInterval_Usb.Value = connParams.ScanInterval
            End If

            NumUpDwn_TimeOut_Usb.Maximum = 10000 ' Max variable setting 10 Seconds!!
            NumUpDwn_TimeOut_Usb.Minimum = 1000

            If connParams.Timeout > 10000 Or connParams.Timeout < 1000 Then ' Default meter timeout!!
                NumUpDwn_TimeOut_Usb.Value = 1000
            Else
                NumUpDwn_TimeOut_Usb.Value = connParams.Timeout
            End If

            NumUpDwn_Repeat_Usb.Maximum = 255
            NumUpDwn_Repeat_Usb.Minimum = 1

            If connParams.MaxRepeat > 255 Or connParams.MaxRepeat < 1 Then
                NumUpDwn_Repeat_Usb.Value = 5
            Else
                NumUpDwn_Repeat_Usb.Value = connParams.MaxRepeat
            End If

        Catch ex As Exception
            ' Do nothing
        End Try
    End Sub

    ''' <summary>
    ''' SCADA keeps only the device ID from the saved connection, using the same 0..247 rule with
    ''' fallback 1.
    ''' </summary>
    Private Sub LoadScadaGrpBxWithLastConn(connParams As ConnectionParameters)

        Try
            NmUpDown_DevID_Scada.Maximum = 247
            NmUpDown_DevID_Scada.Minimum = 0

            If connParams.ModBusAddr > 247 Or connParams.ModBusAddr < 0 Then
                NmUpDown_DevID_Scada.Value = 1
            Else
                NmUpDown_DevID_Scada.Value = connParams.ModBusAddr
            End If

        Catch ex As Exception
            ' Do nothing
        End Try
    End Sub
    ''' <summary>
    ''' Web SCADA copies the unique ID and host text unchecked. It then writes the same Modbus
    ''' address into both NumericUpDown2 and NmUpDown_DevID_Scada, so the SCADA group also shows the
    ''' web SCADA address.
    ''' </summary>
    Private Sub LoadWebScadaGrpBxWithLastConn(connParams As ConnectionParameters)
        Try
            Txt_ScadaUniqID.Text = connParams.uniqIDText

            Txt_ScadaIPAddr.Text = connParams.IPAdrrHostName
            NumericUpDown2.Maximum = 247
            NumericUpDown2.Minimum = 0

            If connParams.ModBusAddr > 247 Or connParams.ModBusAddr < 0 Then
                NumericUpDown2.Value = 1
            Else
                NumericUpDown2.Value = connParams.ModBusAddr
            End If
            NmUpDown_DevID_Scada.Maximum = 247
            NmUpDown_DevID_Scada.Minimum = 0

            If connParams.ModBusAddr > 247 Or connParams.ModBusAddr < 0 Then
                NmUpDown_DevID_Scada.Value = 1
            Else
                NmUpDown_DevID_Scada.Value = connParams.ModBusAddr
            End If


        Catch ex As Exception
            ' Do nothing
        End Try
    End Sub


#End Region

#Region "Select list Enable Disable"


    ''' <summary>
    ''' Maps a type code to its radio button. When this changes the button's state, that button's
    ''' CheckedChanged handler runs and sets ConnectionType and the enabling. Code 2 picks SCADA
    ''' when isScdOrWebScd is 0 and web SCADA when it is 1; any other flag, and any code outside
    ''' 1..4, checks nothing. Web SCADA is reached only through code 2 here, not code 5.
    ''' </summary>
    Private Sub CheckGrpBxWithConnType(ByVal intIdxConTyp As Integer, ByVal isScdOrWebScd As Integer)
        Try
            Select Case intIdxConTyp
                Case 1
                    RdBtn_Network.Checked = True
                Case 2
                    If isScdOrWebScd = 0 Then
                        RdBtn_Scada.Checked = True
                    ElseIf isScdOrWebScd = 1 Then
                        RdBtn_WebScada.Checked = True
                    End If
                Case 3
                    RdBtn_Usb.Checked = True
                Case 4
                    RdBtn_Serial.Checked = True
            End Select

        Catch ex As Exception
            ' Do nothing
        End Try
    End Sub


#End Region

#Region "Add Connections to the DtGrid"

    ''' <summary>
    ''' Rebuilds the grid from scratch, one row per name in list order, with the name in the first
    ''' cell. An empty list leaves the grid empty. A Nothing list fails on Count after the clear,
    ''' and the swallowed exception leaves an empty grid.
    ''' </summary>
    Private Sub FillConnDtGrid(ByVal listStr As List(Of String))

        Try
            Dim i As Integer
            Dim rowAddIdx As Integer

            DtGridVw_ConnList.Rows.Clear()

            For i = 0 To listStr.Count - 1
                rowAddIdx = DtGridVw_ConnList.Rows.Add()
                DtGridVw_ConnList.Rows(rowAddIdx).Cells(0).Value = listStr(i)
            Next

        Catch ex As Exception
            ' Do nothing
        End Try
    End Sub

#End Region


#Region "Initialising Frm Variables"

    ''' <summary>
    ''' Codes outside 1..5 change nothing.
    ''' </summary>
    Public Sub InitFrmVars()
        Select Case _ConnectionStructure.ConnectionType
            Case 4
                InitSrlFrmVars()
            Case 1
                InitTcpFrmVars()
            Case 3
                InitUsbFrmVars()
            Case 2
                InitScadaFromVariables()
            Case 5
                InitWebScadaFrmVars()
        End Select
    End Sub

    ''' <summary>
    ''' Serial setup. The enabling and port refresh run only while not connected; the range checks
    ''' always run. Unlike the load method, the refresh selects the first port and drops any port
    ''' chosen before.
    ''' </summary>
    Private Sub InitSrlFrmVars()

        Dim val As String()

        If Not MBVariable.ConnectStatus Then

            Btn_Connect.Enabled = True
            btn_Return.Enabled = True
            Btn_Disconnect.Enabled = False

            RdBtn_Network.Enabled = True ' TCPIP Connections
            RdBtn_Usb.Enabled = True        ' USB Connections
            GrpBx_Con_List.Enabled = True

            'Populate the ports in system to list!!
            CmbBx_ComPort.DataSource = SerialPort.GetPortNames

            val = SerialPort.GetPortNames

            Try
                If val.Length > 0 Then
                    CmbBx_ComPort.SelectedIndex = 0
                End If
            Catch ex As Exception
                ' Do nothing
            End Try
        End If


        NumUpDwn_DevID_Ser.Maximum = 247
        NumUpDwn_DevID_Ser.Minimum = 0

        If NumUpDwn_DevID_Ser.Value > 247 Or NumUpDwn_DevID_Ser.Value < 0 Then
            NumUpDwn_DevID_Ser.Value = 1
        End If

        NumUpDwn_ScnInterval_Ser.Maximum = 100000
        NumUpDwn_ScnInterval_Ser.Minimum = 1000

        If NumUpDwn_ScnInterval_Ser.Value > 100000 Or NumUpDwn_ScnInterval_Ser.Value < 1000 Then
            NumUpDwn_ScnInterval_Ser.Value = 1500
        End If

        NumUpDwn_TimeOut_Ser.Maximum = 100000 ' Max variable setting 100 Seconds!!
        NumUpDwn_TimeOut_Ser.Minimum = 1000

        If NumUpDwn_TimeOut_Ser.Value > 100000 Or NumUpDwn_TimeOut_Ser.Value < 1000 Then ' Default meter timeout!!
            NumUpDwn_TimeOut_Ser.Value = 1000
        End If

        NumUpDwn_Repeat_Ser.Maximum = 255
        NumUpDwn_Repeat_Ser.Minimum = 1

        If NumUpDwn_Repeat_Ser.Value > 255 Or NumUpDwn_Repeat_Ser.Value < 1 Then ' Default meter max repeats!!
            NumUpDwn_Repeat_Ser.Value = 5
        End If


        ' Baud and parity are defaulted only when nothing is selected, so a choice made earlier
        ' survives re-initialisation.
        If CmbBx_Baud.SelectedIndex = -1 Then
            CmbBx_Baud.SelectedIndex = 2
        End If

        If CmbBx_Parity.SelectedIndex = -1 Then
            CmbBx_Parity.SelectedIndex = 0
        End If

    End Sub

    ''' <summary>
    ''' TCP/IP setup re-enables the buttons, the other kinds and the list only while disconnected,
    ''' but it sets ranges and defaults in both states.
    ''' </summary>
    Private Sub InitTcpFrmVars()

        If Not MBVariable.ConnectStatus Then

            Btn_Connect.Enabled = True
            btn_Return.Enabled = True
            Btn_Disconnect.Enabled = False

            RdBtn_Serial.Enabled = True
            RdBtn_Usb.Enabled = True
            GrpBx_Con_List.Enabled = True

        End If

        NumUpDwn_DevID_Tcp.Maximum = 247
        NumUpDwn_DevID_Tcp.Minimum = 0

        If NumUpDwn_DevID_Tcp.Value > 247 Or NumUpDwn_DevID_Tcp.Value < 0 Then
            NumUpDwn_DevID_Tcp.Value = 1
        End If


        NumUpDwn_ScnInterval_Tcp.Maximum = 900000 ' Max variable setting 15 Minutes!!
        NumUpDwn_ScnInterval_Tcp.Minimum = 100

        If NumUpDwn_ScnInterval_Tcp.Value > 900000 Or NumUpDwn_ScnInterval_Tcp.Value < 100 Then
            NumUpDwn_ScnInterval_Tcp.Value = 3000
        End If

        NumUpDwn_TimeOut_Tcp.Maximum = 900000 ' Max variable setting 15 Minutes!!
        NumUpDwn_TimeOut_Tcp.Minimum = 100

        If NumUpDwn_TimeOut_Tcp.Value > 900000 Or NumUpDwn_TimeOut_Tcp.Value < 100 Then ' Default meter timeout!!
            NumUpDwn_TimeOut_Tcp.Value = 3000
        End If


        NumUpDwn_Repeat_Tcp.Maximum = 255
        NumUpDwn_Repeat_Tcp.Minimum = 1

        If NumUpDwn_Repeat_Tcp.Value > 255 Or NumUpDwn_Repeat_Tcp.Value < 1 Then ' Default meter max repeats!!
            NumUpDwn_Repeat_Tcp.Value = 5
        End If

        NumUpDwn_NetworkDly_Tcp.Maximum = 900000 ' Max variable setting 15 Minutes!!
        NumUpDwn_NetworkDly_Tcp.Minimum = 0

        If NumUpDwn_NetworkDly_Tcp.Value > 900000 Or NumUpDwn_NetworkDly_Tcp.Value < 0 Then
            NumUpDwn_NetworkDly_Tcp.Value = 500 'Default network delay is 500 milli Seconds!!
        End If


    End Sub

    ''' <summary>
    ''' Unlike serial and TCP/IP, the range setup sits inside the disconnected branch. While
    ''' connected, the USB controls keep whatever ranges they had.
    ''' </summary>
    Private Sub InitUsbFrmVars()

        If Not MBVariable.ConnectStatus Then

            Btn_Connect.Enabled = True
            btn_Return.Enabled = True
            Btn_Disconnect.Enabled = False

            RdBtn_Serial.Enabled = True
            RdBtn_Network.Enabled = True
            GrpBx_Con_List.Enabled = True

            NumUpDwn_DevID_Usb.Maximum = 247
            NumUpDwn_DevID_Usb.Minimum = 0

            If NumUpDwn_DevID_Usb.Value > 247 Or NumUpDwn_DevID_Usb.Value < 0 Then
                NumUpDwn_DevID_Usb.Value = 1
            End If

            NumUpDwn_ScnInterval_Usb.Maximum = 100000
            NumUpDwn_ScnInterval_Usb.Minimum = 1000

            If NumUpDwn_ScnInterval_Usb.Value > 100000 Or NumUpDwn_ScnInterval_Usb.Value < 1000 Then
                NumUpDwn_ScnInterval_Usb.Value = 1500
            End If

            NumUpDwn_TimeOut_Usb.Maximum = 10000 ' Max variable setting 10 Seconds!!
            NumUpDwn_TimeOut_Usb.Minimum = 1000

            If NumUpDwn_TimeOut_Usb.Value > 10000 Or NumUpDwn_TimeOut_Usb.Value < 1000 Then ' Default meter timeout!!
                NumUpDwn_TimeOut_Usb.Value = 1000
            End If


            NumUpDwn_Repeat_Usb.Maximum = 255
            NumUpDwn_Repeat_Usb.Minimum = 1

            If NumUpDwn_Repeat_Usb.Value > 255 Or NumUpDwn_Repeat_Usb.Value < 1 Then ' Default meter max repeats!!
                NumUpDwn_Repeat_Usb.Value = 5
            End If


        End If

    End Sub

    ''' <summary>
    ''' SCADA loads the interval control from the stored Scada_TimeOut setting and the host from
    ''' Scada_Ip. A stored value outside 1000..100000 throws on assignment. The exception is
    ''' swallowed before the IP line runs, so the IP box keeps its old text.
    ''' </summary>
    Private Sub InitScadaFromVariables()
        Try

            NumUpDwn_ScanInterval_Scada.Minimum = 1000
            NumUpDwn_ScanInterval_Scada.Maximum = 100000

            NumUpDwn_ScanInterval_Scada.Value = My.Settings.Scada_TimeOut
            Txt_ScadaIPAddr.Text = My.Settings.Scada_Ip

        Catch ex As Exception
            ' Do nothing
        End Try
    End Sub

    ''' <summary>
    ''' Web SCADA setup touches only enabling, and only while disconnected; it sets no value ranges.
    ''' </summary>
    Private Sub InitWebScadaFrmVars()
        Try
            If Not MBVariable.ConnectStatus Then

                Btn_Connect.Enabled = True
                btn_Return.Enabled = True
                Btn_Disconnect.Enabled = False

                RdBtn_Serial.Enabled = True
                RdBtn_Usb.Enabled = True
                RdBtn_Network.Enabled = True
                RdBtn_Scada.Enabled = True
                GrpBx_Con_List.Enabled = True

            End If

        Catch ex As Exception
            ' Do nothing
        End Try
    End Sub

#End Region

#Region "Form Controlling Eventes"

    ''' <summary>
    ''' CheckedChanged fires both when the button is checked and when it is unchecked. Only the
    ''' checked case sets the code, runs serial setup and enables the group. The calls below run in
    ''' both cases, so Connect and the list are re-enabled whenever any port exists, even as serial
    ''' is being left.
    ''' </summary>
    Private Sub RdBtn_Serial_CheckedChanged(sender As Object, e As EventArgs) Handles RdBtn_Serial.CheckedChanged
        If RdBtn_Serial.Checked Then
            _ConnectionStructure.ConnectionType = 4

            InitSrlFrmVars()

            GrpBx_Serail.Enabled = True
        End If
        SetSelectEnable()
        ' Non-SCADA kinds leave the cancel box enabled and unchecked. Btn_Connect_Click turns that
        ' into CancelMonitoring = True.
        ScadaCancel_CheckState(True, False)
        If SerialPort.GetPortNames.Length > 0 Then
            Btn_Connect.Enabled = True
            GrpBx_Con_List.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Only the type code is set here; InitTcpFrmVars is not called by this handler.
    ''' </summary>
    Private Sub RdBtn_Network_CheckedChanged(sender As Object, e As EventArgs) Handles RdBtn_Network.CheckedChanged
        If RdBtn_Network.Checked Then
            _ConnectionStructure.ConnectionType = 1
        End If
        SetSelectEnable()
        ScadaCancel_CheckState(True, False)
    End Sub

    Private Sub RdBtn_Usb_CheckedChanged(sender As Object, e As EventArgs) Handles RdBtn_Usb.CheckedChanged
        If RdBtn_Usb.Checked Then
            _ConnectionStructure.ConnectionType = 3
        End If
        SetSelectEnable()
        ScadaCancel_CheckState(True, False)
    End Sub

    ''' <summary>
    ''' SCADA and web SCADA check the cancel box by default, which Btn_Connect_Click turns into
    ''' CancelMonitoring = False.
    ''' </summary>
    Private Sub RdBtn_Scada_CheckedChanged(sender As Object, e As EventArgs) Handles RdBtn_Scada.CheckedChanged
        If RdBtn_Scada.Checked Then
            _ConnectionStructure.ConnectionType = 2
        End If
        SetSelectEnable()
        ScadaCancel_CheckState(True, True)
    End Sub
    Private Sub RdBtn_WebScada_CheckedChanged(sender As Object, e As EventArgs) Handles RdBtn_WebScada.CheckedChanged
        If RdBtn_WebScada.Checked Then
            _ConnectionStructure.ConnectionType = 5
        End If
        SetSelectEnable()
        ScadaCancel_CheckState(True, True)
    End Sub

#End Region

#Region "Connection Controlling Events"

    ''' <summary>
    ''' The web SCADA flag is captured from the radio button so that SaveLastConn can tell code 5
    ''' apart. Only the SCADA branches catch exceptions. They show the message and Return, so a
    ''' failed SCADA start is neither saved nor listed. Exceptions from the serial, TCP/IP and USB
    ''' branches are not caught here.
    ''' </summary>
    Private Sub Btn_Connect_Click(sender As Object, e As EventArgs) Handles Btn_Connect.Click
        Dim isWebScada As Boolean
        isWebScada = False

        If RdBtn_WebScada.Checked = True Then
            isWebScada = True
        End If

        ' The mapping is inverted: a checked box means monitoring is not cancelled.
        If ChckBox_ScadaCancel.Checked = True Then
            _ConnectionStructure.CancelMonitoring = False
        Else
            _ConnectionStructure.CancelMonitoring = True
        End If

        Select Case _ConnectionStructure.ConnectionType
            Case 4
                SerPortConnect()
            Case 1
                TcpIpConnect()
            Case 3
                UsbConnect()
            Case 2
                Try
                    Scada_Connect()

                Catch ex As Exception
                    '  Could not load file or assembly 'System.Management, unable to launch Scada file!!
                    System.Windows.Forms.MessageBox.Show(ex.Message)
                    Return
                End Try
            Case 5
                Try
                    Scada_Connect()

                Catch ex As Exception
                    '  Could not load file or assembly 'System.Management, unable to launch Scada file!!
                    System.Windows.Forms.MessageBox.Show(ex.Message)
                    Return
                End Try
        End Select

        ' This is reached after any non-SCADA dispatch, and also when the type code matches no
        ' case. The save runs before the grid refill, so the refreshed name list is read after the
        ' save.
        SaveLastConn(_ConnectionStructure, isWebScada)
        FillConnDtGrid(GetConnNameList)
        CreateShowForms()
    End Sub

    ''' <summary>
    ''' Each of the five codes has its own close routine. Any other code closes nothing, although
    ''' polling is still stopped. This handler does not change the enabling of any control.
    ''' </summary>
    Private Sub Btn_Disconnect_Click(sender As Object, e As EventArgs) Handles Btn_Disconnect.Click

        ' Polling stops before the link is closed, so the timer starts no further read during the
        ' close. A window that never handed its timer to the module leaves it Nothing.
        If PollingTimer IsNot Nothing AndAlso PollingTimer.Enabled Then
            PollingTimer.Stop()
            PollingTimer.Enabled = False
        End If

        Select Case _ConnectionStructure.ConnectionType
            Case 4
                SerPortClosing()
            Case 1
                TcpIpClosing()
            Case 3
                UsbClosing()
            Case 2
                ScadaConnection_Close()
            Case 5
                WebScadaConnection_Close()
        End Select

    End Sub

#End Region

#Region "Other Events"

    ''' <summary>
    ''' State sets whether the user can change the box, and Val sets its tick. Btn_Connect_Click
    ''' later reads that tick to set CancelMonitoring.
    ''' </summary>
    Private Sub ScadaCancel_CheckState(ByVal State As Boolean, ByVal Val As Boolean)
        Me.ChckBox_ScadaCancel.Enabled = State
        Me.ChckBox_ScadaCancel.Checked = Val
    End Sub
#End Region


End Class
End Namespace
