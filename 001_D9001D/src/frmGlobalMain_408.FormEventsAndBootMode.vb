' The form's load handler hands the polling timer and the status-bar controls to shared module
' state, then connects and builds the charts, the SCADA panel check and the events table. Closing
' the form disposes it and shows the connection form again. A menu item leads to
' SetDeviceBootMode. After a warning and a password unlock check, it calls SendBootCommand_124,
' which writes one register and waits out a packet delay, then closes the USB link. SetPrgrssBrVal
' sizes the progress bar from the connection type and the transfer sizes. Set_ReadWriteButtons
' switches groups of read and write buttons, and the tree view's selection picks the configuration
' tab and page to show.
Imports System.Threading


Namespace D9001D
Partial Public Class frmGlobalMain_408
    Inherits System.Windows.Forms.Form

    '===============================================================================================================
    '===============================================================================================================
#Region "Form Events"
    '===============================================================================================================
    Private Sub frmGlobalMain_408_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Dispose runs first, so the rest of this handler only touches frmMainConnection, not this
        ' form's controls.
        Dispose()
        frmMainConnection.Visible = True
        frmMainConnection._FormShowEnable = False
    End Sub

    Private Sub frmGlobalMain_408_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' MainControlModule is given this form's timer rather than one of its own.
            MainControlModule.PollingTimer = PollingTimer
            UploadLogoToolStripMenuItem.Visible = False

            LanguageMangmentToolStripMenuItem.Visible = False
            BtMdTlStrpMnItm.Enabled = False   ' for all customer 
            ' These status-bar controls are stored in MBVariable before Remote_Connect and the
            ' init calls run. Code outside this form can then update the connection state, the
            ' Rx/Tx labels and the progress bar.
            MBVariable.StateDataReady = TlStrpLbl6_ConSts
            MBVariable.StateLabel = TlStrpLbl1_DataSts
            MBVariable.StateLedRx = TlStrpLbl2_ConSts
            MBVariable.StateLedTx = TlStrpLbl4_ConSts
            MBVariable.StateProgress = TlStrpPrgrssBr
            ' An exception in any step ends the rest of this sequence, and the form still loads.
            Remote_Connect()
            InitFormControls()
            Init_ScopeChart()
            Init_HarmonicChart()
            '========================================================================================
            CheckIfScadaPanelSelected()
            '========================================================================================
            Init_EventsTable()
            '========================================================================================

        Catch ex As Exception
        End Try
    End Sub


