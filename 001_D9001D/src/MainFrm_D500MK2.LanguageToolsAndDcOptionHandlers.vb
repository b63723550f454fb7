' Moves language tables between the device, .lang files and two word buffers, and handles a few
' configuration controls. A table is 16384 words in eight pages of 2048. A device read selects
' each page and reads it into LngReadBufTmp, which the file save then writes out. An upload loads
' a file into LngWriteBufTmp and then writes, commits and flash-checks each page in turn. Menu
' handlers either run the work at once or, during an active scan with a connection, set
' RequestType and RequestPending for other code to act on; long operations disable the form's
' buttons and menus and restore them afterwards.
Imports System.Threading
Imports System.Timers

Imports System.IO
Imports System.Text
Namespace D9001D
Partial Public Class MainFrm_D500MK2
    Inherits Form

#Region "Language Tool Strip Menu Item part"

    ''' <summary>
    ''' Opens the language form modally, so the main form stays blocked until it closes.
    ''' </summary>
    Private Sub LanguageToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LanguageToolStripMenuItem.Click
        Dim langFrm As New LanguageForm()
        langFrm.ShowDialog()
    End Sub

    Private Sub WriteLngToFileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles WriteLngToFileToolStripMenuItem.Click
        ' While scanning on an open connection the save is queued through RequestType,
        ' RequestPending and FastRqstRspns instead of being called directly; otherwise the dialog
        ' opens at once. What gets saved is LngReadBufTmp, so it holds whatever the last device
        ' read left there.
        If ScanModeActive And ConnectStatus Then
            RequestType = USER_REQ.LANGUAGE_WR_FILE
            RequestPending = True
            FastRqstRspns = True
        Else
            WriteLngToFile()
        End If
    End Sub

    Private Sub ReadLanguageToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReadLanguageToolStripMenuItem.Click
        ' The read is queued only when AllEvntEnb is set; unlike the write and upload items there
        ' is no direct fallback, so a device read always goes through the request flags.
        If AllEvntEnb Then
            RequestType = USER_REQ.LANGUAGE_RD_DEVICE
            RequestPending = True
            FastRqstRspns = True
        End If
    End Sub

    ''' <summary>
    ''' Entry point for the device read; it only delegates to GetAllLanguage.
    ''' </summary>
    Private Sub LngReadFromDevice()
        GetAllLanguage()
    End Sub

    ''' <summary>
    ''' Reads the eight language pages into LngReadBufTmp, where page p fills words from p*2048
    ''' onward; for page 3 the copy starts at index 6144.
    ''' </summary>
    Private Sub GetAllLanguage()
        Dim page As Byte
        Dim status As Byte
        Dim loopCnt As Integer
        Try
            status = 0
            page = 0
            loopCnt = 0
            SetPrgrssBrVal(True, 64, 32, 17, 0)
            TlStrp_ReadState.Text = "Language Read Started"
            For page = 0 To 7
                ' The page must be selected on the device before its contents are read; any status
                ' other than 1 ends the whole read.
                status = SelectLngPage(page)
                ' Two Delay100ms steps separate selecting the page from reading it.
                Delay100ms(2)
                If status = 1 Then
                    SetMBVars(&HC00, &H40, &H20)
                    status = Glb_ReadHoldingRegister()
                    If status = 1 Then
                        ' Copies MBRdRegBufIx words, the count the last read filled, rather than a
                        ' fixed 2048.
                        For loopCnt = 0 To MBRdRegBufIx - 1
                            LngReadBufTmp(page * 2048 + loopCnt) = MBRdRegBuf(loopCnt)
                        Next
                    Else
                        ' Pages read before the failure stay in LngReadBufTmp, so the buffer can
                        ' mix new and older content; the read button is re-enabled and the
                        ' progress bar reset before returning.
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
            ' The short sleep plus DoEvents lets the finished status repaint before the method
            ' returns.
            Thread.Sleep(20)
            Application.DoEvents()
        Catch excpt As Exception
            ' The If False keeps the message box from ever showing, so an exception only resets
            ' the progress bar.
            If False Then MsgBox("GetAllLanguage() : ---> " & excpt.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            SetPrgrssBrVal(False, 64, 32, 1, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Saves LngReadBufTmp to a .lang file the user picks; the device and file buttons and
    ''' BtMdTlStrpMnItm are disabled around the dialog and then put back to the states captured
    ''' first.
    ''' </summary>
    Private Sub WriteLngToFile()
        Dim xBtn_WrToDevEnbStsEnb, _
            xBtn_RdFromDevEnbStsEnb, _
            xBtn_WrToFileEnbStsEnb, _
            xBtn_RdFromFileEnbStsEnb, _
            xBtn_Scd_Evnt_ReadEnbStsEnb, _
            xBtn_Scd_Evnt_WriteEnbStsEnb As Boolean

        Dim saveParamFileDLog As SaveFileDialog
        Dim fn As FileInfo

        Try
            ' BtMdTlStrpMnItm's state is kept in the shared MBVariable.BtMdTlStrpMnItmSts, which
            ' ReadLngFromFile and WriteLngToDevice also overwrite, so these routines must not run
            ' nested.
            MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
            BtMdTlStrpMnItm.Enabled = False

            xBtn_WrToDevEnbStsEnb = Btn_WrToDev.Enabled
            Btn_WrToDev.Enabled = False
            xBtn_RdFromDevEnbStsEnb = Btn_RdFrmDev.Enabled
            Btn_RdFrmDev.Enabled = False
            xBtn_WrToFileEnbStsEnb = Btn_WrToFile.Enabled
            Btn_WrToFile.Enabled = False
            xBtn_RdFromFileEnbStsEnb = Btn_RdFrmFile.Enabled
            Btn_RdFrmFile.Enabled = False
            xBtn_Scd_Evnt_ReadEnbStsEnb = Btn_Scd_Evnt_Read.Enabled
            Btn_Scd_Evnt_Read.Enabled = False
            xBtn_Scd_Evnt_WriteEnbStsEnb = Btn_Scd_Evnt_Write.Enabled
            Btn_Scd_Evnt_Write.Enabled = False

            saveParamFileDLog = New SaveFileDialog()
            'Save File Dialog properties
            With saveParamFileDLog
                .Title = "Language Save To File"
                .AddExtension = True
                .Filter = "Parameters File (*.lang)|*.lang"
                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory = LangFilePathStr
                FileSaveTime = Now
                ' The default name combines PrmTypInfo(0) as four hex digits, the slave address
                ' padded to three digits and the save time; with PrmTypInfo(0) = &H12 and slave
                ' address 5 it begins "Language2_0012_ID005_".
                .FileName = "Language2_" & MBVariable.PrmTypInfo(0).ToString("X4") & "_ID" & String.Format("{0:000}", MBVariable.MBSlvAddrVar) & "_" & String.Format("{0:ddMMyy}_{1:HHmmss}", FileSaveTime, FileSaveTime)
                If .ShowDialog() = DialogResult.OK Then
                    ' Success is reported only when LanguagesSaveToLang returns True, but the
                    ' chosen folder is remembered either way, in LangFilePathStr and in the
                    ' CnfgPrmPath setting.
                    Dim ok = LanguagesSaveToLang(.FileName, LngReadBufTmp)
                    If ok Then MsgBox(languageDict("WriteOK"), MsgBoxStyle.Information, "Language Save To File")
                    fn = New FileInfo(.FileName)
                    LangFilePathStr = fn.DirectoryName
                    My.Settings.CnfgPrmPath = LangFilePathStr
                End If
            End With

            SetWrRegBufChckSum(False)

            ' Each button returns to the state captured before the dialog, not simply to enabled.
            Btn_WrToDev.Enabled = xBtn_WrToDevEnbStsEnb
            Btn_RdFrmDev.Enabled = xBtn_RdFromDevEnbStsEnb
            Btn_RdFrmFile.Enabled = xBtn_RdFromFileEnbStsEnb
            Btn_WrToFile.Enabled = xBtn_WrToFileEnbStsEnb
            Btn_Scd_Evnt_Read.Enabled = xBtn_Scd_Evnt_ReadEnbStsEnb
            Btn_Scd_Evnt_Write.Enabled = xBtn_Scd_Evnt_WriteEnbStsEnb

            BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts

        Catch ex As Exception
            If False Then MsgBox("WriteLngToFile() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Sends PageNum as a single-register write after SetMBVars prepares the request. Returns the
    ''' status from Glb_WriteSingleRegister, which GetAllLanguage accepts only when it equals 1, or
    ''' 0 when an exception is thrown.
    ''' </summary>
    Public Function SelectLngPage(ByVal PageNum As Byte) As Byte
        Try
            Dim status As Byte = 0

            SetMBVars(&H201A, &H1, &H1)
            MBVariable.MBRegisterDataVar = PageNum
            status = Glb_WriteSingleRegister()

            SelectLngPage = status
        Catch ex As Exception
            If False Then MessageBox.Show("SelectLngPage() : ---> " & ex.Message, "Rainbow Plus", MessageBoxButtons.OK, MessageBoxIcon.Information)
            SelectLngPage = 0
        End Try
    End Function

    Private Sub UploadLanguageToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UploadLanguageToolStripMenuItem.Click
        ' Same queue-or-run split as the file save: during an active scan with a connection the
        ' upload is left to the request flags.
        If ScanModeActive And ConnectStatus Then
            RequestType = USER_REQ.LANGUAGE_UPLOAD
            RequestPending = True
            FastRqstRspns = True
        Else
            UploadLanguage()
        End If
    End Sub

    ''' <summary>
    ''' Nothing is sent to the device unless a file first loads and passes its length and checksum
    ''' tests.
    ''' </summary>
    Private Sub UploadLanguage()

        Dim rdFromFileOK As Boolean = False
        ' rdFromFileOK enters as False and is replaced by the result, which is True only after a
        ' verified load.
        rdFromFileOK = ReadLngFromFile(rdFromFileOK)
        If rdFromFileOK Then WriteLngToDevice()

    End Sub

    ''' <summary>
    ''' Shows an open dialog and loads the chosen .lang file into LngWriteBufTmp. Returns True only
    ''' when LanguagesLoadToLang accepted the file, and False on cancel, rejection or an exception.
    ''' </summary>
    Private Function ReadLngFromFile(ByVal rdFromFileOK As Boolean) As Boolean

        Dim openparamFileDLog As OpenFileDialog
        Dim fn As FileInfo
        Dim rdFromFileOKtmp As Boolean

        Btn_RdFrmFile.Enabled = False

        MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False

        Dim Btn_Read_FromDev_EnabledStatus = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False
        Dim Btn_Write_ToDev_EnabledStatus = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False
        Dim Btn_Write_ToFil_EnabledStatus = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False
        Dim Btn_Scd_Evnt_Read_EnabledStatus = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False
        Dim Btn_Scd_Evnt_Write_EnabledStatus = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False
        Try
            '... Load Language From File Dialog
            openparamFileDLog = New OpenFileDialog()
            With openparamFileDLog
                .Title = languageDict("ParametersLoadFromFile")
                .Filter = "Language File (*.lang)|*.lang"
                .AddExtension = True
                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory = LangFilePathStr
                FileSaveTime = Now
                If .ShowDialog() = DialogResult.OK Then
                    rdFromFileOKtmp = LanguagesLoadToLang(.FileName, LngWriteBufTmp)
                    If rdFromFileOKtmp Then
                        TlStrp_ReadState.Text = languageDict("LngReadFromFileOK")
                        rdFromFileOK = True
                    End If
                    ' The folder is remembered even when the file was rejected.
                    fn = New FileInfo(.FileName)
                    LangFilePathStr = fn.DirectoryName
                    My.Settings.CnfgPrmPath = LangFilePathStr
                End If
            End With
        Catch ex As Exception
            rdFromFileOKtmp = False
            ' rdFromFileOKtmp was just set to False, so this message never shows and an exception
            ' ends quietly with a False result.
            If rdFromFileOKtmp Then MessageBox.Show("ReadLngFromFile() --> " & vbCrLf & ex.Message, "Rainbow Plus", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' Read-from-file is enabled outright rather than restored from a saved state, unlike the
        ' other buttons.
        Btn_RdFrmFile.Enabled = True

        Btn_RdFrmDev.Enabled = Btn_Read_FromDev_EnabledStatus
        Btn_WrToDev.Enabled = Btn_Write_ToDev_EnabledStatus
        Btn_WrToFile.Enabled = Btn_Write_ToFil_EnabledStatus
        Btn_Scd_Evnt_Read.Enabled = Btn_Scd_Evnt_Read_EnabledStatus
        Btn_Scd_Evnt_Write.Enabled = Btn_Scd_Evnt_Write_EnabledStatus

        BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts

        ReadLngFromFile = rdFromFileOK
    End Function

    ''' <summary>
    ''' Uploads LngWriteBufTmp page by page. For each of eight pages it copies 2048 words into
    ''' MBWrRegBuf, sends them in one multi-register write, writes the page number plus 4 to a
    ''' single register, waits, then checks that page's flash bit. A page advances only when both
    ''' writes succeed and the flash check passes; otherwise the same page is tried again.
    ''' </summary>
    Private Sub WriteLngToDevice()
        Dim xEnbSts1, xEnbSts2, xEnbSts3, xEnbSts4, xEnbSts5, xEnbSts6 As Boolean
        Dim status As Byte
        Dim selctedPage As Integer
        Dim address As Integer
        Dim add As Short

        MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False

        xEnbSts1 = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False
        xEnbSts2 = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False
        xEnbSts3 = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False
        xEnbSts4 = Btn_RdFrmFile.Enabled
        Btn_RdFrmFile.Enabled = False
        xEnbSts5 = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False
        xEnbSts6 = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False


        ' Most of the UI is locked because DoEvents and GUI_Wait pump messages during the
        ' transfer, and clicks would otherwise be handled mid-upload.
        TbCntrl1_Main.Enabled = False
        TbCntrl_AllViewScd.Enabled = False
        FileToolStripMenuItem.Enabled = False
        ToolsToolStripMenuItem.Enabled = False
        LanguageToolStripMenuItem.Enabled = False
        HelpToolStripMenuItem.Enabled = False
        ReadLanguageToolStripMenuItem.Enabled = False
        WriteLngToFileToolStripMenuItem.Enabled = False
        AllConfgTbPgEnbDis(False)

        address = 0
        Try
            ' Without a connection nothing is sent and only the status label changes; the controls
            ' are still restored below.
            If ConnectStatus Then
                Dim failCount = 0, writeCnt As Integer
                selctedPage = 0

                SetPrgrssBrVal(True, 64, 32, 17, 1)

                While (selctedPage < 8)


                    For writeCnt = 0 To &H7FF '0 To 16 * 128 - 1
                        ' Position of the word in the whole table: page 7, word &H7FF gives &H3FFF
                        ' (16383), the last word, which still fits the Short add.
                        add = writeCnt + &H800 * selctedPage
                        MBVariable.MBWrRegBuf(writeCnt) = LngWriteBufTmp(add)
                    Next

                    Application.DoEvents()
                    SetMBVars(&HC00, &H40, &H20)
                    TlStrp_ReadState.Text = languageDict("Processing") & "..."
                    status = Glb_WriteMultiRegister()
                    ' Status 1 is success; 0, 2, 3 and &HFF stop the upload after a message.
                    If status >= 0 Then

                        Select Case status            'Modbus com state  machine status
                            Case 0 'MB_WRNGADDR
                                MessageBox.Show(languageDict("LngEditorMsg2"), "Rainbow Plus", MessageBoxButtons.OK)
                                GoTo exitLoop
                            Case 1 'MB_OK
                                ' Page 0 is committed with value 4 and page 7 with 11;
                                ' CheckIAP_Status gets the same number, so each page is checked
                                ' against its own status bit.
                                MBVariable.MBRegisterDataVar = selctedPage + 4
                                SetMBVars(&H2006, &H1, &H1)
                                If Glb_WriteSingleRegister() = 1 Then
                                    TlStrp_ReadState.Text = languageDict("LngEditorMsg3") & " : " & selctedPage.ToString() ' "Device programming OK..."
                                    ' MaxEventNum is used as a millisecond count, pausing with the
                                    ' UI still responsive before the flash status is read.
                                    GUI_Wait(MaxEventNum)
                                    If CheckIAP_Status(selctedPage + 4) Then 'IAP_FLASH_SECTOR14
                                        TlStrp_ReadState.Text = languageDict("LngEditorMsg4") & " :  " & selctedPage.ToString() ' "Programming Flash OK
                                        selctedPage += 1
                                        If selctedPage = 8 Then TlStrp_ReadState.Text = languageDict("LngWrToDevOK") ' "Lng Write to device OK"

                                    Else
                                        ' failCount is not reset between pages, so six failed writes
                                        ' or flash checks across the whole upload end it.
                                        failCount += 1
                                        If failCount > 5 Then
                                            TlStrp_ReadState.Text = languageDict("LngEditorMsg5") & " " & failCount.ToString() & " " & languageDict("LngEditorMsg6")
                                            GoTo exitLoop
                                        End If
                                    End If
                                Else
                                    failCount += 1
                                    If failCount > 5 Then
                                        TlStrp_ReadState.Text = languageDict("LngEditorMsg5") & " " & failCount.ToString() & " " & languageDict("LngEditorMsg6")
                                        GoTo exitLoop
                                    End If
                                End If

                            Case 2 'MB_ERR_BUSY
                                TlStrp_ReadState.Text = languageDict("LngEditorMsg7") 'Modbus Busy
                                MessageBox.Show(languageDict("LngEditorMsg7") & " : " & CStr(MBErrCode(MBHandFunction.MBFuncErrCode)), "Rainbow Plus", MessageBoxButtons.OK)
                                GoTo exitLoop

                            Case 3 'MB_ERR_NORESP
                                TlStrp_ReadState.Text = languageDict("LngEditorMsg8") 'State transition failure. No modbus response received from server
                                MessageBox.Show(languageDict("LngEditorMsg8"), "Rainbow Plus", MessageBoxButtons.OK)
                                GoTo exitLoop

                            Case &HFF 'MB_ERR_OTHER
                                TlStrp_ReadState.Text = languageDict("LngEditorMsg9") 'Modbus otherError
                                MessageBox.Show(languageDict("LngEditorMsg9"), "Rainbow Plus", MessageBoxButtons.OK)

                                GoTo exitLoop
                            ' Any other status also counts toward failCount and retries the same
                            ' page instead of ending at once.
                            Case Else
                                failCount += 1
                                If failCount > 5 Then
                                    TlStrp_ReadState.Text = languageDict("LngEditorMsg5") & " " & failCount.ToString() & " " & languageDict("LngEditorMsg6")
                                    GoTo exitLoop
                                End If

                        End Select

                    End If
                End While
' Every early exit jumps here so the progress bar is reset; the controls are restored after the
' Try on all paths.
exitLoop:

                SetPrgrssBrVal(False, 64, 32, 1, 0)

            Else
                TlStrpLbl1_DataSts.Text = languageDict("Pleasechecktheconnection!")
            End If

        Catch ex As Exception
            ' On an exception the config pages are re-enabled here and again below, and the
            ' progress bar is reset as on the normal path.
            AllConfgTbPgEnbDis(True)
            If False Then MsgBox("WriteLngToDevice() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            SetPrgrssBrVal(False, 64, 32, 1, 0)
        End Try

        FileToolStripMenuItem.Enabled = True
        ToolsToolStripMenuItem.Enabled = True
        LanguageToolStripMenuItem.Enabled = True
        HelpToolStripMenuItem.Enabled = True
        ReadLanguageToolStripMenuItem.Enabled = True
        WriteLngToFileToolStripMenuItem.Enabled = True
        TbCntrl1_Main.Enabled = True
        AllConfgTbPgEnbDis(True)
        TbCntrl_AllViewScd.Enabled = True
        Btn_WrToDev.Enabled = xEnbSts1
        Btn_RdFrmDev.Enabled = xEnbSts2
        Btn_WrToFile.Enabled = xEnbSts3
        Btn_RdFrmFile.Enabled = xEnbSts4
        Btn_Scd_Evnt_Read.Enabled = xEnbSts5
        Btn_Scd_Evnt_Write.Enabled = xEnbSts6
        BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts
    End Sub

    ''' <summary>
    ''' Waits about ms milliseconds as ms separate 1 ms sleeps, each followed by DoEvents so the
    ''' window keeps repainting and other handlers can run. A Sleep(1) can last longer than 1 ms, so
    ''' the total is at least ms.
    ''' </summary>
    Private Sub GUI_Wait(ByVal ms As Integer)
        Dim i As Integer
        i = 0
        While i < ms
            Thread.Sleep(1)
            Application.DoEvents()
            i += 1
        End While
    End Sub

    ''' <summary>
    ''' Reads one status word and tests the bit numbered Sector And &amp;HF: True when that bit is
    ''' clear, False when it is set or the read fails. For Sector 6 the mask is 1 &lt;&lt; 6 = 64,
    ''' so a read value with 64 set gives False. The And &amp;HF keeps the shift within 0 to 15.
    ''' </summary>
    Private Function CheckIAP_Status(ByVal Sector As Integer) As Boolean
        Dim SetValue As API_FlashBit = 1
        Dim RegValue As API_FlashBit

        SetMBVars(&H14B5, &H1, &H1) ' (Channel2AddressLsb Address of  Flash Bits)
        If Glb_ReadHoldingRegister() = 1 Then '(xSetMBDef.MB_OK)
            RegValue = MBRdRegBuf(0)
            If (SetValue << (Sector And &HF)) And RegValue Then
                CheckIAP_Status = False
            Else
                CheckIAP_Status = True
            End If
        Else
            CheckIAP_Status = False
        End If
    End Function


    ''' <summary>
    ''' Writes the .lang layout with BinaryWriter: the three PrmTypInfo entries, the 16384 words of
    ''' DataBuf, then a UInt32 sum of all of them. FileMode.Create replaces an existing file. On any
    ''' exception it shows the message, disposes the stream and returns False.
    ''' </summary>
    Public Function LanguagesSaveToLang(ByVal filename As String, ByRef DataBuf() As UInt16) As Boolean

        Dim CmpltCS, cntr, cntigrs As Integer
        Dim fstream As FileStream = Nothing
        Dim BnryWrtr As BinaryWriter

        Dim retOk As Boolean

        Try
            fstream = New FileStream(filename, FileMode.Create, FileAccess.Write)
            BnryWrtr = New BinaryWriter(fstream)

            CmpltCS = 0
            For cntr = 0 To 2
                CmpltCS = CmpltCS + PrmTypInfo(cntr)
                BnryWrtr.Write(PrmTypInfo(cntr))
            Next
            ' DataBuf must hold at least &H4000 words; a shorter array throws inside the Try and
            ' the save counts as failed.
            For cntigrs = 0 To &H3FFF
                CmpltCS = CmpltCS + DataBuf(cntigrs)
                BnryWrtr.Write(DataBuf(cntigrs))
            Next

            ' When every value is at most 65535 the Integer sum stays positive: 16387 values of
            ' 65535 total 1,073,922,045, below Integer.MaxValue, so ToUInt32 does not overflow.
            BnryWrtr.Write(System.Convert.ToUInt32(CmpltCS And &HFFFFFFFF))

            BnryWrtr.Close()
            fstream.Close()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            If fstream IsNot Nothing Then
                Try
                    fstream.Dispose()
                Catch
                End Try
            End If
            retOk = False
            GoTo exitFunct
        End Try
        retOk = True
exitFunct:
        Return retOk
    End Function

    ''' <summary>
    ''' Loads a .lang file into PrmTypInfo and DataBuf and checks it. The file must be exactly (3 +
    ''' &amp;H4000) * 2 + 4 = 32778 bytes: three header words, 16384 data words and a four-byte sum.
    ''' A wrong length, a sum mismatch or an exception clears PrmTypInfo, shows a message and
    ''' returns False.
    ''' </summary>
    Public Function LanguagesLoadToLang(ByVal filename As String, ByRef DataBuf() As UInt16) As Boolean
        Dim compltChkSum As Integer = 0
        Dim RetOk As Boolean = False
        Dim cntr, cntigrs As Integer
        Dim myUint16 As UInt16 = &H0
        Dim fstream As FileStream = Nothing
        Dim binaryReader As BinaryReader

        Try
            fstream = New FileStream(filename, FileMode.Open, FileAccess.Read)
            binaryReader = New BinaryReader(fstream)


            ' The length is checked before anything is read, so a short or padded file is rejected
            ' without a partial load.
            If fstream.Length = (3 + &H4000) * 2 + 4 Then
                For cntr = 0 To 2
                    myUint16 = binaryReader.ReadUInt16()
                    compltChkSum = compltChkSum + myUint16
                    PrmTypInfo(cntr) = myUint16
                Next

                For cntigrs = 0 To &H3FFF
                    myUint16 = binaryReader.ReadUInt16()
                    compltChkSum = compltChkSum + myUint16
                    ' Both arrays are filled before the sum is compared, so after a failed check
                    ' DataBuf still holds the rejected file's words; only PrmTypInfo is cleared.
                    DataBuf(cntigrs) = myUint16
                Next
                ' The stored sum must equal the running sum of all 16387 words just read.
                If binaryReader.ReadUInt32() = System.Convert.ToUInt32(compltChkSum And &HFFFFFFFF) Then RetOk = True Else RetOk = False : Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length) : MsgBox(languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            Else
                RetOk = False
                Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                MsgBox(languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            End If
            binaryReader.Close()
            fstream.Close()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
            LanguagesLoadToLang = False
            If fstream IsNot Nothing Then fstream.Close()
            GoTo exitFunct
        End Try
        LanguagesLoadToLang = RetOk
exitFunct:
    End Function
#End Region

    ''' <summary>
    ''' Maps a sender-type index to group 0, 1 or 2; any other index, including 0, returns -1.
    ''' CompareSender compares this group with each XML sender's type.
    ''' </summary>
    Public Function FindSelectAnalogInputType(ByVal index As Integer) As Integer
        FindSelectAnalogInputType = -1
        Try
            Select Case index
                Case 1, 2, 13 'Pressure, GenReactivePower, BusFrequency
                    FindSelectAnalogInputType = 0
                Case 3, 4, 7, 8, 9, 10, 11, 12, 14 'Temp, CmpAvrgCurrent, MainAvrgCurrent, GenAvrgVoltage, GenFrequency, MainFrequency, BusVoltage, GenActivePw, MainActivePw 
                    FindSelectAnalogInputType = 1
                Case 5, 6, 15 ' CoolantLevel, FuelLevel, AnalogChrgMainCurrent
                    FindSelectAnalogInputType = 2

            End Select
        Catch ex As Exception
            If False Then MessageBox.Show("MainFrmm/FindSelectAnalogInputType() -->" _
                                               & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Refreshes the unit-function picture for the current DeviceType whenever the selection
    ''' changes.
    ''' </summary>
    Private Sub CmbBx_Cnfg_UntFnctntly_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_Cnfg_UntFnctntly.SelectedIndexChanged ' Unit Functionality Is Changing                              ' Selected Index Should Be Loaded Next Page
        Try
            ChangeUnitFunctPicture(DeviceType, CmbBx_Cnfg_UntFnctntly.SelectedIndex)
        Catch ex As Exception
            If False Then MessageBox.Show(ex.Message & vbCrLf & "MainFrmm/CmbBx_Cnfg_UntFnctntly_SelectedIndexChanged()", MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Device types 1 and 2 use the same images for indexes 0 to 4, and index 5 clears the picture;
    ''' any other device type or index leaves the current image in place.
    ''' </summary>
    Private Sub ChangeUnitFunctPicture(ByVal devType As Integer, ByVal slctIndex As Integer)
        Try
            If devType = 1 Then
                Select Case slctIndex
                    Case 0
                        PicBx_UntFunct.Image = My.Resources.amf
                    Case 1
                        PicBx_UntFunct.Image = My.Resources.ats
                    Case 2
                        PicBx_UntFunct.Image = My.Resources.remstart
                    Case 3
                        PicBx_UntFunct.Image = My.Resources.synch
                    Case 4
                        PicBx_UntFunct.Image = My.Resources.mainssynch
                    Case 5
                        PicBx_UntFunct.Image = Nothing
                End Select
            ElseIf devType = 2 Then 'EDeviceType.D9002D

                Select Case slctIndex
                    Case 0
                        PicBx_UntFunct.Image = My.Resources.amf
                    Case 1
                        PicBx_UntFunct.Image = My.Resources.ats
                    Case 2
                        PicBx_UntFunct.Image = My.Resources.remstart
                    Case 3
                        PicBx_UntFunct.Image = My.Resources.synch
                    Case 4
                        PicBx_UntFunct.Image = My.Resources.mainssynch
                    Case 5
                        PicBx_UntFunct.Image = Nothing
                End Select
            End If

        Catch ex As Exception
            If False Then MessageBox.Show(ex.Message & vbCrLf & "MainFrmm/ChangeUnitFunctPicture()", MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Finds display text for sender idxOfSender. An XML sender matches when it has exactly
    ''' numOfSender pairs equal to sndOfTbl(idxOfSender, n, 0) and (idxOfSender, n, 1) in
    ''' enumeration order, and its type equals the group FindSelectAnalogInputType gives for
    ''' slctCmbBxSndTypIdx. Returns "---" when nothing matches or an exception occurs, such as a key
    ''' missing from dictXMLSenderType.
    ''' </summary>
    Private Function CompareSender(ByVal listXMLSender As List(Of Dictionary(Of Integer, Integer)), ByVal numOfSender As Integer, ByVal sndOfTbl(,,) As Short, ByVal idxOfSender As Integer, ByVal slctCmbBxSndTypIdx As Integer, ByVal dictXMLSenderType As Dictionary(Of Integer, Integer), ByVal dictXMLSenderText As Dictionary(Of Integer, String)) As String
        Dim senderText As String = "---"
        Dim cntrSender, cntNumOfSender As Integer
        Dim senderDFType As Integer
        Try
            For cntrSender = 0 To listXMLSender.Count - 1
                If listXMLSender(cntrSender).Count = numOfSender Then
                    cntNumOfSender = 0
                    For Each xdictMenuFrm As KeyValuePair(Of Integer, Integer) In listXMLSender(cntrSender)
                        ' The first differing pair rejects this candidate; Exit For leaves only
                        ' the inner loop, so the search goes on with the next list entry.
                        If xdictMenuFrm.Key <> sndOfTbl(idxOfSender, cntNumOfSender, 0) Or xdictMenuFrm.Value <> sndOfTbl(idxOfSender, cntNumOfSender, 1) Then
                            Exit For
                        End If
                        cntNumOfSender += 1
                        If cntNumOfSender = numOfSender Then
                            senderDFType = FindSelectAnalogInputType(slctCmbBxSndTypIdx)
                            ' Exit For again leaves only the inner loop, so when several entries
                            ' match, the last one in the list supplies the text.
                            If senderDFType = dictXMLSenderType(cntrSender) Then
                                senderText = dictXMLSenderText(cntrSender)
                                Exit For
                            End If
                        End If
                    Next
                End If
            Next cntrSender
        Catch ex As Exception
            If False Then MessageBox.Show(ex.Message & vbCrLf & "MainFrmm/CompareSender()-->", MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            senderText = "---"
        End Try
        Return senderText
    End Function

    Private Sub NumUpDwn_Opt_StartChargeVoltage_ValueChanged(sender As System.Object, e As System.EventArgs)
        ' The track bar holds volts times ten: a box value of 12.5 sets the bar to 125, and the
        ' Scroll handler divides by 10 to go back. Both directions sync only while AllEvntEnb is
        ' True.
        If AllEvntEnb Then TrckBr_Dc_Opt_StartChargeVoltage.Value = NumUpDwn_Opt_StartChargeVoltage.Value * 10

    End Sub

    Private Sub TrckBr_Dc_Opt_StartChargeVoltage_Scroll(sender As System.Object, e As System.EventArgs)
        If AllEvntEnb Then NumUpDwn_Opt_StartChargeVoltage.Value = TrckBr_Dc_Opt_StartChargeVoltage.Value / 10D

    End Sub

    Private Sub NumUpDwn_Opt_StartChangeTimeThreshold_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Opt_StartChangeTimeThreshold.ValueChanged
        ' The time threshold uses the same value on both controls, with no scaling.
        If AllEvntEnb Then TrckBr_Dc_Opt_StartChangeTimeThreshold.Value = NumUpDwn_Opt_StartChangeTimeThreshold.Value

    End Sub

    Private Sub TrckBr_Dc_Opt_StartChangeTimeThreshold_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Dc_Opt_StartChangeTimeThreshold.Scroll
        If AllEvntEnb Then NumUpDwn_Opt_StartChangeTimeThreshold.Value = TrckBr_Dc_Opt_StartChangeTimeThreshold.Value

    End Sub

    Private Sub NumUpDwn_Opt_MustStartVolt_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Opt_MustStartVolt.ValueChanged
        ' Same tenfold scaling as the charge voltage: 24.0 in the box becomes 240 on the bar.
        If AllEvntEnb Then TrckBr_Dc_Opt_MustStartVolt.Value = NumUpDwn_Opt_MustStartVolt.Value * 10

    End Sub

    Private Sub TrckBr_Dc_Opt_MustStartVolt_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Dc_Opt_MustStartVolt.Scroll
        If AllEvntEnb Then NumUpDwn_Opt_MustStartVolt.Value = TrckBr_Dc_Opt_MustStartVolt.Value / 10D

    End Sub

End Class

End Namespace
