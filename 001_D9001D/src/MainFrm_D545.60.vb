' Moves a language table between the device, memory and .lang files, and also picks unit-function
' pictures and sender names for the configuration screens. A device read selects each of eight
' pages through register &H201A and copies its words into LngReadBufTmp, and saving to file writes
' that buffer with three header values and a checksum. An upload goes the other way: a .lang file
' is verified into LngWriteBufTmp, then sent in eight 2048-word blocks, each confirmed by writing
' a block number and polling a status bit. In scan mode on a live connection the save and upload
' handlers only set RequestType with the pending flags, and the read handler never starts the read
' itself. The file and upload routines disable buttons and menus first and then set them back from
' saved states.
Imports System.IO

Namespace D9001D
Partial Public Class MainFrm_D545
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Passed to GUI_Wait after each block write, giving 400 one-millisecond sleeps, so at least
    ''' 400 ms, before the block's status bit is checked.
    ''' </summary>
    Public Const MaxEventNum As Integer = 400
    ''' <summary>
    ''' Holds the 16384 words (8 pages × 2048) read from the device and saved by WriteLngToFile, so
    ''' it must already hold at least 16384 elements before either method runs.
    ''' </summary>
    Private LngReadBufTmp() As UInt16
    ''' <summary>
    ''' Holds the 16384 words loaded from a .lang file and sent by WriteLngToDevice in eight
    ''' 2048-word blocks, so it needs the same size.
    ''' </summary>
    Private LngWriteBufTmp() As UInt16
    ''' <summary>
    ''' Last folder used by a language save or load dialog; it becomes the next dialog's starting
    ''' folder and is copied into My.Settings.CnfgPrmPath.
    ''' </summary>
    Private LangFilePathStr As String
    Private FileSaveTime As DateTime

    Friend WithEvents BtMdTlStrpMnItm As System.Windows.Forms.ToolStripMenuItem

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
#Region "Language Menu handels"
    Private Sub LanguageToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles LanguageToolStripMenuItem.Click
        Dim languagefrm As New LanguageForm
        languagefrm.ShowDialog()
    End Sub
    Private Sub WriteLngToFileToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles WriteLngToFileToolStripMenuItem.Click
        ' In scan mode on a live connection the save is only recorded as request 15 through the
        ' shared request flags and is not run from this handler.
        If ScanModeActive And ConnectStatus = True Then
            RequestType = 15
            RequestPending = True
            FastRqstRspns = True
        Else
            WriteLngToFile()
        End If
    End Sub
    Private Sub ReadLanguageToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ReadLanguageToolStripMenuItem.Click
        ' The read is never run from this handler; it is only recorded as request 14, and nothing
        ' happens at all when AllEvntEnb is false.
        If AllEvntEnb = True Then
            RequestType = 14
            RequestPending = True
            FastRqstRspns = True
        End If

    End Sub
    Private Sub LngReadFromDevice()
        GetAllLanguage()
        Exit Sub
    End Sub
    ''' <summary>
    ''' Page DataOffset lands at word DataOffset * 2048, so page 3 fills words 6144 to 8191 of
    ''' LngReadBufTmp. Any failure to select or read a page stops the loop at once, leaving earlier
    ''' pages copied and later ones untouched.
    ''' </summary>
    Private Sub GetAllLanguage()
        Dim ErrCode As Byte = 0
        Dim DataOffset As Byte = 0
        Dim LpIdx As Integer = 0
        Try
            ErrCode = 0
            DataOffset = 0
            LpIdx = 0
            Call SetPrgrssBrVal(True, 64, 32, 17, 0)
            TlStrp_ReadState.Text = "Language Read Started"
            For DataOffset = 0 To 7
                ' SelectLngPage returns 1 on success; any other code, including the 0 from its own
                ' exception handler, is treated as failure.
                ErrCode = SelectLngPage(DataOffset)
                Call Delay100ms(2)
                If ErrCode = 1 Then
                    SetMBVars(&HC00, &H40, &H20)
                    ErrCode = Glb_ReadHoldingRegister()
                    If ErrCode = 1 Then
                        ' MBRdRegBufIx gives how many words the read returned, and the copy uses
                        ' that count rather than a fixed 2048.
                        For LpIdx = 0 To MBRdRegBufIx - 1
                            LngReadBufTmp(DataOffset * 2048 + LpIdx) = MBRdRegBuf(LpIdx)
                        Next LpIdx
                    Else
                        ' On failure the scheduled-event read button is re-enabled and the
                        ' progress bar reset before leaving.
                        Me.Btn_Scd_Evnt_Read.Enabled = True
                        Call SetPrgrssBrVal(False, 64, 32, 1, 0)
                        TlStrp_ReadState.Text = "Language Read Fail"
                        Exit Sub
                    End If
                Else
                    Me.Btn_Scd_Evnt_Read.Enabled = True
                    Call SetPrgrssBrVal(False, 64, 32, 1, 0)
                    TlStrp_ReadState.Text = "Language Read Fail"
                    Exit Sub
                End If
            Next
            Call SetPrgrssBrVal(False, 64, 32, 1, 0)
            TlStrp_ReadState.Text = "Language Read Finished"
            System.Threading.Thread.Sleep(20)
            Application.DoEvents()
            Exit Sub

        Catch ex As Exception
            ' The exception path only resets the progress bar; the status text keeps whatever it
            ' last showed.
            Call SetPrgrssBrVal(False, 64, 32, 1, 0)
        End Try
    End Sub
    Private Sub WriteLngToFile()
        Try
            Dim bckWrite2DevEnbSts As Boolean
            Dim bckRead2DevEnbSts As Boolean
            Dim bckWriteToFileEnbSts As Boolean
            Dim bckReadFromFileEnbSts As Boolean
            Dim bckScdRead2DevEnbSts As Boolean
            Dim bckScdWriteToDevEnbSts As Boolean

            Dim SaveFileDlg As New System.Windows.Forms.SaveFileDialog
            Dim freloadinfo As IO.FileInfo
            BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
            BtMdTlStrpMnItm.Enabled = False
            'backup buttons enable state
            bckWrite2DevEnbSts = Btn_WrToDev.Enabled
            Btn_WrToDev.Enabled = False
            bckRead2DevEnbSts = Btn_RdFrmDev.Enabled
            Btn_RdFrmDev.Enabled = False
            bckWriteToFileEnbSts = Btn_WrToFile.Enabled
            Btn_WrToFile.Enabled = False
            bckReadFromFileEnbSts = Btn_RdFrmFile.Enabled
            Btn_RdFrmFile.Enabled = False
            bckScdRead2DevEnbSts = Me.Btn_Scd_Evnt_Read.Enabled
            Me.Btn_Scd_Evnt_Read.Enabled = False
            bckScdWriteToDevEnbSts = Me.Btn_Scd_Evnt_Write.Enabled
            Me.Btn_Scd_Evnt_Write.Enabled = False
            With SaveFileDlg
                .Title = "Language Save To File"
                .AddExtension = True
                .Filter = "Parameters File (*.lang)|*.lang"
                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory = LangFilePathStr
                FileSaveTime = Now
                ' With PrmTypInfo(0) = &H1A2B and MBSlvAddrVar = 5 the default name begins
                ' "Language2_1A2B_ID005_", followed by the save time as ddMMyy_HHmmss.
                .FileName = "Language2_" & _
                            "" & PrmTypInfo(0).ToString("X4") & "_ID" & _
                            "" & String.Format("{0:000}", MBSlvAddrVar) & "_" & _
                            "" & String.Format("{0:ddMMyy}_{1:HHmmss}", FileSaveTime, FileSaveTime)
                If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                    ' A failed save shows its own exception message inside LanguagesSaveToLang, so
                    ' only success needs a message here.
                    Dim WrStsOK As Boolean = LanguagesSaveToLang(.FileName, LngReadBufTmp)
                    If WrStsOK = True Then
                        MsgBox(languageDict("WriteOK"), MsgBoxStyle.Information, "Language Save To File")
                    End If

                    ' The chosen folder is remembered even when the save failed.
                    freloadinfo = New System.IO.FileInfo(.FileName)
                    LangFilePathStr = freloadinfo.DirectoryName
                    My.Settings.CnfgPrmPath = LangFilePathStr
                End If
            End With

            Call SetWrRegBufChckSum(False)
            'restore buttons enable state
            Btn_WrToDev.Enabled = bckWrite2DevEnbSts
            Btn_RdFrmDev.Enabled = bckRead2DevEnbSts
            Btn_RdFrmFile.Enabled = bckReadFromFileEnbSts
            Btn_WrToFile.Enabled = bckWriteToFileEnbSts
            Me.Btn_Scd_Evnt_Read.Enabled = bckScdRead2DevEnbSts
            Me.Btn_Scd_Evnt_Write.Enabled = bckScdWriteToDevEnbSts
            BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts


        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Writes PageNum into the single register &amp;H201A and returns the write routine's code
    ''' unchanged, 1 meaning success; an exception returns 0.
    ''' </summary>
    Public Function SelectLngPage(ByVal PageNum As Byte) As Byte
        Try
            Dim ErrCode As Byte = 0
            SetMBVars(&H201A, &H1, &H1)
            MBRegisterDataVar = PageNum
            ErrCode = Glb_WriteSingleRegister()
            Return ErrCode
        Catch ex As Exception
            Return 0
        End Try
    End Function

    Private Sub UploadLanguageToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles UploadLanguageToolStripMenuItem.Click
        If ScanModeActive And ConnectStatus = True Then
            RequestType = 16
            RequestPending = True
            FastRqstRspns = True
        Else
            UploadLanguage()
        End If
    End Sub

    Private Sub UploadLanguage()
        Dim LoadFromFileOK As Boolean = False
        ' ReadLngFromFile receives False and returns True only when a file was chosen and
        ' verified, so a cancelled dialog or a bad file sends nothing to the device.
        LoadFromFileOK = ReadLngFromFile(LoadFromFileOK)
        If LoadFromFileOK = True Then
            Call WriteLngToDevice()
        End If
    End Sub
    ''' <summary>
    ''' rdFromFileOK is only ever set to True here, so the result is the caller's value unless a
    ''' load succeeds.
    ''' </summary>
    Private Function ReadLngFromFile(ByVal rdFromFileOK As Boolean) As Boolean
        Dim freloadinfo As IO.FileInfo
        Dim bckRead2DevFromDevEnbSts As Boolean, bckWrite2DevEnbSts As Boolean, bckWriteToFileEnbSts As Boolean
        Dim bckScdRead2DevEnbSts As Boolean
        Dim bckScdWriteToDevEnbSts As Boolean
        Btn_RdFrmFile.Enabled = False
        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        'backup buttons enable state
        bckRead2DevFromDevEnbSts = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False
        bckWrite2DevEnbSts = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False
        bckWriteToFileEnbSts = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False
        bckScdRead2DevEnbSts = Me.Btn_Scd_Evnt_Read.Enabled
        Me.Btn_Scd_Evnt_Read.Enabled = False
        bckScdWriteToDevEnbSts = Me.Btn_Scd_Evnt_Write.Enabled
        Me.Btn_Scd_Evnt_Write.Enabled = False
        Try
            Dim LoadFileDlg As New System.Windows.Forms.OpenFileDialog
            With LoadFileDlg
                .Title = languageDict("ParametersLoadFromFile")
                .Filter = "Language File (*.lang)|*.lang"
                .AddExtension = True
                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory = LangFilePathStr
                FileSaveTime = Now
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    Dim Rd_LngFromFileOK As Boolean
                    ' Header values go into PrmTypInfo and table words into LngWriteBufTmp, both
                    ' overwritten during the read.
                    Rd_LngFromFileOK = LanguagesLoadToLang(.FileName, LngWriteBufTmp)
                    If Rd_LngFromFileOK = True Then '------ Reading from file is OK -------
                        TlStrp_ReadState.Text = languageDict("LngReadFromFileOK")
                        rdFromFileOK = True
                    End If
                    ' The folder is remembered even when the load failed.
                    freloadinfo = New System.IO.FileInfo(.FileName)
                    LangFilePathStr = freloadinfo.DirectoryName
                    My.Settings.CnfgPrmPath = LangFilePathStr
                End If
            End With
        Catch ex As Exception
        End Try
        ' Unlike the other controls, this button is always enabled here rather than restored from
        ' a saved state.
        Btn_RdFrmFile.Enabled = True
        'restore buttons state
        Btn_RdFrmDev.Enabled = bckRead2DevFromDevEnbSts
        Btn_WrToDev.Enabled = bckWrite2DevEnbSts
        Btn_WrToFile.Enabled = bckWriteToFileEnbSts
        Me.Btn_Scd_Evnt_Read.Enabled = bckScdRead2DevEnbSts
        Me.Btn_Scd_Evnt_Write.Enabled = bckScdWriteToDevEnbSts
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
        Return rdFromFileOK
    End Function

    ''' <summary>
    ''' Nearly all menus, tabs and buttons are disabled first because the transfer loop calls
    ''' Application.DoEvents and GUI_Wait, which keep the form handling input while blocks are sent;
    ''' with the controls off, the user cannot start another operation through them.
    ''' </summary>
    Private Sub WriteLngToDevice()
        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        Dim bckWriteToDeviceEnbSts As Boolean, bckReadFromDevEnbSts As Boolean, bckWriteToFileEnbSts As Boolean, bckReadFromFileEnbSts As Boolean
        Dim bckScdRead2DevEnbSts As Boolean
        Dim bckScdWriteToDevEnbSts As Boolean
        'backup buttons enable state
        bckWriteToDeviceEnbSts = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False
        bckReadFromDevEnbSts = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False
        bckWriteToFileEnbSts = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False
        bckReadFromFileEnbSts = Btn_RdFrmFile.Enabled
        Btn_RdFrmFile.Enabled = False
        bckScdRead2DevEnbSts = Me.Btn_Scd_Evnt_Read.Enabled
        Me.Btn_Scd_Evnt_Read.Enabled = False
        bckScdWriteToDevEnbSts = Me.Btn_Scd_Evnt_Write.Enabled
        Me.Btn_Scd_Evnt_Write.Enabled = False


        TbCntrl1_Main.Enabled = False
        TbCntrl_AllViewScd.Enabled = False
        FileToolStripMenuItem.Enabled = False
        ToolsToolStripMenuItem.Enabled = False

        LanguageToolStripMenuItem.Enabled = False
        HelpToolStripMenuItem.Enabled = False

        ReadLanguageToolStripMenuItem.Enabled = False
        WriteLngToFileToolStripMenuItem.Enabled = False

        'disable all configurations and page coeffs
        Call AllConfgTbPgEnbDis(False)
        Dim WrToDevErrCnt As Integer = 0
        Dim BlkIndx As Integer = 0
        Dim WrBufIdx As Integer
        Dim DatBufIdx As Integer
        Dim DatIdx As Int16
        Dim ErrCode As Byte
        Dim TotalMsgDetPosErr As Integer


        Try
            If ConnectStatus = True Then
                TotalMsgDetPosErr = 0
                BlkIndx = 0
                Call SetPrgrssBrVal(True, 64, 32, 17, 1)
                ' BlkIndx only advances once the device confirms a block, so a failed write or
                ' status check sends the same block again; the loop ends after block 7 is
                ' confirmed or on an Exit While.
                While BlkIndx < 8
                    DatBufIdx = 0
                    For WrBufIdx = 0 To 2048 - 1
                        ' DatIdx fits in Int16: the largest index is 2048 * 7 + 2047 = 16383.
                        DatIdx = CShort(DatBufIdx + (2048 * BlkIndx))
                        MBWrRegBuf(DatBufIdx) = LngWriteBufTmp(DatIdx)
                        DatBufIdx += 1
                    Next
                    Application.DoEvents()

                    Call SetMBVars(&HC00, &H40, &H20)
                    TlStrp_ReadState.Text = languageDict("Processing") & "..."
                    ' Result codes as handled below: 0 shows a message and stops, 1 is success, 2,
                    ' 3 and 255 show messages and stop, and any other code counts as a failure and
                    ' retries the block.
                    ErrCode = Glb_WriteMultiRegister()
                    If ErrCode >= 0 Then
                        Select Case ErrCode
                            Case 0
                                MessageBox.Show(languageDict("LngEditorMsg2"), "Rainbow Plus", MessageBoxButtons.OK)
                                Exit While
                            Case 1            'Process is ok
                                ' Block n is announced by writing 4 + n to register &H2006, so
                                ' blocks 0 to 7 send 4 to 11; the same number is the bit that
                                ' CheckIAP_Status tests.
                                MBRegisterDataVar = CUShort(4 + BlkIndx)
                                Call SetMBVars(&H2006, &H1, &H1)
                                If Glb_WriteSingleRegister = 1 Then
                                    TlStrp_ReadState.Text = languageDict("LngEditorMsg3") & " : " & BlkIndx.ToString
                                    Call GUI_Wait(MaxEventNum)
                                    If CheckIAP_Status(BlkIndx + 4) = True Then
                                        TlStrp_ReadState.Text = languageDict("LngEditorMsg4") & " :  " & BlkIndx.ToString
                                        BlkIndx += 1
                                        ' Only the last block's confirmation sets the overall
                                        ' success text.
                                        If BlkIndx = 8 Then
                                            TlStrp_ReadState.Text = languageDict("LngWrToDevOK")
                                        End If
                                    Else
                                        ' This failure count is not reset between blocks. Six
                                        ' failed writes or status checks across the whole transfer abort it,
                                        ' wherever they occurred.
                                        TotalMsgDetPosErr += 1
                                        If TotalMsgDetPosErr > 5 Then
                                            TlStrp_ReadState.Text = languageDict("LngEditorMsg5") & " " & TotalMsgDetPosErr.ToString & " " & languageDict("LngEditorMsg6")
                                            Exit While
                                        End If
                                    End If
                                Else
                                    ' A failed write of register &H2006 also adds to the shared
                                    ' failure total and resends the whole block.
                                    TotalMsgDetPosErr += 1
                                    If TotalMsgDetPosErr > 5 Then
                                        TlStrp_ReadState.Text = languageDict("LngEditorMsg5") & " " & TotalMsgDetPosErr.ToString & " " & languageDict("LngEditorMsg6")
                                        Exit While
                                    End If
                                End If
                            Case 2
                                TlStrp_ReadState.Text = languageDict("LngEditorMsg7")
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
                                ' Unlisted codes add to the failure total and resend the current
                                ' block.
                                TotalMsgDetPosErr += 1
                                If TotalMsgDetPosErr > 5 Then
                                    TlStrp_ReadState.Text = languageDict("LngEditorMsg5") & " " & TotalMsgDetPosErr.ToString & " " & languageDict("LngEditorMsg6")
                                    Exit While
                                End If
                        End Select
                    End If
                End While
                ' Reached after every Exit While as well as after normal completion, so the
                ' progress bar is reset on all paths that do not throw.
                Call SetPrgrssBrVal(False, 64, 32, 1, 0)
            Else
                ' When not connected nothing is sent; only the status label changes before the
                ' controls are re-enabled below.
                TlStrpLbl1_DataSts.Text = languageDict("Pleasechecktheconnection!")
            End If

        Catch ex As Exception
            'enable all configurations and page coeffs
            Call AllConfgTbPgEnbDis(True)
            Call SetPrgrssBrVal(False, 64, 32, 1, 0)
        End Try

        ' These re-enables run after both the normal and the exception path, since the Catch does
        ' not leave the method.
        FileToolStripMenuItem.Enabled = True
        ToolsToolStripMenuItem.Enabled = True

        LanguageToolStripMenuItem.Enabled = True
        HelpToolStripMenuItem.Enabled = True
        ReadLanguageToolStripMenuItem.Enabled = True
        WriteLngToFileToolStripMenuItem.Enabled = True

        TbCntrl1_Main.Enabled = True
        'enable all configurations and page coeffs
        Call AllConfgTbPgEnbDis(True)
        TbCntrl_AllViewScd.Enabled = True
        'restore buttons state
        Btn_WrToDev.Enabled = bckWriteToDeviceEnbSts
        Btn_RdFrmDev.Enabled = bckReadFromDevEnbSts
        Btn_WrToFile.Enabled = bckWriteToFileEnbSts
        Btn_RdFrmFile.Enabled = bckReadFromFileEnbSts
        Me.Btn_Scd_Evnt_Read.Enabled = bckScdRead2DevEnbSts
        Me.Btn_Scd_Evnt_Write.Enabled = bckScdWriteToDevEnbSts
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
    End Sub
    ''' <summary>
    ''' Waits by sleeping 1 ms and pumping window messages ms times; each Thread.Sleep(1) can last
    ''' longer than 1 ms, so the real delay is at least ms milliseconds and often more, and a zero
    ''' or negative ms returns at once.
    ''' </summary>
    Private Sub GUI_Wait(ByVal ms As Integer)
        Dim i As Integer = 0
        While i < ms
            System.Threading.Thread.Sleep(1)
            Application.DoEvents()
            i += 1
        End While
    End Sub

    ''' <summary>
    ''' Reads register &amp;H2975 and tests bit (Sector And &amp;HF): a set bit returns False, a
    ''' clear bit True, and a failed read False. Example: Sector 6 gives mask 1 &lt;&lt; 6 =
    ''' &amp;H40, so a read of &amp;H0040 returns False and &amp;H0001 returns True. The values 4 to
    ''' 11 passed by WriteLngToDevice stay below 16.
    ''' </summary>
    Private Function CheckIAP_Status(ByVal Sector As Integer) As Boolean
        Dim FsdReadVal As UInt16, IAPBitVar As UInt16 = &H1
        SetMBVars(&H2975, &H1, &H1)
        If Glb_ReadHoldingRegister = 1 Then
            FsdReadVal = MBRdRegBuf(0)
            If ((IAPBitVar << (Sector And &HF)) And FsdReadVal) > 0 Then Return False
            Return True
        Else
            Return False
        End If
    End Function


#Region "Read and Write Lng from and to devices/files"
    ''' <summary>
    ''' Writes three header values from PrmTypInfo, then the 16384 words of DataBuf, then a UInt32
    ''' sum of all of them, in BinaryWriter's little-endian order; LanguagesLoadToLang reads the
    ''' header back as 16-bit words and expects exactly this layout.
    ''' </summary>
    Public Function LanguagesSaveToLang(ByVal filename As String, ByRef DataBuf() As UInt16) As Boolean
        Try
            Using fstream As New FileStream(filename, FileMode.Create, FileAccess.Write)
            Using fswriter As New BinaryWriter(fstream)
            ' The data words are UInt16, so their part of the sum is at most 16384 × 65535 =
            ' 1,073,725,440, well inside Integer.
            Dim ChckSum As Integer = 0
            Dim prConfgIdx As Integer
            Dim PrmDataIx As Integer
            For prConfgIdx = 0 To 2
                ChckSum += PrmTypInfo(prConfgIdx)
                fswriter.Write(PrmTypInfo(prConfgIdx))
            Next prConfgIdx
            ' DataBuf must hold at least 16384 elements; a shorter array throws, which the Catch
            ' reports and turns into False.
            For PrmDataIx = 0 To 16384 - 1
                ChckSum += DataBuf(PrmDataIx)
                fswriter.Write(DataBuf(PrmDataIx))
            Next PrmDataIx
            fswriter.Write(System.Convert.ToUInt32(ChckSum And &HFFFFFFFF))
            End Using
            End Using
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Accepts only a file of exactly 32778 bytes: 6 bytes of header (3 words), 32768 bytes of data
    ''' (16384 words) and a 4-byte checksum. PrmTypInfo(0 to 2) and DataBuf are overwritten as each
    ''' word is read, before the checksum is compared.
    ''' </summary>
    Public Function LanguagesLoadToLang(ByVal filename As String, ByRef DataBuf() As UInt16) As Boolean
        Dim fileLoadOK As Boolean = False
        Try
            Using fstream As New FileStream(filename, FileMode.Open, FileAccess.Read)
            Using frReader As New BinaryReader(fstream)
            Dim ChcckSum As Integer = 0
            Dim rdDatTmp As UInt16 = 0
            Dim fileLngInfo As Long = 0
            fileLngInfo = fstream.Length
            If fileLngInfo = 32778 Then
                Dim prCnfgIdx As Integer
                Dim PrmDtIdx As Integer
                For prCnfgIdx = 0 To 2
                    rdDatTmp = frReader.ReadUInt16()
                    ChcckSum += rdDatTmp
                    PrmTypInfo(prCnfgIdx) = rdDatTmp
                Next prCnfgIdx
                For PrmDtIdx = 0 To 16384 - 1
                    rdDatTmp = frReader.ReadUInt16()
                    ChcckSum += rdDatTmp
                    DataBuf(PrmDtIdx) = rdDatTmp
                Next PrmDtIdx
                ' The stored UInt32 must equal the sum of all 16387 words just read; any single
                ' changed word alters the sum unless another change cancels it.
                If frReader.ReadUInt32() = Convert.ToUInt32(ChcckSum And &HFFFFFFFF) Then
                    fileLoadOK = True
                Else
                    ' On a mismatch PrmTypInfo is cleared but DataBuf keeps the words just read,
                    ' so callers must go by the return value, not by the buffer.
                    fileLoadOK = False
                    Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                    MsgBox(languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
                End If
            Else
                fileLoadOK = False
                Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                MsgBox(languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            End If
            frReader.Close()
            fstream.Close()
            End Using
            End Using
        Catch ex As Exception
            ' Any read error, including a file that cannot be opened, shows its message, clears
            ' PrmTypInfo and returns False.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
            Return False
        End Try
        Return fileLoadOK
    End Function

    ''' <summary>
    ''' Maps a function index to 0, 1 or 2, and anything outside 1 to 15 gives -1. Example: 13 gives
    ''' 0, 9 gives 1, 15 gives 2 and 0 gives -1.
    ''' </summary>
    Public Function FindSelectAnalogInputType(ByVal index As Integer) As Integer
        Dim AIType As Integer = -1
        Try
            Select Case index '---- Select Function Index ------
                Case 1 To 2, 13 '--------- Digital -------
                    AIType = 0
                Case 3 To 4, 7 To 12, 14
                    AIType = 1
                Case 5 To 6, 15
                    AIType = 2
            End Select
        Catch ex As Exception
        End Try
        Return AIType
    End Function


#End Region
#End Region
#Region "Updating Unit Funct Picturebox handles"
    Private Sub CmbBx_Cnfg_UntFnctntly_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbBx_Cnfg_UntFnctntly.SelectedIndexChanged
        Try
            ' A SelectedIndex of -1 (nothing selected) matches no case in ChangeUnitFunctPicture,
            ' so the picture stays as it was.
            Call ChangeUnitFunctPicture(DeviceType, CmbBx_Cnfg_UntFnctntly.SelectedIndex)
        Catch ex As Exception
        End Try
        Exit Sub

    End Sub
    ''' <summary>
    ''' Device type 1 has pictures for indices 0 to 4 and clears the image for 5; device type 2 has
    ''' 0 to 2 and clears it for 3; any other device type or index leaves the current image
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
            ElseIf devType = 2 Then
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
        End Try
        Exit Sub

    End Sub
