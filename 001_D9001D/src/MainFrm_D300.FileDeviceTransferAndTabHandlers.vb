' Moves configuration parameters between a .prm file, the connected device and the configuration
' tab pages, and keeps the configuration tree view in step with whichever tab is selected. Each
' transfer routine saves the Enabled state of the transfer buttons and a toolstrip menu item,
' disables them while it works, and restores them at the end, so a second transfer cannot be
' started from the UI mid-run. Loading from a file or from the device fills register buffers and
' then pushes values into the pages through the SetPage*Config routines; saving to a file or
' writing to the device first pulls page values back with GetAllPageCnfgData. The read-from-file
' click, while scanning over a live connection, and the write-to-device click do no transfer
' themselves; they only set RequestType, RequestPending and FastRqstRspns. The tab change handlers
' map each tab page to a fixed child position under one top-level node of TrVw_MainConfig.
Imports System.Drawing.Printing

Imports System.IO
Imports System.IO.Ports
Imports System.Windows.Forms.DataVisualization.Charting

Imports AxWMPLib
Imports System.Runtime.InteropServices


Namespace D9001D
Partial Public Class MainFrm_D300
    Inherits System.Windows.Forms.Form


#Region "Btn_RdFrmFile_Click"
    ''' <summary>
    ''' Lets the user pick a .prm file, loads it into MBRdRegBuf and, on success, refreshes every
    ''' configuration page. It differs from ReadFromFileNoScada only in that a successful load also
    ''' re-enables the write-to-device button.
    ''' </summary>
    Private Sub ReadFromFile()

        ' This button's state is not saved: it is forced back to True at the end, while the other
        ' controls return to their saved states.
        Btn_RdFrmFile.Enabled = False
        ' BtMdTlStrpMnItmSts is a form field, not a local like the other saved states, so it is
        ' shared by every transfer routine here and holds the value until the matching restore at
        ' the end.
        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        Dim SvBtn_RdFrmDevEbl As Boolean = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False
        Dim SvBtn_WrToDevEbl As Boolean = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False
        Dim SvBtn_WrToFileEbl As Boolean = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False
        Dim SvBtn_Scd_Evnt_ReadEbl As Boolean = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False
        Dim SvBtn_Scd_Evnt_WriteEbl As Boolean = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False


        Dim prmOF As New OpenFileDialog()
        With prmOF
            .Title = languageDict("ParametersLoadFromFile")
            .Filter = "Prm File (*.prm)|*.prm"
            .AddExtension = True
            .FilterIndex = 1
            .RestoreDirectory = True
            .InitialDirectory = CnfgPrmPathStr
            FileSaveTime = Now
            If (.ShowDialog() = Windows.Forms.DialogResult.OK) Then

                ' PrmtrsLoadToPrm reports success as a Boolean. Only on True are the pages
                ' refreshed, in this order: GetDeviceCnfgAllFrmFile first, then InitCnfgDigIO,
                ' then each page setter. On False nothing is refreshed and no message is shown
                ' here.
                If PrmtrsLoadToPrm(.FileName, MBRdRegBuf) Then
                    GetDeviceCnfgAllFrmFile()
                    InitCnfgDigIO()
                    SetPageModuleConfig()
                    SetPageGensConfig()
                    SetPageMainsConfig()
                    SetPageEngConfig()
                    SetPageCommConfig()
                    MsgBox(languageDict("ReadOK!"), MsgBoxStyle.Information, MsgBxPrgTitleStr)

                    ' A successful load overrides the saved states, so write-to-device and
                    ' write-to-file come back enabled after the restore below even if they were
                    ' disabled before.
                    DeviceIsWriteable = True
                    SvBtn_WrToDevEbl = True
                    SvBtn_WrToFileEbl = True
                End If
                ' Runs on OK whether or not the load succeeded: the chosen file's folder becomes
                ' the start folder for later dialogs and is stored in My.Settings.
                Dim file As New FileInfo(.FileName)
                CnfgPrmPathStr = file.DirectoryName
                My.Settings.CnfgPrmPath = CnfgPrmPathStr

            End If


        End With
        ' Restore block; it must stay after End With so it also runs when the dialog is cancelled.
        Btn_RdFrmFile.Enabled = True
        Btn_RdFrmDev.Enabled = SvBtn_RdFrmDevEbl
        Btn_WrToDev.Enabled = SvBtn_WrToDevEbl
        Btn_WrToFile.Enabled = SvBtn_WrToFileEbl
        Btn_Scd_Evnt_Read.Enabled = SvBtn_Scd_Evnt_ReadEbl
        Btn_Scd_Evnt_Write.Enabled = SvBtn_Scd_Evnt_WriteEbl
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts

    End Sub


    ''' <summary>
    ''' Same steps as ReadFromFile, but a successful load re-enables only write-to-file;
    ''' write-to-device returns to whatever state it had before. This is the path
    ''' Btn_RdFrmFile_Click takes when it does not queue a request.
    ''' </summary>
    Private Sub ReadFromFileNoScada()

        Btn_RdFrmFile.Enabled = False
        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        Dim SvBtn_RdFrmDevEbl As Boolean = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False
        Dim SvBtn_WrToDevEbl As Boolean = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False
        Dim SvBtn_WrToFileEbl As Boolean = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False
        Dim SvBtn_Scd_Evnt_ReadEbl As Boolean = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False
        Dim SvBtn_Scd_Evnt_WriteEbl As Boolean = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False


        Dim prmOF As New OpenFileDialog()
        With prmOF
            .Title = languageDict("ParametersLoadFromFile")
            .Filter = "Prm File (*.prm)|*.prm"
            .AddExtension = True
            .FilterIndex = 1
            .RestoreDirectory = True
            .InitialDirectory = CnfgPrmPathStr
            FileSaveTime = Now
            If (.ShowDialog() = Windows.Forms.DialogResult.OK) Then

                If PrmtrsLoadToPrm(.FileName, MBRdRegBuf) Then
                    GetDeviceCnfgAllFrmFile()
                    InitCnfgDigIO()
                    SetPageModuleConfig()
                    SetPageGensConfig()
                    SetPageMainsConfig()
                    SetPageEngConfig()
                    SetPageCommConfig()
                    MsgBox(languageDict("ReadOK!"), MsgBoxStyle.Information, MsgBxPrgTitleStr)

                    DeviceIsWriteable = True
                    ' Unlike ReadFromFile, SvBtn_WrToDevEbl is left as saved here.
                    SvBtn_WrToFileEbl = True
                End If
                Dim file As New FileInfo(.FileName)
                CnfgPrmPathStr = file.DirectoryName
                My.Settings.CnfgPrmPath = CnfgPrmPathStr

            End If


        End With
        Btn_RdFrmFile.Enabled = True
        Btn_RdFrmDev.Enabled = SvBtn_RdFrmDevEbl
        Btn_WrToDev.Enabled = SvBtn_WrToDevEbl
        Btn_WrToFile.Enabled = SvBtn_WrToFileEbl
        Btn_Scd_Evnt_Read.Enabled = SvBtn_Scd_Evnt_ReadEbl
        Btn_Scd_Evnt_Write.Enabled = SvBtn_Scd_Evnt_WriteEbl
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts

    End Sub

    ''' <summary>
    ''' When scanning over a live connection, the load is queued as request type 3 by setting flags
    ''' rather than run now; otherwise it runs at once through ReadFromFileNoScada.
    ''' </summary>
    Private Sub Btn_RdFrmFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_RdFrmFile.Click

        ' And on two Booleans evaluates both operands. Example: ScanModeActive True and
        ' ConnectStatus False gives False, so the direct load runs.
        If (ScanModeActive And ConnectStatus) = True Then
            RequestType = 3
            RequestPending = True
            FastRqstRspns = True
        Else
            ReadFromFileNoScada()
        End If
    End Sub

    ''' <summary>
    ''' Reads the whole configuration from the device with all config tab pages disabled, and
    ''' refreshes the pages only if ReadSequenceSuccesfullyDone is set afterwards. Unlike the file
    ''' routines it saves no read or write button state: read-from-device and read-from-file are
    ''' forced to True at the end.
    ''' </summary>
    Private Sub ReadFromDevice()


        AllConfgTbPgEnbDis(False)
        Btn_RdFrmDev.Enabled = False
        ' Write-to-device and write-to-file are disabled here and this method never re-enables
        ' them.
        Btn_WrToDev.Enabled = False
        Btn_WrToFile.Enabled = False
        Btn_RdFrmFile.Enabled = False
        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        Dim SvBtn_Scd_Evnt_ReadEbl As Boolean = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False
        Dim SvBtn_Scd_Evnt_WriteEbl As Boolean = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False

        Try
            GetDeviceCnfgAll()

            ' The flag is checked right after GetDeviceCnfgAll, so its value is whatever that
            ' call, or an earlier read, left in it.
            If ReadSequenceSuccesfullyDone Then
                InitCnfgDigIO()
                SetPageModuleConfig()
                SetPageGensConfig()
                SetPageMainsConfig()
                SetPageEngConfig()
                SetPageCommConfig()
                ' Connection status is fetched and the device marked writeable only after a
                ' successful read sequence.
                GetDevConStatus()
                DeviceIsWriteable = True
            Else
                TlStrp_ReadState.Text = languageDict("ReadPackageFail")
            End If
        Catch ex As Exception
            TlStrp_ReadState.Text = languageDict("ReadPackageFail")
            AllConfgTbPgEnbDis(True)
        End Try
        Btn_RdFrmDev.Enabled = True
        Btn_RdFrmFile.Enabled = True
        Btn_Scd_Evnt_Read.Enabled = SvBtn_Scd_Evnt_ReadEbl
        Btn_Scd_Evnt_Write.Enabled = SvBtn_Scd_Evnt_WriteEbl
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
        AllConfgTbPgEnbDis(True)

    End Sub

