' Handles start-up and teardown of the main window. At load it hands its timer and status-bar
' controls to shared module state, binds the data displays and restores persisted user settings,
' pulling out-of-range values back into range and saving them. It then either fills the
' configuration pages from a file when working offline or starts a remote connection. Choosing a
' SCADA tree node selects the tab with the same position and sets LcdRdDataEnb. Disposal calls
' ScadaStop and stops both timers, and closing the form shows the connection form again.
Namespace D9001D
Partial Public Class MainFrm_GB500
    Inherits System.Windows.Forms.Form

#Region "Declaration"

    ''' <summary>
    ''' Set to False during Main_Load, before any connection is started.
    ''' </summary>
    Public PollStatus As Boolean

    ''' <summary>
    ''' Restored from settings by InitUsrSettings, kept within 10..100 and passed to
    ''' SetScale_THD_Graph.
    ''' </summary>
    Private THDChrtSclIx As Integer
    ''' <summary>
    ''' Restored from settings by InitUsrSettings, kept within 1..5 and passed to
    ''' SetScale_Scope_Graph.
    ''' </summary>
    Private ScopeChrtSclIx As Integer

    ''' <summary>
    ''' True when the UsrSt_PassEnb setting is off; SetMainTab only jumps to tab 10 when this is
    ''' True.
    ''' </summary>
    Public CnfgModeEnable As Boolean

    Public Const MBPollTimeMin As Int32 = 100

    ''' <summary>
    ''' Falls back to the application directory when the saved setting is empty.
    ''' </summary>
    Private CnfgPrmPathStr As String

    Private LangFilePathStr As String

    ''' <summary>
    ''' Indices into UsrPgPrmStr; InitUsrSettings fills slots 0 through 11 from the settings
    ''' UsrPgPrmIx1..UsrPgPrmIx12.
    ''' </summary>
    Public UsrPgPrmIxBuf() As Integer
    ''' <summary>
    ''' True only while the first node of TrVw_MainScd is the selected node.
    ''' </summary>
    Private LcdRdDataEnb As Boolean

#End Region

#Region "Init"

    ''' <summary>
    ''' Each step has its own Try so that an exception in one still lets the later ones run; every
    ''' error is shown in a message box.
    ''' </summary>
    Private Sub MainFrmm_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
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

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim e As CreateParams = MyBase.CreateParams

            ' &H2000000 is the Win32 WS_EX_COMPOSITED extended style, which paints the form and
            ' its child controls double-buffered to reduce flicker.
            e.ExStyle = e.ExStyle Or (&H2000000)

            Return e
        End Get
    End Property


    Private Sub MainFrm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Makes the connection form visible again and clears its _FormShowEnable flag when this
        ' window closes.
        My.Forms.frmMainConnection.Visible = True
        My.Forms.frmMainConnection._FormShowEnable = False
    End Sub

    Private Sub Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Gives the module this form's timer so module code can start and stop polling.
        MainControlModule.PollingTimer = PollingTimer

        ReadLanguageToolStripMenuItem.Visible = False
        WriteLngToFileToolStripMenuItem.Visible = False

        If workOfflineD500 Then
            DeviceType = deviceTypeWorkOffline
        End If

        ChangeComponentLanguage()

        SetFrameSize()
        HideUnUsedObj()

        GetSwVersion()

        SetClrCntrsRstBtn(False)

        PollStatus = False

        CrtAllShdwLbl()
        DigInStrASCII()

        DataBndDigIN()
        DataBndDigOUT()
        DataBndAnIN()
        DataBndMisc()
        DataBndConfig()
        DataBindUsrPg()
        InitScndValLbl()

        ' InitUsrSettings fills UsrPgPrmIxBuf, so DataBindUsrPg runs a second time below, after
        ' those indices are restored.
        InitUsrSettings()
        DataBindUsrPg()
        InitPnlButton()
        InitConImage()
        InitProgStsLed()

        AllEvntEnb = True
        FastRqstRspns = False

        UserOutputsLabel_updateNames()

        DelLogFile()

        ' Hands the status-bar labels, LEDs and progress bar to shared state so code outside the
        ' form can report status through them.
        StateDataReady = TlStrpLbl6_ConSts
        StateLabel = TlStrpLbl1_DataSts
        StateLedRx = TlStrpLbl2_ConSts
        StateLedTx = TlStrpLbl4_ConSts
        StateProgress = TlStrpPrgrssBr


        ' In offline mode the device configuration comes from a file and the config pages are
        ' filled from it. The flag is then cleared so that a later load connects to the device
        ' instead.
        If (workOfflineD500) Then

            GetDeviceCnfgAllFrmFile()

            InitCnfgDigIO()

            SetPageModuleConfig()
            SetPageGensConfig()
            SetPageMainsConfig()
            SetPageEngConfig()
            SetPageCommConfig()

            If Btn_WrToFile.Enabled = False Then
                Btn_WrToFile.Enabled = True
            End If

            'Disable OFFLine work
            workOfflineD500 = False
        Else
            Remote_Connect()
        End If

    End Sub

    ''' <summary>
    ''' MainTabPg is only compared with zero. For example, MainTabPg = 3 selects tab 10 when
    ''' CnfgModeEnable is True, but tab 0 when it is False. Any exception is swallowed, leaving the
    ''' current tab as it was.
    ''' </summary>
    Private Sub SetMainTab()
        Dim MainTabIx As Integer

        Try

            'Finding Last active Tab,select it
            MainTabIx = My.Settings.MainTabPg

            If (MainTabIx <> 0) And CnfgModeEnable Then

                SlctMainTab(10)
            Else
                SlctMainTab(0)
            End If

        Catch ex As Exception
        End Try

    End Sub