#End Region
    ''' <summary>
    ''' Looks for a sender list whose entry count equals numOfSender and whose pairs, taken in the
    ''' dictionary's enumeration order, match columns 0 and 1 of sndOfTbl rows 0, 1, 2 and so on for
    ''' idxOfSender. Its type from dictXMLSenderType must also equal FindSelectAnalogInputType of
    ''' the selected index; the list's text is then returned, otherwise "---".
    ''' </summary>
    Private Function CompareSender(ByVal listXMLSender As List(Of Dictionary(Of Integer, Integer)), ByVal numOfSender As Integer, ByVal sndOfTbl(,,) As Int16, ByVal idxOfSender As Integer, ByVal slctCmbBxSndTypIdx As Integer, ByVal dictXMLSenderType As Dictionary(Of Integer, Integer), ByVal dictXMLSenderText As Dictionary(Of Integer, String)) As String
        Dim strSenderTyp As String = "---"
        Try
            For iListDict As Integer = 0 To listXMLSender.Count - 1
                ' The outer loop is not left on a match, so if several lists match, the text of
                ' the last one is returned.
                If listXMLSender(iListDict).Count = numOfSender Then
                    Dim iKey As Integer = 0
                    For Each pair As KeyValuePair(Of Integer, Integer) In listXMLSender(iListDict)
                        If pair.Key <> sndOfTbl(idxOfSender, iKey, 0) Or pair.Value <> sndOfTbl(idxOfSender, iKey, 1) Then
                            Exit For
                        End If
                        iKey += 1
                        ' The type check runs only after all numOfSender pairs matched, so a
                        ' numOfSender of zero never reaches it and the result stays "---".
                        If iKey = numOfSender Then
                            Dim FuncInptTyp As Integer = Me.FindSelectAnalogInputType(slctCmbBxSndTypIdx)
                            ' Both text and type dictionaries are keyed by list position; a
                            ' missing key throws and the Catch returns "---".
                            If FuncInptTyp = dictXMLSenderType(iListDict) Then
                                strSenderTyp = dictXMLSenderText(iListDict)
                                Exit For
                            End If
                        End If
                    Next
                End If
            Next
        Catch ex As Exception
            strSenderTyp = "---"

        End Try
        Return strSenderTyp
    End Function

End Class
End Namespace
