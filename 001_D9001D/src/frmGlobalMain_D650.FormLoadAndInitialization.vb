' Runs the main device form's startup and shutdown. On load it gives its polling timer to
' MainControlModule and binds the status-strip labels and progress bar to MBVariable, so code
' outside this form can drive them. It then runs the init steps in a fixed order: panel buttons,
' LED images, Remote_Connect, form controls, SCADA panel check, the offline buffer, and
' hardware-dependent visibility. On close the form is disposed and the connection form is shown
' again.
Option Explicit On

Imports System.Runtime.InteropServices
Imports System.Threading
Imports GlobalResources.LanguageModule
Imports GlobalResources.DB_ConfigurationModules
Imports System.IO.Ports

Namespace D9001D
Partial Public Class frmGlobalMain_D650
    Inherits System.Windows.Forms.Form

    Private WithEvents DelayTimer As System.Windows.Forms.Timer = New System.Windows.Forms.Timer
    ''' <summary>
    ''' Load passes this timer to MainControlModule.PollingTimer, so the shared module drives the
    ''' same instance that this form owns.
    ''' </summary>
    Private WithEvents PollingTimer As System.Windows.Forms.Timer = New System.Windows.Forms.Timer

    Private Sub frmGlobalMain_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Dispose runs before the connection form is touched, so nothing later in this handler may
        ' use this form's controls.
        Me.Dispose()

        My.Forms.frmMainConnection.Visible = True
        My.Forms.frmMainConnection._FormShowEnable = False 'to Prevent show form After loading FormToolStrip

    End Sub


    Private Sub frmGlobalMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            'Create a server to run MBProtocol Task 
            MainControlModule.PollingTimer = PollingTimer

            LanguageMangmentToolStripMenuItem.Visible = False
            UploadLogoToolStripMenuItem.Visible = False

            ' The data-ready, Rx and Tx indicators are the ConSts labels (6, 2 and 4), while the
            ' DataSts label (1) becomes the text state label.
            MBVariable.StateDataReady = TlStrpLbl6_ConSts
            MBVariable.StateLabel = TlStrpLbl1_DataSts
            MBVariable.StateLedRx = TlStrpLbl2_ConSts
            MBVariable.StateLedTx = TlStrpLbl4_ConSts
            MBVariable.StateProgress = TlStrpPrgrssBr

            ' InitProgStsLed fills MBVariable.PrgStsLedImg before Remote_Connect and the later
            ' steps run, so any of them that read that table find it filled.
            InitPnlButton()
            InitProgStsLed()
            Remote_Connect()
            InitFormControls()
            CheckIfScadaPanelSelected()

            WorkOffLineBuffOp()

            EnableMeausurementElementsByHwVersion()

        Catch ex As Exception
            ' Any exception skips every remaining init step. The message is shown only when
            ' EXCEPTION_MSG_PERMISSION is set, otherwise the form opens partly initialised with no notice.
            If EXCEPTION_MSG_PERMISSION Then MessageBox.Show("frmGlobalMain_411/frmGlobalMain_411_Load()" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    Private Sub EnableMeausurementElementsByHwVersion()

        ' Any version of 5 or more, such as 5 or 7, shows the CT current and both temperature
        ' groups; version 4 leaves them as the designer set them, because this never hides them.
        If hwVersion >= 5 Then

            Lbl_CTSensorCurrent.Visible = True
            TableLayoutPanel26.Visible = True

            Lbl_Temp_SensorTemp1234.Visible = True
            TableLayoutPanel27.Visible = True

            Lbl_Temp_SensorTemp5678.Visible = True
            TableLayoutPanel28.Visible = True

        End If

    End Sub


    Private Sub InitPnlButton()

        Try
            MyBtnImg = New DevBtnImg

            SetPnlButtonPro(Btn_Pnl_Down, MyBtnImg.DownBtnImg)
            SetPnlButtonPro(Btn_Pnl_Left, MyBtnImg.MenuMnsBtnImg)
            SetPnlButtonPro(Btn_Pnl_Right, MyBtnImg.MenuPlsBtnImg)
            SetPnlButtonPro(Btn_Pnl_Up, MyBtnImg.UpBtnImg)

        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then MsgBox("InitPnlButton() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' The Button is passed ByRef, but only its properties change; the reference itself is never
    ''' reassigned.
    ''' </summary>
    Private Sub SetPnlButtonPro(ByRef PnlBtn As Button, ByVal PnlBtnImg As Bitmap())

        Try

            PnlBtn.Text = ""
            PnlBtn.FlatStyle = FlatStyle.Flat
            PnlBtn.FlatAppearance.BorderSize = 0
            PnlBtn.FlatAppearance.MouseDownBackColor = Color.Transparent
            PnlBtn.FlatAppearance.MouseOverBackColor = Color.Transparent
            ' Only the first image of the array is used; an empty array throws here and is
            ' reported only when EXCEPTION_MSG_PERMISSION is set.
            PnlBtn.BackgroundImage = PnlBtnImg(0)
            PnlBtn.BackgroundImageLayout = ImageLayout.Zoom

        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then MsgBox("SetPnlButtonPro() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try

    End Sub
    Private Sub InitProgStsLed()

        Try

            ' Bitmap(5) gives six slots, 0 to 5, as off/on pairs for green, yellow and red: even
            ' indices are off, odd indices are on.
            MBVariable.PrgStsLedImg = New Bitmap(5) {}
            MBVariable.PrgStsLedImg(0) = My.Resources.GrnLedGrnOff
            MBVariable.PrgStsLedImg(1) = My.Resources.GrnLedGrnOn
            MBVariable.PrgStsLedImg(2) = My.Resources.YlwLedYlwOff
            MBVariable.PrgStsLedImg(3) = My.Resources.YlwLedYlwOn
            MBVariable.PrgStsLedImg(4) = My.Resources.RedLedRedOff
            MBVariable.PrgStsLedImg(5) = My.Resources.RedLedRedOn

            '--------------------------------------'
            '---------Menu Tool Strip Label--------'
            '--------------------------------------'

            TlStrpLbl2_ConSts.BackgroundImage = MBVariable.PrgStsLedImg(0)
            ' All three strip LEDs start at index 0, the green-off image.
            TlStrpLbl4_ConSts.BackgroundImage = MBVariable.PrgStsLedImg(0)
            TlStrpLbl6_ConSts.BackgroundImage = MBVariable.PrgStsLedImg(0)

            '------------------------------------'
            '---------Menu Device Alarm----------'
            '------------------------------------'

            MBVariable.AlrmImg = New Bitmap(1) {}
            ' Index 0 is the normal warning image and index 1 is the red one.
            MBVariable.AlrmImg(0) = My.Resources.Warn
            MBVariable.AlrmImg(1) = My.Resources.WarnRed

        Catch ex As Exception

        End Try

    End Sub

    Private Sub WorkOffLineBuffOp()

        If MBVariable.workOfflineDKM411 Then

            ' In offline mode, the stored D650 read-register bytes become the config buffer. They
            ' must be converted before the GUI update reads the parameters.
            DK411_ConfigBuffer = MBVariable.MBRdRegBuffByteD650

            ConvertParametersToIntMBRdRegBuf()

            UpdateParametersGUIObjects(Module_DKM_411.ParameterReadWriteOperation.Read)

            ' Writing to file is enabled only in offline mode here, together with
            ' DeviceIsWriteable.
            Me.Btn_WrToFile.Enabled = True

            DeviceIsWriteable = True

        End If

    End Sub


    Private Function AddControlToContainer(ByVal CntrlName As String) As Control
        Dim result As Control = Nothing
        ' Only the form's top-level Controls are searched, so controls nested in panels or layouts
        ' are never found. If two controls share a name, the last one wins; if none matches, the
        ' function returns Nothing.
        For Each ctrl1 As Control In Me.Controls

            If ctrl1.Name = CntrlName Then
                result = ctrl1
            End If

        Next

        Return result

    End Function

    Private Sub BtMdTlStrpMnItm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtMdTlStrpMnItm.Click

        ' The menu item only delegates; all boot-mode logic lives in SetDeviceBootMode.
        SetDeviceBootMode()

    End Sub

End Class
End Namespace
