' Sets up the main window on load, ties the navigation trees to their tab pages, and stops timers
' when the form is disposed. On load, the form passes its polling timer to MainControlModule,
' sizes and titles the window, prepares tabs and the status-bar links, then either loads the
' configuration from a file (offline) or connects remotely. Selecting a node in either tree
' switches tabs; choosing the first SCADA node also turns on LCD data reading.
Imports System.Drawing.Drawing2D
Imports System.Threading
Imports D9001D.MainControlModule
Imports D9001D.MBVariable
Imports DK_MultiControls.MultiControls
Imports DK_MultiControls.MultiControls.DK_Instrument
Imports D9001D.Common
Imports D9001D.GSMTemptDetector
Imports D9001D.I2CTestModule


Namespace D9001D
Partial Public Class MainFrm_Basic_Template
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' DelayTimer is stopped on dispose; PollingTimer is also shared with MainControlModule during
    ''' load.
    ''' </summary>
    Public WithEvents DelayTimer As System.Windows.Forms.Timer
    Public WithEvents PollingTimer As System.Windows.Forms.Timer

    Private Sub MainFrmm_Disposed(sender As Object, e As EventArgs)

        ' Each stop step has its own Try, so a failure in one step is shown and the remaining
        ' timers are still stopped.
        Try
            ScadaStop()                 ' Stop Timer Polling 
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

    ''' <summary>
    ''' Closing this form shows frmMainConnection again and clears its _FormShowEnable flag.
    ''' </summary>
    Private Sub MainFrm_FormClosing(sender As Object, e As FormClosingEventArgs)
        frmMainConnection.Visible = True
        frmMainConnection._FormShowEnable = False
    End Sub

    Private Sub Main_Load(sender As Object, e As EventArgs)        ' Form load

        ' The module gets this form's polling timer first, before any of the connect or polling
        ' steps below can run.
        MainControlModule.PollingTimer = PollingTimer
        Call SetFrameSize()                 ' --- Set Windows frame size 
        GetSwVersion()                      ' --- Get software version

        AllConfgTbPgUnVisible()                                         ' --- Hidden all Config TabPage in TabControl
        TbCntrl_AllViewScd.Dock = DockStyle.Fill
        TbCntrl_AllViewScd.Visible = True
        Call AllConfgTbPgFillDock()
        PollStatus = False                                              ' --- Unsign polling 
        Call SetMainTab()                                           ' --- Select the main tabpage when startup
        Call InitConImage()                                          ' --- Initial the connect type Image on Toolstrip
        AllEvntEnb = True
        FastRqstRspns = False
        StateDataReady = TlStrpLbl6_ConSts
        StateLabel = TlStrpLbl1_DataSts
        StateLedRx = TlStrpLbl2_ConSts
        StateLedTx = TlStrpLbl4_ConSts
        StateProgress = TlStrpPrgrssBr

        ' Offline mode loads the device configuration from a file instead of connecting, and
        ' enables writing it back.
        If workOfflineD500 Then
            '-------open file
            GetDeviceCnfgAllFrmFile()
            SetPageGensConfig()

            If Not Btn_WrToFile.Enabled Then
                Btn_WrToFile.Enabled = True
            End If

            ' The flag is cleared after use, so the next load connects remotely unless something
            ' sets the flag again.
            workOfflineD500 = False

        Else
            Remote_Connect()
        End If

    End Sub

    Private Sub SetMainTab()
        Try
            Dim MainTabPg As Integer = My.Settings.MainTabPg

            ' Tab 10 opens only when the saved page setting is nonzero and config mode is enabled;
            ' any error leaves the tab unchanged.
            If (Not MainTabPg = 0) And CnfgModeEnable Then
                SlctMainTab(10)
            Else
                SlctMainTab(0)
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The window always starts at its minimum size.
    ''' </summary>
    Private Sub SetFrameSize()

        Me.Width = CInt(Me.MinimumSize.Width)
        Me.Height = CInt(Me.MinimumSize.Height)
    End Sub

    Private Sub GetSwVersion()             '---- Get Software Version 
        Try
            ' Appends a localized label and the major.minor version, so version 2.5 adds
            ' "(<Version text> 2.5)"; if this fails, the title is left unchanged.
            Me.Text &= String.Format("(" & languageDict("Version") & " {0}.{1})", My.Application.Info.Version.Major, My.Application.Info.Version.Minor)

        Catch ex As Exception
        End Try
    End Sub

    Private Sub TrVw_MainScd_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TrVw_MainScd.AfterSelect
        RefreshTrVwScd(e.Node.Name)
    End Sub

    Private Sub TrVw_MainConfig_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TrVw_MainConfig.AfterSelect
        RefreshTrVwCnfg(e.Node.Name)
    End Sub

    Private Sub RefreshTrVwScd(NdName As String)
        ' Top-level nodes 0 to 3 map one-to-one to tabs 0 to 3; any other name leaves the current
        ' tab selected.
        Select Case NdName
            Case TrVw_MainScd.Nodes(0).Name
                TbCntrl_AllViewScd.SelectTab(0)
            Case TrVw_MainScd.Nodes(1).Name
                TbCntrl_AllViewScd.SelectTab(1)
            Case TrVw_MainScd.Nodes(2).Name
                TbCntrl_AllViewScd.SelectTab(2)
            Case TrVw_MainScd.Nodes(3).Name
                TbCntrl_AllViewScd.SelectTab(3)
        End Select

        ' LCD data reading stays on only while the first SCADA node is selected; selecting any
        ' other node turns it off.
        If NdName = TrVw_MainScd.Nodes(0).Name Then           ' Screen SCADA 30/08/2012
            LcdRdDataEnb = True
        Else
            LcdRdDataEnb = False
        End If

    End Sub

    Private Sub RefreshTrVwCnfg(NdName As String)

        ' Group 0 and its first three children open tab 10, and group 1 and its first three
        ' children open tab 20; any other node does nothing.
        Select Case NdName
            Case TrVw_MainConfig.Nodes(0).Name
                SlctMainTab(10)
            Case TrVw_MainConfig.Nodes(0).Nodes(0).Name
                SlctMainTab(10)
            Case TrVw_MainConfig.Nodes(0).Nodes(1).Name
                SlctMainTab(10)
            Case TrVw_MainConfig.Nodes(0).Nodes(2).Name
                SlctMainTab(10)
            Case TrVw_MainConfig.Nodes(1).Name
                SlctMainTab(20)
            Case TrVw_MainConfig.Nodes(1).Nodes(0).Name
                SlctMainTab(20)
            Case TrVw_MainConfig.Nodes(1).Nodes(1).Name
                SlctMainTab(20)
            Case TrVw_MainConfig.Nodes(1).Nodes(2).Name
                SlctMainTab(20)

        End Select
    End Sub

    Private Sub InitConImage()        ' Dinh nghia Image
        Const NoOfconnType As Integer = 3
        ' ReDim takes the upper bound, so this makes three slots: 0 COM, 1 TCP, 2 USB.
        ReDim CnctTypImg(NoOfconnType - 1)     ' Khai bao 3 picture images

        CnctTypImg(0) = My.Resources.ComCnct
        CnctTypImg(1) = My.Resources.TcpCnct
        CnctTypImg(2) = My.Resources.UsbCnct

        TlStrpLbl_CnctType.BackColor = Color.Transparent
        TlStrpLbl_CnctType.BackgroundImageLayout = ImageLayout.Zoom
    End Sub
End Class
End Namespace
