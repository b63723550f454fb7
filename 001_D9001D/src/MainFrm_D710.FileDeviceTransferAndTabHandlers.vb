' Sets up the image-based front-panel buttons and the LCD preview, and runs four parameter
' transfers: loading a .prm file into MBRdRegBuf, reading the configuration from the connected
' device, saving page values from MBWrRegBuf to a .prm file, and writing them to the device. Each
' transfer saves the Enabled state of the transfer buttons and the BtMdTlStrpMnItm menu item,
' disables them while it runs, then restores them; the menu item's saved state is kept in the
' shared field BtMdTlStrpMnItmSts. The write-to-device click handler, and the read-from-file
' handler while scanning over a live connection, only raise the request flags RequestType,
' RequestPending and FastRqstRspns instead of transferring. The tab handlers keep the config tree
' view's selected node matched to the selected tab page and guard the config tab with a password
' check unless config mode is enabled.
Imports System.IO
Imports System.Environment

Namespace D9001D
Partial Public Class MainFrm_D710
    Inherits System.Windows.Forms.Form

    Private Sub InitPnlButton()
        Try

            ' MyBtnImg must exist before any SetPnlButtonPro call, because every call below reads
            ' one of its image arrays.
            MyBtnImg = New DevBtnImg

            ' Each button shows element 0 of its image array as its resting image. If a call
            ' throws, the remaining assignments are skipped and the exception is caught below
            ' without a message.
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


            ' The single-line picture box also starts from image 0 of its array, zoomed to fit the
            ' box.
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(0)
            PctrBx_SnglLine.BackgroundImageLayout = ImageLayout.Zoom
        Catch ex As Exception
            If False Then MsgBox("InitPnlButton() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Turns a designer button into an image-only button: no text, flat style with no border, and
    ''' transparent hover and press colours, so only the zoomed background image is drawn. An empty
    ''' image array makes PnlBtnImg(0) throw, which is caught here and leaves the button partly
    ''' styled.
    ''' </summary>
    Private Sub SetPnlButtonPro(ByRef PnlBtn As Button, ByVal PnlBtnImg() As Bitmap)
        Try
            PnlBtn.Text = ""
            PnlBtn.FlatStyle = FlatStyle.Flat
            PnlBtn.FlatAppearance.BorderSize = 0
            PnlBtn.FlatAppearance.MouseDownBackColor = Color.Transparent
            PnlBtn.FlatAppearance.MouseOverBackColor = Color.Transparent
            PnlBtn.BackgroundImage = PnlBtnImg(0)
            PnlBtn.BackgroundImageLayout = ImageLayout.Zoom
        Catch ex As Exception
            If False Then MsgBox("SetPnlButtonPro() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a 128x64 picture of the device LCD from the first 512 words of MBRdRegBuf: 8 pages of
    ''' 64 words each. Each word covers two adjacent pixel columns, and each bit selects one row of
    ''' an 8-row band.
    ''' </summary>
    Private Sub DrawLcdPic()
        Dim PageCntr As Integer
        Dim RowCnt As Integer
        Dim ColCnt As Integer
        Dim RowBuf As Byte
        Dim ColBuf As Byte
        Dim PixelCnt As Integer
        Dim YPsn As Integer
        Dim XPsn As Integer

        ' The previous bitmap is disposed before a new one is made, so repeated refreshes do not
        ' pile up undisposed images.
        If MyLcdBitmap IsNot Nothing Then MyLcdBitmap.Dispose()
        MyLcdBitmap = New Bitmap(128, 64)

        For PageCntr = 0 To 7
            For ColCnt = 0 To 63   'Reading next column
                ' Word index is PageCntr*64+ColCnt. The low byte gives the even pixel column
                ' 2*ColCnt and the high byte gives the odd column 2*ColCnt+1.
                RowBuf = CByte(MBRdRegBuf(PageCntr * 64 + ColCnt) And &HFF)             'First Row
                ColBuf = CByte((MBRdRegBuf(PageCntr * 64 + ColCnt) >> 8) And &HFF)      'Second Row

                For RowCnt = 0 To 7
                    ' Rows are drawn bottom-up. Page 0 bit 0 lands on Y=63, and page 7 bit 7 on
                    ' Y=63-56-7=0. For example, bit 3 of word 70 (page 1, column 6) sets pixel
                    ' (12, 52) from the low byte, or (13, 52) from the high byte.
                    YPsn = 63 - 8 * PageCntr - RowCnt
                    XPsn = 2 * ColCnt
                    ' Math.Pow(2,RowCnt) yields 1 to 128, so the CByte conversion stays in byte
                    ' range. Clear bits are left untouched, so those pixels stay at the new
                    ' bitmap's default colour.
                    If (RowBuf And CByte(Math.Pow(2, RowCnt))) <> 0 Then MyLcdBitmap.SetPixel(XPsn, YPsn, Color.Navy) 'Black  
                    If (ColBuf And CByte(Math.Pow(2, RowCnt))) <> 0 Then MyLcdBitmap.SetPixel(XPsn + 1, YPsn, Color.Navy) 'Black  
                Next
            Next
        Next

        PctrBx_Lcd.Image = MyLcdBitmap
    End Sub

    ''' <summary>
    ''' Loads a .prm file and, on success, refreshes every config page and enables both write
    ''' buttons. Unlike ReadFromFileNoScada, it also forces Btn_WrToDev on after a good load.
    ''' </summary>
    Private Sub ReadFromFile()
        'Slow running event
        Btn_RdFrmFile.Enabled = False

        ' BtMdTlStrpMnItmSts is a form-level field rather than a local, so it holds whatever state
        ' was saved most recently by any transfer method.
        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        Dim Btn_RdFrmDevSts As Boolean = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False
        Dim Btn_WrToDevSts As Boolean = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False
        Dim Btn_WrToFileSts As Boolean = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False
        Dim Btn_Scd_Evnt_ReadSts As Boolean = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False
        Dim Btn_Scd_Evnt_WriteSts As Boolean = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False

        Dim openfiledialog1 As New OpenFileDialog

        With openfiledialog1
            .Title = languageDict("ParametersLoadFromFile")
            .Filter = "Prm File (*.prm)|*.prm"
            .AddExtension = True
            .FilterIndex = 1
            .RestoreDirectory = True
            .InitialDirectory = CnfgPrmPathStr
            ' FileSaveTime is stamped even though nothing is saved here. Only WriteToFile uses it,
            ' to build its default file name.
            FileSaveTime = Now
            If .ShowDialog() = DialogResult.OK Then
                ' PrmtrsLoadToPrm fills MBRdRegBuf, the same buffer a device read uses. The
                ' configuration is then derived from it, digital IO is set up, and each config
                ' page is refreshed in this fixed order before the user is told.
                If PrmtrsLoadToPrm(.FileName, MBRdRegBuf) Then

                    GetDeviceCnfgAllFrmFile()

                    InitCnfgDigIO()

                    SetPageModuleConfig()
                    SetPageGensConfig()
                    SetPageMainsConfig()
                    SetPageEngConfig()
                    SetPageCommConfig()
                    SetPageSyncConfig()

                    MsgBox(languageDict("ReadOK!"), MsgBoxStyle.Information, msgbxPrgTitleStr)

                    DeviceIsWriteable = True

                    ' Overwriting the saved states makes the restore step below enable both write
                    ' buttons, whatever they were before the load.
                    Btn_WrToDevSts = True
                    Btn_WrToFileSts = True

                End If

                ' The chosen folder is remembered in settings whenever the dialog was confirmed,
                ' even if the load itself failed.
                Dim SelctdFileInfo As New FileInfo(.FileName)
                CnfgPrmPathStr = SelctdFileInfo.DirectoryName
                My.Settings.CnfgPrmPath = CnfgPrmPathStr
            End If
        End With

        ' The file button is set to True rather than restored, so it always ends up enabled.
        Btn_RdFrmFile.Enabled = True
        Btn_RdFrmDev.Enabled = Btn_RdFrmDevSts
        Btn_WrToDev.Enabled = Btn_WrToDevSts
        Btn_WrToFile.Enabled = Btn_WrToFileSts
        Btn_Scd_Evnt_Read.Enabled = Btn_Scd_Evnt_ReadSts
        Btn_Scd_Evnt_Write.Enabled = Btn_Scd_Evnt_WriteSts
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
    End Sub

    ''' <summary>
    ''' Same load sequence as ReadFromFile, but only Btn_WrToFile is forced on after success.
    ''' Btn_WrToDev returns to whatever state it had before the load.
    ''' </summary>
    Private Sub ReadFromFileNoScada()
        'Slow running event
        Btn_RdFrmFile.Enabled = False

        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        Dim Btn_RdFrmDevSts As Boolean = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False
        Dim Btn_WrToDevSts As Boolean = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False
        Dim Btn_WrToFileSts As Boolean = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False
        Dim Btn_Scd_Evnt_ReadSts As Boolean = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False
        Dim Btn_Scd_Evnt_WriteSts As Boolean = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False

        Dim openfiledialog1 As New OpenFileDialog

        With openfiledialog1
            .Title = languageDict("ParametersLoadFromFile")
            .Filter = "Prm File (*.prm)|*.prm"
            .AddExtension = True
            .FilterIndex = 1
            .RestoreDirectory = True
            .InitialDirectory = CnfgPrmPathStr
            FileSaveTime = Now
            If .ShowDialog() = DialogResult.OK Then
                If PrmtrsLoadToPrm(.FileName, MBRdRegBuf) Then

                    GetDeviceCnfgAllFrmFile()

                    InitCnfgDigIO()

                    SetPageModuleConfig()
                    SetPageGensConfig()
                    SetPageMainsConfig()
                    SetPageEngConfig()
                    SetPageCommConfig()
                    SetPageSyncConfig()

                    MsgBox(languageDict("ReadOK!"), MsgBoxStyle.Information, msgbxPrgTitleStr)

                    DeviceIsWriteable = True

                    Btn_WrToFileSts = True

                End If

                Dim SelctdFileInfo As New FileInfo(.FileName)
                CnfgPrmPathStr = SelctdFileInfo.DirectoryName
                My.Settings.CnfgPrmPath = CnfgPrmPathStr
            End If
        End With

        Btn_RdFrmFile.Enabled = True
        Btn_RdFrmDev.Enabled = Btn_RdFrmDevSts
        Btn_WrToDev.Enabled = Btn_WrToDevSts
        Btn_WrToFile.Enabled = Btn_WrToFileSts
        Btn_Scd_Evnt_Read.Enabled = Btn_Scd_Evnt_ReadSts
        Btn_Scd_Evnt_Write.Enabled = Btn_Scd_Evnt_WriteSts
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
    End Sub

    ''' <summary>
    ''' While scanning over a live connection, the read is only queued through the request flags
    ''' with RequestType 3. Otherwise the file is loaded at once without the device-write button
    ''' being enabled.
    ''' </summary>
    Private Sub Btn_RdFrmFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_RdFrmFile.Click
        'Read from File
        If ScanModeActive And ConnectStatus Then
            RequestType = 3
            RequestPending = True
            FastRqstRspns = True
        Else
            ReadFromFileNoScada()
        End If

    End Sub

    ''' <summary>
    ''' Reads the full configuration from the device and refreshes every config page only if the
    ''' read sequence reports success. AllConfgTbPgEnbDis is called with 0 at the start and 1 at the
    ''' end around the whole operation.
    ''' </summary>
    Private Sub ReadFromDevice()
        'Read from Device
        AllConfgTbPgEnbDis(0)
        ' Btn_WrToDev and Btn_WrToFile are disabled here and are not re-enabled by this method, so
        ' they stay off after a device read.
        Btn_RdFrmDev.Enabled = False
        Btn_WrToDev.Enabled = False
        Btn_WrToFile.Enabled = False
        Btn_RdFrmFile.Enabled = False

        'Slow running event
        Dim SecondReadSequenceStatus As Boolean
        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        Dim Btn_Scd_Evnt_ReadSts As Boolean = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False
        Dim Btn_Scd_Evnt_WriteSts As Boolean = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False

        Try
            GetDeviceCnfgAll()
            ' Success is taken from ReadSequenceSuccesfullyDone after GetDeviceCnfgAll returns,
            ' not from a return value. On failure only the status strip text changes.
            SecondReadSequenceStatus = ReadSequenceSuccesfullyDone

            If SecondReadSequenceStatus Then
                InitCnfgDigIO()
                SetPageModuleConfig()
                SetPageGensConfig()
                SetPageMainsConfig()
                SetPageEngConfig()
                SetPageCommConfig()
                ' GetDevConStatus runs between the comm page and the sync page refresh, before
                ' DeviceIsWriteable is set.
                GetDevConStatus()
                SetPageSyncConfig()
                DeviceIsWriteable = True
            Else
                TlStrp_ReadState.Text = languageDict("ReadPackageFail")
            End If
        Catch ex As Exception
            AllConfgTbPgEnbDis(1)
            SecondReadSequenceStatus = False
            If SecondReadSequenceStatus Then MsgBox("ReadFromDevice() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

        ' The two read buttons are set to True unconditionally, while the SCADA event buttons and
        ' menu item return to their saved states.
        Btn_RdFrmDev.Enabled = True
        Btn_RdFrmFile.Enabled = True
        Btn_Scd_Evnt_Read.Enabled = Btn_Scd_Evnt_ReadSts
        Btn_Scd_Evnt_Write.Enabled = Btn_Scd_Evnt_WriteSts
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts

        AllConfgTbPgEnbDis(1)
    End Sub

    ''' <summary>
    ''' Saves the current page values to a .prm file from MBWrRegBuf. Any exception is shown and the
    ''' buttons are restored.
    ''' </summary>
    Private Sub WriteToFile()
        'slow one
        Dim Btn_WrToDevSts As Boolean
        Dim Btn_RdFrmDevSts As Boolean
        Dim Btn_WrToFileSts As Boolean
        Dim Btn_RdFrmFileSts As Boolean
        Dim Btn_Scd_Evnt_ReadSts As Boolean
        Dim Btn_Scd_Evnt_WriteSts As Boolean
        Dim PrmFilePrscsd As Boolean

        Try
            BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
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

            ' Page values are gathered into the write buffer first. SetWrRegBufChckSum(1) is then
            ' applied only for the save, and every path ends with SetWrRegBufChckSum(0).
            GetAllPageCnfgData() 'Get all Configuration values

            SetWrRegBufChckSum(1)

            Dim SaveFileDialog As New SaveFileDialog()
            With SaveFileDialog
                .Title = languageDict("ParametersSaveToFile")
                .AddExtension = True
                .Filter = "Parameters File (*.prm)|*.prm"
                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory = CnfgPrmPathStr
                FileSaveTime = Now
                ' The default name is built as Parameters_, the parameter type in 4 hex digits,
                ' _ID, the slave address in 3 digits, then date and time as ddMMyy_HHmmss. For
                ' example, type 418 with address 7 gives Parameters_01A2_ID007_ followed by the
                ' timestamp.
                .FileName = "Parameters_" + PrmTypInfo(0).ToString("X4") + "_ID" + String.Format("{0:000}", MBSlvAddrVar) + "_" + String.Format("{0:ddMMyy}_{1:HHmmss}", FileSaveTime, FileSaveTime)
                If .ShowDialog() = DialogResult.OK Then
                    ' Only a successful PrmtrsSaveToPrm shows the confirmation. The folder is
                    ' remembered whenever the dialog was confirmed.
                    PrmFilePrscsd = PrmtrsSaveToPrm(.FileName, MBWrRegBuf)
                    If PrmFilePrscsd Then
                        MsgBox(languageDict("WriteOK"), MsgBoxStyle.Information, languageDict("ParametersSaveToFile"))
                    End If
                    Dim SelctdFileInfo As New FileInfo(.FileName)
                    CnfgPrmPathStr = SelctdFileInfo.DirectoryName
                    My.Settings.CnfgPrmPath = CnfgPrmPathStr
                End If
            End With

            ' The checksum state and the button states are restored here on the normal path, and
            ' the catch block repeats the same steps so an exception leaves the form in the same
            ' state.
            SetWrRegBufChckSum(0)

            Btn_WrToDev.Enabled = Btn_WrToDevSts
            Btn_RdFrmDev.Enabled = Btn_RdFrmDevSts
            Btn_RdFrmFile.Enabled = Btn_RdFrmFileSts
            Btn_WrToFile.Enabled = Btn_WrToFileSts
            Btn_Scd_Evnt_Read.Enabled = Btn_Scd_Evnt_ReadSts
            Btn_Scd_Evnt_Write.Enabled = Btn_Scd_Evnt_WriteSts
            BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
        Catch ex As Exception
            PrmFilePrscsd = False
            MsgBox("WriteToFile() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            SetWrRegBufChckSum(0)
            Btn_WrToDev.Enabled = Btn_WrToDevSts
            Btn_RdFrmDev.Enabled = Btn_RdFrmDevSts
            Btn_RdFrmFile.Enabled = Btn_RdFrmFileSts
            Btn_WrToFile.Enabled = Btn_WrToFileSts
            Btn_Scd_Evnt_Read.Enabled = Btn_Scd_Evnt_ReadSts
            Btn_Scd_Evnt_Write.Enabled = Btn_Scd_Evnt_WriteSts
            BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
        End Try
    End Sub

    ''' <summary>
    ''' Writes the current page values to the connected device in a chain of checks, each of which
    ''' must succeed before the next runs. Button states are restored after the Try block on every
    ''' path.
    ''' </summary>
    Private Sub WriteToDevice()
        Dim Btn_WrToDevSts As Boolean
        Dim Btn_RdFrmDevSts As Boolean
        Dim Btn_WrToFileSts As Boolean
        Dim Btn_RdFrmFileSts As Boolean
        Dim Btn_Scd_Evnt_ReadSts As Boolean
        Dim Btn_Scd_Evnt_WriteSts As Boolean

        'Slow running event
        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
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
        AllConfgTbPgEnbDis(0)

        Try
            If ConnectStatus Then
                ' The parameter type held in PrmTypInfo(0) must equal the connected device's type
                ' in DevTypInfo(0); otherwise WriteToDeviceMsg3 is shown and nothing is sent.
                If PrmTypInfo(0) = DevTypInfo(0) Then
                    Dim ReadRetStatus As Byte = 0

                    ' GetDevCommCnfg, GetDevicePassWord and UnLockDevCnfgWrPassWord each signal
                    ' success with 1. Page data is gathered only after the comm config read
                    ' succeeds, and the write starts only after the unlock succeeds.
                    ReadRetStatus = GetDevCommCnfg(ConnectType)

                    If ReadRetStatus = 1 Then
                        GetAllPageCnfgData()
                        ReadRetStatus = GetDevicePassWord()
                        If ReadRetStatus = 1 Then
                            ReadRetStatus = UnLockDevCnfgWrPassWord()
                            If ReadRetStatus = 1 Then
                                If isGSMOverScada Then
                                    ' SetMBVars and SetPrgrssBrVal set up the Modbus variables and
                                    ' progress bar for the block write. Glb_WriteMultiRegister's
                                    ' result of 1 selects the WriteDone text; any other value
                                    ' selects the connection message.
                                    SetMBVars(&H80, 64, 30)
                                    SetPrgrssBrVal(1, 64, 30, 1, 1)
                                    TlStrp_ReadState.Text = languageDict("WriteStarted")
                                    ReadRetStatus = Glb_WriteMultiRegister()
                                    SetPrgrssBrVal(0, 64, 32, 1, 0)
                                    TlStrp_ReadState.Text = languageDict(If(ReadRetStatus = 1, "WriteDone", "Pleasechecktheconnection!"))
                                Else
                                    SetMBVars(&H80, 64, 30)
                                    SetPrgrssBrVal(1, 64, 30, 1, 1)
                                    TlStrp_ReadState.Text = languageDict("WriteStarted")
                                    ReadRetStatus = Glb_WriteMultiRegister()
                                    SetPrgrssBrVal(0, 64, 32, 1, 0)
                                    TlStrp_ReadState.Text = languageDict(If(ReadRetStatus = 1, "WriteDone", "Pleasechecktheconnection!"))
                                End If
                            Else
                                ' Reached when the unlock step returns anything but 1.
                                MsgBox(languageDict("WriteToDeviceMsg1"), MsgBoxStyle.Exclamation, msgbxPrgTitleStr)
                            End If
                        End If
                    Else
                        ' Reached when the device comm config read returns anything but 1.
                        MsgBox(languageDict("WriteToDeviceMsg2"), MsgBoxStyle.Exclamation, msgbxPrgTitleStr)
                    End If

                Else
                    MsgBox(languageDict("WriteToDeviceMsg3"), MsgBoxStyle.Exclamation, msgbxPrgTitleStr)
                End If
            Else
                ' When not connected, only the data status label is changed and no dialog appears.
                TlStrpLbl1_DataSts.Text = languageDict("Pleasechecktheconnection!")
            End If
        Catch ex As Exception
            AllConfgTbPgEnbDis(1)
            If False Then MsgBox("WriteToDevice() : ---> " + ex.Message, MsgBoxStyle.Information, msgbxPrgTitleStr)
        End Try
        ' Reached on every path, including after the catch, so the config pages are always
        ' re-enabled.
        AllConfgTbPgEnbDis(1)

        Btn_WrToDev.Enabled = Btn_WrToDevSts
        Btn_RdFrmDev.Enabled = Btn_RdFrmDevSts
        Btn_WrToFile.Enabled = Btn_WrToFileSts
        Btn_RdFrmFile.Enabled = Btn_RdFrmFileSts
        Btn_Scd_Evnt_Read.Enabled = Btn_Scd_Evnt_ReadSts
        Btn_Scd_Evnt_Write.Enabled = Btn_Scd_Evnt_WriteSts
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts

    End Sub

    ''' <summary>
    ''' The write never runs directly from the click. It is only queued with RequestType 4 and the
    ''' fast-response flag, regardless of scan mode or connection state.
    ''' </summary>
    Private Sub Btn_WrToDev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_WrToDev.Click
        'Write to Device is required 
        RequestType = 4
        RequestPending = True
        FastRqstRspns = True

    End Sub

    ''' <summary>
    ''' Switching to the config tab passes MainTabIx straight through when config mode is on.
    ''' Otherwise the password must be accepted first, and a failed check sends the form back to tab
    ''' 0, the SCADA page.
    ''' </summary>
    Private Sub TbCntrl1_Main_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbCntrl1_Main.SelectedIndexChanged
        Dim NewTabName As String = TbCntrl1_Main.SelectedTab.Name

        Select Case NewTabName
            Case TbPg_ScadaMain.Name
                SlctMainTab(0)

            Case TbPg_ConfigMain.Name
                If CnfgModeEnable Then
                    SlctMainTab(MainTabIx)
                Else
                    If CheckPassWord() Then
                        SlctMainTab(MainTabIx)
                    Else
                        SlctMainTab(0)
                    End If
                End If
        End Select
    End Sub

    Private Sub TbCntrl_AllViewScd_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbCntrl_AllViewScd.SelectedIndexChanged
        ' The selected tab index is used directly as the top-level node index, so the tree must
        ' list its root nodes in the same order as the tabs, with at least as many nodes as tabs.
        Dim PageName As Integer = TbCntrl_AllViewScd.SelectedIndex
        TrVw_MainScd.SelectedNode = TrVw_MainScd.Nodes(PageName)
        TrVw_MainScd.Select()
    End Sub

    ''' <summary>
    ''' Each device-config tab maps to a fixed child of root node 0, indices 0 to 7. Syncing happens
    ''' only while AllEvntEnb is True. A tab with no matching case keeps the current node but still
    ''' focuses the tree.
    ''' </summary>
    Private Sub TbCntrl_DevCnfg_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbCntrl_DevCnfg.SelectedIndexChanged
        If AllEvntEnb Then
            Dim NewTabName As String = TbCntrl_DevCnfg.SelectedTab.Name
            Select Case NewTabName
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
            TrVw_MainConfig.Select()
        End If
    End Sub

    ''' <summary>
    ''' Genset tabs map to children 0 to 9 of root node 1, in the order given by the trailing index
    ''' comments. The tree's child order must match.
    ''' </summary>
    Private Sub TbCntrl_GensCnfg_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbCntrl_GensCnfg.SelectedIndexChanged
        If AllEvntEnb Then
            Dim NewTabName As String = TbCntrl_GensCnfg.SelectedTab.Name
            Select Case NewTabName
                Case TbPg_GensCnfgCnt.Name '0
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(1).Nodes(0)
                Case TbPg_GensCnfgOpt.Name '1
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(1).Nodes(1)
                Case TbPg_GensCnfgDsp.Name '2
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(1).Nodes(2)
                Case TbPg_GensCnfgTmr.Name '3
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(1).Nodes(3)
                Case TbPg_GensCnfgVolt.Name '4
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(1).Nodes(4)
                Case TbPg_GensCnfgFrq.Name  '5
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(1).Nodes(5)
                Case TbPg_GensCnfgCur.Name '6
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(1).Nodes(6)
                Case TbPg_GensCnfgLoad.Name '7
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(1).Nodes(7)
                Case TbPg_GensCnfgMulLoad.Name '8
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(1).Nodes(8)
                Case TbPg_GensetCnfgCircuitBraker.Name '9
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(1).Nodes(9)
            End Select
            TrVw_MainConfig.Select()
        End If
    End Sub

    ''' <summary>
    ''' Mains tabs map to children 0 to 5 of root node 2, and syncing is gated by AllEvntEnb in the
    ''' same way as the other config tab handlers.
    ''' </summary>
    Private Sub TbCntrl_MainsCnfg_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbCntrl_MainsCnfg.SelectedIndexChanged
        If AllEvntEnb Then
            Dim NewTabName As String = TbCntrl_MainsCnfg.SelectedTab.Name
            Select Case NewTabName
                Case TbPg_MainsCnfgCnt.Name '0
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(2).Nodes(0)
                Case TbPg_MainsCnfgTmr.Name '1
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(2).Nodes(1)
                Case TbPg_MainsCnfgVolt.Name '2
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(2).Nodes(2)
                Case TbPg_MainsCnfgFrq.Name '3
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(2).Nodes(3)
                Case TbPg_MainsCnfgCurr.Name '4
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(2).Nodes(4)
                Case TbPg_MainsContactorBlock.Name ' 5
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(2).Nodes(5)
            End Select
            TrVw_MainConfig.Select()
        End If
    End Sub

End Class
End Namespace
