' Moves language data between a connected device and .lang files, and also holds several
' configuration-page handlers of the same form. GetAllLanguage reads eight 2048-word pages from
' the device into LngReadBufTmp, and WriteLngToFile saves that buffer through LanguagesSaveToLang.
' UploadLanguage loads a file into LngWriteBufTmp through LanguagesLoadToLang and, only if that
' succeeds, WriteLngToDevice writes the pages back one at a time, checking a status bit after each
' page. While scan mode is active and connected, the menu handlers only set RequestType,
' RequestPending and FastRqstRspns instead of running the transfer. During each transfer the
' affected buttons and menus are disabled; their earlier Enabled states are kept in locals plus
' the shared field BtMdTlStrpMnItmSts, and are restored afterwards.
Imports System.IO
Imports System.Threading

Namespace D9001D
Partial Public Class MainFrm_D101
    Inherits System.Windows.Forms.Form

    Private Sub LanguageToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles LanguageToolStripMenuItem.Click

        Dim LangSelect As New LanguageForm
        ' ShowDialog is modal, so this handler returns only after the language form is closed.
        LangSelect.ShowDialog()

    End Sub

    Private Sub WriteLngToFileToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles WriteLngToFileToolStripMenuItem.Click

        ' Scan mode and a live connection turn the save into queued request 15 rather than a
        ' direct call. Otherwise LngReadBufTmp is written to a file as it stands, whether or not a
        ' device read has filled it.
        If ScanModeActive And ConnectStatus Then

            RequestType = 15
            RequestPending = True   'request read settings 
            FastRqstRspns = True
        Else
            WriteLngToFile()
        End If

    End Sub


    Private Sub ReadLanguageToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ReadLanguageToolStripMenuItem.Click

        ' Nothing happens while AllEvntEnb is False. Otherwise the device read is queued as
        ' request 14 and is not started from this handler.
        If AllEvntEnb Then
            RequestType = 14
            RequestPending = True   'request read settings 
            FastRqstRspns = True
        End If


    End Sub

    Private Sub LngReadFromDevice()

        ' LngReadFromDevice is only a named entry point for GetAllLanguage.
        GetAllLanguage()

    End Sub

    ''' <summary>
    ''' For each page 0 to 7, the page number is selected on the device, the page is read back, and
    ''' its words are copied into LngReadBufTmp. The first failed select or read ends the whole read
    ''' with a fail status. Pages copied before the failure stay in the buffer, and later pages keep
    ''' whatever they held before.
    ''' </summary>
    Private Sub GetAllLanguage()
        Dim ReadLangErr As Byte = 0
        Dim LangBuffIdx As Int32 = 0
        Dim SelLangPage As Byte = 0

        Try
            SelLangPage = 0
            LangBuffIdx = 0

            Call SetPrgrssBrVal(True, 64, 32, 17, 0)
            TlStrp_ReadState.Text = "Language Read Started"


            '=========================================  Get Language at device 
            For SelLangPage = 0 To 7

                ' SelectLngPage returns 1 only when the page-select register write succeeded. Any
                ' other value, including the 0 returned on an exception, takes the fail branch
                ' below.
                ReadLangErr = SelectLngPage(SelLangPage)

                ' The pause sits between selecting the page and reading it back, so the read
                ' follows the completed selection.
                Call Delay100ms(2)


                '=================================================   READ BACK  =======================================================
                If ReadLangErr = 1 Then

                    SetMBVars(3072, 64, 32)
                    ReadLangErr = Glb_ReadHoldingRegister()


                    If ReadLangErr = 1 Then
                        ' The number of words copied comes from MBRdRegBufIx, as set by the last
                        ' read. Each page's slot starts at SelLangPage * 2048, so page 3 begins at
                        ' index 6144 and page 7 at 14336. Together the slots cover the 16384 words
                        ' that LanguagesSaveToLang writes.
                        For LangBuffIdx = 0 To (MBRdRegBufIx - 1)
                            LngReadBufTmp(SelLangPage * 2048 + LangBuffIdx) = MBRdRegBuf(LangBuffIdx)
                        Next
                    Else
                        ' The same cleanup runs for both failure branches: Btn_Scd_Evnt_Read is
                        ' re-enabled, the progress bar is reset and a fail status is shown.
                        Btn_Scd_Evnt_Read.Enabled = True

                        Call SetPrgrssBrVal(False, 64, 32, 1, 0)
                        TlStrp_ReadState.Text = "Language Read Fail"
                        Exit Sub
                    End If
                Else
                    Btn_Scd_Evnt_Read.Enabled = True
                    Call SetPrgrssBrVal(False, 64, 32, 1, 0)
                    TlStrp_ReadState.Text = "Language Read Fail"

                    Exit Sub
                End If
            Next

            Call SetPrgrssBrVal(False, 64, 32, 1, 0)
            TlStrp_ReadState.Text = "Language Read Finished"

            ' The short sleep plus DoEvents lets pending window messages, such as the status-text
            ' repaint, be processed before returning.
            System.Threading.Thread.Sleep(20)
            Application.DoEvents()
        Catch ex As Exception

            ' An exception only resets the progress bar, so the status text still reads "Language
            ' Read Started".
            Call SetPrgrssBrVal(False, 64, 32, 1, 0)

        End Try
    End Sub

    '========================================================================================
    '   Write Language to File 
    '========================================================================================
    Private Sub WriteLngToFile()
        ' The previous Enabled state of the mode menu item and six buttons is recorded before each
        ' is disabled, and is written back after the dialog. An exception jumps to the empty Catch
        ' and skips those restore lines, so the controls then stay disabled.
        Dim TstNFO As System.IO.FileInfo

        Dim Btn_WrToDevEnbSts As Boolean
        Dim Btn_RdFrmDevEnbSts As Boolean
        Dim Btn_RdFrmFileEnbSts As Boolean
        Dim Btn_WrToFileEnbSts As Boolean

        Dim Btn_Scd_Evnt_Read_Sts As Boolean
        Dim Btn_Scd_Evnt_Write_Sts As Boolean

        Try

            ' This state is kept in a form-level field rather than a local. ReadLngFromFile and
            ' WriteLngToDevice write the same field.
            BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
            BtMdTlStrpMnItm.Enabled = False

            Btn_WrToDevEnbSts = Btn_WrToDev.Enabled
            Btn_WrToDev.Enabled = False

            Btn_RdFrmDevEnbSts = Btn_RdFrmDev.Enabled
            Btn_RdFrmDev.Enabled = False

            Btn_WrToFileEnbSts = Btn_WrToFile.Enabled
            Btn_WrToFile.Enabled = False

            Btn_RdFrmFileEnbSts = Btn_RdFrmFile.Enabled
            Btn_RdFrmFile.Enabled = False

            Btn_Scd_Evnt_Read_Sts = Btn_Scd_Evnt_Read.Enabled
            Btn_Scd_Evnt_Read.Enabled = False

            Btn_Scd_Evnt_Write_Sts = Btn_Scd_Evnt_Write.Enabled
            Btn_Scd_Evnt_Write.Enabled = False

            Dim SaveLngFileDialog = New SaveFileDialog

            With SaveLngFileDialog
                .Title = "Language Save To File"
                .AddExtension = True
                .Filter = "Parameters File (*.lang)|*.lang"
                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory = LangFilePathStr

                FileSaveTime = Now
                ' The default name is built from PrmTypInfo(0) as four hex digits, the slave
                ' address as three digits, and a ddMMyy_HHmmss stamp. For example, PrmTypInfo(0) =
                ' 255 and address 7 give "Language2_00FF_ID007_" followed by the stamp.
                .FileName = "Language2_" & PrmTypInfo(0).ToString("X4") & "_ID" & String.Format("{0:000}", MBSlvAddrVar) & "_" & String.Format("{0:ddMMyy}_{1:HHmmss}", FileSaveTime, FileSaveTime)

                If .ShowDialog = DialogResult.OK Then
                    Dim LangSaveFlag As Boolean
                    LangSaveFlag = LanguagesSaveToLang(.FileName, LngReadBufTmp)
                    ' The success message appears only when the save returns True. On failure,
                    ' LanguagesSaveToLang has already shown the exception text itself.
                    If LangSaveFlag Then MsgBox(languageDict("WriteOK"), MsgBoxStyle.Information, "Language Save To File")

                    ' The chosen folder is remembered even when the save failed. It goes into
                    ' LangFilePathStr, which later dialogs use as their start folder, and into
                    ' My.Settings.CnfgPrmPath.
                    TstNFO = New FileInfo(.FileName)
                    LangFilePathStr = TstNFO.DirectoryName
                    My.Settings.CnfgPrmPath = LangFilePathStr
                End If
            End With

            SaveLngFileDialog = Nothing

            Call SetWrRegBufChckSum(False)

            Btn_WrToDev.Enabled = Btn_WrToDevEnbSts
            Btn_RdFrmDev.Enabled = Btn_RdFrmDevEnbSts
            Btn_RdFrmFile.Enabled = Btn_RdFrmFileEnbSts
            Btn_WrToFile.Enabled = Btn_WrToFileEnbSts

            Btn_Scd_Evnt_Read.Enabled = Btn_Scd_Evnt_Read_Sts
            Btn_Scd_Evnt_Write.Enabled = Btn_Scd_Evnt_Write_Sts

            BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts

        Catch ex As Exception
        End Try


    End Sub

    ''' <summary>
    ''' Selects which 2048-word language page the device exposes by writing PageNum to the single
    ''' register 8218. The result of Glb_WriteSingleRegister is passed through unchanged. Callers
    ''' treat 1 as success, and an exception returns 0 so that it also counts as a failure.
    ''' </summary>
    Function SelectLngPage(ByVal PageNum As Byte) As Byte

        Dim LngPageSlct As Byte

        Try
            LngPageSlct = 0

            Call SetMBVars(8218, 1, 1)
            MBRegisterDataVar = PageNum
            LngPageSlct = Glb_WriteSingleRegister()
            Return LngPageSlct

        Catch ex As Exception
            Return 0
        End Try
    End Function

    Private Sub UploadLanguageToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles UploadLanguageToolStripMenuItem.Click
        ' This mirrors the save handler: scan mode with a live connection queues request 16, and
        ' otherwise the file-to-device upload runs immediately.
        If ScanModeActive And ConnectStatus Then

            RequestType = 16
            RequestPending = True   'request read settings 
            FastRqstRspns = True
        Else
            UploadLanguage()
        End If
    End Sub

    Private Sub UploadLanguage()
        Dim ReadFromFileOK As Boolean = False
        ' The False passed in only seeds ReadLngFromFile's result. WriteLngToDevice runs only when
        ' a file was chosen and both its length and its checksum matched.
        ReadFromFileOK = ReadLngFromFile(ReadFromFileOK)
        If ReadFromFileOK Then WriteLngToDevice()
    End Sub

    ''' <summary>
    ''' The function returns rdFromFileOK, which is True only when LanguagesLoadToLang accepted the
    ''' file. Cancelling the dialog or rejecting the file returns the caller's initial value.
    ''' LngWriteBufTmp is filled as the file is read, before the checksum test, so a file that fails
    ''' only the checksum still overwrites it.
    ''' </summary>
    Private Function ReadLngFromFile(ByVal rdFromFileOK As Boolean) As Boolean


        Dim Btn_RdFrmDevEnbSts As Boolean
        Dim Btn_WrToDevEnbSts As Boolean
        Dim Btn_WrToFileEnbSts As Boolean
        Dim Btn_Scd_Evnt_Read_Sts As Boolean
        Dim Btn_Scd_Evnt_Write_Sts As Boolean

        ' Btn_RdFrmFile is not saved first; it is forced back to True at the end, whatever state
        ' it had before.
        Btn_RdFrmFile.Enabled = False

        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False

        Btn_RdFrmDevEnbSts = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False

        Btn_WrToDevEnbSts = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False

        Btn_WrToFileEnbSts = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False

        Btn_Scd_Evnt_Read_Sts = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False

        Btn_Scd_Evnt_Write_Sts = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False


        Try

            Dim LoadLngFileDialog = New OpenFileDialog

            With LoadLngFileDialog
                .Title = languageDict("ParametersLoadFromFile")
                .Filter = "Language File (*.lang)|*.lang"
                .AddExtension = True
                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory = LangFilePathStr
                FileSaveTime = Now

                If .ShowDialog = DialogResult.OK Then
                    Dim LangReadFlag As Boolean

                    ' PrmTypInfo is also replaced by the file header here, and it is cleared if
                    ' the file is rejected.
                    LangReadFlag = LanguagesLoadToLang(.FileName, LngWriteBufTmp)

                    If LangReadFlag Then
                        TlStrp_ReadState.Text = languageDict("LngReadFromFileOK")
                        rdFromFileOK = True
                    End If

                    ' As with saving, the folder is remembered even if the file was rejected.
                    Dim TstNFO As New System.IO.FileInfo(.FileName)
                    LangFilePathStr = TstNFO.DirectoryName
                    My.Settings.CnfgPrmPath = LangFilePathStr
                End If
            End With

            LoadLngFileDialog = Nothing


        Catch ex As Exception
        End Try

        Btn_RdFrmFile.Enabled = True

        Btn_RdFrmDev.Enabled = Btn_RdFrmDevEnbSts
        Btn_WrToDev.Enabled = Btn_WrToDevEnbSts
        Btn_WrToFile.Enabled = Btn_WrToFileEnbSts
        Btn_Scd_Evnt_Read.Enabled = Btn_Scd_Evnt_Read_Sts
        Btn_Scd_Evnt_Write.Enabled = Btn_Scd_Evnt_Write_Sts
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts

        Return rdFromFileOK
    End Function

    ''' <summary>
    ''' Writes LngWriteBufTmp to the device one 2048-word page at a time, with most of the UI
    ''' disabled. A page advances only after three steps succeed: the multi-register write returns
    ''' 1, a single write of 4 + page to register 8198 returns 1, and CheckIAP_Status finds that
    ''' page's bit clear. Otherwise the same page is retried, within a failure budget shared across
    ''' all pages.
    ''' </summary>
    Private Sub WriteLngToDevice()

        Dim FailCnt As Int32 = 0
        Dim WrLngFailCnt As Int32 = 0
        Dim WrLngPageNum As Int32
        Dim WrWrtErr As Byte
        Dim WriteLangIdx As Int32

        ' The largest index formed is 2047 + 2048 * 7 = 16383, which fits in Int16.
        Dim WrLngBufNumPrblm As Int16 = 0


        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False


        Dim Btn_RdFrmDevEnbSts As Boolean
        Dim Btn_WrToDevEnbSts As Boolean
        Dim Btn_WrToFileEnbSts As Boolean
        Dim Btn_RdFrmFileEnbSts As Boolean

        Dim Btn_Scd_Evnt_Read_Sts As Boolean
        Dim Btn_Scd_Evnt_Write_Sts As Boolean

        Btn_WrToDevEnbSts = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False

        Btn_RdFrmDevEnbSts = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False

        Btn_WrToFileEnbSts = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False

        Btn_RdFrmFileEnbSts = Btn_RdFrmFile.Enabled
        Btn_RdFrmFile.Enabled = False

        Btn_Scd_Evnt_Read_Sts = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False

        Btn_Scd_Evnt_Write_Sts = Btn_Scd_Evnt_Write.Enabled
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


        Try

            If (ConnectStatus = True) Then

                FailCnt = 0
                WrLngPageNum = 0

                ' The final argument is 1 here, while the read path starts the progress bar with
                ' 0.
                Call SetPrgrssBrVal(True, 64, 32, 17, 1)

                ' WrLngPageNum grows only on a confirmed page, so the Do loop ends either after
                ' page 7 is confirmed or through an Exit Do.
                Do While (WrLngPageNum < 8)
                    For WriteLangIdx = 0 To 2047
                        ' Page 2, index 5 maps to 5 + 4096 = 4101 in LngWriteBufTmp.
                        WrLngBufNumPrblm = WriteLangIdx + (2048 * WrLngPageNum)
                        MBWrRegBuf(WriteLangIdx) = LngWriteBufTmp(WrLngBufNumPrblm)
                    Next


                    ' DoEvents lets the window process messages between pages, since the whole
                    ' upload runs on the UI thread.
                    Application.DoEvents()

                    SetMBVars(3072, 64, 32)
                    TlStrp_ReadState.Text = languageDict("Processing") & "..."
                    WrWrtErr = Glb_WriteMultiRegister()

                    ' A return of 0 from the multi-register write skips the Select and counts as
                    ' one failure in the Else branch below.
                    If (WrWrtErr) > 0 Then

                        Select Case WrWrtErr
                            Case 0
                                MessageBox.Show(languageDict("LngEditorMsg2"), "Rainbow Plus", MessageBoxButtons.OK)

                            Case 1

                                ' The value written encodes the page: page 0 sends 4 and page 7
                                ' sends 11. CheckIAP_Status is then given the same number to pick
                                ' the bit to test.
                                MBRegisterDataVar = (4 + WrLngPageNum)
                                SetMBVars(8198, 1, 1)

                                If (Glb_WriteSingleRegister() = 1) Then
                                    TlStrp_ReadState.Text = languageDict("LngEditorMsg3") & " : " & WrLngPageNum.ToString

                                    ' GUI_Wait makes roughly MaxEventNum one-millisecond sleeps
                                    ' while pumping messages, and this wait comes before the
                                    ' status is polled.
                                    Call GUI_Wait(MaxEventNum)

                                    If (CheckIAP_Status(WrLngPageNum + 4)) Then
                                        TlStrp_ReadState.Text = languageDict("LngEditorMsg4") & " :  " & WrLngPageNum.ToString

                                        WrLngPageNum = WrLngPageNum + 1

                                        ' After page 7 is confirmed, WrLngPageNum becomes 8, the
                                        ' success text is shown and the loop condition ends the
                                        ' loop.
                                        If (WrLngPageNum = 8) Then
                                            TlStrp_ReadState.Text = languageDict("LngWrToDevOK")
                                        End If

                                    Else
                                        ' FailCnt is never reset per page, so six failed writes or
                                        ' status checks spread over all pages end the whole upload.
                                        FailCnt = FailCnt + 1

                                        If (FailCnt > 5) Then
                                            TlStrp_ReadState.Text = languageDict("LngEditorMsg5") & " " & FailCnt.ToString & " " & languageDict("LngEditorMsg6")
                                            Exit Do
                                        End If
                                    End If
                                Else
                                    ' A failed write to register 8198 uses the same shared
                                    ' counter, and the same page is tried again on the next pass.
                                    FailCnt = FailCnt + 1

                                    If (FailCnt > 5) Then
                                        TlStrp_ReadState.Text = languageDict("LngEditorMsg5") & " " & FailCnt.ToString & " " & languageDict("LngEditorMsg6")
                                        Exit Do
                                    End If
                                End If

                            ' Return codes 2, 3 and 255 abort the upload at once with a message
                            ' box, with no retry. Code 2 also shows the Modbus error text for
                            ' MBFuncErrCode.
                            Case 2
                                TlStrp_ReadState.Text = languageDict("LngEditorMsg7")
                                MessageBox.Show(languageDict("LngEditorMsg7") & " : " & MBErrCode(MBHandFunction.MBFuncErrCode), "Rainbow Plus", MessageBoxButtons.OK)
                                Exit Do

                            Case 3
                                TlStrp_ReadState.Text = languageDict("LngEditorMsg8")

                                MessageBox.Show(languageDict("LngEditorMsg8"), "Rainbow Plus", MessageBoxButtons.OK)
                                Exit Do

                            Case 255
                                TlStrp_ReadState.Text = languageDict("LngEditorMsg9")
                                MessageBox.Show(languageDict("LngEditorMsg9"), "Rainbow Plus", MessageBoxButtons.OK)
                                Exit Do
                            Case Else
                                ' Any other return code counts as an ordinary failure and the page
                                ' is retried.
                                FailCnt = FailCnt + 1
                                If (FailCnt > 5) Then
                                    TlStrp_ReadState.Text = languageDict("LngEditorMsg5") & " " & FailCnt.ToString & " " & languageDict("LngEditorMsg6")
                                    Exit Do
                                End If
                        End Select
                    Else
                        FailCnt = FailCnt + 1

                        If (FailCnt > 5) Then
                            TlStrp_ReadState.Text = languageDict("LngEditorMsg5") & " " & FailCnt.ToString & " " & languageDict("LngEditorMsg6")
                            Exit Do
                        End If
                    End If
                Loop

                ' The progress bar is reset however the loop ended: all pages done, too many
                ' failures, or an abort.
                Call SetPrgrssBrVal(False, 64, 32, 1, 0)
            Else
                ' Without a connection nothing is written. Only the data status label changes, and
                ' the common restore below still runs.
                TlStrpLbl1_DataSts.Text = languageDict("Pleasechecktheconnection!")
            End If

        Catch ex As Exception
            ' The Catch re-enables the configuration pages and resets the progress bar. Execution
            ' then continues into the common restore code after the Try.
            AllConfgTbPgEnbDis(True)

            Call SetPrgrssBrVal(False, 64, 32, 1, 0)

        End Try

        ' The menus and tab controls are forced to enabled rather than restored to their earlier
        ' states. Only the buttons and the mode menu item get their saved states back.
        FileToolStripMenuItem.Enabled = True
        ToolsToolStripMenuItem.Enabled = True
        LanguageToolStripMenuItem.Enabled = True
        HelpToolStripMenuItem.Enabled = True

        ReadLanguageToolStripMenuItem.Enabled = True
        WriteLngToFileToolStripMenuItem.Enabled = True


        TbCntrl1_Main.Enabled = True
        AllConfgTbPgEnbDis(True)
        TbCntrl_AllViewScd.Enabled = True


        Btn_WrToDev.Enabled = Btn_WrToDevEnbSts
        Btn_RdFrmDev.Enabled = Btn_RdFrmDevEnbSts
        Btn_WrToFile.Enabled = Btn_WrToFileEnbSts
        Btn_RdFrmFile.Enabled = Btn_RdFrmFileEnbSts

        Btn_Scd_Evnt_Read.Enabled = Btn_Scd_Evnt_Read_Sts
        Btn_Scd_Evnt_Write.Enabled = Btn_Scd_Evnt_Write_Sts


        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts


    End Sub

    ''' <summary>
    ''' Waits for at least ms milliseconds, one Sleep(1) plus DoEvents per step, so the UI stays
    ''' responsive. Each sleep can last longer than 1 ms, so the real wait is usually longer. An ms
    ''' of 0 or less returns at once.
    ''' </summary>
    Private Sub GUI_Wait(ByVal ms As Integer)
        For I As Integer = 0 To ms - 1
            Thread.Sleep(1)
            Application.DoEvents()
        Next
    End Sub

    ''' <summary>
    ''' Reads the IAP status registers and tests bit (Sector And &amp;HF) of the first word. A set
    ''' bit, or a failed read, gives False; a clear bit gives True. For example, Sector 5 uses mask
    ''' 1 &lt;&lt; 5 = 32, so a status of &amp;H20 returns False and 0 returns True.
    ''' </summary>
    Private Function CheckIAP_Status(ByVal Sector As Integer) As Boolean


        Dim ChckCnt As Int32 = 1
        Dim IAP_Status_bf As UInt16

        Call SetMBVars(IAP_StatusAddr, IAP_StatusRdNum, IAP_StatusRdNum)

        If (Glb_ReadHoldingRegister() = 1) Then


            IAP_Status_bf = MBRdRegBuf(0)

            ' In VB, << binds tighter than And, so this is ((1 << bit) And status) > 0. Only
            ' sectors 0 to 15 map to distinct bits, because higher values wrap through the &HF
            ' mask.
            If (ChckCnt << (Sector And &HF) And IAP_Status_bf) > 0 Then
                Return False
            Else
                Return True

            End If

        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Writes the header as three PrmTypInfo entries, then 16384 UInt16 words from DataBuf, then a
    ''' UInt32 plain sum of all those values. BinaryWriter writes them little-endian.
    ''' LanguagesLoadToLang expects 6 + 32768 + 4 = 32778 bytes, so the two match only when
    ''' PrmTypInfo entries are written as 2-byte values. A DataBuf shorter than 16384 throws, and
    ''' the method then reports the error and returns False.
    ''' </summary>
    Public Function LanguagesSaveToLang(ByVal filename As String, ByRef DataBuf() As UInt16) As Boolean
        Dim VarSum As Int32
        Dim VarIndx As Integer
        Dim CRCSum As UInt32
        Dim bf As BinaryWriter
        Dim fs As FileStream = Nothing

        Try

            fs = New FileStream(filename, FileMode.Create, FileAccess.Write)
            bf = New BinaryWriter(fs)

            VarSum = 0
            '' Info Save First , Second, Third 
            For VarIndx = 0 To 2
                VarSum = VarSum + (PrmTypInfo(VarIndx))
                bf.Write(PrmTypInfo(VarIndx))
            Next


            For VarIndx = 0 To 16383

                VarSum = VarSum + CInt(DataBuf(VarIndx))
                bf.Write(DataBuf(VarIndx))
            Next

            ' The sum cannot overflow Int32: at most 16387 * 65535 = 1,073,922,045. &HFFFFFFFF is
            ' Integer -1 in VB, so the And leaves the non-negative sum unchanged before it is
            ' converted to UInt32.
            CRCSum = Convert.ToUInt32(VarSum And &HFFFFFFFF)

            bf.Write(CRCSum)

            bf.Close()
            fs.Close()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            ' Only the stream is closed on failure. The file may be left partly written, since
            ' FileMode.Create had already truncated or created it.
            If fs IsNot Nothing Then
                Try
                    fs.Close()
                Catch
                End Try
            End If
            Return False

        End Try
        Return True
    End Function

    ''' <summary>
    ''' Accepts only a file of exactly 32778 bytes. It reads the three header words into PrmTypInfo
    ''' and 16384 words into DataBuf before comparing the stored UInt32 against the recomputed sum.
    ''' A wrong length, a sum mismatch or an exception clears PrmTypInfo and returns False. On a sum
    ''' mismatch, DataBuf already holds the file's words.
    ''' </summary>
    Public Function LanguagesLoadToLang(ByVal filename As String, ByRef DataBuf() As UInt16) As Boolean

        Dim RdVarIndxFinal As Int32
        Dim RdVarIndx As Int32
        Dim RdVarSum As Int32
        Dim RdCRCSum As UInt32
        Dim ChckSumOK As Boolean = False
        Dim bf As BinaryReader

        Dim RdVal As UInt16
        Dim fs As FileStream = Nothing

        Try

            fs = New FileStream(filename, FileMode.Open, FileAccess.Read)
            bf = New BinaryReader(fs)


            RdVarSum = 0
            RdVal = 0
            RdVarIndxFinal = 0

            If fs.Length = 32778 Then

                For RdVarIndx = 0 To 2
                    RdVal = bf.ReadUInt16
                    RdVarSum = RdVarSum + RdVal
                    PrmTypInfo(RdVarIndx) = RdVal

                Next

                For RdVarIndx = 0 To 16383

                    RdVal = bf.ReadUInt16
                    ' This sum uses the same method as the save, so the two totals agree for an
                    ' unchanged file.
                    RdVarSum = RdVarSum + CInt(RdVal)
                    DataBuf(RdVarIndx) = RdVal
                Next

                RdCRCSum = bf.ReadUInt32

                If RdCRCSum = (Convert.ToUInt32(RdVarSum And &HFFFFFFFF)) Then
                    ChckSumOK = True
                Else
                    ChckSumOK = False
                    Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                    MsgBox(languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)


                End If
            Else
                ChckSumOK = False
                Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                MsgBox(languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            End If

            bf.Close()
            fs.Close()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
            Return False
            If fs IsNot Nothing Then fs.Close()
        End Try
        Return ChckSumOK
    End Function

    ''' <summary>
    ''' Maps a sender-type combo index to an analog input class. Indices 1, 2 and 13 give 0; 3, 4, 7
    ''' to 12 and 14 give 1; 5, 6 and 15 give 2. Any other index, including 0, gives -1, which
    ''' matches no class compared against it.
    ''' </summary>
    Public Function FindSelectAnalogInputType(ByVal index As Integer) As Integer

        Dim AnlgInpTyp As Integer = -1

        Try
            Select Case index

                Case 1, 2, 13
                    AnlgInpTyp = 0
                Case 3, 4, 7, 8, 9, 10, 11, 12, 14
                    AnlgInpTyp = 1
                Case 5, 6, 15
                    AnlgInpTyp = 2

            End Select

        Catch ex As Exception
        End Try

        Return AnlgInpTyp

    End Function

    Private Sub CmbBx_Cnfg_UntFnctntly_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CmbBx_Cnfg_UntFnctntly.SelectedIndexChanged
        Try

            ' The picture follows the current DeviceType together with the newly selected function
            ' index.
            Call ChangeUnitFunctPicture(DeviceType, CmbBx_Cnfg_UntFnctntly.SelectedIndex)

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Device type 1 has six choices and types 2 and 4 have four; in each, the last index clears
    ''' the picture. Any other device type, or an index outside these lists, leaves the current
    ''' image unchanged.
    ''' </summary>
    Private Sub ChangeUnitFunctPicture(ByVal devType As Int32, ByVal slctIndex As Int32)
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
            ElseIf (devType = 2) Or (devType = 4) Then
                Select Case slctIndex
                    Case 0 : PicBx_UntFunct.Image = My.Resources.amf
                    Case 1 : PicBx_UntFunct.Image = My.Resources.ats
                    Case 2 : PicBx_UntFunct.Image = My.Resources.remstart
                    Case 3 : PicBx_UntFunct.Image = Nothing
                End Select
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Looks through listXMLSender for a table with exactly numOfSender entries whose key/value
    ''' pairs, taken in enumeration order, equal sndOfTbl(idxOfSender, k, 0) and
    ''' sndOfTbl(idxOfSender, k, 1) for k = 0 upward. A match also needs dictXMLSenderType(iSender)
    ''' to equal FindSelectAnalogInputType of the selected type index. The matching entry's text is
    ''' returned; "---" is returned when none matches, when numOfSender is 0, or on any exception
    ''' such as a missing key.
    ''' </summary>
    Private Function CompareSender(ByVal listXMLSender As List(Of Dictionary(Of Integer, Integer)), ByVal numOfSender As Integer, ByVal sndOfTbl(,,) As Short, ByVal idxOfSender As Integer, ByVal slctCmbBxSndTypIdx As Integer, ByVal dictXMLSenderType As Dictionary(Of Integer, Integer), ByVal dictXMLSenderText As Dictionary(Of Integer, String)) As String
        Dim compSenderText As String = "---"

        Try
            For iSender As Integer = 0 To (listXMLSender.Count - 1)
                If listXMLSender.Item(iSender).Count = numOfSender Then
                    Dim kv_ix As Integer = 0
                    For Each item As KeyValuePair(Of Integer, Integer) In listXMLSender.Item(iSender)
                        If (item.Key = sndOfTbl(idxOfSender, kv_ix, 0)) And (item.Value = sndOfTbl(idxOfSender, kv_ix, 1)) Then
                            kv_ix = kv_ix + 1
                            If kv_ix = numOfSender Then
                                Dim selectSendTypeEnum As Integer = FindSelectAnalogInputType(slctCmbBxSndTypIdx)
                                If selectSendTypeEnum = dictXMLSenderType.Item(iSender) Then
                                    compSenderText = dictXMLSenderText.Item(iSender)
                                    ' This exits only the inner For Each. The outer loop keeps
                                    ' scanning, so when several tables match, the last one's text
                                    ' is returned.
                                    Exit For
                                End If
                            End If
                        Else
                            ' The first pair that differs rejects this table, and the next table
                            ' is tried.
                            Exit For
                        End If
                    Next
                End If
            Next

        Catch ex As Exception
            compSenderText = "---"
        End Try
        Return compSenderText
    End Function

    '============================================================
    '   ENABLE/DISABLE Exercise Mode Configuration 
    '
    '       on GroupBox and CheckBox  
    '============================================================
    Private Sub ChckBx_Cnfg_MdExrEnb_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ChckBx_Cnfg_MdExrEnb.CheckedChanged
        ' While AllEvntEnb is False, such as during programmatic loading, checking the box does
        ' not change the exercise group boxes.
        If AllEvntEnb Then

            If ChckBx_Cnfg_MdExrEnb.Checked = True Then
                ExrcsPageGrpBxEnable(True)
            Else
                ExrcsPageGrpBxEnable(False)
            End If
        End If
    End Sub

    '============================================================
    '   ENABLE/DISABLE Exercise week ComboBox Period
    '============================================================
    Private Sub CmbBx_Cnfg_MdExrPrd_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CmbBx_Cnfg_MdExrPrd.SelectedIndexChanged
        If AllEvntEnb Then
            ' Index 0 of the period combo disables all seven exercise week combo boxes, and any
            ' other index enables them. Nothing changes while AllEvntEnb is False.
            If CmbBx_Cnfg_MdExrPrd.SelectedIndex = 0 Then
                ExrcsWeekEnable(False)
            Else
                ExrcsWeekEnable(True)
            End If
        End If
    End Sub

    '============================================================
    '   Subroutine to Enable/Disable 
    '       Exercise Week ComboBoxes   
    '============================================================
    Private Sub ExrcsWeekEnable(ByVal Enbl As Boolean)

        CmbBx_Cnfg_MdExrWk1.Enabled = Enbl
        CmbBx_Cnfg_MdExrWk2.Enabled = Enbl
        CmbBx_Cnfg_MdExrWk3.Enabled = Enbl
        CmbBx_Cnfg_MdExrWk4.Enabled = Enbl
        CmbBx_Cnfg_MdExrWk5.Enabled = Enbl
        CmbBx_Cnfg_MdExrWk6.Enabled = Enbl
        CmbBx_Cnfg_MdExrWk7.Enabled = Enbl
    End Sub

    Private Sub Btn_Schdl_MonAllOn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_Schdl_MonAllOn.Click
        If AllEvntEnb Then
            ' Sets the first 24 items of the Monday checked list box, one per hour. The list must
            ' hold at least 24 items, or SetItemChecked throws.
            For Ix As Integer = 0 To 23
                ChckdLBx_Cnfg_WklySch_Mon.SetItemChecked(Ix, True)
            Next
        End If
    End Sub

    Private Sub Btn_Schdl_MonAllOff_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_Schdl_MonAllOff.Click
        If AllEvntEnb Then
            ' This clears the same 24 Monday items and has the same item-count requirement.
            For Ix As Integer = 0 To 23
                ChckdLBx_Cnfg_WklySch_Mon.SetItemChecked(Ix, False)
            Next
        End If
    End Sub

    Private Sub Btn_Schdl_TueAllOn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_Schdl_TueAllOn.Click
        If AllEvntEnb Then
            ' This is the Tuesday version of the same 24-item fill.
            For Ix As Integer = 0 To 23
                ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked(Ix, True)

            Next
        End If
    End Sub

End Class
End Namespace
