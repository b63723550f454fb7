' Moves the device's language table, eight pages of 2048 16-bit words, between the device, two
' working buffers and .lang files, and adds small form handlers for unit-function pictures, sender
' lookup and slider/spin-box pairs. Reading selects each page with SelectLngPage, reads its
' registers and copies them into LngReadBufTmp, which WriteLngToFile then saves through
' LanguagesSaveToLang. Uploading goes the other way: ReadLngFromFile fills LngWriteBufTmp through
' LanguagesLoadToLang, and only if that succeeds does WriteLngToDevice send each page and poll a
' status bit before moving on. Each register access is prepared by SetMBVars and the shared
' MBRegisterDataVar, MBWrRegBuf or MBRdRegBuf fields before the matching Glb_ call, so that order
' must be kept. With scan mode active and a connection up, the menu handlers only post a
' RequestType with its pending flags instead of running the transfer here.
Option Strict On
Imports DKSmartBusinessLib

Imports System.Windows.Forms.DataVisualization.Charting
Imports System.IO
Imports System.IO.Ports
Imports ModCom
Imports System.Threading
Imports AxWMPLib

Namespace D9001D
Partial Public Class MainFrm_GB500
    Inherits Form

#Region "Properties Define"
    ''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' Define Structure of INDataParsStruct
    Friend Structure INDataPars
        Dim InpFunc As Integer
        Dim LatchTyp As Integer
        Dim AlarmTyp As Integer
        Dim SmplTyp As Integer
        Dim ContcTyp As Integer
        Dim SwtchTyp As Integer
        Dim InpDly As Integer
    End Structure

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