#End Region

#Region "WriteToFile"

    ''' <summary>
    ''' Collects page values, sets the write buffer checksum, suggests a file name and saves
    ''' MBWrRegBuf through PrmtrsSaveToPrm. The saved button states are restored on both the normal
    ''' and the exception path.
    ''' </summary>
    Private Sub WriteToFile()
            BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
            BtMdTlStrpMnItm.Enabled = False
            Dim SvBtn_WrToDevEbl As Boolean = Btn_WrToDev.Enabled
            Btn_WrToDev.Enabled = False
            Dim SvBtn_RdFrmDevEbl As Boolean = Btn_RdFrmDev.Enabled
            Btn_RdFrmDev.Enabled = False
            Dim SvBtn_WrToFileEbl As Boolean = Btn_WrToFile.Enabled
            Btn_WrToFile.Enabled = False
            Dim SvBtn_RdFrmFileEbl As Boolean = Btn_RdFrmFile.Enabled
            Btn_RdFrmFile.Enabled = False
            Dim SvBtn_Scd_Evnt_ReadEbl As Boolean = Btn_Scd_Evnt_Read.Enabled
            Btn_Scd_Evnt_Read.Enabled = False
            Dim SvBtn_Scd_Evnt_WriteEbl As Boolean = Btn_Scd_Evnt_Write.Enabled
            Btn_Scd_Evnt_Write.Enabled = False
        Try
            GetAllPageCnfgData()
            ' The checksum is set with True before the dialog and reset with False afterwards on
            ' both the normal and the exception path, whether the user saves or cancels.
            SetWrRegBufChckSum(True)
            Dim prmSF As New SaveFileDialog()
            With prmSF
                .Title = languageDict("ParametersSaveToFile")
                .AddExtension = True
                .Filter = "Parameters File (*.prm)|*.prm"
                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory = CnfgPrmPathStr
                ' FileSaveTime is taken once and used for both the date and time parts of the
                ' suggested name, so they cannot straddle a second boundary.
                FileSaveTime = Now
                ' Suggested name is "Parameters_" plus PrmTypInfo(0) as four hex digits, "_ID"
                ' plus the slave address padded to three digits, then a ddMMyy_HHmmss timestamp.
                ' Example: type word 300 and address 5 give "Parameters_012C_ID005_" followed by
                ' the timestamp.
                .FileName = "Parameters_" & PrmTypInfo(0).ToString("X4") & "_ID" & _
                                                             (String.Format("{0:000}", MBSlvAddrVar)) & "_" & _
                                                             (String.Format("{0:ddMMyy}_{1:HHmmss}", FileSaveTime, FileSaveTime))

                If (.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                    ' The save result only decides whether the success message appears; on False
                    ' nothing is shown here, and the folder is remembered either way.
                    Dim FileSaveOk As Boolean = PrmtrsSaveToPrm(.FileName, MBWrRegBuf)
                    If FileSaveOk Then
                        MsgBox(languageDict("WriteOK"), MsgBoxStyle.Information, languageDict("ParametersSaveToFile"))
                    End If
                    Dim file As New FileInfo(.FileName)
                    CnfgPrmPathStr = file.DirectoryName
                    My.Settings.CnfgPrmPath = CnfgPrmPathStr
                End If
            End With

            SetWrRegBufChckSum(False)
            Btn_WrToDev.Enabled = SvBtn_WrToDevEbl
            Btn_RdFrmDev.Enabled = SvBtn_RdFrmDevEbl
            Btn_RdFrmFile.Enabled = SvBtn_RdFrmFileEbl
            Btn_WrToFile.Enabled = SvBtn_WrToFileEbl
            Btn_Scd_Evnt_Read.Enabled = SvBtn_Scd_Evnt_ReadEbl
            Btn_Scd_Evnt_Write.Enabled = SvBtn_Scd_Evnt_WriteEbl
            BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts

        Catch ex As Exception
            SetWrRegBufChckSum(False)
            Btn_WrToDev.Enabled = SvBtn_WrToDevEbl
            Btn_RdFrmDev.Enabled = SvBtn_RdFrmDevEbl
            Btn_RdFrmFile.Enabled = SvBtn_RdFrmFileEbl
            Btn_WrToFile.Enabled = SvBtn_WrToFileEbl
            Btn_Scd_Evnt_Read.Enabled = SvBtn_Scd_Evnt_ReadEbl
            Btn_Scd_Evnt_Write.Enabled = SvBtn_Scd_Evnt_WriteEbl
            BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
            MsgBox("WriteToFile() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Writes the page values to the device through a chain of checks: connection, matching type
    ''' word, communication config, password read and unlock. Every step returns 1 to go on; the
    ''' first failing step ends the chain, and the pages and buttons are restored after it.
    ''' </summary>
    Private Sub WriteToDevice()

        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        Dim SvBtn_WrToDevEbl As Boolean = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False
        Dim SvBtn_RdFrmDevEbl As Boolean = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False
        Dim SvBtn_WrToFileEbl As Boolean = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False
        Dim SvBtn_RdFrmFileEbl As Boolean = Btn_RdFrmFile.Enabled
        Btn_RdFrmFile.Enabled = False
        Dim SvBtn_Scd_Evnt_ReadEbl As Boolean = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False
        Dim SvBtn_Scd_Evnt_WriteEbl As Boolean = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False

        AllConfgTbPgEnbDis(False)
        Try
            If ConnectStatus Then
                ' The write goes ahead only when the type word of the loaded parameters equals the
                ' device's; a mismatch shows WriteToDeviceMsg3.
                If PrmTypInfo(0) = DevTypInfo(0) Then
                    Dim RetValue As Byte = 0
                    ' RetValue is reused for each step's result code, and every check compares it
                    ' with 1.
                    RetValue = GetDevCommCnfg(ConnectType)
                    If RetValue = 1 Then
                        ' Page values are gathered after the communication config check and before
                        ' the password steps, so a failed unlock still leaves the gathered values
                        ' in place.
                        GetAllPageCnfgData()
                        ' A result other than 1 from the password read ends the chain with no
                        ' message, since this If has no Else.
                        RetValue = GetDevicePassWord()
                        If RetValue = 1 Then
                            RetValue = UnLockDevCnfgWrPassWord()
                            If RetValue = 1 Then
                                ' Both branches run the same steps, so isGSMOverScada does not
                                ' change what is written here.
                                If isGSMOverScada Then
                                    SetMBVars(128, 64, 30)
                                    ' The progress bar is started before Glb_WriteMultiRegister
                                    ' and stopped right after it, whatever its result.
                                    SetPrgrssBrVal(True, 64, 30, 1, 1)
                                    TlStrp_ReadState.Text = languageDict("WriteStarted")
                                    RetValue = Glb_WriteMultiRegister()
                                    SetPrgrssBrVal(False, 64, 32, 1, 0)

                                    ' The status shows WriteDone only when the write returns 1,
                                    ' otherwise the connection message.
                                    TlStrp_ReadState.Text = languageDict(If(RetValue = 1, "WriteDone", "Pleasechecktheconnection!"))
                                Else
                                    SetMBVars(128, 64, 30)
                                    SetPrgrssBrVal(True, 64, 30, 1, 1)
                                    TlStrp_ReadState.Text = languageDict("WriteStarted")
                                    RetValue = Glb_WriteMultiRegister()
                                    SetPrgrssBrVal(False, 64, 32, 1, 0)

                                    TlStrp_ReadState.Text = languageDict(If(RetValue = 1, "WriteDone", "Pleasechecktheconnection!"))

                                End If
                            Else
                                MsgBox(languageDict("WriteToDeviceMsg1"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
                            End If
                        End If
                    Else
                        MsgBox(languageDict("WriteToDeviceMsg2"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
                    End If
                Else
                    MsgBox(languageDict("WriteToDeviceMsg3"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)

                End If


            Else
                ' When not connected the message goes to the data status label, not the read state
                ' label.
                TlStrpLbl1_DataSts.Text = languageDict("Pleasechecktheconnection!")

            End If
        Catch ex As Exception
            ' On exception the read state label is cleared; pages are re-enabled again below, so
            ' they end enabled on every path.
            AllConfgTbPgEnbDis(True)
            TlStrp_ReadState.Text = String.Empty
            MsgBox("WriteToDevice() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
        AllConfgTbPgEnbDis(True)
        Btn_WrToDev.Enabled = SvBtn_WrToDevEbl
        Btn_RdFrmDev.Enabled = SvBtn_RdFrmDevEbl
        Btn_WrToFile.Enabled = SvBtn_WrToFileEbl
        Btn_RdFrmFile.Enabled = SvBtn_RdFrmFileEbl
        Btn_Scd_Evnt_Read.Enabled = SvBtn_Scd_Evnt_ReadEbl
        Btn_Scd_Evnt_Write.Enabled = SvBtn_Scd_Evnt_WriteEbl
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
    End Sub

    ''' <summary>
    ''' Write-to-device is always queued as request type 4, whereas read-from-file is queued only
    ''' while scanning and connected.
    ''' </summary>
    Private Sub Btn_WrToDev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_WrToDev.Click

        RequestType = 4
        RequestPending = True
        FastRqstRspns = True

    End Sub

    ''' <summary>
    ''' Opening the configuration tab needs CnfgModeEnable or a passed CheckPassWord; on failure
    ''' SlctMainTab(0) switches back to the SCADA tab. Any other tab name falls through with no
    ''' action.
    ''' </summary>
    Private Sub TbCntrl1_Main_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbCntrl1_Main.SelectedIndexChanged

        Dim StrName As String = TbCntrl1_Main.SelectedTab.Name
        If StrName = TbPg_ScadaMain.Name Then
            SlctMainTab(0)
        ElseIf StrName = TbPg_ConfigMain.Name Then
            If CnfgModeEnable Then
                SlctMainTab(MainTabIx)
            Else
                If CheckPassWord() Then
                    SlctMainTab(MainTabIx)
                Else
                    SlctMainTab(0)
                End If
            End If

        End If


    End Sub

    Private Sub TbCntrl_AllViewScd_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TbCntrl_AllViewScd.SelectedIndexChanged


        Dim SlctdTAbIx As Integer = TbCntrl_AllViewScd.SelectedIndex
        ' The selected tab index is used directly as a root node index: tab n selects root node n,
        ' so the tree needs at least as many root nodes as tabs, else Nodes.Item throws.
        TrVw_MainScd.SelectedNode = TrVw_MainScd.Nodes.Item(SlctdTAbIx)
        TrVw_MainScd.Select()


    End Sub

    ''' <summary>
    ''' Skipped entirely while AllEvntEnb is False. Device configuration tabs map to children of
    ''' root node 0, positions 0 to 8; a tab not listed leaves the tree selection unchanged.
    ''' </summary>
    Private Sub TbCntrl_DevCnfg_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TbCntrl_DevCnfg.SelectedIndexChanged

        If AllEvntEnb Then


            Dim StrName As String = TbCntrl_DevCnfg.SelectedTab.Name
            If StrName = TbPg_DevCnfgFnct.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(0)
            ElseIf StrName = TbPg_DevCnfgScr.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(1)
            ElseIf StrName = TbPg_DevCnfgOpt.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(2)
            ElseIf StrName = TbPg_DevCnfgTmr.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(3)
            ElseIf StrName = TbPg_DevCnfgExc.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(4)
            ElseIf StrName = TbPg_DevCnfgSchdl.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(5)
            ElseIf StrName = TbPg_DevCnfgRmtBattery.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(6)

            ElseIf StrName = TbPg_DevCnfgTime.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(7)
            ElseIf StrName = TbPg_DevCnfgDataLog.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(8)
            End If
            ' Focus goes to the tree even when no branch matched, so the current node stays
            ' highlighted.
            TrVw_MainConfig.Select()
        End If
    End Sub

    ''' <summary>
    ''' Genset tabs map to children of root node 1, positions 0 to 9, under the same AllEvntEnb
    ''' guard.
    ''' </summary>
    Private Sub TbCntrl_GensCnfg_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TbCntrl_GensCnfg.SelectedIndexChanged

        If AllEvntEnb Then

            Dim StrName As String = TbCntrl_GensCnfg.SelectedTab.Name
            If StrName = TbPg_GensCnfgCnt.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(1).Nodes(0)
            ElseIf StrName = TbPg_GensCnfgOpt.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(1).Nodes(1)
            ElseIf StrName = TbPg_GensCnfgDsp.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(1).Nodes(2)
            ElseIf StrName = TbPg_GensCnfgTmr.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(1).Nodes(3)
            ElseIf StrName = TbPg_GensCnfgVolt.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(1).Nodes(4)
            ElseIf StrName = TbPg_GensCnfgFrq.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(1).Nodes(5)
            ElseIf StrName = TbPg_GensCnfgCur.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(1).Nodes(6)
            ElseIf StrName = TbPg_GensCnfgLoad.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(1).Nodes(7)
            ElseIf StrName = TbPg_GensCnfgMulLoad.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(1).Nodes(8)
            ElseIf StrName = TbPg_GensetCnfgCircuitBraker.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(1).Nodes(9)
            End If
            TrVw_MainConfig.Select()
        End If
    End Sub


    ''' <summary>
    ''' Mains tabs map to children of root node 2, positions 0 to 4.
    ''' </summary>
    Private Sub TbCntrl_MainsCnfg_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TbCntrl_MainsCnfg.SelectedIndexChanged

        If AllEvntEnb Then
            Dim StrName As String = TbCntrl_MainsCnfg.SelectedTab.Name
            If StrName = TbPg_MainsCnfgCnt.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(2).Nodes(0)
            ElseIf StrName = TbPg_MainsCnfgTmr.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(2).Nodes(1)
            ElseIf StrName = TbPg_MainsCnfgVolt.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(2).Nodes(2)
            ElseIf StrName = TbPg_MainsCnfgFrq.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(2).Nodes(3)
            ElseIf StrName = TbPg_MainsContactorBlock.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(2).Nodes(4)

            End If
            TrVw_MainConfig.Select()
        End If
    End Sub

    ''' <summary>
    ''' Engine tabs map to children of root node 3, positions 0 to 11; reordering tree children
    ''' without updating these indexes would select the wrong node.
    ''' </summary>
    Private Sub TbCntrl_EngineCnfg_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TbCntrl_EngineCnfg.SelectedIndexChanged
        If AllEvntEnb Then
            Dim StrName As String = TbCntrl_EngineCnfg.SelectedTab.Name
            If StrName = TbPg_EngineCnfgOpt.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(0)
            ElseIf StrName = TbPg_EngineCnfgTmr.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(1)
            ElseIf StrName = TbPg_EngineCnfgSpd.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(2)
            ElseIf StrName = TbPg_EngineCnfgMpu.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(3)
            ElseIf StrName = TbPg_EngineCnfgBat.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(4)
            ElseIf StrName = TbPg_EngineCnfgChrg.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(5)
            ElseIf StrName = TbPg_EngineCnfgCrnk.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(6)

            ElseIf StrName = TbPg_EngineCnfgFuel.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(7)
            ElseIf StrName = TbPg_EngineCnfgCool.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(8)

            ElseIf StrName = TbPg_EngineCnfgFan.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(9)
            ElseIf StrName = TbPg_EngineCnfgSrvc.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(10)
            ElseIf StrName = TbPg_EngineCnfgCan.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(11)

            End If
            TrVw_MainConfig.Select()
        End If
    End Sub

    ''' <summary>
    ''' Sender tabs map to children of root node 4, positions 0 to 2.
    ''' </summary>
    Private Sub TbCntrl_SndCnfg_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TbCntrl_SndCnfg.SelectedIndexChanged
        If AllEvntEnb Then
            Dim StrName As String = TbCntrl_SndCnfg.SelectedTab.Name
            If StrName = TbPg_Snd1Cnfg.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(4).Nodes(0)

            ElseIf StrName = TbPg_Snd2Cnfg.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(4).Nodes(1)
            ElseIf StrName = TbPg_Snd3Cnfg.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(4).Nodes(2)
            End If
            TrVw_MainConfig.Select()
        End If
    End Sub


    ''' <summary>
    ''' Only the first digital input tab is mapped, to the first child of root node 5; other tabs
    ''' just focus the tree.
    ''' </summary>
    Private Sub TbCntrl_DigINCnfg_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TbCntrl_DigINCnfg.SelectedIndexChanged
        If AllEvntEnb Then
            Dim StrName As String = TbCntrl_DigINCnfg.SelectedTab.Name
            If StrName = TbPg_DigINStd1Cnfg.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(5).Nodes(0)
            End If
            TrVw_MainConfig.Select()
        End If
    End Sub
    ''' <summary>
    ''' Only the standard digital output tab is mapped, to the first child of root node 6.
    ''' </summary>
    Private Sub TbCntrl_DigOUTCnfg_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TbCntrl_DigOUTCnfg.SelectedIndexChanged
        If AllEvntEnb Then
            Dim StrName As String = TbCntrl_DigOUTCnfg.SelectedTab.Name
            If StrName = TbPg_DigOUTStdCnfg.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(6).Nodes(0)
            End If
            TrVw_MainConfig.Select()
        End If
    End Sub

End Class
End Namespace
