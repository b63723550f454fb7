' Drives the front-panel mimic and moves configuration between the device, .prm files and the
' configuration pages. The LED refresh routines turn DevLedSts flags into button and single-line
' images, using one index layout for the D500 family and another for the D700 family. DrawLcdPic
' rebuilds the LCD picture from MBRdRegBuf. Each transfer routine saves the Enabled state of the
' transfer buttons and menu item, disables them while it works, then restores them. The
' read-from-file button (while scanning and connected) and the write-to-device button do not
' transfer anything themselves; they only set RequestType, RequestPending and FastRqstRspns.
Imports System.IO
Imports System.IO.Ports
Imports System.Math

Namespace D9001D
Partial Public Class MainFrm_D300MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each button shows image 0 when its flag is zero and image 2 otherwise. This layout reads
    ''' Test from flag 8, Run from 9, Auto from 10, Stop from 11 and GC from 7. MC uses flag 12,
    ''' with flag 14 overriding it.
    ''' </summary>
    Private Sub RefreshD500KBLeds()

        If DevLedSts(8) = 0 Then
            Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(0)
        Else
            Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(2)
        End If

        If DevLedSts(9) = 0 Then
            Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(0)
        Else
            Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(2)
        End If

        If DevLedSts(10) = 0 Then
            Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(0)
        Else
            Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(2)
        End If

        If DevLedSts(11) = 0 Then
            Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(0)
        Else
            Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(2)
        End If

        ' Flag 14 takes precedence over flag 12. If flag 14 is nonzero, MC shows image 4 whatever
        ' flag 12 holds. If flag 14 is 0 and flag 12 is 1, MC shows image 2.
        If DevLedSts(14) <> 0 Then
            Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(4)
        ElseIf DevLedSts(12) = 0 Then
            Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(0)
        Else
            Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(2)
        End If

        If DevLedSts(7) = 0 Then
            Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(0)
        Else
            Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(2)
        End If

        ' The single-line contactor picture is refreshed after the buttons, from the same
        ' DevLedSts snapshot.
        SetCntctrD500()

    End Sub
    ''' <summary>
    ''' Two flags choose one of four images: index = (flag 1 nonzero ? 1 : 0) + (flag 0 nonzero ? 2
    ''' : 0). For example, flag 1 = 5 and flag 0 = 0 gives image 1. The four branches cover every
    ''' combination, so exactly one image is assigned.
    ''' </summary>
    Private Sub SetCntctrD500()
        If (DevLedSts(1) = 0) And (DevLedSts(0) = 0) Then
            'Off Off 
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(0)
        ElseIf (DevLedSts(1) <> 0) And (DevLedSts(0) = 0) Then
            'On Off 
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(1)
        ElseIf (DevLedSts(1) = 0) And (DevLedSts(0) <> 0) Then
            'Off On 
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(2)
        ElseIf (DevLedSts(1) <> 0) And (DevLedSts(0) <> 0) Then
            'On On
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(3)
        End If

    End Sub
    ''' <summary>
    ''' Same image rules as the D500 routine, but with different flag indices. Run comes from 12,
    ''' Auto from 9, GC from 13, and MC from 21 with 20 overriding. Flag 12 means Run here but MC in
    ''' the D500 layout, so calling the wrong family's routine lights the wrong buttons.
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

        ' Flag 20 takes precedence: if it is nonzero, MC shows image 4 and flag 21 is ignored.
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
    ''' Same four-way image choice as SetCntctrD500, with flag 23 in place of flag 1 and flag 14 in
    ''' place of flag 0.
    ''' </summary>
    Private Sub SetCntctrD700()
        If (DevLedSts(23) = 0) And (DevLedSts(14) = 0) Then
            'Off Off 
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(0)
        ElseIf (DevLedSts(23) <> 0) And (DevLedSts(14) = 0) Then
            'On Off 
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(1)
        ElseIf (DevLedSts(23) = 0) And (DevLedSts(14) <> 0) Then
            'Off On 
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(2)
        ElseIf (DevLedSts(23) <> 0) And (DevLedSts(14) <> 0) Then
            'On On
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(3)
        End If

    End Sub

    ''' <summary>
    ''' Writes the simulated button code as one holding register. SimButEnb is set back to True on
    ''' both the success and the exception path, so a failed write still re-enables button
    ''' simulation.
    ''' </summary>
    Public Sub SendSimulateButton(ByVal ButIx As UShort)


        Try
            MBVariable.MBRegisterDataVar = ButIx
            ' Glb_WriteSingleRegister takes no arguments and uses the data and address staged in
            ' MBVariable, so both must be set before the call.
            MBVariable.MBDtAddrVar = 8193

            Call MBVariable.Glb_WriteSingleRegister()

            MBVariable.SimButEnb = True
        Catch ex As Exception
            MBVariable.SimButEnb = True

        End Try




    End Sub
    ''' <summary>
    ''' A button code of 0 is ignored. Any other code blocks further simulation (SimButEnb False),
    ''' stores the code, and raises request type 12 with the fast-response flag. The request is not
    ''' sent here.
    ''' </summary>
    Private Sub PrepareSimButton(ByVal ButIx As UShort)


        Try
            If ButIx > 0 Then

                ''Toggle;
                SimButEnb = False
                SimButton = ButIx
                RequestType = 12
                RequestPending = True
                FastRqstRspns = True
            End If
        Catch ex As Exception
            ' If staging the request throws, simulation is re-enabled so the panel does not stay
            ' locked.
            SimButEnb = True

        End Try
    End Sub
    ''' <summary>
    ''' Must run before any LED refresh, because the refresh routines index arrays inside MyBtnImg.
    ''' Every button starts on image 0, its idle picture. The left and right buttons use the menu
    ''' minus and plus images.
    ''' </summary>
    Private Sub InitPnlButton()

        Try
            'PnlButton
            MyBtnImg = New DevBtnImg()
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
            If DebugB Then MsgBox("InitPnlButton() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub
    ''' <summary>
    ''' Makes the button flat and borderless, with transparent hover and press colours, so only the
    ''' background bitmap is visible. PnlBtnImg(0) must exist; an empty array throws, and the
    ''' message box appears only when DebugB is set.
    ''' </summary>
    Private Sub SetPnlButtonPro(ByRef PnlBtn As System.Windows.Forms.Button, ByVal PnlBtnImg() As Bitmap)

        Try
            PnlBtn.Text = ""
            PnlBtn.FlatStyle = FlatStyle.Flat
            PnlBtn.FlatAppearance.BorderSize = 0
            PnlBtn.FlatAppearance.MouseDownBackColor = Color.Transparent
            PnlBtn.FlatAppearance.MouseOverBackColor = Color.Transparent
            PnlBtn.BackgroundImage = PnlBtnImg(0)
            PnlBtn.BackgroundImageLayout = ImageLayout.Zoom

        Catch ex As Exception
            If DebugB Then MsgBox("SetPnlButtonPro() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub
    ''' <summary>
    ''' Reads 512 registers as 8 pages of 64. Each register holds two adjacent columns: the low byte
    ''' is column 2*Pi and the high byte is column 2*Pi+1. Bit Bi of page Zi lands on row
    ''' 63-8*Zi-Bi, so page 0, bit 0 is the bottom row.
    ''' </summary>
    Private Sub DrawLcdPic()
        Dim Zi As Integer
        Dim Pi As Integer
        Dim Bi As Integer

        Dim TempByte0 As Byte
        Dim TempByte1 As Byte

        Dim Xi As Integer
        Dim Yi As Integer

        ' The previous bitmap is disposed before a new one replaces it, so repeated redraws do not
        ' pile up undisposed bitmaps.
        If Not MyLcdBitmap Is Nothing Then MyLcdBitmap.Dispose()
        MyLcdBitmap = New Bitmap(128, 64)
        For Zi = 0 To 7
            For Pi = 0 To 63
                ' For example, register 65 (Zi=1, Pi=1) holding &H0280 has low byte &H80 and high
                ' byte &H02. That sets pixel (2,48) from bit 7 and pixel (3,54) from bit 1.
                TempByte0 = MBRdRegBuf(Zi * 64 + Pi) And &HFF
                TempByte1 = (MBRdRegBuf(Zi * 64 + Pi) >> 8) And &HFF
                For Bi = 0 To 7
                    Yi = 63 - 8 * Zi - Bi
                    Xi = 2 * Pi
                    ' CByte(Pow(2, Bi)) gives the masks 1 through 128, which fit in a Byte because
                    ' Bi never exceeds 7. Bits that are clear leave the pixel at the new bitmap's
                    ' default, so only set bits are drawn in Navy.
                    If (TempByte0 And CByte(Pow(2, Bi))) <> 0 Then
                        MyLcdBitmap.SetPixel(Xi, Yi, System.Drawing.Color.Navy)
                    End If
                    If (TempByte1 And CByte(Pow(2, Bi))) <> 0 Then
                        MyLcdBitmap.SetPixel(Xi + 1, Yi, System.Drawing.Color.Navy)
                    End If
                Next
            Next
        Next

        PctrBx_Lcd.Image = MyLcdBitmap

    End Sub
    ''' <summary>
    ''' Loads a .prm file into MBVariable.MBRdRegBuf and repopulates the configuration pages from
    ''' it. After a successful load, both write-to-device and write-to-file are enabled. Otherwise
    ''' every control returns to the state saved at entry, except read-from-file, which is always
    ''' re-enabled.
    ''' </summary>
    Private Sub ReadFromFile()
        Dim OFileD As OpenFileDialog
        Dim TempCnfgPrmPthStr As System.IO.FileInfo
        Dim BtnWrToDevEnbSt As Boolean
        Dim BtnWrToFileEnbSt As Boolean


        Dim BtnScdReadEnbSts As Boolean
        Dim BtnScdWriteEnbSts As Boolean

        Btn_RdFrmFile.Enabled = False

        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        Dim BtnRdFrmDevEnbSt As Boolean = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False
        BtnWrToDevEnbSt = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False
        BtnWrToFileEnbSt = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False

        BtnScdReadEnbSts = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False
        BtnScdWriteEnbSts = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False
        OFileD = New OpenFileDialog()
        With OFileD
            .Title = languageDict("ParametersLoadFromFile")
            .Filter = "Prm File (*.prm)|*.prm"
            .AddExtension = True
            .FilterIndex = 1
            .RestoreDirectory = True

            .InitialDirectory = CnfgPrmPathStr

            FileSaveTime = Now
            If .ShowDialog() = DialogResult.OK Then
                ' The load must succeed before GetDeviceCnfgAllFrmFile runs. Digital I/O is
                ' initialised before the page setters, which then fill each configuration page in
                ' turn.
                If PrmtrsLoadToPrm(.FileName, MBVariable.MBRdRegBuf) = True Then
                    GetDeviceCnfgAllFrmFile()
                    InitCnfgDigIO()
                    SetPageModuleConfig()
                    SetPageGensConfig()
                    SetPageMainsConfig()
                    SetPageEngConfig()
                    SetPageCommConfig()
                    MsgBox(languageDict("ReadOK!"), MsgBoxStyle.Information, MsgBxPrgTitleStr)
                    ' Marks the loaded configuration as writable, as ReadFromDevice does after a
                    ' successful device read.
                    DeviceIsWriteable = True

                    BtnWrToDevEnbSt = True
                    BtnWrToFileEnbSt = True


                End If
                ' The folder is remembered in My.Settings whenever the user confirms a file, even
                ' if loading it failed.
                TempCnfgPrmPthStr = New System.IO.FileInfo(.FileName)
                CnfgPrmPathStr = TempCnfgPrmPthStr.DirectoryName
                My.Settings.CnfgPrmPath = CnfgPrmPathStr
            End If
        End With

        Btn_RdFrmFile.Enabled = True
        Btn_RdFrmDev.Enabled = BtnRdFrmDevEnbSt
        Btn_WrToDev.Enabled = BtnWrToDevEnbSt
        Btn_WrToFile.Enabled = BtnWrToFileEnbSt

        Btn_Scd_Evnt_Read.Enabled = BtnScdReadEnbSts
        Btn_Scd_Evnt_Write.Enabled = BtnScdWriteEnbSts

        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts


    End Sub

    ''' <summary>
    ''' Same as ReadFromFile, except that a successful load enables only write-to-file.
    ''' Write-to-device keeps the state it had at entry.
    ''' </summary>
    Private Sub ReadFromFileNoScada()
        Dim OFileD As OpenFileDialog
        Dim TempCnfgPrmPthStr As System.IO.FileInfo
        Dim BtnWrToDevEnbSt As Boolean
        Dim BtnWrToFileEnbSt As Boolean

        Dim BtnScdReadEnbSts As Boolean
        Dim BtnScdWriteEnbSts As Boolean

        Btn_RdFrmFile.Enabled = False

        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        Dim BtnRdFrmDevEnbSt As Boolean = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False
        BtnWrToDevEnbSt = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False
        BtnWrToFileEnbSt = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False

        BtnScdReadEnbSts = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False
        BtnScdWriteEnbSts = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False
        OFileD = New OpenFileDialog()
        With OFileD
            .Title = languageDict("ParametersLoadFromFile")
            .Filter = "Prm File (*.prm)|*.prm"
            .AddExtension = True
            .FilterIndex = 1
            .RestoreDirectory = True

            .InitialDirectory = CnfgPrmPathStr

            FileSaveTime = Now
            If .ShowDialog() = DialogResult.OK Then
                If PrmtrsLoadToPrm(.FileName, MBVariable.MBRdRegBuf) = True Then
                    GetDeviceCnfgAllFrmFile()
                    InitCnfgDigIO()
                    SetPageModuleConfig()
                    SetPageGensConfig()
                    SetPageMainsConfig()
                    SetPageEngConfig()
                    SetPageCommConfig()
                    MsgBox(languageDict("ReadOK!"), MsgBoxStyle.Information, MsgBxPrgTitleStr)
                    DeviceIsWriteable = True

                    BtnWrToFileEnbSt = True


                End If
                TempCnfgPrmPthStr = New System.IO.FileInfo(.FileName)
                CnfgPrmPathStr = TempCnfgPrmPthStr.DirectoryName
                My.Settings.CnfgPrmPath = CnfgPrmPathStr
            End If
        End With

        Btn_RdFrmFile.Enabled = True
        Btn_RdFrmDev.Enabled = BtnRdFrmDevEnbSt
        Btn_WrToDev.Enabled = BtnWrToDevEnbSt
        Btn_WrToFile.Enabled = BtnWrToFileEnbSt


        Btn_Scd_Evnt_Read.Enabled = BtnScdReadEnbSts
        Btn_Scd_Evnt_Write.Enabled = BtnScdWriteEnbSts

        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts


    End Sub

    ''' <summary>
    ''' When scan mode is active and the device is connected, this raises request type 3 with fast
    ''' response instead of opening a dialog. Otherwise the file dialog opens at once through
    ''' ReadFromFileNoScada.
    ''' </summary>
    Private Sub Btn_RdFrmFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_RdFrmFile.Click

        If ScanModeActive And ConnectStatus Then
            RequestType = 3
            RequestPending = True

            FastRqstRspns = True
        Else
            ReadFromFileNoScada()

        End If

    End Sub

    ''' <summary>
    ''' Locks the configuration tab pages and transfer buttons, then reads the full configuration
    ''' from the device. The pages are refreshed only when ReadSequenceSuccesfullyDone is set.
    ''' Afterwards only read-from-device, read-from-file and the event buttons are re-enabled;
    ''' write-to-device and write-to-file stay disabled here.
    ''' </summary>
    Private Sub ReadFromDevice()

        Dim BtnScdReadEnbSts As Boolean
        Dim BtnScdWriteEnbSts As Boolean


        AllConfgTbPgEnbDis(False)
        Btn_RdFrmDev.Enabled = False
        Btn_WrToDev.Enabled = False
        Btn_WrToFile.Enabled = False
        Btn_RdFrmFile.Enabled = False
        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False

        BtnScdReadEnbSts = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False
        BtnScdWriteEnbSts = Btn_Scd_Evnt_Write.Enabled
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
                ' Connection status is read only after the pages are filled, and only on a
                ' successful read sequence.
                GetDevConStatus()
                DeviceIsWriteable = True
            Else
                ' A failed sequence is reported in the status strip with no message box.
                TlStrp_ReadState.Text = languageDict("ReadPackageFail")
            End If
        Catch ex As Exception
            AllConfgTbPgEnbDis(True)
            TlStrp_ReadState.Text = languageDict("ReadPackageFail")
        End Try
        Btn_RdFrmDev.Enabled = True
        Btn_RdFrmFile.Enabled = True
        Btn_Scd_Evnt_Read.Enabled = BtnScdReadEnbSts
        Btn_Scd_Evnt_Write.Enabled = BtnScdWriteEnbSts


        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
        AllConfgTbPgEnbDis(True)
    End Sub

    ''' <summary>
    ''' Gathers the page values, calls SetWrRegBufChckSum(True), and saves MBWrRegBuf to the chosen
    ''' file. SetWrRegBufChckSum(False) sits after the Try, so it runs even when the dialog or the
    ''' save throws.
    ''' </summary>
    Private Sub WriteToFile()
        Dim BtnWrToDevEnbSt As Boolean
        Dim BtnRdFrmDevEnbSt As Boolean
        Dim BtnRdFrmFileEnbSt As Boolean

        Dim BtnWrToFileEnbSt As Boolean
        Dim TempCnfgPrmPthStr As System.IO.FileInfo
        Dim BtnScdReadEnbSts As Boolean
        Dim BtnScdWriteEnbSts As Boolean

        Try
            BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
            BtMdTlStrpMnItm.Enabled = False
            BtnWrToDevEnbSt = Btn_WrToDev.Enabled
            Btn_WrToDev.Enabled = False
            BtnRdFrmDevEnbSt = Btn_RdFrmDev.Enabled
            Btn_RdFrmDev.Enabled = False
            BtnWrToFileEnbSt = Btn_WrToFile.Enabled
            Btn_WrToFile.Enabled = False
            BtnRdFrmFileEnbSt = Btn_RdFrmFile.Enabled
            Btn_RdFrmFile.Enabled = False

            BtnScdReadEnbSts = Btn_Scd_Evnt_Read.Enabled
            Btn_Scd_Evnt_Read.Enabled = False
            BtnScdWriteEnbSts = Btn_Scd_Evnt_Write.Enabled
            Btn_Scd_Evnt_Write.Enabled = False

            GetAllPageCnfgData()
            SetWrRegBufChckSum(True)
            Dim OFileD As New SaveFileDialog
            With OFileD
                .Title = languageDict("ParametersSaveToFile")
                .AddExtension = True
                .Filter = "Parameters File (*.prm)|*.prm"
                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory = CnfgPrmPathStr
                FileSaveTime = Now
                ' For device type &H1A2B and slave address 5, the default name starts with
                ' Parameters_1A2B_ID005_. It is followed by the save time as ddMMyy_HHmmss, all
                ' taken from the single FileSaveTime value.
                .FileName = "Parameters_" & PrmTypInfo(0).ToString("X4") & "_ID" & _
                    String.Format("{0:000}", MBSlvAddrVar) & "_" & _
                    String.Format("{0:ddMMyy}_{1:HHmmss}", FileSaveTime, FileSaveTime)


                If .ShowDialog() = DialogResult.OK Then
                    ' The success message appears only when PrmtrsSaveToPrm returns True, but the
                    ' folder is remembered in either case.
                    If PrmtrsSaveToPrm(.FileName, MBWrRegBuf) = True Then
                        MsgBox(languageDict("WriteOK"), MsgBoxStyle.Information, languageDict("ParametersSaveToFile"))
                    End If
                    TempCnfgPrmPthStr = New System.IO.FileInfo(.FileName)
                    CnfgPrmPathStr = TempCnfgPrmPthStr.DirectoryName
                    My.Settings.CnfgPrmPath = CnfgPrmPathStr
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, languageDict("ParametersSaveToFile"))
        End Try
        SetWrRegBufChckSum(False)

        Btn_WrToDev.Enabled = BtnWrToDevEnbSt
        Btn_RdFrmDev.Enabled = BtnRdFrmDevEnbSt
        Btn_RdFrmFile.Enabled = BtnRdFrmFileEnbSt
        Btn_WrToFile.Enabled = BtnWrToFileEnbSt
        Btn_Scd_Evnt_Read.Enabled = BtnScdReadEnbSts
        Btn_Scd_Evnt_Write.Enabled = BtnScdWriteEnbSts
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts


    End Sub

    ''' <summary>
    ''' Writes the page configuration to the device only after every check passes: connected, the
    ''' parameter type equals the device type, and the comm-config read, password read and unlock
    ''' each return 1. Each stage reports failure with its own message or status text. A failed
    ''' password read returns with no message.
    ''' </summary>
    Private Sub WriteToDevice()
        Dim BtnWrToDevEnbSt As Boolean
        Dim BtnRdFrmDevEnbSt As Boolean
        Dim BtnWrToFileEnbSt As Boolean
        Dim BtnRdFrmFileEnbSt As Boolean

        Dim BtnScdReadEnbSts As Boolean
        Dim BtnScdWriteEnbSts As Boolean

        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        BtnWrToDevEnbSt = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False
        BtnRdFrmDevEnbSt = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False
        BtnWrToFileEnbSt = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False
        BtnRdFrmFileEnbSt = Btn_RdFrmFile.Enabled
        Btn_RdFrmFile.Enabled = False

        BtnScdReadEnbSts = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False
        BtnScdWriteEnbSts = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False

        AllConfgTbPgEnbDis(False)
        Try
            If ConnectStatus Then
                If PrmTypInfo(0) = DevTypInfo(0) Then
                    Dim ResFlg As Byte = 0
                    ResFlg = GetDevCommCnfg(ConnectType)
                    If ResFlg = 1 Then
                        GetAllPageCnfgData()
                        ResFlg = GetDevicePassWord()
                        If ResFlg = 1 Then
                            ResFlg = UnLockDevCnfgWrPassWord()
                            If ResFlg = 1 Then
                                ' Both branches make the same calls in the same order, so
                                ' GSM-over-SCADA writes behave exactly like normal writes.
                                If isGSMOverScada Then
                                    SetMBVars(128, 64, 30)

                                    ' The progress bar is started before the multi-register write
                                    ' and stopped after it, whatever the result.
                                    SetPrgrssBrVal(True, 64, 30, 1, 1)
                                    TlStrp_ReadState.Text = languageDict("WriteStarted")
                                    ResFlg = Glb_WriteMultiRegister()
                                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                                    ' A result of 1 shows WriteDone; any other value asks the user
                                    ' to check the connection.
                                    TlStrp_ReadState.Text = languageDict(If(ResFlg = 1, "WriteDone", "Pleasechecktheconnection!"))
                                Else
                                    SetMBVars(128, 64, 30)
                                    SetPrgrssBrVal(True, 64, 30, 1, 1)
                                    TlStrp_ReadState.Text = languageDict("WriteStarted")
                                    ResFlg = Glb_WriteMultiRegister()
                                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                                    TlStrp_ReadState.Text = languageDict(If(ResFlg = 1, "WriteDone", "Pleasechecktheconnection!"))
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
                ' When there is no connection, only the status-strip label changes; no message box
                ' appears.
                TlStrpLbl1_DataSts.Text = languageDict("Pleasechecktheconnection!")
            End If
        Catch ex As Exception
            ' On an exception the pages are unlocked and the message shown. The unconditional
            ' unlock after the Try runs as well.
            AllConfgTbPgEnbDis(True)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
        End Try
        AllConfgTbPgEnbDis(True)


        Btn_WrToDev.Enabled = BtnWrToDevEnbSt
        Btn_RdFrmDev.Enabled = BtnRdFrmDevEnbSt
        Btn_WrToFile.Enabled = BtnWrToFileEnbSt
        Btn_RdFrmFile.Enabled = BtnRdFrmFileEnbSt

        Btn_Scd_Evnt_Read.Enabled = BtnScdReadEnbSts
        Btn_Scd_Evnt_Write.Enabled = BtnScdWriteEnbSts

        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
    End Sub

    ''' <summary>
    ''' Raises request type 4 with fast response rather than calling WriteToDevice directly.
    ''' </summary>
    Private Sub Btn_WrToDev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_WrToDev.Click

        RequestType = 4
        RequestPending = True
        FastRqstRspns = True

    End Sub

    ''' <summary>
    ''' Selecting the SCADA tab always calls SlctMainTab(0). The configuration tab opens on
    ''' MainTabIx only if CnfgModeEnable is set or CheckPassWord succeeds; otherwise the view falls
    ''' back to index 0.
    ''' </summary>
    Private Sub TbCntrl1_Main_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TbCntrl1_Main.SelectedIndexChanged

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
    ''' Keeps the tree view selection in step with the selected SCADA tab by index. TrVw_MainScd
    ''' needs a top-level node for every tab index; with fewer nodes, Nodes.Item throws.
    ''' </summary>
    Private Sub TbCntrl_AllViewScd_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TbCntrl_AllViewScd.SelectedIndexChanged
        Dim CurrTb As Integer
        CurrTb = TbCntrl_AllViewScd.SelectedIndex
        TrVw_MainScd.SelectedNode = TrVw_MainScd.Nodes.Item(CurrTb)
        TrVw_MainScd.Select()
    End Sub



End Class
End Namespace
