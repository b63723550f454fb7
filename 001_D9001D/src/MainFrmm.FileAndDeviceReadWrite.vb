' Drives the form's panel buttons, the LCD preview, loading and saving parameter files, reading
' and writing the device configuration, and keeping tab pages and tree nodes in step. The file and
' device routines share the form-level buffers MBRdRegBuf and MBWrRegBuf, the remembered folder
' CnfgPrmPathStr and the Enabled states of the read, write, event and tool-strip controls. Each
' routine first records those Enabled states, disables the controls so no second transfer can
' start, does its work, and then puts the states back. The two button handlers for device writes,
' and for file reads while scanning, only set request flags (RequestType, RequestPending,
' FastRqstRspns) rather than calling the routines directly.
Imports System.IO
Imports System.IO.Ports


Namespace D9001D
Partial Public Class MainFrmm
    Inherits Form


#Region "Utilities"


    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''''''' Function Name :  InitPnlButton
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub InitPnlButton()
        Try
            ' A new image set is created on each call, and every panel button is styled from it in
            ' turn; an exception part way through leaves the remaining buttons unstyled because
            ' the whole block shares one Try.
            MyBtnImg = New DevBtnImg
            SetPnlButtonPro(Btn_Pnl_Test, MyBtnImg.TestBtnImg)
            SetPnlButtonPro(Btn_Pnl_Run, MyBtnImg.RunBtnImg)
            SetPnlButtonPro(Btn_Pnl_Man, MyBtnImg.ManBtnImg)
            SetPnlButtonPro(Btn_Pnl_Auto, MyBtnImg.AutoBtnImg)
            SetPnlButtonPro(Btn_Pnl_Stop, MyBtnImg.StopBtnImg)
            SetPnlButtonPro(Btn_Pnl_Down, MyBtnImg.DownBtnImg)
            SetPnlButtonPro(Btn_Pnl_Left, MyBtnImg.MenuMnsBtnImg)
            SetPnlButtonPro(Btn_Pnl_Right, MyBtnImg.MenuPlsBtnImg)
            SetPnlButtonPro(Btn_Pnl_Up, MyBtnImg.UpBtnImg)

            SetPnlButtonPro(Btn_Pnl_MC, MyBtnImg.MCBBtnImg)
            SetPnlButtonPro(Btn_Pnl_GC, MyBtnImg.GCBBtnImg)

            ' The single-line picture uses the first image of MnsGnsCntImg as its starting
            ' background.
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(0)
            PctrBx_SnglLine.BackgroundImageLayout = ImageLayout.Zoom

        Catch ex As Exception
            If (False) Then
                Call MsgBox("InitPnlButton() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''''''' Function Name :  SetPnlButtonPro
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub SetPnlButtonPro(ByRef PnlBtn As Button, ByVal PnlBtnImg As Bitmap())
        Try
            ' The button is drawn only by its background image: its text is removed and its border
            ' and hover/press colours are hidden.
            PnlBtn.Text = ""
            PnlBtn.FlatStyle = FlatStyle.Flat
            PnlBtn.FlatAppearance.BorderSize = 0
            PnlBtn.FlatAppearance.MouseDownBackColor = Color.Transparent
            PnlBtn.FlatAppearance.MouseOverBackColor = Color.Transparent

            ' Only the first bitmap of the supplied array is used here, so the array must hold at
            ' least one image or the IndexOutOfRangeException is swallowed by the Catch.
            PnlBtn.BackgroundImage = PnlBtnImg(0)
            PnlBtn.BackgroundImageLayout = ImageLayout.Zoom

        Catch ex As Exception
            If (False) Then
                Call MsgBox("SetPnlButtonPro() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''''''' Function Name :  DrawLcdPic
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub DrawLcdPic()

        ' m is declared but not used in the loop.
        Dim i, j, k, m As Integer
        Dim ByteL, ByteH As Byte
        Dim y1, x1 As Integer

        ' The previous bitmap is released before a fresh 128x64 one replaces it.
        If (MyLcdBitmap IsNot Nothing) Then MyLcdBitmap.Dispose()
        MyLcdBitmap = New Bitmap(128, 64)

        ' MBRdRegBuf is read as 8 bands of 64 registers (indices 0 to 511); each register's low
        ' byte paints column 2j and its high byte paints column 2j+1.
        For i = 0 To 7
            For j = 0 To 63
                ByteL = MBRdRegBuf(i * 64 + j) And &HFF
                ByteH = (MBRdRegBuf(i * 64 + j) >> 8) And &HFF
                For k = 0 To 7
                    ' Bit k of band i lands on row 63 - 8*i - k, so band 0, bit 0 is the bottom
                    ' row and band 7, bit 7 is row 0; x1 is the row and y1 the column, which is
                    ' why SetPixel gets (y1, x1).
                    x1 = (63 - 8 * i) - k
                    y1 = (2 * j)
                    ' Worked example: register 5 holding &H0102 (i=0, j=5) sets bit 1 of the low
                    ' byte, giving pixel (10, 62), and bit 0 of the high byte, giving pixel (11,
                    ' 63). Clear bits are not painted and keep the new bitmap's default colour.
                    If ((ByteL And CByte(2 ^ k)) <> 0) Then MyLcdBitmap.SetPixel(y1, x1, System.Drawing.Color.Navy)
                    If ((ByteH And CByte(2 ^ k)) <> 0) Then MyLcdBitmap.SetPixel(y1 + 1, x1, System.Drawing.Color.Navy)
                Next
            Next
        Next
        PctrBx_Lcd.Image = MyLcdBitmap

    End Sub

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''''''''''''''''''''''''''' Functions About File Operation '''''''''''''''''''''''''''''''''''''''''
    ''''''' Function Name :  ReadFromFile
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub ReadFromFile()

        Btn_RdFrmFile.Enabled = False
        ' BtMdTlStrpMnItmSts is a form field, not a local, so an overlapping operation that also
        ' saves into it would overwrite this saved state.
        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        Dim flg_rdfrmdeviceena As Boolean = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False
        Dim flg_wrttodevena As Boolean = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False
        Dim flg_wrttofileena As Boolean = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False
        Dim tmp_Scd_Evnt_Read As Boolean = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False
        Dim tmp_Scd_Evnt_Write As Boolean = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False

        Dim OpenFileDlg As New OpenFileDialog
        With OpenFileDlg
            .Title = languageDict("ParametersLoadFromFile")
            .Filter = "Prm File (*.prm)|*.prm"
            .AddExtension = True
            .FilterIndex = 1
            .RestoreDirectory = True
            .InitialDirectory = CnfgPrmPathStr

            ' FileSaveTime is stamped when the dialog opens, even though nothing here is saved.
            FileSaveTime = Now
            If (.ShowDialog = DialogResult.OK) Then
                ' The chosen file is parsed into MBRdRegBuf, the same buffer a device read fills,
                ' and the configuration pages are rebuilt from it only when the load reports
                ' success.
                If (PrmtrsLoadToPrm(.FileName, MBRdRegBuf)) Then
                    Call GetDeviceCnfgAllFrmFile()
                    Call InitCnfgDigIO()

                    ' The pages are populated in a fixed order after the digital I/O setup, which
                    ' uses the same freshly loaded data.
                    Call SetPageModuleConfig()
                    Call SetPageGensConfig()
                    Call SetPageMainsConfig()
                    Call SetPageEngConfig()
                    Call SetPageCommConfig()
                    Call SetPageSyncConfig()


                    Call MsgBox(languageDict("ReadOK!"), MsgBoxStyle.Information, MsgBxPrgTitleStr)
                    ' After a good load, the device may be written, and both Write buttons are
                    ' turned on whatever their state was before.
                    DeviceIsWriteable = True

                    flg_wrttodevena = True
                    flg_wrttofileena = True
                End If

                ' The folder of the chosen file is remembered for the next dialog and in
                ' My.Settings even when the load fails, as long as the user pressed OK.
                Dim FileInf As New FileInfo(.FileName)
                CnfgPrmPathStr = FileInf.DirectoryName
                My.Settings.CnfgPrmPath = CnfgPrmPathStr
            End If
        End With

        ' Read-from-file is always re-enabled; the other controls return to their saved states, or
        ' to the enabled state set above after a good load.
        Btn_RdFrmFile.Enabled = True
        Btn_RdFrmDev.Enabled = flg_rdfrmdeviceena
        Btn_WrToDev.Enabled = flg_wrttodevena
        Btn_WrToFile.Enabled = flg_wrttofileena
        Btn_Scd_Evnt_Read.Enabled = tmp_Scd_Evnt_Read
        Btn_Scd_Evnt_Write.Enabled = tmp_Scd_Evnt_Write
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts

    End Sub


    ''' <summary>
    ''' Same sequence as ReadFromFile, but a good load enables only Write-to-File; Write-to-Device
    ''' keeps the state it had before.
    ''' </summary>
    Private Sub ReadFromFileNoScada()

        Btn_RdFrmFile.Enabled = False
        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        Dim flg_rdfrmdeviceena As Boolean = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False
        Dim flg_wrttodevena As Boolean = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False
        Dim flg_wrttofileena As Boolean = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False
        Dim tmp_Scd_Evnt_Read As Boolean = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False
        Dim tmp_Scd_Evnt_Write As Boolean = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False

        Dim OpenFileDlg As New OpenFileDialog
        With OpenFileDlg
            .Title = languageDict("ParametersLoadFromFile")
            .Filter = "Prm File (*.prm)|*.prm"
            .AddExtension = True
            .FilterIndex = 1
            .RestoreDirectory = True
            .InitialDirectory = CnfgPrmPathStr

            FileSaveTime = Now
            If (.ShowDialog = DialogResult.OK) Then
                If (PrmtrsLoadToPrm(.FileName, MBRdRegBuf)) Then
                    Call GetDeviceCnfgAllFrmFile()
                    Call InitCnfgDigIO()

                    Call SetPageModuleConfig()
                    Call SetPageGensConfig()
                    Call SetPageMainsConfig()
                    Call SetPageEngConfig()
                    Call SetPageCommConfig()
                    Call SetPageSyncConfig()


                    Call MsgBox(languageDict("ReadOK!"), MsgBoxStyle.Information, MsgBxPrgTitleStr)
                    DeviceIsWriteable = True

                    flg_wrttofileena = True
                End If

                Dim FileInf As New FileInfo(.FileName)
                CnfgPrmPathStr = FileInf.DirectoryName
                My.Settings.CnfgPrmPath = CnfgPrmPathStr
            End If
        End With

        Btn_RdFrmFile.Enabled = True
        Btn_RdFrmDev.Enabled = flg_rdfrmdeviceena
        Btn_WrToDev.Enabled = flg_wrttodevena
        Btn_WrToFile.Enabled = flg_wrttofileena
        Btn_Scd_Evnt_Read.Enabled = tmp_Scd_Evnt_Read
        Btn_Scd_Evnt_Write.Enabled = tmp_Scd_Evnt_Write
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts

    End Sub


    Private Sub Btn_RdFrmFile_Click(sender As System.Object, e As System.EventArgs) Handles Btn_RdFrmFile.Click
        ' While a scan is active on a live connection, the read is not done here: request type 3
        ' is recorded and the pending and fast-response flags are raised. Otherwise the file is
        ' read at once.
        If ScanModeActive And ConnectStatus Then
            RequestType = 3
            RequestPending = True : FastRqstRspns = True
        Else
            ReadFromFileNoScada()
        End If
    End Sub

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''''''' Function Name :  ReadFromDevice
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub ReadFromDevice()
        Dim flg_readseq As Boolean

        ' The configuration tab pages are disabled for the whole device read and re-enabled at the
        ' end, whether or not the read succeeds.
        Call AllConfgTbPgEnbDis(False)
        Btn_RdFrmDev.Enabled = False
        ' Write-to-Device and Write-to-File are disabled here and not restored in this method, so
        ' they stay off after a device read.
        Btn_WrToDev.Enabled = False
        Btn_WrToFile.Enabled = False
        Btn_RdFrmFile.Enabled = False
        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        Dim tmp_Scd_Evnt_Read As Boolean = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False
        Dim tmp_Scd_Evnt_Write As Boolean = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False

        Try
            ' GetDeviceCnfgAll reports its result through ReadSequenceSuccesfullyDone rather than
            ' a return value, so the flag must be checked right after the call.
            Call GetDeviceCnfgAll()
            If (ReadSequenceSuccesfullyDone) Then
                Call InitCnfgDigIO()

                Call SetPageModuleConfig()
                Call SetPageGensConfig()
                Call SetPageMainsConfig()
                Call SetPageEngConfig()
                Call SetPageCommConfig()
                ' The connection status is fetched between the communication page and the sync
                ' page, so the sync page is built after it.
                Call GetDevConStatus()
                Call SetPageSyncConfig()
                DeviceIsWriteable = True
            Else
                ' On a failed read, only the status strip is updated; the pages keep whatever they
                ' showed before.
                TlStrp_ReadState.Text = languageDict("ReadPackageFail")
            End If

        Catch ex As Exception
            Call AllConfgTbPgEnbDis(True)
            flg_readseq = False
            If (Not flg_readseq) Then
                Call MsgBox("ReadFromDevice() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

        ' Both read buttons are set back to enabled whatever their earlier state was; only the
        ' event and tool-strip controls return to their saved values.
        Btn_RdFrmDev.Enabled = True
        Btn_RdFrmFile.Enabled = True
        Btn_Scd_Evnt_Read.Enabled = tmp_Scd_Evnt_Read
        Btn_Scd_Evnt_Write.Enabled = tmp_Scd_Evnt_Write
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
        Call AllConfgTbPgEnbDis(True)

    End Sub


    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''''''' Function Name :  WriteToFile
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub WriteToFile()
        Dim flg_wrttofileok As Boolean

        Try
            BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
            BtMdTlStrpMnItm.Enabled = False
            Dim flg_wrttodevena As Boolean = Btn_WrToDev.Enabled
            Btn_WrToDev.Enabled = False
            Dim flg_rdfrmdeviceena As Boolean = Btn_RdFrmDev.Enabled
            Btn_RdFrmDev.Enabled = False
            Dim flg_wrttofileena As Boolean = Btn_WrToFile.Enabled
            Btn_WrToFile.Enabled = False
            Dim flg_rdfrmfileena As Boolean = Btn_RdFrmFile.Enabled
            Btn_RdFrmFile.Enabled = False

            Dim tmp_Scd_Evnt_Read As Boolean = Btn_Scd_Evnt_Read.Enabled
            Btn_Scd_Evnt_Read.Enabled = False
            Dim tmp_Scd_Evnt_Write As Boolean = Btn_Scd_Evnt_Write.Enabled
            Btn_Scd_Evnt_Write.Enabled = False


            ' The page values are collected first, and a checksum is applied to the write buffer
            ' for the save; the matching False call below runs even when the inner Try catches an
            ' error.
            Call GetAllPageCnfgData()
            Call SetWrRegBufChckSum(True)
            Try
                Dim PrmFileSvDlg As New SaveFileDialog
                With PrmFileSvDlg
                    .Title = languageDict("ParametersSaveToFile")
                    .AddExtension = True
                    .Filter = "Parameters File (*.prm)|*.prm"
                    .FilterIndex = 1
                    .RestoreDirectory = True
                    .InitialDirectory = CnfgPrmPathStr

                    FileSaveTime = Now
                    ' The default file name is "Parameters_", then the parameter type as 4
                    ' upper-case hex digits, then "_ID" and the slave address as 3 digits, then
                    ' ddMMyy_HHmmss. For example, type &H1A2B and address 7 give
                    ' "Parameters_1A2B_ID007_" followed by the timestamp.
                    .FileName = "Parameters_" & PrmTypInfo(0).ToString("X4") & "_ID" & String.Format("{0:000}", MBSlvAddrVar) & "_" & String.Format("{0:ddMMyy}_{1:HHmmss}", FileSaveTime, FileSaveTime)
                    If (.ShowDialog = DialogResult.OK) Then
                        ' MBWrRegBuf, not the read buffer, is what is saved, so the file reflects
                        ' the values gathered from the pages.
                        flg_wrttofileok = PrmtrsSaveToPrm(.FileName, MBWrRegBuf)
                        If (flg_wrttofileok) Then
                            Call MsgBox(languageDict("WriteOK"), MsgBoxStyle.Information, languageDict("ParametersSaveToFile"))
                        End If

                        ' The folder is remembered whenever OK was pressed, even if the save
                        ' itself reported failure.
                        Dim FileInf As New FileInfo(.FileName)
                        CnfgPrmPathStr = FileInf.DirectoryName
                        My.Settings.CnfgPrmPath = CnfgPrmPathStr
                    End If
                End With
            Catch ex As Exception
                Call MsgBox("WriteToFile() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End Try
            ' Runs after the inner Try/Catch, so the buffer's checksum state is reset both after a
            ' save and after an error in the dialog.
            Call SetWrRegBufChckSum(False)

            Btn_WrToDev.Enabled = flg_wrttodevena
            Btn_RdFrmDev.Enabled = flg_rdfrmdeviceena
            Btn_RdFrmFile.Enabled = flg_rdfrmfileena
            Btn_WrToFile.Enabled = flg_wrttofileena
            Btn_Scd_Evnt_Read.Enabled = tmp_Scd_Evnt_Read
            Btn_Scd_Evnt_Write.Enabled = tmp_Scd_Evnt_Write
            BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts


        Catch ex As Exception
            flg_wrttofileok = False
            If (flg_wrttofileok) Then
                Call MsgBox("WriteToFile() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub


    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''''''' Function Name :  WriteToDevice
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub WriteToDevice()
        Dim flg_wrttodeviceok As Boolean

        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False

        Dim flg_wrttodevena As Boolean = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False
        Dim flg_rdfrmdeviceena As Boolean = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False
        Dim flg_wrttofileena As Boolean = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False
        Dim flg_rdfrmfileena As Boolean = Btn_RdFrmFile.Enabled
        Btn_RdFrmFile.Enabled = False

        Dim tmp_Scd_Evnt_Read As Boolean = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False
        Dim tmp_Scd_Evnt_Write As Boolean = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False

        Call AllConfgTbPgEnbDis(False)

        Try
            ' The write passes through a chain of gates, each returning 1 on success: a live
            ' connection, a match between the loaded parameter type and the device type, the
            ' communication configuration read, the password read, and the unlock.
            If (ConnectStatus) Then
                ' A parameter set made for another device type is refused with message 3 before
                ' anything is sent.
                If (PrmTypInfo(0) = DevTypInfo(0)) Then
                    Dim RetVl As Byte = 0
                    RetVl = GetDevCommCnfg(ConnectType)
                    If (RetVl = 1) Then
                        ' The page values are gathered only after the communication check passes
                        ' and before the password steps; if the password read does not return 1,
                        ' nothing is reported here.
                        Call GetAllPageCnfgData()
                        RetVl = GetDevicePassWord()
                        If (RetVl = 1) Then
                            RetVl = UnLockDevCnfgWrPassWord()
                            If (RetVl = 1) Then
                                ' Either value of isGSMOverScada leads to the same sequence: set
                                ' the transfer variables, show that the write started, send the
                                ' registers with Glb_WriteMultiRegister, reset the progress bar,
                                ' and show the result.
                                If isGSMOverScada = True Then
                                    ' AdjustMBVars must run before the multi-register write,
                                    ' because it sets the address, count and block size that the
                                    ' write uses.
                                    AdjustMBVars()
                                    TlStrp_ReadState.Text = languageDict("WriteStarted")
                                    RetVl = MBVariable.Glb_WriteMultiRegister()
                                    Call SetPrgrssBrVal(False, 64, 32, 1, 0)
                                    ' RetVl = 1 selects the "WriteDone" text; any other value
                                    ' selects the connection-check prompt.
                                    TlStrp_ReadState.Text = languageDict(If(RetVl = 1, "WriteDone", "Pleasechecktheconnection!"))
                                Else
                                    AdjustMBVars()
                                    TlStrp_ReadState.Text = languageDict("WriteStarted")
                                    RetVl = MBVariable.Glb_WriteMultiRegister()
                                    Call SetPrgrssBrVal(False, 64, 32, 1, 0)
                                    TlStrp_ReadState.Text = languageDict(If(RetVl = 1, "WriteDone", "Pleasechecktheconnection!"))

                                End If
                            Else
                                Call MsgBox(languageDict("WriteToDeviceMsg1"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
                            End If
                        End If
                    Else
                        Call MsgBox(languageDict("WriteToDeviceMsg2"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
                    End If
                Else
                    Call MsgBox(languageDict("WriteToDeviceMsg3"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
                End If
            Else
                'Not Ready
                TlStrpLbl1_DataSts.Text = languageDict("Pleasechecktheconnection!")
            End If

        Catch ex As Exception
            Call AllConfgTbPgEnbDis(True)
            flg_wrttodeviceok = False
            If (Not flg_wrttodeviceok) Then
                Call MsgBox("WriteToDevice() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
        ' The tab pages are re-enabled on every path, including after the Catch, and all buttons
        ' return to their saved states because a device write does not change them.
        Call AllConfgTbPgEnbDis(True)

        Btn_WrToDev.Enabled = flg_wrttodevena
        Btn_RdFrmDev.Enabled = flg_rdfrmdeviceena
        Btn_WrToFile.Enabled = flg_wrttofileena
        Btn_RdFrmFile.Enabled = flg_rdfrmfileena
        Btn_Scd_Evnt_Read.Enabled = tmp_Scd_Evnt_Read
        Btn_Scd_Evnt_Write.Enabled = tmp_Scd_Evnt_Write
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts

    End Sub

    Private Sub AdjustMBVars()
        Dim SwVer As Double = 0
        ' FindDeviceSwVersion sets the transfer variables itself for its one-register read, so it
        ' must run before SetMBVars here; otherwise it would overwrite the values chosen below.
        If (Double.TryParse(FindDeviceSwVersion(), SwVer)) Then
            ' Firmware 13.4 or later uses a block value of 32. Older firmware, and any version
            ' text that does not parse as a Double, such as the not-found message, falls back to
            ' 30.
            If (SwVer >= 13.4) Then
                SetMBVars(128, 64, 32)
                Call SetPrgrssBrVal(True, 64, 32, 1, 1)
            Else
                SetMBVars(128, 64, 30)
                Call SetPrgrssBrVal(True, 64, 30, 1, 1)
            End If
        Else
            SetMBVars(128, 64, 30)
            Call SetPrgrssBrVal(True, 64, 30, 1, 1)
        End If
    End Sub


    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''''''' Function Name : FindDeviceSwVersion
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Function FindDeviceSwVersion() As String
        Dim Result As String

        Try
            Dim SwVersion As Double
            Result = ""

            ' This is a read of 3 holding registers starting at &H2971; the version is the third
            ' of them, MBRdRegBuf(2).
            SetMBVars(&H2971, 3, 1)

            If Glb_ReadHoldingRegister = 1 Then
                Try
                    ' The register's hex digits are read as decimal and then divided by 10. For
                    ' example, &H134 gives "134", then 134, then 13.4. A value with a hex letter,
                    ' such as &H1A4, makes CDbl throw, which is reported as DeviceNotFound.
                    SwVersion = CDbl(Hex(MBRdRegBuf(2))) / 10
                    ' The string is made with the current culture, the same culture
                    ' Double.TryParse uses in AdjustMBVars, so the two convert back and forth
                    ' consistently.
                    Result = SwVersion.ToString()
                Catch ex As Exception
                    Result = languageDict("DeviceNotFound")
                End Try
            Else
                Result = languageDict("DeviceNotFound")
            End If

            FindDeviceSwVersion = Result

        Catch ex As Exception
            Dim flg_dsrdsrscnfgok As Boolean = False
            If (flg_dsrdsrscnfgok) Then
                Call MsgBox(" FindDeviceSwVersion()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            ' An unexpected error yields an empty string, which AdjustMBVars treats as an
            ' unparseable version.
            Return ""
        End Try

    End Function


#End Region '"Utilities"

    Private Sub Btn_WrToDev_Click(sender As System.Object, e As System.EventArgs) Handles Btn_WrToDev.Click
        ' Unlike reading from a file, a device write is always queued as request type 4, whether
        ' or not a scan is active, instead of calling WriteToDevice directly.
        RequestType = 4
        RequestPending = True : FastRqstRspns = True
    End Sub

    Private Sub TbCntrl1_Main_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles TbCntrl1_Main.SelectedIndexChanged
        Dim TabName As String = TbCntrl1_Main.SelectedTab.Name

        ' The SCADA tab always selects main tab 0. The configuration tab opens MainTabIx only when
        ' configuration mode is already on or the password check passes; otherwise the view is
        ' sent back to tab 0.
        If (TabName = TbPg_ScadaMain.Name) Then
            Call SlctMainTab(0)
        ElseIf (TabName = TbPg_ConfigMain.Name) Then
            If (CnfgModeEnable) Then
                Call SlctMainTab(MainTabIx)
            Else
                If (CheckPassWord()) Then
                    Call SlctMainTab(MainTabIx)
                Else
                    Call SlctMainTab(0)
                End If
            End If
        End If
    End Sub

    Private Sub TbCntrl_AllViewScd_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles TbCntrl_AllViewScd.SelectedIndexChanged
        ' The tab index is used directly as a root-node index, so the tree must have at least as
        ' many root nodes as this tab control has pages, in the same order.
        Dim m As Integer = TbCntrl_AllViewScd.SelectedIndex
        TrVw_MainScd.SelectedNode = TrVw_MainScd.Nodes.Item(m)
        TrVw_MainScd.Select()
    End Sub

    Private Sub TbCntrl_DevCnfg_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles TbCntrl_DevCnfg.SelectedIndexChanged
        ' AllEvntEnb gates the sync so that tab changes made while it is off do not move the tree
        ' selection.
        If (AllEvntEnb) Then
            Dim TabName As String = TbCntrl_DevCnfg.SelectedTab.Name

            ' Device-configuration tabs map to children 0 to 7 of root node 0 in this order; a tab
            ' not listed leaves the selection unchanged but still focuses the tree.
            If (TabName = TbPg_DevCnfgFnct.Name) Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(0).Nodes.Item(0)
            ElseIf (TabName = TbPg_DevCnfgScr.Name) Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(0).Nodes.Item(1)
            ElseIf (TabName = TbPg_DevCnfgOpt.Name) Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(0).Nodes.Item(2)
            ElseIf (TabName = TbPg_DevCnfgTmr.Name) Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(0).Nodes.Item(3)
            ElseIf (TabName = TbPg_DevCnfgExc.Name) Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(0).Nodes.Item(4)
            ElseIf (TabName = TbPg_DevCnfgSchdl.Name) Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(0).Nodes.Item(5)
            ElseIf (TabName = TbPg_DevCnfgTime.Name) Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(0).Nodes.Item(6)
            ElseIf (TabName = TbPg_DevCnfgDataLog.Name) Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(0).Nodes.Item(7)
            End If

            TrVw_MainConfig.Select()
        End If
    End Sub

    Private Sub TbCntrl_GensCnfg_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles TbCntrl_GensCnfg.SelectedIndexChanged
        If (AllEvntEnb) Then
            Dim TabName As String = TbCntrl_GensCnfg.SelectedTab.Name

            ' Genset-configuration tabs map to children 0 to 9 of root node 1, so that node must
            ' have at least ten children in this order.
            If (TabName = TbPg_GensCnfgCnt.Name) Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(1).Nodes.Item(0)
            ElseIf (TabName = TbPg_GensCnfgOpt.Name) Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(1).Nodes.Item(1)
            ElseIf (TabName = TbPg_GensCnfgDsp.Name) Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(1).Nodes.Item(2)
            ElseIf (TabName = TbPg_GensCnfgTmr.Name) Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(1).Nodes.Item(3)
            ElseIf (TabName = TbPg_GensCnfgVolt.Name) Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(1).Nodes.Item(4)
            ElseIf (TabName = TbPg_GensCnfgFrq.Name) Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(1).Nodes.Item(5)
            ElseIf (TabName = TbPg_GensCnfgCur.Name) Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(1).Nodes.Item(6)
            ElseIf (TabName = TbPg_GensCnfgLoad.Name) Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(1).Nodes.Item(7)
            ElseIf (TabName = TbPg_GensCnfgMulLoad.Name) Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(1).Nodes.Item(8)
            ElseIf (TabName = TbPg_GensetCnfgCircuitBraker.Name) Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(1).Nodes.Item(9)
            End If

            ' The tree receives focus, so the node that was just selected is shown as the active
            ' one.
            TrVw_MainConfig.Select()
        End If
    End Sub


End Class
End Namespace
