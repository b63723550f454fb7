' Holds the state of the main configuration window (timers, request and polling flags, test
' counters, fixed-size byte buffers for network, server, relay and identity settings, and alarm
' texts) together with its construction, load, close and dispose handling. The constructor keeps
' events off while the designer runs, and Main_Load turns them on only after pages, images and
' input flags are set up. In offline mode Main_Load fills the pages and starts the polling timer.
' Otherwise it connects remotely and reads the test status. The same PollingTimer instance is
' handed to MainControlModule, and the status-strip controls are published to MBVariable for
' shared code to update.
Imports System.Threading
Imports System.Threading.Thread
Imports System.Convert
Imports System.BitConverter
Imports System.IO.Ports
Imports MB_LIBRARY3.Module1
Imports D9001D.D9001_DKM400_ScadaData
Imports D9001D.MainControlModule
Imports D9001D.CommandDefinitions
Imports D9001D.ProgramStatus
Imports D9001D.MBVariable
Imports System.Math
Imports System.Windows.Forms.DataVisualization.Charting

Namespace D9001D
Partial Public Class MainFrm_DKM450
    Inherits System.Windows.Forms.Form

#Region "Controls"
#End Region

#Region "DEFINES"
    ''' <summary>
    ''' Stopped in the Disposed handler; as a WithEvents field its Tick handlers can be attached
    ''' with Handles clauses.
    ''' </summary>
    Public WithEvents DelayTimer As System.Windows.Forms.Timer = New System.Windows.Forms.Timer
    Public Property DelayCount As Integer = 0
    ''' <summary>
    ''' Main_Load gives this same instance to MainControlModule.PollingTimer, so starting or
    ''' stopping it there affects this form's timer too.
    ''' </summary>
    Public WithEvents PollingTimer As System.Windows.Forms.Timer = New System.Windows.Forms.Timer
    Public Property PollCancel As Boolean = False
    Public Property PollStatus As Boolean = False
    Public Property RequestPending As Boolean = False
    Public Property RequestType As Integer = 0
    Public Property ScanModeActive As Boolean = False

    Public Property CnfgPrmPathStr As String = ""
    ''' <summary>
    ''' Five names at indexes 0 to 4; the order is fixed by this initializer.
    ''' </summary>
    Public Property DeviceTypNm As String() = {"Dx00",
                                                "D700",
                                                "D500",
                                                "D300",
                                                "D100"
                                               }
#End Region

#Region "Temp variables"
    Public Property btnClckInputFlagsIdx As Integer = 0
#End Region

#Region "Global Input Flags"
    Public Property GlobalInputFlagState As Integer = 0
    Public Const CURRENT_FLAG_00 As UInt16 = 160         'register that holds the input flags
    Public Property FirstTimeDataReady As Boolean = False
    Public Property ReadSequenceSuccesfullyDone As Boolean = False
    Public Property bool_ScadaDataCancel As Boolean = False

#End Region

#Region "Global Output Flags"
    ''' <summary>
    ''' Starts as an empty list, never Nothing, so callers can add without a null check.
    ''' </summary>
    Public Property AlarmsStringForOutPuts As List(Of String) = New List(Of String)
    Public Property isOverScada As Boolean = False
    Public Property isGSMOverScada As Boolean = False
#End Region

#Region "Communication Values"
    ''' <summary>
    ''' DeviceComValues and NewComValues are two separate CommSettings objects, so changing one does
    ''' not change the other.
    ''' </summary>
    Public Property DeviceComValues As CommSettings = New CommSettings()
    Public Property NewComValues As CommSettings = New CommSettings()
#End Region

