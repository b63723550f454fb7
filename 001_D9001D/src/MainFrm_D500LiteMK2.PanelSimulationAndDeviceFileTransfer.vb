' Mirrors the device front panel on screen, queues simulated key presses, draws the device LCD,
' and moves the full parameter set between .prm files, the device and the configuration pages. LED
' states in MBVariable.DevLedSts choose which image each panel button and the single-line picture
' show. The LCD bitmap is rebuilt from MBRdRegBuf. Several click handlers only set RequestType,
' RequestPending and FastRqstRspns, so the real work runs later in the request loop. Each long
' file or device action saves the Enabled state of the related buttons and menu item, disables
' them, and restores them when it finishes.
Imports System.IO
Imports System.IO.Ports
Imports AquaGauge
Imports System.Math
Namespace D9001D
Partial Public Class MainFrm_D500LiteMK2
    Inherits System.Windows.Forms.Form
#Region "Control, Button, Menu Click functons"
    ''' <summary>
    ''' Picks one of four single-line images from LEDs 1 and 0. The index is (LED 1 on ? 1 : 0) +
    ''' (LED 0 on ? 2 : 0). For example, DevLedSts(1)=0 and DevLedSts(0)=5 gives image 2. The four
    ''' branches cover every on/off combination, so an image is always assigned.
    ''' </summary>
    Private Sub SetCntctrD500()
        If MBVariable.DevLedSts(1) = 0 And MBVariable.DevLedSts(0) = 0 Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(0)
        ElseIf MBVariable.DevLedSts(1) <> 0 And MBVariable.DevLedSts(0) = 0 Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(1)
        ElseIf MBVariable.DevLedSts(1) = 0 And MBVariable.DevLedSts(0) <> 0 Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(2)
        ElseIf MBVariable.DevLedSts(1) <> 0 And MBVariable.DevLedSts(0) <> 0 Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(3)
        End If
    End Sub
    ''' <summary>
    ''' Each key LED maps to image 0 when zero and image 2 when nonzero. The method then redraws the
    ''' single-line picture from the D700 LED indices.
    ''' </summary>
    Private Sub RefreshD700KBLeds()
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

        ' LED 20 takes priority: while it is nonzero the MC key shows image 4 whatever LED 21
        ' holds. LED 21 only matters when LED 20 is zero.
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
        SetCntctrD700()
    End Sub
    ''' <summary>
    ''' Uses the same four-way image mapping as SetCntctrD500, but reads LED 23 in place of LED 1
    ''' and LED 14 in place of LED 0.
    ''' </summary>
    Private Sub SetCntctrD700()
        If MBVariable.DevLedSts(23) = 0 And MBVariable.DevLedSts(14) = 0 Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(0)
        ElseIf MBVariable.DevLedSts(23) <> 0 And MBVariable.DevLedSts(14) = 0 Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(1)
        ElseIf MBVariable.DevLedSts(23) = 0 And MBVariable.DevLedSts(14) <> 0 Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(2)
        ElseIf MBVariable.DevLedSts(23) <> 0 And MBVariable.DevLedSts(14) <> 0 Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(3)
        End If
    End Sub
    ''' <summary>
    ''' Writes the simulated key code to register &amp;H2001 with a single-register write. SimButEnb
    ''' is set back to True on both success and exception, so a failed write does not block later
    ''' presses.
    ''' </summary>
    Public Sub SendSimulateButton(ByVal ButIx As UShort)
        Try
            ' The write call takes no arguments, so the value and address are placed in these
            ' shared variables just before it.
            MBRegisterDataVar = ButIx
            MBDtAddrVar = &H2001
            Glb_WriteSingleRegister()
            SimButEnb = True
        Catch ex As Exception
            SimButEnb = True
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' A zero code is ignored. Any other code is stored in SimButton and queued as request type 12
    ''' with a fast response. SimButEnb stays False until SendSimulateButton or an exception sets it
    ''' back.
    ''' </summary>
    Private Sub PrepareSimButton(ByVal ButIx As UShort)
        Try
            If ButIx > 0 Then
                SimButEnb = False
                SimButton = ButIx
                RequestType = 12
                RequestPending = True
                FastRqstRspns = True
            End If
        Catch ex As Exception
            SimButEnb = True
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Must run before the LED refresh methods, because they index the image arrays of the MyBtnImg
    ''' created here. Exceptions are swallowed, which can leave some buttons without their images.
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
            ' The single-line picture starts on image 0, the same image chosen when both of its
            ' LEDs are off.
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(0)
            PctrBx_SnglLine.BackgroundImageLayout = ImageLayout.Zoom
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Makes the button flat and borderless, with transparent hover and pressed colours, so only
    ''' its background image shows. Image 0 is the starting image. An empty image array throws, and
    ''' the exception is swallowed after the earlier properties are already set.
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
#End Region
#Region "Draw LCD, set G/M/E and main config pages"
    ''' <summary>
    ''' Builds a 128x64 bitmap from the first 512 entries of MBRdRegBuf, as 8 pages of 64 registers.
    ''' Each register supplies two adjacent columns: the low byte gives column 2*Abb and the high
    ''' byte gives column 2*Abb+1. Bit Pn lands on row 63 - 8*Pa - Pn, so page 0 bit 0 is the bottom
    ''' row. Example: Pa=1, Abb=3 reads entry 67. A value of &amp;H0201 sets pixel (6,55) from low
    ''' bit 0 and pixel (7,54) from high bit 1. Only set bits are painted; the rest keep the new
    ''' bitmap's default.
    ''' </summary>
    Private Sub DrawLcdPic()
        Dim Pa As Integer
        Dim Pba As Byte
        Dim Pbb As Byte
        Dim Abb As Integer
        Dim Xp As Integer
        Dim Yp As Integer
        ' A new bitmap is made on every call, so the previous one is disposed here to release its
        ' resources.
        If Not MyLcdBitmap Is Nothing Then
            MyLcdBitmap.Dispose()
        End If
        MyLcdBitmap = New Bitmap(&H80, &H40)
        For Pa = &H0 To 7
            For Abb = &H0 To 63
                ' The mask and the shift by 8 split one register into its low and high bytes, each
                ' within the Byte range.
                Pba = CByte(MBVariable.MBRdRegBuf(Pa * &H40 + Abb) And &HFF)
                Pbb = CByte((MBVariable.MBRdRegBuf(Pa * &H40 + Abb) >> 8) And &HFF)
                For Pn As Integer = &H0 To 7
                    Yp = 63 - 8 * Pa - Pn : Xp = 2 * Abb
                    ' 2 ^ Pn is computed as a Double and converted to the single-bit masks 1
                    ' through 128.
                    If (Pba And CByte(2 ^ Pn)) <> 0 Then
                        MyLcdBitmap.SetPixel(Xp, Yp, Color.Navy)
                    End If
                    If (Pbb And CByte(2 ^ Pn)) <> 0 Then
                        MyLcdBitmap.SetPixel(Xp + &H1, Yp, Color.Navy)
                    End If
                Next
            Next
        Next
        PctrBx_Lcd.Image = MyLcdBitmap
    End Sub
