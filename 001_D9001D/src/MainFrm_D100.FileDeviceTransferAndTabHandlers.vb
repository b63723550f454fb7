' Moves a generator-controller parameter set between the device, .prm files and the configuration
' pages, and keeps the configuration tree view in step with the tab pages. A file load fills
' MBRdRegBuf through PrmtrsLoadToPrm, and the Set*Config routines then put the buffer values on
' the pages. Both write paths first gather the page values with GetAllPageCnfgData before they
' save or send MBVariable.MBWrRegBuf. Each transfer routine disables the transfer buttons and the
' toolstrip item, remembers their earlier states and restores them at the end. The button handlers
' either call a transfer routine directly or only record a request in RequestType, RequestPending
' and FastRqstRspns.
Imports System.IO
Imports System.IO.Ports

Namespace D9001D
Partial Public Class MainFrm_D100
    Inherits Form

    '=======================================================================================================
#Region "READ / WRITE PARAMETER FILE CONF."
    '=======================================================================================================
    Private Sub ReadFromFileNoScada()
        Dim t_DlgRslt As DialogResult
        Dim t_File As FileInfo

        ' Buttons are switched off for the whole dialog and load, so no second transfer can start
        ' meanwhile. Each earlier state goes into a local, except the toolstrip item's, which is
        ' kept in the shared MBVariable.BtMdTlStrpMnItmSts field.
        Btn_RdFrmFile.Enabled = False
        MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        Dim t_PrvsRdFrmDevSts As Boolean = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False
        Dim t_PrvsWrToDevSts As Boolean = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False
        Dim t_PrvsWrToFileSts As Boolean = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False
        Dim t_PrvsScdEvntWriteSts As Boolean = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False
        Dim OpenFileDialog1 As New OpenFileDialog()
        With OpenFileDialog1
            .Title = MainControlModule.languageDict("ParametersLoadFromFile")
            .Filter = "Prm File (*.prm)|*.prm"
            .AddExtension = True
            .FilterIndex = 1
            .RestoreDirectory = True
            .InitialDirectory = CnfgPrmPathStr
            ' FileSaveTime is stamped before the dialog opens, whatever the user then chooses.
            FileSaveTime = Now
            t_DlgRslt = .ShowDialog
            If t_DlgRslt = DialogResult.OK Then
                ' The pages are refreshed only when the load returns True. GetDeviceCnfgAllFrmFile
                ' and InitCnfgDigIO run first, then the page setters, so the pages show the values
                ' just loaded into MBRdRegBuf. On False nothing is refreshed and no message is
                ' shown.
                If PrmtrsLoadToPrm(.FileName, MBRdRegBuf) = True Then
                    GetDeviceCnfgAllFrmFile()
                    InitCnfgDigIO()                      '0X1468 DI REG CONF.
                    SetPageModuleConfig()
                    SetPageGensConfig()
                    SetPageMainsConfig()
                    SetPageEngConfig()
                    SetPageCommConfig()

                    MsgBox(MainControlModule.languageDict("ReadOK!"), MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
                    ' After a good load, Write to File is enabled on exit even if it was off
                    ' before. The loaded set is also marked as writeable to the device.
                    DeviceIsWriteable = True
                    t_PrvsWrToFileSts = True
                End If
                ' The chosen folder is remembered and stored in My.Settings whenever the dialog
                ' returns OK, even if the load failed. The next Open or Save dialog starts in that
                ' folder.
                t_File = New System.IO.FileInfo(.FileName)
                CnfgPrmPathStr = t_File.DirectoryName
                My.Settings.CnfgPrmPath = CnfgPrmPathStr
            End If
        End With
        ' Read From File is always re-enabled, while the other buttons go back to the states saved
        ' on entry.
        Btn_RdFrmFile.Enabled = True
        Btn_RdFrmDev.Enabled = t_PrvsRdFrmDevSts
        Btn_WrToDev.Enabled = t_PrvsWrToDevSts
        Btn_WrToFile.Enabled = t_PrvsWrToFileSts
        Btn_Scd_Evnt_Write.Enabled = t_PrvsScdEvntWriteSts
        BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts
    End Sub

    Private Sub Btn_RdFrmFile_Click(sender As Object, e As EventArgs) Handles Btn_RdFrmFile.Click
        ' While scan mode is active and a connection is up, the file read is not run here. It is
        ' only recorded as RequestType 3 with RequestPending and FastRqstRspns set. Otherwise it
        ' runs at once. Both operands of And are evaluated.
        If ScanModeActive And MBVariable.ConnectStatus Then
            RequestType = 3
            RequestPending = True
            FastRqstRspns = True
        Else
            ReadFromFileNoScada()
        End If

    End Sub

    Private Sub ReadFromDevice()
        Dim t_ReadRgstrSts As Boolean
        ' The configuration pages are disabled for the whole read and enabled again on every path,
        ' at the end and also in the Catch.
        AllConfgTbPgEnbDis(False)
        Btn_RdFrmDev.Enabled = False
        Btn_WrToDev.Enabled = False
        Btn_WrToFile.Enabled = False
        Btn_RdFrmFile.Enabled = False
        MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        Dim t_PrvsScdEvntWriteSts As Boolean = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False
        Try
            GetDeviceCnfgAll()
            ' Success is judged by the ReadSequenceSuccesfullyDone flag, read straight after
            ' GetDeviceCnfgAll returns, not by a return value.
            t_ReadRgstrSts = ReadSequenceSuccesfullyDone
            If t_ReadRgstrSts = True Then
                ' The pages, the connection status and DeviceIsWriteable are updated only after a
                ' complete read. On failure the status strip shows the fail text and the pages
                ' keep their old values.
                InitCnfgDigIO()
                SetPageModuleConfig()
                SetPageGensConfig()
                SetPageMainsConfig()
                SetPageEngConfig()
                SetPageCommConfig()
                GetDevConStatus()
                DeviceIsWriteable = True
            Else
                TlStrp_ReadState.Text = MainControlModule.languageDict("ReadPackageFail")
            End If
        Catch ex As Exception
            TlStrp_ReadState.Text = MainControlModule.languageDict("ReadPackageFail")
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
            AllConfgTbPgEnbDis(True)
        End Try
        ' Only the two read buttons and Scada Event Write are restored. Write to Device and Write
        ' to File were switched off on entry and stay off when this routine ends.
        Btn_RdFrmDev.Enabled = True
        Btn_RdFrmFile.Enabled = True
        Btn_Scd_Evnt_Write.Enabled = t_PrvsScdEvntWriteSts
        BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts
        AllConfgTbPgEnbDis(True)
    End Sub

    Private Sub WriteToFile()
        Dim t_PrvsWrToDevSts As Boolean
        Dim t_PrvsRdFrmDevSts As Boolean
        Dim t_PrvsRdFrmFileSts As Boolean
        Dim t_PrvsWrToFileSts As Boolean
        Dim t_PrvScdEvntRead, t_PrvScdEvntWrite As Boolean
        Dim t_DlgRslt As DialogResult
        Dim t_File As FileInfo

        ' Disabling the buttons sits inside the Try, but the restore code after End Try runs
        ' whether the save works, is cancelled or throws.
        Try
            MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
            BtMdTlStrpMnItm.Enabled = False
            t_PrvsWrToDevSts = Btn_WrToDev.Enabled
            Btn_WrToDev.Enabled = False
            t_PrvsRdFrmDevSts = Btn_RdFrmDev.Enabled
            Btn_RdFrmDev.Enabled = False
            t_PrvsWrToFileSts = Btn_WrToFile.Enabled
            Btn_WrToFile.Enabled = False
            t_PrvsRdFrmFileSts = Btn_RdFrmFile.Enabled
            Btn_RdFrmFile.Enabled = False
            t_PrvScdEvntRead = Btn_Scd_Evnt_Read.Enabled
            Btn_Scd_Evnt_Read.Enabled = False
            t_PrvScdEvntWrite = Btn_Scd_Evnt_Write.Enabled
            Btn_Scd_Evnt_Write.Enabled = False
            ' The page values are gathered into the write buffer, and its checksum is set, before
            ' the dialog opens. A cancelled dialog still leaves the buffer refreshed.
            GetAllPageCnfgData()
            SetWrRegBufChckSum(True)
            Dim SaveFileDialog1 As New SaveFileDialog()
            With SaveFileDialog1
                .Title = MainControlModule.languageDict("ParametersSaveToFile")
                .AddExtension = True
                .Filter = "Parameters File (*.prm)|*.prm"
                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory = CnfgPrmPathStr
                FileSaveTime = Now
                ' The default file name is built from the parameter type in 4-digit hex, the slave
                ' address padded to three digits, and FileSaveTime as ddMMyy_HHmmss. For example,
                ' type &H1A2B and address 5 give "Parameters_1A2B_ID005_" followed by the stamp.
                .FileName = "Parameters_" & MBVariable.PrmTypInfo(0).ToString("X4") & "_ID" & String.Format("{0:000}", MBVariable.MBSlvAddrVar) & "_" & String.Format("{0:ddMMyy}_{1:HHmmss}", FileSaveTime, FileSaveTime)

                t_DlgRslt = .ShowDialog

                If t_DlgRslt = DialogResult.OK Then
                    ' Only a True result from PrmtrsSaveToPrm brings a confirmation. A False
                    ' result returns silently.
                    Dim BlnFlg As Boolean = PrmtrsSaveToPrm(.FileName, MBVariable.MBWrRegBuf)
                    If BlnFlg = True Then
                        MsgBox(MainControlModule.languageDict("WriteOK"), MsgBoxStyle.Information, MainControlModule.languageDict("ParametersSaveToFile"))
                    End If

                    ' As with loading, the folder is remembered even when the save reports
                    ' failure.
                    t_File = New System.IO.FileInfo(.FileName)
                    CnfgPrmPathStr = t_File.DirectoryName
                    My.Settings.CnfgPrmPath = CnfgPrmPathStr
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MainControlModule.languageDict("ParametersSaveToFile"))
        End Try
        ' SetWrRegBufChckSum(False) runs on every path, pairing with the True call made before the
        ' save. Any exit that skipped it would leave the buffer in its checksum state.
        SetWrRegBufChckSum(False)
        Btn_WrToDev.Enabled = t_PrvsWrToDevSts
        Btn_RdFrmDev.Enabled = t_PrvsRdFrmDevSts
        Btn_RdFrmFile.Enabled = t_PrvsRdFrmFileSts
        Btn_WrToFile.Enabled = t_PrvsWrToFileSts
        Btn_Scd_Evnt_Read.Enabled = t_PrvScdEvntRead
        Btn_Scd_Evnt_Write.Enabled = t_PrvScdEvntWrite
        BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts
    End Sub

    'Write : THIS SUB SIMILAR "WriteToFile"
    Private Sub WriteToDevice()
        MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        Dim t_PrvsWrToDevSts As Boolean = Btn_WrToDev.Enabled
        Dim t_PrvsRdFrmDevSts As Boolean
        Btn_WrToDev.Enabled = False
        t_PrvsRdFrmDevSts = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False
        Dim t_PrvsWrToFileSts As Boolean = Btn_WrToFile.Enabled
        Dim t_PrvsRdFrmFileSts As Boolean
        Btn_WrToFile.Enabled = False
        t_PrvsRdFrmFileSts = Btn_RdFrmFile.Enabled
        Btn_RdFrmFile.Enabled = False
        Dim t_PrvScdEvntRead As Boolean = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False
        Dim t_PrvScdEvntWrite As Boolean = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False
        AllConfgTbPgEnbDis(False)

        Try
            ' Four gates must pass in order before any register is written: an open connection, a
            ' matching parameter type, the comm config read, then password read and unlock. Each
            ' helper returns a Byte, and only 1 counts as success.
            If MBVariable.ConnectStatus Then
                ' The parameter set's type code (PrmTypInfo(0)) must equal the connected device's
                ' type code (DevTypInfo(0)). Otherwise WriteToDeviceMsg3 is shown and nothing is
                ' sent.
                If MBVariable.PrmTypInfo(0) = MBVariable.DevTypInfo(0) Then
                    Dim t_RgstrWrtSts As Byte = 0
                    Dim t_DevCmmCnfgRslt As Boolean
                    t_RgstrWrtSts = GetDevCommCnfg(ConnectType)
                    t_DevCmmCnfgRslt = (t_RgstrWrtSts = 1)
                    If t_DevCmmCnfgRslt Then
                        ' The page values are gathered only after the comm config read succeeds,
                        ' so an early exit leaves the write buffer as it was.
                        GetAllPageCnfgData()
                        t_RgstrWrtSts = GetDevicePassWord()
                        Dim t_WrtPassSts As Boolean = (t_RgstrWrtSts = 1)
                        ' If GetDevicePassWord does not return 1, the routine falls through
                        ' without any message. Only an unlock failure shows WriteToDeviceMsg1.
                        If t_WrtPassSts Then
                            t_RgstrWrtSts = UnLockDevCnfgWrPassWord()
                            t_WrtPassSts = (t_RgstrWrtSts = 1)
                            If t_WrtPassSts = True Then
                                ' Both branches of the isGSMOverScada test make the same calls.
                                ' They prepare the MB variables and progress bar, write the
                                ' registers with Glb_WriteMultiRegister and then reset the bar.
                                If isGSMOverScada Then
                                    MBVariable.SetMBVars(128, 64, 30)
                                    SetPrgrssBrVal(True, 64, 30, 1, 1)
                                    TlStrp_ReadState.Text = MainControlModule.languageDict("WriteStarted")
                                    t_RgstrWrtSts = MBVariable.Glb_WriteMultiRegister()
                                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                                Else
                                    MBVariable.SetMBVars(128, 64, 30)
                                    SetPrgrssBrVal(True, 64, 30, 1, 1)
                                    TlStrp_ReadState.Text = MainControlModule.languageDict("WriteStarted")
                                    t_RgstrWrtSts = MBVariable.Glb_WriteMultiRegister()
                                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                                End If
                                ' Glb_WriteMultiRegister returning 1 is the only case reported as
                                ' done. Any other value shows a failure in both the status strip
                                ' and a message box.
                                If t_RgstrWrtSts = 1 Then
                                    TlStrp_ReadState.Text = MainControlModule.languageDict("WriteDone")
                                Else
                                    TlStrp_ReadState.Text = "Write to device failed."
                                    MsgBox("Write to device failed.", MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
                                End If
                            Else
                                MsgBox(MainControlModule.languageDict("WriteToDeviceMsg1"), MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
                            End If
                        End If
                    Else
                        MsgBox(MainControlModule.languageDict("WriteToDeviceMsg2"), MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
                    End If
                Else
                    MsgBox(MainControlModule.languageDict("WriteToDeviceMsg3"), MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
                End If
            Else
                ' With no connection, only the data-status label is set and no message box
                ' appears.
                TlStrpLbl1_DataSts.Text = MainControlModule.languageDict("Pleasechecktheconnection!")
            End If
        Catch ex As Exception
            ' On an exception the progress bar is reset here, because the normal reset after the
            ' write was skipped. The exception text goes to the status strip and a message box.
            AllConfgTbPgEnbDis(True)
            SetPrgrssBrVal(False, 64, 32, 1, 0)
            TlStrp_ReadState.Text = ex.Message
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
        End Try

        ' The pages are enabled again and every button goes back to the state saved on entry.
        AllConfgTbPgEnbDis(True)
        Btn_WrToDev.Enabled = t_PrvsWrToDevSts
        Btn_RdFrmDev.Enabled = t_PrvsRdFrmDevSts
        Btn_WrToFile.Enabled = t_PrvsWrToFileSts
        Btn_RdFrmFile.Enabled = t_PrvsRdFrmFileSts
        Btn_Scd_Evnt_Read.Enabled = t_PrvScdEvntRead
        Btn_Scd_Evnt_Write.Enabled = t_PrvScdEvntWrite
        BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts
    End Sub

    Private Sub Btn_WrToDev_Click(sender As Object, e As EventArgs) Handles Btn_WrToDev.Click
        ' Unlike the file buttons, Write to Device has no direct path: it always records
        ' RequestType 4. The request codes used in this file are 2 read device, 3 read file, 4
        ' write device, 5 write file and 6 counter reset.
        RequestType = 4
        RequestPending = True
        FastRqstRspns = True
    End Sub

    'INIT MAIN TABPAGECONTROL1 (TbCntrl1_Main)
    Private Sub TbCntrl1_Main_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TbCntrl1_Main.SelectedIndexChanged
        ' Only the Scada and Config tabs are handled, and other tabs change nothing. Config opens
        ' straight to MainTabIx when CnfgModeEnable is set. Otherwise the password must pass, and
        ' a failed check sends the view back to tab 0.
        Dim t_SlctdTbPgName As String = TbCntrl1_Main.SelectedTab.Name
        If t_SlctdTbPgName = TbPg_ScadaMain.Name Then
            SlctMainTab(0)
        ElseIf t_SlctdTbPgName = TbPg_ConfigMain.Name Then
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

    'INIT TABPAGECONTROL (TbCntrl_AllViewScd)
    Private Sub TbCntrl_AllViewScd_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TbCntrl_AllViewScd.SelectedIndexChanged
        ' The tab index picks the tree root node with the same index, so the tree must have at
        ' least as many root nodes as the control has tabs. Otherwise Nodes.Item throws
        ' ArgumentOutOfRangeException.
        Dim t_SlctdTbIx As Integer = TbCntrl_AllViewScd.SelectedIndex
        TrVw_MainScd.SelectedNode = TrVw_MainScd.Nodes.Item(t_SlctdTbIx)
        TrVw_MainScd.Select()
    End Sub

    'INIT TABPAGECONTROL (TbCntrl_DevCnfg)
    Private Sub TbCntrl_DevCnfg_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TbCntrl_DevCnfg.SelectedIndexChanged
        ' The AllEvntEnb gate stops the tree from being moved while that flag is off. Device pages
        ' map in order to children 0 to 7 of tree root node 0, so reordering tabs or nodes breaks
        ' the pairing.
        If MBVariable.AllEvntEnb Then
            Dim t_SlctdTbPgName As String = TbCntrl_DevCnfg.SelectedTab.Name
            If t_SlctdTbPgName = TbPg_DevCnfgFnct.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(0).Nodes.Item(0)
            ElseIf t_SlctdTbPgName = TbPg_DevCnfgScr.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(0).Nodes.Item(1)
            ElseIf t_SlctdTbPgName = TbPg_DevCnfgOpt.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(0).Nodes.Item(2)
            ElseIf t_SlctdTbPgName = TbPg_DevCnfgTmr.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(0).Nodes.Item(3)
            ElseIf t_SlctdTbPgName = TbPg_DevCnfgExc.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(0).Nodes.Item(4)
            ElseIf t_SlctdTbPgName = TbPg_DevCnfgSchdl.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(0).Nodes.Item(5)
            ElseIf t_SlctdTbPgName = TbPg_DevCnfgTime.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(0).Nodes.Item(6)
            ElseIf t_SlctdTbPgName = TbPg_DevCnfgDataLog.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(0).Nodes.Item(7)
            End If
            ' Focus moves to the tree even when no tab name matched and the selection is left as
            ' it was.
            TrVw_MainConfig.Select()
        End If
    End Sub

    'INIT TABPAGECONTROL (TbCntrl_GensCnfg)
    Private Sub TbCntrl_GensCnfg_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TbCntrl_GensCnfg.SelectedIndexChanged
        ' Genset pages map to children 0 to 9 of root node 1, in the order tested below.
        If MBVariable.AllEvntEnb Then
            Dim t_SlctdTbPgName As String = TbCntrl_GensCnfg.SelectedTab.Name
            If t_SlctdTbPgName = TbPg_GensCnfgCnt.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(1).Nodes.Item(0)
            ElseIf t_SlctdTbPgName = TbPg_GensCnfgOpt.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(1).Nodes.Item(1)
            ElseIf t_SlctdTbPgName = TbPg_GensCnfgDsp.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(1).Nodes.Item(2)
            ElseIf t_SlctdTbPgName = TbPg_GensCnfgTmr.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(1).Nodes.Item(3)
            ElseIf t_SlctdTbPgName = TbPg_GensCnfgVolt.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(1).Nodes.Item(4)
            ElseIf t_SlctdTbPgName = TbPg_GensCnfgFrq.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(1).Nodes.Item(5)
            ElseIf t_SlctdTbPgName = TbPg_GensCnfgCur.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(1).Nodes.Item(6)
            ElseIf t_SlctdTbPgName = TbPg_GensCnfgLoad.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(1).Nodes.Item(7)
            ElseIf t_SlctdTbPgName = TbPg_GensCnfgMulLoad.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(1).Nodes.Item(8)
            ElseIf t_SlctdTbPgName = TbPg_GensetCnfgCircuitBraker.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(1).Nodes.Item(9)
            End If
            TrVw_MainConfig.Select()
        End If
    End Sub

    'INIT TABPAGECONTROL (TbCntrl_MainsCnfg)
    Private Sub TbCntrl_MainsCnfg_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TbCntrl_MainsCnfg.SelectedIndexChanged
        ' Mains pages map to children 0 to 4 of root node 2.
        If MBVariable.AllEvntEnb Then
            Dim t_SlctdTbPgName As String = TbCntrl_MainsCnfg.SelectedTab.Name
            If t_SlctdTbPgName = TbPg_MainsCnfgCnt.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(2).Nodes.Item(0)
            ElseIf t_SlctdTbPgName = TbPg_MainsCnfgTmr.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(2).Nodes.Item(1)
            ElseIf t_SlctdTbPgName = TbPg_MainsCnfgVolt.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(2).Nodes.Item(2)
            ElseIf t_SlctdTbPgName = TbPg_MainsCnfgFrq.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(2).Nodes.Item(3)
            ElseIf t_SlctdTbPgName = TbPg_MainsContactorBlock.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(2).Nodes.Item(4)
            End If
            TrVw_MainConfig.Select()
        End If
    End Sub

    'INIT TABPAGECONTROL (TbCntrl_EngineCnfg)
    Private Sub TbCntrl_EngineCnfg_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TbCntrl_EngineCnfg.SelectedIndexChanged
        ' Engine pages map to children 0 to 11 of root node 3. The child index follows the test
        ' order, for example the CAN page goes to child 11.
        If MBVariable.AllEvntEnb Then
            Dim t_SlctdTbPgName As String = TbCntrl_EngineCnfg.SelectedTab.Name
            If t_SlctdTbPgName = TbPg_EngineCnfgOpt.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(3).Nodes.Item(0)
            ElseIf t_SlctdTbPgName = TbPg_EngineCnfgTmr.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(3).Nodes.Item(1)
            ElseIf t_SlctdTbPgName = TbPg_EngineCnfgSpd.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(3).Nodes.Item(2)
            ElseIf t_SlctdTbPgName = TbPg_EngineCnfgMpu.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(3).Nodes.Item(3)
            ElseIf t_SlctdTbPgName = TbPg_EngineCnfgBat.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(3).Nodes.Item(4)
            ElseIf t_SlctdTbPgName = TbPg_EngineCnfgChrg.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(3).Nodes.Item(5)
            ElseIf t_SlctdTbPgName = TbPg_EngineCnfgCrnk.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(3).Nodes.Item(6)
            ElseIf t_SlctdTbPgName = TbPg_EngineCnfgFuel.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(3).Nodes.Item(7)
            ElseIf t_SlctdTbPgName = TbPg_EngineCnfgCool.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(3).Nodes.Item(8)
            ElseIf t_SlctdTbPgName = TbPg_EngineCnfgFan.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(3).Nodes.Item(9)
            ElseIf t_SlctdTbPgName = TbPg_EngineCnfgSrvc.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(3).Nodes.Item(10)
            ElseIf t_SlctdTbPgName = TbPg_EngineCnfgCan.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(3).Nodes.Item(11)
            End If
            TrVw_MainConfig.Select()
        End If
    End Sub

    'INIT TABPAGECONTROL (TbCntrl_SndCnfg)
    Private Sub TbCntrl_SndCnfg_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TbCntrl_SndCnfg.SelectedIndexChanged
        ' The three Snd pages map to children 0 to 2 of root node 4.
        If MBVariable.AllEvntEnb Then
            Dim t_SlctdTbPgName As String = TbCntrl_SndCnfg.SelectedTab.Name
            If t_SlctdTbPgName = TbPg_Snd1Cnfg.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(4).Nodes.Item(0)
            ElseIf t_SlctdTbPgName = TbPg_Snd2Cnfg.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(4).Nodes.Item(1)
            ElseIf t_SlctdTbPgName = TbPg_Snd3Cnfg.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(4).Nodes.Item(2)
            End If
            TrVw_MainConfig.Select()
        End If
    End Sub

    'INIT TABPAGECONTROL (TbCntrl_DigINCnfg)
    Private Sub TbCntrl_DigINCnfg_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TbCntrl_DigINCnfg.SelectedIndexChanged
        ' Only one digital input page is matched, and it maps to child 0 of root node 5.
        If MBVariable.AllEvntEnb Then
            Dim t_SlctdTbPgName As String = TbCntrl_DigINCnfg.SelectedTab.Name
            If t_SlctdTbPgName = TbPg_DigINStd1Cnfg.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(5).Nodes.Item(0)
            End If
            TrVw_MainConfig.Select()
        End If
    End Sub

    'INIT TABPAGECONTROL (TbCntrl_DigOUTCnfg)
    Private Sub TbCntrl_DigOUTCnfg_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TbCntrl_DigOUTCnfg.SelectedIndexChanged
        ' Only one digital output page is matched, and it maps to child 0 of root node 6.
        If MBVariable.AllEvntEnb Then
            Dim t_SlctdTbPgName As String = TbCntrl_DigOUTCnfg.SelectedTab.Name
            If t_SlctdTbPgName = TbPg_DigOUTStdCnfg.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(6).Nodes.Item(0)
            End If
            TrVw_MainConfig.Select()
        End If
    End Sub

    'INIT TABPAGECONTROL (TbCntrl_CommCnfg)
    Private Sub TbCntrl_CommCnfg_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TbCntrl_CommCnfg.SelectedIndexChanged
        ' Communication pages map to children 0 to 3 of root node 7. The email page is child 2 and
        ' the GSM page child 3.
        If MBVariable.AllEvntEnb Then
            Dim t_SlctdTbPgName As String = TbCntrl_CommCnfg.SelectedTab.Name
            If t_SlctdTbPgName = TbPg_ComCnfgOpt1.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(7).Nodes.Item(0)
            ElseIf t_SlctdTbPgName = TbPg_ComCnfgOpt2.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(7).Nodes.Item(1)
            ElseIf t_SlctdTbPgName = TbPg_ComCnfgEmail.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(7).Nodes.Item(2)
            ElseIf t_SlctdTbPgName = TbPg_ComCnfgGsm.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(7).Nodes.Item(3)
            End If
            TrVw_MainConfig.Select()
        End If
    End Sub

    'WRITE TO FILE BUTTON (Btn_WrToFile)
    Private Sub Btn_WrToFile_Click(sender As Object, e As EventArgs) Handles Btn_WrToFile.Click
        ' This uses the same rule as Read From File. While scanning and connected the save is only
        ' recorded as RequestType 5, otherwise WriteToFile runs at once.
        If ScanModeActive And MBVariable.ConnectStatus Then
            RequestType = 5
            RequestPending = True
            FastRqstRspns = True
        Else
            WriteToFile()
        End If
    End Sub

    'READ FROM DEVICE BUTTON (Btn_RdFrmDev)
    Private Sub Btn_RdFrmDev_Click(sender As Object, e As EventArgs) Handles Btn_RdFrmDev.Click
        ' Read From Device never runs ReadFromDevice directly from the click. It always records
        ' RequestType 2.
        RequestType = 2
        RequestPending = True
        FastRqstRspns = True
    End Sub

    'RESET COUNTERS GenRun  : (Btn_Rst_GenRun)
    Private Sub Btn_Rst_GenRun_Click(sender As Object, e As EventArgs) Handles Btn_Rst_GenRun.Click
        ' Each reset button differs only in the CounterResetIndex it stores, here 1. The index is
        ' set before RequestPending, so it is already in place when the request is flagged.
        CounterResetIndex = 1
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub

    'RESET COUNTERS GenCrnk : (Btn_Rst_GenCrnk) 
    Private Sub Btn_Rst_GenCrnk_Click(sender As Object, e As EventArgs) Handles Btn_Rst_GenCrnk.Click
        ' The index is 2 for this counter. Index 3 is not used by any button here.
        CounterResetIndex = 2
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub

    'RESET COUNTERS GenKw   :  (Btn_Rst_GenkW)
    Private Sub Btn_Rst_GenkW_Click(sender As Object, e As EventArgs) Handles Btn_Rst_GenkW.Click
        ' The index is 4 for this counter.
        CounterResetIndex = 4
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub

    'RESET COUNTERS GenkVAr : (Btn_Rst_GenkVArI)
    Private Sub Btn_Rst_GenkVArI_Click(sender As Object, e As EventArgs) Handles Btn_Rst_GenkVArI.Click
        ' The index is 5 here, while the neighbouring kVAr button below uses 6.
        CounterResetIndex = 5
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub

    Private Sub Btn_Rst_GenkVArC_Click(sender As Object, e As EventArgs) Handles Btn_Rst_GenkVArC.Click
        ' The index is 6, paired with the kVAr reset above.
        CounterResetIndex = 6
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub

    'RESET COUNTERS EngSrv1 : (Btn_Rst_EngSrv1)
    Private Sub Btn_Rst_EngSrv1_Click(sender As Object, e As EventArgs) Handles Btn_Rst_EngSrv1.Click
        ' The index is 7 for service counter 1. Index 8 is not used by any button here.
        CounterResetIndex = 7
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub

    'RESET COUNTERS EngSrv2 : (Btn_Rst_EngSrv2)
    Private Sub Btn_Rst_EngSrv2_Click(sender As Object, e As EventArgs) Handles Btn_Rst_EngSrv2.Click
        ' The index is 9 for service counter 2.
        CounterResetIndex = 9
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub

    'RESET COUNTERS EngHrs3 : (Btn_Rst_EngHrs3)
    Private Sub Btn_Rst_EngHrs3_Click(sender As Object, e As EventArgs) Handles Btn_Rst_EngHrs3.Click
        ' The index is 11 for this counter.
        CounterResetIndex = 11
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub

    'RESET COUNTERS All     : (Btn_Rst_AllCntrs)
    Private Sub Btn_Rst_AllCntrs_Click(sender As Object, e As EventArgs) Handles Btn_Rst_AllCntrs.Click
        ' The reset-all button stores index 13, the highest value used here, under the same
        ' RequestType 6.
        CounterResetIndex = 13
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub

#End Region

End Class
End Namespace
