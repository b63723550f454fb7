' Builds the DKG255 main window and reads live data from the device over Modbus. On load it sizes
' the form and sets the buttons, then loads the connection and LED images and hands its
' status-strip labels to the shared MBVariable module. It then finishes any pending offline
' session and calls Remote_Connect. FindDevice and GetScadaData each set up a register read with
' SetMBVars and run Glb_ReadHoldingRegister, and the decoders then read the words it leaves in
' MBRdRegBuf, so they must run straight after a successful read. On disposal the scada loop and
' both timers are stopped.
Namespace D9001D
Partial Public Class MainFrm_DKG255
    Inherits System.Windows.Forms.Form

    Private Sub MainFrmm_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed

        ' Each stop has its own Try, so a failure in one still lets the later ones run.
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

#Region "Variables"

    Public ComFunc As New CommonFunctions

    Public WithEvents DelayTimer As New System.Windows.Forms.Timer
    Public DelayCount As Integer = 0

    Public WithEvents PollingTimer As New System.Windows.Forms.Timer
    Public PollCancel As Boolean = False
    Public PollStatus As Boolean = False
    Public RequestPending As Boolean = False
    Public RequestType As Byte = 0 'used to know what from frame we expect that will arrive
    Public ScanModeActive As Boolean = False
    Public CnfgPrmPathStr As String = ""

    Public DeviceTypNm As String() = {"Dx00", "D700", "D500", "D300", "D100"}
    Public FirstTimeDataReady As Boolean = False
    Public ReadSequenceSuccesfullyDone As Boolean = False
    Public bool_ScadaDataCancel As Boolean = False
    Public AlarmsStringForOutPuts As New List(Of String)

    Private isOverScada As Boolean = False
    Private isGSMOverScada As Boolean = False

#End Region

#Region "ComManager Variables"
    ' communication Structures and Variables
    Private DeviceComValues As New CommSettings
    Private NewComValues As New CommSettings
    ''' <summary>
    ''' GetState picks an entry by its position, not by its key, so the order of these ten entries
    ''' must match the state numbers the device sends.
    ''' </summary>
    Public dictDKG255State As New Dictionary(Of String, String) From
    {
        {"NA_MODE", "Engine not running state"},
        {"STARTING_MODE", "Engine rpm bigger than crank rpm"},
        {"IDLE_MODE", "Engine idle mode enable"},
        {"SPEEDRAMP_MODE", "Engine Speed Ramp mode"},
        {"SPEED_MODE", "Engine nominal speed mode running"},
        {"OVERSPEED", "Engine rpm bigger than over speed rpm"},
        {"DROOP_MODE", "Engine droop mode enable"},
        {"AUX_MODE", "Engine aux mode enable"},
        {"TRIM_MODE", "Engine trim mode enable"},
        {"OVERSPEED_LOW", "Engine over speed low mode"}
    }

    Public Class CommSettings
        Public SlvAdr As Byte
        Public BaudRate As Byte
        Public DataBits As Byte
        Public StopBits As Byte
        Public Parity As Byte
    End Class


#End Region
#Region "'Init Proccess'"

    '*******************************************************************************
    'Name: Public Sub New
    '*******************************************************************************
    Public Sub New()
        AllEvntEnb = False              'the designer sets values before their slider ranges; Main_Load enables the events
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    '*******************************************************************************
    'Name: Private sub MainFrm_FormClosing
    '*******************************************************************************
    Private Sub MainFrm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'When the main form disposed or closing so the program will wake to connection form.

        frmMainConnection.Visible = True
        frmMainConnection._FormShowEnable = False

    End Sub

    '*******************************************************************************
    'Name: Private sub Main_Load
    '*******************************************************************************
    Private Sub Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Done first so the shared module works with this form's timer before any later step can
        ' start polling.
        MainControlModule.PollingTimer = PollingTimer

        'form
        SetFrameSize()

        'Visible
        HideUnUsedObj()

        'Flag variables - declare initialize
        PollStatus = False

        'InitConImage
        InitConImage()

        'InitProgStsLed
        InitProgStsLed()

        'Glb_MB_Prtcl_Flag/Force default values
        MBVariable.AllEvntEnb = True

        'FastRqstRspns
        MBVariable.FastRqstRspns = False

        ' Opens the configuration tab control on its second page.
        TbCntrl_MainsCnfg.SelectedIndex = 1

        ' From here on the shared Modbus code updates these status-strip labels and the progress
        ' bar directly.
        MBVariable.StateDataReady = TlStrpLbl6_ConSts
        MBVariable.StateLabel = TlStrpLbl1_DataSts
        MBVariable.StateLedRx = TlStrpLbl2_ConSts
        MBVariable.StateLedTx = TlStrpLbl4_ConSts
        MBVariable.StateProgress = TlStrpPrgrssBr

        ' Runs before Remote_Connect so that offline settings are applied and the polling timer is
        ' on before any connection attempt.
        WorkOffLineBuffOp()

        Remote_Connect()
    End Sub
