' Sets up the main window when it loads and switches tab pages when a tree node is picked.
' Main_Load runs a fixed startup chain: buffers, language, window size, version in the title,
' labels, data bindings, user settings from My.Settings, then the status-bar controls handed to
' MBVariable. It ends with one of two branches: offline, it fills the configuration pages from a
' file; otherwise it calls Remote_Connect. InitUsrSettings clamps stored settings before copying
' them into the connection, chart-scale, path and user-page fields read elsewhere in the class.
' The two AfterSelect handlers pass the picked node's Name to routines that choose the matching
' tab.
Imports System.IO.Ports
Imports System.Threading
Imports DK_MultiControls

Namespace D9001D
Partial Public Class MainFrm_D501
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set to False during Main_Load, before any connection is made.
    ''' </summary>
    Public PollStatus As Boolean
    Dim THDChrtSclIx As Int32
    Dim ScopeChrtSclIx As Int32
    ''' <summary>
    ''' Set by InitUsrSettings as the opposite of the stored password-enable setting, and read by
    ''' SetMainTab.
    ''' </summary>
    Public CnfgModeEnable As Boolean
    Public ConnectType As Int32
    Public PortName As String
    Public BaudSet As Int32
    Public ParitySet As Int32
    Public DeviceType As Int32

    ''' <summary>
    ''' Serves both as the upper bound and as the fallback for the stored THD scale index in
    ''' InitUsrSettings.
    ''' </summary>
    Public Const MBPollTimeMin As Int32 = 100

    Dim EvntRcrdPathStr As String
    Dim CnfgPrmPathStr As String
    Dim LangFilePathStr As String

    ''' <summary>
    ''' InitUsrSettings writes indices 0 to 11, so this array needs at least 12 elements before that
    ''' call.
    ''' </summary>
    Public UsrPgPrmIxBuf() As Int32

    ''' <summary>
    ''' True only while the first node of TrVw_MainScd is selected, as set in RefreshTrVwScd.
    ''' </summary>
    Dim LcdRdDataEnb As Boolean

    Private Sub Main_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Runs first so that buffers such as UsrPgPrmIxBuf exist before InitUsrSettings fills
        ' them.
        InitBuffers()
        MainControlModule.PollingTimer = PollingTimer
        ReadLanguageToolStripMenuItem.Visible = False
        WriteLngToFileToolStripMenuItem.Visible = False
        ' The offline flag replaces any device type with deviceTypeWorkOffline for this load.
        If MBVariable.workOfflineD500 = True Then DeviceType = deviceTypeWorkOffline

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

        ' DataBindUsrPg is also called again after InitUsrSettings, so the user-page bindings are
        ' set up once more after UsrPgPrmIxBuf holds the stored indices.
        DataBindUsrPg()

        InitScndValLbl()

        InitUsrSettings()

        DataBindUsrPg()
        InitPnlButton()

        InitConImage()

        InitProgStsLed()

        MBVariable.AllEvntEnb = True

        'Variable flag to control polling request,
        'new feature of Version 1.1.2

        MBVariable.FastRqstRspns = False
        UserOutputsLabel_updateNames()
        ' These status-bar controls are handed to MBVariable before the branch below, so they are
        ' set on both the offline and the connect path.
        MBVariable.StateDataReady = TlStrpLbl6_ConSts
        MBVariable.StateLabel = TlStrpLbl1_DataSts
        MBVariable.StateLedRx = TlStrpLbl2_ConSts
        MBVariable.StateLedTx = TlStrpLbl4_ConSts
        MBVariable.StateProgress = TlStrpPrgrssBr

        ' Offline, the configuration is read from a file and each page is filled from it, with no
        ' device link.
        If MBVariable.workOfflineD500 Then

            'Get Configuration parameter data from file
            GetDeviceCnfgAllFrmFile()


            InitCnfgDigIO()

            SetPageModuleConfig()

            SetPageGensConfig()

            SetPageMainsConfig()

            SetPageEngConfig()

            SetPageCommConfig()

            If Me.Btn_WrToFile.Enabled = False Then Me.Btn_WrToFile.Enabled = True
            ' Cleared once the file-based pages are filled, so the offline flag does not stay set
            ' after this load.
            MBVariable.workOfflineD500 = False
        Else
            Remote_Connect()
        End If


    End Sub

    ''' <summary>
    ''' Only a nonzero saved index is tested; its value is not used. For example, MainTabPg = 3 with
    ''' CnfgModeEnable False gives tab 0, and with it True gives tab 10.
    ''' </summary>
    Private Sub SetMainTab()
        Dim SavdTabIx As Int32

        Try

            SavdTabIx = My.Settings.MainTabPg

            If SavdTabIx <> 0 And CnfgModeEnable = True Then
                SlctMainTab(10)
            Else
                SlctMainTab(0)
            End If

        Catch ex As Exception
            ' Errors are reported only when dbgMsgEnb is set; otherwise they are silently ignored.
            If dbgMsgEnb Then MsgBox("SetMainTab() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub

    ''' <summary>
    ''' Starts the window at its minimum allowed size.
    ''' </summary>
    Private Sub SetFrameSize()
        Me.Width = Me.MinimumSize.Width
        Me.Height = Me.MinimumSize.Height
    End Sub

    Private Sub HideUnUsedObj()
    End Sub

    Private Sub InitUsrSettings()
        Dim ex As Exception

        Try

            'Pass Enable button
            If My.Settings.UsrSt_PassEnb = True Then
                EnableTlStrpMnItm.Checked = True
                DisableTlStrpMnItm.Checked = False
                CnfgModeEnable = False
            Else
                EnableTlStrpMnItm.Checked = False
                DisableTlStrpMnItm.Checked = True
                CnfgModeEnable = True
            End If

            'Connection Type
            If My.Settings.ConType_UsrSet > 2 Then My.Settings.ConType_UsrSet = 0

            ConnectType = My.Settings.ConType_UsrSet

            'Port Name
            PortName = My.Settings.PortName_UsrSet

            'Baud rate
            BaudSet = My.Settings.BaudRt_UsrSet

            ParitySet = My.Settings.Parity_UsrSet

            'Time Scale with Polling Time
            If My.Settings.THDSclIx_UsrSet < 10 Or My.Settings.THDSclIx_UsrSet > MBPollTimeMin Then
                My.Settings.THDSclIx_UsrSet = MBPollTimeMin
            End If

            THDChrtSclIx = My.Settings.THDSclIx_UsrSet

            SetScale_THD_Graph(THDChrtSclIx)

            'Scope Scale
            If My.Settings.ScopeSclIx_UsrSet < 1 Or My.Settings.ScopeSclIx_UsrSet > 5 Then
                My.Settings.ScopeSclIx_UsrSet = 5
            End If

            ScopeChrtSclIx = My.Settings.ScopeSclIx_UsrSet

            SetScale_Scope_Graph(ScopeChrtSclIx)

            'Event Record file path
            If My.Settings.EvntRcrdPath = "" Then
                EvntRcrdPathStr = My.Application.Info.DirectoryPath
                My.Settings.EvntRcrdPath = EvntRcrdPathStr
            Else
                EvntRcrdPathStr = My.Settings.EvntRcrdPath
            End If

            'Configuration Parameters backup file path
            If My.Settings.CnfgPrmPath = "" Then
                CnfgPrmPathStr = My.Application.Info.DirectoryPath
                My.Settings.CnfgPrmPath = CnfgPrmPathStr
            Else
                CnfgPrmPathStr = My.Settings.CnfgPrmPath
            End If

            ' The language-file folder defaults to a subfolder of the application folder.
            If My.Settings.LangFilePathStr = "" Then
                LangFilePathStr = My.Application.Info.DirectoryPath & "\LangFilesForDevice"
                My.Settings.LangFilePathStr = LangFilePathStr
            Else
                LangFilePathStr = My.Settings.LangFilePathStr
            End If

            'User page settings
            If My.Settings.UsrPgPrmIx1 > UsrPgPrmStr.Length - 1 Then My.Settings.UsrPgPrmIx1 = UsrPgPrmStr.Length - 1
            UsrPgPrmIxBuf(0) = My.Settings.UsrPgPrmIx1

            If My.Settings.UsrPgPrmIx2 > UsrPgPrmStr.Length - 1 Then My.Settings.UsrPgPrmIx2 = UsrPgPrmStr.Length - 1
            UsrPgPrmIxBuf(1) = My.Settings.UsrPgPrmIx2

            If My.Settings.UsrPgPrmIx3 > UsrPgPrmStr.Length - 1 Then My.Settings.UsrPgPrmIx3 = UsrPgPrmStr.Length - 1
            UsrPgPrmIxBuf(2) = My.Settings.UsrPgPrmIx3

            If My.Settings.UsrPgPrmIx4 > UsrPgPrmStr.Length - 1 Then My.Settings.UsrPgPrmIx4 = UsrPgPrmStr.Length - 1
            UsrPgPrmIxBuf(3) = My.Settings.UsrPgPrmIx4

            If My.Settings.UsrPgPrmIx5 > UsrPgPrmStr.Length - 1 Then My.Settings.UsrPgPrmIx5 = UsrPgPrmStr.Length - 1
            UsrPgPrmIxBuf(4) = My.Settings.UsrPgPrmIx5


            If My.Settings.UsrPgPrmIx6 > UsrPgPrmStr.Length - 1 Then My.Settings.UsrPgPrmIx6 = UsrPgPrmStr.Length - 1
            UsrPgPrmIxBuf(5) = My.Settings.UsrPgPrmIx6

            If My.Settings.UsrPgPrmIx7 > UsrPgPrmStr.Length - 1 Then My.Settings.UsrPgPrmIx7 = UsrPgPrmStr.Length - 1
            UsrPgPrmIxBuf(6) = My.Settings.UsrPgPrmIx7

            If My.Settings.UsrPgPrmIx8 > UsrPgPrmStr.Length - 1 Then My.Settings.UsrPgPrmIx8 = UsrPgPrmStr.Length - 1
            UsrPgPrmIxBuf(7) = My.Settings.UsrPgPrmIx8

            If My.Settings.UsrPgPrmIx9 > UsrPgPrmStr.Length - 1 Then My.Settings.UsrPgPrmIx9 = UsrPgPrmStr.Length - 1
            UsrPgPrmIxBuf(8) = My.Settings.UsrPgPrmIx9

            If My.Settings.UsrPgPrmIx10 > UsrPgPrmStr.Length - 1 Then My.Settings.UsrPgPrmIx10 = UsrPgPrmStr.Length - 1
            UsrPgPrmIxBuf(9) = My.Settings.UsrPgPrmIx10

            If My.Settings.UsrPgPrmIx11 > UsrPgPrmStr.Length - 1 Then My.Settings.UsrPgPrmIx11 = UsrPgPrmStr.Length - 1
            UsrPgPrmIxBuf(10) = My.Settings.UsrPgPrmIx11

            If My.Settings.UsrPgPrmIx12 > UsrPgPrmStr.Length - 1 Then My.Settings.UsrPgPrmIx12 = UsrPgPrmStr.Length - 1
            UsrPgPrmIxBuf(11) = My.Settings.UsrPgPrmIx12

        Catch ex

            ' Any failure shows an error box. The steps after the failing one are skipped, so the
            ' later fields keep their previous values.
            MessageBox.Show(ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    Private Sub GetSwVersion()

        Try
            ' Appends the localized "Version" word and Major.Minor.Build to the existing title. A
            ' failure here, such as a missing dictionary key, reaches the user only when dbgMsgEnb
            ' is set.
            Me.Text = Me.Text + String.Format(languageDict("Version") + " {0}.{1}.{2}", My.Application.Info.Version.Major, _
                                      My.Application.Info.Version.Minor, My.Application.Info.Version.Build)
        Catch ex As Exception
            If dbgMsgEnb Then MsgBox("GetSwVersion() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try


    End Sub
    Private Sub TrVw_MainScd_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TrVw_MainScd.AfterSelect
        Dim NdNameStr As String

        ' The node's Name is used, not its displayed Text, so renaming text for a language does
        ' not change the chosen tab.
        NdNameStr = e.Node.Name

        RefreshTrVwScd(NdNameStr)

    End Sub

    Private Sub TrVw_MainConfig_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TrVw_MainConfig.AfterSelect
        Dim NdNameStr As String

        NdNameStr = e.Node.Name

        ' Navigation for the configuration tree is handled by RefreshTrVwCnfg.
        RefreshTrVwCnfg(NdNameStr)
    End Sub

    Private Sub RefreshTrVwScd(ByVal NdName As String)

        ' Top-level node k selects tab k. Cases are tested in order, so the first match wins if
        ' names repeat. A name matching no top-level node, such as a child node's name, leaves the
        ' current tab unchanged. The tree needs a top-level node at each index the search reaches.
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

        ' This is decided after the tab switch and only for the first node; every other selection
        ' turns LcdRdDataEnb off.
        If NdName = TrVw_MainScd.Nodes(0).Name Then
            LcdRdDataEnb = True
        Else
            LcdRdDataEnb = False
        End If

    End Sub

End Class
End Namespace
