' Handles the language upload and the panel buttons of the main device form. A language file is
' picked in a dialog, checked for size and for a 32-bit sum of its words, and loaded into
' LngWriteBufTmp and MBVariable.PrmTypInfo. Only after a successful load is the buffer sent to the
' device in eight blocks of 2048 words, each followed by a flash-write command and a status poll.
' Both stages disable the form's read/write buttons and menus, keep their states in locals or in
' MBVariable, and restore them at the end. The panel buttons send simulated key codes and swap
' their images by LED state, and the time button writes seven clock words to the device.
Imports System.IO

Namespace D9001D
Partial Public Class frmGlobalMain_DK45MKII
    Inherits System.Windows.Forms.Form

#Region "private Enums"

    ''' <summary>
    ''' No member has an explicit value, so they run from 0 to 5 in declaration order.
    ''' </summary>
    Private Enum ReadWriteButtonsState As Integer
        ReadAvaible
        WriteAvaible
        JustRead
        JustWrite
        AllAvaible
        AllDisable
    End Enum

    ''' <summary>
    ''' Each job has an explicit number, so adding a member cannot shift the values of the others.
    ''' </summary>
    Private Enum Jobs As Integer
        ReadScadaValues = 1
        ReadScopeAndTHD = 2
        ReadEvents = 3
        ReadIONamesUpdate = 4
        WriteEvent = 6
        SetRTC = 7
    End Enum

    ''' <summary>
    ''' Event log values: the index into Calc_DisplayTypes that Convert_CalcType formats them by,
    ''' the same indexes the measurement page reads them with.
    ''' </summary>
    Private Enum EnumCalcType As Integer
        Voltage = 0
        ''' <summary>
        ''' Voltage and AvgVoltage both equal 0, so a value of 0 converted back to a name cannot
        ''' tell which member was meant.
        ''' </summary>
        AvgVoltage = 0
        Frequency = 26
        Temperature = 27
        Pressure = 96
    End Enum

#End Region