#End Region
#Region "'Pre Set Operation'"

    '*******************************************************************************
    'Name: Private sub WorkOffLineBuffOp
    '*******************************************************************************
    Private Sub WorkOffLineBuffOp()

        ' The flag is cleared at the end, so this setup runs once for each offline request.
        If MBVariable.workOfflineD500 = True Then

            'Like this we make sure that all opened system running
            SetConfgPrgPrm()
            ' Writing to a file is allowed only once the offline configuration is loaded;
            ' HideUnUsedObj disables it otherwise.
            Btn_WrToFile.Enabled = True
            PollingTimer.Enabled = True                 'the requests of the buttons run on its tick
            MBVariable.workOfflineD500 = False
        End If

    End Sub

#End Region
#Region "'Set Size'"

    '*******************************************************************************
    'Name: Private Sub SetFrameSize
    '*******************************************************************************
    Private Sub SetFrameSize()
        Me.Width = Me.MinimumSize.Width
        Me.Height = Me.MinimumSize.Height


    End Sub
    ''' <summary>
    ''' Write to device stays disabled until some later step enables it, while both read buttons
    ''' start enabled.
    ''' </summary>
    Private Sub HideUnUsedObj()

        Btn_WrToDev.Enabled = False
        Btn_RdFrmDev.Enabled = True
        Btn_RdFrmFile.Enabled = True
        Btn_WrToFile.Enabled = False

    End Sub

#End Region 'Public
#Region "'ProgramStatus And Events'"

    '*******************************************************************************
    'Name: Private Sub InitConImage
    'Description: init connection mode status  
    '*******************************************************************************
    Private Sub InitConImage()

        'InitConImage
        ReDim MBVariable.CnctTypImg(2)
        ' The index is the connection type: 0 is serial COM, 1 is TCP and 2 is USB.
        MBVariable.CnctTypImg(0) = My.Resources.ComCnct
        MBVariable.CnctTypImg(1) = My.Resources.TcpCnct
        MBVariable.CnctTypImg(2) = My.Resources.UsbCnct

        TlStrpLbl_CnctType.BackColor = Color.Transparent
        TlStrpLbl_CnctType.BackgroundImageLayout = ImageLayout.Zoom

    End Sub

    '*******************************************************************************
    'Name: Private sub InitProgStsLed
    'Description: init program Led status  
    '*******************************************************************************
    Private Sub InitProgStsLed()

        Try
            ' The images come in off/on pairs by colour: even indexes are off and odd indexes are
            ' on, for green (0,1), yellow (2,3) and red (4,5).
            ReDim MBVariable.PrgStsLedImg(5)
            MBVariable.PrgStsLedImg(0) = My.Resources.GrnLedGrnOff
            MBVariable.PrgStsLedImg(1) = My.Resources.GrnLedGrnOn
            MBVariable.PrgStsLedImg(2) = My.Resources.YlwLedYlwOff
            MBVariable.PrgStsLedImg(3) = My.Resources.YlwLedYlwOn
            MBVariable.PrgStsLedImg(4) = My.Resources.RedLedRedOff
            MBVariable.PrgStsLedImg(5) = My.Resources.RedLedRedOn

            ' All three status LEDs start as green off.
            TlStrpLbl2_ConSts.BackgroundImage = MBVariable.PrgStsLedImg(0)
            TlStrpLbl4_ConSts.BackgroundImage = MBVariable.PrgStsLedImg(0)
            TlStrpLbl6_ConSts.BackgroundImage = MBVariable.PrgStsLedImg(0)

            ' Index 0 is the normal warning icon and index 1 is the red one.
            ReDim MBVariable.AlrmImg(1)
            MBVariable.AlrmImg(0) = My.Resources.Warn
            MBVariable.AlrmImg(1) = My.Resources.WarnRed

        Catch ex As Exception

        End Try

    End Sub

