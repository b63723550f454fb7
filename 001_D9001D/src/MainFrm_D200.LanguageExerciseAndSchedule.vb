' Moves the device's language data between the device, two in-memory word buffers and .lang files,
' and also drives several configuration-page controls on the same form. Reading from the device
' pulls eight register pages into LngReadBufTmp, and WriteLngToFile saves that buffer. Uploading
' loads a file into LngWriteBufTmp, and WriteLngToDevice then pushes it page by page, confirming
' each page through a status bit before moving on. When ScanModeActive and ConnectStatus are both
' true, the menu handlers do no work themselves; they only record a RequestType and set
' RequestPending and FastRqstRspns. Each long path saves the Enabled state of the main buttons,
' disables them for the duration, and restores them afterwards.
Imports System.Drawing.Drawing2D
Imports System.Threading
Imports System.Runtime.InteropServices
Imports System.IO

Namespace D9001D
Partial Public Class MainFrm_D200
    Inherits System.Windows.Forms.Form

    'Select Langauge
    Private Sub LanguageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LanguageToolStripMenuItem.Click
        Dim LngFrm As New LanguageForm
        ' Shown modally, so this handler does not return until the language dialog closes.
        LngFrm.ShowDialog()

    End Sub

    'Language Write To File from Device

    Private Sub WriteLngToFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WriteLngToFileToolStripMenuItem.Click
        ' With scanning active on a live connection, the save is only requested through
        ' RequestType 15 and the pending flags. Otherwise the buffer is saved at once.
        If (ScanModeActive = True And ConnectStatus = True) Then
            RequestType = 15
            RequestPending = True
            FastRqstRspns = True
        Else
            WriteLngToFile()
        End If

    End Sub

    'Language Read From Device
    Private Sub ReadLanguageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReadLanguageToolStripMenuItem.Click
        ' Unlike the save and upload handlers, this one never reads directly. It only flags
        ' request 14, and only while AllEvntEnb is true.
        If AllEvntEnb = True Then
            RequestType = 14
            RequestPending = True
            FastRqstRspns = True
        End If

    End Sub
    ''' <summary>
    ''' Entry point for a device read that simply runs GetAllLanguage.
    ''' </summary>
    Private Sub LngReadFromDevice()

        GetAllLanguage()

    End Sub

    ''' <summary>
    ''' Reads eight language pages into LngReadBufTmp, each stored at offset PageNum * 2048; page 3,
    ''' for example, starts at word 6144. Every page is first selected with SelectLngPage and then
    ''' read. Any failure in either step stops the whole read at that page, leaving earlier pages in
    ''' the buffer.
    ''' </summary>
    Private Sub GetAllLanguage()

        Dim PageNum, RegDataErr As Byte
        Dim LngBufIx As Integer

        Try
            RegDataErr = 0
            PageNum = 0
            LngBufIx = 0
            SetPrgrssBrVal(True, 64, 32, 17, 0)

            TlStrp_ReadState.Text = "Language Read Started"
            For PageNum = 0 To 7
                ' SelectLngPage returns 1 on success, and 1 is the only value treated as success
                ' here.
                RegDataErr = SelectLngPage(PageNum)
                ' Pause between selecting the page and reading it, so the read follows the
                ' completed selection.
                Delay100ms(2)

                If (RegDataErr = 1) Then 'There is no error in select action
                    SetMBVars(&HC00, 64, 32)

                    ' As with the select step, only a return of 1 counts as a successful read.
                    ' MBRdRegBufIx then holds the number of words to copy.
                    RegDataErr = Glb_ReadHoldingRegister()

                    If RegDataErr = 1 Then 'Read Success
                        ' Copies however many words the read produced, starting at this page's
                        ' 2048-word slot. The buffer must therefore hold at least 16384 words.
                        For LngBufIx = 0 To MBRdRegBufIx - 1
                            LngReadBufTmp(PageNum * 2048 + LngBufIx) = MBRdRegBuf(LngBufIx)

                        Next LngBufIx
                    Else 'Read Fail
                        ' Both failure branches re-enable the schedule-event read button and reset
                        ' the progress bar. The success path leaves that button as it is.
                        Btn_Scd_Evnt_Read.Enabled = True
                        SetPrgrssBrVal(False, 64, 32, 1, 0)
                        TlStrp_ReadState.Text = "Language Read Fail"
                        Exit Sub
                    End If
                Else 'Read Fail
                    Btn_Scd_Evnt_Read.Enabled = True
                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                    TlStrp_ReadState.Text = "Language Read Fail"
                    Exit Sub

                End If

            Next PageNum

            SetPrgrssBrVal(False, 64, 32, 1, 0)
            TlStrp_ReadState.Text = "Language Read Finished"
            ' Short sleep plus DoEvents, so the finished status text is painted before control
            ' returns.
            Thread.Sleep(20)
            Application.DoEvents()


        Catch ex As Exception
            ' The If False guard means no message ever appears. The exception is swallowed, and
            ' only the progress bar is reset.
            If False Then MsgBox("GetAllLanguage() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            SetPrgrssBrVal(False, 64, 32, 1, 0)
        End Try


    End Sub

    ''' <summary>
    ''' Saves LngReadBufTmp, the buffer GetAllLanguage fills, to a .lang file chosen by the user.
    ''' The seven main buttons and the menu item are disabled while the dialog is open, and each is
    ''' restored to its earlier state.
    ''' </summary>
    Private Sub WriteLngToFile()

        Dim disWrToDevBtn, disRdFrmDevBtn, disWrToFileBtn, disRdFrmFileBtn, disSEWrBtn, disSERdBtn As Boolean
        Try
            ' The menu item's state is kept in the form-level BtMdTlStrpMnItmSts rather than a
            ' local, so other paths that use the same field share it.
            BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
            BtMdTlStrpMnItm.Enabled = False

            disWrToDevBtn = Btn_WrToDev.Enabled
            Btn_WrToDev.Enabled = False

            disRdFrmDevBtn = Btn_RdFrmDev.Enabled
            Btn_RdFrmDev.Enabled = False

            disWrToFileBtn = Btn_WrToFile.Enabled
            Btn_WrToFile.Enabled = False

            disRdFrmFileBtn = Btn_RdFrmFile.Enabled
            Btn_RdFrmFile.Enabled = False

            disSERdBtn = Btn_Scd_Evnt_Read.Enabled
            Btn_Scd_Evnt_Read.Enabled = False

            disSEWrBtn = Btn_Scd_Evnt_Write.Enabled
            Btn_Scd_Evnt_Write.Enabled = False


            Dim DialogSaveFile As New SaveFileDialog
            With DialogSaveFile
                .Title = "Language Save To File"
                .AddExtension = True

                .Filter = "Parameters File (*.lang)|*.lang"
                .FilterIndex = 1
                .RestoreDirectory = True

                .InitialDirectory = LangFilePathStr

                FileSaveTime = Now
                ' The suggested name is built from PrmTypInfo(0) as four hex digits, the slave
                ' address padded to three digits, and the save time. For example, PrmTypInfo(0) =
                ' 255 with address 5 gives "Language2_00FF_ID005_" followed by the date and time
                ' stamps.
                .FileName = "Language2_" + PrmTypInfo(0).ToString("X4") + "_ID" + String.Format("{0:000}", MBSlvAddrVar) + "_" + String.Format("{0:ddMMyy}_{1:HHmmss}", FileSaveTime, FileSaveTime)

                'Showdialog.choose the file or not
                If .ShowDialog() = DialogResult.OK Then

                    ' A success message appears only when the save returns True. On failure,
                    ' LanguagesSaveToLang has already shown the exception text itself.
                    If LanguagesSaveToLang(.FileName, LngReadBufTmp) = True Then
                        MsgBox(languageDict.Item("WriteOK"), MsgBoxStyle.Information, "Language Save To File")
                    End If
                    'new a fileinfo class to analyze the file information
                    Dim SaveFileInfo As New FileInfo(.FileName)
                    ' The chosen folder is remembered in LangFilePathStr and the CnfgPrmPath
                    ' setting even if the save failed. The next dialog opens there.
                    LangFilePathStr = SaveFileInfo.DirectoryName
                    My.Settings.CnfgPrmPath = LangFilePathStr
                End If

            End With

            Call SetWrRegBufChckSum(False)

            ' The restores run only if nothing above threw. An exception jumps to the silent Catch
            ' and leaves the buttons disabled.
            Btn_WrToDev.Enabled = disWrToDevBtn
            Btn_RdFrmDev.Enabled = disRdFrmDevBtn
            Btn_RdFrmFile.Enabled = disRdFrmFileBtn
            Btn_WrToFile.Enabled = disWrToFileBtn
            Btn_Scd_Evnt_Read.Enabled = disSERdBtn
            Btn_Scd_Evnt_Write.Enabled = disSEWrBtn

            BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts

        Catch ex As Exception
            If False Then MsgBox("WriteLngToFile() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub

    ''' <summary>
    ''' Selects a language page by writing PageNum as a single register value. It returns the
    ''' write's result code, or 0 if an exception occurs. Callers treat only 1 as success.
    ''' </summary>
    Public Function SelectLngPage(ByVal PageNum As Byte) As Byte
        Try
            Dim ErrInfo As Byte = 0

            SetMBVars(&H201A, 1, 1) 'set language num then no wait
            MBRegisterDataVar = PageNum
            ErrInfo = Glb_WriteSingleRegister()

            Return ErrInfo

        Catch ex As Exception
            If False Then MessageBox.Show("SelectLngPage() : ---> " + ex.Message, "Rainbow Plus", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return 0
        End Try

    End Function

    'Language Write Into Device

    Private Sub UploadLanguageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UploadLanguageToolStripMenuItem.Click

        ' Same deferral rule as the save handler: request 16 while scanning and connected,
        ' otherwise upload immediately.
        If (ScanModeActive = True And ConnectStatus = True) Then
            RequestType = 16
            RequestPending = True
            FastRqstRspns = True
        Else
            UploadLanguage()
        End If


    End Sub
    ''' <summary>
    ''' Uploads in two steps: load a file into LngWriteBufTmp, then write that buffer to the device.
    ''' If the user cancels or the file fails to load, nothing is sent.
    ''' </summary>
    Private Sub UploadLanguage()
        Dim LngRdFrmFileOK As Boolean = False
        LngRdFrmFileOK = ReadLngFromFile(LngRdFrmFileOK)
        If LngRdFrmFileOK = True Then
            WriteLngToDevice()
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when a file was picked and LanguagesLoadToLang accepted it. Otherwise the
    ''' passed-in flag is returned unchanged; UploadLanguage always passes False.
    ''' </summary>
    Private Function ReadLngFromFile(ByVal rdFromFileOK As Boolean) As Boolean
        ' Unlike the other buttons, Btn_RdFrmFile is not saved first. It is set back to True at
        ' the end, whatever its earlier state.
        Btn_RdFrmFile.Enabled = False

        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False

        Dim RdFrmDevBtnSts As Boolean = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False

        Dim WrToDevBtnSts As Boolean = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False

        Dim WrToFileBtnSts As Boolean = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False

        Dim SEReadBtnSts As Boolean = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False

        Dim SEWriteBtnSts As Boolean = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False

        Try
            Dim DlgOpnFl As New OpenFileDialog
            With DlgOpnFl
                .Title = languageDict.Item("ParametersLoadFromFile")
                .Filter = "Language File (*.lang)|*.lang"

                .AddExtension = True
                .FilterIndex = 1
                .RestoreDirectory = True

                .InitialDirectory = LangFilePathStr

                FileSaveTime = Now

                'Showdialog.choose the file or not
                If .ShowDialog() = DialogResult.OK Then
                    ' On success, LngWriteBufTmp and PrmTypInfo now hold the file's contents,
                    ' ready for WriteLngToDevice.
                    If LanguagesLoadToLang(.FileName, LngWriteBufTmp) = True Then
                        TlStrp_ReadState.Text = languageDict.Item("LngReadFromFileOK")
                        rdFromFileOK = True
                    End If
                    Dim FileInfoVar As New FileInfo(.FileName)
                    LangFilePathStr = FileInfoVar.DirectoryName
                    My.Settings.CnfgPrmPath = LangFilePathStr
                End If

            End With

        Catch ex As Exception
            If False Then MessageBox.Show("ReadLngFromFile() --> " + Chr(13) + Chr(10) + ex.Message, "Rainbow Plus", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' These restores sit outside the Try, so they run even when the dialog or the load throws.
        Btn_RdFrmFile.Enabled = True
        Btn_RdFrmDev.Enabled = RdFrmDevBtnSts

        Btn_WrToDev.Enabled = WrToDevBtnSts

        Btn_WrToFile.Enabled = WrToFileBtnSts
        Btn_Scd_Evnt_Read.Enabled = SEReadBtnSts
        Btn_Scd_Evnt_Write.Enabled = SEWriteBtnSts
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
        Return rdFromFileOK

    End Function
    ''' <summary>
    ''' Writes LngWriteBufTmp to the device as eight pages of 2048 words. After each page it selects
    ''' a sector, waits, and polls CheckIAP_Status. DevLngIx advances only when the status bit for
    ''' that page is clear. Most of the form's menus, tabs and buttons are locked for the whole
    ''' transfer.
    ''' </summary>
    Private Sub WriteLngToDevice()

        Dim WrToDevBtnSts, RdFrmDevBtnSts, WrToFileBtnSts, RdFrmFlBtnSts, SERdBtnSts, SEWrBtnSts As Boolean

        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False

        WrToDevBtnSts = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False

        RdFrmDevBtnSts = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False

        WrToFileBtnSts = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False

        RdFrmFlBtnSts = Btn_RdFrmFile.Enabled
        Btn_RdFrmFile.Enabled = False

        SERdBtnSts = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False

        SEWrBtnSts = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False

        TbCntrl1_Main.Enabled = False
        TbCntrl_AllViewScd.Enabled = False

        FileToolStripMenuItem.Enabled = False
        ToolsToolStripMenuItem.Enabled = False
        LanguageToolStripMenuItem.Enabled = False
        HelpToolStripMenuItem.Enabled = False
        ReadLanguageToolStripMenuItem.Enabled = False
        WriteLngToFileToolStripMenuItem.Enabled = False
        AllConfgTbPgEnbDis(False)

        Dim PollState As Integer = 0
        ' DevLngIx is the page being sent, from 0 to 7. LngWrIx counts failed status checks across
        ' all pages and is never reset between pages.
        Dim DevLngIx, LngWrIx As Integer

        Dim i As Integer
        Dim j As Short
        Dim ErrInfo As Byte

        Try

            If ConnectStatus = True Then
                LngWrIx = 0
                DevLngIx = 0
                SetPrgrssBrVal(True, 64, 32, 17, 1)
                ' The loop ends either after all eight pages are confirmed or through one of the
                ' Exit While error paths.
                While DevLngIx < 8

                    For i = 0 To 2047

                        ' The source index stays within Short: the largest value is 2047 + 2048 *
                        ' 7 = 16383.
                        j = i + 2048 * DevLngIx
                        MBWrRegBuf(i) = LngWriteBufTmp(j)
                    Next i

                    ' Lets the UI process pending messages before each blocking page write.
                    Application.DoEvents()

                    SetMBVars(&HC00, 64, 32)

                    TlStrp_ReadState.Text = languageDict.Item("Processing") + "..."
                    ErrInfo = Glb_WriteMultiRegister()

                    ' A result of 0 falls to the Else branch below, so the Case 0 arm inside this
                    ' Select is never reached.
                    If ErrInfo > 0 Then
                        Select Case ErrInfo

                            Case 0 : MessageBox.Show(languageDict.Item("LngEditorMsg2"), "Rainbow Plus", MessageBoxButtons.OK)

                            ' After a good page write, the value 4 + DevLngIx is written to a
                            ' second register. The same value is then passed to CheckIAP_Status as
                            ' the sector to watch. For page 2 this value is 6.
                            Case 1 : MBRegisterDataVar = 4 + DevLngIx
                                SetMBVars(&H2006, 1, 1) 'set language num then no wait
                                ' If this write does not return 1, neither counter changes, and
                                ' the loop sends the same page again.
                                If Glb_WriteSingleRegister() = 1 Then
                                    TlStrp_ReadState.Text = languageDict.Item("LngEditorMsg3") + " : " + DevLngIx.ToString

                                    ' Gives the device time before polling: about MaxEventNum
                                    ' one-millisecond sleeps, with the UI kept responsive.
                                    Call GUI_Wait(MaxEventNum)

                                    ' Check here waiting for device finishing the IAP response. IAP_actionsector= sector+4;
                                    If CheckIAP_Status(DevLngIx + 4) = True Then
                                        TlStrp_ReadState.Text = languageDict.Item("LngEditorMsg4") + " :  " + DevLngIx.ToString
                                        DevLngIx += 1
                                        If DevLngIx = 8 Then TlStrp_ReadState.Text = languageDict.Item("LngWrToDevOK")
                                    Else
                                        ' A failed status check re-sends the same page, because
                                        ' DevLngIx is unchanged. The sixth failure in total, when
                                        ' LngWrIx reaches 6, abandons the upload.
                                        LngWrIx += 1
                                        If (LngWrIx > 5) Then
                                            TlStrp_ReadState.Text = languageDict.Item("LngEditorMsg5") + " " + LngWrIx.ToString + " " + languageDict.Item("LngEditorMsg6")
                                            Exit While

                                        End If

                                    End If
                                End If

                            Case 2 : TlStrp_ReadState.Text = languageDict.Item("LngEditorMsg7")

                                ' Adds the text from MBErrCode for the error code recorded after
                                ' the failed write.
                                MessageBox.Show(languageDict.Item("LngEditorMsg7") + " : " + MBErrCode(MBHandFunction.MBFuncErrCode), "Rainbow Plus", MessageBoxButtons.OK)
                                Exit While

                            Case 3 : TlStrp_ReadState.Text = languageDict.Item("LngEditorMsg8")
                                MessageBox.Show(languageDict.Item("LngEditorMsg8"), "Rainbow Plus", MessageBoxButtons.OK)
                                Exit While

                            Case 255 : TlStrp_ReadState.Text = languageDict.Item("LngEditorMsg9")
                                MessageBox.Show(languageDict.Item("LngEditorMsg9"), "Rainbow Plus", MessageBoxButtons.OK)
                                Exit While

                            Case Else : MessageBox.Show(languageDict.Item("LngEditorMsg2"), "Rainbow Plus", MessageBoxButtons.OK)
                                Exit While

                        End Select
                    Else
                        MessageBox.Show(languageDict.Item("LngEditorMsg2"), "Rainbow Plus", MessageBoxButtons.OK)
                        Exit While
                    End If

                End While
                ' Reached after any Exit While as well as after normal completion, so the progress
                ' bar is always cleared when no exception occurs.
                SetPrgrssBrVal(False, 64, 32, 1, 0)


            Else 'NOT Connected

                TlStrpLbl1_DataSts.Text = languageDict.Item("Pleasechecktheconnection!")

            End If

        Catch ex As Exception
            AllConfgTbPgEnbDis(True)
            If False Then MsgBox("WriteLngToDevice() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            SetPrgrssBrVal(False, 64, 32, 1, 0)
        End Try


        ' The menus are forced back to enabled rather than restored to their earlier state. The
        ' buttons get their saved states back.
        FileToolStripMenuItem.Enabled = True
        ToolsToolStripMenuItem.Enabled = True
        LanguageToolStripMenuItem.Enabled = True
        HelpToolStripMenuItem.Enabled = True
        ReadLanguageToolStripMenuItem.Enabled = True
        WriteLngToFileToolStripMenuItem.Enabled = True

        TbCntrl1_Main.Enabled = True
        AllConfgTbPgEnbDis(True)
        TbCntrl_AllViewScd.Enabled = True

        Btn_WrToDev.Enabled = WrToDevBtnSts

        Btn_RdFrmDev.Enabled = RdFrmDevBtnSts

        Btn_WrToFile.Enabled = WrToFileBtnSts

        Btn_RdFrmFile.Enabled = RdFrmFlBtnSts

        Btn_Scd_Evnt_Read.Enabled = SERdBtnSts
        Btn_Scd_Evnt_Write.Enabled = SEWrBtnSts

        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts

    End Sub

    ''' <summary>
    ''' Busy-waits in 1 ms sleeps, calling DoEvents each time so the form keeps repainting. The real
    ''' delay is at least ms milliseconds and is usually longer. Zero or a negative value returns at
    ''' once.
    ''' </summary>
    Private Sub GUI_Wait(ByVal ms As Integer)

        For i As Integer = 0 To ms - 1
            Thread.Sleep(1)
            Application.DoEvents()

        Next i

    End Sub

    ''' <summary>
    ''' Reads one register at IapSts and tests bit (Sector And 15) of it. Returns True only when the
    ''' read succeeds and that bit is clear. For Sector 6 the mask is 1 &lt;&lt; 6 = 64, so a status
    ''' of 64 or 65 returns False. A failed read also returns False, so the caller retries.
    ''' </summary>
    Private Function CheckIAP_Status(ByVal Sector As Integer) As Boolean
        Dim one As UInt16 = 1

        SetMBVars(IapSts, 1, 1)

        If Glb_ReadHoldingRegister() = 1 Then


            Dim readSts As UInt16 = MBRdRegBuf(0)
            If ((one << (Sector And &HF)) And readSts) > 0 Then
                Return False
            Else
                Return True
            End If


        Else
            Return False

        End If
    End Function


    ''' <summary>
    ''' Writes the .lang layout: three PrmTypInfo words, then 16384 data words, then a UInt32 sum of
    ''' all 16387 words. LanguagesLoadToLang expects exactly this layout. DataBuf must hold at least
    ''' 16384 words; a shorter buffer throws, and the function returns False after a message.
    ''' </summary>
    Public Function LanguagesSaveToLang(ByVal filename As String, ByRef DataBuf() As UInt16) As Boolean
        Dim LngFileStream As FileStream = Nothing
        Dim LngBW As BinaryWriter = Nothing
        ' An Integer cannot overflow here: 16387 words of at most 65535 each sum to under 1.08
        ' billion. The sum is never negative, so the UInt32 conversion cannot fail.
        Dim ByteSum As Integer 'unsigned int
        Dim i As Integer
        Try
            ' FileMode.Create truncates an existing file, so a failed save can leave a partial
            ' file behind.
            LngFileStream = New FileStream(filename, FileMode.Create, FileAccess.Write)
            LngBW = New BinaryWriter(LngFileStream)

            ByteSum = 0
            For i = 0 To 2
                ByteSum += PrmTypInfo(i)
                LngBW.Write(PrmTypInfo(i))
            Next

            For i = 0 To 2 * 8192 - 1

                ByteSum += DataBuf(i)
                LngBW.Write(DataBuf(i))
            Next
            LngBW.Write(Convert.ToUInt32(ByteSum And &HFFFFFFFF))
            LngBW.Close()
            LngFileStream.Close()

        Catch ex As Exception
            MsgBox(ex.Message(), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            Return False
        Finally
            ' These closes also run on the success path after the explicit Close calls. Closing an
            ' already closed writer or stream has no further effect.
            If LngBW IsNot Nothing Then LngBW.Close()
            If LngFileStream IsNot Nothing Then LngFileStream.Close()
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Loads a .lang file into PrmTypInfo and DataBuf, then checks the stored checksum against the
    ''' sum of the words it read. It returns True only when the length and checksum both match.
    ''' PrmTypInfo and DataBuf are overwritten before the checksum check, so a corrupt file still
    ''' replaces DataBuf's contents.
    ''' </summary>
    Public Function LanguagesLoadToLang(ByVal filename As String, ByRef DataBuf() As UInt16) As Boolean

        Dim IsRdOK As Boolean = False
        Dim LngFileStream As FileStream = Nothing
        Dim LngBR As BinaryReader
        Dim ByteSum As Integer 'uint
        Dim WordVar As UInt16
        Dim TempUInt32 As Integer
        Dim i As Integer
        Try
            LngFileStream = New FileStream(filename, FileMode.Open, FileAccess.Read)
            LngBR = New BinaryReader(LngFileStream)
            ByteSum = 0
            WordVar = 0
            TempUInt32 = 0

            ' The expected length is 6 header bytes, 32768 data bytes for 16384 words, and 4
            ' checksum bytes, for 32778 in total. Any other size is rejected before anything is
            ' read.
            If LngFileStream.Length = 32778 Then '16384 words + 6 byte vars + 4 byte checksum

                For i = 0 To 2
                    WordVar = LngBR.ReadUInt16
                    ByteSum += WordVar
                    PrmTypInfo(i) = WordVar
                Next

                For i = 0 To 2 * 8192 - 1

                    WordVar = LngBR.ReadUInt16
                    ByteSum += WordVar
                    DataBuf(i) = WordVar
                Next

                ' Uses the same sum as LanguagesSaveToLang. A file that saves and loads unchanged
                ' always passes this check.
                If LngBR.ReadUInt32 = Convert.ToUInt32(ByteSum And &HFFFFFFFF) Then
                    IsRdOK = True
                Else
                    IsRdOK = False
                    ' On a bad checksum, the header words are cleared, but DataBuf keeps the words
                    ' just read.
                    Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                    MsgBox(languageDict.Item("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
                End If

            Else
                IsRdOK = False

                Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                MsgBox(languageDict.Item("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            End If


            LngBR.Close()
            LngFileStream.Close()

        Catch ex As Exception
            ' Read errors, such as a missing or locked file, show the exception text, clear the
            ' header, and return False.
            MsgBox(ex.Message(), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
            Return False
            If LngFileStream IsNot Nothing Then LngFileStream.Close()
        End Try

        Return IsRdOK

    End Function
    ''' <summary>
    ''' Groups analog input selection indexes into three types: 0 for indexes 1, 2 and 13, 1 for 3,
    ''' 4, 7 to 12 and 14, and 2 for 5, 6 and 15. Any other index, including 0, gives -1, which
    ''' matches no group in CompareSender.
    ''' </summary>
    Public Function FindSelectAnalogInputType(ByVal index As Integer) As Integer
        Dim Result As Integer = -1
        Try
            Select Case index
                Case 1, 2, 13
                    '可能要求为：
                    '当芯片选择为：″00: Celsius(Pt100/3910E/10K NTC/15KNTC), 01: Fahrenheit (Pt100/3910E/10K NTC/15KNTC),12:Celsus(Pt1000), 13:Fahrenheit(Pt1000),″时，
                    '“many-to-one”显示为″温度(Pt100/Pt1000/3910E/10KNTC/15KNTC)配置″；
                    Result = 0
                Case 3, 4, 7, 8, 9, 10, 11, 12, 14
                    Result = 1
                Case 5, 6, 15
                    Result = 2
            End Select

        Catch ex As Exception
            If False Then MessageBox.Show("MainFrm_D500/FindSelectAnalogInputType() -->" + Chr(13) + Chr(10) + ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return Result
    End Function

    ''' <summary>
    ''' The picture follows the selected unit-function index, interpreted according to DeviceType.
    ''' </summary>
    Private Sub CmbBx_Cnfg_UntFnctntly_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbBx_Cnfg_UntFnctntly.SelectedIndexChanged
        Try
            ChangeUnitFunctPicture(DeviceType, CmbBx_Cnfg_UntFnctntly.SelectedIndex)
        Catch ex As Exception
            If False Then MessageBox.Show(ex.Message + Chr(13) + Chr(10) + "MainFrm_D500/CmbBx_Cnfg_UntFnctntly_SelectedIndexChanged()", MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub


    ''' <summary>
    ''' Device type 1 offers six choices and types 2 and 4 offer four. In each set, the last choice
    ''' clears the picture. Any other device type or index leaves the current image unchanged.
    ''' </summary>
    Private Sub ChangeUnitFunctPicture(ByVal devType As Integer, ByVal slctIndex As Integer)
        Try
            If devType = 1 Then

                Select Case slctIndex


                    Case 0 : PicBx_UntFunct.Image = My.Resources.amf
                    Case 1 : PicBx_UntFunct.Image = My.Resources.ats
                    Case 2 : PicBx_UntFunct.Image = My.Resources.remstart
                    Case 3 : PicBx_UntFunct.Image = My.Resources.synch
                    Case 4 : PicBx_UntFunct.Image = My.Resources.mainssynch
                    Case 5 : PicBx_UntFunct.Image = Nothing
                End Select


            ElseIf devType = 2 Or devType = 4 Then
                Select Case slctIndex
                    Case 0 : PicBx_UntFunct.Image = My.Resources.amf
                    Case 1 : PicBx_UntFunct.Image = My.Resources.ats
                    Case 2 : PicBx_UntFunct.Image = My.Resources.remstart
                    Case 3 : PicBx_UntFunct.Image = Nothing
                End Select
            End If
        Catch ex As Exception
            If False Then MessageBox.Show(ex.Message + Chr(13) + Chr(10) + "MainFrm_D200/ChangeUnitFunctPicture()", MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Returns the text of an XML sender entry whose key/value pairs match row idxOfSender of
    ''' sndOfTbl pair by pair, and whose group equals the group of the selected input type. It
    ''' returns "---" when nothing matches.
    ''' </summary>
    Private Function CompareSender(ByVal listXMLSender As List(Of Dictionary(Of Integer, Integer)), ByVal numOfSender As Integer,
                                   ByVal sndOfTbl(,,) As Int16, ByVal idxOfSender As Integer, ByVal slctCmbBxSndTypIdx As Integer,
                                   ByVal dictXMLSenderType As Dictionary(Of Integer, Integer), ByVal dictXMLSenderText As Dictionary(Of Integer, String)) As String
        Dim CmpTxt As String = "---"

        Try
            For nSender As Integer = 0 To listXMLSender.Count - 1

                ' Only entries with exactly numOfSender pairs are compared. For each one, sdrItem
                ' walks the pairs in the dictionary's enumeration order.
                If (listXMLSender(nSender).Count = numOfSender) Then
                    Dim sdrItem As Integer = 0
                    ' 3. Loop for dictXMLSender;
                    For Each UsrDefTextDic As KeyValuePair(Of Integer, Integer) In listXMLSender(nSender)


                        ' With numOfSender = 3, if the second pair's key or value differs from
                        ' sndOfTbl(idx, 1, 0) or (idx, 1, 1), this entry is dropped and the next
                        ' list entry is tried.
                        If (sndOfTbl(idxOfSender, sdrItem, 0) <> UsrDefTextDic.Key) Or (sndOfTbl(idxOfSender, sdrItem, 1) <> UsrDefTextDic.Value) Then
                            Exit For
                        End If

                        'if key = sndOfTbl(idxOfSender,item,0) AND value = sndOfTbl(idxOfSender,item,1)  then do nothing

                        sdrItem += 1
                        If (sdrItem = numOfSender) Then
                            ' The type and text dictionaries are looked up by list position. A
                            ' missing position throws, and the Catch turns that into "---".
                            If FindSelectAnalogInputType(slctCmbBxSndTypIdx) = dictXMLSenderType(nSender) Then
                                CmpTxt = dictXMLSenderText(nSender)
                                ' This exits only the pair loop, so later list entries are still
                                ' checked, and a later full match replaces CmpTxt.
                                Exit For
                            End If
                        End If
                    Next
                End If
            Next

        Catch ex As Exception
            If False Then MessageBox.Show(ex.Message + Chr(13) + Chr(10) + "MainFrm_D500/CompareSender()-->", MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            CmpTxt = "---"
        End Try

        Return CmpTxt


    End Function

    ''' <summary>
    ''' Checking or unchecking the box enables or disables the exercise group boxes together.
    ''' Changes made while AllEvntEnb is false are ignored.
    ''' </summary>
    Private Sub ChckBx_Cnfg_MdExrEnb_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChckBx_Cnfg_MdExrEnb.CheckedChanged
        If AllEvntEnb = True Then
            If ChckBx_Cnfg_MdExrEnb.Checked = True Then
                ExrcsPageGrpBxEnable(True)
            Else
                ExrcsPageGrpBxEnable(False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Period index 0 disables all seven weekday combo boxes. Any other period enables them.
    ''' </summary>
    Private Sub CmbBx_Cnfg_MdExrPrd_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Cnfg_MdExrPrd.SelectedIndexChanged
        If AllEvntEnb = True Then
            If CmbBx_Cnfg_MdExrPrd.SelectedIndex = 0 Then
                ExrcsWeekEnable(False)
            Else
                ExrcsWeekEnable(True)
            End If
        End If

    End Sub

    Private Sub ExrcsWeekEnable(ByVal Enbl As Boolean)
        CmbBx_Cnfg_MdExrWk1.Enabled = Enbl
        CmbBx_Cnfg_MdExrWk2.Enabled = Enbl
        CmbBx_Cnfg_MdExrWk3.Enabled = Enbl
        CmbBx_Cnfg_MdExrWk4.Enabled = Enbl
        CmbBx_Cnfg_MdExrWk5.Enabled = Enbl
        CmbBx_Cnfg_MdExrWk6.Enabled = Enbl
        CmbBx_Cnfg_MdExrWk7.Enabled = Enbl
    End Sub
    ''' <summary>
    ''' Checks all 24 hourly items for Monday. The list must have at least 24 items, because
    ''' SetItemChecked throws for an index beyond the last item, and there is no Catch here.
    ''' </summary>
    Private Sub Btn_Schdl_MonAllOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_MonAllOn.Click

        If AllEvntEnb = True Then
            For i As Integer = 0 To 23
                ChckdLBx_Cnfg_WklySch_Mon.SetItemChecked(i, True)
            Next i
        End If
    End Sub

    ''' <summary>
    ''' Clears Monday's 24 hourly items, under the same AllEvntEnb guard and 24-item requirement.
    ''' </summary>
    Private Sub Btn_Schdl_MonAllOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_MonAllOff.Click

        If AllEvntEnb = True Then
            For i As Integer = 0 To 23
                ChckdLBx_Cnfg_WklySch_Mon.SetItemChecked(i, False)
            Next i
        End If

    End Sub

    ''' <summary>
    ''' Same as the Monday handler, applied to Tuesday's list.
    ''' </summary>
    Private Sub Btn_Schdl_TueAllOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_TueAllOn.Click
        If AllEvntEnb = True Then
            For i As Integer = 0 To 23
                ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked(i, True)
            Next i
        End If
    End Sub

End Class

End Namespace