#End Region

#Region "SetMainFrm"

    ''' <summary>
    ''' The form opens at its designer minimum size.
    ''' </summary>
    Private Sub SetFrameSize()

        Width = Me.MinimumSize.Width
        Height = Me.MinimumSize.Height

    End Sub

#End Region

#Region "HideUnUsedObj"

    Private Sub HideUnUsedObj()

    End Sub

#End Region

#Region "User Settings"
    ''' <summary>
    ''' Each out-of-range setting is corrected inside My.Settings itself, so the corrected value is
    ''' what gets saved. An exception stops the remaining settings from loading and is shown with
    ''' the program title.
    ''' </summary>
    Private Sub InitUsrSettings()
        Try

            ' The password setting is inverted into CnfgModeEnable, and the two menu items are
            ' checked to match it.
            If My.Settings.UsrSt_PassEnb = True Then
                EnableTlStrpMnItm.Checked = True

                DisableTlStrpMnItm.Checked = False

                CnfgModeEnable = False
            Else

                EnableTlStrpMnItm.Checked = False

                DisableTlStrpMnItm.Checked = True

                CnfgModeEnable = True


            End If


            ' Values above 2 reset to 0; negative values are not checked.
            If My.Settings.ConType_UsrSet > 2 Then My.Settings.ConType_UsrSet = 0
            ConnectType = My.Settings.ConType_UsrSet

            PortName = My.Settings.PortName_UsrSet

            BaudSet = My.Settings.BaudRt_UsrSet

            ParitySet = My.Settings.Parity_UsrSet

            ' Out of range becomes 100; for example, a stored 5 or 150 becomes 100.
            If (My.Settings.THDSclIx_UsrSet < 10) Or (My.Settings.THDSclIx_UsrSet > 100) Then My.Settings.THDSclIx_UsrSet = 100
            THDChrtSclIx = My.Settings.THDSclIx_UsrSet

            SetScale_THD_Graph(THDChrtSclIx)


            ' Out of range becomes 5; for example, a stored 0 becomes 5.
            If (My.Settings.ScopeSclIx_UsrSet < 1) Or (My.Settings.ScopeSclIx_UsrSet > 5) Then My.Settings.ScopeSclIx_UsrSet = 5
            ScopeChrtSclIx = My.Settings.ScopeSclIx_UsrSet

            SetScale_Scope_Graph(ScopeChrtSclIx)

            ' An empty path defaults to the application directory and is written back to the
            ' settings.
            If My.Settings.EvntRcrdPath = "" Then

                EvntRcrdPathStr = My.Application.Info.DirectoryPath
                My.Settings.EvntRcrdPath = EvntRcrdPathStr
            Else
                EvntRcrdPathStr = My.Settings.EvntRcrdPath

            End If

            If My.Settings.CnfgPrmPath = "" Then

                CnfgPrmPathStr = My.Application.Info.DirectoryPath
                My.Settings.CnfgPrmPath = CnfgPrmPathStr
            Else
                CnfgPrmPathStr = My.Settings.CnfgPrmPath

            End If

            ' The default is the LangFilesForDevice subfolder of the application directory.
            If My.Settings.LangFilePathStr = "" Then

                LangFilePathStr = My.Application.Info.DirectoryPath & "\LangFilesForDevice"
                My.Settings.LangFilePathStr = LangFilePathStr
            Else
                LangFilePathStr = My.Settings.LangFilePathStr

            End If


            ' Only the upper bound is enforced. If UsrPgPrmStr has 20 entries, a stored 25 becomes
            ' 19, while negative values pass through unchanged.
            If My.Settings.UsrPgPrmIx1 > (UsrPgPrmStr.Length - 1) Then My.Settings.UsrPgPrmIx1 = (UsrPgPrmStr.Length - 1)
            UsrPgPrmIxBuf(0) = My.Settings.UsrPgPrmIx1

            If My.Settings.UsrPgPrmIx2 > (UsrPgPrmStr.Length - 1) Then My.Settings.UsrPgPrmIx2 = (UsrPgPrmStr.Length - 1)
            UsrPgPrmIxBuf(1) = My.Settings.UsrPgPrmIx2

            If My.Settings.UsrPgPrmIx3 > (UsrPgPrmStr.Length - 1) Then My.Settings.UsrPgPrmIx3 = (UsrPgPrmStr.Length - 1)
            UsrPgPrmIxBuf(2) = My.Settings.UsrPgPrmIx3

            If My.Settings.UsrPgPrmIx4 > (UsrPgPrmStr.Length - 1) Then My.Settings.UsrPgPrmIx4 = (UsrPgPrmStr.Length - 1)
            UsrPgPrmIxBuf(3) = My.Settings.UsrPgPrmIx4

            If My.Settings.UsrPgPrmIx5 > (UsrPgPrmStr.Length - 1) Then My.Settings.UsrPgPrmIx5 = (UsrPgPrmStr.Length - 1)
            UsrPgPrmIxBuf(4) = My.Settings.UsrPgPrmIx5

            If My.Settings.UsrPgPrmIx6 > (UsrPgPrmStr.Length - 1) Then My.Settings.UsrPgPrmIx6 = (UsrPgPrmStr.Length - 1)
            UsrPgPrmIxBuf(5) = My.Settings.UsrPgPrmIx6

            If My.Settings.UsrPgPrmIx7 > (UsrPgPrmStr.Length - 1) Then My.Settings.UsrPgPrmIx7 = (UsrPgPrmStr.Length - 1)
            UsrPgPrmIxBuf(6) = My.Settings.UsrPgPrmIx7

            If My.Settings.UsrPgPrmIx8 > (UsrPgPrmStr.Length - 1) Then My.Settings.UsrPgPrmIx8 = (UsrPgPrmStr.Length - 1)
            UsrPgPrmIxBuf(7) = My.Settings.UsrPgPrmIx8

            If My.Settings.UsrPgPrmIx9 > (UsrPgPrmStr.Length - 1) Then My.Settings.UsrPgPrmIx9 = (UsrPgPrmStr.Length - 1)
            UsrPgPrmIxBuf(8) = My.Settings.UsrPgPrmIx9

            If My.Settings.UsrPgPrmIx10 > (UsrPgPrmStr.Length - 1) Then My.Settings.UsrPgPrmIx10 = (UsrPgPrmStr.Length - 1)
            UsrPgPrmIxBuf(9) = My.Settings.UsrPgPrmIx10

            If My.Settings.UsrPgPrmIx11 > (UsrPgPrmStr.Length - 1) Then My.Settings.UsrPgPrmIx11 = (UsrPgPrmStr.Length - 1)
            UsrPgPrmIxBuf(10) = My.Settings.UsrPgPrmIx11

            If My.Settings.UsrPgPrmIx12 > (UsrPgPrmStr.Length - 1) Then My.Settings.UsrPgPrmIx12 = (UsrPgPrmStr.Length - 1)
            UsrPgPrmIxBuf(11) = My.Settings.UsrPgPrmIx12

        Catch ex As Exception
            MessageBox.Show(ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "GetSofware Version"
    ''' <summary>
    ''' Appends the localized "Version" word and Major.Minor.Build to the existing title; for
    ''' example, version 2.1.7 adds "Version 2.1.7". Errors are ignored and leave the title
    ''' unchanged.
    ''' </summary>
    Private Sub GetSwVersion()
        Try
            'set form text
            Text = Me.Text & String.Format(languageDict("Version") & " {0}.{1}.{2}", My.Application.Info.Version.Major, My.Application.Info.Version.Minor, My.Application.Info.Version.Build)


        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "ScdTrVw_Click"

    Private Sub TrVw_MainScd_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TrVw_MainScd.AfterSelect

        RefreshTrVwScd(e.Node.Name)

    End Sub

    Private Sub TrVw_MainConfig_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TrVw_MainConfig.AfterSelect

        RefreshTrVwCnfg(e.Node.Name)

    End Sub

    ''' <summary>
    ''' Matches by node name against root nodes 0..12 and selects the tab with the same index. A
    ''' name that matches none of them leaves the tab unchanged, and duplicate names resolve to the
    ''' first matching case.
    ''' </summary>
    Private Sub RefreshTrVwScd(ByVal NdName As String)

        Select Case NdName

            Case TrVw_MainScd.Nodes(0).Name
                TbCntrl_AllViewScd.SelectTab(0)
            Case TrVw_MainScd.Nodes(1).Name
                TbCntrl_AllViewScd.SelectTab(1)
            Case TrVw_MainScd.Nodes(2).Name
                TbCntrl_AllViewScd.SelectTab(2)
            Case TrVw_MainScd.Nodes(3).Name
                TbCntrl_AllViewScd.SelectTab(3)
            Case TrVw_MainScd.Nodes(4).Name
                TbCntrl_AllViewScd.SelectTab(4)
            Case TrVw_MainScd.Nodes(5).Name
                TbCntrl_AllViewScd.SelectTab(5)
            Case TrVw_MainScd.Nodes(6).Name
                TbCntrl_AllViewScd.SelectTab(6)
            Case TrVw_MainScd.Nodes(7).Name
                TbCntrl_AllViewScd.SelectTab(7)
            Case TrVw_MainScd.Nodes(8).Name
                TbCntrl_AllViewScd.SelectTab(8)
            Case TrVw_MainScd.Nodes(9).Name
                TbCntrl_AllViewScd.SelectTab(9)
            Case TrVw_MainScd.Nodes(10).Name
                TbCntrl_AllViewScd.SelectTab(10)
            Case TrVw_MainScd.Nodes(11).Name
                TbCntrl_AllViewScd.SelectTab(11)
            Case TrVw_MainScd.Nodes(12).Name
                TbCntrl_AllViewScd.SelectTab(12)
        End Select


        If NdName = TrVw_MainScd.Nodes(0).Name Then
            LcdRdDataEnb = True

        Else
            LcdRdDataEnb = False
        End If


    End Sub
#End Region

End Class
End Namespace
