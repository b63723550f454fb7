' Drives the front-panel view and the configuration transfer screens of the main form. The LED
' flags in DevLedSts choose which images from the MyBtnImg set the panel buttons and the
' single-line picture show, so InitPnlButton must create that set before any refresh runs. A
' simulated key press is queued through RequestType, RequestPending and FastRqstRspns, and is
' later sent as a single-register write. The LCD picture is decoded from MBRdRegBuf, the same
' buffer a parameter file loads into. The file and device transfers save each transfer button's
' Enabled state, disable the buttons for the operation and restore them afterwards.
Imports System.IO.Ports
Imports System.Resources

Namespace D9001D
Partial Public Class MainFrm_GB500
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Chooses one of four single-line images from two LED flags, index 0 when both are zero, 1
    ''' when only DevLedSts(1) is set, 2 when only DevLedSts(0) is set and 3 when both are set. The
    ''' four branches cover every combination, so exactly one runs; for example DevLedSts(1)=0 and
    ''' DevLedSts(0)=5 give image 2.
    ''' </summary>
    Private Sub SetCntctrD500()
        If DevLedSts(1) = 0 And DevLedSts(0) = 0 Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(0)
        ElseIf DevLedSts(1) <> 0 And DevLedSts(0) = 0 Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(1)
        ElseIf DevLedSts(1) = 0 And DevLedSts(0) <> 0 Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(2)
        ElseIf DevLedSts(1) <> 0 And DevLedSts(0) <> 0 Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(3)
        End If
    End Sub

    ''' <summary>
    ''' Each panel button shows image 0 of its set when its LED entry is zero and image 2 otherwise,
    ''' using entries 8, 12, 9, 11 and 13, and 20 and 21 for the MC button. The single-line picture
    ''' is refreshed last. MyBtnImg must already exist, and each image array needs at least three
    ''' entries, five for the MC set.
    ''' </summary>
    Private Sub RefreshD700KBLeds()
        If DevLedSts(8) = 0 Then
            Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(0)
        Else
            Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(2)
        End If
        If DevLedSts(12) = 0 Then
            Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(0)
        Else
            Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(2)
        End If
        If DevLedSts(9) = 0 Then
            Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(0)
        Else
            Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(2)
        End If
        If DevLedSts(11) = 0 Then
            Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(0)
        Else
            Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(2)
        End If
        ' DevLedSts(20) takes precedence, so image 4 is shown whenever it is nonzero, whatever
        ' entry 21 holds; with 20=0 and 21=1 the result is image 2.
        If DevLedSts(20) <> 0 Then
            Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(4)
        ElseIf DevLedSts(21) = 0 Then
            Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(0)
        Else
            Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(2)
        End If
        If DevLedSts(13) = 0 Then
            Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(0)
        Else
            Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(2)
        End If
        SetCntctrD700()
    End Sub

    ''' <summary>
    ''' Uses the same four-way mapping as SetCntctrD500, but reads LED entries 23 and 14; for
    ''' example 23=1 and 14=1 select image 3.
    ''' </summary>
    Private Sub SetCntctrD700()
        If (DevLedSts(23) = 0 And DevLedSts(14) = 0) Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(0)
        ElseIf (DevLedSts(23) <> 0 And DevLedSts(14) = 0) Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(1)
        ElseIf (DevLedSts(23) = 0 And DevLedSts(14) <> 0) Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(2)
        ElseIf (DevLedSts(23) <> 0 And DevLedSts(14) <> 0) Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(3)
        End If
    End Sub

    ''' <summary>
    ''' Glb_WriteSingleRegister takes its value and address from MBRegisterDataVar and MBDtAddrVar,
    ''' so both are set first, with the button index as the value and 8193 as the address.
    ''' </summary>
    Public Sub SendSimulateButton(ByVal ButIx As UShort)
        Try
            MBRegisterDataVar = ButIx
            MBDtAddrVar = 8193
            Glb_WriteSingleRegister()
            ' SimButEnb is set back to True whether the write succeeds or throws, which releases
            ' the hold PrepareSimButton put on further presses.
            SimButEnb = True
        Catch ex As Exception
            SimButEnb = True
        End Try
    End Sub
    ''' <summary>
    ''' Does not send anything itself: it stores the button in SimButEnb's companion field SimButton
    ''' and raises the request flags so the communication side handles a WrSimulationButton request.
    ''' An index of 0 is ignored and leaves SimButEnb unchanged.
    ''' </summary>
    Private Sub PrepareSimButton(ByVal ButIx As UShort)
        Try
            If ButIx > 0 Then
                SimButEnb = False
                SimButton = ButIx
                ' The request type is set before RequestPending, so a reader that sees the pending
                ' flag also finds the type already filled in.
                RequestType = enuRequesttoCom.WrSimulationButton
                RequestPending = True
                FastRqstRspns = True
            End If
        Catch ex As Exception
            SimButEnb = True
        End Try
    End Sub

    ''' <summary>
    ''' Creates the image set that every LED refresh method reads; until this runs, MyBtnImg is
    ''' Nothing. Any exception is swallowed, which leaves the buttons with their designer look.
    ''' </summary>
    Private Sub InitPnlButton()
        Try
            MyBtnImg = New DevBtnImg
            SetPnlButtonPro(Btn_Pnl_Test, MyBtnImg.TestBtnImg)
            SetPnlButtonPro(Btn_Pnl_Run, MyBtnImg.RunBtnImg)
            SetPnlButtonPro(Btn_Pnl_Auto, MyBtnImg.AutoBtnImg)
            SetPnlButtonPro(Btn_Pnl_Stop, MyBtnImg.StopBtnImg)
            SetPnlButtonPro(Btn_Pnl_Down, MyBtnImg.DownBtnImg)
            SetPnlButtonPro(Btn_Pnl_Left, MyBtnImg.MenuMnsBtnImg)
            SetPnlButtonPro(Btn_Pnl_Right, MyBtnImg.MenuPlsBtnImg)
            SetPnlButtonPro(Btn_Pnl_Up, MyBtnImg.UpBtnImg)
            SetPnlButtonPro(Btn_Pnl_MC, MyBtnImg.MCBBtnImg)
            SetPnlButtonPro(Btn_Pnl_GC, MyBtnImg.GCBBtnImg)
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(0)
            PctrBx_SnglLine.BackgroundImageLayout = ImageLayout.Zoom
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Gives the button a flat style with no border and transparent hover and press colours, so
    ''' only the image is visible. It starts on image 0, the same image the refresh methods use when
    ''' an LED entry is zero.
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
        End Try
    End Sub

    ''' <summary>
    ''' Builds a 128 by 64 picture from the first 512 registers of MBRdRegBuf, arranged as 8 pages
    ''' (L_t) of 64 registers (L_i). A register's low byte fills even column 2*L_i and its high byte
    ''' fills odd column 2*L_i+1. Bit L_j of each byte maps to row 63-8*L_t-L_j, so page 0 bit 0
    ''' lands on the bottom row. For example, register 70 (L_t=1, L_i=6) holding &amp;H0180 lights
    ''' pixel (12,48) from low-byte bit 7 and pixel (13,55) from high-byte bit 0.
    ''' </summary>
    Private Sub DrawLcdPic()
        Dim L_i%, L_j%, L_t%
        Dim LcdByteHD As Byte
        Dim LcdByteLD As Byte
        Dim tx%, ty%
        If MyLcdBitmap IsNot Nothing Then MyLcdBitmap.Dispose()
        ' A new bitmap is built on each call, so any pixel not set below keeps the bitmap's
        ' default colour instead of carrying over from the previous frame.
        MyLcdBitmap = New Bitmap(128, 64)
        For L_t = 0 To 7
            For L_i = 0 To 63
                LcdByteLD = MBRdRegBuf(L_t * 64 + L_i) And &HFF
                LcdByteHD = (MBRdRegBuf(L_t * 64 + L_i) >> 8) And &HFF
                For L_j = 0 To 7
                    ty = 63 - 8 * L_t - L_j
                    tx = 2 * L_i
                    ' CByte(2 ^ L_j) is the mask for bit L_j, and at most 128 for bit 7, so it
                    ' fits in a Byte. A nonzero And result counts as True.
                    If (LcdByteLD And CByte(2 ^ L_j)) Then MyLcdBitmap.SetPixel(tx, ty, Color.Navy)
                    If (LcdByteHD And CByte(2 ^ L_j)) Then MyLcdBitmap.SetPixel(tx + 1, ty, Color.Navy)
                Next L_j
            Next L_i
        Next L_t
        PctrBx_Lcd.Image = MyLcdBitmap
    End Sub

    ''' <summary>
    ''' After a successful load into MBRdRegBuf, the configuration pages are refreshed and both
    ''' write buttons are enabled, whatever their saved state was. On a failed load or a cancelled
    ''' dialog, the saved states come back unchanged. Read-from-file itself is always re-enabled at
    ''' the end.
    ''' </summary>
    Private Sub ReadFromFile()
        Btn_RdFrmFile.Enabled = False
        ' The menu item's state goes into a shared field, not a local. The other transfer methods
        ' in this class overwrite the same field, so they must not overlap.
        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        Dim L_RdFrmDevSts As Boolean = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False
        Dim L_WrToDevSts As Boolean = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False
        Dim L_WrToFlSts As Boolean = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False
        Dim L_SclEvRdSts As Boolean = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False
        Dim L_SclEvWrSts As Boolean = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False
        Dim openFile1 As New OpenFileDialog()
        With openFile1
            .Title = languageDict("ParametersLoadFromFile")
            .Filter = "Prm File (*.prm)|*.prm"
            .AddExtension = True
            .FilterIndex = 1
            .RestoreDirectory = True
            .InitialDirectory = CnfgPrmPathStr
            FileSaveTime = Now()
            If .ShowDialog() = DialogResult.OK Then
                ' Decoding and page refresh run only when PrmtrsLoadToPrm reports success. They
                ' follow the same order as the success branch of ReadFromDevice.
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
                    L_WrToDevSts = True
                    L_WrToFlSts = True
                End If
                ' The chosen folder is remembered, and saved in My.Settings, whenever the dialog
                ' returns OK, even if the load failed, so the next dialog opens there.
                Dim L_SaveFileInfo As IO.FileInfo = New IO.FileInfo(.FileName)
                CnfgPrmPathStr = L_SaveFileInfo.DirectoryName
                My.Settings.CnfgPrmPath = CnfgPrmPathStr
            End If
        End With
        Btn_RdFrmFile.Enabled = True
        Btn_RdFrmDev.Enabled = L_RdFrmDevSts
        Btn_WrToDev.Enabled = L_WrToDevSts
        Btn_WrToFile.Enabled = L_WrToFlSts
        Btn_Scd_Evnt_Read.Enabled = L_SclEvRdSts
        Btn_Scd_Evnt_Write.Enabled = L_SclEvWrSts
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
    End Sub
    ''' <summary>
    ''' Matches ReadFromFile except that a successful load re-enables only write-to-file.
    ''' Write-to-device returns to whatever state it had before.
    ''' </summary>
    Private Sub ReadFromFileNoScada()
        Btn_RdFrmFile.Enabled = False
        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        Dim L_RdFrmDevSts As Boolean = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False
        Dim L_WrToDevSts As Boolean = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False
        Dim L_WrToFlSts As Boolean = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False
        Dim L_SclEvRdSts As Boolean = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False
        Dim L_SclEvWrSts As Boolean = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False
        Dim openFile1 As New OpenFileDialog()
        With openFile1
            .Title = languageDict("ParametersLoadFromFile")
            .Filter = "Prm File (*.prm)|*.prm"
            .AddExtension = True
            .FilterIndex = 1
            .RestoreDirectory = True
            .InitialDirectory = CnfgPrmPathStr
            FileSaveTime = Now()
            If .ShowDialog() = DialogResult.OK Then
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
                    L_WrToFlSts = True
                End If
                Dim L_SaveFileInfo As IO.FileInfo = New IO.FileInfo(.FileName)
                CnfgPrmPathStr = L_SaveFileInfo.DirectoryName
                My.Settings.CnfgPrmPath = CnfgPrmPathStr
            End If
        End With
        Btn_RdFrmFile.Enabled = True
        Btn_RdFrmDev.Enabled = L_RdFrmDevSts
        Btn_WrToDev.Enabled = L_WrToDevSts
        Btn_WrToFile.Enabled = L_WrToFlSts
        Btn_Scd_Evnt_Read.Enabled = L_SclEvRdSts
        Btn_Scd_Evnt_Write.Enabled = L_SclEvWrSts
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
    End Sub
    ''' <summary>
    ''' With scan mode active and a connection up, the click only queues a ReadAllConfig request.
    ''' Otherwise it opens the file dialog variant that leaves the write-to-device state alone. VB's
    ''' And evaluates both operands here.
    ''' </summary>
    Private Sub Btn_RdFrmFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_RdFrmFile.Click
        If ScanModeActive And ConnectStatus = True Then
            RequestType = enuRequesttoCom.ReadAllConfig
            RequestPending = True
            FastRqstRspns = True
        Else
            ReadFromFileNoScada()
        End If
    End Sub


    ''' <summary>
    ''' Disables the config tabs and transfer buttons, then reads the whole configuration. Success
    ''' is judged by the ReadSequenceSuccesfullyDone flag, not by a return value. Only on success
    ''' are the pages filled and DeviceIsWriteable set. At the end the two read buttons are forced
    ''' on, while the write-to-device and write-to-file buttons stay as they were set at the start.
    ''' </summary>
    Private Sub ReadFromDevice()
        AllConfgTbPgEnbDis(False)
        Btn_RdFrmDev.Enabled = False
        Btn_WrToDev.Enabled = False
        Btn_WrToFile.Enabled = False
        Btn_RdFrmFile.Enabled = False
        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        Dim L_SclEvRdSts As Boolean = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False
        Dim L_SclEvWrSts As Boolean = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False
        Try
            GetDeviceCnfgAll()
            If ReadSequenceSuccesfullyDone Then
                InitCnfgDigIO()
                SetPageModuleConfig()
                SetPageGensConfig()
                SetPageMainsConfig()
                SetPageEngConfig()
                SetPageCommConfig()
                GetDevConStatus()
                DeviceIsWriteable = True
            Else
                ' A failed read sequence is reported only in the status strip, and the pages keep
                ' their previous contents.
                TlStrp_ReadState.Text = languageDict("ReadPackageFail")
            End If
        Catch ex As Exception
            AllConfgTbPgEnbDis(True)
        End Try
        Btn_RdFrmDev.Enabled = True
        Btn_RdFrmFile.Enabled = True
        Btn_Scd_Evnt_Read.Enabled = L_SclEvRdSts
        Btn_Scd_Evnt_Write.Enabled = L_SclEvWrSts
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
        AllConfgTbPgEnbDis(True)
    End Sub
    ''' <summary>
    ''' Collects the page values with GetAllPageCnfgData and saves MBWrRegBuf.
    ''' SetWrRegBufChckSum(True) is called before the dialog and SetWrRegBufChckSum(False) after it,
    ''' bracketing the only place this method uses the buffer. The button states are saved at the
    ''' start and restored after the dialog closes.
    ''' </summary>
    Private Sub WriteToFile()
        Dim L_RtnSts As Boolean
        Try
            BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
            BtMdTlStrpMnItm.Enabled = False
            Dim L_WrToDevSts As Boolean = Btn_WrToDev.Enabled
            Btn_WrToDev.Enabled = False
            Dim L_RdFrmDevSts As Boolean = Btn_RdFrmDev.Enabled
            Btn_RdFrmDev.Enabled = False
            Dim L_WrToFlSts As Boolean = Btn_WrToFile.Enabled
            Btn_WrToFile.Enabled = False
            Dim L_RdFrmFlSts As Boolean = Btn_RdFrmFile.Enabled
            Btn_RdFrmFile.Enabled = False
            Dim L_SclEvRdSts As Boolean = Btn_Scd_Evnt_Read.Enabled
            Btn_Scd_Evnt_Read.Enabled = False
            Dim L_SclEvWrSts As Boolean = Btn_Scd_Evnt_Write.Enabled
            Btn_Scd_Evnt_Write.Enabled = False

            GetAllPageCnfgData()
            SetWrRegBufChckSum(True)
            Dim saveFile1 As New SaveFileDialog()
            With saveFile1
                .Title = languageDict("ParametersSaveToFile")
                .AddExtension = True
                .Filter = "Parameters File (*.prm)|*.prm"
                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory = CnfgPrmPathStr
                FileSaveTime = Now()
                ' The default name joins the type word as four hex digits, the slave address
                ' padded to three digits and a ddMMyy_HHmmss stamp from FileSaveTime. For example,
                ' type &H1A2 and address 5 give "Parameters_01A2_ID005_" followed by the stamp.
                .FileName = "Parameters_" & PrmTypInfo(0).ToString("X4") & "_ID" & String.Format("{0:000}", MBSlvAddrVar) & "_" & String.Format("{0:ddMMyy}_{1:HHmmss}", FileSaveTime, FileSaveTime)
                If .ShowDialog() = DialogResult.OK Then
                    L_RtnSts = PrmtrsSaveToPrm(.FileName, MBWrRegBuf)
                    If L_RtnSts Then MsgBox(languageDict("WriteOK"), MsgBoxStyle.Information, languageDict("ParametersSaveToFile"))
                    Dim L_SaveFileInfo As IO.FileInfo = New IO.FileInfo(.FileName)
                    CnfgPrmPathStr = L_SaveFileInfo.DirectoryName
                    My.Settings.CnfgPrmPath = CnfgPrmPathStr
                End If
            End With
            SetWrRegBufChckSum(False)

            Btn_WrToDev.Enabled = L_WrToDevSts
            Btn_RdFrmDev.Enabled = L_RdFrmDevSts
            Btn_RdFrmFile.Enabled = L_RdFrmFlSts
            Btn_WrToFile.Enabled = L_WrToFlSts
            Btn_Scd_Evnt_Read.Enabled = L_SclEvRdSts
            Btn_Scd_Evnt_Write.Enabled = L_SclEvWrSts
            BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts

        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Each step runs only if the one before succeeds: a live connection, a parameter type matching
    ''' the device type, a communication-config read, collecting the page data, a password read, an
    ''' unlock, and finally the multi-register write with a progress bar. The tabs and buttons are
    ''' restored after the Try block on every path.
    ''' </summary>
    Private Sub WriteToDevice()
        Dim L_RdFromDevRslt As Byte

        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False

        Dim L_WrToDevSts As Boolean = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False
        Dim L_RdFrmDevSts As Boolean = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False
        Dim L_WrToFlSts As Boolean = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False
        Dim L_RdFrmFlSts As Boolean = Btn_RdFrmFile.Enabled
        Btn_RdFrmFile.Enabled = False
        Dim L_SclEvRdSts As Boolean = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False
        Dim L_SclEvWrSts As Boolean = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False
        AllConfgTbPgEnbDis(False)
        Try
            If ConnectStatus = True Then
                ' PrmTypInfo(0) must equal DevTypInfo(0), so parameters prepared for a different
                ' device type are refused with message 3.
                If PrmTypInfo(0) = DevTypInfo(0) Then
                    L_RdFromDevRslt = 0
                    L_RdFromDevRslt = GetDevCommCnfg(ConnectType)
                    If L_RdFromDevRslt = enuReadWriteRtn.ReadWriteSuccessful Then
                        GetAllPageCnfgData()
                        L_RdFromDevRslt = GetDevicePassWord()
                        If L_RdFromDevRslt = enuReadWriteRtn.ReadWriteSuccessful Then
                            L_RdFromDevRslt = UnLockDevCnfgWrPassWord()
                            If L_RdFromDevRslt = enuReadWriteRtn.ReadWriteSuccessful Then
                                If isGSMOverScada Then
                                    SetMBVars(128, 64, 30)
                                    SetPrgrssBrVal(True, 64, 30, 1, 1)
                                    TlStrp_ReadState.Text = languageDict("WriteStarted")
                                    L_RdFromDevRslt = Glb_WriteMultiRegister()
                                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                                    ' The status text treats a return value of 1 from
                                    ' Glb_WriteMultiRegister as a completed write and any other
                                    ' value as a connection problem.
                                    TlStrp_ReadState.Text = languageDict(If(L_RdFromDevRslt = 1, "WriteDone", "Pleasechecktheconnection!"))
                                Else
                                    SetMBVars(128, 64, 30)
                                    SetPrgrssBrVal(True, 64, 30, 1, 1)
                                    TlStrp_ReadState.Text = languageDict("WriteStarted")
                                    L_RdFromDevRslt = Glb_WriteMultiRegister()
                                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                                    TlStrp_ReadState.Text = languageDict(If(L_RdFromDevRslt = 1, "WriteDone", "Pleasechecktheconnection!"))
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
            AllConfgTbPgEnbDis(True)
            SetPrgrssBrVal(False, 64, 32, 1, 0)
            TlStrp_ReadState.Text = ex.Message
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
        End Try
        AllConfgTbPgEnbDis(True)
        Btn_WrToDev.Enabled = L_WrToDevSts
        Btn_RdFrmDev.Enabled = L_RdFrmDevSts
        Btn_WrToFile.Enabled = L_WrToFlSts
        Btn_RdFrmFile.Enabled = L_RdFrmFlSts
        Btn_Scd_Evnt_Read.Enabled = L_SclEvRdSts
        Btn_Scd_Evnt_Write.Enabled = L_SclEvWrSts
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
    End Sub

    ''' <summary>
    ''' Like the read button, this only queues a WriteConfig request with fast response; the write
    ''' happens wherever that request is handled.
    ''' </summary>
    Private Sub Btn_WrToDev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_WrToDev.Click
        RequestType = enuRequesttoCom.WriteConfig
        RequestPending = True
        FastRqstRspns = True
    End Sub

    ''' <summary>
    ''' The SCADA tab always selects the SCADA reference index. The config tab opens MainTabIx only
    ''' when config mode is already enabled or CheckPassWord succeeds; otherwise the user is sent
    ''' back to the SCADA tab.
    ''' </summary>
    Private Sub TbCntrl1_Main_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbCntrl1_Main.SelectedIndexChanged
        Dim L_tab As String
        L_tab = TbCntrl1_Main.SelectedTab.Name
        If L_tab = TbPg_ScadaMain.Name Then
            SlctMainTab(enuSelectTab.ScadaRefTabIx)
        ElseIf L_tab = TbPg_ConfigMain.Name Then
            If CnfgModeEnable Then
                SlctMainTab(MainTabIx)
            Else
                If CheckPassWord() Then
                    SlctMainTab(MainTabIx)
                Else
                    SlctMainTab(enuSelectTab.ScadaRefTabIx)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The tab index is used directly as a root-node index in TrVw_MainScd, so the tree needs at
    ''' least as many root nodes as the tab control has tabs. Select() then moves focus to the tree.
    ''' </summary>
    Private Sub TbCntrl_AllViewScd_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbCntrl_AllViewScd.SelectedIndexChanged
        Dim L_Index As Int32
        L_Index = TbCntrl_AllViewScd.SelectedIndex
        TrVw_MainScd.SelectedNode = TrVw_MainScd.Nodes(L_Index)
        TrVw_MainScd.Select()
    End Sub

    ''' <summary>
    ''' Only when AllEvntEnb is set, the nine device-config tabs map in order to the first nine
    ''' children of the first root node of TrVw_MainConfig. Any other tab leaves the tree's
    ''' selection unchanged, but the tree still receives focus.
    ''' </summary>
    Private Sub TbCntrl_DevCnfg_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbCntrl_DevCnfg.SelectedIndexChanged
        If AllEvntEnb Then
            Dim L_StrActvTab As String
            L_StrActvTab = TbCntrl_DevCnfg.SelectedTab.Name
            If L_StrActvTab = TbPg_DevCnfgFnct.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(0)
            ElseIf L_StrActvTab = TbPg_DevCnfgScr.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(1)
            ElseIf L_StrActvTab = TbPg_DevCnfgOpt.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(2)
            ElseIf L_StrActvTab = TbPg_DevCnfgTmr.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(3)
            ElseIf L_StrActvTab = TbPg_DevCnfgExc.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(4)
            ElseIf L_StrActvTab = TbPg_DevCnfgSchdl.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(5)
            ElseIf L_StrActvTab = TbPg_DevCnfgRmtBattery.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(6)
            ElseIf L_StrActvTab = TbPg_DevCnfgTime.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(7)
            ElseIf L_StrActvTab = TbPg_DevCnfgDataLog.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(8)
            End If
            TrVw_MainConfig.Select()
        End If
    End Sub

End Class
End Namespace
