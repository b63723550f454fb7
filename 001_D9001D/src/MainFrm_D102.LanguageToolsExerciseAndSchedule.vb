Imports System.IO
Imports System.IO.Ports
Imports System.Data.SqlClient
Imports System.Drawing
Imports System.Threading
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Management
Imports System.Timers
Imports System.Collections.Generic
Imports System.Windows.Forms
Namespace D9001D
Partial Public Class MainFrm_D102
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the language form modally, so the main form stays blocked until it closes.
    ''' </summary>
    Private Sub LanguageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LanguageToolStripMenuItem.Click
        Dim formobj As LanguageForm
        formobj = New LanguageForm
        formobj.ShowDialog()
    End Sub

    ''' <summary>
    ''' While scanning on a live connection, the save is queued as request 15 and flagged pending
    ''' rather than run here; otherwise the dialog opens at once.
    ''' </summary>
    Private Sub WriteLngToFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WriteLngToFileToolStripMenuItem.Click
        If ScanModeActive And MBVariable.ConnectStatus Then
            RequestType = 15
            RequestPending = True
            MBVariable.FastRqstRspns = True
        Else
            WriteLngToFile()
        End If
    End Sub
    ''' <summary>
    ''' Reading from the device is only ever queued (request 14), and only while AllEvntEnb is set;
    ''' this handler never calls GetAllLanguage itself.
    ''' </summary>
    Private Sub ReadLanguageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReadLanguageToolStripMenuItem.Click
        If MBVariable.AllEvntEnb = True Then
            RequestType = 14
            RequestPending = True
            MBVariable.FastRqstRspns = True
        End If
    End Sub
    Private Sub LngReadFromDevice()
        GetAllLanguage()
    End Sub
    ''' <summary>
    ''' Pages 0 to 7 are each selected with SelectLngPage and then read in one block. The data goes
    ''' into LngReadBufTmp, which WriteLngToFile later saves. Any failed page select or read ends
    ''' the whole read. Pages already copied stay in the buffer, and later pages keep their old
    ''' contents.
    ''' </summary>
    Private Sub GetAllLanguage()
        Try
            Dim ret As Byte = CByte(0)
            Dim index As Byte
            ' The True call opens the progress display and every exit path closes it with a False
            ' call; the comment on the call states BlockCount 64 and SectorCount 32 (64 * 32 =
            ' 2048, one page).
            SetPrgrssBrVal(True, 64, 32, 17, 0) 'BlockCount = 64  SectorCount = 32
            TlStrp_ReadState.Text = "Language Read Started"
            index = CByte(0)

            Do
                ' A return of 1 means the page select succeeded. The pause before reading gives
                ' the page change time to occur before the block read.
                ret = Me.SelectLngPage(index)
                Me.Delay100ms(2)

                If ret = CByte(1) Then
                    MBVariable.SetMBVars(&HC00S, CByte(64), CByte(32))
                    ret = MBVariable.Glb_ReadHoldingRegister
                    If ret = CByte(1) Then
                        For i As Integer = 0 To MBVariable.MBRdRegBufIx - 1
                            ' Page words are placed end to end, so page 3 lands at indices 6144 to
                            ' 8191 and page 7 ends at 16383.
                            LngReadBufTmp(index * 2048 + i) = MBVariable.MBRdRegBuf(i)
                        Next

                    Else ' Language read Fail
                        ' Re-enables the event read button on failure, then returns without the
                        ' Sleep and DoEvents used on success.
                        Btn_Scd_Evnt_Read.Enabled = True

                        SetPrgrssBrVal(False, 64, 32, 1, 0) 'BlockCount = 64  SectorCount = 32
                        TlStrp_ReadState.Text = "Language Read Fail"
                        Return
                    End If

                Else 'Language read Fail
                    Btn_Scd_Evnt_Read.Enabled = True

                    SetPrgrssBrVal(False, 64, 32, 1, 0) 'BlockCount = 64  SectorCount = 32
                    TlStrp_ReadState.Text = "Language Read Fail"
                    Return
                End If
                index += CByte(1)

            Loop While index <= CByte(7)

            SetPrgrssBrVal(False, 64, 32, 1, 0) 'BlockCount = 64  SectorCount = 32
            TlStrp_ReadState.Text = "Language Read Finished"

            ' Lets the form repaint so the finished status text appears before control returns.
            Thread.Sleep(20)
            Application.DoEvents()

        Catch ex As Exception
            ' The message box is switched off by the constant False, so an exception here only
            ' closes the progress display.
            If (False) Then
                MsgBox("GetAllLanguage() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
            SetPrgrssBrVal(False, 64, 32, 1, 0) 'BlockCount = 64  SectorCount = 32
        End Try

    End Sub
    ''' <summary>
    ''' Saves LngReadBufTmp, the last table read from the device, to a .lang file. Each button's
    ''' enabled state is stored in a local and the button is disabled. The states are restored once
    ''' the dialog is done, so the user cannot start another transfer meanwhile.
    ''' </summary>
    Private Sub WriteLngToFile()
        Try

            MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
            BtMdTlStrpMnItm.Enabled = False
            Dim Btn_WrToDev_En As Boolean = Btn_WrToDev.Enabled
            Btn_WrToDev.Enabled = False
            Dim Btn_RdFrmDev_En As Boolean = Btn_RdFrmDev.Enabled
            Btn_RdFrmDev.Enabled = False
            Dim Btn_WrToFile_En As Boolean = Btn_WrToFile.Enabled
            Btn_WrToFile.Enabled = False
            Dim Btn_RdFrmFile_En As Boolean = Btn_RdFrmFile.Enabled
            Btn_RdFrmFile.Enabled = False
            Dim Btn_Scd_Evnt_Read_En As Boolean = Btn_Scd_Evnt_Read.Enabled
            Btn_Scd_Evnt_Read.Enabled = False
            Dim Btn_Scd_Evnt_Write_En As Boolean = Btn_Scd_Evnt_Write.Enabled
            Btn_Scd_Evnt_Write.Enabled = False

            Dim saveFileDlg As New SaveFileDialog
            With saveFileDlg
                .Title = "Language Save To File"
                .AddExtension = True
                .Filter = "Parameters File (*.lang)|*.lang"
                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory = LangFilePathStr
                FileSaveTime = Now
                ' Builds the default name from the hex type word, the zero-padded slave address
                ' and the save time; for a type word of 258 and slave 5 it reads
                ' Language2_0102_ID005_ddMMyy_HHmmss with the date and time filled in.
                .FileName = "Language2_" + MBVariable.PrmTypInfo(0).ToString("X4") + "_ID" + String.Format("{0:000}", MBVariable.MBSlvAddrVar) + "_" + String.Format("{0:ddMMyy}_{1:HHmmss}", FileSaveTime, FileSaveTime)

                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' A success message appears only when the writer returns True; on failure the
                    ' writer has already shown its own error.
                    Dim OK As Boolean = LanguagesSaveToLang(.FileName, LngReadBufTmp)
                    If OK Then
                        MsgBox(languageDict("WriteOK"), MsgBoxStyle.Information, "Language Save To File") ' Write Parameters To File is OK!
                    End If

                    ' The chosen folder is remembered in LangFilePathStr and the CnfgPrmPath
                    ' setting even when the save failed.
                    Dim file As New IO.FileInfo(.FileName)
                    LangFilePathStr = file.DirectoryName
                    My.Settings.CnfgPrmPath = LangFilePathStr

                End If
            End With


            SetWrRegBufChckSum(False)

            Btn_WrToDev.Enabled = Btn_WrToDev_En
            Btn_RdFrmDev.Enabled = Btn_RdFrmDev_En
            Btn_RdFrmFile.Enabled = Btn_RdFrmFile_En
            Btn_WrToFile.Enabled = Btn_WrToFile_En
            Btn_Scd_Evnt_Read.Enabled = Btn_Scd_Evnt_Read_En
            Btn_Scd_Evnt_Write.Enabled = Btn_Scd_Evnt_Write_En
            BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts

        Catch ex As Exception
            If (False) Then
                MsgBox("WriteLngToFile() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If

        End Try
    End Sub

    ''' <summary>
    ''' Writes the page number into the single register at &amp;H201A and passes back the write
    ''' result, which callers treat as success only when it is 1; an exception gives 0.
    ''' </summary>
    Function SelectLngPage(ByVal PageNum As Byte) As Byte

        Dim ret As Byte
        Try
            ret = CByte(0)
            MBVariable.SetMBVars(&H201AS, CByte(1), CByte(1))
            MBVariable.MBRegisterDataVar = PageNum
            ret = MBVariable.Glb_WriteSingleRegister
            Return ret

        Catch ex As Exception
            If (False) Then
                MessageBox.Show("SelectLngPage() : ---> " + ex.Message, "Rainbow Plus", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            Return CByte(0)
        End Try

    End Function

    Private Sub UploadLanguageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UploadLanguageToolStripMenuItem.Click


        ' Same deferral rule as the other menu handlers: while scanning on a connection the upload
        ' becomes request 16, otherwise it runs directly.
        If ScanModeActive And MBVariable.ConnectStatus Then

            RequestType = 16
            RequestPending = True
            MBVariable.FastRqstRspns = True

        Else
            Me.UploadLanguage()

        End If
    End Sub

    ''' <summary>
    ''' The device write runs only after a file has been chosen, is exactly the expected size and
    ''' passes its checksum.
    ''' </summary>
    Private Sub UploadLanguage()

        Dim readFromFile As Boolean = False
        readFromFile = ReadLngFromFile(readFromFile)
        If readFromFile = True Then
            WriteLngToDevice()
        End If

    End Sub

    ''' <summary>
    ''' Loads a .lang file into LngWriteBufTmp and MBVariable.PrmTypInfo. It returns the
    ''' rdFromFileOK argument, set to True only on a good load; a cancelled dialog returns the value
    ''' passed in. The read-from-file button is always re-enabled afterwards, whatever its earlier
    ''' state, while the other controls get back their saved states.
    ''' </summary>
    Private Function ReadLngFromFile(ByVal rdFromFileOK As Boolean) As Boolean

        Btn_RdFrmFile.Enabled = False

        MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        Dim Btn_RdFrmDev_En As Boolean = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False
        Dim Btn_Scd_Evnt_Read_En As Boolean
        Dim Btn_Scd_Evnt_Write_En As Boolean
        Dim Btn_WrToDev_En As Boolean = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False
        Dim Btn_WrToFile_En As Boolean = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False
        Btn_Scd_Evnt_Read_En = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False
        Btn_Scd_Evnt_Write_En = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False

        Try
            Dim openFileDlg As New OpenFileDialog

            With openFileDlg

                .Title = MainControlModule.languageDict("ParametersLoadFromFile")
                .Filter = "Language File (*.lang)|*.lang"
                .AddExtension = True
                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory = LangFilePathStr
                FileSaveTime = Now

                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' On a checksum mismatch the loader still leaves the file's words in
                    ' LngWriteBufTmp, but the False result stops the upload.
                    Dim OK As Boolean = LanguagesLoadToLang(.FileName, LngWriteBufTmp)
                    If OK Then
                        TlStrp_ReadState.Text = MainControlModule.languageDict("LngReadFromFileOK")
                        rdFromFileOK = True
                    End If
                    ' The folder is remembered even when the file was rejected.
                    Dim file As New IO.FileInfo(.FileName)
                    LangFilePathStr = file.DirectoryName
                    My.Settings.CnfgPrmPath = LangFilePathStr


                End If

            End With

        Catch ex As Exception
            If (False) Then
                MessageBox.Show("ReadLngFromFile() --> " & vbCrLf + ex.Message, "Rainbow Plus", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        End Try
        Btn_RdFrmFile.Enabled = True
        Btn_RdFrmDev.Enabled = Btn_RdFrmDev_En
        Btn_WrToDev.Enabled = Btn_WrToDev_En
        Btn_WrToFile.Enabled = Btn_WrToFile_En
        Btn_Scd_Evnt_Read.Enabled = Btn_Scd_Evnt_Read_En
        Btn_Scd_Evnt_Write.Enabled = Btn_Scd_Evnt_Write_En
        BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts

        Return rdFromFileOK

    End Function

    ''' <summary>
    ''' Writes LngWriteBufTmp to the device in 8 sectors. The menus, tabs, configuration pages and
    ''' transfer buttons are disabled for the whole write. Afterwards the menus and tabs are forced
    ''' back on, and the buttons get their saved states.
    ''' </summary>
    Private Sub WriteLngToDevice()

        MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False

        Dim Btn_WrToDev_En As Boolean = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False
        Dim Btn_RdFrmDev_En As Boolean = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False
        Dim Btn_WrToFile_En As Boolean = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False
        Dim Btn_RdFrmFile_En As Boolean = Btn_RdFrmFile.Enabled
        Btn_RdFrmFile.Enabled = False
        Dim Btn_Scd_Evnt_Read_En As Boolean = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False
        Dim Btn_Scd_Evnt_Write_En As Boolean = Btn_Scd_Evnt_Write.Enabled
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

        Dim writeType As Integer = 0

        Try
            If MBVariable.ConnectStatus = True Then

                Dim index As Integer
                Dim writeTimeOut As Integer = 0
                Dim lngsector As Integer = 0
                Dim ret As Byte
                Dim StrBfIx As Short
                Dim IAPReady As Boolean

                SetPrgrssBrVal(True, 64, 32, 17, 1) ' BlockCount = 64 SectorCount = 32

                ' The sector only advances after the device reports it ready. A not-ready or
                ' failed commit repeats the same sector, including rewriting its 2048 words, until
                ' the shared retry counter runs out.
                While lngsector < CInt(8)

                    For index = CInt(0) To CInt(2047)

                        ' Example: sector 5, index 10 gives 10250; the largest index, 16383, still
                        ' fits in a Short.
                        StrBfIx = CShort(index + 2048 * lngsector)
                        MBVariable.MBWrRegBuf(CInt(index)) = LngWriteBufTmp(StrBfIx)
                    Next
                    ' Keeps the form responsive between copying the sector and starting the
                    ' blocking multi-register write.
                    System.Windows.Forms.Application.DoEvents()
                    MBVariable.SetMBVars(&HC00S, CByte(64), CByte(32))

                    TlStrp_ReadState.Text = MainControlModule.languageDict("Processing") + "..."
                    ' Only a nonzero result reaches the Select Case; a result of 0 goes to the
                    ' Else branch, which shows the error and stops.
                    ret = MBVariable.Glb_WriteMultiRegister
                    '0 - Modbus Error, 1 - Modbus Write Succeed, 2 - No Response, 3 - WL Different
                    If ret > 0 Then

                        Select Case ret
                            Case 0
                                MessageBox.Show(MainControlModule.languageDict("LngEditorMsg2"), "Rainbow Plus", MessageBoxButtons.OK)

                            Case 1

                                ' Each written sector is committed by writing 4 + sector to
                                ' register &H2006, so sector 0 sends 4 and sector 7 sends 11.
                                MBVariable.MBRegisterDataVar = CUShort(4 + lngsector)
                                MBVariable.SetMBVars(&H2006S, CByte(1), CByte(1))

                                If MBVariable.Glb_WriteSingleRegister = 1 Then

                                    TlStrp_ReadState.Text = MainControlModule.languageDict("LngEditorMsg3") + " : " + lngsector.ToString

                                    ' GUI_Wait gives the device at least MaxEventNum milliseconds
                                    ' before its status is polled.
                                    Me.GUI_Wait(MaxEventNum)
                                    ' The status bit checked is also sector + 4, so sector 0 is
                                    ' bit 4 and sector 7 is bit 11.
                                    IAPReady = CheckIAP_Status(lngsector + 4)
                                    If IAPReady Then
                                        TlStrp_ReadState.Text = MainControlModule.languageDict("LngEditorMsg4") + " :  " + lngsector.ToString
                                        lngsector = lngsector + 1
                                        If lngsector = 8 Then
                                            TlStrp_ReadState.Text = MainControlModule.languageDict("LngWrToDevOK")
                                        End If

                                    Else
                                        ' This counter is never reset between sectors. Five
                                        ' not-ready or failed results in total are tolerated over
                                        ' the whole upload, and the sixth aborts it.
                                        writeTimeOut = writeTimeOut + 1
                                        If writeTimeOut > 5 Then
                                            TlStrp_ReadState.Text = MainControlModule.languageDict("LngEditorMsg5") + " " + writeTimeOut.ToString + " " + MainControlModule.languageDict("LngEditorMsg6")
                                            GoTo SaveExit
                                        End If
                                    End If

                                Else
                                    ' A failed commit write counts against the same counter as a
                                    ' not-ready status.
                                    writeTimeOut = writeTimeOut + 1
                                    If writeTimeOut > 5 Then
                                        TlStrp_ReadState.Text = MainControlModule.languageDict("LngEditorMsg5") + " " + writeTimeOut.ToString + " " + MainControlModule.languageDict("LngEditorMsg6")
                                        GoTo SaveExit
                                    End If
                                End If

                            ' No response stops the upload at once, with no retry, and shows the
                            ' Modbus error text for the last function.
                            Case 2
                                TlStrp_ReadState.Text = MainControlModule.languageDict("LngEditorMsg7")
                                MessageBox.Show(MainControlModule.languageDict("LngEditorMsg7") + " : " + MBVariable.MBErrCode(MBVariable.MBHandFunction.MBFuncErrCode), "Rainbow Plus", MessageBoxButtons.OK)
                                GoTo SaveExit

                            Case 3
                                TlStrp_ReadState.Text = MainControlModule.languageDict("LngEditorMsg8")
                                MessageBox.Show(MainControlModule.languageDict("LngEditorMsg8"), "Rainbow Plus", MessageBoxButtons.OK)
                                GoTo SaveExit

                            Case 255
                                TlStrp_ReadState.Text = MainControlModule.languageDict("LngEditorMsg9")
                                MessageBox.Show(MainControlModule.languageDict("LngEditorMsg9"), "Rainbow Plus", MessageBoxButtons.OK)
                                GoTo SaveExit

                            ' Unknown nonzero codes are retried, sharing the same limit of five.
                            Case Else
                                writeTimeOut = writeTimeOut + 1
                                If writeTimeOut > 5 Then
                                    TlStrp_ReadState.Text = MainControlModule.languageDict("LngEditorMsg5") + " " + writeTimeOut.ToString + " " + MainControlModule.languageDict("LngEditorMsg6")
                                    GoTo SaveExit
                                End If

                        End Select

                    Else
                        MessageBox.Show(MainControlModule.languageDict("LngEditorMsg2"), "Rainbow Plus", MessageBoxButtons.OK)
                        GoTo SaveExit
                    End If
                End While

' Reached both after the eighth sector and on every abort, so the progress display always closes
' here.
SaveExit:
                SetPrgrssBrVal(False, 64, 32, 1, 0) ' BlockCount = 64 SectorCount = 32

            Else
                ' Without a connection nothing is written; only the data status label changes
                ' before the controls are restored.
                TlStrpLbl1_DataSts.Text = MainControlModule.languageDict("Pleasechecktheconnection!")
            End If


        Catch ex As Exception

            ' The catch only re-enables the configuration pages and closes the progress display;
            ' the common restore code below still runs afterwards.
            AllConfgTbPgEnbDis(True)
            If (False) Then
                MsgBox("WriteLngToDevice() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
            SetPrgrssBrVal(False, 64, 32, 1, 0) 'BlockCount = 64  SectorCount = 32
        End Try

        FileToolStripMenuItem.Enabled = True
        ToolsToolStripMenuItem.Enabled = True
        LanguageToolStripMenuItem.Enabled = True
        HelpToolStripMenuItem.Enabled = True

        ReadLanguageToolStripMenuItem.Enabled = True
        WriteLngToFileToolStripMenuItem.Enabled = True

        TbCntrl1_Main.Enabled = True
        Me.AllConfgTbPgEnbDis(True)
        TbCntrl_AllViewScd.Enabled = True
        Btn_WrToDev.Enabled = Btn_WrToDev_En
        Btn_RdFrmDev.Enabled = Btn_RdFrmDev_En
        Btn_WrToFile.Enabled = Btn_WrToFile_En
        Btn_RdFrmFile.Enabled = Btn_RdFrmFile_En
        Btn_Scd_Evnt_Read.Enabled = Btn_Scd_Evnt_Read_En
        Btn_Scd_Evnt_Write.Enabled = Btn_Scd_Evnt_Write_En
        BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts

    End Sub

    ''' <summary>
    ''' Waits about ms milliseconds in 1 ms sleeps, pumping messages after each so the form keeps
    ''' repainting; a zero or negative value returns at once, and the real wait is usually longer
    ''' because each Sleep(1) can exceed 1 ms.
    ''' </summary>
    Private Sub GUI_Wait(ByVal ms As Integer)
        For i As Integer = 0 To ms - 1
            System.Threading.Thread.Sleep(1)
            Application.DoEvents()
        Next
    End Sub


    ''' <summary>
    ''' Reads one register at &amp;H2975 and treats a set bit for the sector as "still busy". Sector
    ''' And &amp;HF keeps the shift within 0 to 15, inside the 16-bit word. Example: sector 6 tests
    ''' mask 64, so a status of &amp;H0040 gives False and &amp;H0000 gives True. A failed register
    ''' read also gives False.
    ''' </summary>
    Private Function CheckIAP_Status(ByVal Sector As Integer) As Boolean
        Dim BitShift As UInt16
        Dim IAPstat As UInt16

        BitShift = 1

        MBVariable.SetMBVars(&H2975S, CByte(1), CByte(1))

        If MBVariable.Glb_ReadHoldingRegister = 1 Then
            IAPstat = MBVariable.MBRdRegBuf(0)
            If (BitShift << (Sector And &HF)) And IAPstat Then
                Return False
            Else
                Return True
            End If
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' File layout is 3 type words, then 16384 data words (&amp;H0 to &amp;H3FFF), then a UInt32
    ''' sum of all 16387 words. That is 6 + 32768 + 4 = 32778 bytes, the size the loader insists on.
    ''' The largest possible sum, 16387 * 65535, fits in an Integer, so the sum stays non-negative
    ''' and the conversion cannot fail. A DataBuf shorter than 16384 words throws part way through,
    ''' leaving a truncated file, and the function returns False.
    ''' </summary>
    Public Function LanguagesSaveToLang(ByVal filename As String, ByRef DataBuf As UInt16()) As Boolean
        Dim i As Integer
        Dim chkSumSign As Integer = 0
        Try
            Using f As FileStream = New FileStream(filename, FileMode.Create, FileAccess.Write)

            Using writer As BinaryWriter = New BinaryWriter(f)

            For i = CInt(0) To CInt(2)
                chkSumSign += MBVariable.PrmTypInfo(i)
                writer.Write(MBVariable.PrmTypInfo(i))
            Next
            For i = CInt(0) To CInt(&H3FFF)
                chkSumSign += DataBuf(i)
                writer.Write(DataBuf(i))
            Next

            writer.Write(Convert.ToUInt32(chkSumSign And -1))
            End Using
            End Using

        Catch ex As Exception

            ' Unlike the handlers above, write errors are shown to the user before returning
            ' False.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
            Return False

        End Try

        Return True
    End Function

    ''' <summary>
    ''' Accepts only a file of exactly 32778 bytes and reads back the layout written by
    ''' LanguagesSaveToLang. PrmTypInfo is overwritten before the checksum is checked and is cleared
    ''' again on mismatch. DataBuf keeps whatever was read even when the checksum fails, so callers
    ''' must rely on the return value.
    ''' </summary>
    Public Function LanguagesLoadToLang(ByVal filename As String, ByRef DataBuf As UInt16()) As Boolean
        Dim i As Integer
        Dim chksumSign As Integer
        Dim rdUint16 As UInt16
        Dim chksumUIn32 As UInt32
        Dim chksumOk As Boolean = False
        Dim reader As BinaryReader
        Dim f As FileStream = Nothing

        Try

            f = New FileStream(filename, FileMode.Open, FileAccess.Read)

            reader = New BinaryReader(f)

            chksumSign = 0

            rdUint16 = CUShort(0)
            ' A file one word short (32776 bytes) or with anything appended is rejected here
            ' without reading any data.
            If f.Length = &H800A Then ' 32778 Bytes

                For i = CInt(0) To CInt(2)

                    rdUint16 = reader.ReadUInt16
                    chksumSign = chksumSign + rdUint16
                    MBVariable.PrmTypInfo(CInt(i)) = rdUint16
                Next

                For i = CInt(0) To CInt(&H3FFF)
                    rdUint16 = reader.ReadUInt16
                    chksumSign = chksumSign + rdUint16
                    DataBuf(CInt(i)) = rdUint16
                Next

                chksumUIn32 = reader.ReadUInt32

                ' Both sides are the same Integer sum converted to UInt32, so the compare is
                ' exact; a single changed word changes the sum and fails it.
                If chksumUIn32 = Convert.ToUInt32(chksumSign And -1) Then
                    chksumOk = True
                Else
                    chksumOk = False
                    Array.Clear(MBVariable.PrmTypInfo, 0, MBVariable.PrmTypInfo.Length)
                    MsgBox(languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
                End If

            Else
                chksumOk = False
                Array.Clear(MBVariable.PrmTypInfo, 0, MBVariable.PrmTypInfo.Length)
                MsgBox(languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)

            End If
            reader.Close()
            f.Close()

        Catch ex As Exception

            ' Open or read errors show the exception text, clear the type words and return False.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
            Array.Clear(MBVariable.PrmTypInfo, 0, MBVariable.PrmTypInfo.Length)
            Return False
            If f IsNot Nothing Then f.Close()

        End Try

        Return chksumOk

    End Function

    ''' <summary>
    ''' Sorts an analog input type index into one of three groups: 1, 2 and 13 give 0; 3, 4, 7 to 12
    ''' and 14 give 1; 5, 6 and 15 give 2. Any other value, including 0 or -1, gives -1, which
    ''' matches no sender type.
    ''' </summary>
    Function FindSelectAnalogInputType(ByVal index As Integer) As Integer

        Dim slctIdx As Integer = -1
        Try
            Select Case index
                Case 1, 2, 13
                    slctIdx = 0
                Case 3, 4, 7, 8, 9, 10, 11, 12, 14
                    slctIdx = 1
                Case 5, 6, 15
                    slctIdx = 2
            End Select

        Catch ex As Exception
            If (False) Then
                MessageBox.Show("MainFrm_D500/FindSelectAnalogInputType() -->" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        End Try

        Return slctIdx

    End Function

    Private Sub CmbBx_Cnfg_UntFnctntly_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CmbBx_Cnfg_UntFnctntly.SelectedIndexChanged

        Try
            ' SelectedIndex is -1 when nothing is selected, and that case falls through every
            ' Select Case below and leaves the picture alone.
            ChangeUnitFunctPicture(DeviceType, CmbBx_Cnfg_UntFnctntly.SelectedIndex)

        Catch ex As Exception
            If (False) Then
                MessageBox.Show(ex.Message + vbCrLf + "MainFrm_D500/CmbBx_Cnfg_UntFnctntly_SelectedIndexChanged()", MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try


    End Sub
    ''' <summary>
    ''' Device type 1 has six functions, and its last (index 5) clears the picture. Types 2 and 4
    ''' have four, and index 3 clears it. Any other device type or out-of-range index keeps the
    ''' current image.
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
            ElseIf (devType = 2 Or devType = 4) Then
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
            If (False) Then
                MessageBox.Show(ex.Message + vbCrLf + "MainFrm_D100/ChangeUnitFunctPicture()", MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Returns the text of an XML sender whose pairs equal row idxOfSender of sndOfTbl and whose
    ''' type group matches the selected type. The pairs are compared position by position in
    ''' dictionary enumeration order, with key against column 0 and value against column 1. Entries
    ''' with a different pair count are skipped. Exit For only leaves the inner loop, so a later
    ''' matching entry replaces an earlier one. A missing type or text key throws and yields "---".
    ''' </summary>
    Private Function CompareSender(ByVal listXMLSender As List(Of Dictionary(Of Integer, Integer)), ByVal numOfSender As Integer, ByVal sndOfTbl As Int16(,,), ByVal idxOfSender As Integer, ByVal slctCmbBxSndTypIdx As Integer, ByVal dictXMLSenderType As Dictionary(Of Integer, Integer), ByVal dictXMLSenderText As Dictionary(Of Integer, String)) As String

        Dim sndTypeStr As String = "---"
        Try
            Dim fndSnd As KeyValuePair(Of Integer, Integer)
            Dim slctSndType As Integer
            For i As Integer = 0 To listXMLSender.Count - 1


                If listXMLSender.Item(i).Count = numOfSender Then
                    Dim cntSnd As Integer = 0

                    For Each fndSnd In listXMLSender.Item(i)
                        If fndSnd.Key <> sndOfTbl(idxOfSender, cntSnd, 0) Or fndSnd.Value <> sndOfTbl(idxOfSender, cntSnd, 1) Then
                            Exit For
                        Else
                            cntSnd += 1
                            If cntSnd = numOfSender Then
                                ' For example, with numOfSender 3, all three pairs must match and
                                ' the selected index must map into the same group as
                                ' dictXMLSenderType(i) before the text is taken.
                                slctSndType = FindSelectAnalogInputType(slctCmbBxSndTypIdx)
                                If slctSndType = dictXMLSenderType.Item(i) Then
                                    sndTypeStr = dictXMLSenderText.Item(i)
                                    Exit For
                                End If

                            End If

                        End If
                    Next

                End If

            Next

        Catch ex As Exception
            If (False) Then
                MessageBox.Show(ex.Message + vbCrLf + "MainFrm_D500/CompareSender()-->", MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            sndTypeStr = "---"

        End Try

        Return sndTypeStr
    End Function


#Region "----> Exercise Timer"

    ''' <summary>
    ''' The exercise group boxes follow the checkbox only while AllEvntEnb is set, so setting the
    ''' checkbox from code with events disabled leaves the enabled state unchanged.
    ''' </summary>
    Private Sub ChckBx_Cnfg_MdExrEnb_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChckBx_Cnfg_MdExrEnb.CheckedChanged
        If MBVariable.AllEvntEnb = True Then
            If ChckBx_Cnfg_MdExrEnb.Checked = True Then
                ExrcsPageGrpBxEnable(True)
            Else
                ExrcsPageGrpBxEnable(False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only index 0 disables the weekday selectors; every other index enables them.
    ''' </summary>
    Private Sub CmbBx_Cnfg_MdExrPrd_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Cnfg_MdExrPrd.SelectedIndexChanged
        If MBVariable.AllEvntEnb = True Then
            If CmbBx_Cnfg_MdExrPrd.SelectedIndex = 0 Then ' Period = 0 = Daily
                ExrcsWeekEnable(False)
            Else  ' Period = 1 = Weekly
                ExrcsWeekEnable(True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enables or disables all seven weekday selectors together.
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

#End Region


#Region "Schedual"

    ''' <summary>
    ''' Checks the first 24 items of the Monday list; the list must hold at least 24 items or
    ''' SetItemChecked throws.
    ''' </summary>
    Private Sub Btn_Schdl_MonAllOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_MonAllOn.Click
        If MBVariable.AllEvntEnb = True Then
            For i As Integer = 0 To 23
                ChckdLBx_Cnfg_WklySch_Mon.SetItemChecked(i, True)

            Next

        End If

    End Sub

    ''' <summary>
    ''' Clears the same 24 Monday items, again only while AllEvntEnb is set.
    ''' </summary>
    Private Sub Btn_Schdl_MonAllOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_MonAllOff.Click
        If MBVariable.AllEvntEnb = True Then
            For i As Integer = 0 To 23
                ChckdLBx_Cnfg_WklySch_Mon.SetItemChecked(i, False)

            Next

        End If

    End Sub


    ''' <summary>
    ''' Same as the Monday button but for the Tuesday list.
    ''' </summary>
    Private Sub Btn_Schdl_TueAllOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_TueAllOn.Click
        If MBVariable.AllEvntEnb = True Then
            For i As Integer = 0 To 23
                ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked(i, True)


            Next

        End If

    End Sub

#End Region

End Class
End Namespace
