' Connects the front-panel buttons, the LCD preview and the parameter read/write actions of the
' main form to the shared Modbus register buffers and configuration pages. Loading a .prm file or
' reading the device fills MBRdRegBuf, and the SetPage*Config calls then fill the pages from it.
' Saving to a file or writing to the device goes the other way: GetAllPageCnfgData collects the
' page values before MBWrRegBuf is saved or sent. Each action first records which buttons were
' enabled and disables them, so no second action can start while one is running, then restores
' them at the end. Some buttons only queue a request through RequestType, RequestPending and
' FastRqstRspns instead of doing the work directly.
Imports System.IO
Imports System.IO.Ports
Imports System.Math
Namespace D9001D
Partial Public Class MainFrm_D500MK2
    Inherits System.Windows.Forms.Form


#Region " LCD & Pnl Button init "

    ''' <summary>
    ''' Gives each panel button the first frame of its image array from a new DevBtnImg and shows
    ''' the first single-line image on the main page. Any exception is caught, and the message box
    ''' is behind a constant False, so a failure leaves the buttons without images and shows
    ''' nothing.
    ''' </summary>
    Private Sub InitPnlButton()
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

            'Page_Main
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(0)
            PctrBx_SnglLine.BackgroundImageLayout = ImageLayout.Zoom
        Catch ex As Exception
            If False Then MsgBox("InitPnlButton() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub
    ''' <summary>
    ''' Makes the button a flat, borderless image holder. The transparent hover and pressed colours
    ''' keep the bitmap as the only thing drawn. Index 0 of PnlBtnImg is taken as the resting image,
    ''' so the array must have at least one element.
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
            If False Then MsgBox("SetPnlButtonPro() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds a 128x64 picture of the device LCD from the first 512 entries of MBRdRegBuf (8
    ''' pages x 64 registers). Each register describes two adjacent pixel columns: the low byte
    ''' gives the even x and the high byte gives the next odd x. Bit n of page p goes to y = 63 - 8p
    ''' - n, so page 0 bit 0 is the bottom line and page 7 bit 7 is the top line.
    ''' </summary>
    Private Sub DrawLcdPic()
        Dim MyRow As Integer
        Dim MyColumn As Integer
        Dim MyPix As Integer
        Dim MyLowByte As Byte
        Dim MyHighByte As Byte
        Dim I As Integer
        Dim J As Integer
        ' The previous bitmap is disposed before a new one is allocated, so repeated redraws do
        ' not pile up GDI handles.
        If Not MyLcdBitmap Is Nothing Then MyLcdBitmap.Dispose()
        MyLcdBitmap = New System.Drawing.Bitmap(128, 64)
        For MyRow = 0 To 7
            For MyColumn = 0 To 63
                ' Example: index 65 is page 1, column 1. If it holds &H0180, the low byte &H80
                ' sets bit 7 at x=2, y=63-8-7=48, and the high byte &H01 sets bit 0 at x=3, y=55.
                MyLowByte = CByte(MBRdRegBuf(MyRow * 64 + MyColumn) And &HFF)
                MyHighByte = CByte(((MBRdRegBuf(MyRow * 64 + MyColumn) >> 8) And &HFF))
                ' 2 ^ MyPix yields a Double from 1 to 128, which CByte turns into the single-bit
                ' mask. Clear bits are skipped, so those pixels keep the new bitmap's initial
                ' colour.
                For MyPix = 0 To 7
                    I = 63 - 8 * MyRow - MyPix
                    J = 2 * MyColumn
                    If CBool(MyLowByte And CByte(2 ^ MyPix)) = True Then MyLcdBitmap.SetPixel(J, I, Color.Navy)
                    If CBool(MyHighByte And CByte(2 ^ MyPix)) = True Then MyLcdBitmap.SetPixel(J + 1, I, Color.Navy)
                Next
            Next
        Next
        PctrBx_Lcd.Image = MyLcdBitmap
    End Sub

#End Region

#Region " Read Config From File "

    ''' <summary>
    ''' Loads a .prm file into MBRdRegBuf and repopulates every configuration page from it. After a
    ''' successful load, both Write to Device and Write to File are enabled. Read from File is
    ''' always re-enabled at the end, whatever the outcome.
    ''' </summary>
    Private Sub ReadFromFile()

        Btn_RdFrmFile.Enabled = False   'Stop functioning another time
        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled : BtMdTlStrpMnItm.Enabled = False

        Dim RdeFrmDevSts As Boolean = Btn_RdFrmDev.Enabled : Btn_RdFrmDev.Enabled = False
        Dim WrToDevSts As Boolean = Btn_WrToDev.Enabled : Btn_WrToDev.Enabled = False
        Dim WrToFileSts As Boolean = Btn_WrToFile.Enabled : Btn_WrToFile.Enabled = False
        Dim ScdEvntRdeSts As Boolean = Btn_Scd_Evnt_Read.Enabled : Btn_Scd_Evnt_Read.Enabled = False
        Dim ScdEvntWrSts As Boolean = Btn_Scd_Evnt_Write.Enabled : Btn_Scd_Evnt_Write.Enabled = False

        Dim OpnPrmFlDlg As New OpenFileDialog
        With OpnPrmFlDlg
            .Title = languageDict("ParametersLoadFromFile")
            .Filter = "Prm File (*.prm)|*.prm"
            .AddExtension = True
            .FilterIndex = 1
            .RestoreDirectory = True
            .InitialDirectory = CnfgPrmPathStr
            ' FileSaveTime is a shared field. WriteToFile also uses it to build its default file
            ' name.
            FileSaveTime = Now
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then

                ' The page setters below run only when PrmtrsLoadToPrm reports success. On failure
                ' the pages keep their previous contents, and the saved button states are restored
                ' unchanged.
                Dim ReadFromFlieStatus As Boolean = PrmtrsLoadToPrm(.FileName, MBRdRegBuf)
                If ReadFromFlieStatus Then
                    GetDeviceCnfgAllFrmFile()
                    InitCnfgDigIO()
                    SetPageModuleConfig()
                    SetPageGensConfig()
                    SetPageMainsConfig()
                    SetPageEngConfig()
                    SetPageCommConfig()
                    SetPageSyncConfig()
                    MsgBox(languageDict("ReadOK!"), MsgBoxStyle.Information, MsgBxPrgTitleStr)
                    DeviceIsWriteable = True
                    WrToDevSts = True
                    WrToFileSts = True
                    ' If the file's type word is one of these three codes, it is replaced by the
                    ' connected device's type. This lets the equality check in WriteToDevice pass
                    ' for those files. Any other type code is kept, and WriteToDevice will then
                    ' refuse the write.
                    ReadFromFlieStatus = (PrmTypInfo(0) = &HD509 Or PrmTypInfo(0) = &HD510 Or PrmTypInfo(0) = &HD50A)
                    If ReadFromFlieStatus Then PrmTypInfo(0) = DevTypInfo(0)
                End If

                ' The chosen folder is remembered even if loading failed, so the next dialog opens
                ' there.
                Dim CurFlNam As New IO.FileInfo(.FileName)
                CnfgPrmPathStr = CurFlNam.DirectoryName
                My.Settings.CnfgPrmPath = CnfgPrmPathStr
            End If
        End With

        Btn_RdFrmFile.Enabled = True
        Btn_RdFrmDev.Enabled = RdeFrmDevSts
        Btn_WrToDev.Enabled = WrToDevSts
        Btn_WrToFile.Enabled = WrToFileSts
        Btn_Scd_Evnt_Read.Enabled = ScdEvntRdeSts
        Btn_Scd_Evnt_Write.Enabled = ScdEvntWrSts
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts

    End Sub
    ''' <summary>
    ''' Runs the same sequence as ReadFromFile, except that Write to Device is not enabled after a
    ''' successful load. That button returns to whatever state it had before the dialog opened.
    ''' </summary>
    Private Sub ReadFromFileNoScada()

        Btn_RdFrmFile.Enabled = False   'Stop functioning another time
        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled : BtMdTlStrpMnItm.Enabled = False

        Dim RdeFrmDevSts As Boolean = Btn_RdFrmDev.Enabled : Btn_RdFrmDev.Enabled = False
        Dim WrToDevSts As Boolean = Btn_WrToDev.Enabled : Btn_WrToDev.Enabled = False
        Dim WrToFileSts As Boolean = Btn_WrToFile.Enabled : Btn_WrToFile.Enabled = False
        Dim ScdEvntRdeSts As Boolean = Btn_Scd_Evnt_Read.Enabled : Btn_Scd_Evnt_Read.Enabled = False
        Dim ScdEvntWrSts As Boolean = Btn_Scd_Evnt_Write.Enabled : Btn_Scd_Evnt_Write.Enabled = False

        Dim OpnPrmFlDlg As New OpenFileDialog
        With OpnPrmFlDlg
            .Title = languageDict("ParametersLoadFromFile")
            .Filter = "Prm File (*.prm)|*.prm"
            .AddExtension = True
            .FilterIndex = 1
            .RestoreDirectory = True
            .InitialDirectory = CnfgPrmPathStr
            FileSaveTime = Now
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then

                Dim ReadFromFlieStatus As Boolean = PrmtrsLoadToPrm(.FileName, MBRdRegBuf)
                If ReadFromFlieStatus Then
                    GetDeviceCnfgAllFrmFile()
                    InitCnfgDigIO()
                    SetPageModuleConfig()
                    SetPageGensConfig()
                    SetPageMainsConfig()
                    SetPageEngConfig()
                    SetPageCommConfig()
                    SetPageSyncConfig()
                    MsgBox(languageDict("ReadOK!"), MsgBoxStyle.Information, MsgBxPrgTitleStr)
                    DeviceIsWriteable = True
                    WrToFileSts = True
                    ReadFromFlieStatus = (PrmTypInfo(0) = &HD509 Or PrmTypInfo(0) = &HD510 Or PrmTypInfo(0) = &HD50A)
                    If ReadFromFlieStatus Then PrmTypInfo(0) = DevTypInfo(0)
                End If
                Dim CurFlNam As New IO.FileInfo(.FileName)
                CnfgPrmPathStr = CurFlNam.DirectoryName
                My.Settings.CnfgPrmPath = CnfgPrmPathStr
            End If
        End With
        Btn_RdFrmFile.Enabled = True
        Btn_RdFrmDev.Enabled = RdeFrmDevSts
        Btn_WrToDev.Enabled = WrToDevSts
        Btn_WrToFile.Enabled = WrToFileSts
        Btn_Scd_Evnt_Read.Enabled = ScdEvntRdeSts
        Btn_Scd_Evnt_Write.Enabled = ScdEvntWrSts
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts

    End Sub
    Private Sub Btn_RdFrmFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_RdFrmFile.Click

        ' While scanning over a live connection, the click does not open the dialog itself. It
        ' sets request type 3 and leaves the work to the code that polls RequestPending.
        If ScanModeActive And ConnectStatus Then
            RequestType = 3
            RequestPending = True
            FastRqstRspns = True
        Else

            ReadFromFileNoScada()
        End If

    End Sub

#End Region

#Region " Read Config From Device "

    ''' <summary>
    ''' Reads the whole configuration from the connected device and, if the read sequence succeeded,
    ''' refreshes the pages. Write to Device and Write to File are disabled here and are not
    ''' re-enabled by this method. Only the read buttons and the saved SCADA event button states are
    ''' restored.
    ''' </summary>
    Private Sub ReadFromDevice()

        AllConfgTbPgEnbDis(False)

        Btn_RdFrmDev.Enabled = False
        Btn_WrToDev.Enabled = False
        Btn_WrToFile.Enabled = False
        Btn_RdFrmFile.Enabled = False
        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled : BtMdTlStrpMnItm.Enabled = False

        Dim ScdEvntRdeSts As Boolean = Btn_Scd_Evnt_Read.Enabled : Btn_Scd_Evnt_Read.Enabled = False
        Dim ScdEvntWrSts As Boolean = Btn_Scd_Evnt_Write.Enabled : Btn_Scd_Evnt_Write.Enabled = False

        Try
            ' GetDeviceCnfgAll reports its outcome through ReadSequenceSuccesfullyDone, not
            ' through a return value, so that flag must be checked right after it.
            GetDeviceCnfgAll()

            If ReadSequenceSuccesfullyDone Then
                InitCnfgDigIO()
                SetPageModuleConfig()
                SetPageGensConfig()
                SetPageMainsConfig()
                SetPageEngConfig()
                SetPageCommConfig()
                ' GetDevConStatus is called between the communication page and the sync page, so
                ' SetPageSyncConfig runs after the connection status has been refreshed.
                GetDevConStatus()

                SetPageSyncConfig()
                DeviceIsWriteable = True
            Else

                TlStrp_ReadState.Text = languageDict("ReadPackageFail")
            End If
        Catch Ex As Exception
            AllConfgTbPgEnbDis(True)
            TlStrp_ReadState.Text = languageDict("ReadPackageFail")
            If False Then MsgBox("ReadFromDevice() : ---> " & Ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

        Btn_RdFrmDev.Enabled = True
        Btn_RdFrmFile.Enabled = True
        Btn_Scd_Evnt_Read.Enabled = ScdEvntRdeSts
        Btn_Scd_Evnt_Write.Enabled = ScdEvntWrSts

        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
        AllConfgTbPgEnbDis(True)
    End Sub

#End Region

#Region " Write Config To File "

    ''' <summary>
    ''' Collects the page values, adds the checksum to MBWrRegBuf, asks where to save and writes the
    ''' buffer to a .prm file. Finally restores every button to the state it had on entry, even if
    ''' an exception occurred.
    ''' </summary>
    Private Sub WriteToFile()
        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled : BtMdTlStrpMnItm.Enabled = False

        Dim WrToDevSts As Boolean = Btn_WrToDev.Enabled : Btn_WrToDev.Enabled = False
        Dim RdeFrmDevSts As Boolean = Btn_RdFrmDev.Enabled : Btn_RdFrmDev.Enabled = False
        Dim WrToFileSts As Boolean = Btn_WrToFile.Enabled : Btn_WrToFile.Enabled = False
        Dim RdeFrmFileSts As Boolean = Btn_RdFrmFile.Enabled : Btn_RdFrmFile.Enabled = False
        Dim ScdEvntRdeSts As Boolean = Btn_Scd_Evnt_Read.Enabled : Btn_Scd_Evnt_Read.Enabled = False
        Dim ScdEvntWrSts As Boolean = Btn_Scd_Evnt_Write.Enabled : Btn_Scd_Evnt_Write.Enabled = False

        Try
            GetAllPageCnfgData()
            ' The checksum is set with True before saving and cleared with False afterwards, on
            ' both the normal path and the exception path. This keeps MBWrRegBuf in its usual
            ' state for later writes.
            SetWrRegBufChckSum(True)

            Dim SavePrmFlDlg As New SaveFileDialog
            With SavePrmFlDlg
                .Title = languageDict("ParametersSaveToFile")
                .AddExtension = True
                .Filter = "Parameters File (*.prm)|*.prm"
                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory = CnfgPrmPathStr
                FileSaveTime = Now
                ' The default name is built from the type word as four hex digits, the slave
                ' address padded to three digits and the save time as ddMMyy_HHmmss. For example,
                ' type 255 and address 7 give "Parameters_00FF_ID007_" followed by the time.
                .FileName = ("Parameters_" + PrmTypInfo(0).ToString("X4") + "_ID" + String.Format("{0:000}", MBSlvAddrVar) + "_" + String.Format("{0:ddMMyy}_{1:HHmmss}", FileSaveTime, FileSaveTime))
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    Dim WriteToFileStatus As Boolean = PrmtrsSaveToPrm(.FileName, MBWrRegBuf)
                    If WriteToFileStatus Then
                        MsgBox(languageDict("WriteOK"), MsgBoxStyle.Information, languageDict("ParametersSaveToFile"))
                    End If
                    Dim CurFlNam As New IO.FileInfo(.FileName)
                    CnfgPrmPathStr = CurFlNam.DirectoryName
                    My.Settings.CnfgPrmPath = CnfgPrmPathStr
                End If
            End With

            SetWrRegBufChckSum(False)

        Catch Ex As Exception
            SetWrRegBufChckSum(False)
            MsgBox("WriteToFile() : ---> " & Ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        Finally
            Btn_WrToDev.Enabled = WrToDevSts
            Btn_RdFrmDev.Enabled = RdeFrmDevSts
            Btn_RdFrmFile.Enabled = RdeFrmFileSts
            Btn_WrToFile.Enabled = WrToFileSts
            Btn_Scd_Evnt_Read.Enabled = ScdEvntRdeSts
            Btn_Scd_Evnt_Write.Enabled = ScdEvntWrSts
            BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
        End Try

    End Sub

#End Region

#Region " Write Config To Device "

    ''' <summary>
    ''' Writes the page values to the device only after passing a chain of checks: connected,
    ''' parameter type equal to device type, communication config read, password read, and
    ''' configuration unlocked. Each check in this chain needs a return value of 1. A failed
    ''' password read ends the sequence with no message. The other failures show their own message,
    ''' or a status text when the device is not connected.
    ''' </summary>
    Private Sub WriteToDevice()

        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled : BtMdTlStrpMnItm.Enabled = False

        Dim WrToDevSts As Boolean = Btn_WrToDev.Enabled : Btn_WrToDev.Enabled = False
        Dim RdeFrmDevSts As Boolean = Btn_RdFrmDev.Enabled : Btn_RdFrmDev.Enabled = False
        Dim WrToFileSts As Boolean = Btn_WrToFile.Enabled : Btn_WrToFile.Enabled = False
        Dim RdeFrmFileSts As Boolean = Btn_RdFrmFile.Enabled : Btn_RdFrmFile.Enabled = False

        Dim ScdEvntRdeSts As Boolean = Btn_Scd_Evnt_Read.Enabled : Btn_Scd_Evnt_Read.Enabled = False
        Dim ScdEvntWrSts As Boolean = Btn_Scd_Evnt_Write.Enabled : Btn_Scd_Evnt_Write.Enabled = False

        AllConfgTbPgEnbDis(False)

        Try
            If ConnectStatus Then
                If PrmTypInfo(0) = DevTypInfo(0) Then
                    Dim RetVal As Byte = 0
                    ' Each step returns 1 for success. Any other value stops the chain at that
                    ' level.
                    RetVal = GetDevCommCnfg(ConnectType)    'For now Communication configuration are same as command config
                    If RetVal = 1 Then
                        GetAllPageCnfgData()                                        'Get DataGrid Value
                        RetVal = GetDevicePassWord()
                        If RetVal = 1 Then
                            RetVal = UnLockDevCnfgWrPassWord()
                            If RetVal = 1 Then
                                ' Both branches run the same steps: size the transfer, write all
                                ' registers, then reset the progress bar.
                                If isGSMOverScada Then
                                    ' AdjustMBVars must run right before the write. Reading the
                                    ' software version changes the shared Modbus address
                                    ' variables, and AdjustMBVars then sets them again for the
                                    ' block write.
                                    AdjustMBVars()
                                    TlStrp_ReadState.Text = languageDict("WriteStarted")
                                    RetVal = Glb_WriteMultiRegister()
                                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                                    TlStrp_ReadState.Text = languageDict(If(RetVal = 1, "WriteDone", "Pleasechecktheconnection!"))
                                Else
                                    AdjustMBVars()
                                    TlStrp_ReadState.Text = languageDict("WriteStarted")
                                    RetVal = Glb_WriteMultiRegister()
                                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                                    TlStrp_ReadState.Text = languageDict(If(RetVal = 1, "WriteDone", "Pleasechecktheconnection!"))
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
        Catch Ex As Exception
            ' The configuration pages are re-enabled on the exception path and again right after
            ' the Try. The buttons are restored only after it.
            AllConfgTbPgEnbDis(True)
            If False Then MsgBox("WriteToDevice() : ---> " & Ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
        AllConfgTbPgEnbDis(True)

        Btn_WrToDev.Enabled = WrToDevSts
        Btn_RdFrmDev.Enabled = RdeFrmDevSts
        Btn_WrToFile.Enabled = WrToFileSts
        Btn_RdFrmFile.Enabled = RdeFrmFileSts
        Btn_Scd_Evnt_Read.Enabled = ScdEvntRdeSts
        Btn_Scd_Evnt_Write.Enabled = ScdEvntWrSts
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts

    End Sub
    ''' <summary>
    ''' Chooses the write window from the device software version. A version of 13.4 or higher uses
    ''' 32 as the last argument. A lower version, or text that is not a number such as a "not found"
    ''' message, uses 30. The same number is passed to the progress bar so its scale matches the
    ''' transfer.
    ''' </summary>
    Private Sub AdjustMBVars()
        Dim SwVerStrUCDbl As Double = 0
        ' FindDeviceSwVersion itself calls SetMBVars, so the call here must come first and the
        ' SetMBVars below must come after it.
        If Double.TryParse(FindDeviceSwVersion(), SwVerStrUCDbl) Then
            If SwVerStrUCDbl >= 13.4 Then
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

#End Region

#Region " FindDeviceSwVersions "

    ''' <summary>
    ''' Reads three holding registers starting at 10609 and builds the version from the third one.
    ''' The register's hex digits are read as a decimal number and divided by 10, so &amp;H134 gives
    ''' "134", then 134, then "13.4". A read that does not return 1, or a hex value containing A-F
    ''' that CDbl cannot parse, gives the localized "DeviceNotFound" text. Other exceptions give an
    ''' empty string.
    ''' </summary>
    Public Function FindDeviceSwVersion() As String

        Try
            FindDeviceSwVersion = ""
            MBVariable.SetMBVars(10609, 3, 1)
            If MBVariable.Glb_ReadHoldingRegister() = 1 Then
                Try
                    Dim d As Double = CDbl(Hex(MBVariable.MBRdRegBuf(2))) / 10
                    FindDeviceSwVersion = d.ToString
                Catch ex As Exception
                    FindDeviceSwVersion = languageDict("DeviceNotFound")
                End Try
            Else
                FindDeviceSwVersion = languageDict("DeviceNotFound")
            End If
        Catch ex As Exception
            If False Then MsgBox(" FindDeviceSwVersion()  : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            FindDeviceSwVersion = ""
        End Try

    End Function

#End Region

#Region " Input Events "
    ''' <summary>
    ''' Write All parameteres In Config Structure to Device 
    ''' </summary>
    Private Sub Btn_WrToDev_Click(sender As System.Object, e As System.EventArgs) Handles Btn_WrToDev.Click
        ' Writing is not started directly. Request type 4 is queued for the code that polls
        ' RequestPending.
        RequestType = 4
        RequestPending = True
        FastRqstRspns = True
    End Sub
    ''' <summary>
    ''' Going to the SCADA tab selects main tab 0. Going to the configuration tab restores MainTabIx
    ''' at once in configuration mode; otherwise a successful password check is required, and a
    ''' failed one falls back to tab 0.
    ''' </summary>
    Private Sub TbCntrl1_Main_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles TbCntrl1_Main.SelectedIndexChanged
        Select Case TbCntrl1_Main.SelectedTab.Name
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

    ''' <summary>
    ''' Keeps the SCADA tree in step with the tabs. Tab index i selects root node i, so the tree
    ''' must have one root node per tab, in the same order.
    ''' </summary>
    Private Sub TbCntrl_AllViewScd_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles TbCntrl_AllViewScd.SelectedIndexChanged
        Dim tmp As Integer = TbCntrl_AllViewScd.SelectedIndex
        TrVw_MainScd.SelectedNode = TrVw_MainScd.Nodes(tmp)
        TrVw_MainScd.Select()
    End Sub
    ''' <summary>
    ''' Only while AllEvntEnb is set, each device configuration tab selects the matching child of
    ''' the first root node in TrVw_MainConfig. A tab not listed leaves the selection as it was, but
    ''' the tree still gets focus.
    ''' </summary>
    Private Sub TbCntrl_DevCnfg_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles TbCntrl_DevCnfg.SelectedIndexChanged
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
                Case TbPg_DevCnfgRmtBattery.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(6)
                Case TbPg_DevCnfgTime.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(7)
                Case TbPg_DevCnfgDataLog.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(8)
            End Select
            TrVw_MainConfig.Select()
        End If
    End Sub
    ''' <summary>
    ''' Does the same as the device tab handler, but for generator tabs under the second root node,
    ''' children 0 to 9. The tree order must match the order of the cases.
    ''' </summary>
    Private Sub TbCntrl_GensCnfg_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles TbCntrl_GensCnfg.SelectedIndexChanged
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
    End Sub


#End Region

End Class
End Namespace
