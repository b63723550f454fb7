' Turns device LED status words into panel button images and a single-line contactor picture,
' draws the device LCD into a bitmap from the read register buffer, and moves parameter sets
' between .prm files, the device and the configuration pages. Everything runs through shared
' MBVariable state: MBRdRegBuf holds data read from the device or loaded from a file, MBWrRegBuf
' holds data gathered from the pages for saving, and RequestType, RequestPending and FastRqstRspns
' queue work for later handling. InitPnlButton must run before any LED refresh, because it creates
' the MyBtnImg image library that the refresh routines index. Each transfer routine first saves
' the Enabled state of every transfer button and the toolstrip item, then disables them, does its
' work, and finally restores them.
Option Strict On
Imports System.IO

Namespace D9001D
Partial Public Class MainFrm_D501
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Picks one of four contactor images from two LED words, treating any nonzero value as on:
    ''' both zero gives image 0, only DevLedSts(1) on gives 1, only DevLedSts(0) on gives 2, and
    ''' both on gives 3. For example, DevLedSts(1)=0 and DevLedSts(0)=5 selects image 2. The four
    ''' branches cover every combination, so the picture is always set.
    ''' </summary>
    Private Sub SetCntctrD500()

        ' Config leds...
        If MBVariable.DevLedSts(1) = 0 And MBVariable.DevLedSts(0) = 0 Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(0)
        ElseIf MBVariable.DevLedSts(1) <> 0 And MBVariable.DevLedSts(0) = 0 Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(1)
        ElseIf MBVariable.DevLedSts(1) = 0 And MBVariable.DevLedSts(0) <> 0 Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(2)
        ElseIf MBVariable.DevLedSts(1) <> 0 And MBVariable.DevLedSts(0) <> 0 Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(3)
        End If
        ' ------------------------------

    End Sub

    ''' <summary>
    ''' Each button shows image 0 when its LED word is zero and image 2 when it is nonzero; no index
    ''' other than 0, 2 and 4 is used here. MyBtnImg must already exist, because this method has no
    ''' Try to catch a missing library.
    ''' </summary>
    Private Sub RefreshD700KBLeds()

        ' Config leds...
        If MBVariable.DevLedSts(8) = 0 Then
            Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(0)
        Else
            Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(2)
        End If

        If MBVariable.DevLedSts(12) = 0 Then
            Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(0)
        Else
            Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(2)
        End If

        If MBVariable.DevLedSts(9) = 0 Then
            Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(0)
        Else
            Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(2)
        End If

        If MBVariable.DevLedSts(11) = 0 Then
            Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(0)
        Else
            Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(2)
        End If

        ' DevLedSts(20) takes precedence: when it is nonzero, image 4 is shown whatever
        ' DevLedSts(21) holds. With 20=0 and 21=3 the result is image 2, and with both zero it is
        ' image 0.
        If MBVariable.DevLedSts(20) <> 0 Then
            Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(4)
        ElseIf MBVariable.DevLedSts(21) = 0 Then
            Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(0)
        Else
            Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(2)
        End If

        If MBVariable.DevLedSts(13) = 0 Then
            Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(0)
        Else
            Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(2)
        End If

        ' The contactor picture is refreshed from the same LED snapshot as the buttons.
        SetCntctrD700()

    End Sub

    ''' <summary>
    ''' Uses the same four-way mapping as SetCntctrD500, with DevLedSts(23) in place of index 1 and
    ''' DevLedSts(14) in place of index 0. For example, 23 on and 14 off selects image 1.
    ''' </summary>
    Private Sub SetCntctrD700()

        ' Config leds...
        If MBVariable.DevLedSts(23) = 0 And MBVariable.DevLedSts(14) = 0 Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(0)
        ElseIf MBVariable.DevLedSts(23) <> 0 And MBVariable.DevLedSts(14) = 0 Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(1)
        ElseIf MBVariable.DevLedSts(23) = 0 And MBVariable.DevLedSts(14) <> 0 Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(2)
        ElseIf MBVariable.DevLedSts(23) <> 0 And MBVariable.DevLedSts(14) <> 0 Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(3)
        End If
        ' ------------------------------

    End Sub

    ''' <summary>
    ''' Writes the simulated button index to register address 8193 (&amp;H2001). The write call
    ''' takes no arguments, so the data and the address must be placed in the shared MBVariable
    ''' fields before it runs.
    ''' </summary>
    Public Sub SendSimulateButton(ByVal ButIx As UShort)

        Try

            ' Write button state...
            MBVariable.MBRegisterDataVar = ButIx
            MBVariable.MBDtAddrVar = 8193
            MBVariable.Glb_WriteSingleRegister()
            ' SimButEnb is set back to True whether the write succeeds or throws, so a failed send
            ' does not leave simulated presses blocked.
            MBVariable.SimButEnb = True
            ' --------------------

        Catch ex As Exception
            MBVariable.SimButEnb = True
        End Try

    End Sub

    ''' <summary>
    ''' An index of 0 is ignored. Any other index blocks further simulated presses, stores the
    ''' button, and queues request type 12 with fast response. In this file, only SendSimulateButton
    ''' or this method's catch sets SimButEnb back to True.
    ''' </summary>
    Private Sub PrepareSimButton(ByVal ButIx As UShort)

        Try

            If ButIx > 0 Then
                MBVariable.SimButEnb = False
                MBVariable.SimButton = ButIx
                RequestType = 12
                RequestPending = True
                ' Fast Request ON...
                MBVariable.FastRqstRspns = True
            End If

        Catch ex As Exception
            MBVariable.SimButEnb = True
        End Try

    End Sub

    ''' <summary>
    ''' Must run before RefreshD700KBLeds, SetCntctrD500 and SetCntctrD700, because they all read
    ''' images from MyBtnImg. Every button starts on image 0, and the contactor picture starts on
    ''' its both-off image.
    ''' </summary>
    Private Sub InitPnlButton()

        Try

            MyBtnImg = New DevBtnImg ' Image library...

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

            ' The constant False guard means the message box never runs. Any exception is
            ' swallowed, and the styling steps after the failing one are skipped.
            If False Then
                MsgBox("InitPnlButton() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If

        End Try

    End Sub

    ''' <summary>
    ''' A flat, borderless style with transparent hover and press colours means only the background
    ''' image is visible. An empty image array throws at PnlBtnImg(0), and the catch drops that
    ''' exception silently.
    ''' </summary>
    Private Sub SetPnlButtonPro(ByRef PnlBtn As Button, _
                                ByVal PnlBtnImg() As Bitmap)

        Try

            PnlBtn.Text = ""
            PnlBtn.FlatStyle = FlatStyle.Flat
            PnlBtn.FlatAppearance.BorderSize = 0
            PnlBtn.FlatAppearance.MouseDownBackColor = Color.Transparent
            PnlBtn.FlatAppearance.MouseOverBackColor = Color.Transparent
            PnlBtn.BackgroundImage = PnlBtnImg(0)
            PnlBtn.BackgroundImageLayout = ImageLayout.Zoom

        Catch ex As Exception
            If False Then
                MsgBox("SetPnlButtonPro() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Builds a 128x64 image from the 512 registers MBRdRegBuf(0..511), arranged as 8 bands of 64
    ''' registers. The low byte of a register fills the even column 2*LcdCol and the high byte fills
    ''' the odd column next to it. Each bit of a byte is one vertical pixel, placed at y = 63 -
    ''' 8*band - bit, so band 0 bit 0 lands on the bottom line. For example, register 70 (band 1,
    ''' column 6) holding &amp;H0102 sets pixel (12,54) from low bit 1 and pixel (13,55) from high
    ''' bit 0.
    ''' </summary>
    Private Sub DrawLcdPic()

        Dim LcdRow As Integer
        Dim LcdCol As Integer
        Dim LcdBit As Integer
        Dim Lcd0 As Byte
        Dim Lcd1 As Byte
        Dim LcdWrIx As Integer
        Dim LcdWrIx2 As Integer


        ' The previous bitmap is released before a new one is created, so repeated redraws do not
        ' keep old images alive.
        If MyLcdBitmap IsNot Nothing Then
            MyLcdBitmap.Dispose()
        End If

        ' Create new picture..
        MyLcdBitmap = New Bitmap(128, 64)

        ' Only set bits are painted Navy; clear bits keep the new bitmap's initial colour.
        For LcdRow = 0 To 7

            For LcdCol = 0 To 63

                Lcd0 = CByte(MBVariable.MBRdRegBuf(LcdRow * 64 + LcdCol) And &HFF)

                Lcd1 = CByte(CUShort(MBVariable.MBRdRegBuf(LcdRow * 64 + LcdCol) >> 8) And &HFF)

                For LcdBit = 0 To 7

                    LcdWrIx = 63 - 8 * LcdRow - LcdBit
                    LcdWrIx2 = 2 * LcdCol

                    ' Math.Pow(2, LcdBit) gives the masks 1, 2, 4 and so on up to 128, which all
                    ' fit in a Byte for the CByte conversion.
                    If (Lcd0 And CByte(System.Math.Pow(2, LcdBit))) <> 0 Then
                        MyLcdBitmap.SetPixel(LcdWrIx2, LcdWrIx, Color.Navy)
                    End If

                    If (Lcd1 And CByte(System.Math.Pow(2, LcdBit))) <> 0 Then
                        MyLcdBitmap.SetPixel(LcdWrIx2 + 1, LcdWrIx, Color.Navy)
                    End If

                Next

            Next

        Next

        ' Copy to screen...
        PctrBx_Lcd.Image = CType(MyLcdBitmap, Image)

    End Sub

    ''' <summary>
    ''' Loads a .prm file into MBRdRegBuf and, on success, pushes it into the current configuration
    ''' and all the pages. Afterwards, both write-to-device and write-to-file become enabled. If the
    ''' dialog is cancelled, nothing changes except that the buttons are restored to their saved
    ''' states.
    ''' </summary>
    Private Sub ReadFromFile()

        ' Prevent write/read while reading...
        Btn_RdFrmFile.Enabled = False
        ' The toolstrip item's state is kept in a shared MBVariable field rather than a local
        ' variable, and the restore at the end reads it back from that same field.
        MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False

        Dim RdFrmDev As Boolean = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False
        Dim WrToDev As Boolean = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False
        Dim WrToFile As Boolean = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False
        Dim ScrdRead As Boolean = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False
        Dim ScrdWrite As Boolean = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False
        ' --------------

        Dim OpnFlDlg As OpenFileDialog = New OpenFileDialog
        With OpnFlDlg
            .Title = languageDict("ParametersLoadFromFile")
            .Filter = "Prm File (*.prm)|*.prm"
            .AddExtension = True
            .FilterIndex = 1
            .RestoreDirectory = True
            .InitialDirectory = CnfgPrmPathStr
            ' FileSaveTime is refreshed here too, although in this file only WriteToFile uses it,
            ' to build the default file name.
            FileSaveTime = Now
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The pages are refreshed only after GetDeviceCnfgAllFrmFile has copied the loaded
                ' buffer into the configuration, so they show the new values.
                If PrmtrsLoadToPrm(.FileName, _
                                   MBVariable.MBRdRegBuf) = True Then

                    ' Copy read buffer contents to current database, config is done here too...
                    GetDeviceCnfgAllFrmFile()

                    ' Display current config on screen...
                    InitCnfgDigIO()
                    SetPageModuleConfig()
                    SetPageGensConfig()
                    SetPageMainsConfig()
                    SetPageEngConfig()
                    SetPageCommConfig()

                    MsgBox(languageDict("ReadOK!"), MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
                    DeviceIsWriteable = True
                    ' The saved local states are overwritten here, so the restore at the end
                    ' enables both write buttons.
                    WrToDev = True
                    WrToFile = True

                End If

                ' Remember folder...
                Dim MyFiLePaTh As New FileInfo(.FileName)
                ' The folder is remembered whenever the dialog returns OK, even if the load itself
                ' failed.
                CnfgPrmPathStr = MyFiLePaTh.DirectoryName
                My.Settings.CnfgPrmPath = CnfgPrmPathStr
                ' ------------------

            End If
        End With

        ' Re eneble the buttons...
        Btn_RdFrmFile.Enabled = True
        ' Btn_RdFrmFile is always re-enabled, whatever state it had before.
        Btn_RdFrmDev.Enabled = RdFrmDev
        Btn_WrToDev.Enabled = WrToDev
        Btn_WrToFile.Enabled = WrToFile
        Btn_Scd_Evnt_Read.Enabled = ScrdRead
        Btn_Scd_Evnt_Write.Enabled = ScrdWrite
        BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts

    End Sub
    ''' <summary>
    ''' Same sequence as ReadFromFile, except that a successful load enables only write-to-file;
    ''' write-to-device goes back to its earlier state.
    ''' </summary>
    Private Sub ReadFromFileNoScada()

        ' Prevent write/read while reading...
        Btn_RdFrmFile.Enabled = False
        MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False

        Dim RdFrmDev As Boolean = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False
        Dim WrToDev As Boolean = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False
        Dim WrToFile As Boolean = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False
        Dim ScrdRead As Boolean = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False
        Dim ScrdWrite As Boolean = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False
        ' --------------

        Dim OpnFlDlg As OpenFileDialog = New OpenFileDialog
        With OpnFlDlg
            .Title = languageDict("ParametersLoadFromFile")
            .Filter = "Prm File (*.prm)|*.prm"
            .AddExtension = True
            .FilterIndex = 1
            .RestoreDirectory = True
            .InitialDirectory = CnfgPrmPathStr
            FileSaveTime = Now
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                If PrmtrsLoadToPrm(.FileName, _
                                   MBVariable.MBRdRegBuf) = True Then

                    ' Copy read buffer contents to current database, config is done here too...
                    GetDeviceCnfgAllFrmFile()

                    ' Display current config on screen...
                    InitCnfgDigIO()
                    SetPageModuleConfig()
                    SetPageGensConfig()
                    SetPageMainsConfig()
                    SetPageEngConfig()
                    SetPageCommConfig()

                    MsgBox(languageDict("ReadOK!"), MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)

                    DeviceIsWriteable = True
                    ' WrToDev is left unchanged here, which is the one difference from
                    ' ReadFromFile.
                    WrToFile = True

                End If

                ' Remember folder...
                Dim MyFiLePaTh As New FileInfo(.FileName)
                CnfgPrmPathStr = MyFiLePaTh.DirectoryName
                My.Settings.CnfgPrmPath = CnfgPrmPathStr
                ' ------------------

            End If
        End With

        ' Re eneble the buttons...
        Btn_RdFrmFile.Enabled = True
        Btn_RdFrmDev.Enabled = RdFrmDev
        Btn_WrToDev.Enabled = WrToDev
        Btn_WrToFile.Enabled = WrToFile
        Btn_Scd_Evnt_Read.Enabled = ScrdRead
        Btn_Scd_Evnt_Write.Enabled = ScrdWrite
        BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts

    End Sub

    ''' <summary>
    ''' While scan mode is active and the device is connected, the load is not done here; it is
    ''' queued as request type 3 with fast response. Otherwise the file is loaded at once, using the
    ''' variant that does not enable write-to-device.
    ''' </summary>
    Private Sub Btn_RdFrmFile_Click(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) _
                                    Handles Btn_RdFrmFile.Click
        If ScanModeActive = True And ConnectStatus Then
            RequestType = 3
            RequestPending = True
            FastRqstRspns = True
        Else
            ReadFromFileNoScada()
        End If

    End Sub
    ''' <summary>
    ''' Reads the whole configuration from the device while the config pages and transfer buttons
    ''' are disabled. The pages are refreshed, and DeviceIsWriteable is set, only when
    ''' ReadSequenceSuccesfullyDone reports a complete read; otherwise the pages are left unchanged
    ''' and a failure status is shown.
    ''' </summary>
    Private Sub ReadFromDevice()

        AllConfgTbPgEnbDis(False)
        ' Write-to-device and write-to-file are disabled here, and this method does not re-enable
        ' them afterwards.
        Btn_RdFrmDev.Enabled = False
        Btn_WrToDev.Enabled = False
        Btn_WrToFile.Enabled = False
        Btn_RdFrmFile.Enabled = False
        MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        Dim ScrdRead As Boolean = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False
        Dim ScrdWrite As Boolean = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False

        ' Verify that reading of the device went right, if not-->discard all!..
        Try

            ' Read from device....
            GetDeviceCnfgAll()

            ' If ReadAll succesfull then copy read buffer contents to current config buffer, else do not!
            If ReadSequenceSuccesfullyDone Then

                InitCnfgDigIO()
                SetPageModuleConfig()
                SetPageGensConfig()
                SetPageMainsConfig()
                SetPageEngConfig()
                SetPageCommConfig()

                ' The connection status is fetched only after a successful read, once the pages
                ' have been filled.
                GetDevConStatus()
                DeviceIsWriteable = True

            Else
                TlStrp_ReadState.Text = languageDict("ReadPackageFail")
            End If

        Catch ex As Exception

            ' On an exception the pages are re-enabled here and again at the end, and the error
            ' message is never shown because of the False guard.
            AllConfgTbPgEnbDis(True)
            TlStrp_ReadState.Text = languageDict("ReadPackageFail")
            If False Then
                MsgBox("ReadFromDevice() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If

        End Try

        ' Re eneble the buttons...
        Btn_RdFrmDev.Enabled = True
        Btn_RdFrmFile.Enabled = True
        Btn_Scd_Evnt_Read.Enabled = ScrdRead
        Btn_Scd_Evnt_Write.Enabled = ScrdWrite
        BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts
        AllConfgTbPgEnbDis(True)

    End Sub

    ''' <summary>
    ''' Gathers all page values into MBWrRegBuf, marks the buffer with a checksum, and saves it to a
    ''' user-chosen .prm file. Every transfer button, including read-from-file, is restored to its
    ''' saved state at the end.
    ''' </summary>
    Private Sub WriteToFile()

            ' Prevent write/read while reading...
            MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
            BtMdTlStrpMnItm.Enabled = False

            Dim WrToDev As Boolean = Btn_WrToDev.Enabled
            Btn_WrToDev.Enabled = False
            Dim RdFrmDev As Boolean = Btn_RdFrmDev.Enabled
            Btn_RdFrmDev.Enabled = False
            Dim WrToFile As Boolean = Btn_WrToFile.Enabled
            Btn_WrToFile.Enabled = False
            Dim RdFrmFile As Boolean = Btn_RdFrmFile.Enabled
            Btn_RdFrmFile.Enabled = False
            Dim ScrdRead As Boolean = Btn_Scd_Evnt_Read.Enabled
            Btn_Scd_Evnt_Read.Enabled = False
            Dim ScrdWrite As Boolean = Btn_Scd_Evnt_Write.Enabled
            Btn_Scd_Evnt_Write.Enabled = False

        Try

            ' Read pages...
            GetAllPageCnfgData()
            ' SetWrRegBufChckSum(True) is paired with SetWrRegBufChckSum(False), which sits after
            ' the Try block, so it runs on success, on cancel and on exception.
            SetWrRegBufChckSum(True)

            Dim ReadOk As Boolean

            Dim SaveFlDlg As SaveFileDialog = New SaveFileDialog

            With SaveFlDlg
                .Title = languageDict("ParametersSaveToFile")
                .AddExtension = True
                .Filter = "Parameters File (*.prm)|*.prm"
                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory = CnfgPrmPathStr
                FileSaveTime = Now
                ' The default name is Parameters_, then PrmTypInfo(0) as four uppercase hex
                ' digits, then _ID and the slave address padded to three digits, then a
                ' ddMMyy_HHmmss stamp. For example, &H1A2B and address 7 give
                ' Parameters_1A2B_ID007_ followed by the stamp.
                .FileName = "Parameters" + "_" + MBVariable.PrmTypInfo(0).ToString("X4") + "_ID" + _
                            String.Format("{0:000}", MBSlvAddrVar) + "_" + _
                            String.Format("{0:ddMMyy}_{1:HHmmss}", FileSaveTime, FileSaveTime)
                If .ShowDialog = DialogResult.OK Then
                    ' Despite its name, ReadOk holds the result of the save. The success message
                    ' appears only when it is True, but the folder is remembered either way.
                    ReadOk = PrmtrsSaveToPrm(.FileName, MBVariable.MBWrRegBuf)
                    If ReadOk Then
                        MsgBox(MainControlModule.languageDict("WriteOK"), _
                               MsgBoxStyle.Information, _
                               MainControlModule.languageDict("ParametersSaveToFile"))
                    End If

                    ' Remember folder...
                    Dim MyFiLePaTh As New FileInfo(.FileName)
                    CnfgPrmPathStr = MyFiLePaTh.DirectoryName
                    My.Settings.CnfgPrmPath = CnfgPrmPathStr
                    ' ------------------

                End If
            End With

        Catch ex As Exception

            ' Unlike the other routines here, this error message is actually shown.
            MsgBox("WriteToFile() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)

        End Try

            SetWrRegBufChckSum(False)
            ' Re eneble the buttons...
            Btn_WrToDev.Enabled = WrToDev
            Btn_RdFrmDev.Enabled = RdFrmDev
            Btn_RdFrmFile.Enabled = RdFrmFile
            Btn_WrToFile.Enabled = WrToFile
            Btn_Scd_Evnt_Read.Enabled = ScrdRead
            Btn_Scd_Evnt_Write.Enabled = ScrdWrite
            BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts

    End Sub
    ''' <summary>
    ''' Writes the page configuration to the device through a chain of checks, and each check must
    ''' pass before the next one runs. First the device must be connected, then the parameter type
    ''' must match the device type, then GetDevCommCnfg must return 1. After that the pages are
    ''' gathered, and GetDevicePassWord and then UnLockDevCnfgWrPassWord must each return 1. Only
    ''' then is the multi-register write performed.
    ''' </summary>
    Private Sub WriteToDevice()

        MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        Dim WrToDev As Boolean = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False
        Dim RdFrmDev As Boolean = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False
        Dim WrToFile As Boolean = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False
        Dim RdFrmFile As Boolean = Btn_RdFrmFile.Enabled
        Btn_RdFrmFile.Enabled = False
        Dim ScrdRead As Boolean = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False
        Dim ScrdWrite As Boolean = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False

        AllConfgTbPgEnbDis(False)

        Try

            If ConnectStatus Then

                ' Parameters are written only when the first type word of the loaded parameters
                ' equals the device's own type word; otherwise the user gets WriteToDeviceMsg3.
                If PrmTypInfo(0) = DevTypInfo(0) Then

                    Dim ChckWrDev As Byte = 0
                    ChckWrDev = GetDevCommCnfg(ConnectType)
                    If (ChckWrDev = 1) Then
                        GetAllPageCnfgData()
                        ' When GetDevicePassWord does not return 1, the chain stops without
                        ' showing any message.
                        ChckWrDev = GetDevicePassWord()   ' --- Saves Dtaddr 2001H 1 Reg. ---
                        If (ChckWrDev = 1) Then
                            ChckWrDev = UnLockDevCnfgWrPassWord()
                            If (ChckWrDev = 1) Then
                                ' Both branches perform the same sequence: set the shared MB
                                ' variables, start the progress bar, write, stop the progress bar,
                                ' and report the result.
                                If isGSMOverScada Then
                                    MBVariable.SetMBVars(&H80, &H40, &H1E)
                                    SetPrgrssBrVal(True, 64, 30, 1, 1)
                                    TlStrp_ReadState.Text = MainControlModule.languageDict("WriteStarted")
                                    ChckWrDev = Glb_WriteMultiRegister()
                                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                                    ' The status shows WriteDone only when the write returns
                                    ' exactly 1; any other value shows the connection message.
                                    TlStrp_ReadState.Text = MainControlModule.languageDict(If(ChckWrDev = 1, "WriteDone", "Pleasechecktheconnection!"))
                                Else
                                    MBVariable.SetMBVars(&H80, &H40, &H1E)
                                    SetPrgrssBrVal(True, 64, 30, 1, 1)
                                    TlStrp_ReadState.Text = MainControlModule.languageDict("WriteStarted")
                                    ChckWrDev = Glb_WriteMultiRegister()
                                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                                    TlStrp_ReadState.Text = MainControlModule.languageDict(If(ChckWrDev = 1, "WriteDone", "Pleasechecktheconnection!"))
                                End If
                            Else
                                MsgBox(MainControlModule.languageDict("WriteToDeviceMsg1"), _
                                       MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
                            End If
                        End If

                    Else
                        MsgBox(MainControlModule.languageDict("WriteToDeviceMsg2"), _
                               MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)

                    End If
                Else
                    MsgBox(MainControlModule.languageDict("WriteToDeviceMsg3"), _
                           MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
                End If

            Else
                ' When there is no connection, only the status label changes; no message box
                ' appears.
                TlStrpLbl1_DataSts.Text = MainControlModule.languageDict("Pleasechecktheconnection!")
            End If

        Catch ex As Exception

            AllConfgTbPgEnbDis(True)
            If False Then
                MsgBox("WriteToDevice() : ---> " + ex.Message, _
                       MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

        AllConfgTbPgEnbDis(True)
        Btn_WrToDev.Enabled = WrToDev
        Btn_RdFrmDev.Enabled = RdFrmDev
        Btn_WrToFile.Enabled = WrToFile
        Btn_RdFrmFile.Enabled = RdFrmFile
        Btn_Scd_Evnt_Read.Enabled = ScrdRead
        Btn_Scd_Evnt_Write.Enabled = ScrdWrite
        BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts

    End Sub

    ''' <summary>
    ''' Does not write immediately; it queues request type 4 with fast response for later handling.
    ''' </summary>
    Private Sub Btn_WrToDev_Click(ByVal sender As System.Object, _
                                  ByVal e As System.EventArgs) _
                                  Handles Btn_WrToDev.Click

        ' write to device....
        RequestType = 4
        RequestPending = True
        FastRqstRspns = True

    End Sub

    ''' <summary>
    ''' Selecting the SCADA tab always shows main tab 0. Selecting the config tab shows MainTabIx
    ''' when config mode is already enabled or CheckPassWord succeeds, and falls back to tab 0
    ''' otherwise. Any other tab causes no action.
    ''' </summary>
    Private Sub TbCntrl1_Main_SelectedIndexChanged(ByVal sender As Object, _
                                                   ByVal e As System.EventArgs) _
                                                   Handles TbCntrl1_Main.SelectedIndexChanged

        Dim TbCtrSltIdx As String
        TbCtrSltIdx = Me.TbCntrl1_Main.SelectedTab.Name

        If TbCtrSltIdx = TbPg_ScadaMain.Name Then
            SlctMainTab(0)
        ElseIf TbCtrSltIdx = TbPg_ConfigMain.Name Then
            If CnfgModeEnable Then
                SlctMainTab(MainTabIx)
            Else
                If CheckPassWord() Then
                    SlctMainTab(MainTabIx)
                Else
                    ' Return 0 index page...
                    SlctMainTab(0)
                    ' ----------------------
                End If
            End If
        End If

    End Sub

    Private Sub TbCntrl_AllViewScd_SelectedIndexChanged(ByVal sender As Object, _
                                                        ByVal e As System.EventArgs) _
                                                        Handles TbCntrl_AllViewScd.SelectedIndexChanged

        ' The tab index is used directly as the root-node index, so the tree needs at least as
        ' many root nodes as there are tabs, or an out-of-range error follows.
        Dim TbCtrIdxInt As Integer = CInt(Me.TbCntrl_AllViewScd.SelectedIndex)
        TrVw_MainScd.SelectedNode = TrVw_MainScd.Nodes(TbCtrIdxInt)
        TrVw_MainScd.Select()

    End Sub

    ''' <summary>
    ''' Keeps the config tree in step with the device-config tabs: each listed tab selects the
    ''' matching child, 0 to 8, of the tree's first root node. When AllEvntEnb is False, the handler
    ''' does nothing.
    ''' </summary>
    Private Sub TbCntrl_DevCnfg_SelectedIndexChanged(ByVal sender As Object, _
                                                     ByVal e As System.EventArgs) _
                                                     Handles TbCntrl_DevCnfg.SelectedIndexChanged

        Dim TbCtrSltIdx As String

        If AllEvntEnb Then

            TbCtrSltIdx = Me.TbCntrl_DevCnfg.SelectedTab.Name

            If TbCtrSltIdx = TbPg_DevCnfgFnct.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(0)
            ElseIf TbCtrSltIdx = TbPg_DevCnfgScr.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(1)
            ElseIf TbCtrSltIdx = TbPg_DevCnfgOpt.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(2)
            ElseIf TbCtrSltIdx = TbPg_DevCnfgTmr.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(3)
            ElseIf TbCtrSltIdx = TbPg_DevCnfgExc.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(4)
            ElseIf TbCtrSltIdx = TbPg_DevCnfgSchdl.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(5)
            ElseIf TbCtrSltIdx = TbPg_DevCnfgRmtBattery.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(6)
            ElseIf TbCtrSltIdx = TbPg_DevCnfgTime.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(7)
            ElseIf TbCtrSltIdx = TbPg_DevCnfgDataLog.Name Then
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(8)
            End If
            ' The tree takes focus even when the selected tab matches none of the listed pages, in
            ' which case its selected node stays as it was.
            TrVw_MainConfig.Select()

        End If

    End Sub

End Class
End Namespace
