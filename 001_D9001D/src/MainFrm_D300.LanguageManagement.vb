' Moves a language table of 8 pages of 2048 16-bit words between the device, the form's buffers
' and .lang files, and holds a few small helpers for the configuration screens. Reading goes page
' by page through SelectLngPage into LngReadBufTmp, which WriteLngToFile then saves. Uploading
' loads a file into LngWriteBufTmp and writes it one sector at a time, polling CheckIAP_Status
' after each sector. Each long operation stores the Enabled state of the shared buttons, disables
' them, and puts them back afterwards so the user cannot start a second transfer partway through
' one.
Imports System.IO
Imports System.IO.Ports
Imports System.Math
Imports System.Threading
Imports System.Xml
Imports System.Xml.XPath
Namespace D9001D
Partial Public Class MainFrm_D300
    Inherits System.Windows.Forms.Form

#Region "Language"
    Private Sub LanguageToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles LanguageToolStripMenuItem.Click
        Dim f As New LanguageForm
        f.ShowDialog()
    End Sub

#Region "Language File"
    Private Sub WriteLngToFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WriteLngToFileToolStripMenuItem.Click
        ' While scanning on a live connection, request code 15 is recorded in RequestType with
        ' RequestPending and FastRqstRspns set, and the file is not written here; otherwise the
        ' save runs at once.
        If ScanModeActive And ConnectStatus Then
            RequestType = 15
            RequestPending = True
            FastRqstRspns = True
        Else
            WriteLngToFile()
        End If
    End Sub

    Private Sub ReadLanguageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReadLanguageToolStripMenuItem.Click
        ' Only records request code 14 and does no reading here; nothing happens at all while
        ' AllEvntEnb is False.
        If AllEvntEnb Then
            RequestType = 14
            RequestPending = True
            FastRqstRspns = True
        End If
    End Sub
