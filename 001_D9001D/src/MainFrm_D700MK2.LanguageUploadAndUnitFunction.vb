' Moves a device's language table, eight pages of 2048 16-bit registers, between the device,
' in-memory buffers and .lang files through the Modbus helpers, and also picks unit-function
' pictures and sender captions. Reading selects each page with SelectLngPage and copies it into
' LngReadBufTmp, which WriteLngToFile saves. Uploading loads a file into LngWriteBufTmp, then
' WriteLngToDevice sends it page by page, confirming each page through a reset register and
' CheckIAP_Status. The menu handlers either run these directly or only set RequestType,
' RequestPending and FastRqstRspns. WriteLngToFile, ReadLngFromFile and WriteLngToDevice disable
' the form's buttons first and set them back when done.
Imports System.Collections.Generic

Imports System.IO
Imports System.IO.Ports
Imports System.Threading
Imports System.Windows.Forms.DataVisualization.Charting


Namespace D9001D
Partial Public Class MainFrm_D700MK2
    Inherits System.Windows.Forms.Form

    Public Const MaxEventNum As Integer = 400

#Region "Variables"

#Region "Input Data"
    ''' <summary>
    ''' Language table read from the device. GetAllLanguage puts page p at indices p*2048 to
    ''' p*2048+2047, so all eight pages need 16384 elements, the same count LanguagesSaveToLang
    ''' writes out.
    ''' </summary>
    Private LngReadBufTmp As UShort()
    ''' <summary>
    ''' Language table loaded from a .lang file by ReadLngFromFile and sent by WriteLngToDevice;
    ''' both index it up to 16383.
    ''' </summary>
    Private LngWriteBufTmp As UShort()
    ''' <summary>
    ''' Set together with RequestType by the menu handlers in place of running a transfer at once;
    ''' nothing in this file clears it.
    ''' </summary>
    Public RequestPending As Boolean
    Public RequestType As Integer
    ''' <summary>
    ''' When True together with ConnectStatus, the write-to-file and upload menu items queue a
    ''' request instead of acting at once.
    ''' </summary>
    Public ScanModeActive As Boolean
#End Region

#End Region

    Private Sub LanguageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LanguageToolStripMenuItem.Click
        Dim LnguageFrm = New LanguageForm
        LnguageFrm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Queues the save as a request while a scan is active on a live connection; otherwise opens
    ''' the save dialog right away.
    ''' </summary>
    Private Sub WriteLngToFileToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles WriteLngToFileToolStripMenuItem.Click
        If (ScanModeActive And ConnectStatus) Then
            RequestType = ModbusTCP.ModbusTCPRequestType.WriteLngToFile
            RequestPending = True
            FastRqstRspns = True
        Else
            WriteLngToFile()
        End If
    End Sub

    ''' <summary>
    ''' Unlike the other two menu handlers, this one never runs the read directly. It only queues a
    ''' request, and only when AllEvntEnb is True.
    ''' </summary>
    Private Sub ReadLanguageToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ReadLanguageToolStripMenuItem.Click
        If (AllEvntEnb) Then
            RequestType = ModbusTCP.ModbusTCPRequestType.LngReadFromDevice
            RequestPending = True
            FastRqstRspns = True
        End If

    End Sub

    Private Sub LngReadFromDevice()
        GetAllLanguage()
    End Sub
    ''' <summary>
    ''' Reads the eight language pages in turn. For each page it writes the page number with
    ''' SelectLngPage, waits with Delay100ms(2) after the change, then reads the registers at
    ''' MBStartAddress.LngRead and copies them into LngReadBufTmp starting at page*2048 (page 3
    ''' starts at 6144). A failed select or read stops the loop with a fail status, and the pages
    ''' already copied stay in the buffer.
    ''' </summary>
    Private Sub GetAllLanguage()
        Try
            Dim RdRegisterOK As Boolean
            Dim ResualtStatus As Byte = CByte(0)
            Dim ReadRegisterCount As Integer = 0
            Dim pageCount As Byte = 0
            SetPrgrssBrVal(True, 64, 32, 17, 0)
            TlStrp_ReadState.Text = "Language Read Started"
            For pageCount = 0 To 7

                ResualtStatus = SelectLngPage(pageCount)

                Call Delay100ms(2)
                ' Only a result of 1 counts as success, both for the page select here and for the
                ' read below.
                RdRegisterOK = (ResualtStatus = 1)
                If RdRegisterOK Then
                    SetMBVars(MBStartAddress.LngRead, 64, 32)
                    ResualtStatus = Glb_ReadHoldingRegister()
                    RdRegisterOK = (ResualtStatus = 1)
                    If RdRegisterOK Then
                        ' Copies as many words as MBRdRegBufIx gives, not a fixed 2048.
                        For ReadRegisterCount = 0 To MBRdRegBufIx - 1
                            LngReadBufTmp(pageCount * 2048 + ReadRegisterCount) = MBRdRegBuf(ReadRegisterCount)
                        Next
                    Else
                        Btn_Scd_Evnt_Read.Enabled = True
                        SetPrgrssBrVal(False, 64, 32, 1)
                        TlStrp_ReadState.Text = "Language Read Fail"
                        Exit Sub
                    End If
                Else
                    Btn_Scd_Evnt_Read.Enabled = True
                    SetPrgrssBrVal(False, 64, 32, 1)
                    TlStrp_ReadState.Text = "Language Read Fail"
                    Exit Sub
                End If

            Next
            ' Reached only after all eight pages were read. The buffer is not saved here;
            ' WriteLngToFile does that separately.
            SetPrgrssBrVal(False, 64, 32, 1)
            TlStrp_ReadState.Text = "Language Read Finished"
            Thread.Sleep(20)
            Application.DoEvents()
        Catch ex As Exception
            If False Then MsgBox("GetAllLanguage() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            SetPrgrssBrVal(False, 64, 32, 1)
            Btn_Scd_Evnt_Read.Enabled = True
            TlStrp_ReadState.Text = "Language Read Fail"
        End Try
    End Sub
    ''' <summary>
    ''' Folder last chosen in the language save or open dialog. It becomes the next dialog's
    ''' starting folder and is copied to My.Settings.CnfgPrmPath.
    ''' </summary>
    Private LangFilePathStr As String
    ''' <summary>
    ''' Timestamp put into the default save file name.
    ''' </summary>
    Private FileSaveTime As DateTime
    ''' <summary>
    ''' Saves LngReadBufTmp to a .lang file the user picks. Controls are disabled for the duration,
    ''' and their earlier enabled states are set back in Finally, so they return even when the
    ''' dialog or the save throws.
    ''' </summary>
    Private Sub WriteLngToFile()

            BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
            BtMdTlStrpMnItm.Enabled = False
            Dim BtnWrToDevPrv As Boolean = Btn_WrToDev.Enabled
            Btn_WrToDev.Enabled = False
            Dim Btn_RdFrmDevPr As Boolean = Btn_RdFrmDev.Enabled
            Btn_RdFrmDev.Enabled = False
            Dim BtnWrToFilePrv As Boolean = Btn_WrToFile.Enabled
            Btn_WrToFile.Enabled = False
            Dim Btn_RdFrmFilePr As Boolean = Btn_RdFrmFile.Enabled
            Btn_RdFrmFile.Enabled = False

            Dim Btn_Scd_Evnt_ReadBt As Boolean = Btn_Scd_Evnt_Read.Enabled
            Btn_Scd_Evnt_Read.Enabled = False
            Dim Btn_Scd_Evnt_WriteBt As Boolean = Btn_Scd_Evnt_Write.Enabled
            Btn_Scd_Evnt_Write.Enabled = False

        Try
            Dim SaveToFileDialog = New SaveFileDialog
            With SaveToFileDialog
                .Title = "Language Save To File"
                .AddExtension = True
                .Filter = "Parameters File (*.lang)|*.lang"
                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory = LangFilePathStr
                FileSaveTime = Now
                ' Example: PrmTypInfo(0) = &H1A2 and slave address 5 give "Language2_01A2_ID005_",
                ' followed by the date as ddMMyy, an underscore and the time as HHmmss.
                .FileName = "Language2_" & PrmTypInfo(0).ToString("X4") & "_ID" & String.Format("{0:000}", MBSlvAddrVar) & "_" & String.Format("{0:ddMMyy}_{1:HHmmss}", FileSaveTime, FileSaveTime)
                Dim savRslt As Boolean
                If .ShowDialog() = DialogResult.OK Then

                    savRslt = LanguagesSaveToLang(SaveToFileDialog.FileName, LngReadBufTmp)

                    If savRslt = True Then
                        MsgBox(languageDict("WriteOK"), MsgBoxStyle.Information, "Language Save To File")
                    End If
                    ' The chosen folder is remembered for any OK from the dialog, even when the
                    ' save itself failed.
                    Dim finfo As New System.IO.FileInfo(.FileName)
                    LangFilePathStr = finfo.DirectoryName
                    My.Settings.CnfgPrmPath = LangFilePathStr
                End If
            End With

        Catch ex As Exception
            If False Then MsgBox("WriteLngToFile() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        Finally
            SetWrRegBufChckSum(False)
            Btn_WrToDev.Enabled = BtnWrToDevPrv
            Btn_RdFrmDev.Enabled = Btn_RdFrmDevPr
            Btn_RdFrmFile.Enabled = Btn_RdFrmFilePr

            Btn_WrToFile.Enabled = BtnWrToFilePrv
            Btn_Scd_Evnt_Read.Enabled = Btn_Scd_Evnt_ReadBt
            Btn_Scd_Evnt_Write.Enabled = Btn_Scd_Evnt_WriteBt
            BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
        End Try

    End Sub
    ''' <summary>
    ''' Writes PageNum to the page-select register and returns the write helper's result.
    ''' GetAllLanguage calls it before each page read and treats 1 as success. An exception returns
    ''' 0, which counts as failure.
    ''' </summary>
    Public Function SelectLngPage(ByVal PageNum As Byte) As Byte
        Try
            Dim Result As Byte = CByte(0)
            SetMBVars(MBStartAddress.LanguageSlavePageSelect, MBCoilQntty.SingleCoil, MBRegQntty.SingleReg)
            MBRegisterDataVar = PageNum
            Result = Glb_WriteSingleRegister()
            Return Result
        Catch ex As Exception
            If False Then MessageBox.Show("SelectLngPage() : ---> " & ex.Message, "Rainbow Plus", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Return 0
        End Try
    End Function
    Private Sub UploadLanguageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UploadLanguageToolStripMenuItem.Click
        If (ScanModeActive And ConnectStatus) Then
            RequestType = ModbusTCP.ModbusTCPRequestType.UploadLng
            RequestPending = True
            FastRqstRspns = True
        Else
            UploadLanguage()
        End If
    End Sub
    ''' <summary>
    ''' Writes to the device only when the file load reported success, so a cancelled dialog or a
    ''' rejected file sends nothing.
    ''' </summary>
    Private Sub UploadLanguage()
        Dim rdFromFileOK As Boolean = False
        rdFromFileOK = ReadLngFromFile(rdFromFileOK)
        If rdFromFileOK = True Then
            WriteLngToDevice()
        End If
    End Sub

    ''' <summary>
    ''' Returns the passed-in rdFromFileOK unchanged, unless a file is chosen and
    ''' LanguagesLoadToLang succeeds, in which case it returns True. UploadLanguage passes False.
    ''' </summary>
    Private Function ReadLngFromFile(ByVal rdFromFileOK As Boolean) As Boolean
        Btn_RdFrmFile.Enabled = False

        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        Dim Btn_RdFrmDevPr As Boolean = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False
        Dim BtnWrToDevPrv As Boolean = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False
        Dim BtnWrToFilePrv As Boolean = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False

        Dim Btn_Scd_Evnt_ReadBt As Boolean = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False
        Dim Btn_Scd_Evnt_WriteBt As Boolean = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False

        Try
            Dim OpenDataFile = New OpenFileDialog
            With OpenDataFile
                .Title = languageDict("ParametersLoadFromFile")
                .Filter = "Language File (*.lang)|*.lang"

                .AddExtension = True

                .FilterIndex = 1
                .RestoreDirectory = True

                .InitialDirectory = LangFilePathStr

                FileSaveTime = Now
                If .ShowDialog() = DialogResult.OK Then
                    ' On a checksum mismatch LngWriteBufTmp has already been overwritten with the
                    ' file's words. On a wrong file size it is left as it was.
                    Dim loadRslt As Boolean = LanguagesLoadToLang(OpenDataFile.FileName, LngWriteBufTmp)
                    If loadRslt = True Then
                        TlStrp_ReadState.Text = languageDict("LngReadFromFileOK")
                        rdFromFileOK = True
                    End If
                    Dim finfo As New System.IO.FileInfo(.FileName)
                    LangFilePathStr = finfo.DirectoryName
                    My.Settings.CnfgPrmPath = LangFilePathStr

                End If
            End With
        Catch ex As Exception
            If False Then MessageBox.Show("ReadLngFromFile() --> " & vbNewLine & ex.Message, "Rainbow Plus", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' Btn_RdFrmFile is enabled whatever its earlier state, while the other controls get their
        ' saved states back. The Try above catches every exception, so these lines always run.
        Btn_RdFrmFile.Enabled = True
        Btn_RdFrmDev.Enabled = Btn_RdFrmDevPr

        Btn_WrToDev.Enabled = BtnWrToDevPrv

        Btn_WrToFile.Enabled = BtnWrToFilePrv
        Btn_Scd_Evnt_Read.Enabled = Btn_Scd_Evnt_ReadBt
        Btn_Scd_Evnt_Write.Enabled = Btn_Scd_Evnt_WriteBt
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
        Return rdFromFileOK
    End Function
    ''' <summary>
    ''' Sends LngWriteBufTmp to the device one 2048-word page at a time. After a multi-register
    ''' write returns 1, it writes 4+i to the reset register, waits 400 ms, and asks CheckIAP_Status
    ''' about bit i+4; only a clear bit moves on to the next page. Menus, tabs and buttons stay
    ''' disabled throughout and are turned back on after the loop, whatever the outcome.
    ''' </summary>
    Private Sub WriteLngToDevice()
        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        Dim BtnWrToDevPrv As Boolean = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False
        Dim Btn_RdFrmDevPr As Boolean = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False
        Dim BtnWrToFilePrv As Boolean = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False
        Dim Btn_RdFrmFilePr As Boolean = Btn_RdFrmFile.Enabled
        Btn_RdFrmFile.Enabled = False

        Dim Btn_Scd_Evnt_ReadBt As Boolean = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False
        Dim Btn_Scd_Evnt_WriteBt As Boolean = Btn_Scd_Evnt_Write.Enabled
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
        Dim i As Integer = 0
        Dim LngRgstrNmbr As Integer
        Try

            Dim noResponseCount As Integer = 0
            If ConnectStatus = True Then

                LngRgstrNmbr = 0
                i = 0
                SetPrgrssBrVal(True, 64, 32, 17, 1)
                ' i advances only when CheckIAP_Status reports the page's bit clear. Otherwise the
                ' same 2048-word page is sent again. noResponseCount is never reset, so six failed
                ' writes or checks across all pages end the loop.
                While (i < 8)
                    Dim j As Integer
                    For j = 0 To 2047
                        ' The highest index is 2047 + 2048*7 = 16383, which fits Int16. For
                        ' example, page 2, word 5 reads index 4101.
                        Dim RegIndx As Int16 = CShort(j + 2048 * i)
                        Dim R As UShort = LngWriteBufTmp(RegIndx)
                        MBWrRegBuf(j) = R
                    Next

                    Application.DoEvents()
                    SetMBVars(MBStartAddress.LngWrite, 64, 32)
                    Dim tresult As Byte
                    TlStrp_ReadState.Text = languageDict("Processing") & "..."
                    tresult = Glb_WriteMultiRegister()

                    ' Any value not listed below counts as a failure and repeats the same page.
                    If tresult >= 0 Then
                        Dim result As Byte = tresult
                        Select Case result
                            ' Results 0, 2, 3 and 255 each show a message and end the whole upload
                            ' at once, with no retry.
                            Case 0
                                MessageBox.Show(languageDict("LngEditorMsg2"), "Rainbow Plus", MessageBoxButtons.OK)
                                Exit While

                            Case 1
                                ' Page i is reported to the reset register as 4+i, the same number
                                ' CheckIAP_Status is asked about, so pages 0 to 7 map to 4 to 11.
                                MBRegisterDataVar = CUShort(4 + i)
                                SetMBVars(MBStartAddress.ResetRegister, MBCoilQntty.SingleCoil, MBRegQntty.SingleReg)
                                If Glb_WriteSingleRegister() = 1 Then
                                    TlStrp_ReadState.Text = languageDict("LngEditorMsg3") & " : " & i.ToString
                                    ' Pumps messages for about 400 ms, so the form stays
                                    ' responsive before the page's status bit is read.
                                    GUI_Wait(400)

                                    If CheckIAP_Status(i + 4) Then
                                        TlStrp_ReadState.Text = languageDict("LngEditorMsg4") & " :  " & i.ToString
                                        i = i + 1
                                        ' Set only on the final page. Otherwise the status text
                                        ' shows the last confirmed page number.
                                        If i = 8 Then
                                            TlStrp_ReadState.Text = languageDict("LngWrToDevOK")
                                        End If
                                    Else
                                        noResponseCount = noResponseCount + 1
                                        If noResponseCount > 5 Then
                                            TlStrp_ReadState.Text = languageDict("LngEditorMsg5") & " " & noResponseCount.ToString & " " & languageDict("LngEditorMsg6")
                                            Exit While
                                        End If
                                    End If

                                Else
                                    noResponseCount = noResponseCount + 1
                                    If noResponseCount > 5 Then
                                        TlStrp_ReadState.Text = languageDict("LngEditorMsg5") & " " & noResponseCount.ToString & " " & languageDict("LngEditorMsg6")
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
                                noResponseCount = noResponseCount + 1
                                If noResponseCount > 5 Then
                                    TlStrp_ReadState.Text = languageDict("LngEditorMsg5") & " " & noResponseCount.ToString & " " & languageDict("LngEditorMsg6")
                                    Exit While
                                End If
                        End Select
                    End If
                End While

                ' Runs on every way out of the loop, success or not; the status text set inside
                ' the loop tells which outcome happened.
                SetPrgrssBrVal(False, 64, 32, 1)


            Else
                ' Without a connection nothing is sent, and the controls below are simply turned
                ' back on.
                TlStrpLbl1_DataSts.Text = languageDict("Pleasechecktheconnection!")

            End If

        Catch ex As Exception
            ' An exception ends the upload partway through; the re-enable steps after this block
            ' still run.
            AllConfgTbPgEnbDis(True)
            If False Then MsgBox("WriteLngToDevice() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            SetPrgrssBrVal(False, 64, 32, 1)

        End Try
        ' Menus are turned back on unconditionally rather than set back, unlike the buttons
        ' further down, which get their saved states.
        FileToolStripMenuItem.Enabled = True
        ToolsToolStripMenuItem.Enabled = True
        LanguageToolStripMenuItem.Enabled = True
        HelpToolStripMenuItem.Enabled = True
        ReadLanguageToolStripMenuItem.Enabled = True
        WriteLngToFileToolStripMenuItem.Enabled = True

        TbCntrl1_Main.Enabled = True
        AllConfgTbPgEnbDis(True)
        TbCntrl_AllViewScd.Enabled = True

        Btn_WrToDev.Enabled = BtnWrToDevPrv
        Btn_RdFrmDev.Enabled = Btn_RdFrmDevPr

        Btn_WrToFile.Enabled = BtnWrToFilePrv
        Btn_RdFrmFile.Enabled = Btn_RdFrmFilePr
        Btn_Scd_Evnt_Read.Enabled = Btn_Scd_Evnt_ReadBt
        Btn_Scd_Evnt_Write.Enabled = Btn_Scd_Evnt_WriteBt

        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts

    End Sub
    ''' <summary>
    ''' Waits without freezing the form by running ms passes of a 1 ms sleep plus
    ''' Application.DoEvents, so the real wait is at least ms and often longer. A value of 0 or less
    ''' returns at once. Because DoEvents runs other handlers, the callers here disable their
    ''' controls before waiting.
    ''' </summary>
    Private Sub GUI_Wait(ByVal ms As Integer)
        Dim i As Integer
        For i = 0 To ms - 1
            System.Threading.Thread.Sleep(1)
            Application.DoEvents()
        Next
    End Sub

#Region " ****  Check IAP Status  **** "

    ''' <summary>
    ''' Reads the single IAP status register and tests bit (Sector And &amp;HF). It returns True
    ''' only when the read returns 1 and that bit is clear. Example: Sector 6 tests mask 64, so a
    ''' register value of &amp;H0040 gives False and &amp;H0000 gives True. A failed read also gives
    ''' False, which WriteLngToDevice counts as no response.
    ''' </summary>
    Private Function CheckIAP_Status(ByVal Sector As Integer) As Boolean
        Dim i As UInt16 = 1
        Call SetMBVars(MBStartAddress.SingleBitIAP_Reg, MBCoilQntty.SingleCoil, MBRegQntty.SingleReg)
        Dim LECount As UInt16
        Dim res As Boolean
        res = Glb_ReadHoldingRegister() = 1
        If res Then
            LECount = MBRdRegBuf(0)
            res = ((i << (Sector And &HF)) And LECount) > 0
            If res Then
                Return False
            Else
                Return True
            End If
        Else
            Return False
        End If
    End Function

#End Region

    ''' <summary>
    ''' Writes the three PrmTypInfo words, the 16384 data words and a 4-byte checksum that is the
    ''' plain sum of all 16387 values. With each word at most 65535, the sum is at most 16387*65535
    ''' = 1,073,921,545, which fits the Integer. FileMode.Create replaces an existing file. Any
    ''' exception shows its message and returns False.
    ''' </summary>
    Public Function LanguagesSaveToLang(ByVal filename As String, ByRef DataBuf() As UShort) As Boolean
        Try

            Using MyFils As New FileStream(filename, FileMode.Create, FileAccess.Write)
            Using MyBinaryWriter As New BinaryWriter(MyFils)

            Dim i As Integer
            Dim cksum As Integer = 0

            For i = 0 To 2    'PrmTypInfo
                cksum = cksum + PrmTypInfo(i)
                MyBinaryWriter.Write(PrmTypInfo(i))
            Next
            For i = 0 To 16383
                cksum = cksum + DataBuf(i)
                MyBinaryWriter.Write(DataBuf(i))
            Next


            MyBinaryWriter.Write(Convert.ToUInt32(cksum And -1))
            End Using
            End Using
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Accepts only a file of exactly 32778 bytes: 6 bytes for 3 header words, 32768 bytes for
    ''' 16384 data words and a 4-byte checksum. That is the layout LanguagesSaveToLang writes when
    ''' each PrmTypInfo element is written as 2 bytes. Words go into PrmTypInfo and DataBuf as they
    ''' are read, before the checksum is checked. On a size or checksum mismatch, or any exception,
    ''' PrmTypInfo is cleared and False is returned.
    ''' </summary>
    Public Function LanguagesLoadToLang(ByVal filename As String, ByRef DataBuf() As UShort) As Boolean
        Dim rdFrmFileOk As Boolean = False
        Try
            Using MyFils As New FileStream(filename, FileMode.Open, FileAccess.Read)
            Using MyBinaryReader As New BinaryReader(MyFils)

            Dim cksum As Integer = 0
            Dim i As Integer
            Dim tmp As UInt16 = 0

            If MyFils.Length = 32778 Then
                For i = 0 To 2
                    tmp = MyBinaryReader.ReadUInt16()
                    cksum = cksum + tmp
                    PrmTypInfo(i) = tmp
                Next
                For i = 0 To 16383
                    tmp = MyBinaryReader.ReadUInt16()
                    cksum = cksum + tmp

                    DataBuf(i) = tmp
                Next
                ' The stored UInt32 must equal the recomputed sum of all 16387 words just read.
                If MyBinaryReader.ReadUInt32() = Convert.ToUInt32(cksum And -1) Then
                    rdFrmFileOk = True

                Else
                    rdFrmFileOk = False
                    Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                    MsgBox(languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
                End If
            Else
                rdFrmFileOk = False
                Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                MsgBox(languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            End If

            MyBinaryReader.Close()
            MyFils.Close()
            End Using
            End Using

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
            Return False
        End Try
        Return rdFrmFileOk


    End Function


    ''' <summary>
    ''' Groups index values into three types. 1, 2 and 13 give 0; 3, 4, 7 to 12 and 14 give 1; 5, 6
    ''' and 15 give 2. Any other value, including 0 and negatives, gives -1. CompareSender uses it
    ''' to match the selected sender type against stored types.
    ''' </summary>
    Public Function FindSelectAnalogInputType(ByVal index As Integer) As Integer
        Dim SlctIndx As Integer = -1
        Try

            Select Case index
                Case 1, 2, 13
                    SlctIndx = 0
                Case 3, 4, 7, 8, 9, 10, 11, 12, 14
                    SlctIndx = 1
                Case 5, 6, 15
                    SlctIndx = 2
            End Select

        Catch ex As Exception
            If False Then MessageBox.Show("MainFrmm/FindSelectAnalogInputType() -->" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return SlctIndx
    End Function

    ''' <summary>
    ''' Passes the form's DeviceType with the new index. An index of -1 from a cleared selection
    ''' matches no case, so the current picture is kept.
    ''' </summary>
    Private Sub CmbBx_Cnfg_UntFnctntly_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Cnfg_UntFnctntly.SelectedIndexChanged
        Try
            ChangeUnitFunctPicture(DeviceType, CmbBx_Cnfg_UntFnctntly.SelectedIndex)

        Catch ex As Exception
            If False Then MessageBox.Show(ex.Message & vbNewLine & "MainFrmm/CmbBx_Cnfg_UntFnctntly_SelectedIndexChanged()", MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub
    ''' <summary>
    ''' Device type 1 offers six choices and type 2 offers four; the last choice in each clears the
    ''' picture. An index or device type outside these cases leaves the current image in place.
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
            If False Then MessageBox.Show(ex.Message & vbNewLine & "MainFrmm/ChangeUnitFunctPicture()", MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub

    ''' <summary>
    ''' Returns the caption of the stored sender table that matches row idxOfSender of sndOfTbl. An
    ''' entry matches when it has exactly numOfSender pairs, each key and value equals
    ''' sndOfTbl(idxOfSender, j, 0) and (idxOfSender, j, 1) in enumeration order, and its type in
    ''' dictXMLSenderType equals FindSelectAnalogInputType(slctCmbBxSndTypIdx). The outer loop keeps
    ''' going after a match, so the last matching entry wins. No match, or any exception, gives
    ''' "---".
    ''' </summary>
    Private Function CompareSender(ByVal listXMLSender As List(Of Dictionary(Of Integer, Integer)), ByVal numOfSender As Integer, ByVal sndOfTbl As Short(,,), ByVal idxOfSender As Integer,
                                   ByVal slctCmbBxSndTypIdx As Integer, ByVal dictXMLSenderType As Dictionary(Of Integer, Integer), ByVal dictXMLSenderText As Dictionary(Of Integer, String)) As String

        Dim TextToView As String = "---"
        Try
            For i = 0 To listXMLSender.Count - 1
                If listXMLSender.Item(i).Count = numOfSender Then
                    Dim j As Integer = 0
                    ' The comparison relies on the order in which For Each yields the dictionary's
                    ' pairs.
                    For Each item In listXMLSender(i)
                        If item.Key <> sndOfTbl(idxOfSender, j, 0) Or
                            item.Value <> sndOfTbl(idxOfSender, j, 1) Then
                            Exit For
                        End If
                        j = j + 1
                        ' All numOfSender pairs matched. With numOfSender 0 an entry has no pairs
                        ' to walk, so this line is never reached.
                        If j = numOfSender Then
                            Dim sndTypIdx = FindSelectAnalogInputType(slctCmbBxSndTypIdx)
                            ' A missing key i in either dictionary throws KeyNotFoundException,
                            ' and the Catch then returns "---", discarding any earlier match.
                            If sndTypIdx = dictXMLSenderType.Item(i) Then
                                TextToView = dictXMLSenderText.Item(i)
                                Exit For
                            End If
                        End If
                    Next

                End If

            Next


        Catch ex As Exception
            If False Then MessageBox.Show(ex.Message & vbNewLine & "MainFrmm/CompareSender()-->", MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            TextToView = "---"
        End Try
        Return TextToView
    End Function
    Private Sub TbPg_EngineCnfgOpt_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Structure INDataPars
        Public InpFunc As Integer
        Public LatchTyp As Integer
        Public AlarmTyp As Integer
        Public SmplTyp As Integer
        Public ContcTyp As Integer
        Public SwtchTyp As Integer
        Public InpDly As Integer
    End Structure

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
