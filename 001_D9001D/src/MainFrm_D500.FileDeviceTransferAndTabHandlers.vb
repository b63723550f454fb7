' Shows a 128x64 LCD image built from register data, loads and saves .prm parameter files, reads
' configuration from a connected device and writes it back, and keeps the configuration tree view
' in step with the selected tab page. File data is loaded into MBVariable.MBRdRegBuf, a device
' read goes through GetDeviceCnfgAll, and the SetPage*Config calls then fill the tab pages. For
' saves and device writes, GetAllPageCnfgData gathers the pages first, and then
' MBVariable.MBWrRegBuf is sent out. Every file or device action saves the Enabled state of its
' buttons and menu item, disables them while it runs, and restores them at the end, so two actions
' cannot overlap. The read-from-file click (in scan mode) and the write-to-device click only set
' RequestType and RequestPending. The action itself runs wherever that request is serviced.
Imports System
Imports System.IO
Imports System.Drawing.Color
Imports System.Math
Imports System.IO.Ports
Imports System.Windows.Forms.DataVisualization
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Runtime.InteropServices


Namespace D9001D
Partial Public Class MainFrm_D500
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each of the 512 registers holds two pixel columns, one per byte. Column c of page line p
    ''' sets pixel x = 2c from the low byte and x = 2c + 1 from the high byte, and bit i goes to y =
    ''' 63 - 8p - i, so page 0 bit 0 is the bottom row. Example: register 65 (p = 1, c = 1) =
    ''' &amp;H0201 lights (2, 55) from low bit 0 and (3, 54) from high bit 1.
    ''' </summary>
    Private Sub DrawLcdPic()
        Dim ByteLoRegH As Byte
        Dim ByteLoRegL As Byte
        Dim PicMemLine As Integer
        Dim PicMemColumn As Integer
        Dim Idx As Integer
        Dim PixelX As Integer
        Dim PixelY As Integer


        ' A fresh bitmap is made on every call, so the previous one is disposed first to free its
        ' GDI resources.
        If MyLcdBitmap IsNot Nothing Then
            MyLcdBitmap.Dispose()
        End If

        ' 64 columns of two pixels each give the width of 128, and 8 page lines of 8 bits give the
        ' height of 64. A new Bitmap starts fully transparent, so only the set bits are drawn.
        MyLcdBitmap = New Bitmap(128, 64)


        '-----------------------------------------------------------------------
        For PicMemLine = 0 To 7 'line
            For PicMemColumn = 0 To 63  'column

                ' The index runs from 0 to 7*64+63 = 511, so MBRdRegBuf must hold at least 512
                ' entries for this loop.
                ByteLoRegL = (MBVariable.MBRdRegBuf(PicMemLine * 64 + PicMemColumn) And &HFF)
                ByteLoRegH = (MBVariable.MBRdRegBuf(PicMemLine * 64 + PicMemColumn) >> 8) And &HFF

                For Idx = 0 To 7
                    PixelY = (63 - (8 * PicMemLine) - Idx)
                    PixelX = PicMemColumn * 2

                    ' CByte(Pow(2, Idx)) is the single-bit mask 1, 2, 4 … 128. A non-zero And
                    ' result counts as True.
                    If (ByteLoRegL And CByte(Pow(2, Idx))) Then
                        MyLcdBitmap.SetPixel(PixelX, PixelY, System.Drawing.Color.Navy)
                    End If

                    If (ByteLoRegH And CByte(Pow(2, Idx))) Then
                        MyLcdBitmap.SetPixel(PixelX + 1, PixelY, System.Drawing.Color.Navy)
                    End If

                Next Idx

            Next PicMemColumn

        Next PicMemLine
        '-----------------------------------------------------------------------

        PctrBx_Lcd.Image = MyLcdBitmap

    End Sub

    ''' <summary>
    ''' Loads a .prm file into MBRdRegBuf and refreshes every configuration page. Unlike
    ''' ReadFromFileNoScada, a successful load here also enables Write to Device.
    ''' </summary>
    Private Sub ReadFromFile()
        Dim OpenFileDialog1 As OpenFileDialog
        Dim MyCnfgFile As FileInfo
        Dim RDFromDevSts As Boolean
        Dim WRToDevSts As Boolean
        Dim ScdRdEvntSts As Boolean
        Dim ScdWrEvntSts As Boolean
        Dim WRToFileSts As Boolean

        Btn_RdFrmFile.Enabled = False
        ' The menu item's state is kept in a shared MBVariable field, not a local. Other routines
        ' that do the same overwrite it, so these actions must not nest.
        MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False

        RDFromDevSts = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False

        WRToDevSts = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False

        WRToFileSts = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False

        ScdRdEvntSts = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False

        ScdWrEvntSts = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False

        OpenFileDialog1 = New OpenFileDialog
        With OpenFileDialog1
            .Title = MainControlModule.languageDict("ParametersLoadFromFile")
            .Filter = "Prm File (*.prm)|*.prm"
            .AddExtension = True
            .FilterIndex = 1
            .RestoreDirectory = True
            .InitialDirectory = CnfgPrmPathStr

            ' FileSaveTime is set here even though this is a load. WriteToFile uses the same field
            ' to build its default file name.
            FileSaveTime = Now

            If .ShowDialog() = DialogResult.OK Then

                ' The page setters run only when PrmtrsLoadToPrm reports success. They read from
                ' the freshly loaded configuration, so GetDeviceCnfgAllFrmFile must come before
                ' them.
                If (PrmtrsLoadToPrm(.FileName, MBVariable.MBRdRegBuf) = True) Then
                    GetDeviceCnfgAllFrmFile()
                    InitCnfgDigIO()
                    SetPageModuleConfig()
                    SetPageGensConfig()
                    SetPageMainsConfig()
                    SetPageEngConfig()
                    SetPageCommConfig()
                    SetPageSyncConfig()
                    MsgBox(MainControlModule.languageDict("ReadOK!"), MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
                    DeviceIsWriteable = True

                    ' A good load forces both write buttons on, whatever their state was before,
                    ' because there is now data that can be written.
                    WRToDevSts = True
                    WRToFileSts = True
                End If
                ' The chosen folder is remembered as the next starting directory even if the load
                ' failed, as long as the dialog was confirmed.
                MyCnfgFile = New FileInfo(.FileName)
                CnfgPrmPathStr = MyCnfgFile.DirectoryName
                My.Settings.CnfgPrmPath = CnfgPrmPathStr
            End If
        End With

        ' All the other controls go back to their saved state, or to the state forced by a good
        ' load.
        Btn_RdFrmFile.Enabled = True

        Btn_RdFrmDev.Enabled = RDFromDevSts
        Btn_WrToDev.Enabled = WRToDevSts
        Btn_WrToFile.Enabled = WRToFileSts
        Btn_Scd_Evnt_Read.Enabled = ScdRdEvntSts
        Btn_Scd_Evnt_Write.Enabled = ScdWrEvntSts
        BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts


    End Sub


    ''' <summary>
    ''' Same as ReadFromFile, except that a good load enables only Write to File. Write to Device
    ''' keeps the state it had before the load.
    ''' </summary>
    Private Sub ReadFromFileNoScada()
        Dim OpenFileDialog1 As OpenFileDialog
        Dim MyCnfgFile As FileInfo
        Dim RDFromDevSts As Boolean
        Dim WRToDevSts As Boolean
        Dim ScdRdEvntSts As Boolean
        Dim ScdWrEvntSts As Boolean
        Dim WRToFileSts As Boolean


        Btn_RdFrmFile.Enabled = False
        MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False

        RDFromDevSts = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False

        WRToDevSts = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False

        WRToFileSts = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False

        ScdRdEvntSts = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False

        ScdWrEvntSts = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False

        OpenFileDialog1 = New OpenFileDialog
        With OpenFileDialog1
            .Title = MainControlModule.languageDict("ParametersLoadFromFile")
            .Filter = "Prm File (*.prm)|*.prm"
            .AddExtension = True
            .FilterIndex = 1
            .RestoreDirectory = True
            .InitialDirectory = CnfgPrmPathStr

            FileSaveTime = Now

            If .ShowDialog() = DialogResult.OK Then

                If (PrmtrsLoadToPrm(.FileName, MBVariable.MBRdRegBuf) = True) Then
                    GetDeviceCnfgAllFrmFile()
                    InitCnfgDigIO()
                    SetPageModuleConfig()
                    SetPageGensConfig()
                    SetPageMainsConfig()
                    SetPageEngConfig()
                    SetPageCommConfig()
                    SetPageSyncConfig()
                    MsgBox(MainControlModule.languageDict("ReadOK!"), MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
                    DeviceIsWriteable = True

                    ' Only the file-save button is forced on here. WRToDevSts keeps its saved
                    ' value.
                    WRToFileSts = True
                End If
                MyCnfgFile = New FileInfo(.FileName)
                CnfgPrmPathStr = MyCnfgFile.DirectoryName
                My.Settings.CnfgPrmPath = CnfgPrmPathStr
            End If
        End With

        Btn_RdFrmFile.Enabled = True

        Btn_RdFrmDev.Enabled = RDFromDevSts
        Btn_WrToDev.Enabled = WRToDevSts
        Btn_WrToFile.Enabled = WRToFileSts
        Btn_Scd_Evnt_Read.Enabled = ScdRdEvntSts
        Btn_Scd_Evnt_Write.Enabled = ScdWrEvntSts
        BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts


    End Sub


    ''' <summary>
    ''' When scan mode is on and a connection exists, the load is not run here. Request type 3 is
    ''' queued for the request handler, and FastRqstRspns asks for a quick response. Otherwise the
    ''' file is loaded directly.
    ''' </summary>
    Private Sub Btn_RdFrmFile_Click(sender As Object, e As System.EventArgs) Handles Btn_RdFrmFile.Click

        If ScanModeActive And MBVariable.ConnectStatus Then
            RequestType = 3
            RequestPending = True
            MBVariable.FastRqstRspns = True
        Else
            ReadFromFileNoScada()
        End If

    End Sub

    ''' <summary>
    ''' Reads the whole configuration from the device and fills the pages. The configuration tab
    ''' pages are disabled while the read runs.
    ''' </summary>
    Private Sub ReadFromDevice()
        Dim ex As Exception
        Dim ScdRdEvntSts As Boolean
        Dim ScdWrEvntSts As Boolean

        AllConfgTbPgEnbDis(False)

        ' These four buttons are disabled without saving their state. At the end only the two read
        ' buttons are re-enabled, and the write buttons stay as this method and its calls left
        ' them.
        Btn_RdFrmDev.Enabled = False

        Btn_WrToDev.Enabled = False

        Btn_WrToFile.Enabled = False

        Btn_RdFrmFile.Enabled = False

        MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False

        ScdRdEvntSts = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False

        ScdWrEvntSts = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False

        Try
            'Getting the config data
            GetDeviceCnfgAll()

            ' ReadSequenceSuccesfullyDone is checked after GetDeviceCnfgAll returns. If it is
            ' False, the pages are left untouched and only the status text reports the failure.
            If (ReadSequenceSuccesfullyDone = True) Then
                InitCnfgDigIO()
                SetPageModuleConfig()
                SetPageGensConfig()
                SetPageMainsConfig()
                SetPageEngConfig()
                SetPageCommConfig()
                ' Connection status is fetched between the comm and sync page setters. That order
                ' is kept.
                GetDevConStatus()

                SetPageSyncConfig()
                DeviceIsWriteable = True
            Else
                TlStrp_ReadState.Text = MainControlModule.languageDict("ReadPackageFail")
            End If

        Catch ex
            TlStrp_ReadState.Text = MainControlModule.languageDict("ReadPackageFail")
            AllConfgTbPgEnbDis(True)
        End Try


        Btn_RdFrmDev.Enabled = True
        Btn_RdFrmFile.Enabled = True
        Btn_Scd_Evnt_Read.Enabled = ScdRdEvntSts
        Btn_Scd_Evnt_Write.Enabled = ScdWrEvntSts
        BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts
        AllConfgTbPgEnbDis(True)

    End Sub


    ''' <summary>
    ''' Gathers the page values, sets the write-buffer checksum, and saves MBWrRegBuf to a .prm file
    ''' the user picks. The checksum flag is cleared again on every path, including cancel and
    ''' error.
    ''' </summary>
    Private Sub WriteToFile()
        Dim ex As Exception
        Dim SaveFileDialog1 As SaveFileDialog
        Dim MyCnfgFile As FileInfo

        Dim PrameterOKBl As Boolean

        Dim ReadFromFileSts As Boolean
        Dim WriteToTofileSts As Boolean
        Dim ReadFromDevSts As Boolean
        Dim WriteToDevSts As Boolean
        Dim ScdRdEvntSts As Boolean
        Dim ScdWrEvntSts As Boolean


        ' Button states are saved inside the Try. If an exception happened before a state was
        ' saved, that control would be restored from the Boolean's default value, False.
        Try

            MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
            BtMdTlStrpMnItm.Enabled = False

            WriteToDevSts = Btn_WrToDev.Enabled
            Btn_WrToDev.Enabled = False

            ReadFromDevSts = Btn_RdFrmDev.Enabled
            Btn_RdFrmDev.Enabled = False

            WriteToTofileSts = Btn_WrToFile.Enabled
            Btn_WrToFile.Enabled = False

            ReadFromFileSts = Btn_RdFrmFile.Enabled
            Btn_RdFrmFile.Enabled = False


            ScdRdEvntSts = Btn_Scd_Evnt_Read.Enabled
            Btn_Scd_Evnt_Read.Enabled = False

            ScdWrEvntSts = Btn_Scd_Evnt_Write.Enabled
            Btn_Scd_Evnt_Write.Enabled = False


            'Getting data from tabpages
            GetAllPageCnfgData()
            ' The checksum is set after the pages are gathered, so it covers the values just
            ' collected.
            SetWrRegBufChckSum(True)

            SaveFileDialog1 = New SaveFileDialog

            With SaveFileDialog1
                .Title = MainControlModule.languageDict("ParametersSaveToFile")
                .AddExtension = True
                .Filter = "Parameters File (*.prm)|*.prm"
                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory = CnfgPrmPathStr
                FileSaveTime = Now
                ' The default name is the parameter type in 4-digit hex, then the slave address
                ' padded to 3 digits, then FileSaveTime as ddMMyy_HHmmss. Example: type &H1A2B and
                ' address 7 give "Parameters_1A2B_ID007_" followed by the 6-digit date and 6-digit
                ' time. AddExtension appends .prm.
                .FileName = "Parameters_" & MBVariable.PrmTypInfo(0).ToString("X4") & "_ID" & String.Format("{0:000}", MBVariable.MBSlvAddrVar) & "_" & String.Format("{0:ddMMyy}_{1:HHmmss}", FileSaveTime, FileSaveTime)
                If (.ShowDialog() = DialogResult.OK) Then
                    PrameterOKBl = PrmtrsSaveToPrm(.FileName, MBVariable.MBWrRegBuf)

                    ' A failed save shows no message here. The folder is still remembered below.
                    If (PrameterOKBl = True) Then
                        MsgBox(MainControlModule.languageDict("WriteOK"), MsgBoxStyle.Information, MainControlModule.languageDict("ParametersSaveToFile"))
                    End If

                    MyCnfgFile = New FileInfo(.FileName)
                    CnfgPrmPathStr = MyCnfgFile.DirectoryName
                    My.Settings.CnfgPrmPath = CnfgPrmPathStr
                End If

            End With

        Catch ex
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MainControlModule.languageDict("ParametersSaveToFile"))
        End Try

        ' This runs after the Try/Catch, so the flag is cleared even after a cancel or an
        ' exception.
        SetWrRegBufChckSum(False)

        Btn_WrToDev.Enabled = WriteToDevSts
        Btn_RdFrmDev.Enabled = ReadFromDevSts
        Btn_RdFrmFile.Enabled = ReadFromFileSts
        Btn_WrToFile.Enabled = WriteToTofileSts
        Btn_Scd_Evnt_Read.Enabled = ScdRdEvntSts
        Btn_Scd_Evnt_Write.Enabled = ScdWrEvntSts
        BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts


    End Sub

    ''' <summary>
    ''' Writes the page configuration to the connected device through a chain of checks. Each step
    ''' runs only if the one before it succeeded, and every failure ends the write without sending
    ''' anything.
    ''' </summary>
    Private Sub WriteToDevice()
        Dim ReadFromDevSts As Boolean
        Dim ReadFromFileSts As Boolean
        Dim WriteToTofileSts As Boolean
        Dim WriteToDevSts As Boolean
        Dim ScdRdEvntSts As Boolean
        Dim ScdWrEvntSts As Boolean
        Dim ex As Exception

        Dim TmpValU08 As Byte

        MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False

        WriteToDevSts = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False

        ReadFromDevSts = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False

        WriteToTofileSts = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False

        ReadFromFileSts = Btn_RdFrmFile.Enabled
        Btn_RdFrmFile.Enabled = False


        ScdRdEvntSts = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False

        ScdWrEvntSts = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False

        ' The configuration pages are disabled so their values cannot change while they are being
        ' gathered and written.
        AllConfgTbPgEnbDis(False)

        Try


            If (MBVariable.ConnectStatus = True) Then

                ' The write is allowed only when the parameter type in PrmTypInfo(0) matches the
                ' connected device's type in DevTypInfo(0). On a mismatch, WriteToDeviceMsg3 is
                ' shown.
                If (MBVariable.PrmTypInfo(0) = MBVariable.DevTypInfo(0)) Then
                    TmpValU08 = 0
                    ' The device's comm configuration is read first, and a result of 1 means
                    ' success. Any other value shows WriteToDeviceMsg2.
                    TmpValU08 = GetDevCommCnfg(ConnectType)

                    If (TmpValU08 = 1) Then

                        ' Page values are gathered only after the device checks pass and just
                        ' before the password steps, so the buffer reflects the pages at write
                        ' time.
                        GetAllPageCnfgData()

                        ' If GetDevicePassWord does not return 1, the method shows no message of
                        ' its own and ends.
                        TmpValU08 = GetDevicePassWord()

                        If (TmpValU08 = 1) Then


                            ' The configuration write must be unlocked before registers are
                            ' written. If the unlock fails, WriteToDeviceMsg1 is shown.
                            TmpValU08 = UnLockDevCnfgWrPassWord()
                            If (TmpValU08 = 1) Then

                                If (isGSMOverScada = True) Then

                                    MBVariable.SetMBVars(128, 64, 30)
                                    SetPrgrssBrVal(True, 64, 30, 1, 1)

                                    TlStrp_ReadState.Text = MainControlModule.languageDict("WriteStarted")
                                    TmpValU08 = MBVariable.Glb_WriteMultiRegister()
                                    ' The progress bar is switched off after the write, whether it
                                    ' succeeded or not.
                                    SetPrgrssBrVal(False, 64, 32, 1, 0)

                                    TlStrp_ReadState.Text = MainControlModule.languageDict(If(TmpValU08 = 1, "WriteDone", "Pleasechecktheconnection!"))

                                Else

                                    MBVariable.SetMBVars(128, 64, 30)
                                    SetPrgrssBrVal(True, 64, 30, 1, 1)

                                    TlStrp_ReadState.Text = MainControlModule.languageDict("WriteStarted")
                                    TmpValU08 = MBVariable.Glb_WriteMultiRegister()
                                    SetPrgrssBrVal(False, 64, 32, 1, 0)

                                    TlStrp_ReadState.Text = MainControlModule.languageDict(If(TmpValU08 = 1, "WriteDone", "Pleasechecktheconnection!"))


                                End If

                            Else
                                MsgBox(MainControlModule.languageDict("WriteToDeviceMsg1"), MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
                            End If


                        End If


                    Else
                        MsgBox(MainControlModule.languageDict("WriteToDeviceMsg2"), MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
                    End If

                Else
                    MsgBox(MainControlModule.languageDict("WriteToDeviceMsg3"), MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
                End If

            Else
                ' When there is no connection, the message goes to the data-status label rather
                ' than a message box.
                TlStrpLbl1_DataSts.Text = MainControlModule.languageDict("Pleasechecktheconnection!")
            End If


        Catch ex
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
            AllConfgTbPgEnbDis(True)
        End Try

        ' The pages are re-enabled on every path, the exception path included.
        AllConfgTbPgEnbDis(True)

        Btn_WrToDev.Enabled = WriteToDevSts
        Btn_RdFrmDev.Enabled = ReadFromDevSts
        Btn_WrToFile.Enabled = WriteToTofileSts
        Btn_RdFrmFile.Enabled = ReadFromFileSts

        Btn_Scd_Evnt_Read.Enabled = ScdRdEvntSts
        Btn_Scd_Evnt_Write.Enabled = ScdWrEvntSts
        BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts
    End Sub
    ''' <summary>
    ''' A device write always goes through the request queue as type 4. Unlike the read-from-file
    ''' click, this button has no direct path.
    ''' </summary>
    Private Sub Btn_WrToDev_Click(sender As Object, e As System.EventArgs) Handles Btn_WrToDev.Click
        RequestType = 4
        RequestPending = True
        MBVariable.FastRqstRspns = True
    End Sub

#Region "Menues"

    ''' <summary>
    ''' The scada tab always selects main tab 0. The configuration tab opens at MainTabIx only when
    ''' configuration mode is already on or CheckPassWord succeeds. Otherwise the view falls back to
    ''' tab 0.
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

#End Region


#Region "Tab_Control"

    ''' <summary>
    ''' The tab index is used directly as the index of a top-level tree node. The tree must
    ''' therefore have at least as many root nodes as this control has tabs, or Nodes() will throw.
    ''' </summary>
    Private Sub TbCntrl_AllViewScd_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles TbCntrl_AllViewScd.SelectedIndexChanged

        Dim SlctItmNd As Integer

        SlctItmNd = TbCntrl_AllViewScd.SelectedIndex
        TrVw_MainScd.SelectedNode = TrVw_MainScd.Nodes(SlctItmNd)
        TrVw_MainScd.Select()

    End Sub

    ''' <summary>
    ''' Each device-configuration tab selects the child of root node 0 that shares its position,
    ''' from 0 to 8. This happens only while MBVariable.AllEvntEnb is True, so code that clears the
    ''' flag can switch tabs without moving the tree. A tab missing from the list leaves the
    ''' selection as it was, but the tree still gets focus.
    ''' </summary>
    Private Sub TbCntrl_DevCnfg_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbCntrl_DevCnfg.SelectedIndexChanged


        If (MBVariable.AllEvntEnb = True) Then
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
            ' Focus moves to the tree so the selected node is shown highlighted.
            TrVw_MainConfig.Select()
        End If


    End Sub

    ''' <summary>
    ''' Genset tabs map in order to the children of root node 1, from 0 to 9.
    ''' </summary>
    Private Sub TbCntrl_GensCnfg_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbCntrl_GensCnfg.SelectedIndexChanged

        If (MBVariable.AllEvntEnb = True) Then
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

    ''' <summary>
    ''' Mains tabs map in order to the children of root node 2, from 0 to 4.
    ''' </summary>
    Private Sub TbCntrl_MainsCnfg_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbCntrl_MainsCnfg.SelectedIndexChanged

        If (MBVariable.AllEvntEnb = True) Then
            Select Case TbCntrl_MainsCnfg.SelectedTab.Name

                Case TbPg_MainsCnfgCnt.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(2).Nodes(0)

                Case TbPg_MainsCnfgTmr.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(2).Nodes(1)

                Case TbPg_MainsCnfgVolt.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(2).Nodes(2)

                Case TbPg_MainsCnfgFrq.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(2).Nodes(3)

                Case TbPg_MainsContactorBlock.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(2).Nodes(4)
            End Select
            TrVw_MainConfig.Select()
        End If

    End Sub


    ''' <summary>
    ''' Engine tabs map in order to the children of root node 3, from 0 to 11. Adding or reordering
    ''' a tab page or tree node means updating these indices to match.
    ''' </summary>
    Private Sub TbCntrl_EngineCnfg_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbCntrl_EngineCnfg.SelectedIndexChanged

        If (MBVariable.AllEvntEnb = True) Then
            Select Case TbCntrl_EngineCnfg.SelectedTab.Name

                Case TbPg_EngineCnfgOpt.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(0)

                Case TbPg_EngineCnfgTmr.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(1)

                Case TbPg_EngineCnfgSpd.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(2)

                Case TbPg_EngineCnfgMpu.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(3)

                Case TbPg_EngineCnfgBat.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(4)

                Case TbPg_EngineCnfgChrg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(5)

                Case TbPg_EngineCnfgCrnk.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(6)

                Case TbPg_EngineCnfgFuel.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(7)

                Case TbPg_EngineCnfgCool.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(8)

                Case TbPg_EngineCnfgFan.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(9)

                Case TbPg_EngineCnfgSrvc.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(10)

                Case TbPg_EngineCnfgCan.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(11)
            End Select
            TrVw_MainConfig.Select()
        End If

    End Sub

    ''' <summary>
    ''' The four tabs of this control map in order to the children of root node 4, from 0 to 3.
    ''' </summary>
    Private Sub TbCntrl_SndCnfg_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbCntrl_SndCnfg.SelectedIndexChanged
        If (MBVariable.AllEvntEnb = True) Then
            Select Case TbCntrl_SndCnfg.SelectedTab.Name
                Case TbPg_Snd1Cnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(4).Nodes(0)

                Case TbPg_Snd2Cnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(4).Nodes(1)
                Case TbPg_Snd3Cnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(4).Nodes(2)

                Case TbPg_Snd4Cnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(4).Nodes(3)
            End Select
            TrVw_MainConfig.Select()
        End If

    End Sub

#End Region

End Class
End Namespace