#End Region
    '===============================================================================================================

    Private Function AddControlToContainer(ByVal CntrlName As String) As Control

        ' Only the top level of Me.Controls is searched, not nested containers. If names repeat,
        ' the last match wins. If nothing matches, Nothing is returned.
        Dim FoundControl As Control = Nothing

        For Each ctl As Control In Me.Controls
            If ctl.Name = CntrlName Then
                FoundControl = ctl
            End If
        Next

        Return FoundControl
    End Function

    '===============================================================================================================
    Private Sub BtMdTlStrpMnItm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtMdTlStrpMnItm.Click
        SetDeviceBootMode()
    End Sub
    ''' <summary>
    ''' The boot command is sent only after OK is pressed and the password check returns 1. Cancel
    ''' does nothing, and any other password result shows "Password Fail".
    ''' </summary>
    Private Sub SetDeviceBootMode()
        Dim LocalMessage As String = ""

        Dim ReadPassWord As Integer = 0

        LocalMessage = "  When you press the OK button, the device will re-start the software in update mode."
        LocalMessage = LocalMessage + " During this process, unable to perform the main functions of the device and the connection will be lost."
        LocalMessage = LocalMessage + " For the system safety, make sure the device is unplugged to the mains and genset connections."
        LocalMessage = LocalMessage + " When the software installation process is complete, restart the device."
        LocalMessage = LocalMessage + " After this process, your device updated and ready to connect with Rainbow Plus software."

        If MsgBox(LocalMessage, MsgBoxStyle.OkCancel, "Warning!") = MsgBoxResult.Ok Then
            ReadPassWord = UnLockDevCnfgRdPassWord()

            If ReadPassWord = 1 Then
                ' The outcome is read from MBVariable.UsbBufWrSucces, not from this function's
                ' return value.
                SendBootCommand_124()
                If MBVariable.UsbBufWrSucces Then
                    ' After a successful send, the USB link is closed, both status texts are
                    ' updated and scanning is switched off through ScanModeActive.
                    frmMainConnection.UsbClosing()
                    frmMainConnection.TlStrp_Status.Text = "No Connection !"
                    TlStrpLbl1_DataSts.Text = "Sent to the boot command !"
                    ScanModeActive = False
                Else
                    TlStrpLbl1_DataSts.Text = "Not sent to the boot command !"
                End If

            Else
                MsgBox("Password Fail")
            End If
        End If


    End Sub

    ''' <summary>
    ''' Returns False only when not connected. An exception from the HID exchange shows a message
    ''' box and is rethrown, so callers see the exception rather than False.
    ''' </summary>
    Private Function SendBootCommand_124() As Boolean
        Dim ReturnVal As Boolean = True

        Dim MBReturnVar As Byte = 0

        ' Old MB variables are cleared before the new register data and addressing are set.
        MBVariable.ClrMBVars()
        If MBVariable.ConnectStatus Then

            MBVariable.MBRegisterDataVar = 1

            ' The next call takes its slave address and data address from MBVariable.
            MBVariable.SetMBVars(16390, 1, 1)

            ' The frame is built into MBTxBuf, and the returned byte is passed on to the report
            ' exchange.
            MBReturnVar = MBVariable.MBHandFunction.MBWriteSingleRegister(MBVariable.MBSlvAddrVar, MBVariable.MBDtAddrVar, MBVariable.MBRegisterDataVar, MBVariable.MBTxBuf)

            Try
                ' The HID device is searched for only when not already detected. If it is still
                ' not found, nothing is sent, but the delay below still runs and True is returned.
                If Not MBVariable.myDeviceDetected Then
                    MBVariable.myDeviceDetected = MBVariable.FindTheHid()
                End If
                If MBVariable.myDeviceDetected Then
                    MBVariable.ExchangeInputAndOutputReports(MBReturnVar)

                End If
            Catch ex As Exception
                ReturnVal = False
                MsgBox(ex.Message, vbInformation, MBVariable.MsgBxPrgTitleStr)
                Throw
            End Try
            ' With a delay of zero or less, the wait is skipped. Otherwise the timer interval is
            ' set and TimeOutFlag is cleared before the timer starts.
            If MBVariable.MBUsbPcktDly > 0 Then
                MBVariable.Tmr_TimeOut.Interval = MBVariable.MBUsbPcktDly
                MBVariable.TimeOutFlag = False
                MBVariable.Tmr_TimeOut.Enabled = True    '   Start time count
                ' The loop keeps the UI alive with DoEvents and 2 ms sleeps. It ends only when
                ' TimeOutFlag becomes True or AllLoopEnable becomes False.
                While ((Not MBVariable.TimeOutFlag) And MBVariable.AllLoopEnable)
                    '==================================================================================
                    Application.DoEvents()
                    Thread.Sleep(2)

                    '==================================================================================

                End While
            End If '   MBVariable.MBUsbPcktDly > 0
        Else
            ReturnVal = False
        End If
        Return ReturnVal
    End Function