#End Region
#Region "Read/Write from/to file and device "
    ''' <summary>
    ''' After a successful load into MBRdRegBuf, the configuration pages are refreshed from the
    ''' loaded data. The device is then marked writeable, and both write buttons are re-enabled. If
    ''' the load fails, or the dialog is cancelled, the buttons return to the states saved on entry.
    ''' Btn_RdFrmFile is always re-enabled.
    ''' </summary>
    Private Sub ReadFromFile()
        Dim MyFileInfo As FileInfo
        Dim MyOpenFileDlg As OpenFileDialog
        Btn_RdFrmFile.Enabled = False
        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        Dim RdFrmDevSts As Boolean = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False
        Dim WrToDevSts As Boolean = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False
        Dim WrToFileSts As Boolean = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False
        Dim RdScdEvtSts As Boolean = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False
        Dim WrScdEvtSts As Boolean = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False
        MyOpenFileDlg = New OpenFileDialog
        With MyOpenFileDlg
            .Title = languageDict("ParametersLoadFromFile")
            .Filter = "Prm File (*.prm)|*.prm"
            .AddExtension = True
            .FilterIndex = &H1
            .RestoreDirectory = True
            .InitialDirectory = CnfgPrmPathStr
            FileSaveTime = Now
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' GetDeviceCnfgAllFrmFile runs first so the digital I/O setup and page setters
                ' that follow work from the freshly loaded data.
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
                    WrToDevSts = True
                    WrToFileSts = True
                End If
                ' The chosen folder is remembered in settings after any OK in the dialog, even
                ' when the load itself failed.
                MyFileInfo = New FileInfo(.FileName)
                CnfgPrmPathStr = MyFileInfo.DirectoryName
                My.Settings.CnfgPrmPath = CnfgPrmPathStr
            End If
        End With
        Btn_RdFrmFile.Enabled = True
        Btn_RdFrmDev.Enabled = RdFrmDevSts
        Btn_WrToDev.Enabled = WrToDevSts
        Btn_WrToFile.Enabled = WrToFileSts
        Btn_Scd_Evnt_Read.Enabled = RdScdEvtSts
        Btn_Scd_Evnt_Write.Enabled = WrScdEvtSts
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
    End Sub
    ''' <summary>
    ''' Same flow as ReadFromFile, except a successful load does not enable Btn_WrToDev. That button
    ''' keeps the state it had on entry.
    ''' </summary>
    Private Sub ReadFromFileNoScada()
        Dim MyFileInfo As FileInfo
        Dim MyOpenFileDlg As OpenFileDialog
        Btn_RdFrmFile.Enabled = False
        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        Dim RdFrmDevSts As Boolean = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False
        Dim WrToDevSts As Boolean = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False
        Dim WrToFileSts As Boolean = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False
        Dim RdScdEvtSts As Boolean = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False
        Dim WrScdEvtSts As Boolean = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False
        MyOpenFileDlg = New OpenFileDialog
        With MyOpenFileDlg
            .Title = languageDict("ParametersLoadFromFile")
            .Filter = "Prm File (*.prm)|*.prm"
            .AddExtension = True
            .FilterIndex = &H1
            .RestoreDirectory = True
            .InitialDirectory = CnfgPrmPathStr
            FileSaveTime = Now
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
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
                    ' Only the write-to-file button is switched on here; WrToDevSts keeps its
                    ' saved value.
                    WrToFileSts = True
                End If
                MyFileInfo = New FileInfo(.FileName)
                CnfgPrmPathStr = MyFileInfo.DirectoryName
                My.Settings.CnfgPrmPath = CnfgPrmPathStr
            End If
        End With
        Btn_RdFrmFile.Enabled = True
        Btn_RdFrmDev.Enabled = RdFrmDevSts
        Btn_WrToDev.Enabled = WrToDevSts
        Btn_WrToFile.Enabled = WrToFileSts
        Btn_Scd_Evnt_Read.Enabled = RdScdEvtSts
        Btn_Scd_Evnt_Write.Enabled = WrScdEvtSts
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
    End Sub
    ''' <summary>
    ''' While scan mode is active and connected, the read is queued as request type 3 with a fast
    ''' response. Otherwise the file is loaded at once through ReadFromFileNoScada.
    ''' </summary>
    Private Sub Btn_RdFrmFile_Click(sender As Object, e As EventArgs) Handles Btn_RdFrmFile.Click
        If ScanModeActive And ConnectStatus Then
            RequestType = 3
            RequestPending = True
            FastRqstRspns = True
        Else
            ReadFromFileNoScada()
        End If
    End Sub
    ''' <summary>
    ''' Disables the configuration tabs and the file and device buttons, then reads the whole
    ''' configuration. The pages are refreshed only when ReadSequenceSuccesfullyDone is set
    ''' afterwards; otherwise the status strip reports the failure. Btn_WrToDev and Btn_WrToFile are
    ''' not saved or restored here, so they remain disabled when this method returns.
    ''' </summary>
    Private Sub ReadFromDevice()
        Dim ScdEvtRdSts As Boolean
        Dim ScdEvtWrSts As Boolean
        AllConfgTbPgEnbDis(False)
        Btn_RdFrmDev.Enabled = False
        Btn_WrToDev.Enabled = False
        Btn_WrToFile.Enabled = False
        Btn_RdFrmFile.Enabled = False
        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        ScdEvtRdSts = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False
        ScdEvtWrSts = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False
        Try
            GetDeviceCnfgAll()
            ' This flag is checked after the read call, so a read that does not throw can still
            ' count as failed.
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
                TlStrp_ReadState.Text = languageDict("ReadPackageFail")
            End If
        Catch ex As Exception
            AllConfgTbPgEnbDis(True)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
        End Try
        Btn_RdFrmDev.Enabled = True
        Btn_RdFrmFile.Enabled = True
        Btn_Scd_Evnt_Read.Enabled = ScdEvtRdSts
        Btn_Scd_Evnt_Write.Enabled = ScdEvtWrSts
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
        AllConfgTbPgEnbDis(True)
    End Sub
    ''' <summary>
    ''' Gathers the current page values, calls SetWrRegBufChckSum(True), and saves MBWrRegBuf to the
    ''' chosen .prm file. SetWrRegBufChckSum(False) is called afterwards on both the normal and the
    ''' exception path. Every saved button state is restored at the end.
    ''' </summary>
    Private Sub WriteToFile()
        Dim RdFrmFileSts As Boolean
        Dim RdFrmDevSts As Boolean
        Dim WrToDevSts As Boolean
        Dim WrToFileSts As Boolean
        Dim RdScdEvtSts As Boolean
        Dim WrScdEvtSts As Boolean
        Dim MySaveFileDlg As SaveFileDialog
        Dim MyFileInfo As FileInfo
        Try
            BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
            BtMdTlStrpMnItm.Enabled = False
            WrToDevSts = Btn_WrToDev.Enabled
            Btn_WrToDev.Enabled = False
            RdFrmDevSts = Btn_RdFrmDev.Enabled
            Btn_RdFrmDev.Enabled = False
            WrToFileSts = Btn_WrToFile.Enabled
            Btn_WrToFile.Enabled = False
            RdFrmFileSts = Btn_RdFrmFile.Enabled
            Btn_RdFrmFile.Enabled = False
            RdScdEvtSts = Btn_Scd_Evnt_Read.Enabled
            Btn_Scd_Evnt_Read.Enabled = False
            WrScdEvtSts = Btn_Scd_Evnt_Write.Enabled
            Btn_Scd_Evnt_Write.Enabled = False
            GetAllPageCnfgData()
            SetWrRegBufChckSum(True)
            MySaveFileDlg = New SaveFileDialog
            With MySaveFileDlg
                .Title = languageDict("ParametersSaveToFile")
                .AddExtension = True
                .Filter = "Parameters File (*.prm)|*.prm"
                .FilterIndex = &H1
                .RestoreDirectory = True
                .InitialDirectory = CnfgPrmPathStr
                FileSaveTime = Now
                ' Builds the default name from the type word as 4-digit upper-case hex, the slave
                ' address padded to 3 digits, and the time as ddMMyy_HHmmss. For example, type
                ' &H1A2B and address 5 give "Parameters_1A2B_ID005_" followed by the date and
                ' time.
                .FileName = "Parameters_" & PrmTypInfo(0).ToString("X4") & "_ID" & String.Format("{0:000}", MBSlvAddrVar) & "_" & String.Format("{0:ddMMyy}_{1:HHmmss}", FileSaveTime, FileSaveTime)
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    If PrmtrsSaveToPrm(.FileName, MBWrRegBuf) Then
                        MsgBox(languageDict("WriteOK"), MsgBoxStyle.Information, languageDict("ParametersSaveToFile"))
                    End If
                    ' The folder is stored even when PrmtrsSaveToPrm returns False.
                    MyFileInfo = New FileInfo(.FileName)
                    CnfgPrmPathStr = MyFileInfo.DirectoryName
                    My.Settings.CnfgPrmPath = CnfgPrmPathStr
                End If
            End With
            ' Sets the flag back after the save, so the True setting only spans the file write.
            SetWrRegBufChckSum(False)
        Catch ex As Exception
            SetWrRegBufChckSum(False)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
        End Try
        Btn_WrToDev.Enabled = WrToDevSts
        Btn_RdFrmDev.Enabled = RdFrmDevSts
        Btn_RdFrmFile.Enabled = RdFrmFileSts
        Btn_WrToFile.Enabled = WrToFileSts
        Btn_Scd_Evnt_Read.Enabled = RdScdEvtSts
        Btn_Scd_Evnt_Write.Enabled = WrScdEvtSts
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
    End Sub
    ''' <summary>
    ''' Checks run in order: the connection, then a match between the parameter type word and the
    ''' device type, then reading the communication settings, then reading and unlocking the
    ''' password. Each check must pass, with a result of 1 where a status is returned, before any
    ''' registers are written. A failed type match, communication read or unlock shows a message. A
    ''' failed password read returns silently. All saved button states and the configuration tabs
    ''' are restored at the end.
    ''' </summary>
    Private Sub WriteToDevice()
        Dim RdFrmFileSts As Boolean
        Dim RdScdEvtSts As Boolean
        Dim WrScdEvtSts As Boolean
        Dim RdFrmDevSts As Boolean
        Dim WrToDevSts As Boolean
        Dim WrToFileSts As Boolean
        Dim sts As Byte
        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        WrToDevSts = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False
        RdFrmDevSts = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False
        WrToFileSts = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False
        RdFrmFileSts = Btn_RdFrmFile.Enabled
        Btn_RdFrmFile.Enabled = False
        RdScdEvtSts = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False
        WrScdEvtSts = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False
        AllConfgTbPgEnbDis(False)
        Try
            If ConnectStatus Then
                ' A parameter set whose first type word differs from the connected device's is
                ' refused with WriteToDeviceMsg3.
                If PrmTypInfo(0) = DevTypInfo(0) Then
                    sts = 0 : sts = GetDevCommCnfg(ConnectType)
                    If sts = 1 Then
                        ' The page values are gathered before the password steps, immediately
                        ' before the multi-register write.
                        GetAllPageCnfgData() : sts = GetDevicePassWord()
                        If sts = 1 Then
                            sts = UnLockDevCnfgWrPassWord()
                            If sts = 1 Then
                                If isGSMOverScada Then
                                    SetMBVars(128, 64, 30)
                                    SetPrgrssBrVal(True, 64, 30, 1, 1)
                                    TlStrp_ReadState.Text = languageDict("WriteStarted")
                                    ' A return value of 1 means success and shows WriteDone; any
                                    ' other value shows the connection warning.
                                    sts = Glb_WriteMultiRegister()
                                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                                    TlStrp_ReadState.Text = languageDict(If(sts = 1, "WriteDone", "Pleasechecktheconnection!"))
                                Else
                                    SetMBVars(128, 64, 30)
                                    SetPrgrssBrVal(True, 64, 30, 1, 1)
                                    TlStrp_ReadState.Text = languageDict("WriteStarted")
                                    sts = Glb_WriteMultiRegister()
                                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                                    TlStrp_ReadState.Text = languageDict(If(sts = 1, "WriteDone", "Pleasechecktheconnection!"))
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
            ' The exception path also resets the progress bar and shows the error both in the
            ' status strip and in a message box.
            AllConfgTbPgEnbDis(True)
            SetPrgrssBrVal(False, 64, 32, 1, 0)
            TlStrp_ReadState.Text = ex.Message
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
        End Try
        AllConfgTbPgEnbDis(True)
        Btn_WrToDev.Enabled = WrToDevSts
        Btn_RdFrmDev.Enabled = RdFrmDevSts
        Btn_WrToFile.Enabled = WrToFileSts
        Btn_RdFrmFile.Enabled = RdFrmFileSts
        Btn_Scd_Evnt_Read.Enabled = RdScdEvtSts
        Btn_Scd_Evnt_Write.Enabled = WrScdEvtSts
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
    End Sub
    ''' <summary>
    ''' Does not call WriteToDevice directly; it queues request type 4 with a fast response for the
    ''' request loop.
    ''' </summary>
    Private Sub Btn_WrToDev_Click(sender As Object, e As EventArgs) Handles Btn_WrToDev.Click
        RequestType = 4
        RequestPending = True
        FastRqstRspns = True
    End Sub
#End Region
#Region "Main control part events"
    ''' <summary>
    ''' Selecting the SCADA tab always opens main tab 0. The configuration tab opens MainTabIx
    ''' without a prompt when CnfgModeEnable is set, or when CheckPassWord succeeds. Otherwise the
    ''' view falls back to tab 0.
    ''' </summary>
    Private Sub TbCntrl1_Main_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TbCntrl1_Main.SelectedIndexChanged
        Select Case TbCntrl1_Main.SelectedTab.Name
            Case TbPg_ScadaMain.Name
                SlctMainTab(0)
            Case TbPg_ConfigMain.Name
                If CnfgModeEnable Then
                    SlctMainTab(MainTabIx)
                ElseIf CheckPassWord() Then
                    SlctMainTab(MainTabIx)
                Else
                    SlctMainTab(0)
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Keeps tab index i in step with root node i of the tree. The tree must have at least as many
    ''' root nodes as there are tabs, or the node lookup goes out of range.
    ''' </summary>
    Private Sub TbCntrl_AllViewScd_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TbCntrl_AllViewScd.SelectedIndexChanged
        Dim TbSlIx As Integer
        TbSlIx = TbCntrl_AllViewScd.SelectedIndex
        TrVw_MainScd.SelectedNode = TrVw_MainScd.Nodes(TbSlIx)
        TrVw_MainScd.Select()
    End Sub
    ''' <summary>
    ''' Runs only while AllEvntEnb is set. Maps each device-config tab to a child of the first root
    ''' node, in order 0 through 8. A tab not listed leaves the selected node unchanged but still
    ''' moves focus to the tree.
    ''' </summary>
    Private Sub TbCntrl_DevCnfg_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TbCntrl_DevCnfg.SelectedIndexChanged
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
#End Region
End Class
End Namespace
