' Sets up and runs the main device window. On load it gives its polling timer and status-strip
' labels to the shared MainControlModule and MBVariable objects, styles the front-panel buttons,
' loads the LED and alarm bitmaps, connects, initialises the controls and events table, and, in
' offline mode, fills the parameter controls from the read buffer. Closing the window disposes it
' and shows the connection form again. A menu item asks for confirmation before sending a boot
' command and reports on the status strip whether the write succeeded.
Namespace D9001D
Partial Public Class frmGlobalMain_DK45MKII
    Inherits Form

    Public Event SelectedIndexChanged As TabControlEventHandler


#Region "Form Events"

    '******************************************************************
    'Summary: Form closing, show the connection form again.
    '******************************************************************
    Private Sub frmGlobalMain_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' The connection form is shown again only after this form is disposed, and its
        ' _FormShowEnable flag is then cleared.
        Me.Dispose()
        My.Forms.frmMainConnection.Visible = True
        My.Forms.frmMainConnection._FormShowEnable = False
    End Sub

    '******************************************************************
    'Summary: Form load, initialise status objects and form controls.
    '******************************************************************
    Private Sub frmGlobalMain_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' The steps run in this order, and the first exception skips all later steps and shows its
        ' message in an error box; a failure in Remote_Connect, for example, leaves the controls,
        ' events table and offline load uninitialised.
        Try
            MainControlModule.PollingTimer = PollingTimer
            LanguageMangmentToolStripMenuItem.Visible = False
            UploadLogoToolStripMenuItem.Visible = False
            MBVariable.StateDataReady = TlStrpLbl6_ConSts
            MBVariable.StateLabel = TlStrpLbl1_DataSts
            MBVariable.StateLedRx = TlStrpLbl2_ConSts
            MBVariable.StateLedTx = TlStrpLbl4_ConSts
            MBVariable.StateProgress = TlStrpPrgrssBr
            InitPnlButton()
            InitProgStsLed()
            Remote_Connect()
            InitFormControls()
            CheckIfScadaPanelSelected()
            Init_EventsTable()
            WorkOffLineBuffOp()
        Catch ex As Exception
            MessageBox.Show(ex.Message, MainControlModule.languageDict("Warning") & "!", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region


#Region "Panel Buttons and Status Leds"

    '******************************************************************
    'Summary: Set images of the front panel buttons.
    '******************************************************************
    Private Sub InitPnlButton()
        Try
            ' MyBtnImg must be created before the calls below, because each call passes one of its
            ' image arrays.
            MyBtnImg = New DevBtnImg()
            SetPnlButtonPro(Btn_Pnl_Run, MyBtnImg.RunBtnImg)
            SetPnlButtonPro(Btn_Pnl_Stop, MyBtnImg.StopBtnImg)
            SetPnlButtonPro(Btn_Pnl_Down, MyBtnImg.DownBtnImg)
            SetPnlButtonPro(Btn_Pnl_Left, MyBtnImg.MenuMnsBtnImg)
            SetPnlButtonPro(Btn_Pnl_Right, MyBtnImg.MenuPlsBtnImg)
            SetPnlButtonPro(Btn_Pnl_Up, MyBtnImg.UpBtnImg)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Only element 0 of the image array becomes the background. An empty array throws after the
    ''' text and flat style are already set; the exception is swallowed, so the button stays flat
    ''' with no image.
    ''' </summary>
    Private Sub SetPnlButtonPro(ByRef PnlBtn As Button, ByVal PnlBtnImg As Bitmap())
        Try
            PnlBtn.Text = ""
            PnlBtn.FlatStyle = FlatStyle.Flat
            PnlBtn.FlatAppearance.BorderSize = 0
            PnlBtn.FlatAppearance.MouseDownBackColor = Color.Transparent
            PnlBtn.FlatAppearance.MouseOverBackColor = Color.Transparent
            PnlBtn.BackgroundImage = PnlBtnImg(0)
            PnlBtn.BackgroundImageLayout = ImageLayout.Zoom
        Catch ex As Exception
        End Try
    End Sub

    '******************************************************************
    'Summary: Status led and alarm images.
    '******************************************************************
    Private Sub InitProgStsLed()
        Try
            ' Bitmap(5) makes six slots, 0 to 5, as off/on pairs per colour: an even index is off
            ' and the next odd index is on, so 1 is green on and 4 is red off.
            MBVariable.PrgStsLedImg = New Bitmap(5) {}
            MBVariable.PrgStsLedImg(0) = My.Resources.GrnLedGrnOff
            MBVariable.PrgStsLedImg(1) = My.Resources.GrnLedGrnOn
            MBVariable.PrgStsLedImg(2) = My.Resources.YlwLedYlwOff
            MBVariable.PrgStsLedImg(3) = My.Resources.YlwLedYlwOn
            MBVariable.PrgStsLedImg(4) = My.Resources.RedLedRedOff
            MBVariable.PrgStsLedImg(5) = My.Resources.RedLedRedOn
            ' All three status LEDs start as green off (index 0).
            TlStrpLbl2_ConSts.BackgroundImage = MBVariable.PrgStsLedImg(0)
            TlStrpLbl4_ConSts.BackgroundImage = MBVariable.PrgStsLedImg(0)
            TlStrpLbl6_ConSts.BackgroundImage = MBVariable.PrgStsLedImg(0)
            ' Bitmap(1) makes two alarm slots: 0 is the plain warning image and 1 is the red one.
            MBVariable.AlrmImg = New Bitmap(1) {}
            MBVariable.AlrmImg(0) = My.Resources.Warn
            MBVariable.AlrmImg(1) = My.Resources.WarnRed
        Catch ex As Exception
        End Try
    End Sub

#End Region


#Region "DKM 411 Function Call"

    '******************************************************************
    'Summary: Work offline, load parameters from the read buffer.
    '******************************************************************
    Private Sub WorkOffLineBuffOp()
        ' Runs only in offline mode. The configuration buffer is assigned before the GUI update
        ' reads parameters, and only then is the device marked writeable.
        If MBVariable.workOfflineDKM411 Then
            DK411_ConfigBuffer = MBVariable.MBRdRegBuffByte
            UpdateParametersGUIObjects(Module_DKM_411.ParameterReadWriteOperation.Read)
            DeviceIsWriteable = True
        End If
    End Sub

    ''' <summary>
    ''' Despite its name, this only searches the form's direct child controls, not nested ones. If
    ''' several controls share the name, the last one wins; if none matches, Nothing is returned.
    ''' </summary>
    Private Function AddControlToContainer(ByVal CntrlName As String) As Control
        Dim FoundCntrl As Control = Nothing
        For Each Cntrl As Control In Me.Controls
            If Cntrl.Name = CntrlName Then
                FoundCntrl = Cntrl
            End If
        Next
        Return FoundCntrl
    End Function

    Private Sub BtMdTlStrpMnItm_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtMdTlStrpMnItm.Click
        SetDeviceBootMode()
    End Sub

    '******************************************************************
    'Summary: Ask the user and send the boot command to the device.
    '******************************************************************
    Private Sub SetDeviceBootMode()
        Dim MsgStr As String = ""
        ' Five dictionary texts, each ending with a line break, form the confirmation message.
        MsgStr = MainControlModule.languageDict("Msg1") & vbCrLf
        MsgStr = MsgStr & MainControlModule.languageDict("Msg2") & vbCrLf
        MsgStr = MsgStr & MainControlModule.languageDict("Msg3") & vbCrLf
        MsgStr = MsgStr & MainControlModule.languageDict("Msg4") & vbCrLf
        MsgStr = MsgStr & MainControlModule.languageDict("Msg5") & vbCrLf
        ' Only OK sends the command; Cancel or closing the box does nothing.
        If MessageBox.Show(MsgStr, MainControlModule.languageDict("Warning") & "!", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.OK Then
            MBVariable.SendBootCommandDK45MK2()
            ' Only a successful write turns scan mode off. A failed write changes only the status
            ' text.
            If MBVariable.UsbBufWrSucces Then
                TlStrpLbl1_DataSts.Text = MainControlModule.languageDict("SentBootCmd")
                ScanModeActive = False
            Else
                TlStrpLbl1_DataSts.Text = MainControlModule.languageDict("NotSentBootCmd")
            End If
        End If
    End Sub

#End Region


End Class
End Namespace
