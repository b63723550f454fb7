' Keeps the form's panel images, simulated keypad, LCD view and parameter transfers in step with
' the Modbus data held in MBVariable. Refresh routines read status words from MBVariable.DevLedSts
' and swap in background images from the MyBtnImg set, so InitPnlButton has to build that set
' before any refresh runs. Simulated key presses, device writes and scanned file reads are not
' sent at once. Their handlers set RequestType, RequestPending and MBVariable.FastRqstRspns, and
' the transfer itself happens when that pending request is serviced. Parameter reads and writes,
' to a .prm file or to the device, disable the transfer buttons and move data between MBRdRegBuf
' or MBWrRegBuf and the configuration pages. They then restore the buttons.
Imports System
Imports System.IO
Imports DK_MultiControls
Imports System.IO.Ports
Imports System.Drawing
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports AxWMPLib
Imports System.Windows.Forms.DataVisualization.Charting

Imports Scada
Imports ScadaTypes
Imports MBDefs
Imports AquaGauge
Imports System.Resources


Namespace D9001D
Partial Public Class MainFrm_D510
    Inherits System.Windows.Forms.Form

#Region "Refresh User Interface Fonctions"

    ''' <summary>
    ''' Picks one of four MnsGnsCntImg frames by treating two status words as a two-bit index:
    ''' DevLedSts(1) non-zero adds 1 and DevLedSts(0) non-zero adds 2. For example, DevLedSts(1)=0
    ''' with DevLedSts(0)=5 selects frame 2. The four branches cover every combination, so exactly
    ''' one image is always set.
    ''' </summary>
    Private Sub SetCntctrD500()

        If ((MBVariable.DevLedSts(1) = &H0) And (MBVariable.DevLedSts(0) = &H0)) Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(0)
        ElseIf ((MBVariable.DevLedSts(1) <> &H0) And (MBVariable.DevLedSts(0) = &H0)) Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(1)
        ElseIf ((MBVariable.DevLedSts(1) = &H0) And (MBVariable.DevLedSts(0) <> &H0)) Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(2)
        ElseIf ((MBVariable.DevLedSts(1) <> &H0) And (MBVariable.DevLedSts(0) <> &H0)) Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(3)
        End If
    End Sub

    ''' <summary>
    ''' Sets each panel button's image from one DevLedSts word: zero shows frame 0 and anything else
    ''' shows frame 2. It indexes MyBtnImg arrays, so InitPnlButton must already have run. It ends
    ''' by refreshing the single-line picture through SetCntctrD700.
    ''' </summary>
    Private Sub RefreshD700KBLeds()

        ' Btn_Pnl_Man is re-enabled on every refresh, so disabling it elsewhere only lasts until
        ' the next status update reaches this method.
        If Btn_Pnl_Man.Enabled = False Then
            Btn_Pnl_Man.Enabled = True
        End If

        If MBVariable.DevLedSts(10) = 0 Then
            Btn_Pnl_Man.BackgroundImage = MyBtnImg.ManBtnImg(0)
        Else
            Btn_Pnl_Man.BackgroundImage = MyBtnImg.ManBtnImg(2)
        End If

        If MBVariable.DevLedSts(8) = 0 Then
            Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(0)
        Else
            Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(2)
        End If


        If MBVariable.DevLedSts(12) = &H0 Then
            Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(0)
        Else
            Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(2)
        End If


        If MBVariable.DevLedSts(9) = &H0 Then
            Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(0)
        Else
            Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(2)
        End If

        If MBVariable.DevLedSts(11) = &H0 Then
            Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(0)
        Else
            Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(2)
        End If

        ' DevLedSts(20) takes priority for Btn_Pnl_MC. While it is non-zero, frame 4 is shown and
        ' DevLedSts(21) is not consulted.
        If MBVariable.DevLedSts(20) <> &H0 Then
            Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(4)
        Else

            If MBVariable.DevLedSts(21) = &H0 Then
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(0)
            Else
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(2)
            End If
        End If

        If MBVariable.DevLedSts(13) = &H0 Then
            Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(0)
        Else
            Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(2)
        End If

        ' Called last so the single-line picture reflects the same DevLedSts snapshot as the
        ' buttons above.
        SetCntctrD700()

    End Sub

    ''' <summary>
    ''' Uses the same two-bit selection as SetCntctrD500 on different words: DevLedSts(23) non-zero
    ''' adds 1 and DevLedSts(14) non-zero adds 2. So 23 set with 14 clear gives frame 1, and both
    ''' set gives frame 3.
    ''' </summary>
    Private Sub SetCntctrD700()

        If ((MBVariable.DevLedSts(23) = &H0) And (MBVariable.DevLedSts(14) = &H0)) Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(0)
        ElseIf ((MBVariable.DevLedSts(23) <> &H0) And (MBVariable.DevLedSts(14) = &H0)) Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(1)
        ElseIf ((MBVariable.DevLedSts(23) = &H0) And (MBVariable.DevLedSts(14) <> &H0)) Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(2)
        ElseIf ((MBVariable.DevLedSts(23) <> &H0) And (MBVariable.DevLedSts(14) <> &H0)) Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(3)
        End If
    End Sub