#End Region

    ''' <summary>
    ''' Opens the language form modally; this handler returns only after the user closes it.
    ''' </summary>
    Private Sub LanguageToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LanguageToolStripMenuItem.Click
        Dim frm As New LanguageForm
        frm.ShowDialog()

    End Sub

    Private Sub WriteLngToFileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles WriteLngToFileToolStripMenuItem.Click
        ' With scan mode on and a connection up, the save is only queued as request 15 through the
        ' shared request fields, leaving the work to whatever services those fields; otherwise the
        ' buffer is saved straight away.
        If ScanModeActive And ConnectStatus Then
            RequestType = 15
            RequestPending = True
            FastRqstRspns = True
        Else
            WriteLngToFile()
        End If
    End Sub

    Private Sub ReadLanguageToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReadLanguageToolStripMenuItem.Click

        ' Reading from the device has no direct path here: it is only queued as request 14, and
        ' only while AllEvntEnb is set, so with events disabled the click does nothing.
        If AllEvntEnb Then
            RequestType = 14
            RequestPending = True
            FastRqstRspns = True
        End If

    End Sub

    ''' <summary>
    ''' Thin wrapper that runs the full eight-page read into LngReadBufTmp.
    ''' </summary>
    Private Sub LngReadFromDevice()
        GetAllLanguage()
    End Sub

    ''' <summary>
    ''' Reads all eight language pages into LngReadBufTmp, stopping at the first page that cannot be
    ''' selected or read. A page goes in at offset pageIx * 2048, so word 5 of page 3 lands at index
    ''' 6149. Nothing is returned; success or failure shows only in the status strip text.
    ''' </summary>
    Private Sub GetAllLanguage()
        Dim tmpByte, pageIx As Byte
        Dim dataIx As Integer

        Try
            tmpByte = 0
            pageIx = 0
            dataIx = 0

            SetPrgrssBrVal(True, 64, 32, 17, 0)
            TlStrp_ReadState.Text = "Language Read Started"

            For pageIx = 0 To 7
                ' Each page must be selected before its registers are read, and Delay100ms(2) sits
                ' between the page switch and the read.
                tmpByte = SelectLngPage(pageIx)
                Delay100ms(2)
                If tmpByte = 1 Then

                    ' The same register window is read for every page; which page it holds depends
                    ' only on the last SelectLngPage call.
                    SetMBVars(3072, 64, 32)
                    tmpByte = Glb_ReadHoldingRegister()

                    If tmpByte = 1 Then

                        ' MBRdRegBufIx is the count left by the read; the page stride stays 2048
                        ' whatever that count is, so a shorter read leaves the remaining slots of
                        ' that page with their previous contents.
                        For dataIx = 0 To MBRdRegBufIx - 1
                            LngReadBufTmp(pageIx * 2048 + dataIx) = MBRdRegBuf(dataIx)

                        Next
                    Else
                        ' Failure path: the schedule read button is enabled again, the progress
                        ' bar reset and the routine leaves without touching later pages, so pages
                        ' already copied stay in LngReadBufTmp.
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

            ' The short sleep and DoEvents let the form repaint the finished status before
            ' returning.
            Thread.Sleep(20)
            Application.DoEvents()

        Catch ex As Exception
            ' The If False guard means the message box never shows; an exception only resets the
            ' progress bar and leaves the status text as it was.
            If False Then
                MsgBox("GetAllLanguage() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            SetPrgrssBrVal(False, 64, 32, 1, 0)

        End Try
    End Sub

    ''' <summary>
    ''' Saves LngReadBufTmp to a .lang file chosen by the user. The enabled state of each transfer
    ''' button and the boot-mode menu item is saved first and put back at the end; that restore sits
    ''' inside the Try, so it runs only if nothing before it throws.
    ''' </summary>
    Private Sub WriteLngToFile()
        Dim Btn_WrToDevEnbSts As Boolean
        Dim Btn_RdFrmDevEnbSts As Boolean
        Dim Btn_WrToFileEnbSts As Boolean
        Dim Btn_RdFrmFileEnbSts As Boolean
        Dim Btn_Scd_Evnt_ReadEnbSts As Boolean
        Dim Btn_Scd_Evnt_WriteEnbSts As Boolean
        Dim dialg As SaveFileDialog
        Dim file_info As System.IO.FileInfo
        Dim writeFileOK As Boolean

        Try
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

            Btn_Scd_Evnt_ReadEnbSts = Btn_Scd_Evnt_Read.Enabled
            Btn_Scd_Evnt_Read.Enabled = False

            Btn_Scd_Evnt_WriteEnbSts = Btn_Scd_Evnt_Write.Enabled
            Btn_Scd_Evnt_Write.Enabled = False

            dialg = New SaveFileDialog()
            With dialg
                .Title = "Language Save To File"
                .AddExtension = True
                .Filter = "Parameters File (*.lang)|*.lang"

                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory = LangFilePathStr
                FileSaveTime = Now

                ' The default name joins the first PrmTypInfo word as four hex digits, the slave
                ' address padded to three digits and the save time as ddMMyy_HHmmss; with
                ' PrmTypInfo(0) = &H1A2B and address 7 it starts Language2_1A2B_ID007_ followed by
                ' that stamp.
                .FileName = "Language2_" & PrmTypInfo(0).ToString("X4") & "_ID" & String.Format("{0:000}", MBSlvAddrVar) & "_" & String.Format("{0:ddMMyy}_{1:HHmmss}", FileSaveTime, FileSaveTime)

                If (.ShowDialog() = DialogResult.OK) Then
                    writeFileOK = LanguagesSaveToLang(.FileName, LngReadBufTmp)

                    If writeFileOK Then
                        MsgBox(languageDict("WriteOK"), MsgBoxStyle.Information, "Language Save To File")

                    End If

                    ' The chosen folder is remembered even when the save failed, and it goes into
                    ' the CnfgPrmPath setting, the same setting the load dialog updates.
                    file_info = New System.IO.FileInfo(.FileName)
                    LangFilePathStr = file_info.DirectoryName
                    My.Settings.CnfgPrmPath = LangFilePathStr
                End If
            End With
            dialg = Nothing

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
    ''' Writes the page number into register 8218 and passes back the status byte from the
    ''' single-register write; callers go on only when it is 1. An exception gives 0, which they
    ''' treat as a failure.
    ''' </summary>
    Function SelectLngPage(PageNum As Byte) As Byte
        Try
            Dim tmpByte As Byte = 0
            SetMBVars(8218, 1, 1)
            MBRegisterDataVar = PageNum
            tmpByte = Glb_WriteSingleRegister()
            Return tmpByte
        Catch ex As Exception
            If False Then
                MessageBox.Show("SelectLngPage() : ---> " & ex.Message, "Rainbow Plus", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            Return 0

        End Try

    End Function

    Private Sub UploadLanguageToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UploadLanguageToolStripMenuItem.Click
        ' Same split as the save handler: in scan mode with a connection the upload is queued as
        ' request 16, otherwise it runs at once.
        If ScanModeActive And ConnectStatus Then
            RequestType = 16
            RequestPending = True
            FastRqstRspns = True
        Else
            UploadLanguage()
        End If
    End Sub

    ''' <summary>
    ''' Upload is two steps: load a .lang file into LngWriteBufTmp, then send it. A cancelled
    ''' dialog, a rejected file or an exception leaves the flag False, so nothing reaches the
    ''' device.
    ''' </summary>
    Private Sub UploadLanguage()
        Dim rdFromFileOK As Boolean = False

        rdFromFileOK = ReadLngFromFile(rdFromFileOK)

        If (rdFromFileOK) Then
            WriteLngToDevice()
        End If

    End Sub

    ''' <summary>
    ''' Shows the open dialog and loads the chosen file into LngWriteBufTmp; returns True only when
    ''' LanguagesLoadToLang accepted it, otherwise the value passed in. Unlike the other buttons,
    ''' Btn_RdFrmFile is forced back to enabled at the end rather than restored to its earlier
    ''' state.
    ''' </summary>
    Private Function ReadLngFromFile(rdFromFileOK As Boolean) As Boolean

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

            Dim dialg As OpenFileDialog
            Dim file_info As System.IO.FileInfo
            Dim writeFileOK As Boolean

            dialg = New OpenFileDialog()
            With dialg
                .Title = languageDict("ParametersLoadFromFile")
                .Filter = "Language File (*.lang)|*.lang"
                .AddExtension = True
                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory = LangFilePathStr

                FileSaveTime = Now
                If (.ShowDialog() = DialogResult.OK) Then
                    writeFileOK = LanguagesLoadToLang(.FileName, LngWriteBufTmp)
                    If writeFileOK Then
                        TlStrp_ReadState.Text = languageDict("LngReadFromFileOK")
                        rdFromFileOK = True

                    End If

                    ' As with saving, the folder is remembered whether or not the load succeeded.
                    file_info = New System.IO.FileInfo(.FileName)
                    LangFilePathStr = file_info.DirectoryName
                    My.Settings.CnfgPrmPath = LangFilePathStr

                End If

            End With
            dialg = Nothing

        Catch ex As Exception
            If False Then
                MessageBox.Show("ReadLngFromFile() --> " & vbCrLf & ex.Message, "Rainbow Plus", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End If

        End Try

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
    ''' Sends LngWriteBufTmp to the device page by page. waitCnt is the current page, 0 to 7, and
    ''' advances only after the page is written, its number plus 4 is written to register 8198 and
    ''' CheckIAP_Status reports it done; after a failed step waitCnt stays put, so the same page is
    ''' copied and sent again.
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

        ' Besides the buttons, the tabs and menus are locked for the whole upload; at the end they
        ' are set back to enabled unconditionally, not restored to earlier states.
        TbCntrl1_Main.Enabled = False
        TbCntrl_AllViewScd.Enabled = False
        FileToolStripMenuItem.Enabled = False
        ToolsToolStripMenuItem.Enabled = False
        LanguageToolStripMenuItem.Enabled = False
        HelpToolStripMenuItem.Enabled = False
        ReadLanguageToolStripMenuItem.Enabled = False
        WriteLngToFileToolStripMenuItem.Enabled = False

        AllConfgTbPgEnbDis(False)
        Dim failCnt As Integer = 0

        Try
            If (ConnectStatus) Then
                Dim tmpByte As Byte
                Dim tmpInt32 As Integer
                Dim ix1 As Integer
                Dim ix2 As Short
                Dim waitCnt As Integer

                tmpInt32 = 0
                waitCnt = 0

                SetPrgrssBrVal(True, 64, 32, 17, 1)
                ' For page 3 (waitCnt = 3), words 6144 to 8191 are copied, register 8198 gets 7
                ' and bit 7 of the status register is checked.
                While waitCnt < 8

                    For ix1 = 0 To 2047
                        ' The largest index is 2047 + 2048 * 7 = 16383, which still fits a Short.
                        ix2 = CShort(ix1 + (2048 * waitCnt))
                        MBWrRegBuf(ix1) = LngWriteBufTmp(ix2)
                    Next
                    Application.DoEvents()

                    ' Every page goes to the same register window; which page it is gets passed
                    ' separately afterwards through register 8198.
                    SetMBVars(3072, 64, 32)
                    TlStrp_ReadState.Text = languageDict("Processing") & "..."
                    tmpByte = Glb_WriteMultiRegister()

                    If tmpByte >= 0 Then
                        Select Case tmpByte
                            ' Status 0 stops the upload at once after a message, leaving later
                            ' pages unsent.
                            Case 0
                                MessageBox.Show(languageDict("LngEditorMsg2"), "Rainbow Plus", MessageBoxButtons.OK)
                                Exit While
                            Case 1

                                MBRegisterDataVar = CUShort(4 + waitCnt)
                                SetMBVars(8198, 1, 1)
                                If Glb_WriteSingleRegister() = 1 Then
                                    TlStrp_ReadState.Text = languageDict("LngEditorMsg3") & " : " & waitCnt.ToString
                                    ' Waits MaxEventNum GUI_Wait steps before polling, keeping the
                                    ' form responsive meanwhile.
                                    GUI_Wait(MaxEventNum)
                                    If CheckIAP_Status(waitCnt + 4) Then
                                        TlStrp_ReadState.Text = languageDict("LngEditorMsg4") & " :  " & waitCnt.ToString
                                        waitCnt += 1
                                        ' After the eighth page the While condition ends the loop.
                                        If waitCnt = 8 Then
                                            TlStrp_ReadState.Text = languageDict("LngWrToDevOK")
                                        End If

                                    Else
                                        ' tmpInt32 counts failed writes and checks across all pages
                                        ' and is never reset per page, so the sixth failure anywhere
                                        ' stops the whole upload.
                                        tmpInt32 += 1
                                        If tmpInt32 > 5 Then
                                            TlStrp_ReadState.Text = languageDict("LngEditorMsg5") & " " & tmpInt32.ToString & " " & languageDict("LngEditorMsg6")

                                            Exit While
                                        End If
                                    End If
                                Else
                                    ' A failed page-number write counts against the same failure
                                    ' limit.
                                    tmpInt32 += 1
                                    If tmpInt32 > 5 Then
                                        TlStrp_ReadState.Text = languageDict("LngEditorMsg5") & " " & tmpInt32.ToString & " " & languageDict("LngEditorMsg6")
                                        Exit While
                                    End If
                                End If

                            ' Statuses 2, 3 and 255 also abort the upload, each with its own
                            ' message; status 2 adds the error text looked up through MBErrCode.
                            Case 2
                                TlStrp_ReadState.Text = languageDict("LngEditorMsg7")
                                MessageBox.Show(languageDict("LngEditorMsg7") & " : " & MBErrCode(CInt(MBHandFunction.MBFuncErrCode)), "Rainbow Plus", MessageBoxButtons.OK)
                                Exit While
                            Case 3
                                TlStrp_ReadState.Text = languageDict("LngEditorMsg8")
                                MessageBox.Show(languageDict("LngEditorMsg8"), "Rainbow Plus", MessageBoxButtons.OK)
                                Exit While
                            Case 255
                                TlStrp_ReadState.Text = languageDict("LngEditorMsg9")
                                MessageBox.Show(languageDict("LngEditorMsg9"), "Rainbow Plus", MessageBoxButtons.OK)
                                Exit While
                            ' Any other status counts as a failure toward the same limit and the
                            ' page is sent again on the next pass.
                            Case Else
                                tmpInt32 += 1
                                If tmpInt32 > 5 Then
                                    TlStrp_ReadState.Text = languageDict("LngEditorMsg5") & " " & tmpInt32.ToString & " " & languageDict("LngEditorMsg6")
                                    Exit While
                                End If
                        End Select
                    End If

                End While

                ' Reached on success and on every abort, since all aborts leave through Exit
                ' While.
                SetPrgrssBrVal(False, 64, 32, 1, 0)

            Else
                ' Without a connection nothing is sent; only the data status label changes.
                TlStrpLbl1_DataSts.Text = languageDict("Pleasechecktheconnection!")

            End If

        Catch ex As Exception
            AllConfgTbPgEnbDis(True)
            If False Then
                MsgBox("WriteLngToDevice() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

            End If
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


        Btn_WrToDev.Enabled = Btn_WrToDevEnbSts
        Btn_RdFrmDev.Enabled = Btn_RdFrmDevEnbSts
        Btn_WrToFile.Enabled = Btn_WrToFileEnbSts
        Btn_RdFrmFile.Enabled = Btn_RdFrmFileEnbSts
        Btn_Scd_Evnt_Read.Enabled = Btn_Scd_Evnt_ReadEnbSts
        Btn_Scd_Evnt_Write.Enabled = Btn_Scd_Evnt_WriteEnbSts

        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts

    End Sub

    ''' <summary>
    ''' Loops ms times over a 1 ms sleep followed by DoEvents, so the total wait is at least ms
    ''' milliseconds while the form keeps processing messages; with ms at or below 0 it returns at
    ''' once.
    ''' </summary>
    Private Sub GUI_Wait(ms As Integer)

        For num As Integer = 0 To ms - 1
            System.Threading.Thread.Sleep(1)
            Application.DoEvents()
        Next

    End Sub

    ''' <summary>
    ''' Reads register 10613 and tests one bit chosen by Sector masked to 0–15: a set bit gives
    ''' False, a clear bit gives True. For Sector 7 the mask is &amp;H80, so a reading of &amp;H0080
    ''' gives False and &amp;H0000 gives True; Sector 20 would test bit 4. A failed read also gives
    ''' False.
    ''' </summary>
    Private Function CheckIAP_Status(Sector As Integer) As Boolean

        Dim SectChk As UInt16 = 1
        SetMBVars(10613, 1, 1)

        If Glb_ReadHoldingRegister() = 1 Then

            Dim ReadData As UShort = MBRdRegBuf(0)

            If (ReadData And (SectChk << (Sector And &HF))) > 0 Then
                Return False
            Else
                Return True
            End If

        Else
            Return False

        End If

    End Function

    ''' <summary>
    ''' Writes the .lang layout: three PrmTypInfo values, 16384 data words and a 32-bit sum of all
    ''' of them, little-endian as BinaryWriter writes. DataBuf must hold at least 16384 words.
    ''' FileMode.Create replaces an existing file. Errors are shown in a message box and give False.
    ''' </summary>
    Public Function LanguagesSaveToLang(filename As String, ByRef DataBuf() As UInt16) As Boolean
        Try
            Dim checkSum As Integer

            Using fstream As New FileStream(filename, FileMode.Create, FileAccess.Write)
            Using binWriter As New BinaryWriter(fstream)

            ' The sum fits Integer: at most 16387 words of 65535 each is 1,073,922,045, below
            ' Integer.MaxValue, and since it is never negative the &HFFFFFFFF mask (the Integer
            ' -1) leaves it unchanged before the UInt32 conversion.
            checkSum = 0
            For i = 0 To 2
                checkSum = checkSum + PrmTypInfo(i)
                binWriter.Write(PrmTypInfo(i))
            Next

            For i = 0 To 2048 * 8 - 1
                checkSum = checkSum + DataBuf(i)
                binWriter.Write(DataBuf(i))
            Next

            binWriter.Write(Convert.ToUInt32(checkSum And &HFFFFFFFF))

            End Using
            End Using

        Catch Ex As Exception
            MsgBox(Ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Loads a .lang file into PrmTypInfo and DataBuf and returns True only when length and
    ''' checksum both match. The length must be exactly 32778 bytes: 3 header words (6 bytes), 16384
    ''' data words (32768 bytes) and a 4-byte checksum. PrmTypInfo is cleared on every failure.
    ''' </summary>
    Public Function LanguagesLoadToLang(filename As String, ByRef DataBuf() As UInt16) As Boolean
        Dim fstream As FileStream = Nothing
        Dim binReader As BinaryReader
        Dim checkSum As Integer
        Dim rdDataU16 As UInt16
        Dim reFlag As Boolean = False

        Try
            fstream = New FileStream(filename, FileMode.Open, FileAccess.Read)
            binReader = New BinaryReader(fstream)

            checkSum = 0
            rdDataU16 = 0

            If fstream.Length = 32778 Then
                For i = 0 To 2
                    rdDataU16 = (binReader.ReadUInt16())
                    checkSum = checkSum + rdDataU16
                    PrmTypInfo(i) = CUShort(rdDataU16)
                Next

                ' DataBuf is overwritten before the checksum is compared, so after a mismatch it
                ' already holds the file's data even though False is returned; it must have room
                ' for 16384 words.
                For i = 0 To 16383
                    rdDataU16 = (binReader.ReadUInt16())
                    checkSum = checkSum + rdDataU16

                    DataBuf(i) = CUShort(rdDataU16)

                Next


                ' The stored value must equal the sum built the same way as in
                ' LanguagesSaveToLang, so a file written there reads back as True.
                If binReader.ReadUInt32() = Convert.ToUInt32(checkSum And &HFFFFFFFF) Then
                    reFlag = True
                Else
                    reFlag = False
                    Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)

                    MsgBox(languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
                End If
            Else
                reFlag = False
                Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)

                MsgBox(languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            End If

            binReader.Close()
            fstream.Close()


        Catch Ex As Exception
            MsgBox(Ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
            Return False
            If fstream IsNot Nothing Then fstream.Close()

        End Try

        Return reFlag

    End Function

    ''' <summary>
    ''' Maps an analog input selection index to one of three groups: 1, 2 and 13 give 0; 3, 4, 7 to
    ''' 12 and 14 give 1; 5, 6 and 15 give 2; any other index, including 0, gives -1. CompareSender
    ''' checks this group against a sender's type.
    ''' </summary>
    Public Function FindSelectAnalogInputType(index As Integer) As Integer
        Dim type As Integer = -1

        Try
            Select Case index

                Case 1, 2, 13
                    type = 0
                Case 3, 4, 7, 8, 9, 10, 11, 12, 14
                    type = 1
                Case 5, 6, 15
                    type = 2

            End Select

        Catch ex As Exception
            If False Then
                MessageBox.Show("MainFrm_D500/FindSelectAnalogInputType() -->" & vbCrLf + ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        End Try

        Return type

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
                MessageBox.Show(ex.Message + vbCrLf + "MainFrm_D500/CmbBx_Cnfg_UntFnctntly_SelectedIndexChanged()", MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        End Try
    End Sub

    ''' <summary>
    ''' Device type 1 has six choices, index 5 clearing the picture; types 2 and 3 have four, index
    ''' 3 clearing it. Any other device type or index leaves the current picture in place.
    ''' </summary>
    Private Sub ChangeUnitFunctPicture(devType As Integer, slctIndex As Integer)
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

            ElseIf devType = 2 Or devType = 3 Then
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
                MessageBox.Show(ex.Message + vbCrLf + "MainFrm_D500/ChangeUnitFunctPicture()", MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Returns the text of a listed sender whose pairs match row idxOfSender of sndOfTbl, or "---".
    ''' A candidate must have exactly numOfSender entries; its pairs, in enumeration order, are
    ''' compared with sndOfTbl(idxOfSender, j, 0) and (idxOfSender, j, 1) for j from 0, and once all
    ''' match its dictXMLSenderType entry must equal FindSelectAnalogInputType of the selected type
    ''' index.
    ''' </summary>
    Private Function CompareSender(listXMLSender As List(Of Dictionary(Of Integer, Integer)), numOfSender As Integer, _
                sndOfTbl As Int16(,,), idxOfSender As Integer, slctCmbBxSndTypIdx As Integer, dictXMLSenderType As Dictionary(Of Integer, Integer), dictXMLSenderText As Dictionary(Of Integer, String)) As String

        Dim senderText As String = "---"
        Dim i As Integer
        Dim j As Integer
        Dim snd_kvp As KeyValuePair(Of Integer, Integer)
        Dim tmpInt32 As Integer

        Try
            For i = 0 To listXMLSender.Count - 1
                If listXMLSender(i).Count = numOfSender Then
                    j = 0

                    ' Exit For here leaves only this inner loop, so the outer loop keeps scanning
                    ' and a later matching candidate overwrites the text; the last match wins.
                    For Each snd_kvp In listXMLSender(i)
                        If snd_kvp.Key <> sndOfTbl(idxOfSender, j, 0) Or snd_kvp.Value <> sndOfTbl(idxOfSender, j, 1) Then
                            Exit For

                        End If

                        j = j + 1
                        If j = numOfSender Then
                            tmpInt32 = Me.FindSelectAnalogInputType(slctCmbBxSndTypIdx)

                            ' dictXMLSenderType and dictXMLSenderText are keyed by list position
                            ' i; a missing key throws and the catch returns "---" even if an
                            ' earlier candidate had matched.
                            If tmpInt32 = dictXMLSenderType(i) Then
                                senderText = dictXMLSenderText(i)
                                Exit For

                            End If
                        End If
                    Next
                End If
            Next

        Catch ex As Exception
            If False Then
                MessageBox.Show(ex.Message + vbCrLf + "MainFrm_D500/CompareSender()-->", MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            senderText = "---"

        End Try

        Return senderText

    End Function

    ''' <summary>
    ''' NumericUpDown4 and TrackBar4 show one value, the track bar in tenths: 2.5 becomes 25 and 25
    ''' becomes 2.5. Convert.ToInt32 rounds a Decimal to the nearest integer, ties to even. A value
    ''' outside TrackBar4's range makes the Value setter throw, so both ranges must agree.
    ''' </summary>
    Private Sub NumericUpDown4_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown4.ValueChanged
        If AllEvntEnb Then
            TrackBar4.Value = Convert.ToInt32(NumericUpDown4.Value * 10)
        End If
    End Sub

    ''' <summary>
    ''' Scroll fires only when the user moves the slider, so setting TrackBar4.Value in the spin-box
    ''' handler does not bounce back here; this direction raises ValueChanged once, which writes the
    ''' same value back.
    ''' </summary>
    Private Sub TrackBar4_Scroll(sender As Object, e As EventArgs) Handles TrackBar4.Scroll
        If AllEvntEnb Then
            NumericUpDown4.Value = CDec(TrackBar4.Value / 10)
        End If
    End Sub

    ''' <summary>
    ''' Pair 5 works in halves: 7.5 becomes 15 and 15 becomes 7.5.
    ''' </summary>
    Private Sub NumericUpDown5_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown5.ValueChanged
        If AllEvntEnb Then
            TrackBar5.Value = Convert.ToInt32(NumericUpDown5.Value * 2)
        End If
    End Sub

    Private Sub TrackBar5_Scroll(sender As Object, e As EventArgs) Handles TrackBar5.Scroll
        If AllEvntEnb Then
            NumericUpDown5.Value = CDec(TrackBar5.Value / 2)
        End If
    End Sub

    ''' <summary>
    ''' Pair 2 works in tenths like pair 4.
    ''' </summary>
    Private Sub NumericUpDown2_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown2.ValueChanged
        If AllEvntEnb Then
            TrackBar2.Value = Convert.ToInt32(NumericUpDown2.Value * 10)
        End If

    End Sub

    Private Sub TrackBar2_Scroll(sender As Object, e As EventArgs) Handles TrackBar2.Scroll
        If AllEvntEnb Then
            NumericUpDown2.Value = CDec(TrackBar2.Value / 10)
        End If
    End Sub

    ''' <summary>
    ''' Deletes CommunicationLogFile.txt from the program's startup folder if it exists; with no
    ''' file nothing happens.
    ''' </summary>
    Private Sub DelLogFile()
        Dim myLogFilePath As String = Application.StartupPath() + "\CommunicationLogFile.txt"
        If System.IO.File.Exists(myLogFilePath) Then
            My.Computer.FileSystem.DeleteFile(myLogFilePath)

        End If
    End Sub


End Class

End Namespace
