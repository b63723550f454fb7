' Moves device parameters between the connected device, .prm files and the configuration pages,
' and handles the counter-reset buttons. Reading from file, reading from the device, writing to
' file and writing to the device each follow the same pattern. The method saves the Enabled state
' of the transfer buttons, disables them, does its work, and then puts the buttons back. The
' toolbar item's state is kept in the shared MBVariable.BtMdTlStrpMnItmSts, not in a local. Device
' reads and writes and counter resets are never run from the click. Instead the handler sets
' RequestType, RequestPending and MBVariable.FastRqstRspns so that the pending request is picked
' up elsewhere. File reads and writes are queued the same way only when scan mode is active and a
' connection is up. The tab-change handlers keep the configuration and SCADA tree views pointing
' at the node that matches the selected tab page.
Imports System.IO

Imports D9001D.MODBUS_RTU_Master


Namespace D9001D
Partial Public Class MainFrm_D102
    Inherits Form

#Region "File Events"

    ''' <summary>
    ''' Loads a .prm file into MBVariable.MBRdRegBuf and redraws every configuration page from it.
    ''' The method runs directly on the UI thread, so the dialog and message boxes block it. The
    ''' local Btn_RdFrmFileSts holds the state of Btn_RdFrmDev, and that value is written back to
    ''' Btn_RdFrmDev at the end.
    ''' </summary>
    Private Sub ReadFromFileNoScada()
        Btn_RdFrmFile.Enabled = False
        ' The toolbar item's state goes into a field on MBVariable that the other transfer methods
        ' also use. That field holds a valid value only between this save and the restore at the
        ' end of the method.
        MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        Dim Btn_RdFrmFileSts As Boolean = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False
        Dim Btn_WrToDevSts As Boolean = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False
        Dim Btn_WrToFileSts As Boolean = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False
        Dim Btn_Scd_Evnt_ReadSts As Boolean = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False
        Dim Btn_Scd_Evnt_WriteSts As Boolean = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False
        ' Cancelling the dialog skips all loading and the folder update, and the saved button
        ' states are restored unchanged.
        Dim OpenFileDialog1 As New OpenFileDialog
        With OpenFileDialog1
            .Title = languageDict("ParametersLoadFromFile")
            .Filter = "Prm File (*.prm)|*.prm"
            .AddExtension = True
            .FilterIndex = 1
            .RestoreDirectory = True
            .InitialDirectory = CnfgPrmPathStr
            ' FileSaveTime is stamped here too, although this read path does not use it again.
            FileSaveTime = Now
            If .ShowDialog() = DialogResult.OK Then
                ' Pages are refreshed only when PrmtrsLoadToPrm reports True. On False no page
                ' changes and no message appears here, but the chosen file's folder is still
                ' remembered below.
                If PrmtrsLoadToPrm(.FileName, MBVariable.MBRdRegBuf) = True Then
                    ' GetDeviceCnfgAllFrmFile runs before InitCnfgDigIO and the SetPage* calls, so
                    ' those calls work from the freshly loaded buffer rather than from whatever
                    ' was shown before.
                    GetDeviceCnfgAllFrmFile()
                    InitCnfgDigIO()
                    SetPageModuleConfig()
                    SetPageGensConfig()
                    SetPageMainsConfig()
                    SetPageEngConfig()
                    SetPageCommConfig()
                    MsgBox(languageDict("ReadOK!"), MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
                    ' A successful load marks the data as writable. It also forces the
                    ' save-to-file button on at restore time, even if that button was disabled
                    ' when the method started.
                    DeviceIsWriteable = True
                    Btn_WrToFileSts = True
                End If
                ' The folder of the picked file becomes the next InitialDirectory for both the
                ' load and save dialogs, and it is also stored in My.Settings.CnfgPrmPath.
                Dim FI As New FileInfo(.FileName)
                CnfgPrmPathStr = FI.DirectoryName
                My.Settings.CnfgPrmPath = CnfgPrmPathStr
            End If
        End With
        ' The read-from-file button is always re-enabled, not restored, because it was disabled
        ' before its state could be recorded.
        Btn_RdFrmFile.Enabled = True
        Btn_RdFrmDev.Enabled = Btn_RdFrmFileSts
        Btn_WrToDev.Enabled = Btn_WrToDevSts
        Btn_WrToFile.Enabled = Btn_WrToFileSts
        Btn_Scd_Evnt_Read.Enabled = Btn_Scd_Evnt_ReadSts
        Btn_Scd_Evnt_Write.Enabled = Btn_Scd_Evnt_WriteSts
        BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts
    End Sub

    ''' <summary>
    ''' While scan mode is active and MBVariable.ConnectStatus is set, the file read is queued as
    ''' RequestType 3 instead of being run now. In every other case it runs immediately through
    ''' ReadFromFileNoScada.
    ''' </summary>
    Private Sub Btn_RdFrmFile_Click(sender As Object, e As EventArgs) Handles Btn_RdFrmFile.Click
        If (ScanModeActive = True) And MBVariable.ConnectStatus Then
            RequestType = 3
            RequestPending = True
            MBVariable.FastRqstRspns = True
        Else
            ReadFromFileNoScada()
        End If
    End Sub

    ''' <summary>
    ''' Reads the full configuration from the device and, only if ReadSequenceSuccesfullyDone ends
    ''' up True, rebuilds all configuration pages and refreshes the connection status. Btn_WrToDev
    ''' and Btn_WrToFile are disabled here and are not turned back on by this method. Both read
    ''' buttons are always re-enabled at the end.
    ''' </summary>
    Private Sub ReadFromDevice()
        ' The configuration tab pages are disabled for the whole read so the user cannot edit
        ' values that are about to be replaced. The call with True at the end re-enables them on
        ' every path.
        AllConfgTbPgEnbDis(False)
        Btn_RdFrmDev.Enabled = False
        Btn_WrToDev.Enabled = False
        Btn_WrToFile.Enabled = False
        Btn_RdFrmFile.Enabled = False
        MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        Dim Btn_Scd_Evnt_ReadSts As Boolean = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False
        Dim Btn_Scd_Evnt_WriteSts As Boolean = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False
        Try
            GetDeviceCnfgAll()
            ' GetDeviceCnfgAll reports its outcome through the ReadSequenceSuccesfullyDone flag
            ' rather than a return value. A failed read leaves the pages as they were and only
            ' updates the status strip.
            If ReadSequenceSuccesfullyDone Then
                InitCnfgDigIO()
                SetPageModuleConfig()
                SetPageGensConfig()
                SetPageMainsConfig()
                SetPageEngConfig()
                SetPageCommConfig()
                ' DeviceIsWriteable is set only after a complete successful read.
                GetDevConStatus()
                DeviceIsWriteable = True
            Else
                TlStrp_ReadState.Text = languageDict("ReadPackageFail")
            End If
        Catch ex As Exception
            TlStrp_ReadState.Text = languageDict("ReadPackageFail")
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
            AllConfgTbPgEnbDis(True)
        End Try
        Btn_RdFrmDev.Enabled = True
        Btn_RdFrmFile.Enabled = True
        Btn_Scd_Evnt_Read.Enabled = Btn_Scd_Evnt_ReadSts
        Btn_Scd_Evnt_Write.Enabled = Btn_Scd_Evnt_WriteSts
        BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts
        AllConfgTbPgEnbDis(True)
    End Sub

    ''' <summary>
    ''' Collects the page values into MBVariable.MBWrRegBuf and saves that buffer to a user-chosen
    ''' .prm file. The button states are declared before the Try so that the restore block after it
    ''' can read them whether or not an exception occurred.
    ''' </summary>
    Private Sub WriteToFile()
        Dim Btn_RdFrmDevSts As Boolean
        Dim Btn_RdFrmFileSts As Boolean
        Dim Btn_Scd_Evnt_ReadSts As Boolean
        Dim Btn_Scd_Evnt_WriteSts As Boolean
        Dim Btn_WrToDevSts As Boolean
        Dim Btn_WrToFileSts As Boolean
        Try
            MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
            BtMdTlStrpMnItm.Enabled = False
            Btn_WrToDevSts = Btn_WrToDev.Enabled
            Btn_WrToDev.Enabled = False
            Btn_RdFrmDevSts = Btn_RdFrmDev.Enabled
            Btn_RdFrmDev.Enabled = False
            Btn_WrToFileSts = Btn_WrToFile.Enabled
            Btn_WrToFile.Enabled = False
            Btn_RdFrmFileSts = Btn_RdFrmFile.Enabled
            Btn_RdFrmFile.Enabled = False
            Btn_Scd_Evnt_ReadSts = Btn_Scd_Evnt_Read.Enabled
            Btn_Scd_Evnt_Read.Enabled = False
            Btn_Scd_Evnt_WriteSts = Btn_Scd_Evnt_Write.Enabled
            Btn_Scd_Evnt_Write.Enabled = False

            ' The pages are read into the write buffer before the checksum call, so the checksum
            ' step sees the current page values.
            GetAllPageCnfgData()

            ' SetWrRegBufChckSum is called with True before saving and with False on both the
            ' normal and the exception path. Any new exit added inside the Try must also make the
            ' False call.
            SetWrRegBufChckSum(True)

            Dim SaveFileDialog1 As New SaveFileDialog
            With SaveFileDialog1
                .Title = languageDict("ParametersSaveToFile")
                .AddExtension = True
                .Filter = "Parameters File (*.prm)|*.prm"
                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory = CnfgPrmPathStr
                ' FileSaveTime is set just before the default name is built, so the name reflects
                ' when the dialog opened. For example, with PrmTypInfo(0) = 26 and slave address
                ' 5, the name begins Parameters_001A_ID005_, followed by FileSaveTime formatted as
                ' ddMMyy_HHmmss.
                FileSaveTime = Now
                .FileName = "Parameters_" & MBVariable.PrmTypInfo(0).ToString("X4") & "_ID" & String.Format("{0:000}", MBVariable.MBSlvAddrVar) & "_" & String.Format("{0:ddMMyy}_{1:HHmmss}", FileSaveTime, FileSaveTime)
                If .ShowDialog() = DialogResult.OK Then
                    ' The write buffer, not the read buffer, is what gets saved. A False result
                    ' shows no message, but the folder is still remembered.
                    Dim ReturnBool As Boolean = PrmtrsSaveToPrm(.FileName, MBVariable.MBWrRegBuf)
                    If ReturnBool = True Then
                        MsgBox(languageDict("WriteOK"), MsgBoxStyle.Information, languageDict("ParametersSaveToFile"))
                    End If
                    Dim FI As New FileInfo(.FileName)
                    CnfgPrmPathStr = FI.DirectoryName
                    My.Settings.CnfgPrmPath = CnfgPrmPathStr
                End If
            End With
            SetWrRegBufChckSum(False)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, languageDict("ParametersSaveToFile"))
            SetWrRegBufChckSum(False)
        End Try

        ' These restores sit after the Try, so they also run when a step throws.
        Btn_WrToDev.Enabled = Btn_WrToDevSts
        Btn_RdFrmDev.Enabled = Btn_RdFrmDevSts
        Btn_RdFrmFile.Enabled = Btn_RdFrmFileSts
        Btn_WrToFile.Enabled = Btn_WrToFileSts
        Btn_Scd_Evnt_Read.Enabled = Btn_Scd_Evnt_ReadSts
        Btn_Scd_Evnt_Write.Enabled = Btn_Scd_Evnt_WriteSts
        BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts
    End Sub

    ''' <summary>
    ''' Writes the page values to the connected device only after a chain of checks all pass. The
    ''' device must be connected, and the parameter type in PrmTypInfo(0) must equal the device type
    ''' in DevTypInfo(0). GetDevCommCnfg, GetDevicePassWord and UnLockDevCnfgWrPassWord must each
    ''' return 1. Every byte result other than 1 is treated as failure.
    ''' </summary>
    Private Sub WriteToDevice()
        MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        Dim Btn_WrToDevSts As Boolean = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False
        Dim Btn_RdFrmDevSts As Boolean = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False
        Dim Btn_WrToFileSts As Boolean = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False
        Dim Btn_RdFrmFileSts As Boolean = Btn_RdFrmFile.Enabled
        Btn_RdFrmFile.Enabled = False
        Dim Btn_Scd_Evnt_ReadSts As Boolean = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False
        Dim Btn_Scd_Evnt_WriteSts As Boolean = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False
        AllConfgTbPgEnbDis(False)
        Try
            ' Each failed check gives its own feedback: not connected shows text in the status
            ' label, a type mismatch shows WriteToDeviceMsg3, and a comm-config failure shows
            ' WriteToDeviceMsg2. An unlock failure shows WriteToDeviceMsg1, while a password-read
            ' failure shows nothing here.
            If MBVariable.ConnectStatus Then
                If MBVariable.PrmTypInfo(0) = MBVariable.DevTypInfo(0) Then
                    Dim ReturnByte As Byte = &H0
                    ReturnByte = GetDevCommCnfg(ConnectType)
                    If ReturnByte = 1 Then
                        ' The page data is gathered into the buffer only after the comm-config
                        ' check succeeds. A rejected write therefore leaves the buffer as it was.
                        GetAllPageCnfgData()
                        ReturnByte = GetDevicePassWord()
                        If ReturnByte = 1 Then
                            ReturnByte = UnLockDevCnfgWrPassWord()
                            If ReturnByte = 1 Then
                                ' Both branches of isGSMOverScada run the same sequence with the
                                ' same arguments.
                                If isGSMOverScada = True Then
                                    MBVariable.SetMBVars(&H80, &H40, &H1E)
                                    ' The progress bar is started with True before the
                                    ' multi-register write and closed with False after it,
                                    ' whatever the write returns. A thrown exception skips the
                                    ' closing call.
                                    SetPrgrssBrVal(True, &H40, &H1E, 1, 1)
                                    TlStrp_ReadState.Text = languageDict("WriteStarted")
                                    ' Glb_WriteMultiRegister returning 1 means success. Any other
                                    ' value is reported to the user as a connection problem.
                                    ReturnByte = MBVariable.Glb_WriteMultiRegister()
                                    SetPrgrssBrVal(False, &H40, &H20, 1, 0)
                                    If ReturnByte = 1 Then
                                        TlStrp_ReadState.Text = languageDict("WriteDone")
                                    Else
                                        TlStrp_ReadState.Text = languageDict("Pleasechecktheconnection!")
                                    End If
                                Else
                                    MBVariable.SetMBVars(&H80, &H40, &H1E)
                                    SetPrgrssBrVal(True, &H40, &H1E, 1, 1)
                                    TlStrp_ReadState.Text = languageDict("WriteStarted")
                                    ReturnByte = MBVariable.Glb_WriteMultiRegister()
                                    SetPrgrssBrVal(False, &H40, &H20, 1, 0)
                                    If ReturnByte = 1 Then
                                        TlStrp_ReadState.Text = languageDict("WriteDone")
                                    Else
                                        TlStrp_ReadState.Text = languageDict("Pleasechecktheconnection!")
                                    End If
                                End If
                            Else
                                MsgBox(languageDict("WriteToDeviceMsg1"), MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
                            End If
                        End If
                    Else
                        MsgBox(languageDict("WriteToDeviceMsg2"), MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
                    End If
                Else
                    MsgBox(languageDict("WriteToDeviceMsg3"), MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
                End If
            Else
                TlStrpLbl1_DataSts.Text = languageDict("Pleasechecktheconnection!")
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
            AllConfgTbPgEnbDis(True)
        End Try
        AllConfgTbPgEnbDis(True)
        Btn_WrToDev.Enabled = Btn_WrToDevSts
        Btn_RdFrmDev.Enabled = Btn_RdFrmDevSts
        Btn_WrToFile.Enabled = Btn_WrToFileSts
        Btn_RdFrmFile.Enabled = Btn_RdFrmFileSts
        Btn_Scd_Evnt_Read.Enabled = Btn_Scd_Evnt_ReadSts
        Btn_Scd_Evnt_Write.Enabled = Btn_Scd_Evnt_WriteSts
        BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts
    End Sub

    ''' <summary>
    ''' Writing to the device is always queued as RequestType 4, regardless of scan mode.
    ''' WriteToDevice is not called from this handler.
    ''' </summary>
    Private Sub Btn_WrToDev_Click(sender As Object, e As EventArgs) Handles Btn_WrToDev.Click
        RequestType = 4
        RequestPending = True
        MBVariable.FastRqstRspns = True
    End Sub

    ''' <summary>
    ''' Switching to the configuration tab needs either CnfgModeEnable or a passing CheckPassWord.
    ''' Otherwise SlctMainTab(0) sends the user back to the SCADA tab, so the password prompt
    ''' appears on every switch while config mode is off.
    ''' </summary>
    Private Sub TbCntrl1_Main_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TbCntrl1_Main.SelectedIndexChanged
        Select Case TbCntrl1_Main.SelectedTab.Name
            Case TbPg_ScadaMain.Name
                SlctMainTab(0)
            Case TbPg_ConfigMain.Name
                If CnfgModeEnable = True Then
                    SlctMainTab(MainTabIx)
                Else
                    If CheckPassWord() = True Then
                        SlctMainTab(MainTabIx)
                    Else
                        SlctMainTab(0)
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' The selected tab index is used directly as a root-node index in TrVw_MainScd. The tree must
    ''' therefore have at least as many root nodes as the tab control has pages, in the same order,
    ''' or Nodes(ScdTabIx) throws.
    ''' </summary>
    Private Sub TbCntrl_AllViewScd_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TbCntrl_AllViewScd.SelectedIndexChanged
        Dim ScdTabIx As Integer = TbCntrl_AllViewScd.SelectedIndex
        TrVw_MainScd.SelectedNode = TrVw_MainScd.Nodes(ScdTabIx)
        TrVw_MainScd.Select()
    End Sub

#Region "Configuration Tab Events"

    ''' <summary>
    ''' Tabs map to children of root node 0 by position, so reordering either the tab pages or the
    ''' tree nodes breaks the mapping. Nothing happens while MBVariable.AllEvntEnb is False. A tab
    ''' name not listed leaves the selection unchanged but still gives focus to the tree.
    ''' </summary>
    Private Sub TbCntrl_DevCnfg_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles TbCntrl_DevCnfg.SelectedIndexChanged
        If MBVariable.AllEvntEnb = True Then
            Select Case TbCntrl_DevCnfg.SelectedTab.Name
                Case TbPg_DevCnfgFnct.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(0).Nodes.Item(0)
                Case TbPg_DevCnfgScr.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(0).Nodes.Item(1)
                Case TbPg_DevCnfgOpt.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(0).Nodes.Item(2)
                Case TbPg_DevCnfgTmr.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(0).Nodes.Item(3)
                Case TbPg_DevCnfgExc.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(0).Nodes.Item(4)
                Case TbPg_DevCnfgSchdl.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(0).Nodes.Item(5)
                Case TbPg_DevCnfgTime.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(0).Nodes.Item(6)
                Case TbPg_DevCnfgDataLog.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(0).Nodes.Item(7)
            End Select
            TrVw_MainConfig.Select()
        End If
    End Sub

    ''' <summary>
    ''' Generator tabs map to children of root node 1. The circuit-breaker page is the tenth child,
    ''' at index 9.
    ''' </summary>
    Private Sub TbCntrl_GensCnfg_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles TbCntrl_GensCnfg.SelectedIndexChanged
        If MBVariable.AllEvntEnb = True Then
            Select Case TbCntrl_GensCnfg.SelectedTab.Name
                Case TbPg_GensCnfgCnt.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(1).Nodes.Item(0)
                Case TbPg_GensCnfgOpt.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(1).Nodes.Item(1)
                Case TbPg_GensCnfgDsp.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(1).Nodes.Item(2)
                Case TbPg_GensCnfgTmr.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(1).Nodes.Item(3)
                Case TbPg_GensCnfgVolt.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(1).Nodes.Item(4)
                Case TbPg_GensCnfgFrq.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(1).Nodes.Item(5)
                Case TbPg_GensCnfgCur.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(1).Nodes.Item(6)
                Case TbPg_GensCnfgLoad.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(1).Nodes.Item(7)
                Case TbPg_GensCnfgMulLoad.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(1).Nodes.Item(8)
                Case TbPg_GensetCnfgCircuitBraker.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(1).Nodes.Item(9)
            End Select
            TrVw_MainConfig.Select()
        End If
    End Sub

    ''' <summary>
    ''' Mains tabs map to children of root node 2, with indices 0 to 4.
    ''' </summary>
    Private Sub TbCntrl_MainsCnfg_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles TbCntrl_MainsCnfg.SelectedIndexChanged
        If MBVariable.AllEvntEnb = True Then
            Select Case TbCntrl_MainsCnfg.SelectedTab.Name
                Case TbPg_MainsCnfgCnt.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(2).Nodes.Item(0)
                Case TbPg_MainsCnfgTmr.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(2).Nodes.Item(1)
                Case TbPg_MainsCnfgVolt.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(2).Nodes.Item(2)
                Case TbPg_MainsCnfgFrq.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(2).Nodes.Item(3)
                Case TbPg_MainsContactorBlock.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(2).Nodes.Item(4)
            End Select
            TrVw_MainConfig.Select()
        End If
    End Sub

    ''' <summary>
    ''' Engine tabs map to children of root node 3, with indices 0 to 11. The tree must keep all
    ''' twelve children in this order.
    ''' </summary>
    Private Sub TbCntrl_EngineCnfg_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles TbCntrl_EngineCnfg.SelectedIndexChanged
        If MBVariable.AllEvntEnb = True Then
            Select Case TbCntrl_EngineCnfg.SelectedTab.Name
                Case TbPg_EngineCnfgOpt.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(3).Nodes.Item(0)
                Case TbPg_EngineCnfgTmr.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(3).Nodes.Item(1)
                Case TbPg_EngineCnfgSpd.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(3).Nodes.Item(2)
                Case TbPg_EngineCnfgMpu.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(3).Nodes.Item(3)
                Case TbPg_EngineCnfgBat.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(3).Nodes.Item(4)
                Case TbPg_EngineCnfgChrg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(3).Nodes.Item(5)
                Case TbPg_EngineCnfgCrnk.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(3).Nodes.Item(6)
                Case TbPg_EngineCnfgFuel.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(3).Nodes.Item(7)
                Case TbPg_EngineCnfgCool.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(3).Nodes.Item(8)
                Case TbPg_EngineCnfgFan.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(3).Nodes.Item(9)
                Case TbPg_EngineCnfgSrvc.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(3).Nodes.Item(10)
                Case TbPg_EngineCnfgCan.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(3).Nodes.Item(11)
            End Select
            TrVw_MainConfig.Select()
        End If
    End Sub

    ''' <summary>
    ''' Sender tabs map to children of root node 4.
    ''' </summary>
    Private Sub TbCntrl_SndCnfg_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TbCntrl_SndCnfg.SelectedIndexChanged
        If MBVariable.AllEvntEnb = True Then
            Select Case TbCntrl_SndCnfg.SelectedTab.Name
                Case TbPg_Snd1Cnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(4).Nodes.Item(0)
                Case TbPg_Snd2Cnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(4).Nodes.Item(1)
                Case TbPg_Snd3Cnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(4).Nodes.Item(2)
            End Select
            TrVw_MainConfig.Select()
        End If
    End Sub

    ''' <summary>
    ''' Only one digital-input page is handled, and it maps to the first child of root node 5.
    ''' </summary>
    Private Sub TbCntrl_DigINCnfg_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TbCntrl_DigINCnfg.SelectedIndexChanged
        If MBVariable.AllEvntEnb = True Then
            Select Case TbCntrl_DigINCnfg.SelectedTab.Name
                Case TbPg_DigINStd1Cnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(5).Nodes.Item(0)
            End Select
            TrVw_MainConfig.Select()
        End If
    End Sub

    ''' <summary>
    ''' Only one digital-output page is handled, and it maps to the first child of root node 6.
    ''' </summary>
    Private Sub TbCntrl_DigOUTCnfg_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TbCntrl_DigOUTCnfg.SelectedIndexChanged
        If MBVariable.AllEvntEnb = True Then
            Select Case TbCntrl_DigOUTCnfg.SelectedTab.Name
                Case TbPg_DigOUTStdCnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(6).Nodes.Item(0)
            End Select
            TrVw_MainConfig.Select()
        End If
    End Sub

    ''' <summary>
    ''' Communication tabs map to children of root node 7, with indices 0 to 6.
    ''' </summary>
    Private Sub TbCntrl_CommCnfg_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TbCntrl_CommCnfg.SelectedIndexChanged
        If MBVariable.AllEvntEnb Then
            Select Case TbCntrl_CommCnfg.SelectedTab.Name
                Case TbPg_ComCnfgOpt1.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(7).Nodes.Item(0)
                Case TbPg_ComCnfgOpt2.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(7).Nodes.Item(1)
                Case TbPg_ComCnfgEmail.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(7).Nodes.Item(2)
                Case TbPg_ComCnfgWifi.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(7).Nodes.Item(3)
                Case TbPg_ComCnfgGsm.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(7).Nodes.Item(4)
                Case TbPg_ComCnfgRS485.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(7).Nodes.Item(5)
                Case TbPg_ComCnfgEthr.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(7).Nodes.Item(6)
            End Select
            TrVw_MainConfig.Select()
        End If
    End Sub

#End Region 'Configuration Tab Events

    ''' <summary>
    ''' Same queuing rule as the read-from-file button: while scanning with a connection the save is
    ''' queued as RequestType 5, otherwise WriteToFile runs now.
    ''' </summary>
    Private Sub Btn_WrToFile_Click(sender As Object, e As EventArgs) Handles Btn_WrToFile.Click
        If (ScanModeActive = True) And MBVariable.ConnectStatus Then
            RequestType = 5
            RequestPending = True
            MBVariable.FastRqstRspns = True
        Else
            WriteToFile()
        End If
    End Sub

    ''' <summary>
    ''' Reading from the device is always queued as RequestType 2. ReadFromDevice is not called
    ''' directly from here.
    ''' </summary>
    Private Sub Btn_RdFrmDev_Click(sender As Object, e As EventArgs) Handles Btn_RdFrmDev.Click
        RequestType = 2
        RequestPending = True
        MBVariable.FastRqstRspns = True
    End Sub

#End Region 'File Events

    ''' <summary>
    ''' Counter resets share RequestType 6, and CounterResetIndex tells them apart. The handlers in
    ''' this file use indices 1, 2, 4, 5 and 6, so index 3 is not set by any of them. The index must
    ''' be assigned before RequestPending is raised so that the pending request sees the right
    ''' counter.
    ''' </summary>
    Private Sub Btn_Rst_GenRun_Click(sender As Object, e As EventArgs) Handles Btn_Rst_GenRun.Click
        CounterResetIndex = 1
        RequestType = 6
        RequestPending = True
        MBVariable.FastRqstRspns = True
    End Sub

    ''' <summary>
    ''' Queues a reset with CounterResetIndex 2.
    ''' </summary>
    Private Sub Btn_Rst_GenCrnk_Click(sender As Object, e As EventArgs) Handles Btn_Rst_GenCrnk.Click
        CounterResetIndex = 2
        RequestType = 6
        RequestPending = True
        MBVariable.FastRqstRspns = True
    End Sub

    ''' <summary>
    ''' Queues a reset with CounterResetIndex 4.
    ''' </summary>
    Private Sub Btn_Rst_GenkW_Click(sender As Object, e As EventArgs) Handles Btn_Rst_GenkW.Click
        CounterResetIndex = 4
        RequestType = 6
        RequestPending = True
        MBVariable.FastRqstRspns = True
    End Sub

    ''' <summary>
    ''' Queues a reset with CounterResetIndex 5.
    ''' </summary>
    Private Sub Btn_Rst_GenkVArI_Click(sender As Object, e As EventArgs) Handles Btn_Rst_GenkVArI.Click
        CounterResetIndex = 5
        RequestType = 6
        RequestPending = True
        MBVariable.FastRqstRspns = True
    End Sub

    ''' <summary>
    ''' Queues a reset with CounterResetIndex 6. A second click before the first request is handled
    ''' overwrites CounterResetIndex, because only one index is held at a time.
    ''' </summary>
    Private Sub Btn_Rst_GenkVArC_Click(sender As Object, e As EventArgs) Handles Btn_Rst_GenkVArC.Click
        CounterResetIndex = 6
        RequestType = 6
        RequestPending = True
        MBVariable.FastRqstRspns = True
    End Sub

End Class
End Namespace
