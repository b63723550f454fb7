' Moves the device's configuration block between the form, .prm files and a connected device, and
' reacts to a remote connection. Button clicks only queue a numbered request (RequestType with
' RequestPending) for code elsewhere to pick up. ReadFromDevice reads holding registers into
' MBRdRegBuf through GetDeviceCnfgAll, and InitSetCnfgPrgPrm unpacks them into CnfgPrgPrm.
' InitGetCnfgPrgPrm packs CnfgPrgPrm back into MBWrRegBuf in the same register layout. Each
' operation saves the enabled state of the main buttons, disables them while it runs and restores
' them afterwards. Shared flags such as DeviceIsWriteable, ReadSequenceSuccesfullyDone and
' ConnectType carry results from one call to the next.
Imports System.Data.OleDb
Imports System.IO

Imports D9001D.MainControlModule
Imports D9001D.MBModul
Imports D9001D.MBVariable
Imports D9001D.SerialPortModul
Imports D9001D.ConfigStrctr

Imports System.Threading        'Sleep
Imports System.Runtime.InteropServices.Marshal 'For DongleVidPid
Imports System.Management 'For CheckUsbDevice
Imports System.Math


Namespace D9001D
Partial Public Class MainFrm_Basic_Template
    Inherits System.Windows.Forms.Form


    '#################################################################################################################
    '########  Variables 
    '#################################################################################################################

    '################################################################################################################
    'Initialising Form data
    '################################################################################################################



    Private Function MinValFnc(ByVal ValBuf(,,) As Int16, ByVal SndIx As Integer) As Int16

        ' Finds the most negative value among ValBuf(SndIx, 0..15, 1) and returns 110% of it, or 0
        ' when no entry is negative. LoopVal starts at 0, so positive entries never count.
        Dim Ix As Integer
        Dim LoopVal As Int16

        Try

            LoopVal = 0
            For Ix = 0 To 15
                If ValBuf(SndIx, Ix, 1) < LoopVal Then
                    LoopVal = ValBuf(SndIx, Ix, 1)
                End If
            Next
            If LoopVal >= 0 Then
                LoopVal = 0
            Else
                ' Example: a minimum of -50 gives CShort(-55.0) = -55, and -7 gives -7.7, which
                ' rounds to -8. A minimum of -32768 would scale past the Int16 range, and CShort
                ' would throw inside the Try.
                LoopVal = CShort(110 * LoopVal / 100)
            End If
            MinValFnc = LoopVal


        Catch ex As Exception

            If ErrRprtWithMsgBox Then
                MsgBox(" MinValFnc() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

            ' Any exception, including an SndIx out of range, yields 0, the same result as having
            ' no negative entry.
            MinValFnc = 0

        End Try
    End Function

    Public Sub SetPrgrssBrVal(ByVal sts As Boolean, Optional ByVal RegCnt As Int32 = 64, Optional ByVal BlckCnt As Int32 = 32, Optional ByVal Cfc As Int32 = 1, Optional ByVal RdWr As Int32 = 0)
        ' 0: Read ; 1: Write
        Dim PrgBrMxVlTmp As Int32
        ' Shows the progress bar with an estimated step count, or hides it. ConnectType 0 and 1
        ' use BlckCnt*Cfc. For USB (2) the estimate comes from the total register count and the
        ' registers per packet. Any other ConnectType leaves the maximum at 0.
        Dim RgCntTmp As Int32

        If sts Then
            Select Case ConnectType
                Case 0 'serial
                    PrgBrMxVlTmp = (BlckCnt) * Cfc
                Case 1 'serial
                    PrgBrMxVlTmp = (BlckCnt) * Cfc

                Case 2 'usb
                    RgCntTmp = RegCnt * BlckCnt
                    If RdWr = 0 Then
                        ' RdWr 0 (read) selects 28 registers per USB packet and any other value
                        ' selects 26. The value is stored in MBVariable, so it remains set after
                        ' this call returns.
                        MBVariable.UsbMaxDataSize = 28
                    Else
                        MBVariable.UsbMaxDataSize = 26
                    End If
                    If RgCntTmp > MBVariable.UsbMaxDataSize Then
                        ' Example for a write with (64, 30, 1, 1): RgCntTmp = 1920, and 1920 \ 26
                        ' = 73. The remainder of 22 then replaces the maximum with CByte(31) * 1 =
                        ' 31. When RgCntTmp is not above the packet size, the maximum stays 0.
                        ' CByte throws OverflowException above 255, and this method does not catch
                        ' it.
                        PrgBrMxVlTmp = CByte(RgCntTmp \ MBVariable.UsbMaxDataSize) * Cfc
                        If (RgCntTmp Mod MBVariable.UsbMaxDataSize) > 0 Then
                            PrgBrMxVlTmp = CByte(BlckCnt + 1) * Cfc
                        End If
                    End If

            End Select
            ' The shared counter is reset together with Value so that counting for the new
            ' operation starts from zero.
            MBVariable.PrgrsBarCnt = 0
            Me.TlStrpPrgrssBr.Maximum = PrgBrMxVlTmp
            Me.TlStrpPrgrssBr.Value = 0
            Me.TlStrpPrgrssBr.Visible = True

        Else
            ' When hiding the bar, all optional arguments are ignored.
            Me.TlStrpPrgrssBr.Visible = False
            Me.TlStrpPrgrssBr.Value = 0
        End If

    End Sub

    'Config Module
    Private Sub ReadFromFile()
        ' Loads a .prm file chosen by the user into MBRdRegBuf and refreshes the pages from it.
        ' The button states are kept in locals so they can be restored once the dialog closes.
        Dim PortSts As Boolean
        Dim DevSts As Boolean
        Dim ClrSts As Boolean
        Dim OpnFlDlg As OpenFileDialog
        Dim ChckFl As System.IO.FileInfo

        Btn_RdFrmFile.Enabled = False
        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        PortSts = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False
        DevSts = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False
        ClrSts = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False


        OpnFlDlg = New OpenFileDialog
        With OpnFlDlg
            .Title = MainControlModule.languageDict.Item("ParametersLoadFromFile")
            .Filter = "Prm File (*.prm)|*.prm"
            .AddExtension = True
            .FilterIndex = 1
            .RestoreDirectory = True

            .InitialDirectory = CnfgPrmPathStr

            FileSaveTime = Now

            If .ShowDialog = DialogResult.OK Then

                ' On a successful load, DevSts and ClrSts are forced to True. The write buttons
                ' then come back enabled whatever their state was before.
                If PrmtrsLoadToPrm(.FileName, MBVariable.MBRdRegBuf) Then
                    GetDeviceCnfgAllFrmFile()
                    SetPageGensConfig()
                    MsgBox(languageDict.Item("ReadOK!"), MsgBoxStyle.Information, MsgBxPrgTitleStr)
                    DeviceIsWriteable = True
                    DevSts = True
                    ClrSts = True
                End If

                ' The folder is remembered whenever the user confirms a file, even when loading it
                ' failed.
                ChckFl = New System.IO.FileInfo(.FileName)
                CnfgPrmPathStr = ChckFl.DirectoryName
                My.Settings.CnfgPrmPath = CnfgPrmPathStr

            End If

        End With

        Btn_RdFrmFile.Enabled = True
        Btn_RdFrmDev.Enabled = PortSts
        Btn_WrToDev.Enabled = DevSts
        Btn_WrToFile.Enabled = ClrSts
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts

    End Sub

    Private Sub Btn_RdFrmFile_Click(sender As System.Object, e As System.EventArgs) Handles Btn_RdFrmFile.Click
        ' The click does not open the file itself. It queues request type 3, and only when both
        ' scan mode and the connection are active; otherwise the click does nothing.
        If ScanModeActive And MBVariable.ConnectStatus Then
            RequestType = 3
            RequestPending = True
            MBVariable.FastRqstRspns = True
        End If
    End Sub

    'Com Module
    Private Sub ReadFromDevice()

        ' The config pages and all four action buttons are locked so the user cannot change data
        ' while the read is running.
        AllConfgTbPgEnbDis(False)

        Btn_RdFrmDev.Enabled = False
        Btn_WrToDev.Enabled = False
        Btn_WrToFile.Enabled = False
        Btn_RdFrmFile.Enabled = False

        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False

        Try
            GetDeviceCnfgAll()

            ' GetDeviceCnfgAll sets this flag, so it has to be checked after that call. The pages
            ' are refreshed only when both the register read and the unpacking succeeded.
            If ReadSequenceSuccesfullyDone Then

                SetPageGensConfig()
                DeviceIsWriteable = True

            Else
                TlStrp_ReadState.Text = languageDict.Item("ReadPackageFail")
            End If


        Catch ex As Exception
            ' The pages are re-enabled here and again after End Try, so both paths leave them
            ' enabled.
            AllConfgTbPgEnbDis(True)

            If MainControlModule.ErrRprtWithMsgBox Then
                MsgBox("ReadFromDevice() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try

        ' Only the two read buttons are restored here. The write buttons keep whatever
        ' GetDeviceCnfgAll set: enabled after a full success, otherwise disabled.
        Btn_RdFrmDev.Enabled = True
        Btn_RdFrmFile.Enabled = True
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
        AllConfgTbPgEnbDis(True)


    End Sub

    Private Sub WriteToFile()
        Dim PortSts As Boolean
        Dim DevSts As Boolean
        Dim ClrSts As Boolean
        Dim FlSts As Boolean

        Try

            ' Each button's previous state is saved before it is disabled, so the success path and
            ' the Catch path can restore the same values.
            BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
            BtMdTlStrpMnItm.Enabled = False

            DevSts = Btn_WrToDev.Enabled
            Btn_WrToDev.Enabled = False
            PortSts = Btn_RdFrmDev.Enabled
            Btn_RdFrmDev.Enabled = False
            ClrSts = Btn_WrToFile.Enabled
            Btn_WrToFile.Enabled = False
            FlSts = Btn_RdFrmFile.Enabled
            Btn_RdFrmFile.Enabled = False

            ' Page data is collected before the dialog opens, so it is gathered even if the user
            ' then cancels.
            GetAllPageCnfgData()

            Dim SvFlDlg As New SaveFileDialog
            With SvFlDlg
                .Title = MainControlModule.languageDict.Item("ParametersSaveToFile")
                .AddExtension = True
                .Filter = "Parameters File (*.prm)|*.prm"
                .FilterIndex = 1
                .RestoreDirectory = True

                .InitialDirectory = CnfgPrmPathStr

                FileSaveTime = Now
                ' Example: PrmTypInfo(0) = 4660 and MBSlvAddrVar = 7 give a name starting
                ' "Parameters_1234_ID007_", followed by the ddMMyy_HHmmss form of FileSaveTime.
                .FileName = "Parameters_" & MBVariable.PrmTypInfo(0).ToString("X4") & "_ID" & String.Format("{0:000}", MBSlvAddrVar) & "_" & String.Format("{0:ddMMyy}_{1:HHmmss}", FileSaveTime, FileSaveTime)

                If .ShowDialog = DialogResult.OK Then
                    Dim WrSts As Boolean
                    WrSts = PrmtrsSaveToPrm(.FileName, MBVariable.MBWrRegBuf)

                    If WrSts Then
                        MsgBox(languageDict.Item("WriteOK"), MsgBoxStyle.Information, languageDict.Item("ParametersSaveToFile"))
                    End If

                    Dim ChckFl As System.IO.FileInfo
                    ChckFl = New System.IO.FileInfo(.FileName)
                    ' The chosen folder becomes the starting folder for the next load or save
                    ' dialog and is copied into the settings.
                    CnfgPrmPathStr = ChckFl.DirectoryName

                    My.Settings.CnfgPrmPath = CnfgPrmPathStr
                End If
            End With

            Btn_WrToDev.Enabled = DevSts
            Btn_RdFrmDev.Enabled = PortSts
            Btn_RdFrmFile.Enabled = FlSts
            Btn_WrToFile.Enabled = ClrSts
            BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts


        Catch ex As Exception

            If ErrRprtWithMsgBox Then
                MsgBox("WriteToFile() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

            ' Restores the same saved states so that a failure does not leave the buttons
            ' disabled.
            Btn_WrToDev.Enabled = DevSts
            Btn_RdFrmDev.Enabled = PortSts
            Btn_RdFrmFile.Enabled = FlSts
            Btn_WrToFile.Enabled = ClrSts
            BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
        End Try
    End Sub

    Private Sub WriteToDevice()
        Dim PortSts As Boolean
        Dim DevSts As Boolean
        Dim ClrSts As Boolean
        Dim FlSts As Boolean
        ' sts receives the status of Glb_WriteMultiRegister; only the value 1 is treated as
        ' success.
        Dim sts As Byte

        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False

        DevSts = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False
        PortSts = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False
        ClrSts = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False
        FlSts = Btn_RdFrmFile.Enabled
        Btn_RdFrmFile.Enabled = False


        ' The config pages stay locked for the whole write and are unlocked after the Try block on
        ' every path.
        Call AllConfgTbPgEnbDis(False)

        Try

            If MBVariable.ConnectStatus Then

                ' The write runs only when the loaded parameter type matches the connected
                ' device's type. GetDeviceCnfgAll copies the type on a successful read and clears
                ' it on failure.
                If MBVariable.PrmTypInfo(0) = MBVariable.DevTypInfo(0) Then
                    sts = 0
                    GetAllPageCnfgData()

                    ' Both branches run the same steps: SetMBVars(128, 64, 30), the progress bar
                    ' in write mode, and then Glb_WriteMultiRegister.
                    If isGSMOverScada Then
                        SetMBVars(128, 64, 30)
                        SetPrgrssBrVal(True, 64, 30, 1, 1)
                        TlStrp_ReadState.Text = MainControlModule.languageDict.Item("WriteStarted")
                        sts = Glb_WriteMultiRegister()
                        ' Hiding the bar ignores the remaining arguments, so the 32 here has no
                        ' effect.
                        SetPrgrssBrVal(False, 64, 32, 1, 0)
                        If sts = 1 Then
                            TlStrp_ReadState.Text = MainControlModule.languageDict.Item("WriteDone")
                        Else
                            TlStrp_ReadState.Text = MainControlModule.languageDict.Item("Pleasechecktheconnection!")
                        End If
                    Else
                        SetMBVars(128, 64, 30)
                        SetPrgrssBrVal(True, 64, 30, 1, 1)
                        TlStrp_ReadState.Text = MainControlModule.languageDict.Item("WriteStarted")
                        sts = Glb_WriteMultiRegister()
                        SetPrgrssBrVal(False, 64, 32, 1, 0)
                        If sts = 1 Then
                            TlStrp_ReadState.Text = MainControlModule.languageDict.Item("WriteDone")
                        Else
                            TlStrp_ReadState.Text = MainControlModule.languageDict.Item("Pleasechecktheconnection!")
                        End If
                    End If


                Else
                    MsgBox(languageDict.Item("WriteToDeviceMsg3"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
                End If


            Else
                ' When not connected, the message goes to the data status label rather than to the
                ' read-state label.
                TlStrpLbl1_DataSts.Text = languageDict.Item("Pleasechecktheconnection!")
            End If

        Catch ex As Exception ' error section
            AllConfgTbPgEnbDis(True)
            If ErrRprtWithMsgBox Then
                MsgBox("WriteToDevice() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

        ' Runs after both the normal and the exception path. After an exception, the pages are
        ' re-enabled a second time, which has no further effect.
        AllConfgTbPgEnbDis(True)
        Btn_WrToDev.Enabled = DevSts
        Btn_RdFrmDev.Enabled = PortSts
        Btn_WrToFile.Enabled = ClrSts
        Btn_RdFrmFile.Enabled = FlSts
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts

    End Sub

    Private Sub Btn_WrToDev_Click(sender As System.Object, e As System.EventArgs) Handles Btn_WrToDev.Click
        ' Queues request type 4 without checking scan mode or the connection. WriteToDevice checks
        ' ConnectStatus when the request is handled.
        RequestType = 4
        RequestPending = True
        MBVariable.FastRqstRspns = True
    End Sub

#Region "Read/Write Register/Parameters "

    Public Function GetDeviceCnfgAll() As Byte
        Dim CfgSts As Byte
        Dim GtCnfgSts As Byte

        Try

            ' The device type is copied into PrmTypInfo so that the type check in WriteToDevice
            ' passes after this read. On failure PrmTypInfo is cleared to zeros, so that check
            ' fails unless DevTypInfo(0) is 0.
            GtCnfgSts = 0
            PrmTypInfo(0) = DevTypInfo(0)
            PrmTypInfo(1) = DevTypInfo(1)
            PrmTypInfo(2) = DevTypInfo(2)
            ' Clearing the buffer keeps values from an earlier read or file load from being
            ' unpacked as if they were fresh.
            Array.Clear(MBVariable.MBRdRegBuf, 0, MBVariable.MBRdRegBuf.Length)

            SetMBVars(128, 64, 30)
            SetPrgrssBrVal(True, 64, 30, 1, 0)
            TlStrp_ReadState.Text = languageDict.Item("ReadStarted")
            ReadSequenceSuccesfullyDone = False
            GtCnfgSts = Glb_ReadHoldingRegister()

            ' Only a return of 1 counts as success. InitSetCnfgPrgPrm must also return 1 for
            ' ReadSequenceSuccesfullyDone to be set.
            If GtCnfgSts = 1 Then
                CfgSts = InitSetCnfgPrgPrm()
            End If
            ' CfgSts is a Byte that defaults to 0, so when the register read fails this condition
            ' is False without InitSetCnfgPrgPrm having run.
            If GtCnfgSts = 1 And CfgSts = 1 Then
                Btn_WrToDev.Enabled = True
                Btn_WrToFile.Enabled = True
                TlStrp_ReadState.Text = languageDict.Item("ReadDone")
                SetPrgrssBrVal(False, 64, 32, 1, 0)
                ReadSequenceSuccesfullyDone = True

            Else
                Btn_WrToDev.Enabled = False
                Btn_WrToFile.Enabled = False
                Array.Clear(MBVariable.PrmTypInfo, 0, MBVariable.PrmTypInfo.Length)
                TlStrp_ReadState.Text = languageDict.Item("ReadFail")
                SetPrgrssBrVal(False, 64, 32, 1, 0)
                ReadSequenceSuccesfullyDone = False

            End If

            ' Returns the raw read status, not the unpacking result, so it can be 1 even when the
            ' block was rejected. ReadSequenceSuccesfullyDone carries the combined result.
            GetDeviceCnfgAll = GtCnfgSts


        Catch ex As Exception ' error section

            If ErrRprtWithMsgBox Then
                MsgBox("GetDeviceCnfgAll() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

            ' The exception path leaves the buttons and ReadSequenceSuccesfullyDone as they were;
            ' the flag is False if the exception came after the reset above.
            SetPrgrssBrVal(False, 64, 32, 1, 0)
            TlStrp_ReadState.Text = languageDict.Item("ReadFail")
            GetDeviceCnfgAll = 0
        End Try

    End Function

    Private Function InitSetCnfgPrgPrm() As Byte
        Dim Ix, BufIx As Int32
        Dim SetSts As Byte

        Try

            ' Register layout: 0 is the init mark and 1 the checksum (stored here but not
            ' checked). Registers 2–7 hold three 32-bit values, 8–17 ten words and 18–77 sixty
            ' words. Registers 78–98 hold two byte arrays, and 120–127 eight bit parameters;
            ' 99–119 are not read.
            SetSts = 0
            BufIx = 0
            CnfgPrgPrm.BlockInitMark = MBVariable.MBRdRegBuf(BufIx + 0)
            CnfgPrgPrm.BlockChckSum = MBVariable.MBRdRegBuf(BufIx + 1)

            ''''''''''''''''''''''''''''''''''''''''''''''''''''
            If CnfgPrgPrm.BlockInitMark <> 43690 Then
                Return SetSts
            End If

            For Ix = 0 To 2
                ' The high word comes first. Example: registers 2 = 1 and 3 = 5 give 1 * 65536 + 5
                ' = 65541; the 65536UI literal keeps the product unsigned 32-bit.
                CnfgPrgPrm.DRegParam(Ix) = (MBVariable.MBRdRegBuf(BufIx + 2 + (Ix * 2)) * 65536UI) + MBVariable.MBRdRegBuf(BufIx + 3 + (Ix * 2))
            Next

            For Ix = 0 To 9
                CnfgPrgPrm.WRegParam(Ix) = MBVariable.MBRdRegBuf(BufIx + 8 + Ix)
            Next

            For Ix = 0 To 59
                CnfgPrgPrm.SRegParam(Ix) = MBVariable.MBRdRegBuf(BufIx + 18 + Ix)
            Next

            ' Bytes are packed low byte first. RbwSrvrAddr1(0..19) comes from registers 78–87,
            ' with index 20 in the low byte of register 88. RbwSrvrAddr2(0) is the high byte of
            ' register 88, and indexes 1..20 come from registers 89–98. Example: register 78 =
            ' &H4241 gives Addr1(0) = &H41 and Addr1(1) = &H42.
            For Ix = 0 To 9
                CnfgPrgPrm.RbwSrvrAddr1(2 * Ix) = MBVariable.MBRdRegBuf(BufIx + 78 + Ix) And &HFF
                CnfgPrgPrm.RbwSrvrAddr1((2 * Ix) + 1) = (MBVariable.MBRdRegBuf(BufIx + 78 + Ix) >> 8) And &HFF
                CnfgPrgPrm.RbwSrvrAddr2((2 * Ix) + 1) = MBVariable.MBRdRegBuf(BufIx + 89 + Ix) And &HFF
                CnfgPrgPrm.RbwSrvrAddr2((2 * Ix) + 2) = (MBVariable.MBRdRegBuf(BufIx + 89 + Ix) >> 8) And &HFF
            Next
            CnfgPrgPrm.RbwSrvrAddr1(20) = MBVariable.MBRdRegBuf(BufIx + 88) And &HFF
            CnfgPrgPrm.RbwSrvrAddr2(0) = (MBVariable.MBRdRegBuf(BufIx + 88) >> 8) And &HFF

            For Ix = 0 To 7
                CnfgPrgPrm.BitParam(Ix) = MBVariable.MBRdRegBuf(BufIx + 120 + Ix)
            Next


            SetSts = 1
            InitSetCnfgPrgPrm = SetSts


        Catch ex As Exception ' error section
            If ErrRprtWithMsgBox Then
                MsgBox("InitSetCnfgPrgPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

            InitSetCnfgPrgPrm = 0
        End Try

    End Function

    Private Function InitGetCnfgPrgPrm() As Byte
        Dim Ix, BufIx As Int32
        Dim GetSts As Byte

        Try

            ' The inverse of InitSetCnfgPrgPrm, with the same layout. The checksum slot is written
            ' as 0, and register 0 is written before the mark is checked, so it changes even when
            ' the function returns 0.
            GetSts = 0
            BufIx = 0
            MBVariable.MBWrRegBuf(BufIx + 0) = CnfgPrgPrm.BlockInitMark
            MBVariable.MBWrRegBuf(BufIx + 1) = 0

            ''''''''''''''''''''''''''''''''''''''''''''''''''''
            If CnfgPrgPrm.BlockInitMark <> 43690 Then
                Return GetSts
            End If

            For Ix = 0 To 2
                ' Splits each 32-bit value into its high word and its low word. Example: 65541
                ' gives registers 1 and 5.
                MBVariable.MBWrRegBuf(BufIx + 2 + (Ix * 2)) = (CnfgPrgPrm.DRegParam(Ix) >> 16) And &HFFFF
                MBVariable.MBWrRegBuf(BufIx + 3 + (Ix * 2)) = CnfgPrgPrm.DRegParam(Ix) And &HFFFF
            Next
            For Ix = 0 To 9
                MBVariable.MBWrRegBuf(BufIx + 8 + Ix) = CnfgPrgPrm.WRegParam(Ix)
            Next
            For Ix = 0 To 59
                MBVariable.MBWrRegBuf(BufIx + 18 + Ix) = CnfgPrgPrm.SRegParam(Ix)
            Next

            For Ix = 0 To 9
                MBVariable.MBWrRegBuf(BufIx + 78 + Ix) = CnfgPrgPrm.RbwSrvrAddr1(2 * Ix) And &HFF
                ' The first assignment stores only the low byte, and += adds the shifted high
                ' byte. Example: &H41 and &H42 combine to &H4241, restoring what InitSetCnfgPrgPrm
                ' split.
                MBWrRegBuf(BufIx + 78 + Ix) += (CUShort(CnfgPrgPrm.RbwSrvrAddr1((2 * Ix) + 1)) << 8) And &HFF00
                MBWrRegBuf(BufIx + 89 + Ix) = CnfgPrgPrm.RbwSrvrAddr2((2 * Ix) + 1) And &HFF
                MBWrRegBuf(BufIx + 89 + Ix) += (CUShort(CnfgPrgPrm.RbwSrvrAddr2((2 * Ix) + 2)) << 8) And &HFF00
            Next
            MBVariable.MBWrRegBuf(BufIx + 88) = CnfgPrgPrm.RbwSrvrAddr1(20) And &HFF
            MBVariable.MBWrRegBuf(BufIx + 88) += (CUShort(CnfgPrgPrm.RbwSrvrAddr2(0)) << 8) And &HFF00

            For Ix = 0 To 7
                MBVariable.MBWrRegBuf(BufIx + 120 + Ix) = CnfgPrgPrm.BitParam(Ix)
            Next

            GetSts = 1
            InitGetCnfgPrgPrm = GetSts


        Catch ex As Exception ' error section
            If MainControlModule.ErrRprtWithMsgBox Then
                MsgBox("InitGetCnfgPrgPrm() : --->" & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            InitGetCnfgPrgPrm = 0
        End Try

    End Function

#End Region
    '##########################################################################################
    'Serial Port Command Code
    '##########################################################################################
#Region "Communication "
    '''''''''''' Connection ''''''''''''''''''''''
    Public Sub Remote_Connect()
        ' Any other connection type runs neither helper, but the status check below still runs.
        Select Case MBVariable.ConnectionDataPack.ConnectionType
            Case ConnectionTypes.USB
                Remote_USB_Connect()
            Case ConnectionTypes.SERIAL
                Remote_Serial_Connect()
        End Select

        ' Connected with monitoring cancelled starts SCADA mode, and the read buttons are disabled
        ' once FirstTimeDataReady is set. Connected without cancelling starts the polling timer.
        ' Not connected does nothing.
        If MBVariable.ConnectStatus And MBVariable.ConnectionDataPack.CancelMonitoring Then
            If FirstTimeDataReady Then
                Btn_RdFrmDev.Enabled = False
                Btn_RdFrmFile.Enabled = False
            End If
            ScadaStart()
        ElseIf MBVariable.ConnectStatus And Not MBVariable.ConnectionDataPack.CancelMonitoring Then
            PollingTimer.Enabled = True
        End If
    End Sub

    Private Sub Remote_USB_Connect()
        Dim DevTypStr As String

        ' ConnectType 2 selects the USB branch of SetPrgrssBrVal.
        If MBVariable.ConnectStatus Then
            RequestPending = False
            ConnectType = 2
            FirstTimeDataReady = True

            bool_ScadaDataCancel = MBVariable.ConnectionDataPack.CancelMonitoring

            DevTypStr = FindDevice()

            ' InStr returns a position, and Or combines the positions bitwise, so any nonzero
            ' result, meaning any of the four substrings is present, counts as a recognised
            ' device.
            If InStr(DevTypStr, "D100") Or InStr(DevTypStr, "D500") Or InStr(DevTypStr, "D700") Or InStr(DevTypStr, "D509") Then
                SetMainFrmBtn()
                BtMdTlStrpMnItm.Enabled = True
                ' USB uses image index 2 and enables the mode menu item, while the serial path
                ' uses index 0 and disables that item.
                TlStrpLbl_CnctType.BackgroundImage = MBVariable.CnctTypImg(2)
            Else
                ClrMainFrmBtn()
                TlStrpLbl_CnctType.BackgroundImage = Nothing
            End If
        Else
            ClrMainFrmBtn()
            TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If
    End Sub

    Private Sub Remote_Serial_Connect()
        Dim DevTypStr As String

        ' The port settings are copied before the connection check, so they are updated even when
        ' not connected.
        PortName = MBVariable.MBSerPort.PortName
        BaudSet = MBVariable.MBSerPort.BaudRate
        ParitySet = MBVariable.MBSerPort.Parity

        RequestPending = False
        ConnectType = 0
        FirstTimeDataReady = True
        bool_ScadaDataCancel = MBVariable.ConnectionDataPack.CancelMonitoring

        If MBVariable.ConnectStatus Then
            DevTypStr = FindDevice()

            If InStr(DevTypStr, "D100") Or InStr(DevTypStr, "D500") Or InStr(DevTypStr, "D700") Or InStr(DevTypStr, "D509") Then
                BtMdTlStrpMnItm.Enabled = False
                SetMainFrmBtn()
                TlStrpLbl_CnctType.BackgroundImage = MBVariable.CnctTypImg(0)

            Else
                ClrMainFrmBtn()
                TlStrpLbl_CnctType.BackgroundImage = Nothing
            End If
        Else
            ClrMainFrmBtn()
            TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If
    End Sub

    Private Sub SetMainFrmBtn()
        Btn_RdFrmDev.Enabled = True
        ' Enables the write button only after an earlier read or file load succeeded, and never
        ' disables it.
        If DeviceIsWriteable = True Then
            Btn_WrToDev.Enabled = True
        End If
    End Sub

    Private Sub ClrMainFrmBtn()
        ' Locks the device buttons, the keyboard group and the simulation flag, and sets the three
        ' connection LEDs to image 0.
        Btn_RdFrmDev.Enabled = False
        Btn_WrToDev.Enabled = False
        BtMdTlStrpMnItm.Enabled = False
        GrpBx_Gnrl_KeyBrd.Enabled = False
        MBVariable.SimButEnb = False
        TlStrpLbl2_ConSts.BackgroundImage = MBVariable.PrgStsLedImg(0)
        TlStrpLbl4_ConSts.BackgroundImage = MBVariable.PrgStsLedImg(0)
        TlStrpLbl6_ConSts.BackgroundImage = MBVariable.PrgStsLedImg(0)
    End Sub

    Public Sub Form_StopPollTimer()
        ' Stop and Enabled = False both halt a Windows Forms timer. When the timer is already
        ' stopped, nothing happens.
        If (PollingTimer.Enabled) Then
            PollingTimer.Stop()
            PollingTimer.Enabled = False
        End If
    End Sub

#End Region
End Class
End Namespace