#End Region

    Private Sub LngReadFromDevice()
        GetAllLanguage()
    End Sub

    ''' <summary>
    ''' Reads the 8 pages in order. For each page it selects the page, waits about 200 ms, then
    ''' reads into MBRdRegBuf and copies MBRdRegBufIx words to offset page*2048 of LngReadBufTmp.
    ''' For example, page 3 fills from index 6144, and all 8 pages cover 16384 words, the data size
    ''' of a .lang file. Either step must return 1. On the first failure it re-enables the
    ''' event-read button, resets the progress bar and stops, and pages read before the failure stay
    ''' in the buffer.
    ''' </summary>
    Private Sub GetAllLanguage() 'languageRD

        Try

            Dim RdMbStsLng As Byte = 0
            Dim VerCntr As Integer = 0

            SetPrgrssBrVal(True, &H40, &H20, 17, 0)
            TlStrp_ReadState.Text = "Language Read Started"

            For i As Byte = 0 To 7
                ' The page select has to come before the read, and the pause gives the device time
                ' to switch pages; reading without it could return the previous page.
                RdMbStsLng = SelectLngPage(i)
                Delay100ms(2)
                If RdMbStsLng = 1 Then
                    SetMBVars(&HC00, &H40, &H20)
                    RdMbStsLng = Glb_ReadHoldingRegister()
                    If RdMbStsLng = 1 Then
                        For VerCntr = 0 To MBRdRegBufIx - 1
                            LngReadBufTmp((i * 2048) + VerCntr) = MBRdRegBuf(VerCntr)
                        Next VerCntr
                    Else
                        Btn_Scd_Evnt_Read.Enabled = True
                        SetPrgrssBrVal(False, &H40, &H20, 1, 0)
                        TlStrp_ReadState.Text = "Language Read Fail"
                        Exit Sub
                    End If

                Else
                    Btn_Scd_Evnt_Read.Enabled = True
                    SetPrgrssBrVal(False, &H40, &H20, 1, 0)
                    TlStrp_ReadState.Text = "Language Read Fail"
                    Exit Sub
                End If
            Next i
            SetPrgrssBrVal(False, &H40, &H20, 1, 0)
            TlStrp_ReadState.Text = "Language Read Finished"
            System.Threading.Thread.Sleep(20) : Application.DoEvents()
        Catch ex As Exception
            ' The If False guard keeps the message box from ever showing, so an exception only
            ' resets the progress bar and leaves the status text unchanged.
            If False Then MsgBox("GetAllLanguage() : ---> " & ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBxPrgTitleStr)
            SetPrgrssBrVal(False, &H40, &H20, 1, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Saves LngReadBufTmp as it stands, so the file holds whatever the last device read left
    ''' there. Nothing here checks that a read finished.
    ''' </summary>
    Private Sub WriteLngToFile()
        'Language To file
        Try

            ' Take a snapshot of the test value.
            MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
            BtMdTlStrpMnItm.Enabled = False

            Dim WrToDevEnbSts As Boolean = Btn_WrToDev.Enabled
            Btn_WrToDev.Enabled = False

            Dim RdFrmDevEnbSts As Boolean = Btn_RdFrmDev.Enabled
            Btn_RdFrmDev.Enabled = False

            Dim WrToFileEnbSts As Boolean = Btn_WrToFile.Enabled
            Btn_WrToFile.Enabled = False

            Dim RdFrmFileEnbSts As Boolean = Btn_RdFrmFile.Enabled
            Btn_RdFrmFile.Enabled = False

            Dim Btn_Scd_Evnt_ReadSts As Boolean = Btn_Scd_Evnt_Read.Enabled
            Btn_Scd_Evnt_Read.Enabled = False

            Dim Btn_Scd_Evnt_WriteSts As Boolean = Btn_Scd_Evnt_Write.Enabled
            Btn_Scd_Evnt_Write.Enabled = False

            Dim SaveLngToFile As New SaveFileDialog
            With SaveLngToFile

                .Title = "Language Save To File"
                .AddExtension = True
                .Filter = "Parameters File (*.lang)|*.lang"
                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory() = LangFilePathStr

                FileSaveTime = Now()

                ' The default name joins the first header word as four hex digits, the slave
                ' address padded to three digits, and the save time as ddMMyy_HHmmss. For example,
                ' header 0x1A2B and address 5 give "Language2_1A2B_ID005_" followed by the date
                ' and time.
                .FileName = "Language2_" & PrmTypInfo(0).ToString("X4") & "_ID" & String.Format("{0:000}", MBSlvAddrVar) & "_" & String.Format("{0:ddMMyy}_{1:HHmmss}", FileSaveTime, FileSaveTime)

                If SaveLngToFile.ShowDialog = DialogResult.OK Then

                    Dim LngFileConvOK As Boolean = LanguagesSaveToLang(SaveLngToFile.FileName, LngReadBufTmp)
                    If LngFileConvOK Then
                        MsgBox(languageDict("WriteOK"), MsgBoxStyle.Information, "Language Save To File")
                    End If

                    ' The chosen folder is remembered and written to My.Settings.CnfgPrmPath even
                    ' when the conversion failed, so the next dialog opens there.
                    Dim myFile As New FileInfo(SaveLngToFile.FileName)
                    LangFilePathStr = myFile.DirectoryName
                    My.Settings.CnfgPrmPath = LangFilePathStr
                End If

            End With

            SetWrRegBufChckSum(False)

            Btn_WrToDev.Enabled = WrToDevEnbSts
            Btn_RdFrmDev.Enabled = RdFrmDevEnbSts
            Btn_RdFrmFile.Enabled = RdFrmFileEnbSts
            Btn_WrToFile.Enabled = WrToFileEnbSts

            Btn_Scd_Evnt_Read.Enabled = Btn_Scd_Evnt_ReadSts
            Btn_Scd_Evnt_Write.Enabled = Btn_Scd_Evnt_WriteSts

            BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts

        Catch ex As Exception
            If False Then MsgBox("WriteLngToFile() : ---> " & ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Writes PageNum through Glb_WriteSingleRegister and passes its status back unchanged. An
    ''' exception returns 0, which GetAllLanguage treats as a failure because it only accepts 1.
    ''' </summary>
    Public Function SelectLngPage(ByVal PageNum As Byte) As Byte
        Try
            Dim MBStatus As Byte = 0

            SetMBVars(&H201A, &H1, &H1)
            MBRegisterDataVar = PageNum
            MBStatus = Glb_WriteSingleRegister()

            SelectLngPage = MBStatus

        Catch ex As Exception
            If False Then MessageBox.Show("SelectLngPage() : ---> " & ex.Message, "Rainbow Plus", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return 0
        End Try
    End Function

    Private Sub UploadLanguageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UploadLanguageToolStripMenuItem.Click

        ' Same pattern as the save handler, using request code 16 when scanning on a live
        ' connection and uploading directly otherwise.
        If ScanModeActive And ConnectStatus Then
            RequestType = 16
            RequestPending = True
            FastRqstRspns = True
        Else
            UploadLanguage()
        End If
    End Sub

    ''' <summary>
    ''' The device write starts only after a file has loaded and passed its checksum, so a cancelled
    ''' dialog or a bad file never reaches the device.
    ''' </summary>
    Private Sub UploadLanguage()

        Dim rdFromFileOK As Boolean = False
        rdFromFileOK = ReadLngFromFile(rdFromFileOK)
        If rdFromFileOK Then WriteLngToDevice()

    End Sub

    ''' <summary>
    ''' The argument only supplies the starting result, which is False from UploadLanguage. The
    ''' function returns True only when LanguagesLoadToLang succeeds.
    ''' </summary>
    Private Function ReadLngFromFile(ByVal rdFromFileOK As Boolean) As Boolean

        ' The read-from-file button is switched on again at the end without checking its earlier
        ' state, unlike the other buttons.
        Btn_RdFrmFile.Enabled = False
        ' Take a snapshot of the test value.
        MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False

        Dim RdFrmDevEnbSts As Boolean = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False

        Dim WrToDevEnbSts As Boolean = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False

        Dim WrToFileEnbSts As Boolean = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False

        Dim Btn_Scd_Evnt_ReadSts As Boolean = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False

        Dim Btn_Scd_Evnt_WriteSts As Boolean = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False


        Try
            Dim LoadFromFile As New OpenFileDialog
            With LoadFromFile
                .Title = languageDict("ParametersLoadFromFile")
                .Filter = "Language File (*.lang)|*.lang"
                .AddExtension = True
                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory() = LangFilePathStr

                FileSaveTime = Now()

                If LoadFromFile.ShowDialog = DialogResult.OK Then
                    ' A successful load also replaces PrmTypInfo with the file's three header
                    ' words.
                    Dim LngFromFileConvOK As Boolean = LanguagesLoadToLang(LoadFromFile.FileName, LngWriteBufTmp)
                    If LngFromFileConvOK Then TlStrp_ReadState.Text = languageDict("LngReadFromFileOK") : rdFromFileOK = True

                    Dim myFile As New FileInfo(LoadFromFile.FileName)
                    LangFilePathStr = myFile.DirectoryName
                    My.Settings.CnfgPrmPath = LangFilePathStr

                End If

            End With
        Catch ex As Exception
            If False Then MessageBox.Show("ReadLngFromFile() --> " & vbNewLine & ex.Message, "Rainbow Plus", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' The restore runs after the Try block, so the buttons come back even if the dialog or the
        ' load threw.
        Btn_RdFrmFile.Enabled = True
        Btn_RdFrmDev.Enabled = RdFrmDevEnbSts
        Btn_WrToDev.Enabled = WrToDevEnbSts
        Btn_WrToFile.Enabled = WrToFileEnbSts

        Btn_Scd_Evnt_Read.Enabled = Btn_Scd_Evnt_ReadSts
        Btn_Scd_Evnt_Write.Enabled = Btn_Scd_Evnt_WriteSts

        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts

        Return rdFromFileOK
    End Function

    ''' <summary>
    ''' Writes LngWriteBufTmp to the device in 8 sectors of 2048 words. For each sector it does a
    ''' multi-register write, then a single-register write of 4+sector, then a wait, then a status
    ''' check. The sector index goes up only after CheckIAP_Status passes, so a failed sector is
    ''' retried in the next loop pass rather than skipped. Menus, tabs and buttons stay disabled for
    ''' the whole transfer.
    ''' </summary>
    Private Sub WriteLngToDevice() 'languageTransfer Device

        ' Take a snapshot of the test value.
        MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False

        Dim WrToDevEnbSts As Boolean = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False

        Dim RdFrmDevEnbSts As Boolean = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False

        Dim WrToFileEnbSts As Boolean = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False

        Dim RdFrmFileEnbSts As Boolean = Btn_RdFrmFile.Enabled
        Btn_RdFrmFile.Enabled = False

        Dim Btn_Scd_Evnt_ReadSts As Boolean = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False

        Dim Btn_Scd_Evnt_WriteSts As Boolean = Btn_Scd_Evnt_Write.Enabled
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
            ' With no connection, nothing is sent and only the status label changes.
            If ConnectStatus Then
                Dim j As Integer = 0
                Dim i As Integer = 0
                Dim MBStatus As Byte
                SetPrgrssBrVal(True, &H40, &H20, 17, 1)
                While (i < 8)
                    For Index As Integer = 0 To 2047 Step 1
                        ' The largest index is 2047 + 2048*7 = 16383, which still fits in Int16.
                        Dim MyIndex As Int16 = Index + (2048 * i)
                        MBWrRegBuf(Index) = LngWriteBufTmp(MyIndex)
                    Next
                    ' DoEvents lets the form repaint between sectors, because the transfer runs on
                    ' the UI thread.
                    Application.DoEvents()
                    SetMBVars(&HC00, &H40, &H20)
                    TlStrp_ReadState.Text = languageDict("Processing") & "..."

                    MBStatus = Glb_WriteMultiRegister()
                    ' MBStatus is a Byte, so this test always passes; the Select Case does the
                    ' actual routing.
                    If MBStatus >= 0 Then
                        Select Case MBStatus
                            ' A status of 0 shows a message and ends the whole transfer, and later
                            ' sectors are not sent.
                            Case &H0
                                MessageBox.Show(languageDict("LngEditorMsg2"), "Rainbow Plus", MessageBoxButtons.OK)
                                Exit While

                            Case &H1
                                ' For sector i the value written is 4+i, and CheckIAP_Status below
                                ' is called with the same number. For example, sector 2 writes 6
                                ' and then tests bit 6.
                                MBRegisterDataVar = 4 + i
                                SetMBVars(&H2006, &H1, &H1)
                                If Glb_WriteSingleRegister() = 1 Then
                                    TlStrp_ReadState.Text = languageDict("LngEditorMsg3") & " : " & i.ToString
                                    ' Gives the device MaxEventNum milliseconds or more before its
                                    ' status is read.
                                    GUI_Wait(MaxEventNum)

                                    If CheckIAP_Status(i + 4) Then

                                        TlStrp_ReadState.Text = languageDict("LngEditorMsg4") & " :  " & i.ToString
                                        i = i + 1
                                        If i = 8 Then
                                            TlStrp_ReadState.Text = languageDict("LngWrToDevOK")
                                        End If
                                    Else
                                        ' j counts failures across all sectors together and
                                        ' is never reset. The sixth failure, on any sector, stops
                                        ' the whole transfer.
                                        j = j + 1
                                        If j > 5 Then
                                            TlStrp_ReadState.Text = languageDict("LngEditorMsg5") & " " & j.ToString & " " & languageDict("LngEditorMsg6")
                                            Exit While   'If None pass the times stop the prosses
                                        End If
                                    End If
                                Else
                                    ' A rejected single-register write adds to the same failure
                                    ' counter as a failed status check, and the sector is retried.
                                    j = j + 1
                                    If j > 5 Then
                                        TlStrp_ReadState.Text = languageDict("LngEditorMsg5") & " " & j.ToString & " " & languageDict("LngEditorMsg6")
                                        Exit While
                                    End If
                                End If
                            Case &H2 'Timeout error

                                TlStrp_ReadState.Text = languageDict("LngEditorMsg7")

                                ' The text shown is taken from MBErrCode, indexed by
                                ' MBHandFunction.MBFuncErrCode.
                                MessageBox.Show(languageDict("LngEditorMsg7") & " : " & MBErrCode(MBHandFunction.MBFuncErrCode), "Rainbow Plus", MessageBoxButtons.OK)
                                Exit While
                            Case &H3
                                'illegal operation 
                                TlStrp_ReadState.Text = languageDict("LngEditorMsg8")
                                MessageBox.Show(languageDict("LngEditorMsg8"), "Rainbow Plus", MessageBoxButtons.OK)
                                Exit While
                            Case &HFF
                                TlStrp_ReadState.Text = languageDict("LngEditorMsg9")
                                MessageBox.Show(languageDict("LngEditorMsg9"), "Rainbow Plus", MessageBoxButtons.OK)
                                Exit While
                            ' Any other status counts as a failure, and the same sector is sent
                            ' again.
                            Case Else
                                j = j + 1
                                If j > 5 Then
                                    TlStrp_ReadState.Text = languageDict("LngEditorMsg5") & " " & j.ToString & " " & languageDict("LngEditorMsg6")
                                    Exit While
                                End If
                        End Select
                    End If

                End While
                SetPrgrssBrVal(False, &H40, &H20, 1, 0)
            Else
                TlStrpLbl1_DataSts.Text = languageDict("Pleasechecktheconnection!")
            End If
        Catch ex As Exception
            ' AllConfgTbPgEnbDis(True) also runs below, so after an exception it runs twice.
            AllConfgTbPgEnbDis(True)
            If False Then MsgBox("WriteLngToDevice() : ---> " & ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBxPrgTitleStr)
            SetPrgrssBrVal(False, &H40, &H20, 1, 0)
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

        Btn_WrToDev.Enabled = WrToDevEnbSts
        Btn_RdFrmDev.Enabled = RdFrmDevEnbSts
        Btn_WrToFile.Enabled = WrToFileEnbSts
        Btn_RdFrmFile.Enabled = RdFrmFileEnbSts

        Btn_Scd_Evnt_Read.Enabled = Btn_Scd_Evnt_ReadSts
        Btn_Scd_Evnt_Write.Enabled = Btn_Scd_Evnt_WriteSts

        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
    End Sub

    ''' <summary>
    ''' Makes ms passes of a 1 ms sleep plus DoEvents, so the real wait is at least ms milliseconds
    ''' and usually longer because of timer resolution. Zero or a negative value returns at once.
    ''' </summary>
    Private Sub GUI_Wait(ms As Integer)
        For Index As Integer = 0 To ms - 1 Step 1
            Thread.Sleep(1)
            Application.DoEvents()
        Next

    End Sub

    ''' <summary>
    ''' Reads one register and tests bit (Sector And 15) of it. A set bit returns False and a clear
    ''' bit returns True. For example, Sector 5 gives mask 0x20, so a register value of 0x0020
    ''' returns False. A failed read also returns False, so the caller counts it as a failed check.
    ''' </summary>
    Private Function CheckIAP_Status(ByVal Sector As Integer) As Boolean
        Dim Temp As UInt16 = 1
        SetMBVars(&H2975, &H1, &H1)
        If Glb_ReadHoldingRegister = 1 Then
            Dim IAP_Status As UInt16 = MBRdRegBuf(0)
            If (Temp << (Sector And 15) And IAP_Status) > 0 Then
                Return False
            Else
                Return True
            End If
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Writes 32774 bytes in BinaryWriter's little-endian order: the three PrmTypInfo words, then
    ''' 16384 words of DataBuf, then a UInt32 sum of all 16387 words. The largest possible sum is
    ''' 16387*65535 = 1,073,922,045, which fits in Integer, so the conversion to UInt32 cannot fail.
    ''' DataBuf must hold at least 16384 elements; if it does not, the exception is reported in a
    ''' message box and the function returns False.
    ''' </summary>
    Public Function LanguagesSaveToLang(ByVal filename As String, ByRef DataBuf() As UInt16) As Boolean

        Dim FStream As System.IO.FileStream = Nothing
        Try

            Dim writer As System.IO.BinaryWriter
            FStream = New System.IO.FileStream(filename, IO.FileMode.Create, IO.FileAccess.Write)
            writer = New BinaryWriter(FStream)


            Dim Check_Sum As Integer = 0

            ' The loader reads three UInt16 values here, so PrmTypInfo elements must be written as
            ' 2 bytes each for the file length check to pass.
            For j As Integer = 0 To 2 Step 1
                Check_Sum = Check_Sum + PrmTypInfo(j)
                writer.Write(PrmTypInfo(j))
            Next

            For j As Integer = 0 To 16383 Step 1
                Check_Sum = Check_Sum + DataBuf(j)
                writer.Write(DataBuf(j))
            Next
            writer.Write(Convert.ToUInt32(Check_Sum And &HFFFFFFFF))

            writer.Close()
            FStream.Close()

        Catch ex As Exception
            Try
                ' Closing is wrapped in its own Try so that a second failure cannot hide the first
                ' error message.
                If FStream IsNot Nothing Then FStream.Close()
            Catch
            End Try
            MsgBox(ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, MsgBxPrgTitleStr)
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Accepts only a file of exactly 16384*2 + 3*2 + 4 = 32774 bytes, the layout written by
    ''' LanguagesSaveToLang. It rebuilds the same sum while reading and compares it with the stored
    ''' UInt32. A wrong length, a mismatched sum or an exception clears PrmTypInfo to zeros and
    ''' returns False.
    ''' </summary>
    Public Function LanguagesLoadToLang(ByVal filename As String, ByRef DataBuf() As UInt16) As Boolean
        Dim OutPut As Boolean = False

        Try
            Using FStream As New System.IO.FileStream(filename, IO.FileMode.Open, IO.FileAccess.Read)
            Using reader As New BinaryReader(FStream)
            Dim RevCheck_Sum As Integer = 0
            Dim Temp As UInt16 = 0


            If FStream.Length = 16384 * 2 + 3 * 2 + 4 Then

                ' PrmTypInfo is overwritten as it is read, which is why every failure path below
                ' clears it.
                For j As Integer = 0 To 2 Step 1
                    Temp = reader.ReadUInt16
                    RevCheck_Sum = RevCheck_Sum + Temp
                    PrmTypInfo(j) = Temp
                Next

                For j As Integer = 0 To 16383 Step 1
                    Temp = reader.ReadUInt16
                    RevCheck_Sum = RevCheck_Sum + Temp
                    DataBuf(j) = Temp
                Next


                ' On a checksum mismatch DataBuf keeps the loaded words, so callers must rely on
                ' the return value and not on the buffer contents.
                If reader.ReadUInt32 = Convert.ToUInt32(RevCheck_Sum And &HFFFFFFFF) Then
                    OutPut = True
                Else
                    OutPut = False
                    Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                    MsgBox(languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, MsgBxPrgTitleStr)
                End If
            Else
                OutPut = False
                Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                MsgBox(languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, MsgBxPrgTitleStr)
            End If

            ' The explicit closes come before the Using blocks dispose the same objects, so each
            ' object is closed twice.
            reader.Close()
            FStream.Close()
            End Using
            End Using

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, MsgBxPrgTitleStr)
            Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
            Return False
        End Try

        Return OutPut

    End Function

#End Region

#Region "Language"
    ''' <summary>
    ''' Sorts a selector index into one of three groups: 1, 2 and 13 give 0; 3, 4, 7 to 12 and 14
    ''' give 1; 5, 6 and 15 give 2. Any other index, such as 0 or 16, returns -1, which cannot equal
    ''' a group number read from a definition.
    ''' </summary>
    Public Function FindSelectAnalogInputType(ByVal index As Integer) As Integer
        Dim selectIndex As Integer = -1
        Try

            Select Case index
                Case 1 To 2, 13
                    'analog input
                    selectIndex = 0
                Case 3 To 4, 7 To 11, 12, 14
                    '    satic
                    selectIndex = 1
                Case 5 To 6, 15
                    '    defined by number
                    selectIndex = 2

            End Select

        Catch ex As Exception
            If False Then MessageBox.Show("MainFrm_D500/FindSelectAnalogInputType() -->" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return selectIndex
    End Function
#End Region


    Private Sub CmbBx_Cnfg_UntFnctntly_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBx_Cnfg_UntFnctntly.SelectedIndexChanged
        Try

            ' The picture depends on both the device type and the selected function, because the
            ' two device families list different functions.
            ChangeUnitFunctPicture(DeviceType, CmbBx_Cnfg_UntFnctntly.SelectedIndex)

        Catch ex As Exception
            If False Then MessageBox.Show(ex.Message & vbNewLine & "MainFrm_D500/CmbBx_Cnfg_UntFnctntly_SelectedIndexChanged()", MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Device type 1 offers six function entries and types 2 and 3 offer four. In both cases the
    ''' last entry clears the picture. Any other device type or index leaves the current picture
    ''' unchanged.
    ''' </summary>
    Private Sub ChangeUnitFunctPicture(ByVal devType As Integer, ByVal slctIndex As Integer)
        Try
            If devType = 1 Then
                Select Case slctIndex
                    Case 0 'amf
                        PicBx_UntFunct.Image = My.Resources.amf
                    Case 1 'ats
                        PicBx_UntFunct.Image = My.Resources.ats
                    Case 2 'remstart
                        PicBx_UntFunct.Image = My.Resources.remstart
                    Case 3 'synch
                        PicBx_UntFunct.Image = My.Resources.synch
                    Case 4
                        PicBx_UntFunct.Image = My.Resources.mainssynch
                    Case 5
                        PicBx_UntFunct.Image = Nothing
                End Select
            ElseIf devType = 2 Or devType = 3 Then
                Select Case slctIndex
                    Case 0 'amf
                        PicBx_UntFunct.Image = My.Resources.amf
                    Case 1 'ats
                        PicBx_UntFunct.Image = My.Resources.ats
                    Case 2 'remstart
                        PicBx_UntFunct.Image = My.Resources.remstart
                    Case 3
                        PicBx_UntFunct.Image = Nothing

                End Select
            End If
        Catch ex As Exception
            If False Then MessageBox.Show(ex.Message & vbNewLine & "MainFrm_D500/ChangeUnitFunctPicture()", MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Looks for a sender definition whose (key, value) pairs equal, in enumeration order, rows 0
    ''' to numOfSender-1 of sndOfTbl for idxOfSender, columns 0 and 1. It also requires the
    ''' definition's type to equal the group that FindSelectAnalogInputType gives for the selected
    ''' combo index. It returns that definition's text, or "---" when nothing matches or a lookup
    ''' throws.
    ''' </summary>
    Private Function CompareSender(ByVal listXMLSender As List(Of Dictionary(Of Integer, Integer)), ByVal numOfSender As Integer, ByVal sndOfTbl(,,) As Int16, ByVal idxOfSender As Integer, ByVal slctCmbBxSndTypIdx As Integer, ByVal dictXMLSenderType As Dictionary(Of Integer, Integer), ByVal dictXMLSenderText As Dictionary(Of Integer, String)) As String
        Dim retStr As String = "---"
        Try
            'keep all dictionary of all sender
            For senderIdx As Integer = 0 To listXMLSender.Count - 1 Step 1
                'check if there is a sender in xml match with sender of current selected sender type
                If listXMLSender(senderIdx).Count = numOfSender Then 'AI has 8 ch, but only 4 main ch are used for sender
                    Dim numOfSenderCmtChk As Integer = 0
                    '<SNDMATCH senderConfig= sender type(key), ch1CntrID (value), ch2CntrID (value), ch3CntrID (value), ch4CntrID (value),filEvntEnbDBMatch="" ></SNDMATCH>
                    For Each it As KeyValuePair(Of Integer, Integer) In listXMLSender(senderIdx)

                        ' The first differing key or value rejects this definition. For example,
                        ' with numOfSender 4, a mismatch at the second pair stops the check after
                        ' one matching pair.
                        If it.Key <> sndOfTbl(idxOfSender, numOfSenderCmtChk, 0) Or it.Value <> sndOfTbl(idxOfSender, numOfSenderCmtChk, 1) Then
                            Exit For
                        End If
                        numOfSenderCmtChk += 1
                        If numOfSenderCmtChk = numOfSender Then
                            Dim typeOfSenderIdx As Integer = FindSelectAnalogInputType(slctCmbBxSndTypIdx)
                            ' dictXMLSenderType and dictXMLSenderText are indexed by the
                            ' definition's position in listXMLSender. A missing key throws and is
                            ' caught, which returns "---".
                            If typeOfSenderIdx = dictXMLSenderType(senderIdx) Then
                                retStr = dictXMLSenderText(senderIdx)
                                ' This only leaves the inner loop. The outer loop keeps scanning,
                                ' so a later definition that also matches replaces the text.
                                Exit For
                            End If
                        End If
                    Next
                End If
            Next

        Catch ex As Exception
            If False Then MessageBox.Show(ex.Message & vbNewLine & "MainFrm_D500/CompareSender()-->", MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            retStr = "---"
        End Try
        Return retStr
    End Function


    Private Sub NumericUpDown4_ValueChanged(sender As Object, e As EventArgs)
        ' The track bar works in tenths of the numeric value. For example, 2.5 becomes 25 and 25
        ' gives back 2.5. The AllEvntEnb check keeps the pair from reacting while the form sets
        ' values itself.
        If AllEvntEnb Then TrackBar4.Value = NumericUpDown4.Value * 10
    End Sub

    Private Sub TrackBar4_Scroll(sender As Object, e As EventArgs)
        If AllEvntEnb Then NumericUpDown4.Value = TrackBar4.Value / 10
    End Sub

    Private Sub NumericUpDown5_ValueChanged(sender As Object, e As EventArgs)
        ' This pair uses a factor of 2, so the numeric steps by halves. For example, a track bar
        ' value of 7 shows 3.5.
        If AllEvntEnb Then TrackBar5.Value = NumericUpDown5.Value * 2
    End Sub

    Private Sub TrackBar5_Scroll(sender As Object, e As EventArgs)
        If AllEvntEnb Then NumericUpDown5.Value = TrackBar5.Value / 2
    End Sub

    Private Sub NumericUpDown2_ValueChanged(sender As Object, e As EventArgs)
        If AllEvntEnb Then TrackBar2.Value = NumericUpDown2.Value * 10
    End Sub

    Private Sub TrackBar2_Scroll(sender As Object, e As EventArgs)
        If AllEvntEnb Then NumericUpDown2.Value = TrackBar2.Value / 10
    End Sub

    ''' <summary>
    ''' The log file is looked for beside the executable, and the deletion is skipped when it is
    ''' absent, so a missing file raises nothing.
    ''' </summary>
    Private Sub DelLogFile()
        Dim logFile As String = System.Windows.Forms.Application.StartupPath & "\" & "CommunicationLogFile.txt"
        If File.Exists(logFile) Then
            My.Computer.FileSystem.DeleteFile(logFile) ' chek if file exist delete it
        End If
    End Sub

    ''' <summary>
    ''' Groups one input's settings as plain integers: function, latch, alarm, sample, contact and
    ''' switch types, plus a delay.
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
    ''' Groups one sender's type with its alarm level, handling and open-circuit settings and its
    ''' low and high alarm and warning limits. UnUsed is kept as a field in its own right.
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
