' Moves the device's language table between the device, .lang files and this form, and queues
' counter-reset requests from the reset buttons. A device read selects each of eight pages through
' a single-register write and copies its holding registers into LngReadBufTmp, which
' WriteLngToFile then stores as a .lang file. An upload loads a .lang file into LngWriteBufTmp and
' sends it back page by page, committing and checking each page before the next. Both paths
' disable the form's buttons and menus during the run and restore them afterwards. With scan mode
' and the connection both active, the menu handlers only set RequestType and the pending flags;
' the reset buttons always work that way.
Imports System.Threading
Imports UserControl
Imports System.Math
Imports System.IO

Namespace D9001D
Partial Public Class MainFrm_D470
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When True together with ConnectStatus, the language save and upload menu handlers queue a
    ''' request instead of running the transfer directly.
    ''' </summary>
    Public ScanModeActive As Boolean
    ''' <summary>
    ''' Set by each reset button before it queues its request; the same number names different
    ''' counters under RequestType 6 and 18, so it has to be taken together with RequestType.
    ''' </summary>
    Private CounterResetIndex As Integer  ' Index for reset conter, start from 1

    ''' <summary>
    ''' Both hold the 16384-word language image as eight pages of 2048 words: LngReadBufTmp is
    ''' filled from the device and saved to file, LngWriteBufTmp is filled from a file and sent to
    ''' the device.
    ''' </summary>
    Private LngReadBufTmp(), LngWriteBufTmp() As UInt16

    ''' <summary>
    ''' Folder of the last .lang file saved or opened; both dialogs start there, and it is also
    ''' copied into My.Settings.CnfgPrmPath.
    ''' </summary>
    Private LangFilePathStr As String

#Region "----------------------- File/Read Device - Language------------------------------"
    ''' <summary>
    ''' Opens LanguageForm modally; nothing here reads a result from it.
    ''' </summary>
    Private Sub LanguageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LanguageToolStripMenuItem.Click
        Dim f1 As LanguageForm = New LanguageForm
        f1.ShowDialog()
    End Sub

    ''' <summary>
    ''' With scan mode on and connected, records request code 15 and sets the pending flags instead
    ''' of saving now; otherwise the file save dialog runs at once.
    ''' </summary>
    Private Sub WriteLngToFileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles WriteLngToFileToolStripMenuItem.Click
        If ScanModeActive = True And ConnectStatus = True Then
            RequestType = 15
            RequestPending = True
            FastRqstRspns = True
        Else
            WriteLngToFile()
        End If
    End Sub

    ''' <summary>
    ''' Only queues request 14, and only when MBVariable.AllEvntEnb is True; unlike the other
    ''' language handlers it has no direct path, so nothing happens otherwise.
    ''' </summary>
    Private Sub ReadLanguageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ReadLanguageToolStripMenuItem.Click
        If MBVariable.AllEvntEnb = True Then
            RequestType = 14
            RequestPending = True
            FastRqstRspns = True
        End If
    End Sub

    ''' <summary>
    ''' Wrapper over GetAllLanguage with no extra steps.
    ''' </summary>
    Private Sub LngReadFromDevice()
        Call GetAllLanguage()
    End Sub

    ''' <summary>
    ''' Reads all eight language pages into LngReadBufTmp in order. Each page is first selected
    ''' through SelectLngPage, then read with one holding-register request, and its MBRdRegBufIx
    ''' words land at offset page*2048; for page 3 that is 6144. Any failed select or read stops at
    ''' that page, leaving earlier pages copied and later ones untouched.
    ''' </summary>
    Private Sub GetAllLanguage()
        Dim MBReadVar As Byte                                           ' ret read handling register 
        Dim j As Integer
        Dim i As Byte
        Dim xx As Byte
        Try
            xx = 0
            MBReadVar = 0
            j = 0
            ' Opens the progress bar; the same call with False closes it on every exit path below.
            Call SetPrgrssBrVal(True, &H40, GnrlSer2TimeCntrRst, 17, 0)
            TlStrp_ReadState.Text = "Language Read Started"

            For i = 0 To (8 - 1)
                xx = SelectLngPage(i)
                ' Pause between switching the page and reading it.
                Call Delay100ms(2)
                If xx = 1 Then
                    ' Uses the same SetMBVars arguments as the page write in WriteLngToDevice.
                    Call SetMBVars(3072, &H40, GnrlSer2TimeCntrRst)     ' Set data for read holding register
                    MBReadVar = Glb_ReadHoldingRegister()            ' ret read handling register     

                    If MBReadVar = 1 Then
                        ' Copies only as many words as the read returned, so a short read leaves
                        ' the rest of that page's 2048 slots as they were.
                        For j = 0 To MBRdRegBufIx - 1
                            LngReadBufTmp(i * 2048 + j) = MBRdRegBuf(j)
                        Next
                    Else
                        ' On failure the event read button is re-enabled, the bar closed and the
                        ' status set before leaving; the finished message is never shown.
                        Btn_Scd_Evnt_Read.Enabled = True
                        Call SetPrgrssBrVal(False, &H40, GnrlSer2TimeCntrRst, 1, 0)
                        TlStrp_ReadState.Text = "Language Read Fail"
                        Exit Sub
                    End If
                Else
                    Btn_Scd_Evnt_Read.Enabled = True
                    Call SetPrgrssBrVal(False, &H40, GnrlSer2TimeCntrRst, 1, 0)
                    TlStrp_ReadState.Text = "Language Read Fail"
                    Exit Sub
                End If

            Next
            Call SetPrgrssBrVal(False, &H40, GnrlSer2TimeCntrRst, 1, 0)
            TlStrp_ReadState.Text = "Language Read Finished"
            ' Short sleep and DoEvents let the status text and bar repaint before returning.
            System.Threading.Thread.Sleep(20)
            System.Windows.Forms.Application.DoEvents()

        Catch m As Exception
            ' An exception only closes the bar; the status text keeps its last value.
            Call SetPrgrssBrVal(False, &H40, GnrlSer2TimeCntrRst, 1, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Saves LngReadBufTmp to a .lang file chosen by the user. All transfer buttons and the mode
    ''' menu item are remembered and disabled first, and the Finally block puts each back to its
    ''' remembered state whatever happens, including a cancelled dialog or an exception.
    ''' </summary>
    Private Sub WriteLngToFile()
        Dim ConnectStus As Boolean
        Dim Btn_WrToDevEn As Boolean                          ' Save button enable status
        Dim Btn_RdFrmDevEn As Boolean                         ' Read button enable status
        Dim Btn_RdFrmFileEn As Boolean
        Dim Btn_WrToFileEn As Boolean
        Dim Btn_RdEvntEn As Boolean
        Dim Btn_WrEvntEn As Boolean
        Try
            BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
            BtMdTlStrpMnItm.Enabled = False

            Btn_WrToDevEn = Btn_WrToDev.Enabled
            Btn_WrToDev.Enabled = False
            Btn_RdFrmDevEn = Btn_RdFrmDev.Enabled
            Btn_RdFrmDev.Enabled = False
            Btn_WrToFileEn = Btn_WrToFile.Enabled
            Btn_WrToFile.Enabled = False
            Btn_RdFrmFileEn = Btn_RdFrmFile.Enabled
            Btn_RdFrmFile.Enabled = False
            Btn_RdEvntEn = Btn_Scd_Evnt_Read.Enabled
            Btn_Scd_Evnt_Read.Enabled = False
            Btn_WrEvntEn = Btn_Scd_Evnt_Write.Enabled
            Btn_Scd_Evnt_Write.Enabled = False

            Dim dloglngsavetoflashTest As SaveFileDialog = New SaveFileDialog()
            With dloglngsavetoflashTest
                .Title = "Language Save To File"
                .AddExtension = True
                .Filter = "Parameters File (*.lang)|*.lang"
                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory = LangFilePathStr

                ' FileSaveTime feeds the default name; for PrmTypInfo(0) = &H1A2B and slave
                ' address 7 the name starts Language2_1A2B_ID007_, followed by day-month-year and
                ' hour-minute-second of that moment.
                FileSaveTime = Now
                dloglngsavetoflashTest.FileName = "Language2_" & PrmTypInfo(0).ToString("X4") & "_ID" & _
                                        String.Format("{0:000}", MBSlvAddrVar) & "_" & _
                      String.Format("{0:ddMMyy}_{1:HHmmss}", FileSaveTime, FileSaveTime)

                ' Cancelling skips the write and leaves the stored folder unchanged.
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    Dim filecrcerr As Boolean
                    ' True means the file was written; on failure LanguagesSaveToLang has already
                    ' shown its own message, so nothing more is shown here.
                    filecrcerr = LanguagesSaveToLang(.FileName, LngReadBufTmp)
                    If filecrcerr = True Then
                        MsgBox(languageDict("WriteOK"), MsgBoxStyle.Information, "Language Save To File")
                    End If

                    ' The folder is remembered even when the write failed, as long as the dialog
                    ' returned OK.
                    Dim FileIsn As FileInfo = New FileInfo(.FileName)
                    LangFilePathStr = FileIsn.DirectoryName

                    My.Settings.CnfgPrmPath = LangFilePathStr
                End If
            End With

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
        Finally
            ' Runs on every exit, before the controls are restored.
            Call SetWrRegBufChckSum(False)
            Btn_WrToDev.Enabled = Btn_WrToDevEn
            Btn_RdFrmDev.Enabled = Btn_RdFrmDevEn
            Btn_RdFrmFile.Enabled = Btn_RdFrmFileEn
            Btn_WrToFile.Enabled = Btn_WrToFileEn
            Btn_Scd_Evnt_Read.Enabled = Btn_RdEvntEn
            Btn_Scd_Evnt_Write.Enabled = Btn_WrEvntEn
            BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts

        End Try
    End Sub

    ''' <summary>
    ''' Selects a language page by writing PageNum to register 8218 as a single register. Returns
    ''' the write result unchanged, which GetAllLanguage treats as success only when it is 1; any
    ''' exception becomes 0, which that caller treats as failure.
    ''' </summary>
    Public Function SelectLngPage(ByVal PageNum As Byte) As Byte
        Try
            Dim MBRetValV1 As Byte = 0
            Call SetMBVars(8218, 1, 1)
            MBRegisterDataVar = PageNum
            MBRetValV1 = Glb_WriteSingleRegister()
            Return MBRetValV1
        Catch ex As Exception
            Return 0
        End Try
    End Function
#End Region

#Region "------------------------ Write To Device/Read From File – Language -----------------------------"

    ''' <summary>
    ''' Same gating as the save handler, with request code 16; outside scan mode the upload runs
    ''' directly.
    ''' </summary>
    Private Sub UploadLanguageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles UploadLanguageToolStripMenuItem.Click
        If ScanModeActive = True And ConnectStatus = True Then
            RequestType = 16
            RequestPending = True
            FastRqstRspns = True
        Else
            Call UploadLanguage()
        End If
    End Sub

    ''' <summary>
    ''' Upload is two steps: the file must load and pass its checksum before anything is sent to the
    ''' device.
    ''' </summary>
    Private Sub UploadLanguage()
        Dim RdFromFileOK As Boolean                           ' Read from file ok flag  
        RdFromFileOK = False
        ' The False passed in comes back unchanged when the dialog is cancelled or the load fails.
        RdFromFileOK = ReadLngFromFile(RdFromFileOK)
        If RdFromFileOK = True Then
            Call WriteLngToDevice()
        End If
    End Sub

    ''' <summary>
    ''' Lets the user pick a .lang file and loads it into LngWriteBufTmp and PrmTypInfo. Returns
    ''' True only when LanguagesLoadToLang accepted the file; exceptions are swallowed and give the
    ''' incoming flag back.
    ''' </summary>
    Private Function ReadLngFromFile(ByVal rdFromFileOK As Boolean) As Boolean
        Dim Btn_RdFrmDevEn As Boolean                         ' Read button enable status
        Dim Btn_WrToDevEn As Boolean, Btn_WrToFileEn As Boolean  ' Save button enable status
        Dim Btn_RdEvntEn, Btn_WrEvntEn As Boolean

        ' The open-from-file button is disabled without saving its state and is set back to True
        ' at the end rather than restored.
        Btn_RdFrmFile.Enabled = False
        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        Btn_RdFrmDevEn = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False
        Btn_WrToDevEn = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False
        Btn_WrToFileEn = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False
        Btn_RdEvntEn = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False
        Btn_WrEvntEn = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False
        Try

            Dim opnloglngTest As OpenFileDialog = New OpenFileDialog()
            With opnloglngTest
                .Title = languageDict("ParametersLoadFromFile")
                .Filter = "Language File (*.lang)|*.lang"
                .AddExtension = True
                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory = LangFilePathStr

                FileSaveTime = Now
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    Dim filecrcerr As Boolean
                    filecrcerr = LanguagesLoadToLang(.FileName, LngWriteBufTmp)
                    If filecrcerr = True Then
                        TlStrp_ReadState.Text = languageDict("LngReadFromFileOK")
                        rdFromFileOK = True
                    End If

                    ' The folder is stored even when the file was rejected.
                    Dim FileIsn As FileInfo = New FileInfo(.FileName)
                    LangFilePathStr = FileIsn.DirectoryName

                    My.Settings.CnfgPrmPath = LangFilePathStr
                End If
            End With

        Catch ex As Exception
        End Try
        Btn_RdFrmFile.Enabled = True
        Btn_RdFrmDev.Enabled = Btn_RdFrmDevEn
        Btn_WrToDev.Enabled = Btn_WrToDevEn
        Btn_WrToFile.Enabled = Btn_WrToFileEn
        Btn_Scd_Evnt_Read.Enabled = Btn_RdEvntEn
        Btn_Scd_Evnt_Write.Enabled = Btn_WrEvntEn
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
        Return rdFromFileOK
    End Function

    ''' <summary>
    ''' Sends LngWriteBufTmp to the device as eight pages of 2048 words. For each page the words are
    ''' copied into MBWrRegBuf and written as a block, then 4 + page is written to register 8223
    ''' and, after GUI_Wait, CheckIAP_Status must report that sector clear before the next page.
    ''' Almost all of the form's controls are disabled for the run; menus are turned back on
    ''' unconditionally and buttons restored to their saved states.
    ''' </summary>
    Private Sub WriteLngToDevice()
        Dim Btn_RdFrmDevEn As Boolean                         ' Read button enable status
        Dim Btn_WrToDevEn As Boolean, Btn_WrToFileEn As Boolean  ' Save button enable status
        Dim Btn_RdFrmFileEn As Boolean
        Dim Btn_RdEvntEn, Btn_WrEvntEn As Boolean

        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        Btn_WrToDevEn = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False
        Btn_RdFrmDevEn = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False
        Btn_WrToFileEn = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False
        Btn_RdFrmFileEn = Btn_RdFrmFile.Enabled
        Btn_RdFrmFile.Enabled = False
        Btn_RdEvntEn = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False
        Btn_WrEvntEn = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False


        TbCntrl1_Main.Enabled = False
        TbCntrl_AllViewScd.Enabled = False
        FileToolStripMenuItem.Enabled = False
        ToolsToolStripMenuItem.Enabled = False
        LanguageToolStripMenuItem.Enabled = False
        HelpToolStripMenuItem.Enabled = False
        ReadLanguageToolStripMenuItem.Enabled = False
        WriteLngToFileToolStripMenuItem.Enabled = False

        Call AllConfgTbPgEnbDis(False)                                  ' All tab page in Configuration tab conrol disable

        ' Counts failed attempts across the whole upload; see the retry rule below.
        Dim RcCnt As Integer = 0
        Try


            ' Without a connection nothing is sent and only the status label changes.
            If ConnectStatus = True Then
                Dim TempLoad As Integer
                Dim Add As Short
                Dim yy, zz As Integer
                TempLoad = 0
                yy = 0
                Call SetPrgrssBrVal(True, &H40, GnrlSer2TimeCntrRst, 17, 1)

                While (TempLoad < 8)
                    For zz = 0 To (2 * 1024 - 1)
                        ' Add is a Short; the largest index, 7*2048 + 2047 = 16383, still fits.
                        Add = zz + TempLoad * 2048
                        MBWrRegBuf(zz) = LngWriteBufTmp(Add)
                    Next
                    ' Keeps the form responsive between pages, since the whole upload runs inside
                    ' the click path.
                    System.Windows.Forms.Application.DoEvents()
                    Dim MBWriteVar As Byte
                    Call SetMBVars(3072, &H40, GnrlSer2TimeCntrRst)
                    TlStrp_ReadState.Text = languageDict("Processing") & "..."
                    MBWriteVar = Glb_WriteMultiRegister()
                    ' A page advances only after the multi-register write, the commit register and
                    ' the status check all succeed. Results 0, 2, 3 and 255 end the upload at once.
                    If MBWriteVar >= 0 Then
                        Select Case MBWriteVar
                            Case 0
                                MessageBox.Show(languageDict("LngEditorMsg2"), "Rainbow Plus", MessageBoxButtons.OK)
                                Exit While
                            Case 1 ' Write Finished OK
                                Dim AkWrRet As Short

                                ' Page 0 is committed with value 4 and page 7 with 11, the same
                                ' number later passed to CheckIAP_Status.
                                MBRegisterDataVar = 4 + TempLoad
                                Call SetMBVars(8223, 1, 1)
                                AkWrRet = Glb_WriteSingleRegister()
                                If AkWrRet > 0 Then
                                    TlStrp_ReadState.Text = languageDict("LngEditorMsg3") & " : " & TempLoad.ToString
                                    ' Waits about MaxEventNum milliseconds while still pumping
                                    ' messages before checking the status.
                                    Call GUI_Wait(MaxEventNum)
                                    ' False here means the sector's status bit is still set or the
                                    ' status read failed; either counts as a retry.
                                    If CheckIAP_Status(TempLoad + 4) = True Then
                                        TlStrp_ReadState.Text = languageDict("LngEditorMsg4") & " :  " & TempLoad.ToString
                                        TempLoad = TempLoad + 1
                                        ' After the eighth page TempLoad is 8 and the While
                                        ' condition ends the loop.
                                        If TempLoad = 8 Then
                                            TlStrp_ReadState.Text = languageDict("LngWrToDevOK")
                                        End If
                                    Else
                                        ' RcCnt is not reset between pages, so the limit covers
                                        ' the whole upload. The sixth failed write or status check on any
                                        ' mix of pages ends it, and TempLoad stays put so the same
                                        ' page is sent again.
                                        RcCnt = RcCnt + 1
                                        If RcCnt > 5 Then
                                            TlStrp_ReadState.Text = languageDict("LngEditorMsg5") & " " & RcCnt.ToString & " " & languageDict("LngEditorMsg6")
                                            Exit While
                                        End If
                                    End If
                                Else
                                    ' The commit register write failed; this is counted against
                                    ' the same limit and the page is rewritten.
                                    RcCnt = RcCnt + 1
                                    If RcCnt > 5 Then
                                        TlStrp_ReadState.Text = languageDict("LngEditorMsg5") & " " & RcCnt.ToString & " " & languageDict("LngEditorMsg6")
                                        Exit While
                                    End If
                                End If
                            Case 2
                                TlStrp_ReadState.Text = languageDict("LngEditorMsg7")
                                ' The message adds the text MBErrCode gives for the last function
                                ' error code held in MBHandFunction.
                                MessageBox.Show(languageDict("LngEditorMsg7") & " : " & MBErrCode(MBHandFunction.MBFuncErrCode), "Rainbow Plus", MessageBoxButtons.OK)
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
                                ' Any other result is retried like a failed commit.
                                RcCnt = RcCnt + 1
                                If RcCnt > 5 Then
                                    TlStrp_ReadState.Text = languageDict("LngEditorMsg5") & " " & RcCnt.ToString & " " & languageDict("LngEditorMsg6")
                                    Exit While
                                End If
                        End Select
                    End If
                End While

                ' Closes the bar whether the loop ended normally or through Exit While.
                Call SetPrgrssBrVal(False, &H40, GnrlSer2TimeCntrRst, 1, 0)
            Else
                TlStrpLbl1_DataSts.Text = languageDict("Pleasechecktheconnection!")
            End If

        Catch m As Exception
            ' On an exception the error is shown, the controls are re-enabled here and again below,
            ' and the progress bar is closed.
            MsgBox(m.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            Call AllConfgTbPgEnbDis(True)
            Call SetPrgrssBrVal(False, &H40, GnrlSer2TimeCntrRst, 1, 0)
        End Try
        ' Runs after both the normal and the exception path, so menus always end enabled even if
        ' they were disabled before the upload.
        FileToolStripMenuItem.Enabled = True
        ToolsToolStripMenuItem.Enabled = True
        LanguageToolStripMenuItem.Enabled = True
        HelpToolStripMenuItem.Enabled = True
        ReadLanguageToolStripMenuItem.Enabled = True
        WriteLngToFileToolStripMenuItem.Enabled = True

        TbCntrl1_Main.Enabled = True
        Call AllConfgTbPgEnbDis(True)
        TbCntrl_AllViewScd.Enabled = True
        Btn_WrToDev.Enabled = Btn_WrToDevEn
        Btn_RdFrmDev.Enabled = Btn_RdFrmDevEn
        Btn_WrToFile.Enabled = Btn_WrToFileEn
        Btn_RdFrmFile.Enabled = Btn_RdFrmFileEn
        Btn_Scd_Evnt_Read.Enabled = Btn_RdEvntEn
        Btn_Scd_Evnt_Write.Enabled = Btn_WrEvntEn
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
    End Sub

    ''' <summary>
    ''' Runs ms iterations of a 1 ms sleep, pumping messages each time so the form keeps repainting;
    ''' the real wait is at least ms milliseconds and can be longer because Sleep(1) may last more
    ''' than a millisecond.
    ''' </summary>
    Private Sub GUI_Wait(ByVal ms As Integer)
        Dim i As Integer = 0
        Do While i < ms
            System.Threading.Thread.Sleep(1)
            System.Windows.Forms.Application.DoEvents()
            i = i + 1
        Loop
    End Sub

    ''' <summary>
    ''' Reads one holding register at DevAddr_IAPSts and tests bit (Sector And 15) of it. A set bit
    ''' or a failed read gives False; a clear bit gives True. For Sector 5 the mask is 1 &lt;&lt; 5
    ''' = 32, so a value of &amp;H20 returns False and 0 returns True.
    ''' </summary>
    Private Function CheckIAP_Status(ByVal Sector As Integer) As Boolean
        Dim SecV, RdVal As UInt16
        SecV = 1
        Call SetMBVars(DevAddr_IAPSts, &H3, 1)
        If Glb_ReadHoldingRegister() = 1 Then
            RdVal = MBRdRegBuf(0)
            If ((SecV << (Sector And &HF)) And RdVal) > 0 Then Return False
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Writes the .lang layout: three PrmTypInfo values, the 16384 words of DataBuf, then a UInt32
    ''' sum of everything written, in BinaryWriter's little-endian order. Returns True on success;
    ''' any exception shows its message and returns False. The loader accepts only 32778 bytes, that
    ''' is three 16-bit header words, 32768 data bytes and the 4-byte sum.
    ''' </summary>
    Function LanguagesSaveToLang(ByVal filename As String, ByRef DataBuf() As UShort) As Boolean

        Try
            Using fs As FileStream = New FileStream(filename, FileMode.Create, FileAccess.Write)
            Using w As BinaryWriter = New BinaryWriter(fs)
            Dim crccheck, ix, ix1 As Integer

            crccheck = 0
            ix = 0
            While ix < 3
                crccheck = crccheck + PrmTypInfo(ix)
                w.Write(PrmTypInfo(ix))
                ix = ix + 1
            End While
            ix1 = 0
            While ix1 < 16384
                crccheck = crccheck + DataBuf(ix1)
                w.Write(DataBuf(ix1))
                ix1 = ix1 + 1
            End While

            ' &HFFFFFFFF is the Integer literal -1 in Visual Basic, so the And leaves the sum as
            ' it is; Convert.ToUInt32 then needs it to be non-negative.
            w.Write(Convert.ToUInt32(crccheck And &HFFFFFFFF))
            End Using
            End Using

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            Return False
        End Try
        Return True

    End Function


    ''' <summary>
    ''' Reads a .lang file back: the length must be exactly 32778 bytes, the three header words go
    ''' into PrmTypInfo and 16384 words into DataBuf, and the stored UInt32 must equal the sum of
    ''' all 16387 words. Returns True only then; a wrong length, a wrong sum or an exception clears
    ''' PrmTypInfo, shows a message and returns False.
    ''' </summary>
    Function LanguagesLoadToLang(ByVal filename As String, ByRef DataBuf() As UShort) As Boolean
        Dim fileisOK As Boolean = False
        Try
            Using fs As FileStream = New FileStream(filename, FileMode.Open, FileAccess.Read)
            Using r As BinaryReader = New BinaryReader(fs)
            Dim crccheck As Integer = 0, u16dd As UInt16 = 0
            Dim ix, ix1 As Integer
            ix = 0
            ' Checking the size first means every read below has data, so a truncated file never
            ' reaches ReadUInt16.
            If (fs.Length = 32778) Then
                While ix < 3
                    u16dd = r.ReadUInt16()
                    crccheck = crccheck + u16dd
                    PrmTypInfo(ix) = u16dd
                    ix = ix + 1
                End While

                ix1 = 0
                ' DataBuf is filled before the sum is compared, so a rejected file still leaves
                ' its words in the buffer; only PrmTypInfo is cleared.
                While ix1 < 16384
                    u16dd = r.ReadUInt16()
                    crccheck = crccheck + u16dd
                    DataBuf(ix1) = u16dd
                    ix1 = ix1 + 1
                End While

                ' Every value is a UInt16, so the sum is at most 16387 * 65535 = 1,073,922,045,
                ' below Int32.MaxValue; it stays non-negative and the conversion cannot throw.
                If r.ReadUInt32() = Convert.ToUInt32(crccheck And &HFFFFFFFF) Then
                    fileisOK = True
                Else
                    fileisOK = False
                    Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                    MsgBox(languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
                End If
            Else
                fileisOK = False
                Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                MsgBox(languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            End If
            r.Close()
            fs.Close()
            End Using
            End Using
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
            Return False
        End Try
        Return fileisOK
    End Function
#End Region

#Region "-----------------------------------------------------------------------------------"

    ''' <summary>
    ''' Maps a sender type combo index to one of three groups: 1, 2 and 13 give 0; 3, 4, 7 to 12 and
    ''' 14 give 1; 5, 6 and 15 give 2. Any other index, including 0 and negatives, falls through to
    ''' -1; for index 9 the result is 1.
    ''' </summary>
    Public Function FindSelectAnalogInputType(ByVal index As Integer) As Integer
        Dim selectinx As Integer = -1
        Try

            Select Case index
                Case 1 To 2, 13
                    Return 0

                Case 3 To 4, 7 To 12, 14
                    Return 1

                Case 5 To 6, 15
                    Return 2

            End Select
        Catch msg As Exception
            Return selectinx
        End Try
        Return selectinx
    End Function

    ''' <summary>
    ''' Looks for an entry in listXMLSender whose key/value pairs match the first numOfSender rows
    ''' of sndOfTbl for idxOfSender, column 0 against the key and column 1 against the value, in the
    ''' order the dictionary enumerates them. A full match counts only when the group from
    ''' FindSelectAnalogInputType equals dictXMLSenderType at the same position, and then the text
    ''' at that position is returned. Without a match the result is "---".
    ''' </summary>
    Private Function CompareSender(ByVal listXMLSender As List(Of Dictionary(Of Integer, Integer)), _
                                   ByVal numOfSender As Integer, _
                                   ByVal sndOfTbl(,,) As Short, _
                                   ByVal idxOfSender As Integer, _
                                   ByVal slctCmbBxSndTypIdx As Integer, _
                                   ByVal dictXMLSenderType As Dictionary(Of Integer, Integer), _
                                   ByVal dictXMLSenderText As Dictionary(Of Integer, String)) As String

        Dim parsedTypeOfSender As Integer
        Dim resultString As String = "---"

        Try
            For iX As Integer = 0 To listXMLSender.Count - 1
                ' Entries of a different length are skipped, so a table that matches only a prefix
                ' of a longer entry is not accepted.
                If listXMLSender(iX).Count = numOfSender Then

                    Dim iY As Integer = 0
                    For Each row As KeyValuePair(Of Integer, Integer) In listXMLSender(iX)
                        ' The first differing pair abandons this entry and moves to the next one.
                        If (row.Key <> sndOfTbl(idxOfSender, iY, 0)) Or (row.Value <> sndOfTbl(idxOfSender, iY, 1)) Then
                            Exit For
                        Else
                            iY += 1
                        End If

                        If iY = numOfSender Then

                            parsedTypeOfSender = Me.FindSelectAnalogInputType(slctCmbBxSndTypIdx)

                            ' Exit For leaves only the inner loop, so later list entries are still
                            ' checked and a later full match replaces this text.
                            If parsedTypeOfSender = dictXMLSenderType.Item(iX) Then
                                resultString = dictXMLSenderText.Item(iX)
                                Exit For
                            End If

                        End If

                    Next

                End If
            Next



        Catch msg As Exception
            ' A missing dictionary key or an index outside sndOfTbl lands here and discards any
            ' text found so far.
            resultString = "---"
        End Try

        Return resultString

    End Function

#End Region

#Region " Reset button click "

    ''' <summary>
    ''' Each reset button only records which counter to clear and queues the request; RequestType 6
    ''' and 18 each have their own numbering for CounterResetIndex.
    ''' </summary>
    Private Sub Btn_Rst_EngineRunHours_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Rst_EngineRunHours.Click
        ' Index 6 under request 6; Btn_Rst_GnrlSrvToHr2 uses the same 6 under request 18.
        CounterResetIndex = 6
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub

    ''' <summary>
    ''' Service counters use request 18 with indexes 2 to 6; index 1 under request 18 belongs to the
    ''' reset-all button.
    ''' </summary>
    Private Sub Btn_Rst_SrvToMin1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Rst_SrvToMin1.Click
        CounterResetIndex = 2
        RequestType = 18
        RequestPending = True
        FastRqstRspns = True
    End Sub

    Private Sub Btn_Rst_SrvToMin2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CounterResetIndex = 3                                                  ' Index for reset conter, start from 1
        RequestType = 18
        RequestPending = True
        FastRqstRspns = True
    End Sub

    Private Sub Btn_Rst_SrvToMin3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Rst_SrvToMin3.Click
        CounterResetIndex = 4                                                  ' Index for reset conter, start from 1
        RequestType = 18
        RequestPending = True
        FastRqstRspns = True
    End Sub

    Private Sub Btn_Rst_GnrlSrvToHr1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Rst_GnrlSrvToHr1.Click
        CounterResetIndex = 5                                                  ' Index for reset conter, start from 1
        RequestType = 18
        RequestPending = True
        FastRqstRspns = True
    End Sub

    Private Sub Btn_Rst_GnrlSrvToHr2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Rst_GnrlSrvToHr2.Click
        CounterResetIndex = 6                                                  ' Index for reset conter, start from 1
        RequestType = 18
        RequestPending = True
        FastRqstRspns = True
    End Sub

    ''' <summary>
    ''' Under request 6, indexes 4 and 5 go to these two buttons and 1 to 3 to the mains totals.
    ''' </summary>
    Private Sub Btn_Rst_DigInImpact1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Rst_DigInImpact1.Click
        CounterResetIndex = 4
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub

    Private Sub Btn_Rst_DigInImpact2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Rst_DigInImpact2.Click
        CounterResetIndex = 5
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub

    Private Sub Btn_ReSetMainsTotalKWh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ReSetMainsTotalKWh.Click
        CounterResetIndex = 1
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub

    Private Sub Btn_ReSetMainsTotalKVArhInd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ReSetMainsTotalKVArhInd.Click
        CounterResetIndex = 2
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub

    Private Sub Btn_ReSetMainsTotalKVArhCap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ReSetMainsTotalKVArhCap.Click
        CounterResetIndex = 3
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub


    ''' <summary>
    ''' Queues request 18 with index 1 and also calls ResetDevCounters(125) straight away, so this
    ''' path does not rely on the queued request alone.
    ''' </summary>
    Private Sub Btn_Rst_AllCntrs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Rst_AllCntrs.Click
        CounterResetIndex = 1                                                  ' Index for reset conter, start from 1
        RequestType = 18
        RequestPending = True
        FastRqstRspns = True
        Call ResetDevCounters(125)
    End Sub

#End Region

    ''' <summary>
    ''' Value type of seven Integer fields; as a Structure, assigning it copies every field.
    ''' </summary>
    Private Structure INDataPars
        Public InpFunc As Integer
        Public LatchTyp As Integer
        Public AlarmTyp As Integer
        Public SmplTyp As Integer
        Public ContcTyp As Integer
        Public SwtchTyp As Integer
        Public InpDly As Integer
    End Structure

    ''' <summary>
    ''' Nine Integer fields, copied as a whole on assignment like any Structure.
    ''' </summary>
    Private Structure SndTypDataPars
        Public SndTyp As Integer
        Public UnUsed As Integer
        Public AlarmLvl As Integer
        Public AlarmHnd As Integer
        Public AlarmOpn As Integer
        Public LoAlrm As Integer
        Public LoWarn As Integer
        Public HiAlrm As Integer
        Public HiWarn As Integer
    End Structure

End Class
End Namespace