#Region "Alarms"
    ''' <summary>
    ''' Nine texts at indexes 0 to 8; the order is fixed by this initializer.
    ''' </summary>
    Public Property strD10_Alarm As String() = {"High alternator voltage",
                                                "High excitation current",
                                                "Input Voltage",
                                                "Low Frequency",
                                                "High alternator current",
                                                "Cihaz temperature sensor error",
                                                "Device high temperature",
                                                "Alternator temperature sensor error",
                                                "Alternator high temperature"}
#End Region

#Region "Checkboxes și InputFlags / OutputFlags / ReadInputStatus / ReadOutputStatus"

#End Region

#Region "Checkboxes for TestPage"
    ''' <summary>
    ''' In VB the number in New Byte(16) {} is the upper bound, so each of these buffers holds 17
    ''' bytes, indexes 0 to 16.
    ''' </summary>
    Public Property Modem1 As Byte() = New Byte(16) {}
    Public Property Modem2 As Byte() = New Byte(16) {}
    Public Property Rs485_1 As Byte() = New Byte(16) {}
    Public Property Rs485_2 As Byte() = New Byte(16) {}
    Public Property Rs485_3 As Byte() = New Byte(16) {}
    Public Property Rs485_4 As Byte() = New Byte(16) {}
#End Region

#Region "Communication Status"
    Public Property testMode As Boolean = False
    Public Property Rs485_1_Test_Cntr As Int32 = 0
    Public Property Rs485_2_Test_Cntr As Int32 = 0
    Public Property DigInp_1_Test_Cntr As Int32 = 0
    Public Property DigInp_2_Test_Cntr As Int32 = 0
    Public Property Modem1_Tx_Test_Cntr As Int32 = 0
    Public Property Modem1_Rx_Test_Cntr As Int32 = 0
    Public Property Modem2_Tx_Test_Cntr As Int32 = 0
    Public Property Modem2_Rx_Test_Cntr As Int32 = 0

    Public Property Modem_Send_Cntr As Int32 = 0
#End Region

#Region "Communication Parameters"

#Region "SNTP"
    ''' <summary>
    ''' New Byte(22) {} gives 23 bytes; the same size is used for the server user names, passwords
    ''' and addresses below.
    ''' </summary>
    Public Property sntpIpAddr1 As Byte() = New Byte(22) {}
    Public Property sntpPortNum1 As UInt16 = 0
    Public Property sntpIpAddr2 As Byte() = New Byte(22) {}
    Public Property sntpPortNum2 As UInt16 = 0
#End Region

#Region "FTP Servers"
    ''' <summary>
    ''' Maps raw values to indexes 0 to 3: 0 gives 0, 1 gives 1, &amp;HAAAA (43690) gives 2 and
    ''' &amp;HBBBB (48059) gives 3; using the indexer with any other key throws
    ''' KeyNotFoundException.
    ''' </summary>
    Public Property dictserverSendType As Dictionary(Of Int32, Int32) = New Dictionary(Of Integer, Integer) From {
        {0, 0},
        {1, 1},
        {&HAAAA, 2},
        {&HBBBB, 3}
    }
    Public Property server1SendType As UInt16 = 0
    Public Property server1SendDirection As UInt16 = 0
    Public Property server1FileType As UInt16 = 0
    Public Property server1UserName As Byte() = New Byte(22) {}
    Public Property server1Password As Byte() = New Byte(22) {}
    Public Property server1IpAddr As Byte() = New Byte(22) {}
    Public Property server1PortNum1 As UInt16 = 0
    Public Property server1PortNum2 As UInt16 = 0


    Public Property server2SendType As UInt16 = 0
    Public Property server2SendDirection As UInt16 = 0
    Public Property server2FileType As UInt16 = 0
    Public Property server2UserName As Byte() = New Byte(22) {}
    Public Property server2Password As Byte() = New Byte(22) {}
    Public Property server2IpAddr As Byte() = New Byte(22) {}
    Public Property server2PortNum1 As UInt16 = 0
    Public Property server2PortNum2 As UInt16 = 0

    Public Property norbetecIpAddr As Byte() = New Byte(22) {}
    Public Property norbetecPortNum As UInt16 = 0

#End Region