#Region "Formating Controls"

    ''' <summary>
    ''' When sts is False, the bar is hidden and reset. When True, the maximum is the expected
    ''' packet count, e.g. types 1, 2 and 4 with defaults give 32 * 1 = 32.
    ''' </summary>
    Public Sub SetPrgrssBrVal(ByVal sts As Boolean, Optional ByVal RegCnt As Integer = 64, Optional ByVal BlckCnt As Integer = 32, Optional ByVal Cfc As Integer = 1, Optional ByVal RdWr As Integer = 0)
        Try
            Dim PrBrMax As Integer
            If sts Then
                '=================================================================================================================
                Select Case MBVariable.ConnectionDataPack.ConnectionType

                    Case Is = 4                              '=======
                        PrBrMax = BlckCnt * Cfc
                        '================================================================================================================
                    Case Is = 1     '=======
                        PrBrMax = BlckCnt * Cfc
                    Case Is = 2     '=======
                        PrBrMax = BlckCnt * Cfc
                        '================================================================================================================
                    Case Is = 3                  '=================
                        ' Type 3 splits all registers into packets of 28 for reads or 26 for
                        ' writes, rounded up. With defaults, 64 * 32 = 2048, 2048 \ 28 = 73 with
                        ' remainder 4, so the maximum is 74. At or below one packet, or for an
                        ' unlisted type, PrBrMax stays 0.
                        Dim RegCntAll As Integer
                        RegCntAll = RegCnt * BlckCnt
                        If (RdWr = 0) Then
                            MBVariable.UsbMaxDataSize = 28
                        Else
                            MBVariable.UsbMaxDataSize = 26
                        End If
                        If RegCntAll > MBVariable.UsbMaxDataSize Then
                            ' A quotient above 255, e.g. more than 7167 registers on a read, makes
                            ' CByte throw. The catch below then leaves the bar unchanged.
                            PrBrMax = CByte(RegCntAll \ MBVariable.UsbMaxDataSize) * Cfc
                            If RegCntAll Mod MBVariable.UsbMaxDataSize > 0 Then
                                PrBrMax = ((RegCntAll \ MBVariable.UsbMaxDataSize) + 1) * Cfc
                            End If
                        End If
                End Select

                ' The shared counter is reset together with the bar so that progress starts from
                ' zero.
                MBVariable.PrgrsBarCnt = 0
                TlStrpPrgrssBr.Maximum = PrBrMax
                TlStrpPrgrssBr.Value = 0
                TlStrpPrgrssBr.Visible = True
            Else
                TlStrpPrgrssBr.Visible = False
                TlStrpPrgrssBr.Value = 0
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Every TabControl in MainForm_ConfigurationTabs is enabled or disabled as a whole.
    ''' </summary>
    Private Sub EngageAllConfigutaionTabs(ByVal state As Boolean)
        Dim tabPg As TabControl
        For Each tabPg In MainForm_ConfigurationTabs
            tabPg.Enabled = state
        Next
    End Sub

    Private Sub Btn_RdFrmDev_Click(sender As Object, e As EventArgs) Handles Btn_RdFrmDev.Click
        ReadFromDevice()
    End Sub
    Private Sub Btn_WrToDev_Click(sender As Object, e As EventArgs) Handles Btn_WrToDev.Click
        WriteToDevice()
    End Sub

    ''' <summary>
    ''' JustRead and JustWrite first disable every button and then enable their own group. ReadAvaible and
    ''' WriteAvaible only enable their group and leave the other buttons unchanged.
    ''' </summary>
    Private Sub Set_ReadWriteButtons(ByVal state As ReadWriteButtonsState)
        Select Case state
            Case ReadWriteButtonsState.JustRead
                ' AllDisable is applied first through a one-level recursive call, so only the read
                ' group ends up enabled.
                Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)
                Btn_RdFrmDev.Enabled = True
                Btn_RdFrmFile.Enabled = True
                Btn_ReadEventLogFromDevice.Enabled = True
                Btn_ReadDataLogFromDevice.Enabled = True
            Case ReadWriteButtonsState.JustWrite
                Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)
                Btn_WrToDev.Enabled = True
                Btn_WrToFile.Enabled = True

            Case ReadWriteButtonsState.ReadAvaible
                Btn_RdFrmDev.Enabled = True
                Btn_RdFrmFile.Enabled = True
                Btn_ReadEventLogFromDevice.Enabled = True
                Btn_ReadDataLogFromDevice.Enabled = True
            Case ReadWriteButtonsState.WriteAvaible
                Btn_WrToDev.Enabled = True
                Btn_WrToFile.Enabled = True
            Case ReadWriteButtonsState.AllAvaible
                Btn_RdFrmDev.Enabled = True
                Btn_RdFrmFile.Enabled = True
                Btn_WrToDev.Enabled = True
                Btn_WrToFile.Enabled = True
                Btn_ReadEventLogFromDevice.Enabled = True
                Btn_ReadDataLogFromDevice.Enabled = True
            Case ReadWriteButtonsState.AllDisable
                Btn_RdFrmDev.Enabled = False
                Btn_RdFrmFile.Enabled = False
                Btn_WrToDev.Enabled = False
                Btn_WrToFile.Enabled = False
                Btn_ReadEventLogFromDevice.Enabled = False
                Btn_ReadDataLogFromDevice.Enabled = False

        End Select
    End Sub

#End Region

    '=================================================================================================================================
    Private Sub TrVw_Configuration_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TrVw_Configuration.AfterSelect

        Dim tabCntrl As TabControl
        Dim tbPg As Integer

        ' A child node's parent text names the tab control and its own text names the page. A
        ' top-level node selects page 0 of its control. Nothing happens when CheckIfTabIsVisible
        ' returns Nothing.
        If Not TrVw_Configuration.SelectedNode.Parent Is Nothing Then   'There is a parent Tab?
            tabCntrl = CheckIfTabIsVisible(TrVw_Configuration.SelectedNode.Parent.Text)
            If Not tabCntrl Is Nothing Then
                tbPg = CheckIfTabPageSelected(tabCntrl, TrVw_Configuration.SelectedNode.Text)
                tabCntrl.SelectTab(tbPg)
            End If
        Else 'There is NO parent tab
            tabCntrl = CheckIfTabIsVisible(TrVw_Configuration.SelectedNode.Text)
            If Not tabCntrl Is Nothing Then
                tabCntrl.SelectTab(0)
            End If
        End If
    End Sub

End Class
End Namespace
