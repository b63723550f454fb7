' Moves the device's language table between a Modbus-connected unit, the form's word buffers and
' checksummed .lang files, and also handles the unit-function picture and sender-table lookup for
' the configuration tab. Reading from the device selects each of eight pages with a
' single-register write, then reads that page into LngReadBufTmp. Saving to a file writes
' LngReadBufTmp to disk. Loading fills LngWriteBufTmp after checking the file's length and
' checksum, and uploading sends that buffer page by page. After each page, the upload writes a
' commit register and polls a status word. Both paths share PrmTypInfo (header words),
' LangFilePathStr (last folder) and BtMdTlStrpMnItmSts, and UploadLanguage makes a successful file
' load come before any device write.
Imports System.IO.Ports
Imports System.Threading
Imports System.IO

Namespace D9001D
Partial Public Class MainFrmm
    Inherits System.Windows.Forms.Form

    Public Const MaxEventNum As Integer = 400


    ''' <summary>
    ''' Holds the table read from the device; page p is copied starting at offset p*2048, and the
    ''' whole 16384-word buffer is what WriteLngToFile saves.
    ''' </summary>
    Private LngReadBufTmp() As UShort
    ''' <summary>
    ''' Holds the 16384 words loaded from a .lang file; WriteLngToDevice sends them as eight slices
    ''' of 2048 words.
    ''' </summary>
    Private LngWriteBufTmp() As UShort

    ' Setting ModeActive;
    Public ScanModeActive As Boolean

    ''' <summary>
    ''' Captured once before the dialog opens, so the date and time parts of the suggested file name
    ''' come from a single reading of Now.
    ''' </summary>
    Private FileSaveTime As Date

#Region "Language Read Tab"

