' Sets up the connection form: it puts translated captions on every control, shows the settings
' group for the chosen connection type, and fills it from the last saved connection when the form
' loads. On close it copies the active group's Modbus values into shared variables and saves every
' settings group. The load handler runs in a fixed order: captions first, then the radio button
' restored from user settings, then InitFrmVars, then the shared status-strip references, and last
' the saved-connection lookup that fills the fields. The form shares state with the rest of the
' program through module-level variables such as AllLoopEnable, MBSlvAddrVar and the State*
' controls.
Imports System.Threading
Imports System.Text.RegularExpressions
Imports System.IO.Ports
Imports System.Net.WebRequestMethods
Imports System.Net.Mail
Imports D9001D.MBVariable

Namespace D9001D
Partial Public Class frmMainConnection
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so event handlers elsewhere in the class can attach to it with Handles
    ''' clauses; its caption is set in ChangeComponentLanguage.
    ''' </summary>
    Public WithEvents RdBtn_WebScada As System.Windows.Forms.RadioButton

    ''' <summary>
    ''' Looks up each caption in languageDict by a fixed key, and adds " :" to field labels but not
    ''' to unit labels. Keys are shared across groups, so the serial, TCP/IP, USB and Scada groups
    ''' all show the same text for DeviceAddress, ScanInterval and ms.
    ''' </summary>
    Private Sub ChangeComponentLanguage()

        Try

            ChckBox_ScadaCancel.Text = languageDict.Item("CancelScadaData")
            RdBtn_Serial.Text = languageDict.Item("SerialPort")
            RdBtn_Network.Text = languageDict.Item("TCP/IP")
            RdBtn_Usb.Text = languageDict.Item("USB")
            RdBtn_Scada.Text = languageDict.Item("StaticScada")
            RdBtn_WebScada.Text = languageDict.Item("RainbowScada")
            Btn_Connect.Text = languageDict.Item("Connect")
            Btn_Disconnect.Text = languageDict.Item("Disconnect")
            btn_Return.Text = languageDict.Item("WorkOffline")
            Btn_SaveConnInfo.Text = languageDict.Item("SaveConn")

            'Serial Group
            GrpBx_Serail.Text = languageDict.Item("SerialPort")
            Lbl_ComPort.Text = languageDict.Item("ComPort") & " :"
            Lbl_Baud.Text = languageDict.Item("BaudRate") & " :"
            Lbl_Parity.Text = languageDict.Item("Parity") & " :"
            ChckBx_DTR.Text = languageDict.Item("DTR")
            ChckBx_RTS.Text = languageDict.Item("RTS")

            ' Parity entries are replaced by index, so the combo must already hold at least three
            ' items in None, Odd, Even order. Fewer items throw here and skip every caption after
            ' this point.
            CmbBx_Parity.Items(0) = languageDict.Item("None")
            CmbBx_Parity.Items(1) = languageDict.Item("Odd")
            CmbBx_Parity.Items(2) = languageDict.Item("Even")

            Lbl_DevID_Ser.Text = languageDict.Item("DeviceAddress") & " :"
            Lbl_ScnInterval_Ser.Text = languageDict.Item("ScanInterval") & " :"
            Lbl_TimeOut_Ser.Text = languageDict.Item("Timeout") & " :"
            Lbl_Repeat_Ser.Text = languageDict.Item("NumberofRepeat") & " :"
            Lbl_ms1_Ser.Text = languageDict.Item("ms")
            Lbl_ms2_Ser.Text = languageDict.Item("ms")

            'Network Group
            GrpBx_Network.Text = languageDict.Item("TCP/IP")
            Lbl_IPAddr.Text = languageDict.Item("IPAddress") & " :"
            Lbl_MBPort.Text = languageDict.Item("ModbusPort") & " :"
            Lbl_DevID_Tcp.Text = languageDict.Item("DeviceAddress") & " :"
            Lbl_ScnInterval_Tcp.Text = languageDict.Item("ScanInterval") & " :"
            Lbl_TimeOut_Tcp.Text = languageDict.Item("Timeout") & " :"
            Lbl_Repeat_Tcp.Text = languageDict.Item("NumberofRepeat") & " :"
            Lbl_NetworkDly_Tcp.Text = languageDict.Item("NetworkPacketDelay") & " :"
            Lbl_ms1_Tcp.Text = languageDict.Item("ms")
            Lbl_ms2_Tcp.Text = languageDict.Item("ms")
            Lbl_ms3_Tcp.Text = languageDict.Item("ms")

            'Usb Group
            GrpBx_Usb.Text = languageDict.Item("USB")
            Lbl_DevID_Usb.Text = languageDict.Item("DeviceAddress") & " :"
            Lbl_ScnInterval_Usb.Text = languageDict.Item("ScanInterval") & " :"
            Lbl_TimeOut_Usb.Text = languageDict.Item("Timeout") & " :"
            Lbl_Repeat_Usb.Text = languageDict.Item("NumberofRepeat") & " :"
            Lbl_PcktDly_Usb.Text = languageDict.Item("UsbPacketDelay") & " :"
            Lbl_ms1_Usb.Text = languageDict.Item("ms")
            Lbl_ms2_Usb.Text = languageDict.Item("ms")
            Lbl_ms3_Usb.Text = languageDict.Item("ms")

            'Scada Group
            GrpBx_Scada.Text = languageDict.Item("StaticScada")
            ' Label6, Label7 and Label3 belong to the static Scada group; Label8 to Label12 and
            ' Label1 below belong to the web Scada group.
            Label7.Text = languageDict.Item("DeviceAddress") & " :"
            Label6.Text = languageDict.Item("ScanInterval") & " :"
            Label3.Text = languageDict.Item("ms")


            GrpBx_ScadaWeb.Text = languageDict.Item("RainbowScada")
            Label8.Text = languageDict.Item("UniqueID") & " :"
            Label9.Text = languageDict.Item("URL") & " :"
            Label10.Text = languageDict.Item("ms")
            Label11.Text = languageDict.Item("ScanInterval") & " :"
            Label12.Text = languageDict.Item("DeviceAddress") & " :"
            Label1.Text = languageDict.Item("ModbusPort") & " :"


            ' Resets the connection status text to the not-connected caption whenever captions are
            ' reapplied, whatever the real connection state is.
            TlStrpStsLbl_ConStatus.Text = languageDict.Item("NoConnection")
            ToolStripStatusLabel1.Text = languageDict.Item("State")


        Catch ex As Exception
            ' Errors are reported only when DebugMode is set. Otherwise the failure is silent and
            ' the controls after the failing key keep their previous text.
            If DebugMode Then MessageBox.Show("frmMainConnection/ChangeComponentLanguage()" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Shows exactly one group box for each connection type, except WEBSCADA, which also keeps the
    ''' static Scada group visible. A type not listed leaves visibility unchanged.
    ''' </summary>
    Sub SetSelectEnable()
        Select Case _ConnectionStructure.ConnectionType
            Case ConnectionTypes.SERIAL
                GrpBx_Serail.Visible = True
                GrpBx_Network.Visible = False
                GrpBx_Usb.Visible = False
                GrpBx_Scada.Visible = False
                GrpBx_ScadaWeb.Visible = False
            Case ConnectionTypes.TCPIP
                GrpBx_Network.Visible = True
                GrpBx_Serail.Visible = False
                GrpBx_Usb.Visible = False
                GrpBx_Scada.Visible = False
                GrpBx_ScadaWeb.Visible = False
            Case ConnectionTypes.USB
                GrpBx_Usb.Visible = True
                GrpBx_Serail.Visible = False
                GrpBx_Network.Visible = False
                GrpBx_Scada.Visible = False
                GrpBx_ScadaWeb.Visible = False
            Case ConnectionTypes.SCADA
                GrpBx_Usb.Visible = False
                GrpBx_Serail.Visible = False
                GrpBx_Network.Visible = False
                GrpBx_Scada.Visible = True
                GrpBx_ScadaWeb.Visible = False
            Case ConnectionTypes.WEBSCADA
                GrpBx_Usb.Visible = False
                GrpBx_Serail.Visible = False
                GrpBx_Network.Visible = False
                GrpBx_Scada.Visible = True
                GrpBx_ScadaWeb.Visible = True
        End Select
    End Sub

    ''' <summary>
    ''' Clears AllLoopEnable first so running loops can see the form is closing. It then copies
    ''' device address, repeat count and scan interval from the active group into the shared Modbus
    ''' variables. WEBSCADA has no case here, so for it the shared variables keep their earlier
    ''' values.
    ''' </summary>
    Private Sub ConFrm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        AllLoopEnable = False

        Select Case _ConnectionStructure.ConnectionType
            Case ConnectionTypes.SERIAL
                MBSlvAddrVar = NumUpDwn_DevID_Ser.Value
                MBRqstRptVar = NumUpDwn_Repeat_Ser.Value
                MBPollTimeVar = NumUpDwn_ScnInterval_Ser.Value

            Case ConnectionTypes.TCPIP
                MBTcpAddrStr = TxtBx_ConMngr_MbIpAdr.Text
                MBSlvAddrVar = NumUpDwn_DevID_Tcp.Value
                MBRqstRptVar = NumUpDwn_Repeat_Tcp.Value
                MBPollTimeVar = NumUpDwn_ScnInterval_Tcp.Value

            Case ConnectionTypes.USB
                MBSlvAddrVar = NumUpDwn_DevID_Usb.Value
                MBRqstRptVar = NumUpDwn_Repeat_Usb.Value
                MBPollTimeVar = NumUpDwn_ScnInterval_Usb.Value

            Case ConnectionTypes.SCADA
                ' The Scada group has no address or repeat fields, so the loopback address and a
                ' fixed repeat count of 5 are used instead.
                MBTcpAddrStr = "127.0.0.1"
                MBSlvAddrVar = NmUpDown_DevID_Scada.Value
                MBRqstRptVar = 5
                MBPollTimeVar = NumUpDwn_ScanInterval_Scada.Value
        End Select

        ' All four groups are saved no matter which type is active, so edits in hidden groups are
        ' kept too.
        SaveSerSettings()
        SaveTcpSettings()
        SaveUsbSettings()
        SaveScadaSettings()
    End Sub

    ''' <summary>
    ''' Any exception stops the remaining load steps. It is always reported in a message box, so the
    ''' user is told when the form opens half set up.
    ''' </summary>
    Private Sub ConFrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Captions are set before anything else so every later step, and any error dialog, works
        ' on already translated controls.
        Try

            ChangeComponentLanguage()
            GetSwVersion()

            ' Stored values 0 to 4 map to serial, TCP/IP, USB, Scada and web Scada. Any other
            ' value checks no radio button.
            Select Case My.Settings.ConType_UsrSet
                Case 0
                    RdBtn_Serial.Checked = True
                Case 1
                    RdBtn_Network.Checked = True
                Case 2
                    RdBtn_Usb.Checked = True
                Case 3
                    RdBtn_Scada.Checked = True
                Case 4
                    RdBtn_WebScada.Checked = True
            End Select

            ' Runs after the radio button is restored, so any checked-changed handling has already
            ' happened by the time form variables are initialised.
            InitFrmVars()

            ' ----- Global variables
            PrgStsLedImg = New Bitmap(5) {My.Resources.GrnLedGrnOff,
                                          My.Resources.GrnLedGrnOn,
                                          My.Resources.YlwLedYlwOff,
                                          My.Resources.YlwLedYlwOn,
                                          My.Resources.RedLedRedOff,
                                          My.Resources.RedLedRedOn}

            ' Publishes the status-strip items into shared variables so code outside this form can
            ' update the data, status, TX/RX and progress indicators.
            StateDataReady = TlStrp_DataState
            StateDataReady = TlStrp_DataState
            StateLabel = TlStrp_Status
            StateLedTx = TlStrp_TX
            StateLedRx = TlStrp_RX
            StateProgress = TlStrp_Progress

            CnctTypImg = New Bitmap(2) {My.Resources.ComCnct,
                                        My.Resources.TcpCnct,
                                        My.Resources.UsbCnct}
            ' Index 0 asks for the first saved connection. When the call returns true,
            ' _ConnectionStructure holds its values and the matching group is filled from it.
            Dim answ = LoadClickedConn(_ConnectionStructure, 0)

            If answ Then
                Select Case _ConnectionStructure.ConnectionType
                    Case ConnectionTypes.SERIAL
                        LoadSerialGrpBxWithLastConn(_ConnectionStructure)
                    Case ConnectionTypes.TCPIP
                        LoadTCPIPGrpBxWithLastConn(_ConnectionStructure)
                    Case ConnectionTypes.USB
                        LoadUSBGrpBxWithLastConn(_ConnectionStructure)
                    Case ConnectionTypes.SCADA
                        ' A SCADA connection is split by SCDorWEBSCD: 0 fills the static group, 1
                        ' fills the web group, and any other value fills neither.
                        If _ConnectionStructure.SCDorWEBSCD = 0 Then
                            LoadScadaGrpBxWithLastConn(_ConnectionStructure)

                        ElseIf _ConnectionStructure.SCDorWEBSCD = 1 Then
                            LoadWebScadaGrpBxWithLastConn(_ConnectionStructure)



                        End If
                End Select
            End If

            ' Runs even when no saved connection was loaded, so the visible group always follows
            ' whatever type _ConnectionStructure holds at this point.
            CheckGrpBxWithConnType(_ConnectionStructure.ConnectionType, _ConnectionStructure.SCDorWEBSCD)
            ' Fills the grid with the names of all saved connections so the user can pick one.
            FillConnDtGrid(GetConnNameList())


            ' The device files are synced only when the internet check passes. A failure during
            ' sync is caught below and reported, but it comes after all form setup has finished.
            If checkInternetConnection() = True Then
                syncLocalAllDevicesFileWithServer()
                syncLocalUpdatedDevicesFileWithServer()
            End If


        Catch ex As Exception
            MessageBox.Show("frmMainConnection/ConFrm_Load()" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
End Namespace
