Imports System.IO
Imports System.IO.Ports
Imports Microsoft.Win32
Imports System.Net.NetworkInformation
Imports System.Threading

Imports System.Math

Namespace D9001D
Partial Public Class MainFrm_D710
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WriteLngToDevice also passes this value to GUI_Wait, so each page waits at least 400
    ''' one-millisecond sleeps after its commit command.
    ''' </summary>
    Public Const MaxEventNum As Integer = 400      'Scheduled Event Row Number
    ''' <summary>
    ''' Holds the table read from the device; the code here indexes it 0 to 16383, with page PageNum
    ''' starting at PageNum * 2048.
    ''' </summary>
    Dim LngReadBufTmp() As UShort
    ''' <summary>
    ''' Same layout as the read buffer, filled from a .lang file and sent page by page to the
    ''' device.
    ''' </summary>
    Dim LngWriteBufTmp() As UShort

    ''' <summary>
    ''' When this is True and ConnectStatus is also True, the menu handlers only record a request
    ''' instead of running the file or device work directly.
    ''' </summary>
    Public ScanModeActive As Boolean
    ''' <summary>
    ''' Captured once so that the date part and the time part of the suggested file name come from
    ''' the same instant.
    ''' </summary>
    Private FileSaveTime As Date

    ''' <summary>
    ''' The dialog is modal, so the main form waits until it closes.
    ''' </summary>
    Private Sub LanguageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LanguageToolStripMenuItem.Click
        Dim languageFrm As LanguageForm = New LanguageForm
        languageFrm.ShowDialog()
    End Sub
    ''' <summary>
    ''' With scanning active and a connection up, this sets RequestType 15 with RequestPending and
    ''' FastRqstRspns rather than saving now; otherwise it saves the current LngReadBufTmp at once.
    ''' </summary>
    Private Sub WriteLngToFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WriteLngToFileToolStripMenuItem.Click
        If ScanModeActive = True And ConnectStatus = True Then
            RequestType = 15
            RequestPending = True
            FastRqstRspns = True
        Else
            WriteLngToFile()
        End If

    End Sub
    ''' <summary>
    ''' Records request type 14 only when AllEvntEnb is True; otherwise the click does nothing.
    ''' </summary>
    Private Sub ReadLanguageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReadLanguageToolStripMenuItem.Click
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
    ''' Reads the eight pages in turn: SelectLngPage selects each page, then its registers from
    ''' Modbus address 3072 are copied into LngReadBufTmp at offset PageNum * 2048, so page 3 lands
    ''' at index 6144. The first failed select or read stops the whole read and reports failure, and
    ''' pages already copied stay in the buffer.
    ''' </summary>
    Private Sub GetAllLanguage()
        Try
            Dim RetVal As Byte = 0
            Dim PageNum As Byte = 0
            Dim i As Integer = 0
            SetPrgrssBrVal(True, 64, 32, 17, 0)
            TlStrp_ReadState.Text = "Language Read Started"
            For PageNum = 0 To 7
                ' The read below uses the same register range for every page, so the page selected
                ' here decides which part of the table comes back; a result other than 1 aborts.
                RetVal = SelectLngPage(PageNum)  ' Just Change Page
                Delay100ms(2)
                If RetVal = 1 Then
                    SetMBVars(3072, 64, 32)         ' Begin Modbus Addr = 3072
                    RetVal = Glb_ReadHoldingRegister()  ' modbus_lib, read from device
                    If RetVal = 1 Then
                        ' MBRdRegBufIx is the number of words the last read returned, so the copy
                        ' uses that count rather than a fixed 2048.
                        For i = 0 To MBRdRegBufIx - 1
                            LngReadBufTmp(PageNum * 2048 + i) = MBRdRegBuf(i)
                        Next i
                    Else
                        ' The schedule read button is re-enabled only on the failure paths.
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
            ' The message box sits behind If False, so an exception ends the read silently apart
            ' from the progress bar reset.
            If False Then MsgBox("GetAllLanguage() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            SetPrgrssBrVal(False, 64, 32, 1, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Disables the file and device buttons while the save dialog is open, saves LngReadBufTmp to
    ''' the chosen file, then gives each button back the state it had on entry.
    ''' </summary>
    Private Sub WriteLngToFile()

        Try
            BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled                  'Save before change True Status
            BtMdTlStrpMnItm.Enabled = False
            Dim WrToDevSts As Boolean = Btn_WrToDev.Enabled
            Btn_WrToDev.Enabled = False
            Dim RdFrmDevSts As Boolean = Btn_RdFrmDev.Enabled
            Btn_RdFrmDev.Enabled = False
            Dim WrToFileSts As Boolean = Btn_WrToFile.Enabled
            Btn_WrToFile.Enabled = False
            Dim RdFrmFileSts As Boolean = Btn_RdFrmFile.Enabled
            Btn_RdFrmFile.Enabled = False
            Dim RdScdSts As Boolean = Btn_Scd_Evnt_Read.Enabled
            Btn_Scd_Evnt_Read.Enabled = False
            Dim ScdWrSts As Boolean = Btn_Scd_Evnt_Write.Enabled
            Btn_Scd_Evnt_Write.Enabled = False

            Dim SaveFileDialog1 As New SaveFileDialog
            With SaveFileDialog1
                .Title = "Language Save To File"
                .AddExtension = True
                .Filter = "Parameters File (*.lang)|*.lang"
                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory = LangFilePathStr

                FileSaveTime = Date.Now
                ' Example: PrmTypInfo(0) = 4660 and slave address 7 give "Language2_1234_ID007_",
                ' followed by the date as ddMMyy, an underscore and the time as HHmmss;
                ' AddExtension then appends .lang.
                .FileName = "Language2_" & PrmTypInfo(0).ToString("X4") & "_ID" & String.Format("{0:000}", MBSlvAddrVar) & "_" & String.Format("{0:ddMMyy}_{1:HHmmss}", FileSaveTime, FileSaveTime)

                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    Dim RetVal As Boolean = LanguagesSaveToLang(.FileName, LngReadBufTmp)
                    ' Only success gets a message here, because LanguagesSaveToLang shows its own
                    ' message on failure.
                    If RetVal = True Then MsgBox(languageDict("WriteOK"), MsgBoxStyle.Information, "Language Save To File")

                    ' The remembered folder and the CnfgPrmPath setting are updated after any OK
                    ' in the dialog, even when the save itself failed.
                    Dim FilPt As New System.IO.FileInfo(.FileName)    'Create Object
                    LangFilePathStr = FilPt.DirectoryName             'Folder Path of File
                    My.Settings.CnfgPrmPath = LangFilePathStr
                End If
            End With

            ' This runs whether the dialog was confirmed or cancelled.
            SetWrRegBufChckSum(False)
            Btn_WrToDev.Enabled = WrToDevSts
            Btn_RdFrmDev.Enabled = RdFrmDevSts
            Btn_RdFrmFile.Enabled = RdFrmFileSts
            Btn_WrToFile.Enabled = WrToFileSts
            Btn_Scd_Evnt_Read.Enabled = RdScdSts
            Btn_Scd_Evnt_Write.Enabled = ScdWrSts
            BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts              'Restore before state
        Catch ex As Exception
            If False Then MsgBox("WriteLngToFile() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Switches the device to page PageNum by writing it to the single register set up by
    ''' SetMBVars(8218, 1, 1). It returns the write's result, which callers treat as success when it
    ''' is 1, or 0 if an exception occurs.
    ''' </summary>
    Public Function SelectLngPage(ByVal PageNum As Byte) As Byte
        Try
            Dim RetVal As Byte = 0
            SetMBVars(8218, 1, 1)
            MBRegisterDataVar = PageNum
            RetVal = Glb_WriteSingleRegister()
            Return RetVal
        Catch ex As Exception
            If False Then MessageBox.Show("SelectLngPage() : ---> " & ex.Message, "Rainbow Plus", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return 0
        End Try
    End Function
    Private Structure INDataPars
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

    Private Sub UploadLanguageToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles UploadLanguageToolStripMenuItem.Click
        If ScanModeActive = True And ConnectStatus = True Then
            RequestType = 16
            RequestPending = True
            FastRqstRspns = True
        Else
            UploadLanguage()
        End If
    End Sub
    ''' <summary>
    ''' Uploads only when a file was chosen and passed the length and checksum test; a cancelled
    ''' dialog or a rejected file leaves the device untouched.
    ''' </summary>
    Private Sub UploadLanguage()
        Dim RdFmFleSts As Boolean = False

        RdFmFleSts = ReadLngFromFile(RdFmFleSts)
        If RdFmFleSts = True Then WriteLngToDevice()
    End Sub
    ''' <summary>
    ''' Loads a chosen .lang file into LngWriteBufTmp and PrmTypInfo and returns True only if
    ''' LanguagesLoadToLang accepted it. Otherwise it returns rdFromFileOK unchanged, which
    ''' UploadLanguage passes in as False.
    ''' </summary>
    Private Function ReadLngFromFile(ByVal rdFromFileOK As Boolean) As Boolean
        Btn_RdFrmFile.Enabled = False
        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        Dim RdFrmDevSts As Boolean = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False
        Dim WrToDevSts As Boolean = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False
        Dim WrToFileSts As Boolean = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False
        Dim RdScdSts As Boolean = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False
        Dim ScdWrSts As Boolean = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False
        Try
            Dim ReadFromFile As New OpenFileDialog
            With ReadFromFile
                .Title = languageDict("ParametersLoadFromFile")
                .Filter = "Language File (*.lang)|*.lang"
                .AddExtension = True
                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory = LangFilePathStr
                FileSaveTime = Date.Now

                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    Dim RetVal As Boolean = LanguagesLoadToLang(.FileName, LngWriteBufTmp)
                    If RetVal = True Then
                        TlStrp_ReadState.Text = languageDict("LngReadFromFileOK")
                        rdFromFileOK = True
                    End If
                    ' As when saving, the folder is remembered after any OK, even if the file was
                    ' rejected.
                    Dim FilPt As New System.IO.FileInfo(.FileName)    'Create Object
                    LangFilePathStr = FilPt.DirectoryName   ' Folder Path of File
                    My.Settings.CnfgPrmPath = LangFilePathStr
                End If
            End With
        Catch ex As Exception
            If False Then MessageBox.Show("ReadLngFromFile() --> " & vbCrLf & ex.Message, "Rainbow Plus", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' The restore sits outside the Try, so it also runs after an exception; Btn_RdFrmFile was
        ' not saved on entry and is always switched back on.
        Btn_RdFrmFile.Enabled = True
        Btn_RdFrmDev.Enabled = RdFrmDevSts
        Btn_WrToDev.Enabled = WrToDevSts
        Btn_WrToFile.Enabled = WrToFileSts
        Btn_Scd_Evnt_Read.Enabled = RdScdSts
        Btn_Scd_Evnt_Write.Enabled = ScdWrSts
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
        Return rdFromFileOK
    End Function
    ''' <summary>
    ''' Sends LngWriteBufTmp one page at a time. The page's 2048 words go to MBWrRegBuf and are
    ''' written from address 3072, then 4 + PageNum is written to register 8198, and after GUI_Wait,
    ''' CheckIAP_Status confirms the page. PageNum advances only on a confirmed page, so a failed
    ''' commit or check resends the same page. Nearly all menus, tabs and buttons stay disabled
    ''' until the loop ends, whether it finished, gave up or threw.
    ''' </summary>
    Private Sub WriteLngToDevice()
        Dim TotalRow As Integer = 0
        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        Dim WrToDevSts As Boolean = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False
        Dim RdFrmDevSts As Boolean = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False
        Dim WrToFileSts As Boolean = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False
        Dim RdFrmFileSts As Boolean = Btn_RdFrmFile.Enabled
        Btn_RdFrmFile.Enabled = False
        Dim RdScdSts As Boolean = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False
        Dim ScdWrSts As Boolean = Btn_Scd_Evnt_Write.Enabled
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
            If ConnectStatus = True Then                             'Connection Established
                Dim RetVal As Byte
                Dim AllAtmptNum As Integer = 0
                Dim PageNum As Integer = 0
                SetPrgrssBrVal(True, 64, 32, 17, 1)                     'Setting
                Do While PageNum < 8
                    Dim ln As Integer
                    For ln = 0 To 2047
                        ' The largest index is 2047 + 2048 * 7 = 16383, which still fits in an
                        ' Int16.
                        Dim lnIdx As Int16 = ln + (2048 * PageNum)
                        MBWrRegBuf(ln) = LngWriteBufTmp(lnIdx)
                    Next
                    ' Lets the form process pending messages between pages.
                    Application.DoEvents()
                    SetMBVars(3072, 64, 32)              ' Begin Modbus Language String Addr = 3072
                    TlStrp_ReadState.Text = languageDict("Processing") & "..."
                    RetVal = Glb_WriteMultiRegister()
                    If RetVal >= 0 Then
                        ' Results 0, 2, 3 and 255 each end the upload with a message; 1 means the
                        ' page data was written; any other value counts as a failed attempt and
                        ' the same page is sent again.
                        Select Case RetVal
                            Case 0
                                MessageBox.Show(languageDict("LngEditorMsg2"), "Rainbow Plus", MessageBoxButtons.OK)
                                Exit Do
                            Case 1
                                ' Page 0 sends 4 and page 7 sends 11; CheckIAP_Status is given the
                                ' same number to test.
                                MBRegisterDataVar = 4 + PageNum
                                SetMBVars(8198, 1, 1)           'For Language Index Read Modbus Addr = 8198
                                If Glb_WriteSingleRegister() = 1 Then
                                    TlStrp_ReadState.Text = languageDict("LngEditorMsg3") & " : " & PageNum.ToString
                                    GUI_Wait(MaxEventNum)
                                    If CheckIAP_Status(PageNum + 4) = True Then
                                        TlStrp_ReadState.Text = languageDict("LngEditorMsg4") & " :  " & PageNum.ToString
                                        PageNum += 1
                                        ' Once page 7 is confirmed, PageNum reaches 8 and the
                                        ' While condition ends the loop.
                                        If PageNum = 8 Then TlStrp_ReadState.Text = languageDict("LngWrToDevOK")
                                    Else
                                        ' Failed writes and checks are counted over the whole upload, not per
                                        ' page, and are never reset, so the sixth failure on any
                                        ' page ends the upload.
                                        AllAtmptNum += 1
                                        If AllAtmptNum > 5 Then
                                            TlStrp_ReadState.Text = languageDict("LngEditorMsg5") & " " & AllAtmptNum.ToString & " " & languageDict("LngEditorMsg6")
                                            Exit Do
                                        End If
                                    End If
                                Else
                                    ' A rejected commit write counts against the same limit as a
                                    ' failed check.
                                    AllAtmptNum += 1
                                    If AllAtmptNum > 5 Then
                                        TlStrp_ReadState.Text = languageDict("LngEditorMsg5") & " " & AllAtmptNum.ToString & " " & languageDict("LngEditorMsg6")
                                        Exit Do
                                    End If
                                End If
                            Case 2
                                TlStrp_ReadState.Text = languageDict("LngEditorMsg7")
                                ' MBErrCode turns the code from MBHandFunction.MBFuncErrCode into
                                ' text for the message.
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
                                AllAtmptNum += 1
                                If AllAtmptNum > 5 Then
                                    TlStrp_ReadState.Text = languageDict("LngEditorMsg5") & " " & AllAtmptNum.ToString & " " & languageDict("LngEditorMsg6")
                                    Exit Do
                                End If
                        End Select
                    End If
                Loop
                SetPrgrssBrVal(False, 64, 32, 1, 0)                'End
            Else                                           'If ConnectStatus = False Then
                ' Without a connection nothing is sent; the status label asks the user to check
                ' it, and the controls are re-enabled below.
                TlStrpLbl1_DataSts.Text = languageDict("Pleasechecktheconnection!")
            End If

        Catch ex As Exception
            ' The controls are re-enabled again after the Try, so this call repeats what follows.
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
        Btn_WrToDev.Enabled = WrToDevSts
        Btn_RdFrmDev.Enabled = RdFrmDevSts
        Btn_WrToFile.Enabled = WrToFileSts
        Btn_RdFrmFile.Enabled = RdFrmFileSts
        Btn_Scd_Evnt_Read.Enabled = RdScdSts
        Btn_Scd_Evnt_Write.Enabled = ScdWrSts
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts              'Restore before state
    End Sub

    ''' <summary>
    ''' Pauses in 1 ms sleeps while pumping window messages, so the form keeps repainting during the
    ''' wait. Each Sleep(1) and DoEvents may take longer than 1 ms, so the total is at least ms
    ''' milliseconds; a zero or negative ms returns at once.
    ''' </summary>
    Private Sub GUI_Wait(ByVal ms As Integer)
        For i As Integer = 0 To ms - 1
            Thread.Sleep(1)
            Application.DoEvents()
        Next
    End Sub

    ''' <summary>
    ''' Reads one status register and tests bit (Sector And 15): a set bit returns False and a clear
    ''' bit returns True. Example: Sector 6 tests mask &amp;H40, so a read value of &amp;H0041 gives
    ''' False and &amp;H0001 gives True. A failed read also returns False.
    ''' </summary>
    Private Function CheckIAP_Status(ByVal Sector As Integer) As Boolean
        Dim mask As UShort = &H1
        Dim ReadVal As UShort
        SetMBVars(&H2975, 1, 1)                'Modbus Address Of IAP
        If Glb_ReadHoldingRegister() = 1 Then
            ReadVal = MBRdRegBuf(0)
            If ((mask << (Sector And 15)) And ReadVal) > 0 Then
                Return False
            Else
                Return True
            End If
        Else
            Return False
        End If


    End Function
    ''#Language_File_Save
    Public Function LanguagesSaveToLang(ByVal filename As String, ByRef DataBuf() As UInt16) As Boolean
        ' Writes the contents of data in binary format to the specified file stream

        Try

            ' Writes the three header words from PrmTypInfo, the 16384 table words, and a 32-bit
            ' sum of all of them; FileMode.Create replaces any existing file, and DataBuf must
            ' hold at least 16384 entries. With 16-bit header words the file is 6 + 32768 + 4 =
            ' 32778 bytes, the length LanguagesLoadToLang requires.
            Using fs As New FileStream(filename, FileMode.Create, FileAccess.Write)     'Open File
            Using binWriter As New BinaryWriter(fs)                        'Written file

            ' 16387 words of at most 65535 sum to at most 1,073,922,045, which is below Integer's
            ' limit, so the sum stays non-negative for Convert.ToUInt32.
            Dim ChkSum As Integer = 0
            For ix As Integer = 0 To 2    'Write File Head
                ChkSum += PrmTypInfo(ix)
                binWriter.Write(PrmTypInfo(ix))
            Next

            For ix As Integer = 0 To 16383     'Write Lng Content
                ChkSum += DataBuf(ix)
                binWriter.Write(DataBuf(ix))
            Next

            binWriter.Write(Convert.ToUInt32(ChkSum And &HFFFFFFFF))
            End Using
            End Using

        Catch ex As Exception
            ' On an error the exception text is shown and False is returned; the file created
            ' above may already exist with partial content.
            MsgBox(ex.Message, vbExclamation, MsgBxPrgTitleStr)
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Reads a .lang file into PrmTypInfo (the header) and DataBuf (the table) and returns True
    ''' only when the file is exactly 32778 bytes and the stored sum matches the recomputed one. On
    ''' any failure PrmTypInfo is cleared and a message is shown, but DataBuf keeps whatever was
    ''' already read, so a checksum mismatch still leaves the new table words in place.
    ''' </summary>
    Public Function LanguagesLoadToLang(ByVal filename As String, ByRef DataBuf() As UInt16) As Boolean

        Dim RetVal As Boolean = False
        Try
            Using fs As New FileStream(filename, FileMode.Open, FileAccess.Read)
            Using binReader As New BinaryReader(fs)
            Dim ChkSum As Integer = 0
            Dim ReadDataBuf As UInt16 = 0
            Dim Ix As Integer = 0
            ' 32778 bytes = 3 header words (6 bytes) + 16384 table words (32768 bytes) + a 4-byte
            ' checksum; any other length is rejected before anything is read.
            If fs.Length = 32778 Then 'Check
                For i As Integer = 0 To 2
                    ReadDataBuf = binReader.ReadUInt16    'Read File Head
                    ChkSum += ReadDataBuf
                    PrmTypInfo(i) = ReadDataBuf
                Next

                For i As Integer = 0 To 16383       'Read Lng Content
                    ReadDataBuf = binReader.ReadUInt16
                    ChkSum += ReadDataBuf
                    DataBuf(i) = ReadDataBuf
                Next

                ' This is the same sum the writer stores: every header and table word added as an
                ' unsigned value.
                If (binReader.ReadUInt32 = Convert.ToUInt32(ChkSum And &HFFFFFFFF)) Then 'OK
                    RetVal = True
                Else
                    RetVal = False
                    Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                    MsgBox(languageDict("Fileiswrongorcorrupt!"), vbExclamation, MsgBxPrgTitleStr)
                End If
            Else                                                'Not OK
                RetVal = False
                Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                MsgBox(languageDict("Fileiswrongorcorrupt!"), vbExclamation, MsgBxPrgTitleStr)
            End If

            ' The Using blocks also dispose the reader and the stream when they end.
            binReader.Close()
            fs.Close()
            End Using
            End Using

        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation, MsgBxPrgTitleStr)
            Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
            Return False
        End Try
        Return RetVal
    End Function

    ''' <summary>
    ''' Maps a 1-based combo index to an analog input type group. Index 1, 2 or 13 gives 0; index 3,
    ''' 4, 7 to 12 or 14 gives 1; index 5, 6 or 15 gives 2; any other index, including 0, returns
    ''' -1.
    ''' </summary>
    Public Function FindSelectAnalogInputType(ByVal index As Integer) As Integer

        Dim RetVal As Integer = -1
        Try
            Select Case index - 1
                Case 0, 1, 12    'Burden 0
                    RetVal = 0
                Case 2, 3, 6, 7, 8, 9, 10, 11, 13    'RP_TBs_Dly
                    RetVal = 1
                Case 4, 5, 14    'RP_Atd_Dly
                    RetVal = 2
            End Select

        Catch ex As Exception
            If False Then MessageBox.Show("MainFrmm/FindSelectAnalogInputType() -->" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return RetVal
    End Function

    ''' <summary>
    ''' SelectedIndex is -1 when nothing is selected, which matches no case below and leaves the
    ''' picture as it is.
    ''' </summary>
    Private Sub CmbBx_Cnfg_UntFnctntly_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Cnfg_UntFnctntly.SelectedIndexChanged
        Try
            ChangeUnitFunctPicture(DeviceType, CmbBx_Cnfg_UntFnctntly.SelectedIndex)
        Catch ex As Exception
            If False Then MessageBox.Show(ex.Message + vbCrLf + "MainFrmm/CmbBx_Cnfg_UntFnctntly_SelectedIndexChanged()", MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Device type 1 has pictures for indexes 0 to 4 and clears the picture at index 5; type 2 has
    ''' pictures for 0 to 2 and clears at 3. Any other type or index leaves the current image
    ''' unchanged.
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
            Else
                If devType = 2 Then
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
            End If
        Catch ex As Exception
            If False Then MessageBox.Show(ex.Message + vbCrLf + "MainFrmm/ChangeUnitFunctPicture()", MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Looks for the listXMLSender entry whose pairs match row idxOfSender of the sender table and
    ''' whose stored type equals the analog type of slctCmbBxSndTypIdx. It returns the text stored
    ''' under that entry's list position n, or "---" when nothing matches.
    ''' </summary>
    Private Function CompareSender(ByVal listXMLSender As List(Of Dictionary(Of Integer, Integer)), ByVal numOfSender As Integer, ByVal sndOfTbl(,,) As Int16, _
                                   ByVal idxOfSender As Integer, ByVal slctCmbBxSndTypIdx As Integer, ByVal dictXMLSenderType As Dictionary(Of Integer, Integer), _
                                   ByVal dictXMLSenderText As Dictionary(Of Integer, String)) As String
        Dim senderText As String = "---"
        Try
            Dim n As Integer
            For n = 0 To listXMLSender.Count - 1
                ' Only entries with exactly numOfSender pairs are compared; with numOfSender 0 the
                ' inner loop never reaches the match test, so the result stays "---".
                If listXMLSender(n).Count = numOfSender Then
                    Dim idx1 As Integer = 0
                    For Each kvp As KeyValuePair(Of Integer, Integer) In listXMLSender(n)
                        ' Pairs are compared in the dictionary's enumeration order: keys against
                        ' sndOfTbl(idxOfSender, k, 0) and values against sndOfTbl(idxOfSender, k,
                        ' 1), and the first difference drops the entry. Example: with numOfSender
                        ' 2, {10→100, 20→200} matches only if the row holds 10,100 then 20,200.
                        If kvp.Key <> sndOfTbl(idxOfSender, idx1, 0) Or kvp.Value <> sndOfTbl(idxOfSender, idx1, 1) Then Exit For
                        idx1 += 1
                        If idx1 = numOfSender Then
                            Dim analogTyp As Integer = FindSelectAnalogInputType(slctCmbBxSndTypIdx)
                            ' dictXMLSenderType and dictXMLSenderText are keyed by list position
                            ' n. The outer loop keeps going after a match, so a later matching
                            ' entry replaces an earlier entry's text.
                            If analogTyp = dictXMLSenderType.Item(n) Then
                                senderText = dictXMLSenderText.Item(n)
                                Exit For
                            End If
                        End If
                    Next
                End If
            Next
        Catch ex As Exception
            If False Then MessageBox.Show(ex.Message + vbCrLf + "MainFrmm/CompareSender()-->", MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' A missing key in either dictionary or an index outside sndOfTbl ends the search here
            ' with "---", even if an earlier entry had matched.
            senderText = "---"
        End Try
        Return senderText
    End Function
End Class
End Namespace
