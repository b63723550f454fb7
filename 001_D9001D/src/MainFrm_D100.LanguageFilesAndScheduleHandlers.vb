' Moves the device's language table between the device, .lang files and this form, and also
' handles the unit-function picture, exercise settings and weekly-schedule buttons. A device read
' selects each of 8 pages with a single-register write and then reads that page into
' LngReadBufTmp. A device write copies each page of LngWriteBufTmp into the register write buffer,
' sends it, writes 4 plus the page index to register 8198, and polls a status bit before moving to
' the next page. Saving writes LngReadBufTmp to a checksummed file. Uploading first loads a file
' into LngWriteBufTmp and writes to the device only if that load succeeds. Long operations save
' the Enabled state of buttons and menus, disable them, and restore them afterwards, because the
' waits in between pump UI events with DoEvents.
Imports System.IO.Ports
Imports System.Text
Imports D9001D.MainControlModule
Imports System.Math
Imports System.IO
Imports System.Threading


Namespace D9001D
Partial Public Class MainFrm_D100
    Inherits Form

    Private Sub LanguageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LanguageToolStripMenuItem.Click
        Dim languageFrm As LanguageForm = New LanguageForm()
        languageFrm.ShowDialog()
    End Sub

    Private Sub WriteLngToFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WriteLngToFileToolStripMenuItem.Click
        ' While scanning is active on a live connection, the save does not run here; it is
        ' recorded in RequestType and RequestPending with FastRqstRspns set. Otherwise the file
        ' save runs at once. Both operands of And are always evaluated.
        If ScanModeActive And MBVariable.ConnectStatus Then
            RequestType = RqstType.WriteLang
            RequestPending = True
            MBVariable.FastRqstRspns = True
        Else
            WriteLngToFile()
        End If
    End Sub

    Private Sub ReadLanguageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReadLanguageToolStripMenuItem.Click

        ' A device read is only ever queued from this menu, never run directly, and only while
        ' AllEvntEnb is set; with AllEvntEnb False the click does nothing.
        If MBVariable.AllEvntEnb Then
            RequestType = RqstType.ReadLang
            RequestPending = True
            MBVariable.FastRqstRspns = True
        End If

    End Sub

    Private Sub LngReadFromDevice()

        GetAllLanguage()
    End Sub

    ''' <summary>
    ''' Reads 8 pages of 2048 words each, 16384 in all, into LngReadBufTmp. It stops at the first
    ''' failed page, so earlier pages are already overwritten and later ones keep their old
    ''' contents.
    ''' </summary>
    Private Sub GetAllLanguage()

        Dim pageNum As Byte, cnter As Integer, rdStsVrbl As Byte, rxOk As Boolean

        Try
            rdStsVrbl = 0
            pageNum = 0
            cnter = 0

            SetPrgrssBrVal(True, 64, 32, 17, 0)       'prgrss, cnt, prgssVal, pcntStep1, pcntStep2
            TlStrp_ReadState.Text = "Language Read Started"

            ' Every page is read from the same register block 3072, so the page number written
            ' just before is the only thing that tells the pages apart. Selection must therefore
            ' come before each read.
            For pageNum = 0 To 7
                'write pageNum to LanguageFlashPage register
                rdStsVrbl = SelectLngPage(pageNum)
                Delay100ms(2)

                ' Only a return of 1 counts as success; SelectLngPage returns 0 when it throws,
                ' which takes the failure branch.
                rxOk = (rdStsVrbl = 1)
                If rxOk Then

                    MBVariable.SetMBVars(3072, 64, 32)   '(3072,64,32)
                    rdStsVrbl = MBVariable.Glb_ReadHoldingRegister()

                    rxOk = (rdStsVrbl = 1)
                    If rxOk Then
                        For cnter = 0 To MBVariable.MBRdRegBufIx - 1
                            ' Page offset is pageNum*2048, so page 3, word 10 lands at 6154. The
                            ' copy count comes from MBRdRegBufIx rather than a fixed 2048, so a
                            ' shorter reply leaves the rest of that page unchanged.
                            LngReadBufTmp(pageNum * (2 * 1024) + cnter) = MBVariable.MBRdRegBuf(cnter)  '8*2k
                        Next
                    Else
                        ' On a failed select or read, re-enables the schedule read button, resets
                        ' the progress bar, reports failure and abandons the remaining pages.
                        Btn_Scd_Evnt_Read.Enabled = True
                        SetPrgrssBrVal(False, 64, 32, 1, 0)
                        TlStrp_ReadState.Text = "Language Read Fail"
                        Exit Sub
                    End If
                Else
                    Btn_Scd_Evnt_Read.Enabled = True
                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                    TlStrp_ReadState.Text = "Language Read Fail"
                    Exit Sub
                End If
            Next

            SetPrgrssBrVal(False, 64, 32, 1, 0)
            TlStrp_ReadState.Text = "Language Read Finished"
            ' The short sleep and DoEvents let the finished status text paint before control
            ' returns.
            Thread.Sleep(20)
            Application.DoEvents()

        Catch ex As Exception
            Dim errMsg As Boolean
            errMsg = False
            ' errMsg is fixed at False, so an exception only resets the progress bar and shows no
            ' message.
            If errMsg Then MsgBox("GetAllLanguage() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            SetPrgrssBrVal(False, 64, 32, 1, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Saves LngReadBufTmp, the words from the last device read, to a .lang file chosen by the
    ''' user.
    ''' </summary>
    Private Sub WriteLngToFile()

        Dim err1MsgPrmt As Boolean
        Dim fileSaveOk As Boolean, wrToFileEnab As Boolean
        Dim wrToDevEnab As Boolean, rdFrmFileOk As Boolean, rdFrmEnab As Boolean, scdRdWrtEnab As Boolean, scdWrtEnab As Boolean

        Try
            ' Each control's Enabled state is saved before disabling it, so the restore below
            ' returns it to what it was rather than forcing it on.
            MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
            BtMdTlStrpMnItm.Enabled = False

            wrToDevEnab = Btn_WrToDev.Enabled
            Btn_WrToDev.Enabled = False
            rdFrmEnab = Btn_RdFrmDev.Enabled
            Btn_RdFrmDev.Enabled = False
            wrToFileEnab = Btn_WrToFile.Enabled
            Btn_WrToFile.Enabled = False
            rdFrmFileOk = Btn_RdFrmFile.Enabled
            Btn_RdFrmFile.Enabled = False
            scdRdWrtEnab = Btn_Scd_Evnt_Read.Enabled
            Btn_Scd_Evnt_Read.Enabled = False
            scdWrtEnab = Btn_Scd_Evnt_Write.Enabled
            Btn_Scd_Evnt_Write.Enabled = False

            Dim saveFileDialog1 As New SaveFileDialog()
            With saveFileDialog1
                .Title = "Language Save To File"
                .AddExtension = True
                .Filter = "Parameters File (*.lang)|*.lang"
                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory = LangFilePathStr
                FileSaveTime = Now()
                ' The default name joins PrmTypInfo(0) as four hex digits, the slave address
                ' padded to three digits, and the save time. For example, PrmTypInfo(0) = &H1A2B
                ' and address 7 give "Language2_1A2B_ID007_" followed by ddMMyy_HHmmss.
                .FileName = "Language2_" & MBVariable.PrmTypInfo(0).ToString("X4") & "_ID" & String.Format("{0:000}", MBVariable.MBSlvAddrVar) & "_" & String.Format("{0:ddMMyy}_{1:HHmmss}", FileSaveTime, FileSaveTime)

                If .ShowDialog() = DialogResult.OK Then

                    fileSaveOk = LanguagesSaveToLang(saveFileDialog1.FileName, LngReadBufTmp)
                    If fileSaveOk Then
                        MsgBox(languageDict("WriteOK"), MsgBoxStyle.Information, Title:="Language Save To File")          'File Save Complete
                    End If

                    ' The chosen folder is remembered even when the save failed, and it is stored
                    ' in the CnfgPrmPath setting.
                    Dim nfo As New System.IO.FileInfo(.FileName)
                    LangFilePathStr = nfo.DirectoryName
                    My.Settings.CnfgPrmPath = LangFilePathStr

                End If

            End With

            SetWrRegBufChckSum(False)

            ' The saved button states are restored only on the normal path; the Catch below
            ' restores nothing.
            Btn_WrToDev.Enabled = wrToDevEnab
            Btn_RdFrmDev.Enabled = rdFrmEnab
            Btn_RdFrmFile.Enabled = rdFrmFileOk
            Btn_WrToFile.Enabled = wrToFileEnab
            Btn_Scd_Evnt_Read.Enabled = scdRdWrtEnab
            Btn_Scd_Evnt_Write.Enabled = scdWrtEnab
            BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts

        Catch ex As Exception
            Dim wrErrStr As String
            err1MsgPrmt = False
            If err1MsgPrmt = True Then
                wrErrStr = "WriteLngToFile() : ---> "
                MsgBox((wrErrStr + ex.Message), MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Writes PageNum to register 8218 and returns the write call's status byte, where 1 means
    ''' success. Any exception returns 0.
    ''' </summary>
    Public Function SelectLngPage(ByVal PageNum As Byte) As Byte
        Try
            Dim wrRet As Byte = 0

            MBVariable.SetMBVars(8218, 1, 1)
            MBVariable.MBRegisterDataVar = PageNum
            wrRet = MBVariable.Glb_WriteSingleRegister()

            Return wrRet

        Catch ex As Exception
            If False Then
                MessageBox.Show(("SelectLngPage() : ---> " + ex.Message), "Rainbow Plus", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Same queue-or-run pattern as the file save: while scanning on a live connection the upload
    ''' is only recorded as a pending request.
    ''' </summary>
    Private Sub UploadLanguageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UploadLanguageToolStripMenuItem.Click
        If ScanModeActive And MBVariable.ConnectStatus Then
            RequestType = RqstType.UploadLang
            RequestPending = True
            MBVariable.FastRqstRspns = True
        Else
            UploadLanguage()
        End If

    End Sub

    ''' <summary>
    ''' The device is written only when ReadLngFromFile reports that a file was loaded and passed
    ''' its checksum. A cancelled dialog or a bad file writes nothing.
    ''' </summary>
    Private Sub UploadLanguage()

        Dim rdFromFileOK As Boolean

        rdFromFileOK = False
        '--------------------------------------
        rdFromFileOK = ReadLngFromFile(rdFromFileOK)
        If rdFromFileOK = True Then
            WriteLngToDevice()
        End If

    End Sub

    ''' <summary>
    ''' Returns True only when a file is chosen and LanguagesLoadToLang succeeds. Otherwise it
    ''' returns the value passed in, which UploadLanguage always passes as False.
    ''' </summary>
    Private Function ReadLngFromFile(ByVal rdFromFileOK As Boolean) As Boolean
        Dim wrToFileEnab As Boolean, wrToDevEnab As Boolean, rdFrmEnab As Boolean
        Dim rdCnfgFileOK As Boolean, scdRdWrtEnab As Boolean, scdWrtEnab As Boolean

        Btn_RdFrmFile.Enabled = False

        MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False

        rdFrmEnab = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False
        wrToDevEnab = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False
        wrToFileEnab = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False
        scdRdWrtEnab = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False
        scdWrtEnab = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False

        Try

            Dim openFileDialog1 As New OpenFileDialog()
            With openFileDialog1
                .Title = languageDict("ParametersLoadFromFile")
                .Filter = "Language File (*.lang)|*.lang"
                .AddExtension = True
                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory = LangFilePathStr
                FileSaveTime = Now()

                If .ShowDialog() = DialogResult.OK Then
                    ' Fills LngWriteBufTmp with the file's 16384 words and replaces
                    ' MBVariable.PrmTypInfo with the file's three header words.
                    rdCnfgFileOK = LanguagesLoadToLang(openFileDialog1.FileName, LngWriteBufTmp)
                    If rdCnfgFileOK = True Then
                        TlStrp_ReadState.Text = languageDict("LngReadFromFileOK") 'File Read Complete
                        rdFromFileOK = True
                    End If
                    Dim nfo As New System.IO.FileInfo(.FileName)
                    LangFilePathStr = nfo.DirectoryName
                    My.Settings.CnfgPrmPath = LangFilePathStr
                End If

            End With

        Catch ex As Exception
            If False Then
                MessageBox.Show(("ReadLngFromFile() --> " + Microsoft.VisualBasic.vbCrLf + ex.Message), "Rainbow Plus", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

        ' Btn_RdFrmFile is set to True here, not back to its saved state, unlike the other
        ' buttons.
        Btn_RdFrmFile.Enabled = True
        Btn_RdFrmDev.Enabled = rdFrmEnab
        Btn_WrToDev.Enabled = wrToDevEnab
        Btn_WrToFile.Enabled = wrToFileEnab
        Btn_Scd_Evnt_Read.Enabled = scdRdWrtEnab
        Btn_Scd_Evnt_Write.Enabled = scdWrtEnab
        BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts

        Return rdFromFileOK

    End Function

    ''' <summary>
    ''' Sends LngWriteBufTmp to the device page by page, with pages 0 to 7. A page is retried until
    ''' it is confirmed, and the whole write stops after six failures in total or on a return of 2,
    ''' 3 or 255.
    ''' </summary>
    Private Sub WriteLngToDevice()

        Dim err1MsgPrmt As Boolean
        Dim wrToFileEnab As Boolean, wrToDevEnab As Boolean, rdFrmEnab As Boolean, rdFrmFileOk As Boolean
        Dim scdRdWrtEnab As Boolean, scdWrtEnab As Boolean, LangWrtToDeviceIx As Integer

        MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False

        wrToDevEnab = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False
        rdFrmEnab = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False
        wrToFileEnab = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False
        rdFrmFileOk = Btn_RdFrmFile.Enabled
        Btn_RdFrmFile.Enabled = False
        scdRdWrtEnab = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False
        scdWrtEnab = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False
        ' Tabs, menus and configuration pages are disabled as well, because GUI_Wait and DoEvents
        ' let UI events run during the write.
        TbCntrl1_Main.Enabled = False
        TbCntrl_AllViewScd.Enabled = False
        FileToolStripMenuItem.Enabled = False
        ToolsToolStripMenuItem.Enabled = False
        LanguageToolStripMenuItem.Enabled = False
        HelpToolStripMenuItem.Enabled = False
        ReadLanguageToolStripMenuItem.Enabled = False
        WriteLngToFileToolStripMenuItem.Enabled = False

        AllConfgTbPgEnbDis(False)

        LangWrtToDeviceIx = 0

        Try

            ' Without a connection, only a status message is shown and no page is sent.
            If MBVariable.ConnectStatus = True Then

                Dim TotalErrs As Integer, rtrnVal As Byte, eCodeIx As Integer
                Dim AllWriteStatus As Integer, langRegCountr As Short

                TotalErrs = 0
                eCodeIx = 0
                SetPrgrssBrVal(True, 64, 32, 17, 1)
                '----------------------------------------------------------
                While eCodeIx < 8

                    ' Copies page eCodeIx into the write buffer. For eCodeIx 2 and word 5, the
                    ' source index is 5 + 2*2048 = 4101. AllWriteStatus is used here only as that
                    ' index.
                    For langRegCountr = 0 To 2047
                        AllWriteStatus = langRegCountr + 2048 * eCodeIx
                        MBVariable.MBWrRegBuf(langRegCountr) = LngWriteBufTmp(AllWriteStatus)
                    Next

                    Application.DoEvents()
                    ' Uses the same register block 3072 as the read, so one page is sent per pass.
                    MBVariable.SetMBVars(3072, 64, 32)   '(3072,64,32)
                    '--------------------------------------------------------------
                    TlStrp_ReadState.Text = languageDict("Processing") & "..."
                    rtrnVal = MBVariable.Glb_WriteMultiRegister()       ' Write ----------

                    ' A return of 1 proceeds to confirmation; 2, 3 and 255 show a message and end
                    ' the write; any other value, including 0, only adds to TotalErrs so the same
                    ' page is sent again.
                    If rtrnVal > 0 Then
                        Select Case rtrnVal
                            Case 0
                                MessageBox.Show(MainControlModule.languageDict("LngEditorMsg2"), "Rainbow Plus", MessageBoxButtons.OK)
                            Case 1
                                ' Writes 4 plus the page index to register 8198, so page 0 writes
                                ' 4 and page 7 writes 11. The same value is the bit checked by
                                ' CheckIAP_Status.
                                MBVariable.MBRegisterDataVar = 4 + eCodeIx
                                MBVariable.SetMBVars(8198, 1, 1)
                                If MBVariable.Glb_WriteSingleRegister() = 1 Then
                                    TlStrp_ReadState.Text = languageDict("LngEditorMsg3") + " : " + eCodeIx.ToString()  'SEND TO DEVICE IS APPROVED
                                    ' Waits MaxEventNum passes of GUI_Wait, at least that many
                                    ' milliseconds, before polling the status register.
                                    Call GUI_Wait(MaxEventNum)

                                    ' The page index advances only here. On any failure eCodeIx is
                                    ' unchanged, so the next pass of the loop resends the same
                                    ' page.
                                    If CheckIAP_Status(eCodeIx + 4) Then
                                        TlStrp_ReadState.Text = languageDict("LngEditorMsg4") + " :  " + eCodeIx.ToString()
                                        eCodeIx += 1
                                        If eCodeIx = 8 Then
                                            TlStrp_ReadState.Text = languageDict("LngWrToDevOK")
                                        End If
                                    Else
                                        ' TotalErrs counts failures over all pages, not per
                                        ' page. The sixth failure ends the write, leaving later
                                        ' pages unsent.
                                        TotalErrs += 1
                                        If TotalErrs > 5 Then
                                            TlStrp_ReadState.Text = languageDict("LngEditorMsg5") + " " + TotalErrs.ToString() + " " + languageDict("LngEditorMsg6")
                                            Exit While
                                        End If
                                    End If
                                Else
                                    ' A failed write to register 8198 counts as an error and the
                                    ' page is retried. The limit is checked after the Select.
                                    TotalErrs += 1
                                End If

                            Case 2
                                TlStrp_ReadState.Text = languageDict("LngEditorMsg7")
                                ' Code 2 also shows the text from MBErrCode for the current
                                ' MBFuncErrCode.
                                MessageBox.Show(languageDict("LngEditorMsg7") + " : " + MBVariable.MBErrCode(MBVariable.MBHandFunction.MBFuncErrCode), "Rainbow Plus", MessageBoxButtons.OK)
                                Exit While
                            Case 3
                                TlStrp_ReadState.Text = languageDict("LngEditorMsg8")
                                MessageBox.Show(languageDict("LngEditorMsg8"), "Rainbow Plus", MessageBoxButtons.OK)
                                Exit While
                            Case 255
                                TlStrp_ReadState.Text = languageDict("LngEditorMsg9")
                                MessageBox.Show(languageDict("LngEditorMsg9"), "Rainbow Plus", MessageBoxButtons.OK)
                                Exit While
                            Case Else
                                TotalErrs += 1
                        End Select
                    Else
                        TotalErrs += 1
                    End If
                    If TotalErrs > 5 Then
                        TlStrp_ReadState.Text = languageDict("LngEditorMsg5") + " " + TotalErrs.ToString() + " " + languageDict("LngEditorMsg6")
                        Exit While
                    End If

                End While
                ' Resets the progress bar whether all 8 pages were confirmed or the loop was left
                ' early.
                SetPrgrssBrVal(False, 64, 32, 1, 0)   'prgrss, cnt, prgssVal, pcntStep1, pcntStep2

            Else
                TlStrpLbl1_DataSts.Text = languageDict("Pleasechecktheconnection!")
            End If

        Catch ex As Exception
            Dim Serr As String
            ' The configuration pages are re-enabled here and again after the Try.
            AllConfgTbPgEnbDis(True)
            '------ 
            err1MsgPrmt = False
            If err1MsgPrmt = True Then
                Serr = "WriteLngToDevice() : ---> "
                MsgBox((Serr + ex.Message), MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
            SetPrgrssBrVal(False, 64, 32, 1, 0)
        End Try

        ' Menus and tab controls are set back to enabled unconditionally, while the buttons get
        ' their saved states back.
        FileToolStripMenuItem.Enabled = True
        ToolsToolStripMenuItem.Enabled = True
        LanguageToolStripMenuItem.Enabled = True
        HelpToolStripMenuItem.Enabled = True
        ReadLanguageToolStripMenuItem.Enabled = True
        WriteLngToFileToolStripMenuItem.Enabled = True

        TbCntrl1_Main.Enabled = True
        AllConfgTbPgEnbDis(True)
        TbCntrl_AllViewScd.Enabled = True
        Btn_WrToDev.Enabled = wrToDevEnab
        Btn_RdFrmDev.Enabled = rdFrmEnab
        Btn_WrToFile.Enabled = wrToFileEnab
        Btn_RdFrmFile.Enabled = rdFrmFileOk
        Btn_Scd_Evnt_Read.Enabled = scdRdWrtEnab
        Btn_Scd_Evnt_Write.Enabled = scdWrtEnab
        BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts

    End Sub

    ''' <summary>
    ''' Runs ms passes of a 1 ms sleep followed by DoEvents, so the UI keeps responding. The real
    ''' delay is at least ms milliseconds, and a value of 0 or less returns at once.
    ''' </summary>
    Private Sub GUI_Wait(ByVal ms As Integer)
        Dim counter As Integer

        For counter = 0 To ms - 1
            System.Threading.Thread.Sleep(1)
            Application.DoEvents()
        Next

    End Sub

    ''' <summary>
    ''' Reads the FlashSector register and tests bit (Sector And 15). A set bit or a failed read
    ''' returns False; a clear bit returns True. For example, Sector 5 tests mask &amp;H20, and a
    ''' register value of &amp;H20 gives False.
    ''' </summary>
    Private Function CheckIAP_Status(ByVal Sector As Integer) As Boolean
        Dim flashdSector As UShort, CheckSts4 As UShort, tmp As UShort = &H1        'Sector<--e.g. 4->save structure to sector4 
        MBVariable.SetMBVars(FlashSector, 1, 1)
        '---------------------------------------------------------------------------------
        If MBVariable.Glb_ReadHoldingRegister() = 1 Then
            flashdSector = (MBVariable.MBRdRegBuf(0))
            CheckSts4 = ((tmp << (Sector And 15)) And flashdSector)
            If CheckSts4 > 0 Then
                Return False
            Else
                Return True
            End If
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' File layout is three header words from PrmTypInfo, then DataBuf(0) to DataBuf(16383), then a
    ''' UInt32 sum of all those words. BinaryWriter writes them little-endian. DataBuf must hold at
    ''' least 16384 words.
    ''' </summary>
    Public Function LanguagesSaveToLang(ByVal filename As String, ByRef DataBuf() As UShort) As Boolean
        Dim fs As FileStream = Nothing
        Try
            fs = New FileStream(filename, FileMode.Create, FileAccess.Write)
            Dim m_binWriter As New BinaryWriter(fs)
            Dim fileSmmryTtl, fileCntr1 As Integer

            fileSmmryTtl = 0
            For fileCntr1 = 0 To 2
                fileSmmryTtl += MBVariable.PrmTypInfo(fileCntr1)
                m_binWriter.Write(MBVariable.PrmTypInfo(fileCntr1))
            Next
            For fileCntr1 = 0 To 16383
                fileSmmryTtl += DataBuf(fileCntr1)
                m_binWriter.Write(DataBuf(fileCntr1))
            Next
            ' The trailer is the plain sum of all 16387 words. For header words 1, 2 and 3 with
            ' data words summing to 100, it is 106. The total stays below 16387*65535, which fits
            ' in Integer.
            m_binWriter.Write(System.Convert.ToUInt32(fileSmmryTtl And &HFFFFFFFF))

            ' Closing the writer also closes fs, so the following fs.Close has nothing left to
            ' release.
            m_binWriter.Close()  '---Close the file
            fs.Close()

        Catch ex As Exception                          'error condition
            ' On any write error, the stream is closed with its own errors ignored, the message is
            ' shown, and False is returned. The partly written file is left on disk.
            If fs IsNot Nothing Then
                Try
                    fs.Close()
                Catch
                End Try
            End If
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
            Return False
        End Try

        Return True
    End Function


    Public Function LanguagesLoadToLang(ByVal filename As String, ByRef DataBuf() As UShort) As Boolean

        Dim LoadLangFrmFileOK As Boolean = False

        Try

            ' A valid file is exactly 32778 bytes, made of 3 header words (6 bytes), 16384 data
            ' words (32768 bytes) and a 4-byte sum. Any other length is rejected before anything
            ' is read.
            Using fs As New FileStream(filename, FileMode.Open, FileAccess.Read)
            Using m_binReader As New BinaryReader(fs)
            Dim mainCmpPsRslt1, fileCntr1 As Integer, Buf16bitArr As UShort
            mainCmpPsRslt1 = 0
            Buf16bitArr = 0
            fileCntr1 = 0
            '---Check whether the file size is correct or not
            If fs.Length = 32778 Then
                '-------------------------------------------------------
                For fileCntr1 = 0 To 2                                    '---HdrRcrdCntr; 
                    ' PrmTypInfo and DataBuf are overwritten as the words are read, before the
                    ' checksum is known.
                    Buf16bitArr = (m_binReader.ReadUInt16())
                    mainCmpPsRslt1 += Buf16bitArr
                    MBVariable.PrmTypInfo(fileCntr1) = Buf16bitArr
                Next
                For fileCntr1 = 0 To 16383
                    Buf16bitArr = (m_binReader.ReadUInt16())
                    mainCmpPsRslt1 += Buf16bitArr
                    DataBuf(fileCntr1) = Buf16bitArr
                Next

                ' The stored UInt32 must equal the running sum of the 16387 words, computed the
                ' same way as in LanguagesSaveToLang.
                If m_binReader.ReadUInt32() = System.Convert.ToUInt32(mainCmpPsRslt1 And &HFFFFFFFF) Then
                    LoadLangFrmFileOK = True
                Else
                    LoadLangFrmFileOK = False
                    ' On a checksum mismatch PrmTypInfo is cleared, but DataBuf keeps the words
                    ' already loaded. The False result is what keeps callers from using them.
                    Array.Clear(MBVariable.PrmTypInfo, 0, MBVariable.PrmTypInfo.Length)
                    MsgBox(languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
                End If

            Else
                '------------------------------------------------------- This is invalid and not compatible file
                LoadLangFrmFileOK = False
                Array.Clear(MBVariable.PrmTypInfo, 0, MBVariable.PrmTypInfo.Length)
                MsgBox(languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
            End If

            ' These explicit closes come before the Using blocks end, which dispose the reader and
            ' stream again.
            m_binReader.Close()  ' Close the file
            fs.Close()
            End Using
            End Using

        Catch ex As Exception                          'error condition
            ' Read errors, such as a missing or locked file, also clear PrmTypInfo and return
            ' False.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
            Array.Clear(MBVariable.PrmTypInfo, 0, MBVariable.PrmTypInfo.Length)
            Return False
        End Try

        Return LoadLangFrmFileOK

    End Function

    ''' <summary>
    ''' Maps a combo index to one of three sender groups: 1, 2 and 13 give 0; 3, 4, 7 to 12 and 14
    ''' give 1; 5, 6 and 15 give 2. Any other index, such as 0, returns -1. For example, index 9
    ''' gives 1.
    ''' </summary>
    Public Function FindSelectAnalogInputType(ByVal index As Integer) As Integer

        Dim slctSenderCoilIx As Integer = -1
        Try
            Select Case index
                Case 1, 2, 13
                    slctSenderCoilIx = 0   '_TANKLEVEL
                Case 3, 4, 7, 8, 9, 10, 11, 12, 14
                    slctSenderCoilIx = 1   '_PRESSURE
                Case 5, 6, 15
                    slctSenderCoilIx = 2   '_TEMP
            End Select
        Catch ex As Exception
            If False Then
                MessageBox.Show(("MainFrm_D500/FindSelectAnalogInputType() -->" + Microsoft.VisualBasic.vbCrLf + ex.Message), MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
        Return slctSenderCoilIx

    End Function

    Private Sub CmbBx_Cnfg_UntFnctntly_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Cnfg_UntFnctntly.SelectedIndexChanged
        Try
            ' The picture depends on both DeviceType and the selected index; see
            ' ChangeUnitFunctPicture for which pairs set an image.
            ChangeUnitFunctPicture(DeviceType, CmbBx_Cnfg_UntFnctntly.SelectedIndex)

        Catch ex As Exception
            If False Then
                MessageBox.Show(ex.Message + Microsoft.VisualBasic.vbCrLf + "MainFrm_D500/CmbBx_Cnfg_UntFnctntly_SelectedIndexChanged()", MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' devType 1 has six choices, and index 5 clears the image. devType 2 or 4 has four choices,
    ''' and index 3 clears it. Any other devType, or an index outside these cases such as -1, leaves
    ''' the current image unchanged.
    ''' </summary>
    Private Sub ChangeUnitFunctPicture(devType As Integer, slctIndex As Integer)

        Try
            '------------------------------------------------
            If devType = 1 Then
                Select Case slctIndex
                    Case 0
                        PicBx_UntFunct.Image = My.Resources.Resources.amf          'amf
                    Case 1
                        PicBx_UntFunct.Image = My.Resources.Resources.ats          'ats
                    Case 2
                        PicBx_UntFunct.Image = My.Resources.Resources.remstart          'remStart
                    Case 3
                        PicBx_UntFunct.Image = My.Resources.Resources.synch        'synch
                    Case 4
                        PicBx_UntFunct.Image = My.Resources.Resources.mainssynch   '_MAINSSYNCH
                    Case 5
                        PicBx_UntFunct.Image = Nothing
                End Select
            ElseIf devType = 2 Or devType = 4 Then
                Select Case slctIndex
                    Case 0
                        PicBx_UntFunct.Image = My.Resources.Resources.amf          'amf
                    Case 1
                        PicBx_UntFunct.Image = My.Resources.Resources.ats          'ats
                    Case 2
                        PicBx_UntFunct.Image = My.Resources.Resources.remstart          'remStart
                    Case 3
                        PicBx_UntFunct.Image = Nothing
                End Select
            End If
        Catch ex As Exception
            If False Then
                MessageBox.Show(ex.Message + Microsoft.VisualBasic.vbCrLf + "MainFrm_D100/ChangeUnitFunctPicture()", MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Returns the text of the last entry in listXMLSender whose pairs match table row idxOfSender
    ''' and whose sender type matches the selected combo index, or "---" when none matches.
    ''' </summary>
    Private Function CompareSender(ByVal listXMLSender As List(Of Dictionary(Of Integer, Integer)), ByVal numOfSender As Integer,
                                   ByVal sndOfTbl(,,) As Short, ByVal idxOfSender As Integer, ByVal slctCmbBxSndTypIdx As Integer,
                                   ByVal dictXMLSenderType As Dictionary(Of Integer, Integer), ByVal dictXMLSenderText As Dictionary(Of Integer, String)) As String

        '--------------------------------------------------------------------------------------------------------------
        '   For each dictionary (d) in listXMLSender, check if all items are matched In sndOfTbl for (idxOfSender)
        '   If all items are matched In sndOfTbl for (idxOfSender), return the d(index) in listXMLSender
        '--------------------------------------------------------------------------------------------------------------


        'If nothing matches, return "---"
        Dim index As Integer, rtrnStr As String = "---", senderCntr As Integer, keyValue As KeyValuePair(Of Integer, Integer), slctSensrTypTmp As Integer

        Try

            For index = 0 To listXMLSender.Count - 1
                'Verify if the number of unique senders is equal to the number of coils
                'since other senders may exist for this coil but may not appear in the list for this type of unit function
                'e.g. _PRESSURE sender may exist in this coil but the unit function can not choose it and may not appear in the list
                If listXMLSender(index).Count = numOfSender Then
                    senderCntr = 0
                    'For each dictionary (d) in listXMLSender, check if all items are matched in sndOfTbl for (idxOfSender)
                    'If all items are matched in sndOfTbl for (idxOfSender), return d(index) in listXMLSender
                    For Each keyValue In listXMLSender(index)
                        ' Pairs are compared in the dictionary's enumeration order against slots
                        ' 0, 1 and so on of the row. For example, with numOfSender 2, the entries
                        ' {5:1, 7:3} match only if slot 0 is (5,1) and slot 1 is (7,3).
                        If keyValue.Key <> sndOfTbl(idxOfSender, senderCntr, 0) Or keyValue.Value <> sndOfTbl(idxOfSender, senderCntr, 1) Then
                            Exit For '-----Exit this loop and check next dictionary In listXMLSender
                        End If
                        senderCntr += 1
                        ' The type test runs only after all numOfSender pairs match. With
                        ' numOfSender 0 the inner loop has no items, so nothing ever matches.
                        If senderCntr = numOfSender Then
                            slctSensrTypTmp = FindSelectAnalogInputType(slctCmbBxSndTypIdx)
                            ' dictXMLSenderType and dictXMLSenderText are looked up by list
                            ' position. A missing key throws, which is caught below and yields
                            ' "---". Exit For leaves only the inner loop, so a later matching
                            ' entry replaces an earlier one.
                            If slctSensrTypTmp = dictXMLSenderType(index) Then
                                rtrnStr = dictXMLSenderText(index)
                                Exit For '-----Exit this loop with d(index) in listXMLSender
                            End If
                        End If
                    Next
                End If
            Next

        Catch ex As Exception
            If False Then
                MessageBox.Show(ex.Message + Microsoft.VisualBasic.vbCrLf + "MainFrm_D500/CompareSender()-->", MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            rtrnStr = "---"
        End Try
        Return rtrnStr
    End Function

    ''' <summary>
    ''' Enables or disables the exercise group boxes to follow the check box, but only while
    ''' AllEvntEnb is set.
    ''' </summary>
    Private Sub ChckBx_Cnfg_MdExrEnb_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChckBx_Cnfg_MdExrEnb.CheckedChanged

        If MBVariable.AllEvntEnb Then
            If ChckBx_Cnfg_MdExrEnb.Checked Then
                ExrcsPageGrpBxEnable(True)
            Else
                ExrcsPageGrpBxEnable(False)
            End If
        End If

    End Sub


    ''' <summary>
    ''' Only the first period choice turns the seven weekday combos off; any other choice turns them
    ''' on. Changes are ignored while AllEvntEnb is False.
    ''' </summary>
    Private Sub CmbBx_Cnfg_MdExrPrd_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Cnfg_MdExrPrd.SelectedIndexChanged

        If MBVariable.AllEvntEnb Then
            If CmbBx_Cnfg_MdExrPrd.SelectedIndex = 0 Then 'Daily
                ExrcsWeekEnable(False)
            Else
                ExrcsWeekEnable(True)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Sets the same Enabled state on all seven weekday combos of the exercise schedule.
    ''' </summary>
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
    ''' Checks all 24 hourly items of Monday's schedule list. The list must hold at least 24 items,
    ''' or SetItemChecked throws.
    ''' </summary>
    Private Sub Btn_Schdl_MonAllOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_MonAllOn.Click

        If MBVariable.AllEvntEnb Then
            Dim i As Integer

            For i = 0 To 23
                ChckdLBx_Cnfg_WklySch_Mon.SetItemChecked(i, True)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Unchecks Monday's 24 hourly items. This does nothing while AllEvntEnb is False, and it has
    ''' the same 24-item requirement.
    ''' </summary>
    Private Sub Btn_Schdl_MonAllOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_MonAllOff.Click

        If MBVariable.AllEvntEnb Then
            Dim i As Integer

            For i = 0 To 23
                ChckdLBx_Cnfg_WklySch_Mon.SetItemChecked(i, False)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Checks all 24 hourly items of Tuesday's schedule list, but only while AllEvntEnb is set.
    ''' </summary>
    Private Sub Btn_Schdl_TueAllOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_TueAllOn.Click

        If MBVariable.AllEvntEnb Then
            Dim i As Integer

            For i = 0 To 23
                ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked(i, True)
            Next

        End If

    End Sub

End Class
End Namespace
