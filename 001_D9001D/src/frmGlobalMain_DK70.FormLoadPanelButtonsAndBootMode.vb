' Sets up the main device form: it binds status-strip labels and the progress bar to shared state,
' styles the panel buttons, loads LED and alarm images, connects, and fills the parameter view
' when working offline. It also confirms and sends the boot-mode command and sizes the progress
' bar for block transfers. Load runs these setup steps in a fixed order, and later code reads the
' shared fields they set, such as PrgStsLedImg, MyBtnImg and the State* labels. Transfers are
' sized by SetPrgrssBrVal, which resets PrgrsBarCnt and the bar before each run.
Imports System.Drawing.Imaging
Imports System.Net.Sockets
Imports System.Security.Cryptography
Imports System.Threading

Namespace D9001D
Partial Public Class frmGlobalMain_DK70
    Inherits System.Windows.Forms.Form

#Region "Events"
    Public Event SelectedIndexChanged As TabControlEventHandler
#End Region

    ''' <summary>
    ''' Disposes this form and shows the connection form again, clearing its _FormShowEnable flag.
    ''' </summary>
    Private Sub frmGlobalMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
        frmMainConnection.Visible = True
        frmMainConnection._FormShowEnable = False
    End Sub

    Private Sub frmGlobalMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Any exception here skips every later init step and is reported.
        Try
            ' The shared module gets this form's timer and status controls before any connection
            ' work starts, so code outside the form can drive the status strip.
            MainControlModule.PollingTimer = PollingTimer

            LanguageMangmentToolStripMenuItem.Visible = False
            UploadLogoToolStripMenuItem.Visible = False

            StateDataReady = TlStrpLbl6_ConSts
            StateLabel = TlStrpLbl1_DataSts
            StateLedRx = TlStrpLbl2_ConSts
            StateLedTx = TlStrpLbl4_ConSts

            StateProgress = TlStrpPrgrssBr

            ' The LED images are loaded and all three status LEDs set to green-off before
            ' Remote_Connect runs. The offline buffer is applied last, after the event table is
            ' built.
            InitPnlButton()
            InitProgStsLed()
            Remote_Connect()
            InitFormControls()
            CheckIfScadaPanelSelected()


            Init_EventsTable()
            WorkOffLineBuffOp()
        Catch ex As Exception
            MessageBox.Show("frmGlobalMain_411/frmGlobalMain_411_Load()" + vbCrLf + ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub InitPnlButton()
        Try
            ' A new DevBtnImg is kept in MyBtnImg. Each button then gets the first image of its
            ' set, so the run, stop, up, down and menu buttons show one image each.
            MyBtnImg = New DevBtnImg

            SetPnlButtonPro(Btn_Pnl_Run, MyBtnImg.RunBtnImg)
            SetPnlButtonPro(Btn_Pnl_Stop, MyBtnImg.StopBtnImg)

            SetPnlButtonPro(Btn_Pnl_Down, MyBtnImg.DownBtnImg)
            SetPnlButtonPro(Btn_Pnl_Left, MyBtnImg.MenuMnsBtnImg)

            SetPnlButtonPro(Btn_Pnl_Right, MyBtnImg.MenuPlsBtnImg)
            SetPnlButtonPro(Btn_Pnl_Up, MyBtnImg.UpBtnImg)

        Catch ex As Exception
            If False Then MsgBox("InitPnlButton() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    Private Sub SetPnlButtonPro(ByRef PnlBtn As System.Windows.Forms.Button, ByVal PnlBtnImg() As System.Drawing.Bitmap)
        Try
            ' Drops the border and makes the press and hover colours transparent, so only the
            ' zoomed background image shows and stays the same on hover or click.
            PnlBtn.Text = ""
            PnlBtn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            PnlBtn.FlatAppearance.BorderSize = 0
            PnlBtn.FlatAppearance.MouseDownBackColor = Color.Transparent
            PnlBtn.FlatAppearance.MouseOverBackColor = Color.Transparent
            PnlBtn.BackgroundImage = PnlBtnImg(0)
            PnlBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom

        Catch ex As Exception
            If False Then MsgBox("SetPnlButtonPro() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    Private Sub InitProgStsLed()
        Try
            ' Indexes pair up as off at even and on at odd: green is 0 and 1, yellow 2 and 3, red
            ' 4 and 5. Any failure is swallowed silently, so the LEDs keep whatever image they
            ' had.
            ReDim PrgStsLedImg(5)
            PrgStsLedImg(0) = My.Resources.GrnLedGrnOff
            PrgStsLedImg(1) = My.Resources.GrnLedGrnOn
            PrgStsLedImg(2) = My.Resources.YlwLedYlwOff
            PrgStsLedImg(3) = My.Resources.YlwLedYlwOn
            PrgStsLedImg(4) = My.Resources.RedLedRedOff
            PrgStsLedImg(5) = My.Resources.RedLedRedOn
            TlStrpLbl2_ConSts.BackgroundImage = PrgStsLedImg(0)
            TlStrpLbl4_ConSts.BackgroundImage = PrgStsLedImg(0)
            TlStrpLbl6_ConSts.BackgroundImage = PrgStsLedImg(0)

            ReDim AlrmImg(1)
            AlrmImg(0) = My.Resources.Warn
            AlrmImg(1) = My.Resources.WarnRed
        Catch ex As Exception
        End Try
    End Sub

    Private Sub WorkOffLineBuffOp()
        ' In offline mode the read-register buffer becomes the config buffer. The GUI is filled
        ' from it as if just read, and writing to file is enabled although no device is connected.
        If workOfflineDKM411 Then
            DK411_ConfigBuffer = MBRdRegBuffByte
            UpdateParametersGUIObjects(ParameterReadWriteOperation.Read)
            DeviceIsWriteable = True
            Btn_WrToFile.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Searches only the form's direct child controls. It returns the last one whose name matches
    ''' exactly, or Nothing if none does.
    ''' </summary>
    Private Function AddControlToContainer(ByVal CntrlName As String) As Control
        Dim cntrlVar As Control = Nothing
        For Each TempControl As Control In Me.Controls
            If TempControl.Name = CntrlName Then
                cntrlVar = TempControl
            End If
        Next
        Return cntrlVar
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Opens the debug form as a modal dialog and disposes it once it closes.
        Dim myFrm As New Test_Debug
        myFrm.ShowDialog()
        myFrm.Dispose()
    End Sub

    Private Sub BtMdTlStrpMnItm_Click(sender As Object, e As EventArgs) Handles BtMdTlStrpMnItm.Click
        SetDeviceBootMode()
    End Sub

    Private Sub SetDeviceBootMode()
        ' Builds a five-line localized warning. Cancel sends nothing and leaves the status label
        ' as it is.
        Dim msg As String = ""
        msg = languageDict("Msg1") + vbCrLf
        msg = msg + languageDict("Msg2") + vbCrLf
        msg = msg + languageDict("Msg3") + vbCrLf
        msg = msg + languageDict("Msg4") + vbCrLf
        msg = msg + languageDict("Msg5") + vbCrLf
        If MessageBox.Show(msg, languageDict("Warning") + "!", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.OK Then
            SendBootCommandDK70()
            ' The result is read from UsbBufWrSucces after the send. On success, scan mode is
            ' switched off.
            If UsbBufWrSucces Then
                TlStrpLbl1_DataSts.Text = languageDict("SentBootCmd")
                ScanModeActive = False
            Else
                TlStrpLbl1_DataSts.Text = languageDict("NotSentBootCmd")
            End If

        End If
    End Sub

    Private Function SendBootCommand_411() As Boolean
        ' The result starts as True and becomes False when there is no connection or when the
        ' exchange throws.
        SendBootCommand_411 = True
        Dim MBRetVal As Byte = 0
        ClrMBVars()
        If ConnectStatus = True Then
            MBRegisterDataVar = &H1
            SetMBVars(16390, 1, 1)
            ' Builds a single-register write with value 1 into MBTxBuf. The returned byte is
            ' passed on as the argument for the report exchange.
            MBRetVal = MBHandFunction.MBWriteSingleRegister(MBSlvAddrVar, MBDtAddrVar, MBRegisterDataVar, MBTxBuf)

            Try

                ' The HID device is searched for only once and the result is cached. If it is
                ' still not found, nothing is sent, yet the function still returns True.
                If myDeviceDetected = False Then
                    myDeviceDetected = FindTheHid()
                End If

                If myDeviceDetected Then
                    ExchangeInputAndOutputReports(MBRetVal)
                End If
            Catch ex As Exception
                SendBootCommand_411 = False
                MsgBox(ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
                ' The error is shown and then rethrown, so the caller gets the exception rather
                ' than the False result.
                Throw
            End Try


            ' Waits out the packet delay by pumping messages every 2 ms, so the timer and other
            ' handlers keep running. The loop ends when TimeOutFlag turns True or AllLoopEnable
            ' turns False.
            If MBUsbPcktDly > 0 Then
                Tmr_TimeOut.Interval = MBUsbPcktDly
                TimeOutFlag = False
                Tmr_TimeOut.Enabled = True
                While TimeOutFlag = False And AllLoopEnable = True
                    Application.DoEvents()
                    System.Threading.Thread.Sleep(2)
                End While
            End If

        Else
            SendBootCommand_411 = False
        End If
    End Function


    Public Sub SetPrgrssBrVal(ByVal sts As Boolean, Optional ByVal RegCnt As Integer = 64, Optional ByVal BlckCnt As Integer = 32, Optional ByVal Cfc As Integer = 1, Optional ByVal RdWr As Integer = 0)
        Dim _ProgRssBrVal As Integer
        Dim _TotalByteCnt As Integer
        Try
            If sts = True Then
                ' TCPIP sets no case value, so the bar maximum stays 0. The serial and SCADA types
                ' give one step per block per Cfc; for example, BlckCnt 32 and Cfc 1 give 32.
                Select Case ConnectionDataPack.ConnectionType
                    Case ConnectionTypes.TCPIP
                    Case ConnectionTypes.SERIAL
                        _ProgRssBrVal = BlckCnt * Cfc
                    Case ConnectionTypes.SCADA
                        _ProgRssBrVal = BlckCnt * Cfc
                    Case ConnectionTypes.WEBSCADA
                        _ProgRssBrVal = BlckCnt * Cfc
                    Case ConnectionTypes.USB
                        _TotalByteCnt = RegCnt * BlckCnt
                        ' RdWr 0 (read) allows 28 data bytes per USB packet; any other value
                        ' allows 26. With the defaults of 64 registers and 32 blocks, 2048 bytes
                        ' make 73 full read packets plus 4 bytes, so the maximum is 74. A total at
                        ' or below the packet size leaves the maximum at 0.
                        If RdWr = 0 Then
                            UsbMaxDataSize = 28
                        Else
                            UsbMaxDataSize = 26
                        End If
                        If _TotalByteCnt > UsbMaxDataSize Then
                            ' With the default read sizes, RegCnt 64 and BlckCnt 1 give 64 bytes,
                            ' so 64 \ 28 = 2 packets. The remainder of 8 then replaces this with
                            ' (2 + 1) * Cfc = 3. CByte throws above 255, and the catch leaves the
                            ' bar untouched.
                            _ProgRssBrVal = CByte(_TotalByteCnt \ UsbMaxDataSize) * Cfc
                            If (_TotalByteCnt Mod UsbMaxDataSize) > 0 Then
                                _ProgRssBrVal = CByte((_TotalByteCnt \ UsbMaxDataSize) + 1) * Cfc
                            End If
                        End If

                End Select
                ' The shared step counter is reset together with the bar, so progress counting
                ' starts again from zero for each transfer.
                PrgrsBarCnt = 0
                TlStrpPrgrssBr.Maximum = _ProgRssBrVal
                TlStrpPrgrssBr.Value = 0
                TlStrpPrgrssBr.Visible = True
            Else
                ' sts False hides the bar and resets its value, leaving the maximum unchanged.
                TlStrpPrgrssBr.Visible = False
                TlStrpPrgrssBr.Value = 0
            End If
        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_411/SetPrgrssBrVal() ->" + vbCrLf + ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class

End Namespace