#Region "APN"
    ''' <summary>
    ''' New Byte(44) {} gives 45 bytes, twice the 23-byte user name and password buffers beside it.
    ''' </summary>
    Public Property apnIpAddr1 As Byte() = New Byte(44) {}
    Public Property apnUserName1 As Byte() = New Byte(22) {}
    Public Property apnPassword1 As Byte() = New Byte(22) {}
    Public Property apnIpAddr2 As Byte() = New Byte(44) {}
    Public Property apnUserName2 As Byte() = New Byte(22) {}
    Public Property apnPassword2 As Byte() = New Byte(22) {}
#End Region

#Region "Scheduler Time Settings"
    Public Property localTimeZone As UInt16 = 0
    Public Property rtcCalibration As UInt16 = 0
    Public Property messageOverTimeSync As UInt16 = 0
    Public Property messageOverTimeAsync As UInt16 = 0
    Public Property readyStateSendingPeriod As UInt16 = 0
    Public Property unsuccessSendingNumber As UInt16 = 0
    Public Property unsuccessSendingTryPeriod As UInt16 = 0
#End Region

#End Region

#Region "Aux Config Parameters"
    ''' <summary>
    ''' New Byte(8) {} gives 9 bytes for each relay identity code and address.
    ''' </summary>
    Public Property relay1IdentityCode As Byte() = New Byte(8) {}
    Public Property relay1Op As UInt16 = 0
    Public Property relay1Addr As Byte() = New Byte(8) {}

    Public Property relay2IdentityCode As Byte() = New Byte(8) {}
    Public Property relay2Op As UInt16 = 0
    Public Property relay2Addr As Byte() = New Byte(8) {}

    Public Property relay3IdentityCode As Byte() = New Byte(8) {}
    Public Property relay3Op As UInt16 = 0
    Public Property relay3Addr As Byte() = New Byte(8) {}

    Public Property relay4IdentityCode As Byte() = New Byte(8) {}
    Public Property relay4Op As UInt16 = 0
    Public Property relay4Addr As Byte() = New Byte(8) {}



    Public Property cityPlateCode As Int32 = 0
    ''' <summary>
    ''' conventionalSymbol and locationCode hold 5 bytes each (upper bound 4); serialNumber below
    ''' holds 18 (upper bound 17).
    ''' </summary>
    Public Property conventionalSymbol As Byte() = New Byte(4) {}
    Public Property locationCode As Byte() = New Byte(4) {}
    Public Property restartPeriod As UInt32 = 0
    Public Property defaultCounterReadOutReadPeriod As UInt16 = 0
    Public Property defaultCounterLoadProfileReadPeriod As UInt16 = 0
    Public Property serialNumber As Byte() = New Byte(17) {}

#End Region