#Region "Private Structures"
    ''' <summary>
    ''' All fields are unsigned except the two sensor temperatures, Sens1_T and Sens2_T, which are
    ''' Int16.
    ''' </summary>
    Private Structure EventLog
        Public RecordTime As UInt32
        Public Evnt As UInt16
        Public Arg As Byte
        Public InputStates As Byte
        Public OutStates As Byte
        Public AlarmBits As UInt32
        Public WarningBits As UInt32
        Public DigitalInpAlarmSttBits As UInt16
        Public R_V1 As UInt16
        Public R_V2 As UInt16
        Public R_V3 As UInt16
        Public R_U12 As UInt16
        Public R_U23 As UInt16
        Public R_U31 As UInt16
        Public R_Freq As UInt16
        Public R_AvgV As UInt16
        Public Sens1_P As UInt16
        Public Sens2_P As UInt16
        Public Sens1_T As Int16
        Public Sens2_T As Int16
        Public RunHourCnt As UInt32
        Public LoadRunHourCnt As UInt32
        Public HourPerc As UInt32
        Public MtrStrtCnt As UInt32
        Public Last1HourMtrStrtCnt As UInt16
        Public MtrState As Byte

        ''' <summary>
        ''' The parameter is never read, so every field keeps its zero default; a Visual Basic
        ''' structure cannot declare a parameterless Sub New.
        ''' </summary>
        Public Sub New(ByVal InitState As Int32)

        End Sub
    End Structure

    ''' <summary>
    ''' Dim members of a Structure are public. The phase powers P_R, P_S and P_T, the four cosine
    ''' fields and SensT are signed; the rest are unsigned.
    ''' </summary>
    Private Structure Calculations
        Dim V_R_rms As UInt32
        Dim V_S_rms As UInt32
        Dim V_T_rms As UInt32
        Dim V_RS_rms As UInt32
        Dim V_ST_rms As UInt32
        Dim V_TR_rms As UInt32
        Dim I_R_rms As UInt32
        Dim I_S_rms As UInt32
        Dim I_T_rms As UInt32
        Dim I_NM_rms As UInt32
        Dim P_R As Int32
        Dim P_S As Int32
        Dim P_T As Int32
        Dim MainTotalP As UInt32
        Dim Q_R As UInt32
        Dim Q_S As UInt32
        Dim Q_T As UInt32
        Dim MainTotalQ As UInt32
        Dim S_R As UInt32
        Dim S_S As UInt32
        Dim S_T As UInt32
        Dim MainTotalS As UInt32
        Dim CosR As Int16
        Dim CosS As Int16
        Dim CosT As Int16
        Dim MainTotalCos As Int16
        Dim MainFreq As UInt16
        Dim VoltImb As UInt16
        Dim AnOutTripPerc As UInt16
        Dim SensT As Int16
        Dim SensP As UInt16
    End Structure

    ''' <summary>
    ''' Eight UInt32 counters, with the trailing numbers giving each field's position from 1 to 8.
    ''' </summary>
    Private Class Counters
        Public ServiceA As UInt32 '1
        Public ServiceB As UInt32 '2
        Public ServiceC As UInt32 '3
        Public ServiceD As UInt32 '4
        Public ServiceE As UInt32 '5
        Public RunHour As UInt32 '6
        Public LoadHour As UInt32 '7
        Public MotorStrtHour As UInt32 '8
    End Class

    Private Class JobToDo
        Public ID As Int32
        Public RunCount As Int32
        Public RunAlways As Boolean
        Public RemoveFlag As Boolean
    End Class

#End Region
#Region "Ribbon Tool Bar"

#Region "File Tab events"

    ''' <summary>
    ''' The device write runs only when ReadLngFromFile reports a successful load, so a cancelled
    ''' dialog or a rejected file sends nothing.
    ''' </summary>
    Private Sub UploadLanguage()
        Dim rdLgfrmFile As Boolean = False
        ' The False passed in comes back unchanged unless the load succeeds.
        rdLgfrmFile = ReadLngFromFile(rdLgfrmFile)
        If rdLgfrmFile Then
            WriteLngToDevice()
        End If
    End Sub


    ' Uploads Language into device
    Private Function ReadLngFromFile(ByVal rdFromFileOK As Boolean) As Boolean
        ' Each control's enabled state is saved before it is disabled and restored after the Try.
        ' Btn_RdFrmFile is set back to True rather than restored.
        Btn_RdFrmFile.Enabled = False
        MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False


        Dim RdFrmDev As Boolean = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False
        Dim WrToDevSts As Boolean = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False
        Dim WrToFileSts As Boolean = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False
        Try
            Dim OpenFileDialog1 As New OpenFileDialog     ' Create variable for the Open FileDialog class.


            With OpenFileDialog1        ' Set properties of the control.
                .Title = languageDict("ParametersLoadFromFile") '"Parameters Load from file..."
                .Filter = "Language File (*.lang)|*.lang"
                .AddExtension = True
                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory = LangFilePathStr
                ' FileSaveTime takes the current time before the dialog opens, whether or not a
                ' file is then chosen.
                FileSaveTime = Now
                If .ShowDialog() = DialogResult.OK Then

                    ' The load fills LngWriteBufTmp, the buffer that WriteLngToDevice later sends.
                    Dim OpenSuccess As Boolean = LanguagesLoadToLang(.FileName, LngWriteBufTmp)

                    If OpenSuccess Then
                        TlStrp_ReadState.Text = languageDict("LngReadFromFileOK")     '"Language Read.. OK"
                        rdFromFileOK = True
                    End If

                    ' The chosen file's folder becomes the start folder for the next dialog and is
                    ' stored in the settings, even when the load failed.
                    Dim fInfo As New FileInfo(.FileName)
                    LangFilePathStr = fInfo.DirectoryName
                    My.Settings.CnfgPrmPath = LangFilePathStr

                End If
            End With
        Catch ex As Exception
            ' An exception skips the success flag and the folder update, then falls through to the
            ' button restore with rdFromFileOK as it was passed in.
            Dim TryToOpenSuccess As Boolean = False
            If TryToOpenSuccess Then
                System.Windows.Forms.MessageBox.Show("ReadLngFromFile() --> " & vbCrLf & ex.Message, "Rainbow Plus", MessageBoxButtons.OK, MessageBoxIcon.Error)


            End If
        End Try
        Btn_RdFrmFile.Enabled = True
        Btn_RdFrmDev.Enabled = RdFrmDev
        Btn_WrToDev.Enabled = WrToDevSts
        Btn_WrToFile.Enabled = WrToFileSts

        BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts

        Return rdFromFileOK

    End Function

    ''' <summary>
    ''' Expects exactly &amp;H800A = 32778 bytes: three header words (6 bytes), 16384 data words
    ''' (32768 bytes) and a 4-byte sum, all little-endian as BinaryReader reads them. Returns True
    ''' only when the stored UInt32 equals the sum of all 16387 words. DataBuf must hold at least
    ''' 16384 entries and PrmTypInfo at least 3.
    ''' </summary>
    Public Function LanguagesLoadToLang(ByVal filename As String, ByRef DataBuf() As UInt16) As Boolean

        Dim OpenFileBool As Boolean = False
        Try
            Using streamData As New FileStream(filename, FileMode.Open, FileAccess.Read)
            Using readData As New BinaryReader(streamData)
            '
            Dim TmpSum As Integer = 0
            Dim TmpVal As UInt16 = 0
            Dim cntr As Integer = 0
            ' A file of any other length is rejected before anything is read.
            If streamData.Length = &H800A Then
                For i As Int32 = 0 To 2
                    TmpVal = readData.ReadUInt16
                    TmpSum += TmpVal
                    MBVariable.PrmTypInfo(i) = TmpVal
                Next
                ' DataBuf is filled before the sum is checked, so on a mismatch it still holds the
                ' rejected file's words while PrmTypInfo is cleared.
                For i As Int32 = 0 To 16383
                    TmpVal = readData.ReadUInt16
                    TmpSum += TmpVal
                    DataBuf(i) = TmpVal
                Next
                ' &HFFFFFFFF is the Integer -1, so the And leaves TmpSum unchanged; TmpSum is
                ' never negative, so the conversion cannot fail. For example, header words 1, 2
                ' and 3 with all data words 0 need a stored sum of 6.
                If readData.ReadUInt32 = Convert.ToUInt32(TmpSum And &HFFFFFFFF) Then
                    OpenFileBool = True
                Else
                    OpenFileBool = False
                    ' The header words already copied are zeroed again, so a rejected file leaves
                    ' no partial header behind.
                    Array.Clear(MBVariable.PrmTypInfo, 0, MBVariable.PrmTypInfo.Length)
                    MsgBox(languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
                End If
            Else
                OpenFileBool = False
                Array.Clear(MBVariable.PrmTypInfo, 0, MBVariable.PrmTypInfo.Length)
                MsgBox(languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
            End If
            readData.Close()
            streamData.Close()
            End Using
            End Using
        Catch ex As Exception
            ' A failure to open or read the file shows the exception text, zeroes the header words
            ' and returns False.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
            Array.Clear(MBVariable.PrmTypInfo, 0, MBVariable.PrmTypInfo.Length)
            Return False
        End Try
        Return OpenFileBool
    End Function

    ' Upload Language into device
    Private Sub WriteLngToDevice()
        ' Menus and buttons stay disabled for the whole upload because the loop calls
        ' Application.DoEvents and GUI_Wait, and both process user input. Without this, a click
        ' could start a second read or write in the middle of the transfer.
        MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False

        Dim WrToDevSts As Boolean = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False
        Dim RdFrmDev As Boolean = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False
        Dim WrToFileSts As Boolean = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False
        Dim RdFrmFileSts As Boolean = Btn_RdFrmFile.Enabled
        Btn_RdFrmFile.Enabled = False

        FileToolStripMenuItem.Enabled = False
        ToolsToolStripMenuItem.Enabled = False
        HelpToolStripMenuItem.Enabled = False

        Dim MBExceptionCode As Int32 = 0
        Dim WriteBlock As Int32
        Dim RetVal As Byte
        Try
            ' With no connection nothing is sent, and only the status label changes.
            If MBVariable.ConnectStatus Then
                ' ErrorCounter counts failures across all blocks and is never reset on success, so
                ' the sixth failure in total ends the upload.
                Dim ErrorCounter As Int32 = 0
                WriteBlock = 0
                SetPrgrssBrVal(True, 64, 32, 17, 1)
                ' Eight blocks of 2048 words cover the 16384 words loaded from the file.
                ' WriteBlock advances only after the device confirms a block, so a failed block is
                ' sent again on the next pass.
                While WriteBlock < 8
                    Dim ii As Int32
                    Dim IAP_TmpVal As Int16
                    For ii = 0 To 2047
                        ' Block n takes words 2048·n through 2048·n + 2047. For block 7 the last
                        ' index is 16383, which still fits the Int16.
                        IAP_TmpVal = ii + (2048 * WriteBlock)
                        MBVariable.MBWrRegBuf(ii) = LngWriteBufTmp(IAP_TmpVal)
                    Next

                    Application.DoEvents()
                    ' Every block goes to the same address, &HC00, and 64 × 32 = 2048 matches the
                    ' words copied just above.
                    MBVariable.SetMBVars(&HC00, 64, 32)

                    TlStrp_ReadState.Text = languageDict("Processing") & "..."
                    ' A result of 1 means the block was accepted. Results 0, 2, 3 and &HFF have
                    ' their own cases, and any other value counts as a failure and is retried.
                    RetVal = MBVariable.Glb_WriteMultiRegister()

                    If True Then
                        Select Case RetVal
                            Case 0 'Device Respose Error
                                MessageBox.Show(languageDict("LngEditorMsg2"), "Rainbow Plus", MessageBoxButtons.OK) '"Something is wrong with Device Response ..."
                                ErrorCounter += 1
                                If ErrorCounter > 5 Then
                                    TlStrp_ReadState.Text() = languageDict("LngEditorMsg5") & " " & ErrorCounter.ToString & " " & languageDict("LngEditorMsg6")
                                    GoTo TheEnd
                                End If
                            Case 1 'Write To Flash
                                If True Then
                                    ' Register &H2006 gets the sector number 4 + WriteBlock, which
                                    ' is 4 to 11 for blocks 0 to 7. CheckIAP_Status is then asked
                                    ' about that same number.
                                    MBVariable.MBRegisterDataVar = CUShort(4 + WriteBlock)
                                    MBVariable.SetMBVars(&H2006, 1, 1)

                                    If (MBVariable.Glb_WriteSingleRegister) Then

                                        TlStrp_ReadState.Text = languageDict("LngEditorMsg3") & " : " & WriteBlock.ToString

                                        ' Gives the device 400 ms before its status is polled.
                                        GUI_Wait(400)

                                        ' On success the next block follows, and once the eighth
                                        ' is confirmed the While condition ends the loop; on
                                        ' failure the same block is retried.
                                        If CheckIAP_Status(WriteBlock + 4) Then
                                            TlStrp_ReadState.Text = languageDict("LngEditorMsg4") & " :  " & WriteBlock.ToString
                                            WriteBlock += 1

                                            If WriteBlock = 8 Then
                                                TlStrp_ReadState.Text = languageDict("LngWrToDevOK")
                                            End If
                                        Else
                                            ErrorCounter += 1
                                            If ErrorCounter > 5 Then
                                                TlStrp_ReadState.Text() = languageDict("LngEditorMsg5") & " " & ErrorCounter.ToString & " " & languageDict("LngEditorMsg6")
                                                GoTo TheEnd
                                            End If
                                        End If
                                    Else
                                        ErrorCounter += 1
                                        If ErrorCounter > 5 Then
                                            TlStrp_ReadState.Text() = languageDict("LngEditorMsg5") & " " & ErrorCounter.ToString & " " & languageDict("LngEditorMsg6")
                                            GoTo TheEnd
                                        End If
                                    End If
                                End If
                            Case 2 '
                                TlStrp_ReadState.Text = languageDict("LngEditorMsg7")
                                ' The shown text is looked up from the error code stored in
                                ' MBVariable for the failed function.
                                MessageBox.Show(languageDict("LngEditorMsg7") & " : " & MBVariable.MBErrCode(MBVariable.MBHandFunction.MBFuncErrCode),
                                                "Rainbow Plus",
                                                MessageBoxButtons.OK)
                                ' Results 2, 3 and &HFF end the upload at once, with no retry.
                                GoTo TheEnd
                            Case 3 ''''Not Applay
                                TlStrp_ReadState.Text = languageDict("LngEditorMsg8")
                                MessageBox.Show(languageDict("LngEditorMsg8"),
                                                "Rainbow Plus",
                                                MessageBoxButtons.OK)
                                GoTo TheEnd
                            Case &HFF 'Device Not Connect
                                TlStrp_ReadState.Text = languageDict("LngEditorMsg9")
                                MessageBox.Show(languageDict("LngEditorMsg9"),
                                                "Rainbow Plus",
                                                MessageBoxButtons.OK)
                                GoTo TheEnd
                            Case Else
                                ErrorCounter += 1
                                If ErrorCounter > 5 Then
                                    TlStrp_ReadState.Text() = languageDict("LngEditorMsg5") & " " & ErrorCounter.ToString & " " & languageDict("LngEditorMsg6")
                                    GoTo TheEnd
                                End If
                        End Select
                    End If

                End While

