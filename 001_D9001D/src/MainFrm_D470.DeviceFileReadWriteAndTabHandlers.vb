' Moves device parameter sets between .prm files, the connected device and the configuration tab
' pages, and keeps the configuration tree view in step with the selected tab. Each read or write
' operation first saves the enabled state of the action buttons, disables them while it runs, and
' then restores them; on success some are forced on. File loads fill MBVariable.MBRdRegBuf through
' PrmtrsLoadToPrm and then refresh every page. Saves and device writes first collect page values
' with GetAllPageCnfgData. Several click handlers do no work themselves and only queue a numbered
' request through RequestType, RequestPending and FastRqstRspns: 2 is read from device, 3 is read
' from file, 4 is write to device, 5 is write to file and 6 is a counter reset.
Namespace D9001D
Partial Public Class MainFrm_D470
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads a .prm file into the read buffer and pushes it to all configuration pages. Unlike
    ''' ReadFromFileNoScada, a successful load here also turns on the write-to-device button.
    ''' </summary>
    Private Sub ReadFromFile()
        ' Despite its name, this holds the previous enabled state of Btn_RdFrmDev, which the
        ' restore step at the end puts back.
        Dim BtMdTlStrpMnItmSts_Temp As Boolean
        Dim Btn_Scd_Evnt_Read_Enabled, Btn_Scd_Evnt_Write_Enabled As Boolean
        ' Btn_RdFrmFile is not snapshotted: it is disabled here and set back to True at the end
        ' whatever its state was before.
        Btn_RdFrmFile.Enabled = False

        ' The toolstrip item's state goes into a shared MBVariable field rather than a local, so
        ' every operation in this class writes to the same slot and the restore uses whatever was
        ' stored last.
        MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False

        BtMdTlStrpMnItmSts_Temp = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False
        ' These locals serve as both the snapshot and the restore value, so setting them to True
        ' on success is how a load turns the buttons on when the restore runs.
        Dim Btn_WrToDev_Enabled = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False
        Dim Btn_WrToFile_Enabled = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False

        Btn_Scd_Evnt_Read_Enabled = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False
        Btn_Scd_Evnt_Write_Enabled = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False

        Dim OpenPrmFileDLG = New OpenFileDialog()
        With OpenPrmFileDLG
            .Title = languageDict("ParametersLoadFromFile")
            .Filter = "Prm File (*.prm)|*.prm"
            .AddExtension = True
            .FilterIndex = 1
            .RestoreDirectory = True
            .InitialDirectory = CnfgPrmPathStr

            ' FileSaveTime is stamped before the dialog opens even when loading. WriteToFile uses
            ' the same field to build its default file name.
            FileSaveTime = Now
            ' If the dialog is cancelled, nothing is loaded, the remembered folder is unchanged,
            ' and every button returns to its saved state.
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The sequence that follows depends on PrmtrsLoadToPrm having filled MBRdRegBuf.
                ' GetDeviceCnfgAllFrmFile runs first, then the digital I/O setup, then each page
                ' setter, so the pages show the newly loaded values.
                Dim retRead As Boolean = PrmtrsLoadToPrm(.FileName, MBVariable.MBRdRegBuf)
                If retRead = True Then
                    GetDeviceCnfgAllFrmFile()
                    InitCnfgDigIO()
                    SetPageModuleConfig()
                    SetPageElcConfig()
                    SetPageEngConfig()
                    SetPageCommConfig()
                    MsgBox(languageDict("ReadOK!"), MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MBVariable.MsgBxPrgTitleStr)
                    ' Marks the loaded data as writable and arranges for both write buttons to be
                    ' enabled by the restore step below.
                    DeviceIsWriteable = True
                    Btn_WrToDev_Enabled = True
                    Btn_WrToFile_Enabled = True
                End If
                ' The chosen folder is remembered even when the load reports failure, so the next
                ' dialog opens in the same place.
                Dim fInfo = New IO.FileInfo(.FileName())
                CnfgPrmPathStr = fInfo.DirectoryName()
                My.Settings.CnfgPrmPath = CnfgPrmPathStr
            End If
        End With

        Btn_RdFrmFile.Enabled = True
        ' Puts back the previous state of Btn_RdFrmDev, which was saved in
        ' BtMdTlStrpMnItmSts_Temp.
        Btn_RdFrmDev.Enabled = BtMdTlStrpMnItmSts_Temp
        Btn_WrToDev.Enabled = Btn_WrToDev_Enabled
        Btn_WrToFile.Enabled = Btn_WrToFile_Enabled
        Btn_Scd_Evnt_Read.Enabled = Btn_Scd_Evnt_Read_Enabled
        Btn_Scd_Evnt_Write.Enabled = Btn_Scd_Evnt_Write_Enabled
        BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts
    End Sub

    ''' <summary>
    ''' Follows the same steps as ReadFromFile, except that on success only Btn_WrToFile is forced
    ''' on. Btn_WrToDev returns to whatever state it had before.
    ''' </summary>
    Private Sub ReadFromFileNoScada()
        Dim BtMdTlStrpMnItmSts_Temp As Boolean
        Dim Btn_Scd_Evnt_Read_Enabled, Btn_Scd_Evnt_Write_Enabled As Boolean
        Btn_RdFrmFile.Enabled = False

        MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False

        BtMdTlStrpMnItmSts_Temp = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False
        Dim Btn_WrToDev_Enabled = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False
        Dim Btn_WrToFile_Enabled = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False

        Btn_Scd_Evnt_Read_Enabled = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False
        Btn_Scd_Evnt_Write_Enabled = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False

        Dim OpenPrmFileDLG = New OpenFileDialog()
        With OpenPrmFileDLG
            .Title = languageDict("ParametersLoadFromFile")
            .Filter = "Prm File (*.prm)|*.prm"
            .AddExtension = True
            .FilterIndex = 1
            .RestoreDirectory = True
            .InitialDirectory = CnfgPrmPathStr

            ' Stamped here for the same reason as in ReadFromFile, because FileSaveTime is shared
            ' with the save path.
            FileSaveTime = Now
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim retRead As Boolean = PrmtrsLoadToPrm(.FileName, MBVariable.MBRdRegBuf)
                If retRead = True Then
                    GetDeviceCnfgAllFrmFile()
                    InitCnfgDigIO()
                    SetPageModuleConfig()
                    SetPageElcConfig()
                    SetPageEngConfig()
                    SetPageCommConfig()
                    MsgBox(languageDict("ReadOK!"), MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MBVariable.MsgBxPrgTitleStr)
                    DeviceIsWriteable = True
                    ' Btn_WrToDev_Enabled is deliberately left alone, so a file load does not by
                    ' itself allow writing to the device.
                    Btn_WrToFile_Enabled = True
                End If
                Dim fInfo = New IO.FileInfo(.FileName())
                CnfgPrmPathStr = fInfo.DirectoryName()
                My.Settings.CnfgPrmPath = CnfgPrmPathStr
            End If
        End With


        ' Same restore order as ReadFromFile, with the toolstrip item restored last from the
        ' shared field.
        Btn_RdFrmFile.Enabled = True
        Btn_RdFrmDev.Enabled = BtMdTlStrpMnItmSts_Temp
        Btn_WrToDev.Enabled = Btn_WrToDev_Enabled
        Btn_WrToFile.Enabled = Btn_WrToFile_Enabled
        Btn_Scd_Evnt_Read.Enabled = Btn_Scd_Evnt_Read_Enabled
        Btn_Scd_Evnt_Write.Enabled = Btn_Scd_Evnt_Write_Enabled
        BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts
    End Sub


    ''' <summary>
    ''' While scan mode is active and a connection is up, the load is queued as request 3 instead of
    ''' opening a dialog in the handler. Otherwise the load without write-to-device enabling runs at
    ''' once.
    ''' </summary>
    Private Sub Btn_RdFrmFile_Click(sender As Object, e As EventArgs) Handles Btn_RdFrmFile.Click
        ' Uses And rather than AndAlso, so both flags are always read; neither operand has side
        ' effects, so the result is the same.
        If (ScanModeActive = True) And (MBVariable.ConnectStatus = True) Then
            RequestType = 3
            RequestPending = True
            MBVariable.FastRqstRspns = True
            Exit Sub
        Else
            ReadFromFileNoScada()
        End If
    End Sub

    ''' <summary>
    ''' Reads the full configuration from the connected device. Success is judged by the
    ''' ReadSequenceSuccesfullyDone flag that GetDeviceCnfgAll leaves behind, not by a return value.
    ''' </summary>
    Private Sub ReadFromDevice()
        Dim Btn_Scd_Evnt_Read_Enabled, Btn_Scd_Evnt_Write_Enabled As Boolean
        Dim retSuccess As Boolean

        ' Disables all configuration pages so their values cannot be edited while the registers
        ' are being read and applied.
        AllConfgTbPgEnbDis(False)
        Btn_RdFrmDev.Enabled = False
        Btn_WrToDev.Enabled = False
        Btn_WrToFile.Enabled = False
        Btn_RdFrmFile.Enabled = False

        ' Overwrites the shared toolstrip-state slot; the restore at the end reads it back.
        MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False

        Btn_Scd_Evnt_Read_Enabled = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False
        Btn_Scd_Evnt_Write_Enabled = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False
        Try

            ' GetDeviceCnfgAll must run before the flag below is read, because the flag reflects
            ' the most recent read sequence.
            GetDeviceCnfgAll()
            retSuccess = ReadSequenceSuccesfullyDone
            If retSuccess = True Then
                InitCnfgDigIO()
                SetPageModuleConfig()
                SetPageElcConfig()
                SetPageEngConfig()
                SetPageCommConfig()
                ' The connection status is refreshed only after every page has been updated from
                ' the device data.
                GetDevConStatus()
                DeviceIsWriteable = True
            Else
                ' A failed read only updates the status strip text; no message box is shown.
                TlStrp_ReadState.Text = languageDict("ReadPackageFail")
            End If
        Catch ex As Exception
            ' Re-enables the pages in the handler. They are enabled again after the Try block too,
            ' so both paths end with the pages usable.
            AllConfgTbPgEnbDis(True)
            retSuccess = False
            ' retSuccess is set to False just above, so any exception always reaches this message
            ' box.
            If retSuccess = False Then
                MsgBox("ReadFromDevice() : ---> " + ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try

        ' Both read buttons are set to True rather than restored from a saved state.
        Btn_RdFrmDev.Enabled = True
        Btn_RdFrmFile.Enabled = True
        Btn_Scd_Evnt_Read.Enabled = Btn_Scd_Evnt_Read_Enabled
        Btn_Scd_Evnt_Write.Enabled = Btn_Scd_Evnt_Write_Enabled
        BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts
        AllConfgTbPgEnbDis(True)
    End Sub

    ''' <summary>
    ''' Gathers the current page values, adds the checksum to the write buffer, and saves it to a
    ''' .prm file chosen by the user. Button states are restored on both the normal and the
    ''' exception path.
    ''' </summary>
    Private Sub WriteToFile()
        ' These local names do not match the buttons they store: FileWr_Cnnct_Enabled holds
        ' Btn_WrToDev, Cnnct_FileRd_Enabled holds Btn_RdFrmDev, FileRd_Cnnct_Enabled holds
        ' Btn_WrToFile and Cnnct_FileWr_Enabled holds Btn_RdFrmFile. Both restore blocks depend on
        ' this exact pairing.
        Dim FileRd_Cnnct_Enabled, Cnnct_FileRd_Enabled, Cnnct_FileWr_Enabled, FileWr_Cnnct_Enabled, retSuccess, Btn_Scd_Evnt_Read_Enabled, Btn_Scd_Evnt_Write_Enabled As Boolean
        Dim OpenPrmFileDLG As SaveFileDialog
        Dim fInfo As IO.FileInfo

        Try
            MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
            BtMdTlStrpMnItm.Enabled = False
            FileWr_Cnnct_Enabled = Btn_WrToDev.Enabled
            Btn_WrToDev.Enabled = False
            Cnnct_FileRd_Enabled = Btn_RdFrmDev.Enabled
            Btn_RdFrmDev.Enabled = False
            FileRd_Cnnct_Enabled = Btn_WrToFile.Enabled
            Btn_WrToFile.Enabled = False
            Cnnct_FileWr_Enabled = Btn_RdFrmFile.Enabled
            Btn_RdFrmFile.Enabled = False

            Btn_Scd_Evnt_Read_Enabled = Btn_Scd_Evnt_Read.Enabled
            Btn_Scd_Evnt_Read.Enabled = False
            Btn_Scd_Evnt_Write_Enabled = Btn_Scd_Evnt_Write.Enabled
            Btn_Scd_Evnt_Write.Enabled = False

            ' Page values must be gathered before the checksum is set; otherwise the saved
            ' checksum would not match the saved data.
            GetAllPageCnfgData()
            ' SetWrRegBufChckSum(True) is paired with SetWrRegBufChckSum(False) after the dialog
            ' and again in the handler, so the buffer is put back whether the save succeeds, is
            ' cancelled or throws.
            SetWrRegBufChckSum(True)
            OpenPrmFileDLG = New SaveFileDialog()

            With OpenPrmFileDLG
                .Title = languageDict("ParametersSaveToFile")
                .AddExtension = True
                .Filter = "Parameters File (*.prm)|*.prm"
                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory = CnfgPrmPathStr
                FileSaveTime = Now
                ' Builds the default file name from the type word as four hex digits, the slave
                ' address padded to three digits, and the save time as ddMMyy and HHmmss. For
                ' example, type 0x1A2B, address 5 and a time of 14:03:09 give
                ' Parameters_1A2B_ID005_<ddMMyy>_140309.
                .FileName = "Parameters_" & MBVariable.PrmTypInfo(0).ToString("X4") & "_ID" & String.Format("{0:000}", MBVariable.MBSlvAddrVar) & "_" & String.Format("{0:ddMMyy}_{1:HHmmss}", FileSaveTime, FileSaveTime)
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' Writes MBWrRegBuf, the buffer that was just filled and checksummed, not the
                    ' read buffer used by the file loads.
                    retSuccess = PrmtrsSaveToPrm(.FileName, MBVariable.MBWrRegBuf)
                    If retSuccess = True Then
                        MsgBox(languageDict("WriteOK"), MsgBoxStyle.Information + MsgBoxStyle.OkOnly, languageDict("ParametersSaveToFile"))
                    End If
                    ' As with loading, the folder is remembered whenever the user confirms the
                    ' dialog, even if PrmtrsSaveToPrm reports failure.
                    fInfo = New IO.FileInfo(.FileName())
                    CnfgPrmPathStr = fInfo.DirectoryName()
                    My.Settings.CnfgPrmPath = CnfgPrmPathStr
                End If
            End With
            SetWrRegBufChckSum(False)

            ' The saved button states are restored here, and again in the handler if an exception
            ' occurs above.
            Btn_WrToDev.Enabled = FileWr_Cnnct_Enabled
            Btn_RdFrmDev.Enabled = Cnnct_FileRd_Enabled
            Btn_RdFrmFile.Enabled = Cnnct_FileWr_Enabled
            Btn_WrToFile.Enabled = FileRd_Cnnct_Enabled
            Btn_Scd_Evnt_Read.Enabled = Btn_Scd_Evnt_Read_Enabled
            Btn_Scd_Evnt_Write.Enabled = Btn_Scd_Evnt_Write_Enabled
            BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts
        Catch ex As Exception
            ' Clears the checksum state first, matching the order on the normal path, and then
            ' restores the same button pairing.
            SetWrRegBufChckSum(False)
            Btn_WrToDev.Enabled = FileWr_Cnnct_Enabled
            Btn_RdFrmDev.Enabled = Cnnct_FileRd_Enabled
            Btn_RdFrmFile.Enabled = Cnnct_FileWr_Enabled
            Btn_WrToFile.Enabled = FileRd_Cnnct_Enabled
            Btn_Scd_Evnt_Read.Enabled = Btn_Scd_Evnt_Read_Enabled
            Btn_Scd_Evnt_Write.Enabled = Btn_Scd_Evnt_Write_Enabled
            BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts
            retSuccess = False
            If retSuccess = False Then
                MsgBox("WriteToFile() : ---> " + ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Sends the page values to the device only after a chain of checks passes: a connection, a
    ''' parameter type that matches the device type, a communication check that returns 1, a
    ''' password read that returns 1, and an unlock that returns 1. Each failed check except the
    ''' password read shows its own message.
    ''' </summary>
    Private Sub WriteToDevice()
        Dim Btn_WrToDev_Enabled, DevRd_DskWr_Enabled,
            DskRd_DevWr_Enabled, DevWr_DskRd_Enabled, retSuccess, Btn_Scd_Evnt_Read_Enabled, Btn_Scd_Evnt_Write_Enabled As Boolean
        ' ConnectionConfig is reused: it first holds the result of the communication check and
        ' later the result of Glb_WriteMultiRegister.
        Dim ConnectionConfig As Byte

        MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled

        BtMdTlStrpMnItm.Enabled = False
        Btn_WrToDev_Enabled = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False
        DevRd_DskWr_Enabled = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False
        DskRd_DevWr_Enabled = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False
        DevWr_DskRd_Enabled = Btn_RdFrmFile.Enabled
        Btn_RdFrmFile.Enabled = False

        Btn_Scd_Evnt_Read_Enabled = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False
        Btn_Scd_Evnt_Write_Enabled = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False

        ' Configuration pages are disabled before the Try block. Both the handler and the code
        ' after the Try block re-enable them.
        AllConfgTbPgEnbDis(False)

        Try
            If MBVariable.ConnectStatus = True Then
                ' Compares the first type word of the loaded parameters with the one read from the
                ' device. For example, 0x1A2B against 0x1A2C stops here and shows
                ' WriteToDeviceMsg3.
                If MBVariable.PrmTypInfo(0) = MBVariable.DevTypInfo(0) Then
                    ConnectionConfig = 0
                    ConnectionConfig = GetDevCommCnfg(ConnectType)
                    If ConnectionConfig = 1 Then
                        ' Page values are collected only after the communication check passes, so
                        ' a rejected write never touches the write buffer.
                        GetAllPageCnfgData()
                        Dim ChkPassRd As Byte = GetDevicePassWord()
                        ' When the password read does not return 1, no branch runs and no message
                        ' is shown; the method falls through to the restore step.
                        If ChkPassRd = 1 Then
                            Dim ChkPassUnlock As Byte = UnLockDevCnfgWrPassWord()
                            If ChkPassUnlock = 1 Then

                                ' Both branches perform identical steps.
                                If isGSMOverScada Then
                                    ' SetMBVars sets up the shared state before the write call.
                                    ' The progress bar is started with the same 64 and 30, and
                                    ' stopped using GnrlSer2TimeCntrRst.
                                    MBVariable.SetMBVars(128, 64, 30)
                                    SetPrgrssBrVal(True, 64, 30, 1, 1)
                                    TlStrp_ReadState.Text = languageDict("WriteStarted")
                                    ConnectionConfig = MBVariable.Glb_WriteMultiRegister()
                                    SetPrgrssBrVal(False, 64, GnrlSer2TimeCntrRst, 1, 0)
                                    ' A result of 1 shows WriteDone; any other value asks the user
                                    ' to check the connection.
                                    TlStrp_ReadState.Text = languageDict(If(ConnectionConfig = 1, "WriteDone", "Pleasechecktheconnection!"))
                                Else
                                    MBVariable.SetMBVars(128, 64, 30)
                                    SetPrgrssBrVal(True, 64, 30, 1, 1)
                                    TlStrp_ReadState.Text = languageDict("WriteStarted")
                                    ConnectionConfig = MBVariable.Glb_WriteMultiRegister()
                                    SetPrgrssBrVal(False, 64, GnrlSer2TimeCntrRst, 1, 0)
                                    TlStrp_ReadState.Text = languageDict(If(ConnectionConfig = 1, "WriteDone", "Pleasechecktheconnection!"))
                                End If
                            Else
                                MsgBox(languageDict("WriteToDeviceMsg1"), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, MBVariable.MsgBxPrgTitleStr)
                            End If
                        End If
                    Else
                        MsgBox(languageDict("WriteToDeviceMsg2"), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, MBVariable.MsgBxPrgTitleStr)
                    End If
                Else
                    MsgBox(languageDict("WriteToDeviceMsg3"), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, MBVariable.MsgBxPrgTitleStr)
                End If
            Else
                ' Without a connection, only the data-status label changes and no message box
                ' appears.
                TlStrpLbl1_DataSts.Text = languageDict("Pleasechecktheconnection!")
            End If

        Catch ex As Exception
            AllConfgTbPgEnbDis(True)
            retSuccess = False
            ' retSuccess has just been set to False, so the exception message is always shown.
            If retSuccess = False Then
                MsgBox("WriteToDevice() : ---> " + ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
        ' Runs after both the normal path and the handler, so the pages are always enabled on exit
        ' and every button returns to its saved state.
        AllConfgTbPgEnbDis(True)
        Btn_WrToDev.Enabled = Btn_WrToDev_Enabled
        Btn_RdFrmDev.Enabled = DevRd_DskWr_Enabled
        Btn_WrToFile.Enabled = DskRd_DevWr_Enabled
        Btn_RdFrmFile.Enabled = DevWr_DskRd_Enabled
        Btn_Scd_Evnt_Read.Enabled = Btn_Scd_Evnt_Read_Enabled
        Btn_Scd_Evnt_Write.Enabled = Btn_Scd_Evnt_Write_Enabled
        BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts
    End Sub

    ''' <summary>
    ''' Always queues request 4, with no check of scan mode or connection, unlike the file buttons.
    ''' The connection check happens inside WriteToDevice.
    ''' </summary>
    Private Sub Btn_WrToDev_Click(sender As Object, e As EventArgs) Handles Btn_WrToDev.Click

        RequestType = 4
        RequestPending = True
        MBVariable.FastRqstRspns = True
    End Sub

#Region "-Tab Selection---------------------------------------------------------------------------------------"

    ''' <summary>
    ''' Switching to the configuration tab requires either config mode already enabled or a password
    ''' check that passes. If the check fails, the main tab selection is forced back to index 0.
    ''' </summary>
    Private Sub TbCntrl1_Main_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TbCntrl1_Main.SelectedIndexChanged
        Dim SlctdTbName As String

        SlctdTbName = TbCntrl1_Main.SelectedTab.Name
        Select Case SlctdTbName
            Case TbPg_ScadaMain.Name
                SlctMainTab(0)
            Case TbPg_ConfigMain.Name
                If CnfgModeEnable = True Then
                    ' MainTabIx is passed as it stands, so SlctMainTab decides which configuration
                    ' view this index selects.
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

#End Region

    ''' <summary>
    ''' Uses the tab index directly as the index of a root tree node. The tree therefore needs at
    ''' least as many root nodes as this control has tabs; otherwise Nodes(ClctIndex) throws.
    ''' </summary>
    Private Sub TbCntrl_AllViewScd_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TbCntrl_AllViewScd.SelectedIndexChanged
        Dim ClctIndex As Integer
        ClctIndex = TbCntrl_AllViewScd.SelectedIndex
        TrVw_MainScd.SelectedNode = TrVw_MainScd.Nodes(ClctIndex)
        TrVw_MainScd.Select()
    End Sub

    ''' <summary>
    ''' Maps each device-configuration tab page to a fixed child position under root node 0, from
    ''' Nodes(0).Nodes(0) to Nodes(0).Nodes(5). Nothing happens while AllEvntEnb is False. The
    ''' tree's child order must match these positions.
    ''' </summary>
    Private Sub TbCntrl_DevCnfg_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TbCntrl_DevCnfg.SelectedIndexChanged
        If MBVariable.AllEvntEnb Then
            Dim SlctdTbName As String
            SlctdTbName = TbCntrl_DevCnfg.SelectedTab.Name
            Select Case SlctdTbName
                Case TbPg_DevCnfgScr.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(0)
                Case TbPg_DevCnfgOpt.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(1)
                Case TbPg_DevCnfgTmr.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(2)
                Case TbPg_DevCnfgExc.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(3)
                Case TbPg_DevCnfgTime.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(4)
                Case TbPg_DevCnfgDataLog.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(5)
            End Select
            ' Focus moves to the tree even when the selected tab matches no case and the selection
            ' is left unchanged.
            TrVw_MainConfig.Select()
        End If
    End Sub

    ''' <summary>
    ''' Uses root node 1. The THD page is mapped to its seventh child, Nodes(1).Nodes(6), even
    ''' though its name comes from the electrical group.
    ''' </summary>
    Private Sub TbCntrl_GensCnfg_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TbCntrl_GensCnfg.SelectedIndexChanged
        If MBVariable.AllEvntEnb Then
            Dim SlctdTbName As String
            SlctdTbName = TbCntrl_GensCnfg.SelectedTab.Name
            Select Case SlctdTbName
                Case TbPg_GensCnfgCnt.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(1).Nodes(0)
                Case TbPg_GensCnfgOpt.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(1).Nodes(1)
                Case TbPg_GensCnfgVolt.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(1).Nodes(2)
                Case TbPg_GensCnfgFrq.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(1).Nodes(3)
                Case TbPg_GensCnfgCur.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(1).Nodes(4)
                Case TbPg_GensCnfgLoad.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(1).Nodes(5)
                Case TbPg_ElcCnfgTHD.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(1).Nodes(6)
            End Select
            TrVw_MainConfig.Select()
        End If

    End Sub

    ''' <summary>
    ''' Uses root node 2, with ten pages mapped to child positions 0 through 9 in the order listed.
    ''' </summary>
    Private Sub TbCntrl_EngineCnfg_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TbCntrl_EngineCnfg.SelectedIndexChanged
        If MBVariable.AllEvntEnb Then
            Dim SlctdTbName As String
            SlctdTbName = TbCntrl_EngineCnfg.SelectedTab.Name
            Select Case SlctdTbName
                Case TbPg_EngineCnfgOpt.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(2).Nodes(0)
                Case TbPg_EngineCnfgMotor.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(2).Nodes(1)
                Case TbPg_EngineCnfgService.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(2).Nodes(2)
                Case TbPg_EngineCnfgL0.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(2).Nodes(3)
                Case TbPg_EngineCnfgL1.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(2).Nodes(4)
                Case TbPg_EngineCnfgL2.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(2).Nodes(5)
                Case TbPg_EngineCnfgL3.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(2).Nodes(6)
                Case TbPg_EngineCnfgTemp1.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(2).Nodes(7)
                Case TbPg_EngineCnfgTemp2.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(2).Nodes(8)
                Case TbPg_EngineCnfgTemp3.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(2).Nodes(9)
            End Select
            TrVw_MainConfig.Select()
        End If
    End Sub

    ''' <summary>
    ''' Uses root node 3; only the first sender page has a mapping.
    ''' </summary>
    Private Sub TbCntrl_SndCnfg_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TbCntrl_SndCnfg.SelectedIndexChanged
        If MBVariable.AllEvntEnb Then
            Dim SlctdTbName As String
            SlctdTbName = TbCntrl_SndCnfg.SelectedTab.Name
            Select Case SlctdTbName
                Case TbPg_Snd1Cnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(0)
            End Select
            TrVw_MainConfig.Select()
        End If
    End Sub

    ''' <summary>
    ''' Uses root node 4; only the first standard digital-input page has a mapping.
    ''' </summary>
    Private Sub TbCntrl_DigINCnfg_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TbCntrl_DigINCnfg.SelectedIndexChanged
        If MBVariable.AllEvntEnb Then
            Dim SlctdTbName As String
            SlctdTbName = TbCntrl_DigINCnfg.SelectedTab.Name
            Select Case SlctdTbName
                Case TbPg_DigINStd1Cnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(4).Nodes(0)
            End Select
            TrVw_MainConfig.Select()
        End If
    End Sub

    ''' <summary>
    ''' Uses root node 5, with the standard, two extension and LED output pages at child positions 0
    ''' through 3.
    ''' </summary>
    Private Sub TbCntrl_DigOUTCnfg_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TbCntrl_DigOUTCnfg.SelectedIndexChanged
        If MBVariable.AllEvntEnb Then
            Dim SlctdTbName As String
            SlctdTbName = TbCntrl_DigOUTCnfg.SelectedTab.Name
            Select Case SlctdTbName
                Case TbPg_DigOUTStdCnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(5).Nodes(0)
                Case TbPg_DigOUTExt1Cnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(5).Nodes(1)
                Case TbPg_DigOUTExt2Cnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(5).Nodes(2)
                Case TbPg_DigOUTLedCnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(5).Nodes(3)
            End Select
            TrVw_MainConfig.Select()
        End If
    End Sub

    ''' <summary>
    ''' Uses root node 6, with seven communication pages at child positions 0 through 6.
    ''' </summary>
    Private Sub TbCntrl_CommCnfg_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TbCntrl_CommCnfg.SelectedIndexChanged
        If MBVariable.AllEvntEnb Then
            Dim SlctdTbName As String
            SlctdTbName = TbCntrl_CommCnfg.SelectedTab.Name
            Select Case SlctdTbName
                Case TbPg_ComCnfgOpt1.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(6).Nodes(0)
                Case TbPg_ComCnfgOpt2.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(6).Nodes(1)
                Case TbPg_ComCnfgEmail.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(6).Nodes(2)
                Case TbPg_ComCnfgGsm.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(6).Nodes(3)
                Case TbPg_ComCnfgEthr.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(6).Nodes(4)
                Case TbPg_ComCnfgRS485.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(6).Nodes(5)
                Case TbPg_ComCnfgWifi.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(6).Nodes(6)
            End Select
            TrVw_MainConfig.Select()
        End If
    End Sub

    ''' <summary>
    ''' Follows the same rule as the read-from-file button: it queues request 5 while scanning with
    ''' a live connection, and otherwise saves at once.
    ''' </summary>
    Private Sub Btn_WrToFile_Click(sender As Object, e As EventArgs) Handles Btn_WrToFile.Click
        If (ScanModeActive = True) And (MBVariable.ConnectStatus = True) Then
            RequestType = 5
            RequestPending = True
            MBVariable.FastRqstRspns = True
            Exit Sub
        Else
            WriteToFile()
        End If
    End Sub

    ''' <summary>
    ''' Queues request 2. ReadFromDevice is not called from this handler.
    ''' </summary>
    Private Sub Btn_RdFrmDev_Click(sender As Object, e As EventArgs) Handles Btn_RdFrmDev.Click
        RequestType = 2
        RequestPending = True
        MBVariable.FastRqstRspns = True
    End Sub

    ''' <summary>
    ''' CounterResetIndex is set before RequestPending, so the pending request 6 already carries the
    ''' counter index when it is picked up.
    ''' </summary>
    Private Sub Btn_Rst_EngSrv2_Click(sender As Object, e As EventArgs)
        CounterResetIndex = 9
        RequestType = 6
        RequestPending = True
        MBVariable.FastRqstRspns = True
    End Sub

    ''' <summary>
    ''' Same pattern as the handler above, with counter index 11.
    ''' </summary>
    Private Sub Btn_Rst_EngHrs3_Click(sender As Object, e As EventArgs)
        CounterResetIndex = 11
        RequestType = 6
        RequestPending = True
        MBVariable.FastRqstRspns = True
    End Sub

    ''' <summary>
    ''' Combo index 0, 1 or 2 selects the matching wiring diagram. Any other index, including -1
    ''' when nothing is selected, leaves the current image in place.
    ''' </summary>
    Private Sub CmbBx_Cnfg_Gens_ConTyp_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBx_Cnfg_Gens_ConTyp.SelectedIndexChanged
        If MBVariable.AllEvntEnb Then
            Select Case CmbBx_Cnfg_Gens_ConTyp.SelectedIndex
                Case 0
                    PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.CnTyp_3P4WS
                Case 1
                    PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.CnTyp_1P2W
                Case 2
                    PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.CnTyp_2P3WL1L2
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Passes page index 0 and the shared SndTable to the shared chart dialog, then opens it as a
    ''' modal window. Setting these properties first means the dialog opens with this sender's data.
    ''' </summary>
    Private Sub Btn_Snd1_GrphEdit_Click(sender As Object, e As EventArgs) Handles Btn_GrphEdit_Snd1.Click
        If MBVariable.AllEvntEnb Then
            SndPgIx = 0
            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable
            objSenderChart_Glb.ShowDialog()
        End If
    End Sub
End Class
End Namespace