#Region "Main Frame Size in Runtime"
    ''' <summary>
    ''' Each stop has its own Try, so an exception from ScadaStop is shown in a message box and the
    ''' two timers are still stopped.
    ''' </summary>
    Private Sub MainFrmm_Disposed(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Disposed
        Try
            ScadaStop()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Try
            PollingTimer.Stop()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Try
            DelayTimer.Stop()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Main_Load sets AllEvntEnb back to True, and only after the page setup and the first
    ''' input-flag read.
    ''' </summary>
    Public Sub New()
        AllEvntEnb = False              'the designer sets values before their slider ranges; Main_Load enables the events
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Shows the connection window again and sets its _FormShowEnable to False; the close is not
    ''' cancelled.
    ''' </summary>
    Private Sub MainFrm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        frmMainConnection.Visible = True
        frmMainConnection._FormShowEnable = False

    End Sub

    Private Sub Main_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' All four read/write buttons start disabled; only the offline branch turns one back on
        ' (write to file), so in online mode they leave Main_Load still disabled.
        Btn_RdFrmDev.Enabled = False
        Btn_RdFrmFile.Enabled = False
        Btn_WrToDev.Enabled = False
        Btn_WrToFile.Enabled = False

        ' DeviceType is switched before InitSetAllPrm and SetPageAllPrm run in the next block,
        ' which tests the same flag.
        If MBVariable.workOfflineD500 = True Then
            DeviceType = deviceTypeWorkOffline
        End If

        If MBVariable.workOfflineD500 = True Then
            InitSetAllPrm()
            SetPageAllPrm()
            Btn_RdFrmDev.Enabled = False
            Btn_WrToDev.Enabled = False
            Btn_WrToFile.Enabled = True
            PollingTimer.Enabled = True             'the requests of the buttons run on its tick
        End If

        ' Assigned in both modes, after the offline branch may already have enabled the timer.
        MainControlModule.PollingTimer = PollingTimer
        SetFrameSize()
        ' Reset on every load, so a new window does not inherit a polling state.
        PollStatus = False

        InitConImage()
        InitProgStsLed()

        ' Runs in both modes while AllEvntEnb is still False, so control changes it causes do not
        ' fire the form's event logic.
        InputFlags_ReadFromDevice()

        AllEvntEnb = True
        ' Events are enabled here, after all setup above, with FastRqstRspns cleared at the same
        ' point.
        FastRqstRspns = False

        TbCntrl_MainsCnfg.SelectedIndex = 0

        ' Publishing these status-strip controls lets code outside this form update the data-ready
        ' label, the progress text, the RX/TX LEDs and the progress bar.
        MBVariable.StateDataReady = TlStrpLbl6_ConSts       'DataReady Label
        MBVariable.StateLabel = TlStrpLbl1_DataSts          'ReadWriteProgress Label
        MBVariable.StateLedRx = TlStrpLbl2_ConSts         'RX Led
        MBVariable.StateLedTx = TlStrpLbl4_ConSts          'TX Led
        MBVariable.StateProgress = TlStrpPrgrssBr           'Progress bar

        ' Only the online path connects and reads the test status; an offline load uses only the
        ' parameters already on the pages.
        If MBVariable.workOfflineD500 = False Then
            Remote_Connect()
            GetTestStatus()
        End If
        MBVariable.workOfflineD500 = False         'the file is on the pages; a later window connects again

    End Sub

    ''' <summary>
    ''' Refreshes the pages only while the offline flag is True; Main_Load clears the flag at its
    ''' end, so after load this does nothing unless the flag is set again.
    ''' </summary>
    Private Sub WorkOffLineBuffOp()
        If MBVariable.workOfflineD500 = True Then SetPageAllPrm()
    End Sub

    ''' <summary>
    ''' Opens the window at its minimum allowed size.
    ''' </summary>
    Private Sub SetFrameSize()
        Width = MinimumSize.Width
        Height = MinimumSize.Height
    End Sub

    ''' <summary>
    ''' The reverse of the offline setup: the two read buttons are enabled and both write buttons
    ''' are disabled.
    ''' </summary>
    Private Sub HideUnUsedObj()

        Btn_WrToDev.Enabled = False
        Btn_RdFrmDev.Enabled = True
        Btn_RdFrmFile.Enabled = True
        Btn_WrToFile.Enabled = False

    End Sub

#Region "InputControls"


#End Region

#Region "GUI Elements"

#Region "Menu Items"

#End Region

#Region "GSM System Parameters For Standart Mode"

#End Region

#Region "GSM System Parameters For Remote Mode"

#End Region

#Region "Serial/Enternet Com Main"

#End Region

#Region "Serial/Enternet Com Min/Hour/Day/Week/Month/Exception"

#End Region

#End Region

#Region "GUI Elements"

#Region "AltInfoGroupBox"

#Region "AltInfoGroupBox Events"


#End Region

#End Region

#Region "CntrlInfoGroupBox"

#Region "CntrlInfoGroupBox Events"


#End Region

#End Region

#Region "DateSettings"

#Region "hh.mm.ss"

#End Region

#End Region

#End Region

#Region "GUI Elements"

#Region "DigitalInputs For 60 Minutes Interval"

#End Region

#Region "DigitalInputs For 60 Minutes Interval"

#End Region

#Region "DigitalInputs For 60 Minutes Interval"

#End Region

#Region "Functions Needed For DigitalInputs"

#End Region
#End Region

#Region "PageLayouInits"

#End Region

#Region "GUI Elements"


#End Region

End Class
End Namespace
