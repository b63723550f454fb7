' Handles the main form's control-panel button images, draws the device LCD snapshot, and runs the
' configuration tab's read and write flows between the screens, .prm files and the connected
' device. The read and write routines share a pattern: each records the Enabled state of the
' read/write buttons and the tool-strip item, disables them while working, then restores them.
' Data comes in through MBRdRegBuf and goes out through MBWrRegBuf, and the last folder used in a
' file dialog is kept in CnfgPrmPathStr and My.Settings. When scan mode is active, the read-file
' and write-device click handlers only set request flags instead of doing the work directly.
Imports System.IO
Imports System.IO.Ports


Imports DT_Logo

Imports System.Net.Sockets
Imports System.Drawing.Printing
Imports D9001D.DK_MultiControls
Imports System.ComponentModel.LicenseProvider
Imports System.Security.Cryptography
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing

Namespace D9001D
Partial Public Class MainFrm_D545
    Inherits System.Windows.Forms.Form

    '++++++++++++++++++ Control Panel Buttons Initialization (Start) +++++++++++++++++

    Private Sub InitPnlButton()
        ' Builds one DevBtnImg image set and gives each control-panel button the first image of
        ' its own array. Any exception is caught, so a missing image leaves the remaining buttons
        ' without their images instead of stopping form start-up.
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

            ' The single-line picture box also uses only the first image of its array.
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(0)
            PctrBx_SnglLine.BackgroundImageLayout = ImageLayout.Zoom
        Catch ex As Exception
            If 1 = 0 Then MsgBox("InitPnlButton() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Turns a plain button into an image-only button. It clears the text, removes the border and
    ''' makes the pressed and hover colours transparent, so only the background image shows. Element
    ''' 0 of the passed array becomes the image, so an empty array raises an exception, which is
    ''' caught here.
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
            If 1 = 0 Then MsgBox("SetPnlButtonPro() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    '++++++++++++++++++ Control Panel Buttons Initialization (Finish) +++++++++++++++++

    '+++++++++++++++++++ LCD Picture Handring (Start) +++++++++++++++++++++++++++++++++

    Private Sub DrawLcdPic()
        ' Builds a 128x64 monochrome image from the first 512 words of MBRdRegBuf: 8 bands of 8
        ' pixel rows, each band holding 64 words. The low byte of each word fills the even column
        ' 2*ColorDif and the high byte fills the odd column 2*ColorDif+1. Bit k of a byte in band
        ' RowDif lands on y = 63 - 8*RowDif - k, so band 0 is at the bottom and bit 0 is the
        ' lowest pixel of its band.
        Dim PcxIx As Integer
        Dim BtPtrnLoIx As Integer
        Dim BtPtrnHiIx As Integer
        Dim BtPtrnLo As Byte
        Dim BtPtrnHi As Byte
        Dim ColorDif As Integer
        Dim RowDif As Integer

        ' Frees the previous bitmap before it is replaced, so repeated redraws do not pile up GDI
        ' handles.
        If Not MyLcdBitmap Is Nothing Then
            MyLcdBitmap.Dispose()
        End If

        MyLcdBitmap = New Bitmap(128, 64)
        For RowDif = 0 To 7
            For ColorDif = 0 To 63
                ' Example: word &H0180 at RowDif 0, ColorDif 5 gives low byte &H80 and high byte
                ' &H01. Bit 7 of the low byte lights (10, 56) and bit 0 of the high byte lights
                ' (11, 63).
                BtPtrnLo = MBRdRegBuf(RowDif * 64 + ColorDif) And 255
                BtPtrnHi = (MBRdRegBuf(RowDif * 64 + ColorDif) >> 8) And 255
                For BtPtrnHiIx = 0 To 7
                    ' With RowDif 7 and bit 7 this reaches y = 0, and with RowDif 0 and bit 0 it
                    ' reaches y = 63, so the index always stays inside the 64-pixel height.
                    PcxIx = ((63 - (8 * RowDif))) - (BtPtrnHiIx)

                    BtPtrnLoIx = 2 * ColorDif
                    ' CByte(2 ^ k) is at most 128 for k = 7, so it fits in a Byte. Only set pixels
                    ' are drawn, and the others stay transparent.
                    If (BtPtrnLo And CByte(2 ^ BtPtrnHiIx)) Then
                        MyLcdBitmap.SetPixel(BtPtrnLoIx, PcxIx, Color.Navy)
                    End If
                    If (BtPtrnHi And CByte(2 ^ BtPtrnHiIx)) Then
                        MyLcdBitmap.SetPixel(BtPtrnLoIx + 1, PcxIx, Color.Navy)
                    End If

                Next
            Next
        Next

        PctrBx_Lcd.Image = MyLcdBitmap

    End Sub

    '+++++++++++++++++++ LCD Picture Handring (Finish) +++++++++++++++++++++++++++++++++

    '++++++++++++++++++++++++++++++ Config Tab Configuration Handling (Start) +++++++++++++++++++++++++++++++++
    Private Sub ReadFromFile()
        ' Loads a .prm file into MBRdRegBuf and refreshes every configuration page from it. The
        ' buttons are disabled during the dialog so the user cannot start another transfer.
        Dim MyOpenFileDialog As OpenFileDialog
        Dim OpenDialogInfo As FileInfo
        Dim Btn_RdDevSts As Boolean
        Dim Btn_WrDevSts As Boolean
        Dim Btn_WrFileSts As Boolean
        Dim Btn_SavEvntRds As Boolean
        Dim Btn_SavEvntWrts As Boolean

        Btn_RdFrmFile.Enabled = False
        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        Btn_RdDevSts = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False
        Btn_WrDevSts = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False
        Btn_WrFileSts = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False

        Btn_SavEvntRds = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False
        Btn_SavEvntWrts = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False

        MyOpenFileDialog = New OpenFileDialog
        With MyOpenFileDialog
            .Title = languageDict("ParametersLoadFromFile")
            .Filter = "Prm File (*.prm)|*.prm"
            .AddExtension = True
            .FilterIndex = 1
            .RestoreDirectory = True
            .InitialDirectory = CnfgPrmPathStr
            FileSaveTime = Now

            ' The pages are refreshed only when the dialog returns OK and PrmtrsLoadToPrm reports
            ' success. On success the write buttons are turned on, because a loaded parameter set
            ' can be written.
            If (.ShowDialog() = DialogResult.OK) Then
                If PrmtrsLoadToPrm(.FileName, MBRdRegBuf) = True Then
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
                    Btn_WrDevSts = True
                    Btn_WrFileSts = True
                End If

                ' The folder is remembered whenever OK was pressed, even if the load failed, so
                ' the next dialog opens in the same place.
                OpenDialogInfo = New FileInfo(.FileName)
                CnfgPrmPathStr = OpenDialogInfo.DirectoryName
                My.Settings.CnfgPrmPath = CnfgPrmPathStr
            End If

        End With

        ' The read-from-file button is always re-enabled. The other buttons get back their saved
        ' states, or the states changed above after a successful load.
        Btn_RdFrmFile.Enabled = True
        Btn_RdFrmDev.Enabled = Btn_RdDevSts
        Btn_WrToDev.Enabled = Btn_WrDevSts
        Btn_WrToFile.Enabled = Btn_WrFileSts
        Btn_Scd_Evnt_Read.Enabled = Btn_SavEvntRds
        Btn_Scd_Evnt_Write.Enabled = Btn_SavEvntWrts

        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
    End Sub
    ''' <summary>
    ''' Runs the same steps as ReadFromFile. The one difference is that a successful load turns on
    ''' only the write-to-file button, and Btn_WrToDev gets back the state it had before the call.
    ''' </summary>
    Private Sub ReadFromFileNoScada()
        Dim MyOpenFileDialog As OpenFileDialog
        Dim OpenDialogInfo As FileInfo
        Dim Btn_RdDevSts As Boolean
        Dim Btn_WrDevSts As Boolean
        Dim Btn_WrFileSts As Boolean
        Dim Btn_SavEvntRds As Boolean
        Dim Btn_SavEvntWrts As Boolean

        Btn_RdFrmFile.Enabled = False
        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        Btn_RdDevSts = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False
        Btn_WrDevSts = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False
        Btn_WrFileSts = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False

        Btn_SavEvntRds = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False
        Btn_SavEvntWrts = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False

        MyOpenFileDialog = New OpenFileDialog
        With MyOpenFileDialog
            .Title = languageDict("ParametersLoadFromFile")
            .Filter = "Prm File (*.prm)|*.prm"
            .AddExtension = True
            .FilterIndex = 1
            .RestoreDirectory = True
            .InitialDirectory = CnfgPrmPathStr
            FileSaveTime = Now

            If (.ShowDialog() = DialogResult.OK) Then
                If PrmtrsLoadToPrm(.FileName, MBRdRegBuf) = True Then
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
                    Btn_WrFileSts = True
                End If

                OpenDialogInfo = New FileInfo(.FileName)
                CnfgPrmPathStr = OpenDialogInfo.DirectoryName
                My.Settings.CnfgPrmPath = CnfgPrmPathStr
            End If

        End With

        Btn_RdFrmFile.Enabled = True
        Btn_RdFrmDev.Enabled = Btn_RdDevSts
        Btn_WrToDev.Enabled = Btn_WrDevSts
        Btn_WrToFile.Enabled = Btn_WrFileSts
        Btn_Scd_Evnt_Read.Enabled = Btn_SavEvntRds
        Btn_Scd_Evnt_Write.Enabled = Btn_SavEvntWrts

        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
    End Sub
    ''' <summary>
    ''' With scan mode on and a connection up, the read is only queued through RequestType,
    ''' RequestPending and FastRqstRspns, so it happens when those flags are handled. Without both
    ''' conditions the file is loaded at once.
    ''' </summary>
    Private Sub Btn_RdFrmFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_RdFrmFile.Click
        If ScanModeActive = True And ConnectStatus = True Then
            RequestType = RqstType.ReadFile
            RequestPending = True
            FastRqstRspns = True
        Else
            ReadFromFileNoScada()
        End If

    End Sub
    ''' <summary>
    ''' Reads the whole configuration from the device and fills every configuration page from it.
    ''' All config tab pages are disabled for the duration of the read.
    ''' </summary>
    Private Sub ReadFromDevice()
        Dim Btn_SavEvntRds As Boolean
        Dim Btn_SavEvntWrts As Boolean

        AllConfgTbPgEnbDis(False)

        Btn_RdFrmDev.Enabled = False
        Btn_WrToDev.Enabled = False
        Btn_WrToFile.Enabled = False
        Btn_RdFrmFile.Enabled = False

        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False

        Btn_SavEvntRds = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False
        Btn_SavEvntWrts = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False

        Try
            ' The pages are refreshed only when ReadSequenceSuccesfullyDone shows the full read
            ' sequence finished. Otherwise the status strip reports the failure and the pages keep
            ' their old values.
            GetDeviceCnfgAll()
            If ReadSequenceSuccesfullyDone = True Then
                InitCnfgDigIO()
                SetPageModuleConfig()
                SetPageGensConfig()
                SetPageMainsConfig()
                SetPageEngConfig()
                SetPageCommConfig()
                GetDevConStatus()
                SetPageSyncConfig()
                DeviceIsWriteable = True
            Else
                TlStrp_ReadState.Text = languageDict("ReadPackageFail")
            End If
        Catch ex As Exception
            AllConfgTbPgEnbDis(True)
            If False Then
                MsgBox("ReadFromDevice() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
        ' Both read buttons are set to enabled no matter how the read ended. Btn_WrToDev and
        ' Btn_WrToFile are not re-enabled by this method.
        Btn_RdFrmDev.Enabled = True
        Btn_RdFrmFile.Enabled = True

        Btn_Scd_Evnt_Read.Enabled = Btn_SavEvntRds
        Btn_Scd_Evnt_Write.Enabled = Btn_SavEvntWrts

        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts

        AllConfgTbPgEnbDis(True)

    End Sub
    ''' <summary>
    ''' Gathers the current page values with GetAllPageCnfgData and saves MBWrRegBuf to a .prm file
    ''' that the user chooses.
    ''' </summary>
    Private Sub WriteToFile()
        Dim SaveFileDialogInfo As FileInfo
        Dim Btn_SavEvntRds As Boolean
        Dim Btn_SavEvntWrts As Boolean
        Dim DevConRdSts As Boolean
        Dim Btn_WrDevSts As Boolean
        Dim Btn_RdFileSts As Boolean
        Dim Btn_WrFileSts As Boolean

        Try
            BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
            BtMdTlStrpMnItm.Enabled = False

            Btn_WrDevSts = Btn_WrToDev.Enabled
            Btn_WrToDev.Enabled = False
            DevConRdSts = Btn_RdFrmDev.Enabled
            Btn_RdFrmDev.Enabled = False
            Btn_WrFileSts = Btn_WrToFile.Enabled
            Btn_WrToFile.Enabled = False
            Btn_RdFileSts = Btn_RdFrmFile.Enabled
            Btn_RdFrmFile.Enabled = False

            Btn_SavEvntRds = Btn_Scd_Evnt_Read.Enabled
            Btn_Scd_Evnt_Read.Enabled = False
            Btn_SavEvntWrts = Btn_Scd_Evnt_Write.Enabled
            Btn_Scd_Evnt_Write.Enabled = False

            GetAllPageCnfgData()
            ' The checksum is set on the write buffer before saving and cleared again after the
            ' Try block, so the clearing runs even when the save throws.
            SetWrRegBufChckSum(True)


            Dim MySaveFileDialog As New SaveFileDialog
            With MySaveFileDialog
                .Title = languageDict("ParametersSaveToFile")
                .AddExtension = True
                .Filter = "Parameters File (*.prm)|*.prm"
                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory = CnfgPrmPathStr

                FileSaveTime = Now()

                ' Proposes a file name built from the parameter type in four hex digits, the
                ' three-digit slave address and the save timestamp. For example, type 4660 and
                ' address 7 give "Parameters_1234_ID007_" followed by ddMMyy_HHmmss.
                .FileName = "Parameters_" & PrmTypInfo(0).ToString("X4") & "_ID" & String.Format("{0:000}", MBSlvAddrVar) & "_" & String.Format("{0:ddMMyy}_{1:HHmmss}", FileSaveTime, FileSaveTime)
                If .ShowDialog() = DialogResult.OK Then
                    Dim DialogResl As Boolean
                    ' The success box appears only when PrmtrsSaveToPrm returns True. The folder
                    ' is remembered whenever OK was pressed.
                    DialogResl = PrmtrsSaveToPrm(.FileName, MBWrRegBuf)
                    If DialogResl = True Then
                        MsgBox(languageDict("WriteOK"), MsgBoxStyle.Information, languageDict("ParametersSaveToFile"))
                    End If
                    SaveFileDialogInfo = New FileInfo(.FileName)
                    CnfgPrmPathStr = SaveFileDialogInfo.DirectoryName
                    My.Settings.CnfgPrmPath = CnfgPrmPathStr

                End If
            End With

        Catch ex As Exception
            ' Unlike the read routines, a failure here is shown to the user.
            MsgBox("WriteToFile() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
        SetWrRegBufChckSum(False)
        Btn_WrToDev.Enabled = Btn_WrDevSts
        Btn_RdFrmDev.Enabled = DevConRdSts
        Btn_RdFrmFile.Enabled = Btn_RdFileSts
        Btn_WrToFile.Enabled = Btn_WrFileSts
        Btn_Scd_Evnt_Read.Enabled = Btn_SavEvntRds
        Btn_Scd_Evnt_Write.Enabled = Btn_SavEvntWrts
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
    End Sub
    ''' <summary>
    ''' Writes the page values to the connected device through a chain of checks. Each step must
    ''' return 1 before the next one runs, and each failure shows its own message or status text.
    ''' </summary>
    Private Sub WriteToDevice()
        Dim Btn_SavEvntRds As Boolean
        Dim Btn_SavEvntWrts As Boolean

        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        Dim Btn_WrDevSts As Boolean
        Dim DevConRdSts As Boolean
        Dim Btn_RdFileSts As Boolean
        Dim Btn_WrFileSts As Boolean

        Btn_WrDevSts = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False
        DevConRdSts = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False
        Btn_WrFileSts = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False
        Btn_RdFileSts = Btn_RdFrmFile.Enabled
        Btn_RdFrmFile.Enabled = False

        Btn_SavEvntRds = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False
        Btn_SavEvntWrts = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False

        AllConfgTbPgEnbDis(False)

        Try
            If ConnectStatus = True Then
                ' The loaded parameter type must match the device type. Otherwise the write is
                ' refused with WriteToDeviceMsg3.
                If PrmTypInfo(0) = DevTypInfo(0) Then
                    Dim GetRstl As Byte
                    GetRstl = 0

                    GetRstl = GetDevCommCnfg(ConnectType)
                    If GetRstl = 1 Then
                        ' Page values are gathered only after the device communication settings
                        ' were read successfully.
                        GetAllPageCnfgData()
                        ' If the password read does not return 1, the write stops without any
                        ' message.
                        GetRstl = GetDevicePassWord()
                        If GetRstl = 1 Then
                            GetRstl = UnLockDevCnfgWrPassWord()
                            If GetRstl = 1 Then

                                If isGSMOverScada = True Then
                                    AdjustMBVars()
                                    TlStrp_ReadState.Text = languageDict("WriteStarted")
                                    ' AdjustMBVars must run before Glb_WriteMultiRegister, because
                                    ' it chooses the transfer settings from the device software
                                    ' version. The progress bar is reset afterwards, and the
                                    ' status text reports success only when the write returned 1.
                                    GetRstl = Glb_WriteMultiRegister()
                                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                                    TlStrp_ReadState.Text = languageDict(If(GetRstl = 1, "WriteDone", "Pleasechecktheconnection!"))
                                Else
                                    AdjustMBVars()
                                    TlStrp_ReadState.Text = languageDict("WriteStarted")
                                    GetRstl = Glb_WriteMultiRegister()
                                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                                    TlStrp_ReadState.Text = languageDict(If(GetRstl = 1, "WriteDone", "Pleasechecktheconnection!"))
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
                TlStrpLbl1_DataSts.Text = languageDict("Pleasechecktheconnection!")
            End If
        Catch ex As Exception
            ' A failure re-enables the config pages and is not reported. The buttons are restored
            ' below in every case.
            AllConfgTbPgEnbDis(True)
            If False Then
                MsgBox("WriteToDevice() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
        AllConfgTbPgEnbDis(True)

        Btn_WrToDev.Enabled = Btn_WrDevSts
        Btn_RdFrmDev.Enabled = DevConRdSts
        Btn_WrToFile.Enabled = Btn_WrFileSts
        Btn_RdFrmFile.Enabled = Btn_RdFileSts
        Btn_Scd_Evnt_Read.Enabled = Btn_SavEvntRds
        Btn_Scd_Evnt_Write.Enabled = Btn_SavEvntWrts
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
    End Sub
    ''' <summary>
    ''' Chooses the write transfer settings from the device software version. Versions 13.4 and
    ''' above use 32, and older versions use 30. A version text that cannot be parsed, such as
    ''' "DeviceNotFound" or an empty string, also falls back to 30. For example, "13.3" gives 30.
    ''' </summary>
    Private Sub AdjustMBVars()
        Dim swVersion As Double
        swVersion = 0
        ' FindDeviceSwVersion itself calls SetMBVars for its own read. The SetMBVars call after it
        ' must therefore come last, so the write uses these settings and not the ones from the
        ' version query.
        If Double.TryParse(FindDeviceSwVersion(), swVersion) = True Then
            If swVersion >= 13.4 Then
                SetMBVars(128, 64, 32)
                SetPrgrssBrVal(True, 64, 32, 1, 1)
            Else

                SetMBVars(128, 64, 30)
                SetPrgrssBrVal(True, 64, 30, 1, 1)
            End If

        Else

            SetMBVars(128, 64, 30)
            SetPrgrssBrVal(True, 64, 30, 1, 1)
        End If
    End Sub

    ''' <summary>
    ''' Reads three holding registers starting at 10609 and turns the third one into a version
    ''' string. Its hex digits are read as decimal digits with one decimal place, so &amp;H134
    ''' becomes "134", then 134 / 10, then "13.4".
    ''' </summary>
    Public Function FindDeviceSwVersion() As String
        Dim SwVerStr As String
        Dim Readvalue As Double
        Dim Ex As Exception
        Try
            SwVerStr = ""
            SetMBVars(10609, 3, 1)
            If Glb_ReadHoldingRegister() = 1 Then

                Try
                    ' If the hex form contains a letter A to F, the string-to-Double conversion
                    ' throws. The inner Catch then returns the DeviceNotFound text.
                    Readvalue = Hex(MBRdRegBuf(2)) / 10
                    SwVerStr = Readvalue.ToString()
                Catch Ex
                    SwVerStr = languageDict("DeviceNotFound")
                End Try


            Else
                SwVerStr = languageDict("DeviceNotFound")
            End If
            Return SwVerStr
        Catch Ex
            If 1 = 0 Then
                MsgBox(" FindDeviceSwVersion()  : ---> " & Ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            ' Any other failure returns an empty string, which AdjustMBVars also treats as an old
            ' version.
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Device writes are always queued through the request flags and are never run directly from
    ''' the click.
    ''' </summary>
    Private Sub Btn_WrToDev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_WrToDev.Click
        RequestType = RqstType.Write
        RequestPending = True
        FastRqstRspns = True
    End Sub
    ''' <summary>
    ''' Selecting the SCADA tab always shows main tab 0. The config tab opens MainTabIx only when
    ''' config mode is already on or CheckPassWord succeeds. Otherwise the view falls back to tab 0.
    ''' Other tabs are not handled here.
    ''' </summary>
    Private Sub TbCntrl1_Main_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TbCntrl1_Main.SelectedIndexChanged

        Dim SlctdTbPgNm As String

        SlctdTbPgNm = TbCntrl1_Main.SelectedTab.Name
        Select Case SlctdTbPgNm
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

    Private Sub TbCntrl_AllViewScd_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbCntrl_AllViewScd.SelectedIndexChanged
        Dim SelectedIx As Integer

        ' The tab index is used directly as the index of a top-level tree node, so the tabs and
        ' root nodes must stay in the same order and count. A tab with no matching node makes
        ' Nodes.Item throw.
        SelectedIx = TbCntrl_AllViewScd.SelectedIndex
        TrVw_MainScd.SelectedNode = TrVw_MainScd.Nodes.Item(SelectedIx)
        TrVw_MainScd.Select()
    End Sub

    ''' <summary>
    ''' Keeps the device-config tree in step with the selected tab. Each device tab maps to a fixed
    ''' child index, 0 to 7, under root node 0. Nothing happens while AllEvntEnb is False, which
    ''' stops selection changes made by code from echoing back.
    ''' </summary>
    Private Sub TbCntrl_DevCnfg_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbCntrl_DevCnfg.SelectedIndexChanged
        Dim SlctdTbPgNm As String

        If AllEvntEnb = True Then
            SlctdTbPgNm = TbCntrl_DevCnfg.SelectedTab.Name

            Select Case SlctdTbPgNm
                Case TbPg_DevCnfgFnct.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(0).Nodes(0)
                Case TbPg_DevCnfgScr.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(0).Nodes(1)
                Case TbPg_DevCnfgOpt.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(0).Nodes(2)
                Case TbPg_DevCnfgTmr.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(0).Nodes(3)
                Case TbPg_DevCnfgExc.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(0).Nodes(4)
                Case TbPg_DevCnfgSchdl.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(0).Nodes(5)
                Case TbPg_DevCnfgTime.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(0).Nodes(6)
                Case TbPg_DevCnfgDataLog.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(0).Nodes(7)

            End Select
            ' The tree gets focus even when the selected tab has no case above, and its current
            ' node is then left unchanged.
            TrVw_MainConfig.Select()

        End If
    End Sub

    ''' <summary>
    ''' Works like the device-config handler, but maps the genset tabs to children 0 to 9 under root
    ''' node 1. Reordering those tree nodes or tabs needs these indices changed to match.
    ''' </summary>
    Private Sub TbCntrl_GensCnfg_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbCntrl_GensCnfg.SelectedIndexChanged
        Dim SlctdTbPgNm As String

        If AllEvntEnb = True Then
            SlctdTbPgNm = TbCntrl_GensCnfg.SelectedTab.Name

            Select Case SlctdTbPgNm
                Case TbPg_GensCnfgCnt.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(1).Nodes(0)
                Case TbPg_GensCnfgOpt.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(1).Nodes(1)
                Case TbPg_GensCnfgDsp.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(1).Nodes(2)

                Case TbPg_GensCnfgTmr.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(1).Nodes(3)
                Case TbPg_GensCnfgVolt.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(1).Nodes(4)
                Case TbPg_GensCnfgFrq.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(1).Nodes(5)
                Case TbPg_GensCnfgCur.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(1).Nodes(6)
                Case TbPg_GensCnfgLoad.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(1).Nodes(7)
                Case TbPg_GensCnfgMulLoad.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(1).Nodes(8)
                Case TbPg_GensetCnfgCircuitBraker.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(1).Nodes(9)

            End Select
            TrVw_MainConfig.Select()

        End If
    End Sub

End Class
End Namespace
