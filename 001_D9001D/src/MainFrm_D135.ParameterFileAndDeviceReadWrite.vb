' Moves a block of parameter registers between the form's controls, .prm files and a connected
' device. Loading runs PrmtrsLoadToPrm into MBRdRegBuf and then SetConfgPrgPrm to fill the
' controls; reading the device goes through GetDeviceCnfgAll into the same buffer and the same
' control fill. Saving and writing to the device both start with GetAllPageCnfgData, which copies
' the controls into MBWrRegBuf, before PrmtrsSaveToPrm or single-register writes send it out. Each
' button action saves the enabled state of the four read/write buttons, disables them, and
' afterwards either enables them all or restores the saved states. Remote_Connect picks the
' connection routine and then starts SCADA scanning or the polling timer.
Imports System.IO
Imports System.Threading

Imports System.Management
Imports System.Data.OleDb
Imports System.Windows.Forms.VisualStyles.VisualStyleElement


Namespace D9001D
Partial Public Class MainFrm_D135
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets every byte of ChrBuf to the character code of FlsChr; any error is swallowed because
    ''' the message box sits under If False.
    ''' </summary>
    Private Sub FlushToChr(ByRef ChrBuf() As Byte, ByVal FlsChr As Char)

        Try
            For LoopCnt As Integer = 0 To ChrBuf.Length - 1
                ChrBuf(LoopCnt) = Asc(FlsChr)
            Next LoopCnt

        Catch ex As Exception
            If False Then MsgBox("FlushToChr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub

    ''' <summary>
    ''' Reads a 60-byte file: three type words into PrmTypInfo, 25 data words into DataBuf, then a
    ''' UInt32 that must equal the sum of those 28 words. The largest possible sum, 28 * 65535 =
    ''' 1834980, fits in Integer, so the And with &amp;HFFFFFFFF leaves it unchanged. Example: words
    ''' 1, 2, 3 and all others zero need a trailer of 6. Returns True only when the length and the
    ''' sum both match.
    ''' </summary>
    Public Function PrmtrsLoadToPrm(ByVal filename As String, ByRef DataBuf() As UInt16) As Boolean
        Dim isLoadOk As Boolean
        isLoadOk = False
        Dim cCheckSum As Integer
        Dim MyBinaryReader As System.IO.BinaryReader
        Dim CmdTmp As UInt16 = 0
        Dim Tmp32 As Integer = 0

        Try

            Dim MyFileStream As New System.IO.FileStream(filename, FileMode.Open, FileAccess.Read)
            MyBinaryReader = New System.IO.BinaryReader(MyFileStream)
            cCheckSum = 0
            CmdTmp = 0

            Tmp32 = 0

            ' 60 = 3 * 2 + 25 * 2 + 4 bytes; any other length is rejected before anything is read.
            If (MyFileStream.Length = 60) Then

                For ii As Integer = 0 To 2
                    CmdTmp = MyBinaryReader.ReadUInt16()
                    cCheckSum += CmdTmp
                    PrmTypInfo(ii) = CmdTmp
                Next ii

                For ii As Integer = 0 To 24
                    CmdTmp = MyBinaryReader.ReadUInt16()
                    cCheckSum += CmdTmp
                    DataBuf(ii) = CmdTmp
                Next ii
                ' PrmTypInfo and DataBuf are already filled at this point, so on a mismatch
                ' DataBuf keeps the words read while PrmTypInfo is cleared.
                If (MyBinaryReader.ReadUInt32() = Convert.ToUInt32(cCheckSum And &HFFFFFFFF)) Then
                    isLoadOk = True
                Else
                    isLoadOk = False
                    Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                    MsgBox("Fileiswrongorcorrupt!", MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
                End If
            Else
                isLoadOk = False
                Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                MsgBox("Fileiswrongorcorrupt!", MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            End If

            MyBinaryReader.Close()
            MyFileStream.Close()

        Catch ex As Exception
            ' Any exception, such as a missing file or a short read, also clears PrmTypInfo and
            ' returns False.
            MsgBox(MainControlModule.languageDict("ParametersLoadFromFile") & vbNewLine & ex.Message, MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
            Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
            Return False
        End Try
        Return isLoadOk
    End Function

    ''' <summary>
    ''' Writes the layout PrmtrsLoadToPrm reads back: the three PrmTypInfo words, the 25 DataBuf
    ''' words, then their sum as a UInt32. FileMode.Create replaces an existing file of the same
    ''' name.
    ''' </summary>
    Public Function PrmtrsSaveToPrm(ByVal filename As String, ByRef DataBuf() As UInt16) As Boolean
        Dim BinWriter As BinaryWriter
        Dim WChckSum As Integer = 0
        Dim FileLength As Long = 0
        Dim MyFileStreams As System.IO.FileStream = Nothing
        Try

            MyFileStreams = New System.IO.FileStream(filename, FileMode.Create, FileAccess.Write)

            BinWriter = New System.IO.BinaryWriter(MyFileStreams)
            WChckSum = 0
            FileLength = MyFileStreams.Length
            For ii As Integer = 0 To 2
                WChckSum += PrmTypInfo(ii)
                BinWriter.Write(PrmTypInfo(ii))
            Next ii

            FileLength = MyFileStreams.Length

            For ii As Integer = 0 To 24
                WChckSum += DataBuf(ii)
                BinWriter.Write(DataBuf(ii))
            Next ii

            FileLength = MyFileStreams.Length

            ' The same checksum rule as the loader, so a file saved here passes its sum check.
            BinWriter.Write(Convert.ToUInt32(WChckSum And &HFFFFFFFF))

            FileLength = MyFileStreams.Length

            BinWriter.Close()
            MyFileStreams.Close()

        Catch ex As Exception
            ' The stream is closed before the message so the file handle is released; the function
            ' then returns False.
            If MyFileStreams IsNot Nothing Then
                Try
                    MyFileStreams.Close()
                Catch
                End Try
            End If
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            Return False
        End Try

        Return True
    End Function

#Region "------------------------- data read from ---file -----------"


    ''' <summary>
    ''' Treats DeviceType 1 apart from every other value; any error is swallowed.
    ''' </summary>
    Private Sub SetPageForDevice()
        Dim isPhoenix As Boolean

        Try
            Select Case DeviceType
                Case 1
                    isPhoenix = True

                Case Else
                    isPhoenix = False

            End Select

        Catch ex As Exception

            If False Then MsgBox(" SetPageForDevice()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub


#End Region


    ''' <summary>
    ''' With sts True, sizes and shows TlStrpPrgrssBr; with sts False, hides it and resets Value.
    ''' For ConnectType 0 or 1, Maximum = BlckCnt * Cfc, e.g. 32 with the defaults. For ConnectType
    ''' 2, RegCnt * BlckCnt items are split into packets of 28 (read) or 26 (write). Defaults: 2048
    ''' \ 28 = 73 with 4 left over, so 74. Writing: 2048 \ 26 = 78 with 20 left over, so 79.
    ''' </summary>
    Public Sub SetPrgrssBrVal(ByVal sts As Boolean, Optional ByVal RegCnt As Integer = 64, Optional ByVal BlckCnt As Integer = 32, Optional ByVal Cfc As Integer = 1, Optional ByVal RdWr As Integer = 0)
        If (sts) Then
            Dim _MaxVal As Integer
            Dim _RcvCnt As Integer
            Select Case ConnectType
                Case 0, 1
                    _MaxVal = BlckCnt * Cfc

                Case 2
                    _RcvCnt = RegCnt * BlckCnt
                    If RdWr = 0 Then
                        UsbMaxDataSize = 28
                    Else
                        UsbMaxDataSize = 26
                    End If
                    ' When the item count fits in one packet, or for any other ConnectType,
                    ' _MaxVal stays 0.
                    If _RcvCnt > UsbMaxDataSize Then

                        ' CByte limits the packet count to 255; a larger quotient raises
                        ' OverflowException, and this method does not catch it.
                        _MaxVal = CInt(CByte(_RcvCnt \ UsbMaxDataSize) * Cfc)
                        If (_RcvCnt Mod UsbMaxDataSize) > 0 Then
                            _MaxVal = CInt(CByte(_RcvCnt \ UsbMaxDataSize + 1) * Cfc)

                        End If

                    End If

            End Select
            ' PrgrsBarCnt restarts with the bar so that code counting packets starts from zero.
            PrgrsBarCnt = 0
            TlStrpPrgrssBr.Maximum = _MaxVal
            TlStrpPrgrssBr.Value = 0
            TlStrpPrgrssBr.Visible = True
        Else
            TlStrpPrgrssBr.Visible = False
            TlStrpPrgrssBr.Value = 0
        End If

    End Sub


    ''' <summary>
    ''' Posts request type 10 by setting RequestType and the pending and fast-response flags for the
    ''' request-handling code; nothing happens while AllEvntEnb is False.
    ''' </summary>
    Private Sub BtMdTlStrpMnItm_Click(sender As Object, e As EventArgs)

        If (AllEvntEnb) Then

            RequestType = 10
            RequestPending = True
            FastRqstRspns = True


        End If

    End Sub

#Region "------------- LED Status -----------"

    ''' <summary>
    ''' Unpacks four DevLedBytSts entries into 32 two-bit states at index ByteCtr * 8 + bitctr.
    ''' Example: entry 1 equal to &amp;H0006 gives state 2 at index 8 and state 1 at index 9. The
    ''' shifts reach bit 15, so all eight states come only from entries at least 16 bits wide.
    ''' Errors are swallowed.
    ''' </summary>
    Private Sub SetLedStatus()
        Dim ByteCtr As Integer
        Dim bitctr As Integer
        Try
            For ByteCtr = 0 To 3
                For bitctr = 0 To 7
                    MBVariable.DevLedSts(ByteCtr * 8 + bitctr) = (DevLedBytSts(ByteCtr) >> (2 * bitctr)) And &H3
                Next bitctr
            Next ByteCtr
        Catch ex As Exception
        End Try
    End Sub
#End Region


    ''' <summary>
    ''' Asks for a .prm file and loads it into MBRdRegBuf and the controls. All four buttons are
    ''' disabled while the dialog is open. They are all enabled after a good load, and restored to
    ''' their earlier states after a failed load or a cancel.
    ''' </summary>
    Private Sub ReadFromFile()
        Dim ReadFrmDevIsEnb As Boolean
        Dim RdWrFrmDevIsEnb As Boolean
        Dim WrtFlIsEnb As Boolean
        Dim RdFlIsEnb As Boolean

        ReadFrmDevIsEnb = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False

        RdWrFrmDevIsEnb = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False

        RdFlIsEnb = Btn_RdFrmFile.Enabled
        Btn_RdFrmFile.Enabled = False

        WrtFlIsEnb = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False

        Dim OpenFileFromDeviceDialog As New OpenFileDialog()
        With OpenFileFromDeviceDialog
            .Title = MainControlModule.languageDict("ParametersLoadFromFile")
            .Filter = "Prm File (*.prm)|*.prm"
            .AddExtension = True
            .FilterIndex = 1
            .RestoreDirectory = True
            .InitialDirectory = CnfgPrmPathStr


            ' FileSaveTime is reset here as well; WriteToFile builds its default file name from
            ' this value.
            FileSaveTime = Now


            If .ShowDialog() = DialogResult.OK Then

                If (PrmtrsLoadToPrm(.FileName, MBVariable.MBRdRegBuf)) Then


                    SetConfgPrgPrm()

                    MsgBox("ReadOK!", MsgBoxStyle.Information, MsgBxPrgTitleStr)

                    ' A loaded file counts as a valid parameter set, so writing to the device is
                    ' allowed from now on.
                    DeviceIsWriteable = True

                    Btn_RdFrmDev.Enabled = True
                    Btn_WrToDev.Enabled = True

                    Btn_WrToFile.Enabled = True
                    Btn_RdFrmFile.Enabled = True

                Else
                    Btn_RdFrmDev.Enabled = ReadFrmDevIsEnb

                    Btn_WrToDev.Enabled = RdWrFrmDevIsEnb

                    Btn_WrToFile.Enabled = WrtFlIsEnb
                    Btn_RdFrmFile.Enabled = RdFlIsEnb

                End If
                ' The chosen folder is remembered in the settings even when the load failed, so
                ' the next dialog opens there.
                Dim fileInfo As New FileInfo(.FileName)
                CnfgPrmPathStr = fileInfo.DirectoryName
                My.Settings.CnfgPrmPath = CnfgPrmPathStr

            Else

                Btn_RdFrmDev.Enabled = ReadFrmDevIsEnb

                Btn_WrToDev.Enabled = RdWrFrmDevIsEnb

                Btn_WrToFile.Enabled = WrtFlIsEnb
                Btn_RdFrmFile.Enabled = RdFlIsEnb


            End If

        End With
    End Sub

    ''' <summary>
    ''' Like ReadFromFile, but only the two device buttons are disabled. Those two are restored to
    ''' their earlier states in every case, so a good load does not enable them.
    ''' </summary>
    Private Sub ReadFromFileNoScada()
        Dim ReadFrmDevIsEnb As Boolean
        Dim RdWrFrmDevIsEnb As Boolean

        ReadFrmDevIsEnb = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False

        RdWrFrmDevIsEnb = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False

        Dim OpenFileFromDeviceDialog As New OpenFileDialog()
        With OpenFileFromDeviceDialog
            .Title = MainControlModule.languageDict("ParametersLoadFromFile")
            .Filter = "Prm File (*.prm)|*.prm"
            .AddExtension = True
            .FilterIndex = 1
            .RestoreDirectory = True
            .InitialDirectory = CnfgPrmPathStr


            FileSaveTime = Now

            If .ShowDialog() = DialogResult.OK Then

                ' As in ReadFromFile, SetConfgPrgPrm copies the loaded values into the controls
                ' after a successful load.
                If (PrmtrsLoadToPrm(.FileName, MBVariable.MBRdRegBuf)) Then
                    SetConfgPrgPrm()
                    MsgBox(MainControlModule.languageDict("ReadOK!"), MsgBoxStyle.Information, MsgBxPrgTitleStr)
                    DeviceIsWriteable = True
                End If
                Dim fileInfo As New FileInfo(.FileName)
                CnfgPrmPathStr = fileInfo.DirectoryName
                My.Settings.CnfgPrmPath = CnfgPrmPathStr
            End If
        End With

        Btn_RdFrmDev.Enabled = ReadFrmDevIsEnb
        Btn_WrToDev.Enabled = RdWrFrmDevIsEnb

    End Sub

    ''' <summary>
    ''' While SCADA scanning runs on a live connection, the load is left to the request handler as
    ''' request type 3; otherwise the file is loaded directly.
    ''' </summary>
    Private Sub Btn_RdFrmFile_Click(sender As Object, e As EventArgs)

        If (ScanModeActive And ConnectStatus) Then

            RequestType = 3
            RequestPending = True
            FastRqstRspns = True

        Else
            ReadFromFileNoScada()
        End If

    End Sub
#Region "------------------------- data read from ---device -----------"


    ''' <summary>
    ''' Reads the parameters from the device through GetDeviceCnfgAll and uses
    ''' ReadSequenceSuccesfullyDone, not the returned byte, to choose the outcome.
    ''' </summary>
    Private Sub ReadFromDevice()
        Dim ReadFrmDevIsEnb As Boolean
        Dim RdWrFrmDevIsEnb As Boolean
        Dim WrtFlIsEnb As Boolean
        Dim RdFlIsEnb As Boolean

        ReadFrmDevIsEnb = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False

        RdWrFrmDevIsEnb = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False

        RdFlIsEnb = Btn_RdFrmFile.Enabled
        Btn_RdFrmFile.Enabled = False

        WrtFlIsEnb = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False

        Try
            GetDeviceCnfgAll()
            If (ReadSequenceSuccesfullyDone) Then

                DeviceIsWriteable = True

                Btn_RdFrmDev.Enabled = True
                Btn_WrToDev.Enabled = True

                Btn_WrToFile.Enabled = True
                Btn_RdFrmFile.Enabled = True
            Else

                ' The restores below override the False that GetDeviceCnfgAll gave Btn_WrToDev, so
                ' that button returns to its state before the read.
                TlStrp_ReadState.Text = "ReadPackageFail"

                Btn_RdFrmDev.Enabled = ReadFrmDevIsEnb
                Btn_WrToDev.Enabled = RdWrFrmDevIsEnb

                Btn_WrToFile.Enabled = WrtFlIsEnb
                Btn_RdFrmFile.Enabled = RdFlIsEnb

            End If

        Catch ex As Exception

            If False Then MsgBox("ReadFromDevice() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

        End Try
    End Sub

#End Region
#Region "------------------------- data write to ---file -----------"
    ''' <summary>
    ''' Saves the current control values as a .prm file. GetAllPageCnfgData runs first and throws
    ''' when the controls cannot be converted; in that case the Catch reports it and restores the
    ''' buttons before any dialog opens.
    ''' </summary>
    Private Sub WriteToFile()
        Dim ReadFrmDevIsEnb As Boolean
        Dim RdWrFrmDevIsEnb As Boolean
        Dim WrtFlIsEnb As Boolean
        Dim RdFlIsEnb As Boolean


        Try

            ReadFrmDevIsEnb = Btn_RdFrmDev.Enabled
            RdWrFrmDevIsEnb = Btn_WrToDev.Enabled

            RdFlIsEnb = Btn_RdFrmFile.Enabled
            WrtFlIsEnb = Btn_WrToFile.Enabled

            Btn_RdFrmDev.Enabled = False
            Btn_WrToDev.Enabled = False

            Btn_WrToFile.Enabled = False
            Btn_RdFrmFile.Enabled = False

            GetAllPageCnfgData()


            Dim SaveFileDialog As New SaveFileDialog
            With SaveFileDialog
                .Title = "ParametersSaveToFile"
                .AddExtension() = True
                .Filter = "Parameters File (*.prm)|*.prm"
                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory = CnfgPrmPathStr
                FileSaveTime = Now
                ' The default name is "Parameters_", then PrmTypInfo(0) as four hex digits, "_ID",
                ' the slave address as three digits, then FileSaveTime as ddMMyy_HHmmss. Example:
                ' type &H1A2B and address 5 give Parameters_1A2B_ID005_ followed by the date and
                ' time fields.
                .FileName = "Parameters_" & PrmTypInfo(0).ToString("X4") & "_ID" & String.Format("{0:000}", MBSlvAddrVar) & "_" & String.Format("{0:ddMMyy}_{1:HHmmss}", FileSaveTime, FileSaveTime)
                If .ShowDialog() = DialogResult.OK Then

                    ' Saves MBWrRegBuf, just filled from the controls. The type words come from
                    ' PrmTypInfo, which the last device read or file load set.
                    Dim IsPrmSaveOk As Boolean = PrmtrsSaveToPrm(.FileName, MBVariable.MBWrRegBuf)
                    If IsPrmSaveOk Then
                        MsgBox("WriteOK", MsgBoxStyle.Information, "ParametersSaveToFile")
                    End If
                    Dim fileInfo As New FileInfo(.FileName)
                    CnfgPrmPathStr = fileInfo.DirectoryName
                    My.Settings.CnfgPrmPath = CnfgPrmPathStr
                End If
            End With

            Btn_RdFrmDev.Enabled = ReadFrmDevIsEnb
            Btn_WrToDev.Enabled = RdWrFrmDevIsEnb

            Btn_WrToFile.Enabled = WrtFlIsEnb
            Btn_RdFrmFile.Enabled = RdFlIsEnb

        Catch ex As Exception

            MsgBox("WriteToFile() : ---> " & ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)

            Btn_RdFrmDev.Enabled = ReadFrmDevIsEnb
            Btn_WrToDev.Enabled = RdWrFrmDevIsEnb

            Btn_WrToFile.Enabled = WrtFlIsEnb
            Btn_RdFrmFile.Enabled = RdFlIsEnb

        End Try
    End Sub
#End Region

#Region "------------------------- data write to ---device -----------"
    ''' <summary>
    ''' Writes registers 0 to 14 of MBWrRegBuf to the device one at a time, 50 ms apart, after
    ''' copying the controls into that buffer. If the slave address, baud rate, stop bits, data bits
    ''' or parity differ from the values last read (DeviceComValues, set in SetConfgPrgPrm), the
    ''' user must confirm. That path closes the form when the write ends.
    ''' </summary>
    Private Sub WriteToDevice()
        Dim ReadFrmDevIsEnb As Boolean
        Dim RdWrFrmDevIsEnb As Boolean
        Dim WrtFlIsEnb As Boolean
        Dim RdFlIsEnb As Boolean

        ReadFrmDevIsEnb = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False

        RdWrFrmDevIsEnb = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False

        RdFlIsEnb = Btn_RdFrmFile.Enabled
        Btn_RdFrmFile.Enabled = False

        WrtFlIsEnb = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False

        Dim DiaResult As DialogResult
        Dim ReadRslt As Byte
        Dim WrFail As Boolean
        Try

            If ConnectStatus Then

                Dim writeCtr As Byte
                Dim SentenceCtr As Byte

                ReadRslt = 0

                GetAllPageCnfgData()

                ' Or is evaluated in full here; any single differing communication setting
                ' triggers the confirmation.
                If ((DeviceComValues.SlvAdr <> NewComValues.SlvAdr) Or
                    (DeviceComValues.BaudRate <> NewComValues.BaudRate) Or
                    (DeviceComValues.StopBits <> NewComValues.StopBits) Or
                    (DeviceComValues.DataBits <> NewComValues.DataBits) Or
                    (DeviceComValues.Parity <> NewComValues.Parity)) Then



                    DiaResult = MessageBox.Show("Communication parameters have been changed." & vbNewLine &
                                                "Page needs to be reloaded." & vbNewLine &
                                                "Do yo accept? ", "", MessageBoxButtons.YesNo)

                    If DiaResult = DialogResult.Yes Then
                        TlStrpPrgrssBr.Visible = True
                        TlStrp_ReadState.Text = "WriteStarted"
                        ' In this path the result of each write is not checked, and the status
                        ' ends as WriteDone either way.
                        For SentenceCtr = 0 To 14
                            MBRegisterDataVar = MBWrRegBuf(SentenceCtr)
                            MBVariable.SetMBVars(CUShort(SentenceCtr), 1, 1)
                            ReadRslt = Glb_WriteSingleRegister()
                            Thread.Sleep(50)
                            ' Fifteen registers at 6 per step reach exactly 90 on the last one.
                            ' The bar Maximum must be at least 90 beforehand, or setting Value
                            ' throws and the outer Catch ends the write with a message.
                            TlStrpPrgrssBr.Value += 6
                            If (TlStrpPrgrssBr.Value = 90) Then
                                Thread.Sleep(50)
                                TlStrpPrgrssBr.Value = MBPollTimeMin
                            End If
                        Next SentenceCtr
                        SetPrgrssBrVal(False)
                        TlStrp_ReadState.Text = "WriteDone"
                        ' Closing the form ends this session right after the changed communication
                        ' settings are written.
                        Me.Close()
                    Else
                        Btn_RdFrmDev.Enabled = ReadFrmDevIsEnb
                        Btn_WrToDev.Enabled = RdWrFrmDevIsEnb

                        Btn_WrToFile.Enabled = WrtFlIsEnb
                        Btn_RdFrmFile.Enabled = RdFlIsEnb
                    End If

                Else
                    TlStrpPrgrssBr.Visible = True
                    TlStrp_ReadState.Text = "WriteStarted"
                    ' Same register sequence as above, but any result other than 1 marks the whole
                    ' write as failed in the status text.
                    For writeCtr = 0 To 14
                        MBRegisterDataVar = MBWrRegBuf(writeCtr)
                        MBVariable.SetMBVars(CUShort(writeCtr), 1, 1)
                        ReadRslt = Glb_WriteSingleRegister()
                        If ReadRslt <> 1 Then WrFail = True
                        Thread.Sleep(50)
                        TlStrpPrgrssBr.Value += 6
                        If (TlStrpPrgrssBr.Value = 90) Then
                            Thread.Sleep(50)
                            TlStrpPrgrssBr.Value = MBPollTimeMin
                        End If
                    Next writeCtr
                    SetPrgrssBrVal(False)
                    TlStrp_ReadState.Text = If(WrFail, "WriteFail", "WriteDone")

                    Btn_RdFrmDev.Enabled = True
                    Btn_WrToDev.Enabled = True

                    Btn_WrToFile.Enabled = True
                    Btn_RdFrmFile.Enabled = True
                End If

            Else
                MsgBox("Not connected", MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)

                Btn_RdFrmDev.Enabled = ReadFrmDevIsEnb
                Btn_WrToDev.Enabled = RdWrFrmDevIsEnb

                Btn_WrToFile.Enabled = WrtFlIsEnb
                Btn_RdFrmFile.Enabled = RdFlIsEnb

            End If

        Catch ex As Exception

            ' Errors from GetAllPageCnfgData, from a write or from setting the progress bar land
            ' here, where the bar is hidden and the buttons are restored.
            MsgBox("WriteToDevice() : ---> " & ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            SetPrgrssBrVal(False)

            Btn_RdFrmDev.Enabled = ReadFrmDevIsEnb
            Btn_WrToDev.Enabled = RdWrFrmDevIsEnb

            Btn_WrToFile.Enabled = WrtFlIsEnb
            Btn_RdFrmFile.Enabled = RdFlIsEnb

        End Try

    End Sub

    ''' <summary>
    ''' Reads the device's parameter registers into a cleared MBRdRegBuf with
    ''' Glb_ReadHoldingRegister after setting up the request through SetMBVars. A result of 1 counts
    ''' as success: the controls are filled and ReadSequenceSuccesfullyDone becomes True. Any other
    ''' result clears PrmTypInfo and disables Btn_WrToDev. Returns the read result, or 0 on an
    ''' exception.
    ''' </summary>
    Function GetDeviceCnfgAll() As Byte
        Dim ReadRslt As Byte

        Try
            ReadRslt = 0
            ' The device type is copied first so that a file saved after this read carries it as
            ' its first type word.
            PrmTypInfo(0) = DevTypInfo(0)
            Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
            MBVariable.SetMBVars(0, 24, 1)

            TlStrp_ReadState.Text = "ReadStarted"

            ReadSequenceSuccesfullyDone = False
            ReadRslt = Glb_ReadHoldingRegister()

            If (ReadRslt = 1) Then
                SetConfgPrgPrm()
                Btn_WrToDev.Enabled = True
                TlStrp_ReadState.Text = "ReadDone"
                ReadSequenceSuccesfullyDone = True
                SetPrgrssBrVal(False)
            Else
                Btn_WrToDev.Enabled = False
                Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                TlStrp_ReadState.Text = "ReadFail"
                SetPrgrssBrVal(False)
                ReadSequenceSuccesfullyDone = False

            End If


            Return ReadRslt
        Catch ex As Exception

            If False Then MsgBox("GetDeviceCnfgAll() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            SetPrgrssBrVal(False)
            TlStrp_ReadState.Text = "ReadFail"

            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Turns a 0 from GetConfgPrgPrm into an exception and rethrows it, so WriteToFile and
    ''' WriteToDevice stop in their own Catch before saving or writing.
    ''' </summary>
    Private Sub GetAllPageCnfgData()
        Try

            If GetConfgPrgPrm() = 0 Then
                Throw New InvalidOperationException("Page parameters could not be read.")
            End If

        Catch ex As Exception

            If False Then MsgBox("GetAllPageCnfgData() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            Throw

        End Try
    End Sub

#End Region


    ''' <summary>
    ''' Copies MBRdRegBuf into the controls: registers 7 to 14 for sensor and alarm values, 0 for
    ''' the slave address, and 1 to 4 as combo box indexes. The communication values are also stored
    ''' in DeviceComValues for WriteToDevice to compare. Returns 1, or 0 on the first exception, and
    ''' any controls set before that point keep their new values.
    ''' </summary>
    Private Function SetConfgPrgPrm() As Byte

        Try

            ' Register 8 is read as signed 16-bit, e.g. 65535 becomes -1.
            SetNumUpDwnValue(NumUpDwn_TempCalibOffset, BitConverter.ToInt16(BitConverter.GetBytes(MBRdRegBuf(8)), 0))
            ' Register 12 holds tenths, e.g. 235 shows as 23.5.
            SetNumUpDwnValue(NumUpDwn_Temperature, CDec(MBRdRegBuf(12)) / 10)
            SetNumUpDwnValue(NumUpDwn_PressureSensorRange, MBRdRegBuf(7))

            SetNumUpDwnValue(NumUpDwn_PressureCalibMin, MBRdRegBuf(9))
            SetNumUpDwnValue(NumUpDwn_PressureCalibMax, MBRdRegBuf(10))
            SetNumUpDwnValue(NumUpDwn_Pressure, MBRdRegBuf(11))
            SetNumUpDwnValue(NumUpDwn_OilLev, MBRdRegBuf(13))
            ChckBx_DisOilLvlAlrm.Checked = CBool(MBRdRegBuf(14))

            SetNumUpDwnValue(NumUpDwn_SlvAdr, MBRdRegBuf(0))
            DeviceComValues.SlvAdr = Convert.ToByte(NumUpDwn_SlvAdr.Value)

            ' A register value outside the combo's item range throws here, so the function returns
            ' 0 without setting the remaining communication fields.
            CmbBx_BaudRate.SelectedIndex = MBRdRegBuf(1)
            DeviceComValues.BaudRate = CmbBx_BaudRate.SelectedIndex
            CmbBx_DataBit.SelectedIndex = MBRdRegBuf(2)
            DeviceComValues.DataBits = CmbBx_DataBit.SelectedIndex
            CmbBx_Stopbit.SelectedIndex = MBRdRegBuf(3)
            DeviceComValues.StopBits = CmbBx_Stopbit.SelectedIndex
            CmbBx_Parity.SelectedIndex = MBRdRegBuf(4)
            DeviceComValues.Parity = CmbBx_Parity.SelectedIndex

            Return 1
        Catch ex As Exception
            If False Then MsgBox("SetConfgPrgPrm() : --->" & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' The inverse of SetConfgPrgPrm: fills MBWrRegBuf from the controls and returns 1, or 0 when
    ''' any value will not convert to UInt16.
    ''' </summary>
    Private Function GetConfgPrgPrm() As Byte

        Try

            ' A negative offset becomes its 16-bit two's-complement form, e.g. -1 becomes 65535,
            ' which SetConfgPrgPrm turns back into -1.
            MBWrRegBuf(8) = CUShort(CShort(NumUpDwn_TempCalibOffset.Value) And &HFFFF)

            ' Stored in tenths, e.g. 23.5 becomes 235; a negative temperature fails the conversion
            ' and makes the function return 0.
            MBWrRegBuf(12) = CUShort(NumUpDwn_Temperature.Value * 10)

            MBWrRegBuf(7) = CUShort(NumUpDwn_PressureSensorRange.Value)

            MBWrRegBuf(9) = CUShort(NumUpDwn_PressureCalibMin.Value)
            MBWrRegBuf(10) = CUShort(NumUpDwn_PressureCalibMax.Value)
            MBWrRegBuf(11) = CUShort(NumUpDwn_Pressure.Value)
            MBWrRegBuf(13) = CUShort(NumUpDwn_OilLev.Value)
            ' SetConfgPrgPrm reads any nonzero register value back as checked.
            MBWrRegBuf(14) = CUShort(ChckBx_DisOilLvlAlrm.Checked)


            MBWrRegBuf(0) = CUShort(NumUpDwn_SlvAdr.Value)
            ' With no selection, SelectedIndex is -1, which does not fit a UInt16, so the
            ' conversion throws and the function returns 0.
            MBWrRegBuf(1) = CmbBx_BaudRate.SelectedIndex
            MBWrRegBuf(2) = CmbBx_DataBit.SelectedIndex
            MBWrRegBuf(3) = CmbBx_Stopbit.SelectedIndex
            MBWrRegBuf(4) = CmbBx_Parity.SelectedIndex

            Return 1
        Catch ex As Exception
            If False Then MsgBox("GetConfgPrgPrm() : --->" & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' The routines called below set ConnectType and the status icon; ConnectStatus, tested
    ''' afterwards, must already show whether the link is up.
    ''' </summary>
    Public Sub Remote_Connect()

        Select Case ConnectionDataPack.ConnectionType

            Case MainControlModule.ConnectionTypes.TCPIP
                Remote_TCP_Connect()
            Case MainControlModule.ConnectionTypes.SERIAL
                Remote_Serial_Connect()

        End Select
        ' Only TCP/IP and serial connections are opened. With CancelMonitoring set, SCADA scanning starts.
        ' Otherwise the polling timer runs.
        If (ConnectStatus And ConnectionDataPack.CancelMonitoring) Then
            If (FirstTimeDataReady) Then
            End If

            ScadaStart()


        ElseIf (ConnectStatus And Not (ConnectionDataPack.CancelMonitoring)) Then
            PollingTimer.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' ConnectType 1 makes SetPrgrssBrVal size the bar by blocks. The monitoring choice is copied
    ''' into bool_ScadaDataCancel, and the TCP icon is shown only when connected.
    ''' </summary>
    Private Sub Remote_TCP_Connect()                                    'Remote connection within TCP/IP type
        RequestPending = False
        ConnectType = 1                                                 'Local state for remote TCP/IP communication type
        FirstTimeDataReady = True
        bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring
        If (ConnectStatus) Then
            FindDevice()
            TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(1)
        Else
            TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Copies the open serial port's name, baud rate and parity and sets ConnectType 0 before
    ''' looking for the device.
    ''' </summary>
    Private Sub Remote_Serial_Connect()
        PortName = MBSerPort.PortName
        BaudSet = MBSerPort.BaudRate
        ParitySet = MBSerPort.Parity
        RequestPending = False
        ConnectType = 0 'serial
        FirstTimeDataReady = True
        bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring
        If (ConnectStatus) Then
            Dim device_str As String
            device_str = FindDevice()
            ' InStr returns a position or 0, so the Or of the four results is nonzero when any of
            ' the substrings appears. Example: a FindDevice string containing "D500" shows the
            ' serial icon; a string with none of them clears it.
            If InStr(device_str, "D100") Or InStr(device_str, "D500") Or InStr(device_str, "D700") Or InStr(device_str, "D509") Then
                TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(0)
            Else
                TlStrpLbl_CnctType.BackgroundImage = Nothing
            End If
        Else
            TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If

    End Sub


End Class

End Namespace
