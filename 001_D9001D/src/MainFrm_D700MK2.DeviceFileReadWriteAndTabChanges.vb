' Drives the main form's configuration transfers and navigation. It styles the front-panel image
' buttons, draws a 128x64 LCD picture from the register read buffer, loads and saves .prm
' parameter files, and reads configuration from or writes it to the connected device. Each
' transfer routine first records the enabled state of the transfer buttons and the BtMdTlStrpMnItm
' menu item, then disables them, does its work and restores them, so the user cannot start another
' transfer from them mid-run. Data loaded from a file or read from the device lands in MBRdRegBuf
' and reaches the configuration pages through the SetPage...Config calls, while saving and writing
' first gather page data with GetAllPageCnfgData. The tab-change handlers keep the tree views in
' step with the selected tab pages.
Imports System.IO

Namespace D9001D
Partial Public Class MainFrm_D700MK2
    Inherits Form

    ''' <summary>
    ''' Creates the shared DevBtnImg set and gives each panel button the first image of its array.
    ''' Any exception, for example an empty image array, is caught here and only reported when
    ''' MsgEnable is set, so form start-up continues.
    ''' </summary>
    Private Sub InitPnlButton()
        Dim ex As Exception
        Try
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
            ' The single-line picture box starts on element 0 of MnsGnsCntImg, styled the same way
            ' as the buttons.
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(0)
            PctrBx_SnglLine.BackgroundImageLayout = ImageLayout.Zoom
        Catch ex
            If MsgEnable Then MsgBox("InitPnlButton() : ---> " & ex.Message, vbInformation, MsgBxPrgTitleStr)
        End Try
    End Sub
    ''' <summary>
    ''' Turns a standard button into a bare image button. Flat style, zero border and transparent
    ''' hover and press colours leave only the background image visible in every mouse state. An
    ''' empty PnlBtnImg array throws on index 0 and is reported through the same MsgEnable-gated
    ''' message box.
    ''' </summary>
    Private Sub SetPnlButtonPro(ByRef PnlBtn As Button, _
                                ByVal PnlBtnImg() As Bitmap)
        Dim ex As Exception
        Try
            PnlBtn.Text = ""
            PnlBtn.FlatStyle = FlatStyle.Flat
            PnlBtn.FlatAppearance.BorderSize = 0
            PnlBtn.FlatAppearance.MouseDownBackColor = Color.Transparent
            PnlBtn.FlatAppearance.MouseOverBackColor = Color.Transparent
            PnlBtn.BackgroundImage = PnlBtnImg(0)
            PnlBtn.BackgroundImageLayout = ImageLayout.Zoom
        Catch ex
            If MsgEnable Then MsgBox("SetPnlButtonPro() : ---> " & ex.Message, vbInformation, MsgBxPrgTitleStr)
        End Try
    End Sub 'SetPnlButtonPro

    ''' <summary>
    ''' Rebuilds the LCD picture from the first 512 entries of MBRdRegBuf: 8 pages of 64 words. The
    ''' low byte of each word fills column 2*ix2 and the high byte fills column 2*ix2+1. Bit ibit of
    ''' page iy2 lands on row 63 - 8*iy2 - ibit, so page 0 bit 0 is the bottom row 63 and page 7 bit
    ''' 7 is the top row 0. Set bits become Navy pixels and clear bits stay transparent.
    ''' </summary>
    Private Sub DrawLcdPic()
        Dim ix2, iy2 As Integer
        Dim vLoByte, vHiByte As Byte
        Dim ibit As Integer
        Dim x, y As Integer
        ' The previous bitmap is disposed before it is replaced, so repeated redraws do not pile
        ' up GDI handles.
        If MyLcdBitmap IsNot Nothing Then
            MyLcdBitmap.Dispose()
        End If
        MyLcdBitmap = New Bitmap(128, 64) '128 pix in length and 64 pix in height. 8 pages,every page have 8 rows of pixels
        For iy2 = 0 To 7
            For ix2 = 0 To 63
                ' Word index is page*64 + column word, for example page 2, word 5 reads
                ' MBRdRegBuf(133).
                vLoByte = MBRdRegBuf((iy2 * 64) + ix2) And 255
                vHiByte = (MBRdRegBuf((iy2 * 64) + ix2) >> 8) And 255
                For ibit = 0 To 7
                    x = 63 - 8 * (iy2) - ibit
                    y = 2 * ix2
                    ' CByte(2^ibit) is the single-bit mask 1..128. The And result is non-zero only
                    ' when that bit is set, which VB treats as True.
                    If (vLoByte And CByte((Math.Pow(2, ibit)))) Then
                        ' SetPixel takes (column, row), so the variable named y is the horizontal
                        ' position here and x is the vertical one.
                        MyLcdBitmap.SetPixel(y, x, Color.Navy)
                    End If
                    If (vHiByte And CByte((Math.Pow(2, ibit)))) Then
                        MyLcdBitmap.SetPixel(y + 1, x, Color.Navy)
                    End If
                Next ibit
            Next ix2
        Next iy2
        PctrBx_Lcd.Image = MyLcdBitmap
    End Sub 'DrawLcdPic

    ''' <summary>
    ''' Loads a .prm file into MBRdRegBuf and, when PrmtrsLoadToPrm reports success, pushes it onto
    ''' every configuration page. Unlike ReadFromFileNoScada, success also re-enables
    ''' Write-to-device. Button states saved on entry are restored at the end whether the dialog was
    ''' cancelled or the load failed.
    ''' </summary>
    Private Sub ReadFromFile()
        Dim YncBtnVar, EvtBtnVar As Boolean
        Dim _OpenFileDialog As OpenFileDialog
        Dim _FileInfo As FileInfo
        Btn_RdFrmFile.Enabled = False
        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        Dim RdFrmDevBtnEbl As Boolean = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False
        Dim WrToDevBtnEbl As Boolean = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False
        Dim WrToFileBtnEbl As Boolean = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False
        EvtBtnVar = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False
        YncBtnVar = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False

        _OpenFileDialog = New OpenFileDialog()

        With _OpenFileDialog
            .Title = languageDict("ParametersLoadFromFile")
            .Filter = "Prm File (*.prm)|*.prm"
            .AddExtension = True
            .FilterIndex = 1
            .RestoreDirectory = True
            .InitialDirectory = CnfgPrmPathStr
            ' FileSaveTime is stamped before the dialog opens, even though nothing is written
            ' here.
            FileSaveTime = Now
            If .ShowDialog() = DialogResult.OK Then
                If PrmtrsLoadToPrm(.FileName, MBRdRegBuf) Then
                    ' Page refresh order follows the load: configuration is first taken from the
                    ' loaded buffer and digital I/O initialised, then each page is filled from it.
                    GetDeviceCnfgAllFrmFile()
                    InitCnfgDigIO()
                    SetPageModuleConfig()
                    SetPageGensConfig()
                    SetPageMainsConfig()
                    SetPageEngConfig()
                    SetPageCommConfig()
                    SetPageSyncConfig()
                    MsgBox(languageDict("ReadOK!"), vbInformation, MsgBxPrgTitleStr)
                    DeviceIsWriteable = True
                    ' Overwriting the saved states means the restore block below enables the write
                    ' buttons instead of putting back their earlier states.
                    WrToDevBtnEbl = True
                    WrToFileBtnEbl = True
                End If
                ' The chosen folder is remembered in settings after any OK in the dialog, even
                ' when the load itself failed, so the next dialog opens there.
                _FileInfo = New FileInfo(.FileName)
                CnfgPrmPathStr = _FileInfo.DirectoryName
                My.Settings.CnfgPrmPath = CnfgPrmPathStr
            End If
        End With 'With _OpenFileDialog

        Btn_RdFrmFile.Enabled = True
        Btn_RdFrmDev.Enabled = RdFrmDevBtnEbl
        Btn_WrToDev.Enabled = WrToDevBtnEbl
        Btn_WrToFile.Enabled = WrToFileBtnEbl
        Btn_Scd_Evnt_Read.Enabled = EvtBtnVar
        Btn_Scd_Evnt_Write.Enabled = YncBtnVar
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
    End Sub 'ReadFromFile

    ''' <summary>
    ''' Same load as ReadFromFile, used when no scan connection is active. On success only
    ''' Write-to-file is forced on; Write-to-device gets back whatever state it had on entry.
    ''' </summary>
    Private Sub ReadFromFileNoScada()
        Dim YncBtnVar, EvtBtnVar As Boolean
        Dim _OpenFileDialog As OpenFileDialog
        Dim _FileInfo As FileInfo
        Btn_RdFrmFile.Enabled = False
        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        Dim RdFrmDevBtnEbl As Boolean = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False
        Dim WrToDevBtnEbl As Boolean = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False
        Dim WrToFileBtnEbl As Boolean = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False
        EvtBtnVar = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False
        YncBtnVar = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False

        _OpenFileDialog = New OpenFileDialog()

        With _OpenFileDialog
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
                    MsgBox(languageDict("ReadOK!"), vbInformation, MsgBxPrgTitleStr)
                    DeviceIsWriteable = True
                    WrToFileBtnEbl = True

                End If
                _FileInfo = New FileInfo(.FileName)
                CnfgPrmPathStr = _FileInfo.DirectoryName
                My.Settings.CnfgPrmPath = CnfgPrmPathStr
            End If
        End With 'With _OpenFileDialog

        Btn_RdFrmFile.Enabled = True
        Btn_RdFrmDev.Enabled = RdFrmDevBtnEbl
        Btn_WrToDev.Enabled = WrToDevBtnEbl
        Btn_WrToFile.Enabled = WrToFileBtnEbl
        Btn_Scd_Evnt_Read.Enabled = EvtBtnVar
        Btn_Scd_Evnt_Write.Enabled = YncBtnVar
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
    End Sub 'ReadFromFileNoScada

    ''' <summary>
    ''' While scan mode is active and the device is connected, the load is not run here. Setting
    ''' RequestType 3 and the pending flags instead hands it to the request mechanism; otherwise the
    ''' file is loaded directly.
    ''' </summary>
    Private Sub Btn_RdFrmFile_Click(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) _
                                    Handles Btn_RdFrmFile.Click
        If ScanModeActive And ConnectStatus Then
            RequestType = 3
            RequestPending = True
            FastRqstRspns = True
        Else
            ReadFromFileNoScada()
        End If
    End Sub 'Btn_RdFrmFile_Click

    ''' <summary>
    ''' Reads the whole configuration from the device and refreshes the pages only when
    ''' ReadSequenceSuccesfullyDone is set afterwards. Write-to-device and Write-to-file are
    ''' disabled here and not restored by this method, so they stay off after a read until other
    ''' code enables them.
    ''' </summary>
    Private Sub ReadFromDevice()
        Dim YncBtnVar As Boolean
        Dim EvtBtnVar As Boolean
        AllConfgTbPgEnbDis(False)
        Btn_RdFrmDev.Enabled = False
        Btn_WrToDev.Enabled = False
        Btn_WrToFile.Enabled = False
        Btn_RdFrmFile.Enabled = False
        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        EvtBtnVar = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False
        YncBtnVar = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False

        Try ' Catching Error
            GetDeviceCnfgAll()

            ' On a failed read the pages keep their previous contents and only the status strip
            ' reports the failure.
            If ReadSequenceSuccesfullyDone Then
                InitCnfgDigIO()
                SetPageModuleConfig()
                SetPageGensConfig()
                SetPageMainsConfig()
                SetPageEngConfig()
                SetPageCommConfig()
                ' Connection status is fetched between the comm page and the sync page refresh.
                GetDevConStatus()
                SetPageSyncConfig()
                DeviceIsWriteable = True
            Else
                TlStrp_ReadState.Text = languageDict("ReadPackageFail")
            End If

        Catch ex As Exception
            ' Pages are re-enabled here and again after the Try, so they are enabled on both the
            ' normal and the exception path.
            AllConfgTbPgEnbDis(True)
            If MsgEnable Then MsgBox("ReadFromDevice() : ---> " & ex.Message, vbInformation, MsgBxPrgTitleStr)
        End Try

        Btn_RdFrmDev.Enabled = True
        Btn_RdFrmFile.Enabled = True
        Btn_Scd_Evnt_Read.Enabled = EvtBtnVar
        Btn_Scd_Evnt_Write.Enabled = YncBtnVar
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
        AllConfgTbPgEnbDis(True)
    End Sub 'ReadFromDevice

    ''' <summary>
    ''' Saves the current page settings to a .prm file. Page data is gathered into the write buffer
    ''' and its checksum flag is set before the dialog opens. The Finally block clears the checksum
    ''' flag and restores every button whether the user saves, cancels or an exception occurs.
    ''' </summary>
    Private Sub WriteToFile()
        Dim RdFrmDevBtnEbl, WrToDevBtnEbl, WrToFileBtnEbl, RdFrmFileBtnEbl As Boolean
        Dim YncBtnVar, EvtBtnVar As Boolean

        Try ' Catching Error
            BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
            BtMdTlStrpMnItm.Enabled = False
            WrToDevBtnEbl = Btn_WrToDev.Enabled
            Btn_WrToDev.Enabled = False
            RdFrmDevBtnEbl = Btn_RdFrmDev.Enabled
            Btn_RdFrmDev.Enabled = False
            WrToFileBtnEbl = Btn_WrToFile.Enabled
            Btn_WrToFile.Enabled = False
            RdFrmFileBtnEbl = Btn_RdFrmFile.Enabled
            Btn_RdFrmFile.Enabled = False
            EvtBtnVar = Btn_Scd_Evnt_Read.Enabled
            Btn_Scd_Evnt_Read.Enabled = False
            YncBtnVar = Btn_Scd_Evnt_Write.Enabled
            Btn_Scd_Evnt_Write.Enabled = False


            GetAllPageCnfgData()
            ' SetWrRegBufChckSum(True) is paired with the False call in Finally, so the buffer is
            ' only marked for the duration of the save.
            SetWrRegBufChckSum(True)

            Dim _SaveFileDialog As New SaveFileDialog

            With _SaveFileDialog
                .Title = languageDict("ParametersSaveToFile")
                .AddExtension = True
                .Filter = "Parameters File (*.prm)|*.prm"
                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory = CnfgPrmPathStr
                FileSaveTime = Now
                ' Default name is built from the parameter type as four hex digits, the slave
                ' address as three digits and the stamp time as ddMMyy_HHmmss. For example, type
                ' 0x00A5 and address 7 give Parameters_00A5_ID007_ followed by the date and time
                ' parts.
                .FileName = "Parameters_" & PrmTypInfo(0).ToString("X4") & _
                            "_ID" & String.Format("{0:000}", MBSlvAddrVar) & _
                            "_" & String.Format("{0:ddMMyy}_{1:HHmmss}", FileSaveTime, FileSaveTime)
                If (.ShowDialog = DialogResult.OK) Then
                    Dim VariableHasChanged As Boolean
                    VariableHasChanged = PrmtrsSaveToPrm(.FileName, MBWrRegBuf)
                    ' PrmtrsSaveToPrm's result gates only the success message; the folder is
                    ' remembered either way.
                    If VariableHasChanged Then
                        MsgBox(languageDict("WriteOK"), vbInformation, languageDict("ParametersSaveToFile"))
                    End If
                    Dim _FileInfo As New FileInfo(.FileName)
                    CnfgPrmPathStr = _FileInfo.DirectoryName
                    My.Settings.CnfgPrmPath = CnfgPrmPathStr
                End If
            End With

        Catch ex As Exception
            If MsgEnable Then MsgBox("WriteToFile() : ---> " & ex.Message, vbInformation, MsgBxPrgTitleStr)
        Finally
            SetWrRegBufChckSum(False)

            Btn_WrToDev.Enabled = WrToDevBtnEbl
            Btn_RdFrmDev.Enabled = RdFrmDevBtnEbl
            Btn_RdFrmFile.Enabled = RdFrmFileBtnEbl
            Btn_WrToFile.Enabled = WrToFileBtnEbl
            Btn_Scd_Evnt_Read.Enabled = EvtBtnVar
            Btn_Scd_Evnt_Write.Enabled = YncBtnVar
            BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts

        End Try
    End Sub 'WriteToFile

    ''' <summary>
    ''' Writes the page configuration to the device through a chain of checks, each returning 1 on
    ''' success. The port must be connected and the parameter type must match the device type. The
    ''' device comm configuration must then be read, the password fetched and configuration writing
    ''' unlocked. Only then are the Modbus block sizes adjusted and all registers written. Each
    ''' failed step shows its own message and skips the rest.
    ''' </summary>
    Private Sub WriteToDevice()
        Dim RdFrmDevBtnEbl, WrToDevBtnEbl, WrToFileBtnEbl, RdFrmFileBtnEbl As Boolean
        Dim YncBtnVar, EvtBtnVar As Boolean

        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False

        WrToDevBtnEbl = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False
        RdFrmDevBtnEbl = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False
        WrToFileBtnEbl = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False
        RdFrmFileBtnEbl = Btn_RdFrmFile.Enabled
        Btn_RdFrmFile.Enabled = False
        EvtBtnVar = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False
        YncBtnVar = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False

        AllConfgTbPgEnbDis(False)

        Try ' Catching Error 
            If ConnectStatus Then ' the serial port is open
                ' PrmTypInfo(0) must equal DevTypInfo(0), so parameters of one device type are
                ' never sent to another; a mismatch ends in WriteToDeviceMsg3.
                If PrmTypInfo(0) = DevTypInfo(0) Then
                    Dim ResultInt As Byte = 0

                    ResultInt = GetDevCommCnfg(ConnectType)
                    If ResultInt = 1 Then
                        ' Page data is collected only after the comm configuration read succeeds,
                        ' right before the password steps.
                        GetAllPageCnfgData()
                        ResultInt = GetDevicePassWord()
                        ' If the password fetch does not return 1, the write stops without a
                        ' message box.
                        If ResultInt = 1 Then
                            ResultInt = UnLockDevCnfgWrPassWord()
                            If ResultInt = 1 Then
                                ' Both branches run the same adjust, write and status steps.
                                If isGSMOverScada Then
                                    AdjustMBVars()
                                    TlStrp_ReadState.Text = languageDict("WriteStarted")
                                    ResultInt = MBVariable.Glb_WriteMultiRegister()
                                    ' Resets the progress bar after the multi-register write; the
                                    ' status text then shows WriteDone only when the write
                                    ' returned 1.
                                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                                    TlStrp_ReadState.Text = languageDict(If(ResultInt = 1, "WriteDone", "Pleasechecktheconnection!"))
                                Else
                                    AdjustMBVars()
                                    TlStrp_ReadState.Text = languageDict("WriteStarted")
                                    ResultInt = MBVariable.Glb_WriteMultiRegister()
                                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                                    TlStrp_ReadState.Text = languageDict(If(ResultInt = 1, "WriteDone", "Pleasechecktheconnection!"))
                                End If
                            Else
                                MsgBox(languageDict("WriteToDeviceMsg1"), vbExclamation, MsgBxPrgTitleStr)
                            End If


                        End If
                    Else
                        MsgBox(languageDict("WriteToDeviceMsg2"), vbExclamation, MsgBxPrgTitleStr)
                    End If
                Else
                    MsgBox(languageDict("WriteToDeviceMsg3"), vbExclamation, MsgBxPrgTitleStr)
                End If
            Else
                TlStrpLbl1_DataSts.Text = languageDict("Pleasechecktheconnection!")
            End If

        Catch ex As Exception
            AllConfgTbPgEnbDis(True)
            If MsgEnable Then MsgBox("WriteToDevice() : ---> " & ex.Message, vbInformation, MsgBxPrgTitleStr)
        End Try
        AllConfgTbPgEnbDis(True)

        Btn_WrToDev.Enabled = WrToDevBtnEbl
        Btn_RdFrmDev.Enabled = RdFrmDevBtnEbl
        Btn_WrToFile.Enabled = WrToFileBtnEbl
        Btn_RdFrmFile.Enabled = RdFrmFileBtnEbl
        Btn_Scd_Evnt_Read.Enabled = EvtBtnVar
        Btn_Scd_Evnt_Write.Enabled = YncBtnVar
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
    End Sub 'WriteToDevice

    ''' <summary>
    ''' Chooses the Modbus block layout for writing from the device software version. Versions 13.4
    ''' and above get SetMBVars(128, 64, 32); older versions, and any version string that does not
    ''' parse, such as the DeviceNotFound text, get (128, 64, 30). The progress bar is set to match.
    ''' </summary>
    Private Sub AdjustMBVars()
        Dim _SwVerNmbr As Double = 0
        ' FindDeviceSwVersion itself calls SetMBVars for its own read, so it must run before the
        ' SetMBVars calls below, which overwrite that setup.
        If Double.TryParse(FindDeviceSwVersion, _SwVerNmbr) Then
            If _SwVerNmbr >= 13.4 Then
                MBVariable.SetMBVars(128, 64, 32)
                SetPrgrssBrVal(True, 64, 32, 1, 1)
            Else
                MBVariable.SetMBVars(128, 64, 30)
                SetPrgrssBrVal(True, 64, 30, 1, 1)
            End If
        Else
            MBVariable.SetMBVars(128, 64, 30)
            SetPrgrssBrVal(True, 64, 30, 1, 1)
        End If
    End Sub
    ''' <summary>
    ''' Reads the software version with SetMBVars(10609, 3, 1) and a holding-register read, then
    ''' takes element 2 of MBRdRegBuf. Returns the version as a string, the DeviceNotFound text when
    ''' the read fails or the value cannot be converted, or an empty string on any other exception.
    ''' </summary>
    Public Function FindDeviceSwVersion() As String
        Try

            Dim _TmpStr As String = ""
            Dim _SwVerNmbr As Double
            MBVariable.SetMBVars(10609, 3, 1)
            If (MBVariable.Glb_ReadHoldingRegister() = 1) Then
                Try
                    ' Hex() turns the register into hex digits, which are then read back as a
                    ' decimal number and divided by 10. A register of 0x134 gives "134", which
                    ' becomes 13.4. A value with hex letters, such as 0xA5, fails to convert and
                    ' falls into the inner Catch.
                    _SwVerNmbr = Hex(MBRdRegBuf(2)) / 10
                    _TmpStr = _SwVerNmbr.ToString
                Catch ex As Exception
                    _TmpStr = languageDict("DeviceNotFound")
                End Try
            Else
                _TmpStr = languageDict("DeviceNotFound")
            End If

            Return _TmpStr
        Catch ex As Exception
            If MsgEnable Then MsgBox(" FindDeviceSwVersion()  : ---> " & ex.Message, vbInformation, MsgBxPrgTitleStr)
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Device writes are never run directly from the click. RequestType 4 and the pending flags
    ''' queue the write in every case, unlike Read-from-file, which only queues while scanning.
    ''' </summary>
    Private Sub Btn_WrToDev_Click(ByVal sender As System.Object, _
                                  ByVal e As System.EventArgs) _
                                  Handles Btn_WrToDev.Click
        RequestType = 4
        RequestPending = True
        FastRqstRspns = True
    End Sub 'Btn_WrToDev_Click

    ''' <summary>
    ''' Switching to the config tab opens the last main tab index only when config mode is already
    ''' enabled or CheckPassWord returns True; otherwise the SCADA tab (index 0) is selected
    ''' instead.
    ''' </summary>
    Private Sub TbCntrl1_Main_SelectedIndexChanged(ByVal sender As Object, _
                                                   ByVal e As System.EventArgs) _
                                                   Handles TbCntrl1_Main.SelectedIndexChanged
        Select Case TbCntrl1_Main.SelectedTab.Name
            Case TbPg_ScadaMain.Name
                SlctMainTab(0)
            Case TbPg_ConfigMain.Name
                If CnfgModeEnable Then
                    SlctMainTab(MainTabIx)
                Else
                    Select Case CheckPassWord()
                        Case True
                            SlctMainTab(MainTabIx)
                        Case Else
                            SlctMainTab(0)
                    End Select
                End If
        End Select
    End Sub 'TbCntrl1_Main_SelectedIndexChanged

    ''' <summary>
    ''' Tab index maps directly to the same index among the tree's top-level nodes, so the tree
    ''' needs at least as many root nodes as there are tabs.
    ''' </summary>
    Private Sub TbCntrl_AllViewScd_SelectedIndexChanged(ByVal sender As System.Object, _
                                                        ByVal e As System.EventArgs) _
                                                        Handles TbCntrl_AllViewScd.SelectedIndexChanged
        Dim Indx As Integer
        Indx = TbCntrl_AllViewScd.SelectedIndex
        TrVw_MainScd.SelectedNode = TrVw_MainScd.Nodes(Indx)
        TrVw_MainScd.Select()
    End Sub 'TbCntrl_AllViewScd_SelectedIndexChanged

    ''' <summary>
    ''' Guarded by AllEvntEnb so programmatic tab changes made while events are off do not move the
    ''' tree. Each device-config tab selects the matching child 0..7 of root node 0. A tab not
    ''' listed leaves the selection unchanged but still focuses the tree.
    ''' </summary>
    Private Sub TbCntrl_DevCnfg_SelectedIndexChanged(ByVal sender As System.Object, _
                                                     ByVal e As System.EventArgs) _
                                                     Handles TbCntrl_DevCnfg.SelectedIndexChanged
        If AllEvntEnb Then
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
            TrVw_MainConfig.Select()
        End If
    End Sub 'TbCntrl_DevCnfg_SelectedIndexChanged

    ''' <summary>
    ''' Same mapping as the device-config handler, but for root node 1: the ten genset tabs select
    ''' children 0..9 in the order listed.
    ''' </summary>
    Private Sub TbCntrl_GensCnfg_SelectedIndexChanged(ByVal sender As System.Object, _
                                                      ByVal e As System.EventArgs) _
                                                      Handles TbCntrl_GensCnfg.SelectedIndexChanged
        If AllEvntEnb Then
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
    End Sub 'TbCntrl_GensCnfg_SelectedIndexChanged
End Class 'MainFrm_D700MK2
End Namespace
