' Moves a device's parameter set between a holding-register buffer, form fields, parameter files
' and the device itself, and drives the status strip and progress bar while doing so. A read from
' the device or a file fills MBVariable.MBRdRegBuf; InitSetAllPrm then decodes that buffer into
' per-parameter fields, and SetPageAllPrm pushes the fields onto the pages. Writing runs the other
' way: GetAllPageCnfgData gathers the page values before PrmtrsSaveToPrm or Glb_WriteMultiRegister
' is called. Each of the four transfer routines first snapshots and disables the four transfer
' buttons, so that only one transfer runs at a time, and re-enables them when it finishes. Two
' click handlers only record a request type and raise RequestPending.
Namespace D9001D
Partial Public Class MainFrm_DKM450
    Inherits System.Windows.Forms.Form

    '********************************Prm page 1************************************

    '********************************Prm page 1************************************

    '********************************Prm page 2************************************

    '********************************Prm page 2************************************

    '********************************Prm page 3************************************

    '********************************Prm page 3************************************

    Public Sub SetPrgrssBrVal(ByVal sts As Boolean, Optional ByVal RegCnt As Integer = 64, Optional ByVal BlckCnt As Integer = 32, Optional ByVal Cfc As Integer = 1, Optional ByVal RdWr As Integer = 0)

        ' The bar's maximum is worked out from the transfer shape. For ConnectType 0 or 1 it is
        ' the block count times Cfc. For ConnectType 2 the block is split into packets. Any
        ' ConnectType other than 0, 1 or 2 leaves the maximum at 0.
        Dim PrgrsBrProcVal As Integer
        Dim DataSzie As Integer
        Dim Residu As Integer

        If sts Then

            Select Case ConnectType

                Case 0
                    PrgrsBrProcVal = BlckCnt * Cfc

                Case 1
                    PrgrsBrProcVal = BlckCnt * Cfc

                Case 2

                    ' Example: the write call (32, 24, 1, 1) gives 768, and with a packet size of
                    ' 26 the result is 768\26 = 29 with remainder 14, so the maximum is 30. The
                    ' read call (32, 25, 1, 0) gives 800, and with a packet size of 28 the result
                    ' is 28 with remainder 16, so the maximum is 29.
                    DataSzie = RegCnt * BlckCnt

                    ' RdWr = 0 selects the read packet size of 28, and any other value selects the
                    ' write packet size of 26. The chosen size is stored in MBVariable, where
                    ' other code can see it.
                    If RdWr = 0 Then
                        MBVariable.UsbMaxDataSize = 28
                    Else
                        MBVariable.UsbMaxDataSize = 26
                    End If

                    ' When the whole transfer fits in one packet this branch is skipped and the
                    ' maximum stays 0.
                    If DataSzie > MBVariable.UsbMaxDataSize Then

                        PrgrsBrProcVal = CByte(DataSzie \ MBVariable.UsbMaxDataSize) * Cfc
                        ' When the size is not an exact multiple of the packet size, this adds one
                        ' to the quotient, scaled by Cfc.
                        If DataSzie Mod MBVariable.UsbMaxDataSize > 0 Then PrgrsBrProcVal = CByte((DataSzie \ MBVariable.UsbMaxDataSize) + 1) * Cfc

                    End If

            End Select

            ' The shared counter is reset together with the bar so that progress from an earlier
            ' transfer does not carry over. Maximum is set before Value is reset to 0.
            MBVariable.PrgrsBarCnt = 0

            TlStrpPrgrssBr.Maximum = PrgrsBrProcVal

            TlStrpPrgrssBr.Value = 0

            TlStrpPrgrssBr.Visible = True

        Else

            ' Hiding also resets Value, so the next run starts from an empty bar.
            TlStrpPrgrssBr.Visible = False
            TlStrpPrgrssBr.Value = 0
        End If
    End Sub

    Private Sub BtMdTlStrpMnItm_Click(sender As System.Object, e As System.EventArgs)

        ' The request is recorded only while AllEvntEnb is set. Otherwise the click does nothing.
        If MBVariable.AllEvntEnb Then
            RequestType = 10
            RequestPending = True
            MBVariable.FastRqstRspns = True
        End If

    End Sub

    ''' <summary>
    ''' Unpacks four packed status words into 32 entries of DevLedSts, each holding a 2-bit value
    ''' from 0 to 3. Word RecCnt fills entries RecCnt*8 through RecCnt*8+7.
    ''' </summary>
    Private Sub SetLedStatus()

        Dim RecCnt As Integer
        Dim MapCnt As Integer

        Try

            RecCnt = 0

            Do

                MapCnt = 0
                Do
                    ' Field MapCnt is taken from bits 2*MapCnt and 2*MapCnt+1. Example: a word of
                    ' &H0006 gives entry 0 = 2 and entry 1 = 1.
                    MBVariable.DevLedSts((RecCnt * 8) + MapCnt) = (MBVariable.DevLedBytSts(RecCnt) >> (2 * MapCnt)) And 3
                    MapCnt = MapCnt + 1
                Loop While MapCnt <= 7

                RecCnt = RecCnt + 1

            Loop While RecCnt <= 3

        Catch ex As Exception


        End Try
    End Sub

    ''' <summary>
    ''' Loads a .prm file into the same read buffer that a device read uses, so the rest of the read
    ''' path (decode, then show on the pages) runs unchanged.
    ''' </summary>
    Private Sub ReadFromFile()

        Dim FirtBtnEnbSts As Boolean
        Dim SecBtnEnbSts As Boolean
        Dim ThrdBtnEnbSts As Boolean
        Dim FrthBtnEnbSts As Boolean


        ' The enabled states are saved before the buttons are disabled, so that a cancel or a
        ' failed load puts the buttons back as they were.
        FirtBtnEnbSts = Btn_RdFrmDev.Enabled
        SecBtnEnbSts = Btn_WrToDev.Enabled
        ThrdBtnEnbSts = Btn_RdFrmFile.Enabled
        FrthBtnEnbSts = Btn_WrToFile.Enabled
        Btn_RdFrmDev.Enabled = False
        Btn_WrToDev.Enabled = False
        Btn_WrToFile.Enabled = False
        Btn_RdFrmFile.Enabled = False


        Dim openFileDlg As New OpenFileDialog()

        With openFileDlg
            .Title = MainControlModule.languageDict("ParametersLoadFromFile")
            .Filter = "Prm File (*.prm)|*.prm"
            .AddExtension = True
            .FilterIndex = 1
            .RestoreDirectory = True
            .InitialDirectory = CnfgPrmPathStr
            ' FileSaveTime is updated here even though this dialog only opens a file.
            FileSaveTime = Now

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then

                ' PrmtrsLoadToPrm fills MBRdRegBuf. Its fields must be decoded by InitSetAllPrm
                ' before SetPageAllPrm shows them, or the pages would show the previous values.
                If PrmtrsLoadToPrm(.FileName, MBVariable.MBRdRegBuf) Then

                    InitSetAllPrm()
                    SetPageAllPrm()
                    MsgBox("ReadOK!", MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)

                    ' A successful load enables all four buttons, including write to device,
                    ' whatever their state was before.
                    Btn_RdFrmDev.Enabled = True
                    Btn_WrToDev.Enabled = True
                    Btn_WrToFile.Enabled = True
                    Btn_RdFrmFile.Enabled = True
                Else
                    Btn_RdFrmDev.Enabled = FirtBtnEnbSts
                    Btn_WrToDev.Enabled = SecBtnEnbSts
                    Btn_WrToFile.Enabled = FrthBtnEnbSts
                    Btn_RdFrmFile.Enabled = ThrdBtnEnbSts
                End If

                ' The chosen file's folder is remembered even when the load failed, and becomes
                ' the starting folder for the next open or save dialog.
                Dim myFile As New System.IO.FileInfo(.FileName)
                CnfgPrmPathStr = myFile.DirectoryName
                My.Settings.CnfgPrmPath = CnfgPrmPathStr

            Else
                Btn_RdFrmDev.Enabled = FirtBtnEnbSts
                Btn_WrToDev.Enabled = SecBtnEnbSts
                Btn_WrToFile.Enabled = FrthBtnEnbSts
                Btn_RdFrmFile.Enabled = ThrdBtnEnbSts

            End If

        End With

    End Sub

    ''' <summary>
    ''' Records request type 3 and raises the pending flags only when scan mode is active and a
    ''' connection exists. This handler does no file work itself.
    ''' </summary>
    Private Sub Btn_RdFrmFile_Click(sender As System.Object, e As System.EventArgs)


        If (ScanModeActive And MBVariable.ConnectStatus) Then

            RequestType = 3
            RequestPending = True
            MBVariable.FastRqstRspns = True

        End If

    End Sub


    ''' <summary>
    ''' Reads the whole parameter set from the device through GetDeviceCnfgAll. It then chooses the
    ''' button states from ReadSequenceSuccesfullyDone rather than from the function's return value.
    ''' </summary>
    Private Sub ReadFromDevice()

        Dim FirtBtnEnbSts As Boolean
        Dim SecBtnEnbSts As Boolean
        Dim ThrdBtnEnbSts As Boolean
        Dim FrthBtnEnbSts As Boolean


        FirtBtnEnbSts = Btn_RdFrmDev.Enabled
        SecBtnEnbSts = Btn_WrToDev.Enabled
        ThrdBtnEnbSts = Btn_RdFrmFile.Enabled
        FrthBtnEnbSts = Btn_WrToFile.Enabled
        Btn_RdFrmDev.Enabled = False
        Btn_WrToDev.Enabled = False
        Btn_WrToFile.Enabled = False
        Btn_RdFrmFile.Enabled = False

        Try

            GetDeviceCnfgAll()

            If ReadSequenceSuccesfullyDone Then

                ' The fields were already decoded inside GetDeviceCnfgAll, so only the page update
                ' is left to do here.
                SetPageAllPrm()

                Btn_RdFrmDev.Enabled = True
                Btn_WrToDev.Enabled = True
                Btn_WrToFile.Enabled = True
                Btn_RdFrmFile.Enabled = True

            Else
                ' After a failed read, the read and file buttons are restored; write to device
                ' stays disabled.
                TlStrp_ReadState.Text = "ReadPackageFail"
                Btn_RdFrmDev.Enabled = FirtBtnEnbSts
                Btn_WrToFile.Enabled = FrthBtnEnbSts
                Btn_RdFrmFile.Enabled = ThrdBtnEnbSts
            End If


        Catch ex As Exception

            If False Then MsgBox("ReadFromDevice() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)

        End Try
    End Sub

    ''' <summary>
    ''' Saves the current page values to a .prm file. On every path, including success and cancel,
    ''' the four buttons end up as they were on entry.
    ''' </summary>
    Private Sub WriteToFile()

        Dim FirtBtnEnbSts As Boolean
        Dim SecBtnEnbSts As Boolean
        Dim ThrdBtnEnbSts As Boolean
        Dim FrthBtnEnbSts As Boolean
        Dim Rslt As Boolean

        Try

            FirtBtnEnbSts = Btn_RdFrmDev.Enabled
            SecBtnEnbSts = Btn_WrToDev.Enabled
            ThrdBtnEnbSts = Btn_RdFrmFile.Enabled
            FrthBtnEnbSts = Btn_WrToFile.Enabled
            Btn_RdFrmDev.Enabled = False
            Btn_WrToDev.Enabled = False
            Btn_WrToFile.Enabled = False
            Btn_RdFrmFile.Enabled = False

            ' Page values must be collected before PrmtrsSaveToPrm writes MBWrRegBuf out.
            GetAllPageCnfgData()

            Dim saveFileDlg As New SaveFileDialog()

            With saveFileDlg
                .Title = "ParametersSaveToFile"
                .AddExtension = True
                .Filter = "Parameters File (*.prm)|*.prm"
                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory = CnfgPrmPathStr
                ' Taking the time once means the date and time parts of the name come from the
                ' same instant.
                FileSaveTime = Now
                ' The default name is made from the type word as four hex digits, a three-digit
                ' slave address, then ddMMyy_HHmmss. Example: type &H1A2B and address 7 give
                ' Parameters_1A2B_ID007_ followed by the timestamp.
                .FileName = "Parameters_" & MBVariable.PrmTypInfo(0).ToString("X4") & "_ID" & String.Format("{0:000}", MBVariable.MBSlvAddrVar) & "_" & String.Format("{0:ddMMyy}_{1:HHmmss}", FileSaveTime, FileSaveTime)

                If .ShowDialog() = Windows.Forms.DialogResult.OK Then

                    ' When the save returns False, no message is shown, but the folder is still
                    ' remembered.
                    Rslt = PrmtrsSaveToPrm(.FileName, MBVariable.MBWrRegBuf)

                    If Rslt Then
                        MsgBox("WriteOK", MsgBoxStyle.Information, "ParametersSaveToFile")
                    End If


                    Dim myFile As New System.IO.FileInfo(.FileName)
                    CnfgPrmPathStr = myFile.DirectoryName
                    My.Settings.CnfgPrmPath = CnfgPrmPathStr
                End If
            End With

        Catch ex As Exception

            MsgBox("WriteToFile() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)

        End Try

        ' The buttons are restored after the Try block, so the restore also runs after an
        ' exception has been reported.
        Btn_RdFrmDev.Enabled = FirtBtnEnbSts
        Btn_WrToDev.Enabled = SecBtnEnbSts
        Btn_WrToFile.Enabled = FrthBtnEnbSts
        Btn_RdFrmFile.Enabled = ThrdBtnEnbSts

    End Sub

    ''' <summary>
    ''' Writes the page values to the device in one multi-register transfer, and shows progress and
    ''' the result on the status strip.
    ''' </summary>
    Private Sub WriteToDevice()
        Dim FirtBtnEnbSts As Boolean
        Dim SecBtnEnbSts As Boolean
        Dim ThrdBtnEnbSts As Boolean
        Dim FrthBtnEnbSts As Boolean


        FirtBtnEnbSts = Btn_RdFrmDev.Enabled
        SecBtnEnbSts = Btn_WrToDev.Enabled
        ThrdBtnEnbSts = Btn_RdFrmFile.Enabled
        FrthBtnEnbSts = Btn_WrToFile.Enabled
        Btn_RdFrmDev.Enabled = False
        Btn_WrToDev.Enabled = False
        Btn_WrToFile.Enabled = False
        Btn_RdFrmFile.Enabled = False


        Try

            ' With no connection the user is warned and nothing is sent.
            If MBVariable.ConnectStatus Then

                Dim RsltPrm As Byte = 0

                ' The page values are collected first so that the write sends what the pages
                ' currently show.
                GetAllPageCnfgData()
                TlStrp_ReadState.Text = "WriteStarted"
                ' The arguments here (148, 32, 24) match the ones used for the read, apart from
                ' the last, and the progress bar call uses the same 32 and 24.
                MBVariable.SetMBVars(148, 32, 24)
                SetPrgrssBrVal(True, 32, 24, 1, 1)
                ' This replaces the literal status text set two lines above with its localized
                ' form.
                TlStrp_ReadState.Text = MainControlModule.languageDict("WriteStarted")
                RsltPrm = MBVariable.Glb_WriteMultiRegister()
                ' Only a return value of 1 counts as success. Either way, the bar is hidden and
                ' all four buttons are enabled afterwards.
                TlStrp_ReadState.Text = If(RsltPrm = 1, "WriteDone", "WriteFail")

                SetPrgrssBrVal(False)
                Btn_RdFrmDev.Enabled = True
                Btn_WrToDev.Enabled = True
                Btn_WrToFile.Enabled = True
                Btn_RdFrmFile.Enabled = True
            Else
                MsgBox("Not connected", MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
                Btn_RdFrmDev.Enabled = FirtBtnEnbSts
                Btn_WrToDev.Enabled = SecBtnEnbSts
                Btn_WrToFile.Enabled = FrthBtnEnbSts
                Btn_RdFrmFile.Enabled = ThrdBtnEnbSts
            End If

        Catch ex As Exception

            ' After an exception the bar is hidden and the buttons go back to their state on
            ' entry.
            MsgBox("WriteToDevice() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            SetPrgrssBrVal(False)
            Btn_RdFrmDev.Enabled = FirtBtnEnbSts
            Btn_WrToDev.Enabled = SecBtnEnbSts
            Btn_WrToFile.Enabled = FrthBtnEnbSts
            Btn_RdFrmFile.Enabled = ThrdBtnEnbSts

        End Try
    End Sub

    ''' <summary>
    ''' Performs the device read and decodes it. Returns the read result on normal completion (1
    ''' means success) and 0 after an exception. It also sets ReadSequenceSuccesfullyDone, which
    ''' ReadFromDevice checks.
    ''' </summary>
    Public Function GetDeviceCnfgAll() As Byte

        Dim DeviceInfoCnt As Byte

        Try

            DeviceInfoCnt = 0
            ' The device's type word is copied so that a later file save names the file after the
            ' device that was read.
            MBVariable.PrmTypInfo(0) = MBVariable.DevTypInfo(0)
            ' The buffer is cleared before reading, so that a short or failed read cannot leave
            ' values from an earlier read or file load.
            Array.Clear(MBVariable.MBRdRegBuf, 0, MBVariable.MBRdRegBuf.Length)

            MBVariable.SetMBVars(148, 32, 25)

            SetPrgrssBrVal(True, 32, 25, 1, 0)

            TlStrp_ReadState.Text = "ReadStarted"
            ' The flag is cleared before the transfer, so only a read that reports 1 can set it.
            ReadSequenceSuccesfullyDone = False

            DeviceInfoCnt = MBVariable.Glb_ReadHoldingRegister()

            If DeviceInfoCnt = 1 Then

                ' The fields are decoded from MBRdRegBuf straight away. The caller still has to
                ' call SetPageAllPrm to show them.
                InitSetAllPrm()
                Btn_WrToDev.Enabled = True

                TlStrp_ReadState.Text = "ReadDone"
                ReadSequenceSuccesfullyDone = True
                SetPrgrssBrVal(False)

            Else

                ' After a failed read, write to device is disabled and the type word is cleared,
                ' so a later file save gets 0000 in its name.
                Btn_WrToDev.Enabled = False
                Array.Clear(MBVariable.PrmTypInfo, 0, MBVariable.PrmTypInfo.Length)

                TlStrp_ReadState.Text = "ReadFail"
                SetPrgrssBrVal(False)
                ReadSequenceSuccesfullyDone = False

            End If

            GetDeviceCnfgAll = DeviceInfoCnt

        Catch ex As Exception

            If False Then MsgBox("GetDeviceCnfgAll() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            SetPrgrssBrVal(False)
            TlStrp_ReadState.Text = "ReadFail"
            GetDeviceCnfgAll = 0
        End Try
    End Function

    ''' <summary>
    ''' Collects the page values in a fixed order: GetPageAllConfig first, then InitGetCnfgAllPrm.
    ''' Both WriteToFile and WriteToDevice call this before they use the collected data.
    ''' </summary>
    Private Sub GetAllPageCnfgData()
        Try

            GetPageAllConfig()
            InitGetCnfgAllPrm()

        Catch ex As Exception

            If False Then MsgBox("GetAllPageCnfgData() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)

        End Try
    End Sub
    ''' <summary>
    ''' Decodes MBRdRegBuf in four groups: communication, time, relay and the last group. It returns
    ''' 1 whenever all four calls return without throwing; their own 0 results are not checked. Each
    ''' group catches its own exceptions, so a failure in one group does not stop the groups after
    ''' it.
    ''' </summary>
    Private Function InitSetAllPrm() As Byte

        Try

            InitSetCommPrm()
            InitSetTimePrm()
            InitSetRelayPrm()
            InitSetGBOXPrm()
            InitSetAllPrm = 1

        Catch ex As Exception

            If False Then MsgBox("InitSetAllPrm() : --->" & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            InitSetAllPrm = 0
        End Try

    End Function
    ''' <summary>
    ''' Each loop splits 16-bit registers into byte arrays, with the low byte at index 2k and the
    ''' high byte at index 2k+1. Example: a register value of &amp;H4142 stores &amp;H42 and then
    ''' &amp;H41.
    ''' </summary>
    Private Function InitSetCommPrm() As Byte

        Dim RegCntr As Integer
        Dim RegCntr1 As Integer
        Dim RegCntr2 As Integer
        Dim RegCntr3 As Integer
        Dim RegCntr4 As Integer
        Dim RegCntr5 As Integer
        Dim RegCntr6 As Integer
        Dim RegCntr7 As Integer

        Try

            RegCntr = 0
            ' The loop runs with RegCntr from 0 to 10, which is 11 registers and 22 bytes per
            ' array: registers 176-186 for the first address and 187-197 for the second. The two
            ' ports follow in 198 and 199.
            Do

                sntpIpAddr1(2 * RegCntr) = CByte((MBVariable.MBRdRegBuf(RegCntr + 176) And &HFF))
                sntpIpAddr1((2 * RegCntr) + 1) = CByte((CUShort(MBVariable.MBRdRegBuf(RegCntr + 176) >> 8) And &HFF))

                sntpIpAddr2(2 * RegCntr) = CByte((MBVariable.MBRdRegBuf(RegCntr + 187) And &HFF))
                sntpIpAddr2((2 * RegCntr) + 1) = CByte((CUShort(MBVariable.MBRdRegBuf(RegCntr + 187) >> 8) And &HFF))

                RegCntr = RegCntr + 1

            Loop While RegCntr <= 10

            sntpPortNum1 = MBVariable.MBRdRegBuf(198)
            sntpPortNum2 = MBVariable.MBRdRegBuf(199)

            ' The first server block uses registers 255-292. The send type is in 255 and the
            ' address in 256-266. Direction and two ports are in 267-269, the user name in
            ' 270-280, the password in 281-291 and the file type in 292.
            server1SendType = MBVariable.MBRdRegBuf(255)
            RegCntr1 = 0
            Do
                server1IpAddr(2 * RegCntr1) = CByte((MBVariable.MBRdRegBuf(RegCntr1 + 256) And &HFF))
                server1IpAddr((2 * RegCntr1) + 1) = CByte((CUShort(MBVariable.MBRdRegBuf(RegCntr1 + 256) >> 8) And &HFF))

                server1UserName(2 * RegCntr1) = CByte((MBVariable.MBRdRegBuf(RegCntr1 + 270) And &HFF))
                server1UserName((2 * RegCntr1) + 1) = CByte((CUShort(MBVariable.MBRdRegBuf(RegCntr1 + 270) >> 8) And &HFF))

                server1Password(2 * RegCntr1) = CByte((MBVariable.MBRdRegBuf(RegCntr1 + 281) And &HFF))
                server1Password((2 * RegCntr1) + 1) = CByte((CUShort(MBVariable.MBRdRegBuf(RegCntr1 + 281) >> 8) And &HFF))

                RegCntr1 = RegCntr1 + 1
            Loop While RegCntr1 <= 10

            server1SendDirection = MBVariable.MBRdRegBuf(267)
            server1PortNum1 = MBVariable.MBRdRegBuf(268)
            server1PortNum2 = MBVariable.MBRdRegBuf(269)

            server1FileType = MBVariable.MBRdRegBuf(292)

            ' The second server block has the same layout as the first, moved 38 registers higher,
            ' to 293-330.
            server2SendType = MBVariable.MBRdRegBuf(293)
            RegCntr2 = 0
            Do
                server2IpAddr(2 * RegCntr2) = CByte((MBVariable.MBRdRegBuf(RegCntr2 + 294) And &HFF))
                server2IpAddr((2 * RegCntr2) + 1) = CByte((CUShort(MBVariable.MBRdRegBuf(RegCntr2 + 294) >> 8) And &HFF))

                server2UserName(2 * RegCntr2) = CByte((MBVariable.MBRdRegBuf(RegCntr2 + 308) And &HFF))
                server2UserName((2 * RegCntr2) + 1) = CByte((CUShort(MBVariable.MBRdRegBuf(RegCntr2 + 308) >> 8) And &HFF))

                server2Password(2 * RegCntr2) = CByte((MBVariable.MBRdRegBuf(RegCntr2 + 319) And &HFF))
                server2Password((2 * RegCntr2) + 1) = CByte((CUShort(MBVariable.MBRdRegBuf(RegCntr2 + 319) >> 8) And &HFF))

                RegCntr2 = RegCntr2 + 1
            Loop While RegCntr2 <= 10

            server2SendDirection = MBVariable.MBRdRegBuf(305)
            server2PortNum1 = MBVariable.MBRdRegBuf(306)
            server2PortNum2 = MBVariable.MBRdRegBuf(307)

            server2FileType = MBVariable.MBRdRegBuf(330)

            RegCntr3 = 0
            Do
                ' norbetecIpAddr comes from registers 334-344 (22 bytes), and its port from
                ' register 345.
                norbetecIpAddr(2 * RegCntr3) = CByte((MBVariable.MBRdRegBuf(RegCntr3 + 334) And &HFF))
                norbetecIpAddr((2 * RegCntr3) + 1) = CByte((CUShort(MBVariable.MBRdRegBuf(RegCntr3 + 334) >> 8) And &HFF))

                RegCntr3 = RegCntr3 + 1
            Loop While RegCntr3 <= 10
            norbetecPortNum = MBVariable.MBRdRegBuf(345)

            RegCntr4 = 0
            ' This loop runs to 21, so the address arrays get 22 registers (44 bytes): registers
            ' 487-508 here and 531-552 in the second set. The name and password arrays keep 11
            ' registers each.
            Do

                apnIpAddr1(2 * RegCntr4) = CByte((MBVariable.MBRdRegBuf(RegCntr4 + 487) And &HFF))
                apnIpAddr1((2 * RegCntr4) + 1) = CByte((CUShort(MBVariable.MBRdRegBuf(RegCntr4 + 487) >> 8) And &HFF))

                RegCntr4 = RegCntr4 + 1

            Loop While RegCntr4 <= 21

            RegCntr5 = 0

            ' The first user name comes from registers 509-519 and the first password from
            ' 520-530, directly after the first address.
            Do
                apnUserName1(2 * RegCntr5) = CByte((MBVariable.MBRdRegBuf(RegCntr5 + 509) And &HFF))
                apnUserName1((2 * RegCntr5) + 1) = CByte((CUShort(MBVariable.MBRdRegBuf(RegCntr5 + 509) >> 8) And &HFF))

                apnPassword1(2 * RegCntr5) = CByte((MBVariable.MBRdRegBuf(RegCntr5 + 520) And &HFF))
                apnPassword1((2 * RegCntr5) + 1) = CByte((CUShort(MBVariable.MBRdRegBuf(RegCntr5 + 520) >> 8) And &HFF))

                RegCntr5 = RegCntr5 + 1

            Loop While RegCntr5 <= 10

            RegCntr6 = 0

            Do

                apnIpAddr2(2 * RegCntr6) = CByte((MBVariable.MBRdRegBuf(RegCntr6 + 531) And &HFF))
                apnIpAddr2((2 * RegCntr6) + 1) = CByte((CUShort(MBVariable.MBRdRegBuf(RegCntr6 + 531) >> 8) And &HFF))

                RegCntr6 = RegCntr6 + 1

            Loop While RegCntr6 <= 21

            RegCntr7 = 0

            Do

                ' The second user name comes from registers 553-563 and the second password from
                ' 564-574.
                apnUserName2(2 * RegCntr7) = CByte((MBVariable.MBRdRegBuf(RegCntr7 + 553) And &HFF))
                apnUserName2((2 * RegCntr7) + 1) = CByte((CUShort(MBVariable.MBRdRegBuf(RegCntr7 + 553) >> 8) And &HFF))

                apnPassword2(2 * RegCntr7) = CByte((MBVariable.MBRdRegBuf(RegCntr7 + 564) And &HFF))
                apnPassword2((2 * RegCntr7) + 1) = CByte((CUShort(MBVariable.MBRdRegBuf(RegCntr7 + 564) >> 8) And &HFF))

                RegCntr7 = RegCntr7 + 1

            Loop While RegCntr7 <= 10

            ' This point is reached only when no exception occurred. An out-of-range access or
            ' conversion ends the decode early, and the arrays not yet reached keep their earlier
            ' contents.
            InitSetCommPrm = 1

        Catch ex As Exception

            If False Then MsgBox("InitSetCommPrm() : --->" & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            InitSetCommPrm = 0
        End Try

    End Function
    ''' <summary>
    ''' Copies seven single-register time and retry settings from fixed positions (0, 159, 205 and
    ''' 251-254) without converting them.
    ''' </summary>
    Private Function InitSetTimePrm() As Byte

        Try

            rtcCalibration = MBVariable.MBRdRegBuf(0)
            localTimeZone = MBVariable.MBRdRegBuf(159)
            readyStateSendingPeriod = MBVariable.MBRdRegBuf(205)
            messageOverTimeSync = MBVariable.MBRdRegBuf(251)
            messageOverTimeAsync = MBVariable.MBRdRegBuf(252)
            unsuccessSendingNumber = MBVariable.MBRdRegBuf(253)
            unsuccessSendingTryPeriod = MBVariable.MBRdRegBuf(254)
            InitSetTimePrm = 1

        Catch ex As Exception

            If False Then MsgBox("InitSetTimePrm() : --->" & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            InitSetTimePrm = 0
        End Try

    End Function
    ''' <summary>
    ''' Each of the four relays takes nine consecutive registers, starting at 431 and stepping by 9:
    ''' four registers (8 bytes) of identity code, one operation register, and four registers of
    ''' address. Example: relay 2 has its identity code in 440-443, its operation in 444 and its
    ''' address in 445-448.
    ''' </summary>
    Private Function InitSetRelayPrm() As Byte

        Dim RegCntr0 As Integer
        Dim RegCntr2 As Integer
        Dim RegCntr3 As Integer
        Dim RegCntr4 As Integer

        Try

            RegCntr0 = 0
            Do

                relay1IdentityCode(2 * RegCntr0) = CByte((MBVariable.MBRdRegBuf(RegCntr0 + 431) And &HFF))
                relay1IdentityCode((2 * RegCntr0) + 1) = CByte((CUShort(MBVariable.MBRdRegBuf(RegCntr0 + 431) >> 8) And &HFF))

                relay1Addr(2 * RegCntr0) = CByte((MBVariable.MBRdRegBuf(RegCntr0 + 436) And &HFF))
                relay1Addr((2 * RegCntr0) + 1) = CByte((CUShort(MBVariable.MBRdRegBuf(RegCntr0 + 436) >> 8) And &HFF))

                RegCntr0 = RegCntr0 + 1

            Loop While RegCntr0 <= 3
            ' The operation register lies between the identity code and the address, which is why
            ' the address starts at 436 and not at 435.
            relay1Op = MBVariable.MBRdRegBuf(435)

            RegCntr2 = 0
            Do

                relay2IdentityCode(2 * RegCntr2) = CByte((MBVariable.MBRdRegBuf(RegCntr2 + 440) And &HFF))
                relay2IdentityCode((2 * RegCntr2) + 1) = CByte((CUShort(MBVariable.MBRdRegBuf(RegCntr2 + 440) >> 8) And &HFF))

                relay2Addr(2 * RegCntr2) = CByte((MBVariable.MBRdRegBuf(RegCntr2 + 445) And &HFF))
                relay2Addr((2 * RegCntr2) + 1) = CByte((CUShort(MBVariable.MBRdRegBuf(RegCntr2 + 445) >> 8) And &HFF))
                RegCntr2 = RegCntr2 + 1

            Loop While RegCntr2 <= 3
            relay2Op = MBVariable.MBRdRegBuf(444)

            RegCntr3 = 0
            Do

                relay3IdentityCode(2 * RegCntr3) = CByte((MBVariable.MBRdRegBuf(RegCntr3 + 449) And &HFF))
                relay3IdentityCode((2 * RegCntr3) + 1) = CByte((CUShort(MBVariable.MBRdRegBuf(RegCntr3 + 449) >> 8) And &HFF))

                relay3Addr(2 * RegCntr3) = CByte((MBVariable.MBRdRegBuf(RegCntr3 + 454) And &HFF))
                relay3Addr((2 * RegCntr3) + 1) = CByte((CUShort(MBVariable.MBRdRegBuf(RegCntr3 + 454) >> 8) And &HFF))

                RegCntr3 = RegCntr3 + 1

            Loop While RegCntr3 <= 3

            relay3Op = MBVariable.MBRdRegBuf(453)
            RegCntr4 = 0
            Do

                relay4IdentityCode(2 * RegCntr4) = CByte((MBVariable.MBRdRegBuf(RegCntr4 + 458) And &HFF))
                relay4IdentityCode((2 * RegCntr4) + 1) = CByte((CUShort(MBVariable.MBRdRegBuf(RegCntr4 + 458) >> 8) And &HFF))

                relay4Addr(2 * RegCntr4) = CByte((MBVariable.MBRdRegBuf(RegCntr4 + 463) And &HFF))
                relay4Addr((2 * RegCntr4) + 1) = CByte((CUShort(MBVariable.MBRdRegBuf(RegCntr4 + 463) >> 8) And &HFF))

                RegCntr4 = RegCntr4 + 1
            Loop While RegCntr4 <= 3

            relay4Op = MBVariable.MBRdRegBuf(462)

            InitSetRelayPrm = 1

        Catch ex As Exception

            If False Then MsgBox("InitSetRelayPrm() : --->" & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            InitSetRelayPrm = 0
        End Try

    End Function
    ''' <summary>
    ''' Decodes the location, timing and serial-number fields. These sit in registers 664-671, apart
    ''' from the serial number in 111-119.
    ''' </summary>
    Private Function InitSetGBOXPrm() As Byte

        Dim RegCntr0 As Integer
        Dim RegCntr1 As Integer

        Try
            ' CByte throws an OverflowException when the register value is above 255. The Catch
            ' then returns 0 and none of the fields after it in this group are updated.
            cityPlateCode = CByte(MBVariable.MBRdRegBuf(664))
            RegCntr0 = 0

            ' The two 2-register arrays conventionalSymbol and locationCode (665-666 and 667-668)
            ' give 4 bytes each, because the loop runs only for indexes 0 and 1.
            Do
                conventionalSymbol(2 * RegCntr0) = CByte((MBVariable.MBRdRegBuf(RegCntr0 + 665)) And &HFF)
                conventionalSymbol((2 * RegCntr0) + 1) = CByte((CUShort(MBVariable.MBRdRegBuf(RegCntr0 + 665) >> 8)) And &HFF)

                locationCode(2 * RegCntr0) = CByte((MBVariable.MBRdRegBuf(RegCntr0 + 667)) And &HFF)
                locationCode((2 * RegCntr0) + 1) = CByte((CUShort(MBVariable.MBRdRegBuf(RegCntr0 + 667) >> 8)) And &HFF)

                RegCntr0 = RegCntr0 + 1
            Loop While RegCntr0 <= 1

            ' The restart period goes through UShortToShort. The two read periods that follow are
            ' copied without conversion.
            restartPeriod = UShortToShort(MBVariable.MBRdRegBuf(669))

            defaultCounterReadOutReadPeriod = MBVariable.MBRdRegBuf(670)
            defaultCounterLoadProfileReadPeriod = MBVariable.MBRdRegBuf(671)

            RegCntr1 = 0

            ' The serial number takes nine registers, 111-119, which is 18 bytes.
            Do
                serialNumber(2 * RegCntr1) = CByte((MBVariable.MBRdRegBuf(RegCntr1 + 111) And &HFF))
                serialNumber((2 * RegCntr1) + 1) = CByte((CUShort(MBVariable.MBRdRegBuf(RegCntr1 + 111) >> 8) And &HFF))

                RegCntr1 = RegCntr1 + 1
            Loop While RegCntr1 <= 8

            InitSetGBOXPrm = 1

        Catch ex As Exception

            If False Then MsgBox("InitSetGBOXPrm() : --->" & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            InitSetGBOXPrm = 0
        End Try

    End Function

    ''' <summary>
    ''' Pushes the decoded fields onto the pages in the same group order that InitSetAllPrm uses. An
    ''' exception in one page update skips the updates after it.
    ''' </summary>
    Private Sub SetPageAllPrm()

        Try

            SetPageCommPrm()
            SetPageTimePrm()
            SetPageRelayPrm()
            SetPageGBOXPrm()

        Catch ex As Exception

            If False Then MsgBox("SetPageAllPrm() : --->" & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)

        End Try
    End Sub

End Class
End Namespace
