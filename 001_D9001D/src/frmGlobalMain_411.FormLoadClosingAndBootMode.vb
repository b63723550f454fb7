' Sets up the main device form and tears it down. On load it links shared status variables and the
' polling timer to this form's controls, connects to the device, builds the charts and events
' table, and fills the GUI from the read buffer when working offline. On closing it stops the
' SCADA timer, clears the job list and shows the connection form again. The boot-mode menu item
' warns the user, requires a password unlock, sends the boot command and, if the write succeeded,
' closes the USB link.
Namespace D9001D
Partial Public Class frmGlobalMain_411
    Inherits System.Windows.Forms.Form

    Public Event SelectedIndexChanged As TabControlEventHandler

    Private Sub frmGlobalMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The SCADA timer is stopped first so no tick runs against a form that is being disposed.
        Tmr_Scada.Enabled = False
        JobList.Clear()

        Me.Dispose()


        ' These lines still run after Dispose and return the user to the connection form.
        frmMainConnection.Visible = True
        frmMainConnection._FormShowEnable = False

    End Sub

    Private Sub frmGlobalMain_411_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' An exception in any step skips every later step, and an error message is shown.
        Try
            Main_TabLeft.SelectedIndex = 0
            ' "And" evaluates both operands; the tab is disabled only when tab 0 is selected and
            ' monitoring was cancelled.
            If Main_TabLeft.SelectedIndex = 0 And ConnectionDataPack.CancelMonitoring Then Main_TabLeft.Enabled = False

            ' The module gets this form's timer, so polling code elsewhere drives this form's
            ' timer.
            MainControlModule.PollingTimer = Me.PollingTimer

            UploadLogoToolStripMenuItem.Visible = False
            LanguageMangmentToolStripMenuItem.Visible = False

            ' These shared variables point at the status strip items, so shared code can update
            ' them.
            StateDataReady = TlStrpLbl6_ConSts  'connection Status
            StateLabel = TlStrpLbl1_DataSts     'status label
            StateLedRx = TlStrpLbl2_ConSts      'connection status rd
            StateLedTx = TlStrpLbl4_ConSts      'connection status wr
            StateProgress = TlStrpPrgrssBr      'status line

            ''1/1/2012
            ''moved for fast load 
            Remote_Connect()
            InitFormControls()

            Init_ScopeChart()
            Init_HarmonicChart()
            CheckIfScadaPanelSelected()

            Init_EventsTable()



            WorkOffLineBuffOp()

        Catch ex As Exception
            MessageBox.Show("frmGlobalMain_411/frmGlobalMain_411_Load()" + vbCrLf + ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub WorkOffLineBuffOp()
        ' Offline, the register read buffer becomes the config buffer, the GUI is filled from it,
        ' and parameters can be edited.
        If workOfflineDKM411 Then
            'update device buffer
            DK411_ConfigBuffer = MBRdRegBuffByte
            UpdateParametersGUIObjects(ParameterReadWriteOperation.Read)
            DeviceIsWriteable = True
        End If

    End Sub


    Private Function AddControlToContainer(ByVal CntrlName As String) As Control
        Dim mcntrl As Control = Nothing
        ' Only direct children are searched; with duplicate names the last match wins, and Nothing
        ' is returned if none matches.
        For Each cntrl As Control In Me.Controls
            If cntrl.Name = CntrlName Then mcntrl = cntrl
        Next
        Return mcntrl
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim frm As New Test_Debug
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub BtMdTlStrpMnItm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtMdTlStrpMnItm.Click
        Call SetDeviceBootMode()
    End Sub

    Private Sub SetDeviceBootMode()
        Dim disstr As String = ""
        disstr = "  When you press the OK button, the device will re-start the software in update mode."
        disstr = disstr & " During this process, unable to perform the main functions of the device and the connection will be lost."
        disstr = disstr & " For the system safety, make sure the device is unplugged to the mains and genset connections."
        disstr = disstr & " When the software installation process is complete, restart the device."
        disstr = disstr & " After this process, your device updated and ready to connect with Rainbow Plus software."

        If MsgBox(disstr, MsgBoxStyle.OkCancel, "Warning!") = MsgBoxResult.Ok Then
            'check if unlock password is enable
            If Not UnLockDevCnfgRdPassWord() = 1 Then
                MsgBox("Password Fail")
                Exit Sub
            End If

            Call SendBootCommand_411()

            ' After a successful write the device restarts, so the USB link is closed and scanning
            ' is stopped.
            If UsbBufWrSucces Then
                frmMainConnection.UsbClosing()
                frmMainConnection.TlStrp_Status.Text = "No Connection !"
                TlStrpLbl1_DataSts.Text = "Sent to the boot command !"
                ScanModeActive = False
            Else
                TlStrpLbl1_DataSts.Text = "Not sent to the boot command !"
            End If

        End If
    End Sub

End Class
End Namespace