#End Region

#Region "Panel & Simulation Buttons Fonctions"

    ''' <summary>
    ''' Writes the key index straight to holding register 0x2001 with a single-register write.
    ''' MBRegisterDataVar and MBDtAddrVar are shared MBVariable fields, so they must be set
    ''' immediately before Glb_WriteSingleRegister uses them.
    ''' </summary>
    Public Sub SendSimulateButton(ByVal ButIx As UInt16)

        Try
            MBVariable.MBRegisterDataVar = ButIx
            MBVariable.MBDtAddrVar = &H2001
            MBVariable.Glb_WriteSingleRegister()
            MBVariable.SimButEnb = True
        Catch ex As Exception
            ' SimButEnb is set back to True on both success and failure, so a failed write does
            ' not leave the simulation buttons locked.
            MBVariable.SimButEnb = True
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Queues a simulated key press rather than sending it. SimButEnb is cleared to block further
    ''' presses, the index goes into MBVariable.SimButton, and request type 12 is flagged pending
    ''' with fast response. An index of 0 does nothing and leaves SimButEnb unchanged.
    ''' </summary>
    Private Sub PrepareSimButton(ByVal ButIx As UInt16)
        Try
            If (ButIx > 0) Then

                MBVariable.SimButEnb = False

                MBVariable.SimButton = ButIx
                RequestType = 12
                RequestPending = True
                MBVariable.FastRqstRspns = True

            End If
        Catch ex As Exception
            MBVariable.SimButEnb = True
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Builds the shared MyBtnImg set and gives each panel button its flat look and frame 0. An
    ''' exception part way through stops the remaining buttons from being set up and is swallowed.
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

            ' The single-line picture starts on frame 0 of MnsGnsCntImg, the same frame the
            ' SetCntctr routines show when both of their status words are zero.
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(0)
            PctrBx_SnglLine.BackgroundImageLayout = ImageLayout.Zoom

        Catch ex As Exception
            If (False) Then
                MsgBox("InitPnlButton() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Removes the text and border and makes the hover and press colours transparent, so only the
    ''' bitmap defines the look. It then shows frame 0 of the given array, zoomed. An empty array
    ''' throws at PnlBtnImg(0), and the button keeps its previous background.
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
            If (False) Then
                MsgBox("SetPnlButtonPro() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
            Exit Sub
        End Try

    End Sub

#End Region

#Region "Main Data handler"

    ''' <summary>
    ''' Rebuilds the 128 by 64 LCD picture from 512 registers of MBVariable.MBRdRegBuf, laid out as
    ''' 8 pages of 64 registers. Each 16-bit register covers two adjacent pixel columns and eight
    ''' rows, so the buffer must hold at least 512 entries.
    ''' </summary>
    Private Sub DrawLcdPic()

        Dim i, j, k As Integer
        Dim LsBt, MsBt As Byte
        Dim XPix, YPix As Integer

        ' The previous bitmap is released before a new one is allocated, so repeated redraws do
        ' not pile up undisposed GDI+ bitmaps.
        If Not (MyLcdBitmap Is Nothing) Then
            MyLcdBitmap.Dispose()
        End If

        MyLcdBitmap = New Bitmap(128, 64)

        For i = 0 To 7 ' For each page (8) => We handle 2*8 bits in each loop j
            For j = 0 To 63 'For each column (64)

                ' Register i*64+j is split into its low byte, which feeds column 2*j, and its high
                ' byte, which feeds column 2*j+1. For i=1 and j=5, register 69 feeds columns 10
                ' and 11.
                LsBt = CByte(MBVariable.MBRdRegBuf(i * 64 + j) And 255)
                MsBt = CByte((MBVariable.MBRdRegBuf(i * 64 + j) >> 8) And 255)

                For k = 0 To 7
                    ' Page 0 bit 0 lands on the bottom row, 63, and rows climb upward from there.
                    ' For example, i=1 and k=3 gives row 63-8-3=52. Across all pages and bits the
                    ' row stays within 0 to 63.
                    YPix = 63 - 8 * i - k
                    XPix = 2 * j

                    ' Only set bits are painted Navy. Clear bits leave the pixel of the freshly
                    ' created bitmap untouched.
                    If ((LsBt And CByte(Math.Pow(2, k))) <> 0) Then
                        MyLcdBitmap.SetPixel(XPix, YPix, Color.Navy)
                    End If

                    If ((MsBt And CByte(Math.Pow(2, k))) <> 0) Then
                        MyLcdBitmap.SetPixel(XPix + 1, YPix, Color.Navy)
                    End If

                Next
            Next
        Next

        ' The bitmap is assigned only after every pixel is written, so the PictureBox is handed a
        ' complete frame.
        PctrBx_Lcd.Image = MyLcdBitmap

    End Sub

