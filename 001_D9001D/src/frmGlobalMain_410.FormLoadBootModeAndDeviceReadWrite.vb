' Prepares the main device form and drives its device-level commands: on load it wires the
' status-bar labels, LEDs and progress bar into the shared MBVariable state, connects, and then
' sets up controls, charts, the SCADA panel and the event table. The boot-mode menu item leads to
' a confirmation dialog, a password unlock and a single Modbus register write over the USB HID
' link. After that write the handler waits on a shared timeout timer and then closes the USB
' connection. Other helpers size the transfer progress bar for each connection type and switch the
' read/write buttons between fixed sets.
Imports System.Threading
Imports System.IO.Ports
Imports System.Windows.Forms.DataVisualization.Charting

Namespace D9001D
Partial Public Class frmGlobalMain_410
    Inherits System.Windows.Forms.Form

#Region "Variables"

#End Region

    ''' <summary>
    ''' Disposes this form first and then shows the connection form again, clearing its
    ''' _FormShowEnable flag.
    ''' </summary>
    Private Sub frmGlobalMain_410_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'Reset to default state and destroy this form then close                  
        Me.Dispose()
        frmMainConnection.Visible = True
        frmMainConnection._FormShowEnable = False
    End Sub

    Private Sub frmGlobalMain_410_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' An exception in any step skips the remaining initialisation and shows its message.
        Try
            ' Hands this form's timer to the shared module so that polling code outside the form
            ' drives this instance's timer.
            MainControlModule.PollingTimer = PollingTimer

            UploadLogoToolStripMenuItem.Visible = False
            LanguageMangmentToolStripMenuItem.Visible = False
            ' Boot mode starts disabled; nothing in this file enables it again.
            BtMdTlStrpMnItm.Enabled = False

            'Find and set the available communication for the form
            '-------------------------------------------------------------------------------------
            MBVariable.StateDataReady = TlStrpLbl6_ConSts
            ' The shared communication code reports ready, data, receive, transmit and progress
            ' state through these status-bar items, so they must be assigned before Remote_Connect
            ' runs.
            MBVariable.StateLabel = TlStrpLbl1_DataSts
            MBVariable.StateLedRx = TlStrpLbl2_ConSts
            MBVariable.StateLedTx = TlStrpLbl4_ConSts
            MBVariable.StateProgress = TlStrpPrgrssBr
            Remote_Connect()

            'Init the form controls
            '-------------------------------------------------------------------------------------
            Call InitFormControls()

            'Initializes the waveforms and harmonic graph
            '-------------------------------------------------------------------------------------
            Init_ScopeChart()
            Init_HarmonicChart()

            'Scada
            '-------------------------------------------------------------------------------------
            Call CheckIfScadaPanelSelected()

            'Init Event Table
            '-------------------------------------------------------------------------------------
            Init_EventsTable()

        Catch ex As Exception
            ' Any failure during load lands here, and the rest of the initialisation steps are
            ' skipped.
            MsgBox(ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

#Region "Module Form Lever"

    ''' <summary>
    ''' Searches only the form's direct child controls, not nested containers, and returns Nothing
    ''' when no name matches.
    ''' </summary>
    Private Function AddControlToContainer(ByVal CntrlName As String) As Control
        Dim trlCntrlWithNewHandle As Control = Nothing

        'look at each control on the form
        '----------------------------------------------------------------------------------------------
        For Each contrl As Control In Controls

            ' The loop has no early exit, so when several controls share a name the last one found
            ' is returned.
            If contrl.Name = CntrlName Then
                trlCntrlWithNewHandle = contrl

            End If
        Next

        Return trlCntrlWithNewHandle
    End Function

#End Region

#Region "FORM Design Properties"

    Private Sub BtMdTlStrpMnItm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtMdTlStrpMnItm.Click
        SetDeviceBootMode()
    End Sub

    ''' <summary>
    ''' Runs three gates in order: the user must press OK, the password unlock must return 1, and
    ''' the USB write must report success before the connection is torn down.
    ''' </summary>
    Private Sub SetDeviceBootMode()
        Dim StrMsg As String

        StrMsg = ""
        StrMsg = "  " & "When you press the OK button, the device will re-start the software in update mode."
        StrMsg = StrMsg & " " & "During this process, unable to perform the main functions of the device and the connection will be lost."
        StrMsg = StrMsg & " " & "For the system safety, make sure the device is unplugged to the mains and genset connections."
        StrMsg = StrMsg & " " & "When the software installation process is complete, restart the device."
        StrMsg = StrMsg & " " & "After this process, your device updated and ready to connect with Rainbow Plus software."

        If MsgBox(StrMsg, MsgBoxStyle.OkCancel, "Warning!") = MsgBoxResult.Ok Then

            If UnLockDevCnfgRdPassWord() = 1 Then

                ' Success is judged from MBVariable.UsbBufWrSucces, not from this function's
                ' Boolean result.
                SendBootCommand_124()

                If MBVariable.UsbBufWrSucces = True Then

                    '1) close handle and set the connection to idle state
                    frmMainConnection.UsbClosing()
                    frmMainConnection.TlStrp_Status.Text = "No Connection !"
                    TlStrpLbl1_DataSts.Text = "Sent to the boot command !"
                    ' Clears the scan flag once the connection has been dropped.
                    ScanModeActive = False

                Else
                    TlStrpLbl1_DataSts.Text = "Not sent to the boot command !"

                End If

            Else
                ' The boot command is never sent when the unlock fails.
                MsgBox("Password Fail")

            End If

        End If
    End Sub

    ''' <summary>
    ''' Clears the shared Modbus variables and builds a write-single-register frame with data 1 into
    ''' MBTxBuf. The value returned by the frame builder is passed on to the HID report exchange. It
    ''' returns False only when no connection is open; exceptions are rethrown.
    ''' </summary>
    Private Function SendBootCommand_124() As Boolean
        Dim BolRslt As Boolean = True
        Dim IntTxdByt As Byte = 0

        MBVariable.ClrMBVars()
        If MBVariable.ConnectStatus = True Then

            MBVariable.MBRegisterDataVar = 1
            MBVariable.SetMBVars(16390, 1, 1)
            IntTxdByt = MBVariable.MBHandFunction.MBWriteSingleRegister(MBVariable.MBSlvAddrVar, MBVariable.MBDtAddrVar, MBVariable.MBRegisterDataVar, MBVariable.MBTxBuf)
            Try
                ' Looks for the HID device only when it has not been found yet, so repeated calls
                ' reuse an earlier detection.
                If MBVariable.myDeviceDetected = False Then MBVariable.myDeviceDetected = MBVariable.FindTheHid()

                If MBVariable.myDeviceDetected = True Then MBVariable.ExchangeInputAndOutputReports(IntTxdByt)

            Catch ex As Exception
                BolRslt = False
                MsgBox(ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
                ' Rethrows after showing the message, so the caller receives the exception rather
                ' than a False result.
                Throw
            End Try

            '3) start timeout timer
            '-------------------------------------------------------------------------------------------------------
            If MBVariable.MBUsbPcktDly > 0 Then

                MBVariable.Tmr_TimeOut.Interval = MBVariable.MBUsbPcktDly
                MBVariable.TimeOutFlag = False
                MBVariable.Tmr_TimeOut.Enabled = True
                ' Busy-waits until TimeOutFlag is set or AllLoopEnable is cleared. DoEvents keeps
                ' the UI responsive, and Sleep(2) stops the loop from spinning at full CPU.
                While MBVariable.TimeOutFlag = False And MBVariable.AllLoopEnable = True
                    Application.DoEvents()

                    Thread.Sleep(2)

                End While

            End If

        Else
            ' Not connected: nothing is sent.
            BolRslt = False

        End If

        Return BolRslt

    End Function

#Region "Property window Login access"

    ''' <summary>
    ''' Sizes the progress bar to the number of packets expected. For serial, TCP/IP and SCADA this
    ''' is BlckCnt*Cfc. For USB the total register count is split into packets of 28 (reads) or 26
    ''' (writes) and rounded up.
    ''' </summary>
    Public Sub SetPrgrssBrVal(ByVal sts As Boolean, Optional ByVal RegCnt As Integer = 64, Optional ByVal BlckCnt As Integer = 32, Optional ByVal Cfc As Integer = 1, Optional ByVal RdWr As Integer = 0)
        Dim PrgrssBarMaxValue As Integer
        Dim tmpInt As Integer

        Try

            If sts = True Then

                '1) set the maximum value of the progress bar
                '-------------------------------------------------------------------------------------------------------
                Select Case MBVariable.ConnectionDataPack.ConnectionType
                    Case ConnectionTypes.SERIAL
                        PrgrssBarMaxValue = BlckCnt * Cfc

                    Case ConnectionTypes.TCPIP
                        PrgrssBarMaxValue = BlckCnt * Cfc

                    Case ConnectionTypes.SCADA
                        PrgrssBarMaxValue = BlckCnt * Cfc

                    Case ConnectionTypes.USB
                        ' Example with the defaults: 64*32 = 2048. For a read, 2048\28 = 73 with
                        ' remainder 4, giving 74*Cfc. For a write, 2048\26 = 78 with remainder 20,
                        ' giving 79*Cfc.
                        tmpInt = RegCnt * BlckCnt
                        If RdWr = 0 Then
                            MBVariable.UsbMaxDataSize = 28
                        Else
                            MBVariable.UsbMaxDataSize = 28 - 2
                        End If

                        ' When tmpInt fits in a single packet, or the connection type matches no
                        ' case, the maximum stays 0.
                        If tmpInt > MBVariable.UsbMaxDataSize Then
                            PrgrssBarMaxValue = Int(tmpInt \ MBVariable.UsbMaxDataSize) * Cfc
                            If (tmpInt Mod MBVariable.UsbMaxDataSize) > 0 Then PrgrssBarMaxValue = ((tmpInt \ MBVariable.UsbMaxDataSize) + 1) * Cfc
                        End If

                End Select

                ''For the blocks count use these vars
                MBVariable.PrgrsBarCnt = 0
                ' Setting Value to 0 after Maximum keeps Value within range, whatever the maximum
                ' turned out to be.
                TlStrpPrgrssBr.Maximum = PrgrssBarMaxValue
                TlStrpPrgrssBr.Value = 0
                TlStrpPrgrssBr.Visible = True

            Else
                ' Hides the bar and resets it to zero so the next transfer starts empty.
                TlStrpPrgrssBr.Visible = False
                TlStrpPrgrssBr.Value = 0

            End If

        Catch ex As Exception
            ' Errors are shown only when EXCEPTION_MSG_PERMISSION is set; otherwise they are
            ' silently dropped.
            If MBVariable.EXCEPTION_MSG_PERMISSION = True Then MessageBox.Show("frmGlobalMain_410/SetPrgrssBrVal() -->" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub

    ''' <summary>
    ''' Enables or disables every TabControl held in MainForm_ConfigurationTabs as a group.
    ''' </summary>
    Private Sub EngageAllConfigutaionTabs(ByVal state As Boolean)
        For Each tmpTbCntrl As TabControl In MainForm_ConfigurationTabs
            tmpTbCntrl.Enabled = state
        Next
    End Sub

    Private Sub Btn_RdFrmDev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_RdFrmDev.Click
        ReadFromDevice()
    End Sub

    Private Sub Btn_WrToDev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_WrToDev.Click
        WriteToDevice()
    End Sub

    ''' <summary>
    ''' JustRead and JustWrite first recurse with AllDisable, so they leave only their own set of
    ''' buttons enabled. AllDisable does not touch the RTC set button, so that button keeps whatever
    ''' state it already had.
    ''' </summary>
    Private Sub Set_ReadWriteButtons(ByVal state As ReadWriteButtonsState)
        Select Case state

            Case ReadWriteButtonsState.JustRead
                Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)
                Btn_RdFrmDev.Enabled = True
                Btn_RdFrmFile.Enabled = True
                Btn_ReadEventLogFromDevice.Enabled = True
                Btn_ReadDataLogFromDevice.Enabled = True

            Case ReadWriteButtonsState.JustWrite
                Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)
                Btn_WrToDev.Enabled = True
                Btn_WrToFile.Enabled = True
                ' The RTC set button sits deep inside a tab page, so it is located by walking the
                ' container path.
                FindCompSetEnable("Btn_Cntrl_SET_RTC", True, "Tbp_Controls_CihazParametreleri", 1, "GrpBx_Controller_RTC")

            Case ReadWriteButtonsState.ReadAvaible
                ' ReadAvaible and WriteAvaible only switch buttons on. Buttons that are already
                ' enabled stay enabled.
                Btn_RdFrmDev.Enabled = True
                Btn_RdFrmFile.Enabled = True
                Btn_ReadEventLogFromDevice.Enabled = True
                Btn_ReadDataLogFromDevice.Enabled = True

            ' Turns on the write-side buttons and the RTC set button without disabling any read
            ' buttons.
            Case ReadWriteButtonsState.WriteAvaible
                Btn_WrToDev.Enabled = True
                Btn_WrToFile.Enabled = True
                FindCompSetEnable("Btn_Cntrl_SET_RTC", True, "Tbp_Controls_CihazParametreleri", 1, "GrpBx_Controller_RTC")

            Case ReadWriteButtonsState.AllAvaible
                Btn_RdFrmDev.Enabled = True
                Btn_RdFrmFile.Enabled = True
                Btn_WrToDev.Enabled = True
                Btn_WrToFile.Enabled = True
                Btn_ReadEventLogFromDevice.Enabled = True
                Btn_ReadDataLogFromDevice.Enabled = True
                FindCompSetEnable("Btn_Cntrl_SET_RTC", True, "Tbp_Controls_CihazParametreleri", 1, "GrpBx_Controller_RTC")

            ' Turns off the six read/write buttons only.
            Case ReadWriteButtonsState.AllDisable
                Btn_RdFrmDev.Enabled = False
                Btn_RdFrmFile.Enabled = False
                Btn_WrToDev.Enabled = False
                Btn_WrToFile.Enabled = False
                Btn_ReadEventLogFromDevice.Enabled = False
                Btn_ReadDataLogFromDevice.Enabled = False

        End Select
    End Sub

    ''' <summary>
    ''' Walks Pnl_Main, then the named TabControl, then the child TabPage whose TabIndex equals
    ''' strTabPageIndex, then the named GroupBox and finally the named Button. The match uses
    ''' TabIndex rather than the page's position. If any level fails to match, no control changes.
    ''' </summary>
    Private Sub FindCompSetEnable(ByVal strComponentName As String, ByVal boolComponentEnable As Boolean, ByVal strTabCntrlName As String, ByVal strTabPageIndex As Integer, ByVal strGrpBxName As String)
        Try
            For Each ctrl As Control In Pnl_Main.Controls

                If TypeOf ctrl Is TabControl And ctrl.Name = strTabCntrlName Then
                    For Each tp As Control In ctrl.Controls
                        If TypeOf tp Is TabPage And tp.TabIndex = strTabPageIndex Then
                            For Each GpBx As Control In tp.Controls
                                If TypeOf GpBx Is GroupBox And GpBx.Name = strGrpBxName Then

                                    For Each btn As Control In GpBx.Controls
                                        If TypeOf btn Is Button And btn.Name = strComponentName Then
                                            btn.Enabled = boolComponentEnable
                                        End If
                                    Next
                                End If
                            Next
                        End If
                    Next
                End If

            Next

        Catch ex As Exception
            ' As in SetPrgrssBrVal, the message appears only when EXCEPTION_MSG_PERMISSION is set.
            If MBVariable.EXCEPTION_MSG_PERMISSION = True Then MessageBox.Show("frmGlobalMain_OG0201/FindCompSetEnable() -->" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub

    Public Event SelectedIndexChanged As TabControlEventHandler
#End Region

#End Region

End Class
End Namespace