#End Region
#Region "'User Call'"

    ''' <summary>
    ''' Returns "Device ID: DKG255" only when the read succeeds and the first word read equals
    ''' &amp;HD255. A failed read or any other value gives "DeviceNotFound", and an exception gives
    ''' "", which is not shown on the label.
    ''' </summary>
    Public Function FindDevice() As String

        Try

            Dim _RtrnStr As String
            _RtrnStr = ""

            'SetMbVars
            SetMBVars(10609, 1, 1)
            'ReadData
            If Glb_ReadHoldingRegister() = 1 Then
                If MBVariable.MBRdRegBuf(0) = &HD255 Then
                    Try
                        ' Stores the matched identifier in the shared device-type array for other
                        ' code to use.
                        MBVariable.DevTypInfo(0) = MBVariable.MBRdRegBuf(0)

                        _RtrnStr = "Device ID: DKG255"
                    Catch ex As Exception
                        _RtrnStr = "DeviceNotFound"
                    End Try
                Else
                    _RtrnStr = "DeviceNotFound"
                End If
            Else
                _RtrnStr = "DeviceNotFound"
            End If
            TlStrpLbl1_DeviceID.Text = _RtrnStr
            Return _RtrnStr

        Catch ex As Exception
            ' The message box is switched off, so any error is silent and only the empty return
            ' shows it.
            If False Then
                MsgBox("MainFrm_DKG255/FindDevice()  : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
            Return ""
        End Try

    End Function
    ''' <summary>
    ''' Returns the read status: 1 means the read worked and the labels were updated. Anything else,
    ''' including 0 after an exception, means the labels keep their old values.
    ''' </summary>
    Public Function GetScadaData() As Byte

        Try

            Dim _RdStus As Byte
            _RdStus = 0
            ' Clears the buffer first so no words from an earlier read can be decoded as new data.
            Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
            SetMBVars(10242, 8, 1)
            _RdStus = Glb_ReadHoldingRegister()

            If _RdStus = 1 Then

                ' Only words 0 to 6 of the eight are decoded: three 32-bit pairs for the
                ' measurements, then one signed word for the state.
                GetMeasurements()
                GetState()

            End If

            Return _RdStus

        Catch ex As Exception
            If False Then
                MsgBox("GetScadaData() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 0
        End Try


    End Function
    ''' <summary>
    ''' Each value spans two words, low word first, and is stored in tenths. For example, words 0
    ''' and 1 of 2400 and 0 give 2400 / 10, shown as "240 V".
    ''' </summary>
    Public Sub GetMeasurements()

        Lbl_Gen_Val_AvgVolt.Text = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 0) / 10 & " V"
        Lbl_Gen_Val_Rpm.Text = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 2) / 10 & " Rpm"
        Lbl_Gen_Val_Freq.Text = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 4) / 10 & " Hz"

    End Sub

    Private Sub GetState()

        Dim StateIndx As Integer
        Dim Description As String = ""

        ' Out-of-range numbers make ElementAt throw, because only positions 0 to 9 exist. The
        ' exception reaches GetScadaData's Catch, which returns 0 even though the read itself
        ' worked.
        StateIndx = CInt(Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 6))
        Description = dictDKG255State.ElementAt(StateIndx).Value

        Lbl_State_Val.Text = " ● " & Description


    End Sub

    ''' <summary>
    ''' The word at indx is the low half and the one at indx+1 is the high half, shifted left 16
    ''' bits. For example, words 0x0001 and 0x0002 give 0x00020001, which is 131073.
    ''' </summary>
    Private Function Convert_MBUshortToUint32(ByRef rdReg() As UInt16, ByVal indx As Integer) As Double
        Dim value As UInt32
        Dim high As UInt32
        Dim low As UInt32

        high = Convert.ToUInt32(rdReg(indx + 1)) << 16
        low = Convert.ToUInt32(rdReg(indx))
        value = high Or low

        Return (value)


    End Function
    Private Function Convert_MBUshortToInt16(ByRef rdReg() As UInt16, ByVal indx As Integer) As Double
        Dim value As Integer
        Dim us_Val As UInt16

        us_Val = rdReg(indx)
        ' Values up to 32767 are kept as they are. Larger ones have 65535 taken off, so 40000
        ' becomes -25535.
        If us_Val > Int16.MaxValue Then
            value = CInt(us_Val) - UInt16.MaxValue
        Else
            value = us_Val
        End If

        Return value


    End Function

#End Region

End Class
End Namespace