' Both the finished loop and every GoTo arrive here, so the progress bar is reset on every
' connected path that does not throw.
TheEnd:
                SetPrgrssBrVal(False, 64, 32, 1, 0)

            Else ' Device not connected

                TlStrpLbl1_DataSts.Text = languageDict("Pleasechecktheconnection!")

            End If

        Catch ex As Exception
            Dim StartWriteBlk As Boolean = True
            If StartWriteBlk = True Then
                MsgBox("WriteLngToDevice() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
            ' An exception also ends the upload with a message, and the progress bar is reset as on
            ' the normal path.
            SetPrgrssBrVal(False, 64, 32, 1, 0)
        End Try
        ' Menus are re-enabled unconditionally, while the buttons get back the states saved on
        ' entry.
        FileToolStripMenuItem.Enabled = True
        ToolsToolStripMenuItem.Enabled = True
        HelpToolStripMenuItem.Enabled = True

        Btn_WrToDev.Enabled = WrToDevSts
        Btn_RdFrmDev.Enabled = RdFrmDev
        Btn_WrToFile.Enabled = WrToFileSts
        Btn_RdFrmFile.Enabled = RdFrmFileSts

        BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts
    End Sub

#End Region

    ''' <summary>
    ''' The logo dialog is shown modally and disposed once it closes; MBVariable.FrmLogo still
    ''' refers to the disposed form afterwards.
    ''' </summary>
    Private Sub UploadLogoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UploadLogoToolStripMenuItem.Click
        MBVariable.FrmLogo = New frmLogo
        MBVariable.FrmLogo.ShowDialog()
        MBVariable.FrmLogo.Dispose()
    End Sub

    Private Sub UploadLanguageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UploadLanguageToolStripMenuItem.Click
        UploadLanguage()
    End Sub

#End Region

#Region "NavPanel Button"

    Private Sub Btn_Pnl_Run_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Run.Click
        PrepareSimButton(4112) ' &H1010 from aarm stm DEv /// 0x1001 from CAD com Dev(For 4 Touch TFT stm Dev)
    End Sub

    ''' <summary>
    ''' The pressed image is index 1 while LED 9 reads 0 and index 3 otherwise; MouseUp sets 0 or 2
    ''' for the same LED. Any exception, such as an index out of range, leaves the image unchanged.
    ''' </summary>
    Private Sub Btn_Pnl_Run_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Run.MouseDown
        Try
            Dim tmp As Int32 = 0
            tmp = MBVariable.DevLedSts(9)
            If (tmp = 0) Then
                Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(1)
            Else
                Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(3)
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub Btn_Pnl_Run_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Run.MouseUp
        Try
            Dim tmp As Int32 = 0
            tmp = MBVariable.DevLedSts(9)
            If (tmp = 0) Then
                Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(0)
            Else
                Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(2)
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub Btn_Pnl_Stop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Stop.Click
        PrepareSimButton(4097) ' &H1001 from aarm stm DEv /// 0x1000 from CAD com Dev (For 4 Touch TFT stm Dev)
    End Sub

    ''' <summary>
    ''' Uses the same scheme as the Run button, driven by LED 11 and the StopBtnImg images.
    ''' </summary>
    Private Sub Btn_Pnl_Stop_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Stop.MouseDown
        Try
            Dim tmp As Int32 = 0
            tmp = MBVariable.DevLedSts(11)
            If (tmp = 0) Then
                Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(1)
            Else
                Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(3)
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub Btn_Pnl_Stop_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Stop.MouseUp
        Try
            Dim tmp As Int32 = 0
            tmp = MBVariable.DevLedSts(11)
            If (tmp = 0) Then
                Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(0)
            Else
                Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(2)
            End If
        Catch ex As Exception

        End Try

    End Sub

    ' Button Set Time 

    Private Sub Btn_Cnfg_Mdl_TimeAdj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Cnfg_Mdl_TimeAdj.Click
        SetDeviceTime()
    End Sub

    ''' <summary>
    ''' Builds seven words from either the PC clock or the two pickers. The date picker supplies
    ''' year, month, day and weekday, and the time picker supplies hour, minute and second. The
    ''' weekday is the .NET DayOfWeek, Sunday = 0 through Saturday = 6, and a year of 2000 + n is
    ''' sent as n.
    ''' </summary>
    Private Sub SetDeviceTime()
        Try
            Dim SetRTCData(6) As UInt16
            If RdBtn_Cnfg_MdPcTm.Checked Then
                ' The device takes the year minus 2000. A picker year before 2000 makes this
                ' negative, the UInt16 conversion throws, and the Catch reports it and skips the write.
                Dim TmNow As DateTime = Now
                SetRTCData(0) = TmNow.Year - 2000
                SetRTCData(1) = TmNow.Month
                SetRTCData(2) = TmNow.Day
                SetRTCData(3) = TmNow.DayOfWeek
                SetRTCData(4) = TmNow.Hour
                SetRTCData(5) = TmNow.Minute
                SetRTCData(6) = TmNow.Second
            Else
                SetRTCData(0) = Me.DtTmPckr_Cnfg_MdDate.Value.Year - 2000
                SetRTCData(1) = Me.DtTmPckr_Cnfg_MdDate.Value.Month
                SetRTCData(2) = Me.DtTmPckr_Cnfg_MdDate.Value.Day
                SetRTCData(3) = Me.DtTmPckr_Cnfg_MdDate.Value.DayOfWeek
                SetRTCData(4) = Me.DtTmPckr_Cnfg_MdTime.Value.Hour
                SetRTCData(5) = Me.DtTmPckr_Cnfg_MdTime.Value.Minute
                SetRTCData(6) = Me.DtTmPckr_Cnfg_MdTime.Value.Second
            End If
            For i As Int32 = 0 To 6
                MBVariable.MBWrRegBuf(i) = SetRTCData(i)
            Next
            ' Seven words are written in one block: year, month, day, weekday, hour, minute,
            ' second. A failed write is reported to the user.
            MBVariable.MBDtAddrVar = &H1400 'swapp
            ' Unlike the language upload, this sets the address and block sizes on the fields
            ' directly rather than through SetMBVars.
            MBVariable.MBWordOfBlckVar = 7
            MBVariable.MBNumOfBlckVar = 1
            ' Success is reported as 1, the same result the language upload treats as an accepted
            ' block.
            If MBVariable.Glb_WriteMultiRegister() <> 1 Then
                MsgBox(languageDict("Pleasechecktheconnection!"), MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
            End If
        Catch ex As Exception
            Dim showExceptionFlg As Boolean = True
            If showExceptionFlg Then
                MsgBox("SetDeviceTime() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Waits about ms milliseconds while keeping the form responsive: each pass sleeps 1 ms and
    ''' then processes queued window messages. Sleep granularity can stretch the total well beyond
    ''' ms, and a value of zero or less returns at once.
    ''' </summary>
    Private Sub GUI_Wait(ByVal ms As Int32)
        For i As Int32 = 0 To ms - 1
            System.Threading.Thread.Sleep(1)
            Application.DoEvents()
        Next
    End Sub

    ''' <summary>
    ''' Reads one status word from register &amp;H2935 and tests the sector's bit. A set bit or a
    ''' failed read gives False, and a clear bit gives True.
    ''' </summary>
    Private Function CheckIAP_Status(ByVal Sector As Int32) As Boolean
        Dim Mask As UInt16 = &H1
        Dim Tmp As UInt16
        Dim Result As UInt16


        MBVariable.SetMBVars(&H2935, 1, 1)

        If (MBVariable.Glb_ReadHoldingRegister() = 1) Then
            Tmp = MBVariable.MBRdRegBuf(0)
            ' Only the low three bits of Sector choose the bit, so sectors 4 to 11 map to bits 4,
            ' 5, 6, 7, 0, 1, 2 and 3. For example, Sector 9 gives 9 And 7 = 1 and a mask of 2, so
            ' a status word of &H0002 returns False and &H0001 returns True.
            Result = ((Mask << (Sector And &H7)) And Tmp)
            If (Result > 0) Then
                Return False
            Else
                Return True
            End If
        Else
            Return False
        End If

    End Function

#End Region

End Class
End Namespace