#Region "Language Read Menu Tab"

    Private Sub LanguageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LanguageToolStripMenuItem.Click
        Dim LngEditor As New LanguageForm()
        LngEditor.ShowDialog()
    End Sub

    Private Sub WriteLngToFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WriteLngToFileToolStripMenuItem.Click
        ' With scan mode active and a connection up, the save is not run here; only the request
        ' flags are set, with type 15.
        If ScanModeActive And ConnectStatus Then
            RequestType = 15
            RequestPending = True
            FastRqstRspns = True
        Else
            WriteLngToFile()
        End If
    End Sub

    Private Sub ReadLanguageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReadLanguageToolStripMenuItem.Click
        ' A device read is started only through the request flags (type 14), and only while
        ' AllEvntEnb is set; otherwise the click does nothing.
        If AllEvntEnb = True Then
            RequestType = 14
            RequestPending = True
            FastRqstRspns = True
        End If
    End Sub

    Private Sub LngReadFromDevice()
        GetAllLanguage()
    End Sub

    ''' <summary>
    ''' Reads eight language pages in order, stopping at the first page whose select or read does
    ''' not return 1, and reports progress and the outcome in TlStrp_ReadState.
    ''' </summary>
    Private Sub GetAllLanguage()
        Dim LayoutCounter As Byte
        Dim ErrEcho As Byte
        Dim L_RowCntr As Integer



        Try
            'Reset Error Echo
            ErrEcho = 0
            LayoutCounter = 0
            L_RowCntr = 0
            SetPrgrssBrVal(True, 64, 32, (100 / 6), 0)
            TlStrp_ReadState.Text = "Language Read Started"

            For LayoutCounter = 0 To 7
                ' A page is selected by writing its number to register 8218; only a reply of 1
                ' counts as success.
                ErrEcho = SelectLngPage(LayoutCounter)
                Delay100ms(2)
                If ErrEcho = 1 Then
                    SetMBVars(3072, 64, 32)
                    ErrEcho = Glb_ReadHoldingRegister()
                    If ErrEcho = 1 Then
                        For L_RowCntr = 0 To (MBRdRegBufIx - 1)
                            ' Page 3 lands at 3*2048 = 6144 onward. The Byte counter is widened to
                            ' Integer by the multiplication, so page 7 starting at 14336 does not
                            ' overflow.
                            LngReadBufTmp((LayoutCounter * 2048) + L_RowCntr) = MBRdRegBuf(L_RowCntr)
                        Next
                    Else
                        ' On failure, pages already copied stay in LngReadBufTmp and later pages
                        ' keep whatever they held before, so the buffer can mix new and old data.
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

            Thread.Sleep(20)
            Application.DoEvents()

        Catch ex As Exception
            If False Then
                MsgBox("GetAllLanguage() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            ' An exception stops the progress bar but leaves the status text and Btn_Scd_Evnt_Read
            ' as they were.
            SetPrgrssBrVal(False, 64, 32, 1, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Offers a save dialog and writes LngReadBufTmp with the current PrmTypInfo header through
    ''' LanguagesSaveToLang. The file and edit buttons are disabled for the duration.
    ''' </summary>
    Private Sub WriteLngToFile()
        Try
            ' BtMdTlStrpMnItmSts is a form field rather than a local, so this save and the other
            ' language methods all use the same slot for that item's prior state.
            BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
            BtMdTlStrpMnItm.Enabled = False
            Dim Btn_WrToDevEnbSts As Boolean = Btn_WrToDev.Enabled
            Btn_WrToDev.Enabled = False
            Dim Btn_RdFrmDevEnbSts As Boolean = Btn_RdFrmDev.Enabled
            Btn_RdFrmDev.Enabled = False
            Dim Btn_WrToFileEnbSts As Boolean = Btn_WrToFile.Enabled
            Btn_WrToFile.Enabled = False
            Dim Btn_RdFrmFileEnbSts As Boolean = Btn_RdFrmFile.Enabled
            Btn_RdFrmFile.Enabled = False
            Dim Btn_Scd_Evnt_ReadEnbSts As Boolean = Btn_Scd_Evnt_Read.Enabled
            Btn_Scd_Evnt_Read.Enabled = False
            Dim Btn_Scd_Evnt_WriteEnbSts As Boolean = Btn_Scd_Evnt_Write.Enabled
            Btn_Scd_Evnt_Write.Enabled = False
            Dim SaveParameterDialog As New System.Windows.Forms.SaveFileDialog
            With SaveParameterDialog
                .Title = "Language Save To File"
                .AddExtension = True
                .Filter = "Parameters File (*.lang)|*.lang"
                .FilterIndex = 1
                ' The Integer 1 converts to True.
                .RestoreDirectory = 1
                .InitialDirectory = LangFilePathStr
                FileSaveTime = Now
                ' With PrmTypInfo(0) = 6699 and MBSlvAddrVar = 7, the name begins
                ' "Language2_1A2B_ID007_", followed by the date as ddMMyy and the time as HHmmss.
                .FileName = "Language2_" & PrmTypInfo(0).ToString("X4") & "_ID" & String.Format("{0:000}", MBSlvAddrVar) & "_" & String.Format("{0:ddMMyy}_{1:HHmmss}", FileSaveTime, FileSaveTime)
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    Dim InpFl As Boolean
                    ' The buffer written is the device-read one, not the one filled from a file.
                    InpFl = LanguagesSaveToLang(.FileName, LngReadBufTmp)
                    If InpFl = True Then
                        MsgBox(languageDict("WriteOK"), MsgBoxStyle.Information, "Language Save To File")
                    End If
                    ' The folder is remembered and stored in the CnfgPrmPath setting even when the
                    ' save returned False.
                    Dim FileInf As New FileInfo(SaveParameterDialog.FileName)
                    LangFilePathStr = FileInf.DirectoryName
                    My.Settings.CnfgPrmPath = LangFilePathStr
                End If
            End With
            SaveParameterDialog = Nothing
            SetWrRegBufChckSum(False)

            Btn_WrToDev.Enabled = Btn_WrToDevEnbSts
            Btn_RdFrmDev.Enabled = Btn_RdFrmDevEnbSts
            Btn_RdFrmFile.Enabled = Btn_RdFrmFileEnbSts
            Btn_WrToFile.Enabled = Btn_WrToFileEnbSts
            Btn_Scd_Evnt_Read.Enabled = Btn_Scd_Evnt_ReadEnbSts
            Btn_Scd_Evnt_Write.Enabled = Btn_Scd_Evnt_WriteEnbSts
            BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
        Catch ex As Exception
            If False Then
                MsgBox("WriteLngToFile() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Returns the write-single-register result. An exception yields 0, which GetAllLanguage treats
    ''' as a failure, as it does any value other than 1.
    ''' </summary>
    Public Function SelectLngPage(ByVal PageNum As Byte) As Byte
        Try
            Dim ErrEcho As Byte = 0

            SetMBVars(8218, 1, 1)
            MBRegisterDataVar = PageNum
            ErrEcho = Glb_WriteSingleRegister()
            Return ErrEcho
        Catch ex As Exception
            If False Then
                MessageBox.Show("SelectLngPage() : ---> " & ex.Message, "Rainbow Plus", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            End If
            SelectLngPage = 0
        End Try
    End Function

#End Region

#End Region

#Region "Language Write Tab"

#Region "Language Write Menu Tab"

    Private Structure SndTypDataPars
        Dim SndTyp As Integer
        Dim UnUsed As Integer
        Dim AlarmLvl As Integer
        Dim AlarmHnd As Integer
        Dim AlarmOpn As Integer
        Dim LoAlrm As Integer
        Dim LoWarn As Integer
        Dim HiAlrm As Integer
        Dim HiWarn As Integer
    End Structure

    Private Structure INDataPars
        Dim InpFunc As Integer
        Dim LatchTyp As Integer
        Dim AlarmTyp As Integer
        Dim SmplTyp As Integer
        Dim ContcTyp As Integer
        Dim SwtchTyp As Integer
        Dim InpDly As Integer
    End Structure

    Private Sub UploadLanguageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UploadLanguageToolStripMenuItem.Click
        ' As with saving, scan mode with a connection only sets flags, here with type 16.
        If ScanModeActive And ConnectStatus Then
            RequestType = 16
            RequestPending = True
            FastRqstRspns = True
        Else
            UploadLanguage()
        End If
    End Sub

    ''' <summary>
    ''' The device write runs only after a file has loaded with the right length and checksum, so a
    ''' cancelled or failed load never sends anything.
    ''' </summary>
    Private Sub UploadLanguage()
        Dim ReadFromFileBtnClck As Boolean = False
        ReadFromFileBtnClck = ReadLngFromFile(ReadFromFileBtnClck)
        If ReadFromFileBtnClck Then
            WriteLngToDevice()
        End If
    End Sub

    ''' <summary>
    ''' The argument is only the starting result; it becomes True when the load succeeds and is
    ''' otherwise returned unchanged.
    ''' </summary>
    Private Function ReadLngFromFile(ByVal rdFromFileOK As Boolean) As Boolean
        Btn_RdFrmFile.Enabled = False
        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        Dim Btn_RdFrmDevEnbSts As Boolean = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False
        Dim Btn_WrToDevEnbSts As Boolean = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False
        Dim Btn_WrToFileEnbSts As Boolean = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False
        Dim Btn_Scd_Evnt_ReadEnbSts As Boolean = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False
        Dim Btn_Scd_Evnt_WriteEnbSts As Boolean = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False

        Try
            Dim OpnDialog As New OpenFileDialog
            With OpnDialog
                .Title = languageDict("ParametersLoadFromFile")
                .Filter = "Language File (*.lang)|*.lang"
                .AddExtension = True
                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory = LangFilePathStr
                FileSaveTime = Now

                If .ShowDialog = DialogResult.OK Then
                    Dim FiLr As Boolean
                    ' Fills LngWriteBufTmp and PrmTypInfo; on a bad file PrmTypInfo is cleared and
                    ' False is returned.
                    FiLr = LanguagesLoadToLang(.FileName, LngWriteBufTmp)
                    If FiLr = True Then
                        TlStrp_ReadState.Text = languageDict("LngReadFromFileOK")
                        rdFromFileOK = True
                    End If
                    Dim FileInf As New FileInfo(OpnDialog.FileName)
                    LangFilePathStr = FileInf.DirectoryName
                    My.Settings.CnfgPrmPath = LangFilePathStr
                End If
            End With
            OpnDialog = Nothing

        Catch ex As Exception
            If False Then
                MessageBox.Show("ReadLngFromFile() --> " & vbCrLf & ex.Message, "Rainbow Plus", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

        ' Btn_RdFrmFile is set to True rather than restored, unlike the other controls.
        Btn_RdFrmFile.Enabled = True
        Btn_RdFrmDev.Enabled = Btn_RdFrmDevEnbSts
        Btn_WrToDev.Enabled = Btn_WrToDevEnbSts
        Btn_WrToFile.Enabled = Btn_WrToFileEnbSts
        Btn_Scd_Evnt_Read.Enabled = Btn_Scd_Evnt_ReadEnbSts
        Btn_Scd_Evnt_Write.Enabled = Btn_Scd_Evnt_WriteEnbSts
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
        Return rdFromFileOK
    End Function

    ''' <summary>
    ''' Sends LngWriteBufTmp to the unit in eight pages. After each page it commits the page and
    ''' polls a status word, retrying a page until a shared limit of six failures is reached.
    ''' </summary>
    Private Sub WriteLngToDevice()
        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        Dim Btn_WrToDevEnbSts As Boolean = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False
        Dim Btn_RdFrmDevEnbSts As Boolean = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False
        Dim Btn_WrToFileEnbSts As Boolean = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False
        Dim Btn_RdFrmFileEnbSts As Boolean = Btn_RdFrmFile.Enabled
        Btn_RdFrmFile.Enabled = False
        Dim Btn_Scd_Evnt_ReadEnbSts As Boolean = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False
        Dim Btn_Scd_Evnt_WriteEnbSts As Boolean = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False

        ' Tabs and menus are locked so nothing else can drive the connection while pages are sent.
        TbCntrl1_Main.Enabled = False
        TbCntrl_AllViewScd.Enabled = False
        FileToolStripMenuItem.Enabled = False
        ToolsToolStripMenuItem.Enabled = False
        LanguageToolStripMenuItem.Enabled = False
        HelpToolStripMenuItem.Enabled = False
        ReadLanguageToolStripMenuItem.Enabled = False
        WriteLngToFileToolStripMenuItem.Enabled = False
        AllConfgTbPgEnbDis(False)
        Dim ErrCntr As Integer = 0
        Try
            Dim ErrEcho As Byte
            Dim PageSelCntr As Integer
            Dim L_RowCntr As Integer
            Dim LngReadBufMemIdx As Int16
            If ConnectStatus Then
                ErrCntr = 0
                PageSelCntr = 0
                SetPrgrssBrVal(True, 64, 32, (100 / 6), 1)
                ' PageSelCntr advances only after a page passes its status check. A failed page is
                ' copied and sent again on the next pass, so the loop ends only at page 8 or on an
                ' Exit Do.
                Do While PageSelCntr < 8
                    For L_RowCntr = 0 To 2047
                        ' The largest index is 2047 + 2048*7 = 16383, inside the Int16 range.
                        LngReadBufMemIdx = (L_RowCntr + (2048 * PageSelCntr))
                        MBWrRegBuf(L_RowCntr) = LngWriteBufTmp(LngReadBufMemIdx)
                    Next
                    Application.DoEvents()
                    SetMBVars(3072, 64, 32)
                    TlStrp_ReadState.Text = languageDict("Processing") & "..."
                    ErrEcho = Glb_WriteMultiRegister()
                    If ErrEcho >= 0 Then
                        Select Case ErrEcho
                            ' A reply of 0 aborts the whole upload at once instead of counting
                            ' toward the retry limit.
                            Case 0
                                MessageBox.Show(languageDict("LngEditorMsg2"), "Rainbow Plus", MessageBoxButtons.OK)
                                Exit Do
                            Case 1
                                ' Page p is committed by writing 4+p to register 8198, so page 0
                                ' writes 4 and page 7 writes 11.
                                MBRegisterDataVar = 4 + PageSelCntr
                                SetMBVars(8198, 1, 1)
                                If Glb_WriteSingleRegister() = 1 Then
                                    TlStrp_ReadState.Text = languageDict("LngEditorMsg3") & " : " & PageSelCntr.ToString

                                    GUI_Wait(400)
                                    ' The sector checked, p+4, is the same value just written to
                                    ' register 8198.
                                    If CheckIAP_Status(PageSelCntr + 4) = True Then
                                        TlStrp_ReadState.Text = languageDict("LngEditorMsg4") & " :  " & PageSelCntr.ToString
                                        PageSelCntr += 1
                                        If (PageSelCntr = 8) Then
                                            TlStrp_ReadState.Text = languageDict("LngWrToDevOK")
                                        End If

                                    Else
                                        ErrCntr += 1

                                        ' ErrCntr is not reset for each page, so six failed writes or checks
                                        ' across the whole upload end it.
                                        If ErrCntr > 5 Then
                                            TlStrp_ReadState.Text = languageDict("LngEditorMsg5") & " " & ErrCntr.ToString & " " & languageDict("LngEditorMsg6")
                                            Exit Do
                                        End If
                                    End If
                                Else
                                    ErrCntr += 1
                                    If ErrCntr > 5 Then
                                        TlStrp_ReadState.Text = languageDict("LngEditorMsg5") & " " & ErrCntr.ToString & " " & languageDict("LngEditorMsg6")
                                        Exit Do
                                    End If
                                End If

                            ' Codes 2, 3 and 255 each end the upload with a message; code 2 also
                            ' shows the text from MBErrCode.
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
                            ' Any other reply counts toward the same ErrCntr limit as failed
                            ' commits and status checks.
                            Case Else
                                ErrCntr += 1
                                If ErrCntr > 5 Then
                                    TlStrp_ReadState.Text = languageDict("LngEditorMsg5") & " " & ErrCntr.ToString & " " & languageDict("LngEditorMsg6")
                                    Exit Do
                                End If
                        End Select
                    End If
                Loop
                ' Reached after success or any Exit Do; the status text set inside the loop tells
                ' which.
                SetPrgrssBrVal(False, 64, 32, 1, 0)
            Else
                TlStrpLbl1_DataSts.Text = languageDict("Pleasechecktheconnection!")
            End If
        Catch ex As Exception
            ' The config tabs are enabled here and again below, so the exception path ends in the
            ' same state as the normal one.
            AllConfgTbPgEnbDis(True)
            If False Then
                MsgBox("WriteLngToDevice() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            SetPrgrssBrVal(False, 64, 32, 1, 0)
        End Try

        ' Menus and tab controls are set to True rather than restored, while the buttons get back
        ' their saved states.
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
        Btn_Scd_Evnt_Read.Enabled = Btn_Scd_Evnt_ReadEnbSts
        Btn_Scd_Evnt_Write.Enabled = Btn_Scd_Evnt_WriteEnbSts
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
    End Sub

    ''' <summary>
    ''' Waits about ms milliseconds while still pumping messages, so the form keeps repainting. Each
    ''' Sleep(1) can last longer than 1 ms, so the total is at least ms. Zero or a negative value
    ''' returns at once.
    ''' </summary>
    Private Sub GUI_Wait(ByVal ms As Integer)
        Dim Cnt As Integer
        For Cnt = 0 To ms - 1
            Thread.Sleep(1)
            Application.DoEvents()
        Next
    End Sub

    ''' <summary>
    ''' Returns True only when the IAP status word reads successfully and the bit for Sector is
    ''' clear; a read failure counts as not ready.
    ''' </summary>
    Private Function CheckIAP_Status(ByVal Sector As Integer) As Boolean
        Dim Val1 As UShort = 1
        Dim StatusList As UShort
        SetMBVars(MBRAIAPStsBaseAdr, MBRAIAPStsRegCnt, MBRAIAPStsFuncNum)
        If Glb_ReadHoldingRegister() = 1 Then
            StatusList = MBRdRegBuf(0)
            ' The shift count is masked to 0..15 to stay inside one word. For Sector 6 the mask is
            ' &H40, so a status of &H0041 gives False and &H0001 gives True.
            If (Val1 << (Sector And &HF)) And StatusList Then
                Return False
            Else
                Return True
            End If
        Else
            Return False
        End If


    End Function
    ''' <summary>
    ''' Writes the file as three header words from PrmTypInfo, then 16384 data words, then a UInt32
    ''' sum of all of them; LanguagesLoadToLang expects exactly this layout.
    ''' </summary>
    Public Function LanguagesSaveToLang(ByVal filename As String, ByRef DataBuf() As UShort) As Boolean

        Dim Chcksm As Integer
        Dim InfoTyp As Integer
        Dim DatBuf As Integer
        Try

            ' FileMode.Create truncates an existing file first, so a failure partway through
            ' leaves a shortened file behind.
            Using FiSt As New IO.FileStream(filename, IO.FileMode.Create, IO.FileAccess.Write)
            Using Writer As New IO.BinaryWriter(FiSt)

            Chcksm = 0

            For InfoTyp = 0 To 2

                Chcksm += PrmTypInfo(InfoTyp)
                Writer.Write(PrmTypInfo(InfoTyp))

            Next

            ' DataBuf needs at least 16384 elements; a shorter one throws, and the Catch reports
            ' it and returns False.
            For DatBuf = 0 To 16383

                Chcksm += DataBuf(DatBuf)
                Writer.Write(DataBuf(DatBuf))

            Next
            ' At most 16387 * 65535 = 1,073,922,045, below Int32.MaxValue, so the sum stays
            ' non-negative and the conversion cannot overflow. The Integer literal &HFFFFFFFF is
            ' -1, so the And leaves the sum unchanged.
            Writer.Write(Convert.ToUInt32(Chcksm And &HFFFFFFFF))

            End Using
            End Using


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Reads a file written by LanguagesSaveToLang into PrmTypInfo and DataBuf. It returns True
    ''' only when the length is exact and the trailing checksum equals the sum of the words read.
    ''' </summary>
    Public Function LanguagesLoadToLang(ByVal filename As String, ByRef DataBuf() As UShort) As Boolean

        Dim InpFl As Boolean = False
        Dim Reader As IO.BinaryReader
        Dim Chcksm As Integer
        Dim TmpUintVal As UShort
        Dim PrmInfTypCnt As Integer
        Dim UsrBufCnt As Integer
        Dim FiSt As IO.FileStream = Nothing

        Try

            FiSt = New IO.FileStream(filename, IO.FileMode.Open, IO.FileAccess.Read)
            Reader = New IO.BinaryReader(FiSt)

            Chcksm = 0

            TmpUintVal = 0
            PrmInfTypCnt = 0

            ' 32778 is 3*2 bytes of header, 16384*2 bytes of data and 4 bytes of checksum; any
            ' other length is rejected before anything is read.
            If FiSt.Length = 32778 Then

                For PrmInfTypCnt = 0 To 2

                    TmpUintVal = Reader.ReadUInt16
                    Chcksm += TmpUintVal
                    ' PrmTypInfo is overwritten before the checksum is known and cleared
                    ' afterwards if the check fails.
                    PrmTypInfo(PrmInfTypCnt) = TmpUintVal

                Next

                For UsrBufCnt = 0 To 16383

                    TmpUintVal = Reader.ReadUInt16
                    Chcksm += TmpUintVal
                    ' DataBuf is filled before verification and is not cleared on a mismatch, so
                    ' after a False return it may hold the rejected file's words.
                    DataBuf(UsrBufCnt) = TmpUintVal

                Next

                If Reader.ReadUInt32 = Convert.ToUInt32(Chcksm And &HFFFFFFFF) Then
                    InpFl = True
                Else
                    InpFl = False
                    Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                    MsgBox(languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
                End If
            Else
                InpFl = False
                Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                MsgBox(languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            End If

            Reader.Close()
            FiSt.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
            ' Closing the stream is enough here, because the reader only wraps it.
            If FiSt IsNot Nothing Then FiSt.Close()
            Return False
        End Try

        Return InpFl
    End Function
    ''' <summary>
    ''' Maps a combo-box index to a group: 1, 2 and 13 give 0; 3, 4, 7 to 12 and 14 give 1; 5, 6 and
    ''' 15 give 2. Every other index, including 0, keeps the initial -1.
    ''' </summary>
    Public Function FindSelectAnalogInputType(ByVal index As Integer) As Integer
        FindSelectAnalogInputType = -1
        Try

            Select Case index
                Case 1, 2, 13

                    Return 0
                Case 3, 4, 7, 8, 9, 10, 11, 12, 14
                    Return 1
                Case 5, 6, 15
                    Return 2
            End Select

        Catch ex As Exception
            If False Then
                MessageBox.Show("MainFrmm/FindSelectAnalogInputType() -->" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

    End Function

    ''' <summary>
    ''' Refreshes the unit-function picture whenever the selection changes, using the current
    ''' DeviceType.
    ''' </summary>
    Private Sub CmbBx_Cnfg_UntFnctntly_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBx_Cnfg_UntFnctntly.SelectedIndexChanged
        Try
            ChangeUnitFunctPicture(DeviceType, CmbBx_Cnfg_UntFnctntly.SelectedIndex)
        Catch ex As Exception
            If False Then
                MessageBox.Show(ex.Message & vbCrLf & "MainFrmm/CmbBx_Cnfg_UntFnctntly_SelectedIndexChanged()", MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Device type 1 has images for indices 0 to 4 and clears the picture at 5. Type 2 has images
    ''' for 0 to 2 and clears at 3. Any other type or index, including -1 from an emptied combo,
    ''' leaves the picture unchanged.
    ''' </summary>
    Private Sub ChangeUnitFunctPicture(ByVal devType As Integer, ByVal slctIndex As Integer)
        Try
            If (devType = 1) Then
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
            ElseIf (devType = 2) Then
                Select Case slctIndex
                    Case 0
                        PicBx_UntFunct.Image = My.Resources.amf
                    Case 1
                        PicBx_UntFunct.Image = My.Resources.ats
                    Case 2
                        PicBx_UntFunct.Image = My.Resources.remstart
                    Case 3
                        PicBx_UntFunct.Image = Nothing
                End Select
            End If
        Catch ex As Exception
            If False Then
                MessageBox.Show(ex.Message & vbCrLf & "MainFrmm/ChangeUnitFunctPicture()", MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Looks for a row of listXMLSender whose key/value pairs equal, in order, the numOfSender
    ''' entries of sndOfTbl for idxOfSender. A matching row also needs its type to equal the group
    ''' of the selected combo index, and then its text is returned. "---" is returned when nothing
    ''' matches or any step throws.
    ''' </summary>
    Private Function CompareSender(ByVal listXMLSender As List(Of Dictionary(Of Integer, Integer)),
                                   ByVal numOfSender As Integer,
                                   ByVal sndOfTbl(,,) As Short,
                                   ByVal idxOfSender As Integer,
                                   ByVal slctCmbBxSndTypIdx As Integer,
                                   ByVal dictXMLSenderType As Dictionary(Of Integer, Integer),
                                   ByVal dictXMLSenderText As Dictionary(Of Integer, String)) As String

        Dim sndTypSlct As String = "---"

        Try

            For cntrRowXmlRd As Integer = 0 To listXMLSender.Count - 1

                ' Rows with a different number of pairs are skipped without comparing.
                If (listXMLSender(cntrRowXmlRd).Count = numOfSender) Then

                    Dim snrIdx As Integer = 0
                    For Each pair As KeyValuePair(Of Integer, Integer) In listXMLSender(cntrRowXmlRd)

                        ' Pairs are compared in the dictionary's enumeration order, so entry
                        ' snrIdx of the table must match the snrIdx-th pair enumerated. For
                        ' example, with numOfSender = 2, table entries (10,0) and (20,100) match a
                        ' row enumerating 10→0 then 20→100.
                        If (pair.Key = sndOfTbl(idxOfSender, snrIdx, 0) And
                            pair.Value = sndOfTbl(idxOfSender, snrIdx, 1)) Then
                            snrIdx += 1
                            If (snrIdx = numOfSender) Then
                                Dim slctTyp As Integer = FindSelectAnalogInputType(slctCmbBxSndTypIdx)
                                ' dictXMLSenderType and dictXMLSenderText are keyed by the row's
                                ' position in listXMLSender; a missing key throws, and the Catch
                                ' returns "---".
                                If (slctTyp = dictXMLSenderType(cntrRowXmlRd)) Then
                                    sndTypSlct = dictXMLSenderText(cntrRowXmlRd)
                                    ' Exit For leaves only the pair loop and the row loop goes on,
                                    ' so a later matching row replaces this text and the last
                                    ' match wins.
                                    Exit For
                                End If
                            End If
                        Else
                            ' The first mismatching pair ends the comparison for this row.
                            Exit For
                        End If

                    Next

                End If

            Next

        Catch ex As Exception
            If False Then
                MessageBox.Show(ex.Message & vbCrLf & "MainFrmm/CompareSender()-->", MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            sndTypSlct = "---"
        End Try

        Return sndTypSlct
    End Function
#End Region

#End Region

End Class
End Namespace
