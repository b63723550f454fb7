' Loads and saves parameter files, reads and writes the device configuration, keeps the
' configuration tree in step with the tab pages, and queues counter resets. Each file or device
' operation records the Enabled state of its buttons and the toolstrip item, disables them, does
' its work, then restores them. The toolstrip state is held in the shared
' MBVariable.BtMdTlStrpMnItmSts rather than in a local. Button handlers either run an operation
' directly or only set RequestType, RequestPending and MBVariable.FastRqstRspns and return. After
' a successful file or device read, the same page refresh sequence runs, from InitCnfgDigIO to
' SetPageCommConfig, and DeviceIsWriteable is set.
Imports System.IO 'Import System.IO to get access Write To File Commands
Imports System.Threading 'Import System.Threading
Imports System.Xml.Serialization 'Import System.Xml.Serialization
Namespace D9001D
Partial Public Class MainFrm_D200

    'Main Subs and Function    

#Region "Read from File without Scada"
    ''' <summary>
    ''' Loads a .prm file chosen by the user into MBVariable.MBRdRegBuf and, if that succeeds,
    ''' rebuilds every configuration page from it. The buttons stay locked while the dialog is open,
    ''' so the user cannot start a second read or write.
    ''' </summary>
    Private Sub ReadFromFileNoScada()
        Btn_RdFrmFile.Enabled = False
        ' The toolstrip item's state goes into a shared MBVariable field, not a local, so any
        ' other operation that saves into the same field before this one restores it would
        ' overwrite the value restored at the end.
        MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        ' Each of these statements copies a button's current Enabled value into a local, then
        ' disables the button. The locals are written back at the end of the method.
        Dim BtnRdFrmDevStat As Boolean = Btn_RdFrmDev.Enabled : Btn_RdFrmDev.Enabled = False
        Dim BtnWrToDevStat As Boolean = Btn_WrToDev.Enabled : Btn_WrToDev.Enabled = False
        Dim BtnWrToFileStat As Boolean = Btn_WrToFile.Enabled : Btn_WrToFile.Enabled = False
        Dim BtnScdRdFileStat As Boolean = Btn_Scd_Evnt_Read.Enabled : Btn_Scd_Evnt_Read.Enabled = False
        Dim BtnScdWrFileStat As Boolean = Btn_Scd_Evnt_Write.Enabled : Btn_Scd_Evnt_Write.Enabled = False
        Dim OpenFileDialog1 As New OpenFileDialog
        With OpenFileDialog1
            .Title = MainControlModule.languageDict("ParametersLoadFromFile")
            .Filter = "Prm File (*.prm)|*.prm"
            .AddExtension = True
            .FilterIndex = 1
            .RestoreDirectory = True
            .InitialDirectory = CnfgPrmPathStr
            ' FileSaveTime is stamped here even though this is a load. WriteToFile sets it in the
            ' same way and then uses it in its default file name.
            FileSaveTime = Now
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ' PrmtrsLoadToPrm fills MBVariable.MBRdRegBuf from the chosen file. A True result
                ' is the only case in which the pages are refreshed.
                Dim DialogResultStatus As Boolean = PrmtrsLoadToPrm(.FileName, MBVariable.MBRdRegBuf)
                ' The chosen folder is stored in CnfgPrmPathStr and My.Settings.CnfgPrmPath
                ' whenever the dialog returns OK, even when the load failed. A cancelled dialog
                ' leaves both unchanged.
                If DialogResultStatus Then
                    ' GetDeviceCnfgAllFrmFile runs before the page setters and InitCnfgDigIO runs
                    ' first among them. This is the same order ReadFromDevice uses after a device
                    ' read.
                    GetDeviceCnfgAllFrmFile()
                    InitCnfgDigIO()
                    SetPageModuleConfig()
                    SetPageGensConfig()
                    SetPageMainsConfig()
                    SetPageEngConfig()
                    SetPageCommConfig()
                    MsgBox(MainControlModule.languageDict("ReadOK!"), MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
                    DeviceIsWriteable = True
                    ' Forcing the saved state to True means Write to File ends up enabled after a
                    ' good load, even if it was disabled when the read began.
                    BtnWrToFileStat = True
                End If
                'Save the path so you can pick up where you left off
                Dim fi As New IO.FileInfo(.FileName)

                'Store in Runtime Variables
                CnfgPrmPathStr = fi.DirectoryName

                'Store in Settings file
                My.Settings.CnfgPrmPath = CnfgPrmPathStr
            End If
        End With
        ' Read from File is re-enabled unconditionally rather than restored, because it had to be
        ' enabled for this click to reach here.
        Btn_RdFrmFile.Enabled = True
        Btn_RdFrmDev.Enabled = BtnRdFrmDevStat
        Btn_WrToDev.Enabled = BtnWrToDevStat
        Btn_WrToFile.Enabled = BtnWrToFileStat
        Btn_Scd_Evnt_Read.Enabled = BtnScdRdFileStat
        Btn_Scd_Evnt_Write.Enabled = BtnScdWrFileStat
        BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts
    End Sub
#End Region

    ''' <summary>
    ''' Over a connected scan, the read is only queued as RequestType 3 and no dialog opens in this
    ''' handler. Otherwise the file is read at once.
    ''' </summary>
    Private Sub Btn_RdFrmFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_RdFrmFile.Click
        ' Both flags must be True to queue the request. If either is False, the read runs directly
        ' on the UI thread.
        If (ScanModeActive = True) And (MBVariable.ConnectStatus = True) Then
            RequestType = 3
            RequestPending = True
            MBVariable.FastRqstRspns = True
        Else
            ReadFromFileNoScada()
        End If
    End Sub

#Region "Read from Device"
    ''' <summary>
    ''' Reads the whole configuration from the device and, only when the read sequence reports
    ''' success, refreshes every configuration page and the connection status.
    ''' </summary>
    Private Sub ReadFromDevice()
        ' The configuration tab pages are disabled for the duration, so the user cannot edit
        ' values while they are being overwritten.
        AllConfgTbPgEnbDis(False)
        Btn_RdFrmDev.Enabled = False
        ' Unlike the other buttons, Write to Device and Write to File are neither saved nor
        ' re-enabled anywhere in this method.
        Btn_WrToDev.Enabled = False
        Btn_WrToFile.Enabled = False
        Btn_RdFrmFile.Enabled = False
        MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        Dim BtnScdRdFileStat As Boolean = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False
        Dim BtnScdWrFileStat As Boolean = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False
        Try
            ' GetDeviceCnfgAll does not return a result. Success is taken from
            ' ReadSequenceSuccesfullyDone, read straight after the call, so that flag must reflect
            ' this call.
            GetDeviceCnfgAll()
            Dim _ReadSequenceSuccesfullyDone = ReadSequenceSuccesfullyDone
            If _ReadSequenceSuccesfullyDone Then
                InitCnfgDigIO()
                SetPageModuleConfig()
                SetPageGensConfig()
                SetPageMainsConfig()
                SetPageEngConfig()
                SetPageCommConfig()
                GetDevConStatus()
                DeviceIsWriteable = True
            Else
                ' A failed sequence leaves the pages and DeviceIsWriteable untouched and only
                ' reports the failure in the status strip.
                TlStrp_ReadState.Text = MainControlModule.languageDict("ReadPackageFail")
            End If
        Catch ex As Exception
            ' DbgFlg is always False here, so the exception message box is never shown and the
            ' failure appears only in TlStrp_ReadState.
            Dim DbgFlg = False
            AllConfgTbPgEnbDis(True)
            TlStrp_ReadState.Text = MainControlModule.languageDict("ReadPackageFail")
            If DbgFlg Then
                MsgBox("ReadFromDevice() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
        ' Read from Device and Read from File are re-enabled unconditionally, whether the read
        ' succeeded, failed or threw.
        Btn_RdFrmDev.Enabled = True
        Btn_RdFrmFile.Enabled = True
        Btn_Scd_Evnt_Read.Enabled = BtnScdRdFileStat
        Btn_Scd_Evnt_Write.Enabled = BtnScdWrFileStat
        BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts
        ' This runs on every path, including after the Catch has already re-enabled the pages.
        AllConfgTbPgEnbDis(True)
    End Sub
#End Region

#Region "Write to File"
    ''' <summary>
    ''' Collects the values from every configuration page into the write buffer, then saves
    ''' MBVariable.MBWrRegBuf to a .prm file chosen by the user. A checksum mode is switched on for
    ''' the save and off afterwards.
    ''' </summary>
    Private Sub WriteToFile()
        ' These locals are declared outside the Try so that the Catch can restore the same button
        ' states that the Try saved.
        Dim BtnWrToDevStat As Boolean
        Dim BtnRdFrmDevStat As Boolean
        Dim BtnWrToFileStat As Boolean
        Dim BtnRdFrmFileStat As Boolean
        Dim BtnScdRdFileStat As Boolean
        Dim BtnScdWrFileStat As Boolean

        Try
            MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
            BtMdTlStrpMnItm.Enabled = False
            BtnWrToDevStat = Btn_WrToDev.Enabled : Btn_WrToDev.Enabled = False
            BtnRdFrmDevStat = Btn_RdFrmDev.Enabled : Btn_RdFrmDev.Enabled = False
            BtnWrToFileStat = Btn_WrToFile.Enabled : Btn_WrToFile.Enabled = False
            BtnRdFrmFileStat = Btn_RdFrmFile.Enabled : Btn_RdFrmFile.Enabled = False
            BtnScdRdFileStat = Btn_Scd_Evnt_Read.Enabled : Btn_Scd_Evnt_Read.Enabled = False
            BtnScdWrFileStat = Btn_Scd_Evnt_Write.Enabled : Btn_Scd_Evnt_Write.Enabled = False

            ' GetAllPageCnfgData must run first so that the buffer holds the current page values
            ' before the checksum is set and the file is written.
            GetAllPageCnfgData()
            ' SetWrRegBufChckSum(True) is paired with SetWrRegBufChckSum(False) after the dialog
            ' and again in the Catch, so the buffer returns to its normal mode on every path.
            SetWrRegBufChckSum(True)
            Dim SaveFileDiag As New SaveFileDialog

            With SaveFileDiag
                .Title = MainControlModule.languageDict("ParametersSaveToFile")
                .AddExtension = True
                .Filter = "Parameters File (*.prm)|*.prm"
                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory = CnfgPrmPathStr
                FileSaveTime = Now
                ' X4 gives at least four uppercase hex digits and 000 at least three decimal
                ' digits. For example, PrmTypInfo(0) = 4660 and slave address 5, saved at
                ' 14:05:09, give Parameters_1234_ID005_ followed by six day-month-year digits and
                ' _140509.
                SaveFileDiag.FileName = "Parameters_" + MBVariable.PrmTypInfo(0).ToString("X4") +
                                        "_ID" + String.Format("{0:000}", MBVariable.MBSlvAddrVar) +
                                        "_" + String.Format("{0:ddMMyy}_{1:HHmmss}", FileSaveTime, FileSaveTime)
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' The written data is MBVariable.MBWrRegBuf, not the read buffer used by
                    ' ReadFromFileNoScada. The success box is titled with the save-dialog text
                    ' rather than the program title.
                    Dim DialogResultStatus As Boolean = PrmtrsSaveToPrm(.FileName, MBVariable.MBWrRegBuf)
                    If DialogResultStatus Then
                        MsgBox(MainControlModule.languageDict("WriteOK"), MsgBoxStyle.Information, MainControlModule.languageDict("ParametersSaveToFile"))
                    End If
                    'Save the path so you can pick up where you left off
                    Dim fi As New IO.FileInfo(.FileName)

                    'Store in Runtime Variables
                    CnfgPrmPathStr = fi.DirectoryName

                    'Store in Settings file
                    My.Settings.CnfgPrmPath = CnfgPrmPathStr
                End If
            End With

            ' Switched back only after the dialog closes, so the checksum mode stays on while the
            ' user picks a file or cancels.
            SetWrRegBufChckSum(False)

            Btn_WrToDev.Enabled = BtnWrToDevStat
            Btn_RdFrmDev.Enabled = BtnRdFrmDevStat
            Btn_RdFrmFile.Enabled = BtnRdFrmFileStat
            Btn_WrToFile.Enabled = BtnWrToFileStat
            Btn_Scd_Evnt_Read.Enabled = BtnScdRdFileStat
            Btn_Scd_Evnt_Write.Enabled = BtnScdWrFileStat
            BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts

        Catch ex As Exception
            ' DbgFlg is always False, so an exception is swallowed silently after the buffer mode
            ' and buttons are restored.
            Dim DbgFlg = False
            SetWrRegBufChckSum(False)
            Btn_WrToDev.Enabled = BtnWrToDevStat
            Btn_RdFrmDev.Enabled = BtnRdFrmDevStat
            Btn_RdFrmFile.Enabled = BtnRdFrmFileStat
            Btn_WrToFile.Enabled = BtnWrToFileStat
            Btn_Scd_Evnt_Read.Enabled = BtnScdRdFileStat
            Btn_Scd_Evnt_Write.Enabled = BtnScdWrFileStat
            BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts
            If DbgFlg Then
                MsgBox("WriteToFile() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
#End Region

#Region "Write to Device"
    ''' <summary>
    ''' Sends the configuration pages to the connected device, but only after a chain of checks,
    ''' each of which must return 1 to continue. A failure stops the chain and, at most stages,
    ''' shows a message.
    ''' </summary>
    Private Sub WriteToDevice()
        MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        ' All six buttons and the toolstrip item are saved and disabled before the Try. The
        ' restore after the End Try therefore runs on success, failure and exception alike.
        Dim BtnWrToDevStat As Boolean = Btn_WrToDev.Enabled : Btn_WrToDev.Enabled = False
        Dim BtnRdFrmDevStat As Boolean = Btn_RdFrmDev.Enabled : Btn_RdFrmDev.Enabled = False
        Dim BtnWrToFileStat As Boolean = Btn_WrToFile.Enabled : Btn_WrToFile.Enabled = False
        Dim BtnRdFrmFileStat As Boolean = Btn_RdFrmFile.Enabled : Btn_RdFrmFile.Enabled = False
        Dim BtnScdRdFileStat As Boolean = Btn_Scd_Evnt_Read.Enabled : Btn_Scd_Evnt_Read.Enabled = False
        Dim BtnScdWrFileStat As Boolean = Btn_Scd_Evnt_Write.Enabled : Btn_Scd_Evnt_Write.Enabled = False
        AllConfgTbPgEnbDis(False)
        Try
            Dim DevErrCod As Byte
            ' Without a connection nothing is sent. The reason is shown in TlStrpLbl1_DataSts
            ' instead of the read-state label used elsewhere here.
            If MBVariable.ConnectStatus Then
                ' The first element of the parameter type info must equal the device's, so a
                ' parameter set from another device type is refused with WriteToDeviceMsg3.
                If MBVariable.PrmTypInfo(0) = MBVariable.DevTypInfo(0) Then
                    DevErrCod = 0
                    ' A return of 1 is treated as success here and in every later step; any other
                    ' value ends the chain.
                    DevErrCod = GetDevCommCnfg(ConnectType)
                    If DevErrCod = 1 Then
                        ' The page values are collected into the write buffer only after the
                        ' communication settings are confirmed, just before the password steps.
                        GetAllPageCnfgData()
                        ' If GetDevicePassWord does not return 1, the chain ends with no message
                        ' from this method.
                        DevErrCod = GetDevicePassWord()
                        If DevErrCod = 1 Then
                            ' If unlocking configuration writes does not return 1,
                            ' WriteToDeviceMsg1 is shown and nothing is written.
                            DevErrCod = UnLockDevCnfgWrPassWord()
                            If DevErrCod = 1 Then
                                ' Both branches run the same sequence of calls, so isGSMOverScada
                                ' does not change what is sent.
                                If isGSMOverScada Then
                                    ' The write parameters are set through SetMBVars before the
                                    ' progress bar is started and before Glb_WriteMultiRegister
                                    ' reads them.
                                    MBVariable.SetMBVars(&H80, &H40, &H1E)
                                    SetPrgrssBrVal(True, &H40, &H1E, 1, 1)
                                    TlStrp_ReadState.Text = MainControlModule.languageDict("WriteStarted")
                                    ' The result of the multi-register write decides the status
                                    ' text: 1 shows WriteDone, any other value asks the user to
                                    ' check the connection.
                                    DevErrCod = MBVariable.Glb_WriteMultiRegister()
                                    ' The progress bar is stopped after the write whether it
                                    ' succeeded or not.
                                    SetPrgrssBrVal(False, &H40, &H20, 1, 0)
                                    If DevErrCod = 1 Then
                                        TlStrp_ReadState.Text = MainControlModule.languageDict("WriteDone")
                                    Else
                                        TlStrp_ReadState.Text = MainControlModule.languageDict("Pleasechecktheconnection!")
                                    End If
                                Else
                                    MBVariable.SetMBVars(&H80, &H40, &H1E)
                                    SetPrgrssBrVal(True, &H40, &H1E, 1, 1)
                                    TlStrp_ReadState.Text = MainControlModule.languageDict("WriteStarted")
                                    DevErrCod = MBVariable.Glb_WriteMultiRegister()
                                    SetPrgrssBrVal(False, &H40, &H20, 1, 0)
                                    If DevErrCod = 1 Then
                                        TlStrp_ReadState.Text = MainControlModule.languageDict("WriteDone")
                                    Else
                                        TlStrp_ReadState.Text = MainControlModule.languageDict("Pleasechecktheconnection!")
                                    End If
                                End If
                            Else
                                MsgBox(MainControlModule.languageDict("WriteToDeviceMsg1"), MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
                            End If
                        End If
                    Else
                        ' A GetDevCommCnfg result other than 1 ends the chain before any page data
                        ' is collected.
                        MsgBox(MainControlModule.languageDict("WriteToDeviceMsg2"), MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
                    End If
                Else
                    MsgBox(MainControlModule.languageDict("WriteToDeviceMsg3"), MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
                End If
            Else
                TlStrpLbl1_DataSts.Text = MainControlModule.languageDict("Pleasechecktheconnection!")
            End If
        Catch ex As Exception
            Dim DbgFlg = False
            ' Pages are re-enabled in the Catch and again after the Try. The exception itself is
            ' not shown because DbgFlg is False.
            AllConfgTbPgEnbDis(True)
            If DbgFlg Then
                MsgBox("WriteToDevice() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
        AllConfgTbPgEnbDis(True)
        ' Every button, including the write buttons, returns to its state at entry. This differs
        ' from ReadFromDevice.
        Btn_WrToDev.Enabled = BtnWrToDevStat
        Btn_RdFrmDev.Enabled = BtnRdFrmDevStat
        Btn_WrToFile.Enabled = BtnWrToFileStat
        Btn_RdFrmFile.Enabled = BtnRdFrmFileStat
        Btn_Scd_Evnt_Read.Enabled = BtnScdRdFileStat
        Btn_Scd_Evnt_Write.Enabled = BtnScdWrFileStat
        BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts
    End Sub

    ''' <summary>
    ''' Writing to the device is always queued as RequestType 4, with no scan-mode or connection
    ''' check in this handler. Those checks happen inside WriteToDevice.
    ''' </summary>
    Private Sub Btn_WrToDev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_WrToDev.Click
        RequestType = 4
        RequestPending = True
        MBVariable.FastRqstRspns = True
    End Sub
#End Region

#Region "Tab Selection Change Command"
    ''' <summary>
    ''' Tab names other than the two matched here cause no action.
    ''' </summary>
    Private Sub TbCntrl1_Main_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TbCntrl1_Main.SelectedIndexChanged
        Select Case TbCntrl1_Main.SelectedTab.Name
            Case TbPg_ScadaMain.Name
                SlctMainTab(0)
            Case TbPg_ConfigMain.Name
                ' With configuration mode already enabled, the configuration tab opens at
                ' MainTabIx without asking for a password.
                If CnfgModeEnable Then
                    SlctMainTab(MainTabIx)
                Else
                    If CheckPassWord() Then
                        SlctMainTab(MainTabIx)
                    Else
                        ' A failed or cancelled password check sends the user back to main tab 0.
                        SlctMainTab(0)
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Keeps the SCADA tree selection in step with the tab: tab index n selects root node n. The
    ''' tree needs at least as many root nodes as there are tabs, or Nodes(tmpInt) throws.
    ''' </summary>
    Private Sub TbCntrl_AllViewScd_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TbCntrl_AllViewScd.SelectedIndexChanged
        Dim tmpInt As Integer
        tmpInt = TbCntrl_AllViewScd.SelectedIndex
        TrVw_MainScd.SelectedNode = TrVw_MainScd.Nodes(tmpInt)
        TrVw_MainScd.Select()
    End Sub

    ''' <summary>
    ''' Runs only while MBVariable.AllEvntEnb is True. Each tab page selects a fixed child of root
    ''' node 0, so the tree's child order must match the list below.
    ''' </summary>
    Private Sub TbCntrl_DevCnfg_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TbCntrl_DevCnfg.SelectedIndexChanged
        If MBVariable.AllEvntEnb Then
            Select Case TbCntrl_DevCnfg.SelectedTab.Name
                Case TbPg_DevCnfgFnct.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(0)
                Case TbPg_DevCnfgScr.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(1)
                Case TbPg_DevCnfgOpt.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(2)
                Case TbPg_DevCnfgTmr.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(3)
                Case TbPg_DevCnfgExc.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(4)
                Case TbPg_DevCnfgSchdl.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(5)
                Case TbPg_DevCnfgTime.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(6)
                Case TbPg_DevCnfgDataLog.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(7)
            End Select
            ' Focus moves to the tree even when the tab matched no case and the selection was left
            ' unchanged.
            TrVw_MainConfig.Select()
        End If
    End Sub

    ''' <summary>
    ''' The same mapping as the device tabs, under root node 1: for example, TbPg_GensCnfgVolt
    ''' selects Nodes(1).Nodes(4), the fifth child.
    ''' </summary>
    Private Sub TbCntrl_GensCnfg_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TbCntrl_GensCnfg.SelectedIndexChanged
        If MBVariable.AllEvntEnb Then
            Select Case TbCntrl_GensCnfg.SelectedTab.Name
                Case TbPg_GensCnfgCnt.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(1).Nodes(0)
                Case TbPg_GensCnfgOpt.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(1).Nodes(1)
                Case TbPg_GensCnfgDsp.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(1).Nodes(2)
                Case TbPg_GensCnfgTmr.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(1).Nodes(3)
                Case TbPg_GensCnfgVolt.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(1).Nodes(4)
                Case TbPg_GensCnfgFrq.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(1).Nodes(5)
                Case TbPg_GensCnfgCur.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(1).Nodes(6)
                Case TbPg_GensCnfgLoad.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(1).Nodes(7)
                Case TbPg_GensCnfgMulLoad.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(1).Nodes(8)
                Case TbPg_GensetCnfgCircuitBraker.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(1).Nodes(9)
            End Select
            TrVw_MainConfig.Select()
        End If
    End Sub

    ''' <summary>
    ''' Mains tabs map to the children of root node 1 + 1 = 2, in order 0 to 4.
    ''' </summary>
    Private Sub TbCntrl_MainsCnfg_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TbCntrl_MainsCnfg.SelectedIndexChanged
        If MBVariable.AllEvntEnb Then
            Select Case TbCntrl_MainsCnfg.SelectedTab.Name
                Case TbPg_MainsCnfgCnt.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(2).Nodes(0)
                Case TbPg_MainsCnfgTmr.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(2).Nodes(1)
                Case TbPg_MainsCnfgVolt.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(2).Nodes(2)
                Case TbPg_MainsCnfgFrq.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(2).Nodes(3)
                Case TbPg_MainsContactorBlock.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(2).Nodes(4)
            End Select
            TrVw_MainConfig.Select()
        End If
    End Sub

    ''' <summary>
    ''' Engine tabs use root node 3. TbPg_EngineCnfgFuel, for example, selects Nodes(3).Nodes(7),
    ''' the eighth child. This needs at least twelve children under that node.
    ''' </summary>
    Private Sub TbCntrl_EngineCnfg_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TbCntrl_EngineCnfg.SelectedIndexChanged
        If MBVariable.AllEvntEnb Then
            Select Case TbCntrl_EngineCnfg.SelectedTab.Name
                Case TbPg_EngineCnfgOpt.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(0)
                Case TbPg_EngineCnfgTmr.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(1)
                Case TbPg_EngineCnfgSpd.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(2)
                Case TbPg_EngineCnfgMpu.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(3)
                Case TbPg_EngineCnfgBat.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(4)
                Case TbPg_EngineCnfgChrg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(5)
                Case TbPg_EngineCnfgCrnk.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(6)
                Case TbPg_EngineCnfgFuel.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(7)
                Case TbPg_EngineCnfgCool.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(8)
                Case TbPg_EngineCnfgFan.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(9)
                Case TbPg_EngineCnfgSrvc.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(10)
                Case TbPg_EngineCnfgCan.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(11)
            End Select
            TrVw_MainConfig.Select()
        End If
    End Sub

    ''' <summary>
    ''' Sender tabs use root node 4, children 0 to 2.
    ''' </summary>
    Private Sub TbCntrl_SndCnfg_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TbCntrl_SndCnfg.SelectedIndexChanged
        If MBVariable.AllEvntEnb Then
            Select Case TbCntrl_SndCnfg.SelectedTab.Name
                Case TbPg_Snd1Cnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(4).Nodes(0)
                Case TbPg_Snd2Cnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(4).Nodes(1)
                Case TbPg_Snd3Cnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(4).Nodes(2)
            End Select
            TrVw_MainConfig.Select()
        End If
    End Sub

    ''' <summary>
    ''' Only one digital input tab is matched. Any other tab page in this control leaves the
    ''' selection unchanged.
    ''' </summary>
    Private Sub TbCntrl_DigINCnfg_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TbCntrl_DigINCnfg.SelectedIndexChanged
        If MBVariable.AllEvntEnb Then
            Select Case TbCntrl_DigINCnfg.SelectedTab.Name
                Case TbPg_DigINStd1Cnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(5).Nodes(0)
            End Select
            TrVw_MainConfig.Select()
        End If
    End Sub

    ''' <summary>
    ''' Only one digital output tab is matched, under root node 6.
    ''' </summary>
    Private Sub TbCntrl_DigOUTCnfg_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TbCntrl_DigOUTCnfg.SelectedIndexChanged
        If MBVariable.AllEvntEnb Then
            Select Case TbCntrl_DigOUTCnfg.SelectedTab.Name
                Case TbPg_DigOUTStdCnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(6).Nodes(0)
            End Select
            TrVw_MainConfig.Select()
        End If
    End Sub

    ''' <summary>
    ''' Communication tabs use root node 7, the last root index used by these handlers.
    ''' </summary>
    Private Sub TbCntrl_CommCnfg_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TbCntrl_CommCnfg.SelectedIndexChanged
        If MBVariable.AllEvntEnb Then
            Select Case TbCntrl_CommCnfg.SelectedTab.Name
                Case TbPg_ComCnfgOpt1.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(7).Nodes(0)
                Case TbPg_ComCnfgOpt2.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(7).Nodes(1)
                Case TbPg_ComCnfgEmail.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(7).Nodes(2)
                Case TbPg_ComCnfgGsm.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(7).Nodes(3)
            End Select
            TrVw_MainConfig.Select()
        End If
    End Sub
#End Region

#Region "Read \ Write From\To File"

    ''' <summary>
    ''' Same routing as Read from File: queued as RequestType 5 over a connected scan, otherwise
    ''' saved at once.
    ''' </summary>
    Private Sub Btn_WrToFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_WrToFile.Click
        If (ScanModeActive = True) And (MBVariable.ConnectStatus = True) Then
            RequestType = 5
            RequestPending = True
            MBVariable.FastRqstRspns = True
        Else
            WriteToFile()
        End If
    End Sub

    ''' <summary>
    ''' Reading from the device is always queued as RequestType 2, with no scan-mode check in this
    ''' handler.
    ''' </summary>
    Private Sub Btn_RdFrmDev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_RdFrmDev.Click
        RequestType = 2
        RequestPending = True
        MBVariable.FastRqstRspns = True
    End Sub

#End Region

#Region "Reset Counters"

    ''' <summary>
    ''' Each reset button stores its own CounterResetIndex, then queues RequestType 6. The index is
    ''' assigned before RequestPending is raised, so it is already in place when the request is
    ''' flagged.
    ''' </summary>
    Private Sub Btn_Rst_GenRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Rst_GenRun.Click
        CounterResetIndex = 1
        RequestType = 6
        RequestPending = True
        MBVariable.FastRqstRspns = True
    End Sub

    Private Sub Btn_Rst_GenCrnk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Rst_GenCrnk.Click
        CounterResetIndex = 2
        RequestType = 6
        RequestPending = True
        MBVariable.FastRqstRspns = True
    End Sub

    Private Sub Btn_Rst_GenkW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Rst_GenkW.Click
        CounterResetIndex = 4
        RequestType = 6
        RequestPending = True
        MBVariable.FastRqstRspns = True
    End Sub

    Private Sub Btn_Rst_GenkVArI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Rst_GenkVArI.Click
        CounterResetIndex = 5
        RequestType = 6
        RequestPending = True
        MBVariable.FastRqstRspns = True
    End Sub

    Private Sub Btn_Rst_GenkVArC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Rst_GenkVArC.Click
        CounterResetIndex = 6
        RequestType = 6
        RequestPending = True
        MBVariable.FastRqstRspns = True
    End Sub

    Private Sub Btn_Rst_EngSrv1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Rst_EngSrv1.Click
        CounterResetIndex = 7
        RequestType = 6
        RequestPending = True
        MBVariable.FastRqstRspns = True
    End Sub

    Private Sub Btn_Rst_EngSrv2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Rst_EngSrv2.Click
        CounterResetIndex = 9
        RequestType = 6
        RequestPending = True
        MBVariable.FastRqstRspns = True
    End Sub

    Private Sub Btn_Rst_EngHrs3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Rst_EngHrs3.Click
        CounterResetIndex = 11
        RequestType = 6
        RequestPending = True
        MBVariable.FastRqstRspns = True
    End Sub

    ''' <summary>
    ''' The values used across these handlers are 1, 2, 4, 5, 6, 7, 9, 11 and 13, and this button
    ''' uses 13. A new reset button needs a value distinct from these.
    ''' </summary>
    Private Sub Btn_Rst_AllCntrs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Rst_AllCntrs.Click
        CounterResetIndex = 13
        RequestType = 6
        RequestPending = True
        MBVariable.FastRqstRspns = True
    End Sub

#End Region

End Class
End Namespace