#End Region

#Region "Btn_Read(Write)(From/To)(Dev/File)"

    ''' <summary>
    ''' Loads a .prm file into MBVariable.MBRdRegBuf and spreads it across the configuration pages.
    ''' Each transfer button's Enabled state is saved, all are disabled during the dialog and load,
    ''' and the saved states come back afterwards. A successful load also turns on both write
    ''' buttons and marks the data writeable.
    ''' </summary>
    Private Sub ReadFromFile()

        Dim ButEnable1, ButEnable2, ButEnable3, ButEnable4, ButEnable5 As Boolean
        Dim FilePath As IO.FileInfo

        Btn_RdFrmFile.Enabled = False
        MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        ButEnable1 = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False
        ButEnable2 = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False
        ButEnable3 = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False
        ButEnable4 = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False
        ButEnable5 = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False
        Dim openFileDlg As New OpenFileDialog()

        With openFileDlg
            .Title = languageDict("ParametersLoadFromFile")
            .Filter = "Prm File (*.prm)|*.prm"
            .AddExtension = True
            .FilterIndex = 1
            .RestoreDirectory = True
            .InitialDirectory = CnfgPrmPathStr
        End With

        FileSaveTime = Now
        If (openFileDlg.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            ' If PrmtrsLoadToPrm fails, no page is refreshed, no message appears and the write
            ' buttons keep their saved state.
            If PrmtrsLoadToPrm(openFileDlg.FileName, MBVariable.MBRdRegBuf) Then
                GetDeviceCnfgAllFrmFile()
                InitCnfgDigIO()
                SetPageModuleConfig()
                SetPageGensConfig()
                SetPageMainsConfig()
                SetPageEngConfig()
                SetPageCommConfig()
                SetPageSyncConfig()
                MsgBox(languageDict("ReadOK!"), MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
                DeviceIsWriteable = True
                ButEnable2 = True
                ButEnable3 = True
            End If

            ' The chosen folder is stored in CnfgPrmPathStr and My.Settings whether or not the
            ' load succeeded, so the next dialog opens there.
            FilePath = New IO.FileInfo(openFileDlg.FileName)
            CnfgPrmPathStr = FilePath.DirectoryName
            My.Settings.CnfgPrmPath = CnfgPrmPathStr
        End If


        ' Btn_RdFrmFile is forced on. The others get back the state saved before the dialog, which
        ' a successful load may have raised for the write buttons.
        Btn_RdFrmFile.Enabled = True
        Btn_RdFrmDev.Enabled = ButEnable1
        Btn_WrToDev.Enabled = ButEnable2
        Btn_WrToFile.Enabled = ButEnable3
        Btn_Scd_Evnt_Read.Enabled = ButEnable4
        Btn_Scd_Evnt_Write.Enabled = ButEnable5
        BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts

    End Sub

    ''' <summary>
    ''' Follows the same flow as ReadFromFile. The difference is that a successful load enables only
    ''' Btn_WrToFile, while Btn_WrToDev keeps its saved state.
    ''' </summary>
    Private Sub ReadFromFileNoScada()

        Dim ButEnable1, ButEnable2, ButEnable3, ButEnable4, ButEnable5 As Boolean
        Dim FilePath As IO.FileInfo

        Btn_RdFrmFile.Enabled = False
        MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        ButEnable1 = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False
        ButEnable2 = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False
        ButEnable3 = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False
        ButEnable4 = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False
        ButEnable5 = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False
        Dim openFileDlg As New OpenFileDialog()

        With openFileDlg
            .Title = languageDict("ParametersLoadFromFile")
            .Filter = "Prm File (*.prm)|*.prm"
            .AddExtension = True
            .FilterIndex = 1
            .RestoreDirectory = True
            .InitialDirectory = CnfgPrmPathStr
        End With

        FileSaveTime = Now

        If (openFileDlg.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            If (PrmtrsLoadToPrm(openFileDlg.FileName, MBVariable.MBRdRegBuf)) Then
                GetDeviceCnfgAllFrmFile()
                InitCnfgDigIO()
                SetPageModuleConfig()
                SetPageGensConfig()
                SetPageMainsConfig()
                SetPageEngConfig()
                SetPageCommConfig()
                SetPageSyncConfig()
                MsgBox(languageDict("ReadOK!"), MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
                DeviceIsWriteable = True
                ButEnable3 = True
            End If

            FilePath = New IO.FileInfo(openFileDlg.FileName)
            CnfgPrmPathStr = FilePath.DirectoryName
            My.Settings.CnfgPrmPath = CnfgPrmPathStr
        End If


        Btn_RdFrmFile.Enabled = True
        Btn_RdFrmDev.Enabled = ButEnable1
        Btn_WrToDev.Enabled = ButEnable2
        Btn_WrToFile.Enabled = ButEnable3
        Btn_Scd_Evnt_Read.Enabled = ButEnable4
        Btn_Scd_Evnt_Write.Enabled = ButEnable5
        BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts

    End Sub
    ''' <summary>
    ''' With scanning active and a live connection, the file read is deferred as request type 3
    ''' through the pending-request flags. Otherwise ReadFromFileNoScada runs immediately.
    ''' </summary>
    Private Sub Btn_RdFrmFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_RdFrmFile.Click

        If (ScanModeActive = True And MBVariable.ConnectStatus = True) Then
            RequestType = 3
            RequestPending = True
            MBVariable.FastRqstRspns = True
        Else
            ReadFromFileNoScada()
        End If

    End Sub

    ''' <summary>
    ''' Reads the whole configuration from the device through GetDeviceCnfgAll. Only if
    ''' ReadSequenceSuccesfullyDone is set afterwards does it refresh every configuration page and
    ''' mark the data writeable. The configuration pages are disabled while the read runs.
    ''' </summary>
    Private Sub ReadFromDevice()

        Dim ButEnable1, ButEnable2 As Boolean

        AllConfgTbPgEnbDis(False)

        Btn_RdFrmDev.Enabled = False
        Btn_WrToDev.Enabled = False
        Btn_WrToFile.Enabled = False
        Btn_RdFrmFile.Enabled = False
        MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        ButEnable1 = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False
        ButEnable2 = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False

        Try

            GetDeviceCnfgAll()
            If (ReadSequenceSuccesfullyDone = True) Then

                InitCnfgDigIO()
                SetPageModuleConfig()
                SetPageGensConfig()
                SetPageMainsConfig()
                SetPageEngConfig()
                SetPageCommConfig()

                ' GetDevConStatus runs between SetPageCommConfig and SetPageSyncConfig, so the
                ' sync page is filled only after the connection status has been read.
                GetDevConStatus()

                SetPageSyncConfig()
                DeviceIsWriteable = True
            Else
                TlStrp_ReadState.Text = languageDict("ReadPackageFail")
            End If
        Catch ex As Exception
            AllConfgTbPgEnbDis(True)
            TlStrp_ReadState.Text = languageDict("ReadPackageFail")
            If (False) Then
                MsgBox("ReadFromDevice() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try

        ' Both read buttons are forced on, but Btn_WrToDev and Btn_WrToFile stay disabled here
        ' whatever their earlier state. The event buttons and the menu item get their saved states
        ' back.
        Btn_RdFrmDev.Enabled = True

        Btn_RdFrmFile.Enabled = True
        Btn_Scd_Evnt_Read.Enabled = ButEnable1
        Btn_Scd_Evnt_Write.Enabled = ButEnable2
        BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts
        AllConfgTbPgEnbDis(True)

    End Sub

    ''' <summary>
    ''' Collects the pages into MBVariable.MBWrRegBuf with GetAllPageCnfgData, applies
    ''' SetWrRegBufChckSum(True) and saves that buffer to a .prm file the user names.
    ''' SetWrRegBufChckSum(False) sits after the Try, so it follows the True call even when the
    ''' dialog is cancelled or saving throws.
    ''' </summary>
    Private Sub WriteToFile()

        Dim ButEnable1, ButEnable2, ButEnable3, ButEnable4, ButEnable5, ButEnable6 As Boolean

        Try
            MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
            BtMdTlStrpMnItm.Enabled = False

            ButEnable3 = Btn_WrToDev.Enabled
            Btn_WrToDev.Enabled = False
            ButEnable1 = Btn_RdFrmDev.Enabled
            Btn_RdFrmDev.Enabled = False
            ButEnable4 = Btn_WrToFile.Enabled
            Btn_WrToFile.Enabled = False
            ButEnable2 = Btn_RdFrmFile.Enabled
            Btn_RdFrmFile.Enabled = False
            ButEnable5 = Btn_Scd_Evnt_Read.Enabled
            Btn_Scd_Evnt_Read.Enabled = False
            ButEnable6 = Btn_Scd_Evnt_Write.Enabled
            Btn_Scd_Evnt_Write.Enabled = False

            GetAllPageCnfgData()
            SetWrRegBufChckSum(True)

            Dim saveFileDlg As New SaveFileDialog()
            With saveFileDlg
                .Title = languageDict("ParametersSaveToFile")
                .AddExtension = True
                .Filter = "Parameters File (*.prm)|*.prm"
                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory = CnfgPrmPathStr
            End With

            FileSaveTime = Now

            With saveFileDlg
                ' Builds the suggested name from PrmTypInfo(0) in four hex digits, the slave
                ' address padded to three digits, and the save time. For example, 0x00AB with
                ' slave 7 gives Parameters_00AB_ID007_ followed by the ddMMyy date and the HHmmss
                ' time.
                .FileName = "Parameters_" & MBVariable.PrmTypInfo(0).ToString("X4") & "_ID" & String.Format("{0:000}", MBVariable.MBSlvAddrVar) & "_" & String.Format("{0:ddMMyy}_{1:HHmmss}", FileSaveTime, FileSaveTime)
            End With


            If (saveFileDlg.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                ' The success message appears only when PrmtrsSaveToPrm returns True. A False
                ' result is silent here, but the folder is still remembered.
                Dim PrmSavedSts As Boolean = PrmtrsSaveToPrm(saveFileDlg.FileName, MBVariable.MBWrRegBuf)
                If PrmSavedSts Then
                    MsgBox(languageDict("WriteOK"), MsgBoxStyle.Information, languageDict("ParametersSaveToFile"))
                End If
                Dim FilePath As New FileInfo(saveFileDlg.FileName)
                CnfgPrmPathStr = FilePath.DirectoryName
                My.Settings.CnfgPrmPath = CnfgPrmPathStr
            End If

        Catch Ex As Exception
            Dim ShowMsgBx As Boolean = False
            If (ShowMsgBx) Then
                MsgBox("WriteToFile() : ---> " & Ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try

        SetWrRegBufChckSum(False)

        Btn_WrToDev.Enabled = ButEnable3
        Btn_RdFrmDev.Enabled = ButEnable1
        Btn_RdFrmFile.Enabled = ButEnable2
        Btn_WrToFile.Enabled = ButEnable4
        Btn_Scd_Evnt_Read.Enabled = ButEnable5
        Btn_Scd_Evnt_Write.Enabled = ButEnable6
        BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts

    End Sub

    ''' <summary>
    ''' Writes the configuration to the connected device only after a chain of checks passes. These
    ''' are a live connection, PrmTypInfo(0) equal to DevTypInfo(0) or to &amp;HD509, GetDevCommCnfg
    ''' returning 1, GetDevicePassWord returning 1, and UnLockDevCnfgWrPassWord returning 1. Buttons
    ''' are saved and disabled and the configuration pages locked for the duration, then all are
    ''' restored.
    ''' </summary>
    Private Sub WriteToDevice()

        Dim ButEnable1, ButEnable2, ButEnable3, ButEnable4, ButEnable5, ButEnable6 As Boolean

        MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        ButEnable3 = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False
        ButEnable1 = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False
        ButEnable4 = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False
        ButEnable2 = Btn_RdFrmFile.Enabled
        Btn_RdFrmFile.Enabled = False
        ButEnable5 = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False
        ButEnable6 = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False

        AllConfgTbPgEnbDis(False)

        Try


            If MBVariable.ConnectStatus Then

                If ((MBVariable.PrmTypInfo(0) = MBVariable.DevTypInfo(0)) Or (MBVariable.PrmTypInfo(0) = &HD509)) Then

                    Dim DevCnfgRslt As Byte = 0
                    ' Any GetDevCommCnfg result other than 1 shows WriteToDeviceMsg2, and nothing
                    ' is written.
                    DevCnfgRslt = GetDevCommCnfg(ConnectType)
                    If (DevCnfgRslt = 1) Then
                        GetAllPageCnfgData()
                        ' A password result other than 1 ends the sequence without any message
                        ' from this method.
                        Dim PwdVldRslt As Byte = GetDevicePassWord()
                        If (PwdVldRslt = 1) Then
                            Dim UnLockRslt As Byte = UnLockDevCnfgWrPassWord()
                            If (UnLockRslt = 1) Then

                                If isGSMOverScada = True Then

                                    ' AdjustMBVars must run immediately before the multi-register
                                    ' write. Its version read overwrites the shared MB variables,
                                    ' and it then sets the block layout and progress bar the write
                                    ' uses.
                                    AdjustMBVars()

                                    TlStrp_ReadState.Text = languageDict("WriteStarted")
                                    Dim WrtRslt As Byte = MBVariable.Glb_WriteMultiRegister() 'modif to handle MBSrl response at write
                                    ' The progress bar is reset whatever the write result. The
                                    ' status text then shows WriteDone for a result of 1 and the
                                    ' connection prompt for any other result.
                                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                                    TlStrp_ReadState.Text = languageDict(If(WrtRslt = 1, "WriteDone", "Pleasechecktheconnection!"))
                                Else
                                    AdjustMBVars()

                                    TlStrp_ReadState.Text = languageDict("WriteStarted")
                                    Dim WrtRslt As Byte = MBVariable.Glb_WriteMultiRegister() 'modif to handle MBSrl response at write
                                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                                    TlStrp_ReadState.Text = languageDict(If(WrtRslt = 1, "WriteDone", "Pleasechecktheconnection!"))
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
            AllConfgTbPgEnbDis(True)
            If (False) Then
                MsgBox("WriteToDevice() : ---> " & Ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try

        AllConfgTbPgEnbDis(True)

        Btn_WrToDev.Enabled = ButEnable3
        Btn_RdFrmDev.Enabled = ButEnable1
        Btn_WrToFile.Enabled = ButEnable4
        Btn_RdFrmFile.Enabled = ButEnable2
        Btn_Scd_Evnt_Read.Enabled = ButEnable5
        Btn_Scd_Evnt_Write.Enabled = ButEnable6
        BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts
    End Sub
    ''' <summary>
    ''' Chooses the write layout from the device software version. A version that parses to 13.4 or
    ''' more passes 32 as the third value to SetMBVars and SetPrgrssBrVal. A lower or unparseable
    ''' version passes 30. SetMBVars is called after FindDeviceSwVersion because that read leaves
    ''' its own settings in MBVariable.
    ''' </summary>
    Private Sub AdjustMBVars()

        Dim Version As Double = 0

        If Double.TryParse(FindDeviceSwVersion(), Version) Then

            If Version >= 13.4 Then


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
    ''' Reads three holding registers from 0x2971 and turns the third into a version by reading its
    ''' hex digits as decimal and dividing by ten. For example, a register of 0x0134 gives "134",
    ''' then 13.4. It returns the localized DeviceNotFound text when the read fails or the digits
    ''' include A to F, and an empty string if anything else throws.
    ''' </summary>
    Public Function FindDeviceSwVersion() As String

        FindDeviceSwVersion = ""


        Dim Ret As String = ""
        Try
            Dim D As Double
            Ret = ""
            ' This overwrites MBVariable's shared read settings, so a caller that reads or writes
            ' other registers afterwards must set them again.
            MBVariable.SetMBVars(&H2971, 3, 1)

            If (MBVariable.Glb_ReadHoldingRegister() = 1) Then
                Try

                    D = CType(Hex(MBVariable.MBRdRegBuf(2)), Double) / 10
                    Ret = D.ToString
                Catch ex As Exception

                    Ret = languageDict("DeviceNotFound")
                End Try
            Else
                Ret = languageDict("DeviceNotFound")
            End If
            Return Ret

        Catch ex As Exception
            Dim ShowMsgBx As Boolean = False
            If (ShowMsgBx) Then
                MsgBox(" FindDeviceSwVersion() " & " : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Only queues the write as request type 4 with fast response. WriteToDevice is not called
    ''' directly from this handler.
    ''' </summary>
    Private Sub Btn_WrToDev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_WrToDev.Click
        RequestType = 4
        RequestPending = True
        MBVariable.FastRqstRspns = True
    End Sub

#End Region


#Region "Check Or Change TabControl1 Selected TabPage"

    ''' <summary>
    ''' Selecting the SCADA tab always selects main tab 0. The configuration tab opens at MainTabIx
    ''' when CnfgModeEnable is already set or CheckPassWord succeeds, and a failed password sends
    ''' the user back to tab 0. Other tab names are ignored.
    ''' </summary>
    Private Sub TbCntrl1_Main_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TbCntrl1_Main.SelectedIndexChanged

        Select Case TbCntrl1_Main.SelectedTab.Name
            Case TbPg_ScadaMain.Name
                SlctMainTab(0)

            Case TbPg_ConfigMain.Name

                If (CnfgModeEnable = True) Then
                    SlctMainTab(MainTabIx)
                Else
                    If (CheckPassWord() = True) Then
                        SlctMainTab(MainTabIx)
                    Else
                        SlctMainTab(0)
                    End If
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Keeps the tree view in step with the tab control by selecting the node at the same index, so
    ''' node order must match tab order. An index with no matching node throws.
    ''' </summary>
    Private Sub TbCntrl_AllViewScd_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TbCntrl_AllViewScd.SelectedIndexChanged

        Dim NewTab As Integer = TbCntrl_AllViewScd.SelectedIndex

        TrVw_MainScd.SelectedNode = TrVw_MainScd.Nodes(NewTab)
        TrVw_MainScd.Select()

    End Sub

#End Region

End Class
End Namespace
