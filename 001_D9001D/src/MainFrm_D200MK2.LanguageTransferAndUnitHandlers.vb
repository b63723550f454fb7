' Moves the device's language table between the device, the form and .lang files, and also handles
' unit-function pictures, sender matching and a few paired slider controls. Reading goes page by
' page: GetAllLanguage selects each of eight pages through SelectLngPage and stores each page at a
' 2048-word offset in LngReadBufTmp, which WriteLngToFile then saves through LanguagesSaveToLang.
' Uploading runs the other way: ReadLngFromFile fills LngWriteBufTmp through LanguagesLoadToLang,
' and WriteLngToDevice sends each page, asks the device to commit it and polls CheckIAP_Status.
' During an active scan on a live connection, the menu handlers set RequestType and RequestPending
' instead of running these routines. Long operations disable buttons and menus first and restore
' their saved states afterwards.
Imports AquaGauge
Imports System.ComponentModel
Imports System.IO
Imports System.IO.Ports
Imports System.Xml
Imports DK_MultiControls


Namespace D9001D
Partial Public Class MainFrm_D200MK2
    Inherits System.Windows.Forms.Form

#Region "Variable And Sub Define(Language Setting)"
    Private Sub LanguageToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles LanguageToolStripMenuItem.Click
        ' The dialog is modal, so the main form stays blocked until the language form closes.
        Dim LngFrm As New LanguageForm
        LngFrm.ShowDialog()
    End Sub

    Private Sub WriteLngToFileToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles WriteLngToFileToolStripMenuItem.Click
        ' While scanning over a live connection, the save is only recorded as a pending request
        ' with fast response set. Otherwise WriteLngToFile runs at once and saves whatever
        ' LngReadBufTmp already holds.
        If ScanModeActive And MBVariable.ConnectStatus Then
            RequestType = (RqstTyp.WrLng2File)
            RequestPending = True
            MBVariable.FastRqstRspns = True
        Else
            WriteLngToFile()
        End If
    End Sub

    Private Sub ReadLanguageToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ReadLanguageToolStripMenuItem.Click
        ' Unlike the save and upload handlers, this one never runs the read directly. It only
        ' queues RqstTyp.RdLng, and only while AllEvntEnb is True.
        If MBVariable.AllEvntEnb = True Then
            RequestType = (RqstTyp.RdLng)
            RequestPending = True
            MBVariable.FastRqstRspns = True
        End If
    End Sub

    Private Sub LngReadFromDevice()
        ' This is a plain pass-through, so both names run the same eight-page read.
        GetAllLanguage()
    End Sub

    Private Sub GetAllLanguage()
        Dim ret As Byte
        Dim PgNum As Byte
        Dim AddrIdx As Integer

        Try
            ret = 0
            PgNum = 0
            AddrIdx = 0

            ' The progress bar is set up for the whole read before the first page is selected.
            ' Every exit path below calls SetPrgrssBrVal with False to take it down again.
            SetPrgrssBrVal(True, MBVariable.TtlRegPerPage, MBVariable.TtlPageNum, 17, 0)
            TlStrp_ReadState.Text = "Language Read Started"
            ' There are eight pages. Page PgNum lands at offset PgNum*2048, so page 3 fills
            ' LngReadBufTmp(6144) up to at most 6144 + MBRdRegBufIx - 1.
            For PgNum = 0 To 7
                ' The page must be selected on the device before the read, because the
                ' holding-register read below always uses the same base address BaseAddrLng.
                ret = SelectLngPage(PgNum)
                ' This pause sits between selecting the page and reading it, and it runs even when
                ' the select has failed.
                Delay100ms(2)
                If (ret = 1) Then
                    MBVariable.SetMBVars(MBVariable.BaseAddrLng, MBVariable.TtlRegPerPage, MBVariable.TtlPageNum)
                    ret = MBVariable.Glb_ReadHoldingRegister()
                    If (ret = 1) Then
                        ' Only MBRdRegBufIx words are copied, so a short reply leaves the rest of
                        ' that page's slots as they were.
                        For AddrIdx = 0 To MBVariable.MBRdRegBufIx - 1
                            LngReadBufTmp(((PgNum * 2048) + AddrIdx)) = (MBVariable.MBRdRegBuf(AddrIdx))
                        Next
                    Else
                        ' On any failure the read stops at once. Pages read earlier stay in
                        ' LngReadBufTmp, so the buffer can hold a mix of new and old data.
                        Btn_Scd_Evnt_Read.Enabled = True
                        SetPrgrssBrVal(False, MBVariable.TtlRegPerPage, MBVariable.TtlPageNum, 1, 0)
                        TlStrp_ReadState.Text = "Language Read Fail"
                        Exit Sub
                    End If
                Else
                    Btn_Scd_Evnt_Read.Enabled = True
                    SetPrgrssBrVal(False, MBVariable.TtlRegPerPage, MBVariable.TtlPageNum, 1, 0)
                    TlStrp_ReadState.Text = "Language Read Fail"
                    Exit Sub
                End If
            Next
            SetPrgrssBrVal(False, MBVariable.TtlRegPerPage, MBVariable.TtlPageNum, 1, 0)
            TlStrp_ReadState.Text = "Language Read Finished"

            ' The short sleep and DoEvents let the status strip repaint before control returns to
            ' the caller.
            Threading.Thread.Sleep(20)
            Application.DoEvents()
        Catch ex As Exception
            If (MbgBl_MsgBoxHndlEnbDbl) Then MsgBox("GetAllLanguage() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            SetPrgrssBrVal(False, MBVariable.TtlRegPerPage, MBVariable.TtlPageNum, 1, 0)
        End Try
    End Sub

    Private Sub WriteLngToFile()
        Dim RdFrmDevEbl As Boolean
        Dim WrToFileEbl As Boolean
        Dim RdFrmFileEbl As Boolean
        Dim WrToDevEbl As Boolean
        Dim ReadEbl As Boolean
        Dim WriteEbl As Boolean
        Dim ret As Boolean
        Dim XML_SaveFileDialog As SaveFileDialog
        Dim FileInfor As FileInfo

        Try
            ' The enabled state of every control is saved before it is disabled. This lets the end
            ' of the method restore exactly what was enabled before, instead of forcing everything
            ' on.
            MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled

            BtMdTlStrpMnItm.Enabled = False

            WrToDevEbl = Btn_WrToDev.Enabled
            Btn_WrToDev.Enabled = False

            RdFrmDevEbl = Btn_RdFrmDev.Enabled
            Btn_RdFrmDev.Enabled = False

            WrToFileEbl = Btn_WrToFile.Enabled
            Btn_WrToFile.Enabled = False

            RdFrmFileEbl = Btn_RdFrmFile.Enabled
            Btn_RdFrmFile.Enabled = False

            ReadEbl = Btn_Scd_Evnt_Read.Enabled
            Btn_Scd_Evnt_Read.Enabled = False

            WriteEbl = Btn_Scd_Evnt_Write.Enabled
            Btn_Scd_Evnt_Write.Enabled = False

            XML_SaveFileDialog = New SaveFileDialog
            With XML_SaveFileDialog
                .Title = "Language Save To File"
                .AddExtension = True
                .Filter = "Parameters File (*.lang)|*.lang"
                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory = LangFilePathStr
                FileSaveTime = Now
                ' The file name is built as Language2_ + PrmTypInfo(0) in four hex digits + _ID +
                ' the slave address in three digits + _ddMMyy_HHmmss. For example, 0x1A2B at slave
                ' 5 gives Language2_1A2B_ID005_ followed by the stamp.
                .FileName = String.Concat("Language2_", MBVariable.PrmTypInfo(0).ToString("X4"), "_ID", String.Format("{0:000}", MBVariable.MBSlvAddrVar), "_", String.Format("{0:ddMMyy}_{1:HHmmss}", FileSaveTime, FileSaveTime))
                If (.ShowDialog = DialogResult.OK) Then
                    ' The saved data is LngReadBufTmp, which holds the last language read from the
                    ' device, not the upload buffer.
                    ret = LanguagesSaveToLang(.FileName, LngReadBufTmp)
                    If (ret) Then MsgBox(MainControlModule.languageDict("WriteOK"), MsgBoxStyle.Information, "Language Save To File")
                    ' The chosen folder is remembered in LangFilePathStr and in the CnfgPrmPath
                    ' setting even when the save itself has failed.
                    FileInfor = New FileInfo(.FileName)
                    LangFilePathStr = FileInfor.DirectoryName
                    My.Settings.CnfgPrmPath = LangFilePathStr
                End If
            End With

            SetWrRegBufChckSum(False)

            Btn_WrToDev.Enabled = WrToDevEbl
            Btn_RdFrmDev.Enabled = RdFrmDevEbl
            Btn_RdFrmFile.Enabled = RdFrmFileEbl
            Btn_WrToFile.Enabled = WrToFileEbl

            Btn_Scd_Evnt_Read.Enabled = ReadEbl
            Btn_Scd_Evnt_Write.Enabled = WriteEbl

            BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts

        Catch ex As Exception
            If (MbgBl_MsgBoxHndlEnbDbl) Then MsgBox("WriteLngToFile() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Writes PageNum into the single PageSelect register and passes on the driver's status byte,
    ''' where 1 means success to GetAllLanguage. If an exception occurs, False is returned and
    ''' widened to 0, which the caller treats as failure.
    ''' </summary>
    Public Function SelectLngPage(ByVal PageNum As Byte) As Byte
        Dim ret As Byte

        Try
            ret = &H0
            MBVariable.SetMBVars(MBVariable.PageSelect, 1, 1)
            MBVariable.MBRegisterDataVar = (PageNum)
            ret = MBVariable.Glb_WriteSingleRegister
            Return ret
        Catch ex As Exception
            If (MbgBl_MsgBoxHndlEnbWdg) Then MessageBox.Show("SelectLngPage() : ---> " & ex.Message, "Rainbow Plus", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Return (False)
        End Try
    End Function

    Private Sub UploadLanguageToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UploadLanguageToolStripMenuItem.Click
        ' This uses the same scan-time deferral as the save handler. Outside a scan,
        ' UploadLanguage loads the file and writes it at once.
        If ScanModeActive And MBVariable.ConnectStatus Then
            RequestType = (RqstTyp.UldLng)
            RequestPending = True
            MBVariable.FastRqstRspns = True
        Else
            UploadLanguage()
        End If
    End Sub

    Private Sub UploadLanguage()
        Dim ret As Boolean
        ret = False
        ' The flag starts as False and becomes True only after a checksum-valid file has been
        ' loaded, so a cancelled dialog or a bad file skips the device write.
        ret = ReadLngFromFile(ret)
        If ret Then
            WriteLngToDevice()
        End If
    End Sub

    ''' <summary>
    ''' rdFromFileOK is passed by value and returned unchanged unless the load succeeds. The caller
    ''' must pass False to get a meaningful result.
    ''' </summary>
    Private Function ReadLngFromFile(ByVal rdFromFileOK As Boolean) As Boolean
        Dim RdFrmDevEbl As Boolean
        Dim WrToDevEbl As Boolean
        Dim WrToFileEbl As Boolean
        Dim ReadEbl As Boolean
        Dim WriteEbl As Boolean
        Dim ret As Boolean
        Dim XML_OpenFileDialog As OpenFileDialog
        Dim FileInfor As FileInfo

        ' Btn_RdFrmFile is not saved like the other controls. At the end it is set back to True
        ' whatever its earlier state was.
        Btn_RdFrmFile.Enabled = False

        MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False

        RdFrmDevEbl = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False

        WrToDevEbl = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False

        WrToFileEbl = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False

        ReadEbl = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False

        WriteEbl = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False

        Try
            XML_OpenFileDialog = New OpenFileDialog
            With XML_OpenFileDialog
                .Title = languageDict("ParametersLoadFromFile")
                .Filter = "Language File (*.lang)|*.lang"
                .AddExtension = True
                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory = LangFilePathStr
                FileSaveTime = Now
                If (.ShowDialog = DialogResult.OK) Then
                    ' The file is loaded into LngWriteBufTmp, the buffer that WriteLngToDevice
                    ' sends. LanguagesLoadToLang also overwrites MBVariable.PrmTypInfo with the
                    ' file's header.
                    ret = LanguagesLoadToLang(.FileName, LngWriteBufTmp)
                    If (ret) Then
                        TlStrp_ReadState.Text = languageDict("LngReadFromFileOK")
                        rdFromFileOK = True
                    End If
                    FileInfor = New FileInfo(.FileName)
                    LangFilePathStr = FileInfor.DirectoryName
                    My.Settings.CnfgPrmPath = LangFilePathStr
                End If
            End With
        Catch ex As Exception
            If (MbgBl_MsgBoxHndlEnbWdg) Then MessageBox.Show("ReadLngFromFile() --> " & vbCrLf & ex.Message, "Rainbow Plus", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Btn_RdFrmFile.Enabled = True

        Btn_RdFrmDev.Enabled = RdFrmDevEbl
        Btn_WrToDev.Enabled = WrToDevEbl
        Btn_WrToFile.Enabled = WrToFileEbl

        Btn_Scd_Evnt_Read.Enabled = ReadEbl
        Btn_Scd_Evnt_Write.Enabled = WriteEbl
        BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts

        Return rdFromFileOK
    End Function

    ''' <summary>
    ''' Uploads LngWriteBufTmp as eight pages of 2048 words. For each page it writes the registers,
    ''' tells the device which flash page to commit, waits, and then checks the commit bit. The
    ''' whole UI is locked for the duration and unlocked afterwards on every path.
    ''' </summary>
    Private Sub WriteLngToDevice()
        Dim WrToDevEbl As Boolean
        Dim RdFrmDevEbl As Boolean
        Dim WrToFileEbl As Boolean
        Dim RdFrmFileEbl As Boolean
        Dim ReadEbl As Boolean
        Dim WriteEbl As Boolean
        Dim FaiCnt As Integer
        Dim PageNum As Integer
        Dim retByte As Byte
        Dim AddrIdx As Integer
        Dim DatIdx As Short
        Dim SctIp As Integer

        MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled

        BtMdTlStrpMnItm.Enabled = False

        WrToDevEbl = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False

        RdFrmDevEbl = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False

        WrToFileEbl = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False

        RdFrmFileEbl = Btn_RdFrmFile.Enabled
        Btn_RdFrmFile.Enabled = False

        ReadEbl = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False

        WriteEbl = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False

        TbCntrl1_Main.Enabled = False
        TbCntrl_AllViewScd.Enabled = False

        FileToolStripMenuItem.Enabled = False
        ToolsToolStripMenuItem.Enabled = False
        LanguageToolStripMenuItem.Enabled = False
        HelpToolStripMenuItem.Enabled = False

        ReadLanguageToolStripMenuItem.Enabled = False
        WriteLngToFileToolStripMenuItem.Enabled = False

        ' The configuration tab pages are disabled as well, and they are re-enabled both in the
        ' catch block and after it.
        AllConfgTbPgEnbDis(False)
        SctIp = 0

        Try
            If (MBVariable.ConnectStatus) Then
                FaiCnt = 0
                PageNum = 0

                SetPrgrssBrVal(True, MBVariable.TtlRegPerPage, MBVariable.TtlPageNum, 17, 1)

                ' PageNum only advances once the device confirms the page, so a failed
                ' confirmation retries the same page. FaiCnt is never reset between pages: six
                ' failures in total, not per page, end the upload.
                While (PageNum < 8)
                    AddrIdx = 0
                    While AddrIdx < 2048
                        ' Short is wide enough here: the largest index is 2047 + 2048*7 = 16383,
                        ' the last word of the 16384-word buffer.
                        DatIdx = AddrIdx + (2048 * PageNum)
                        MBVariable.MBWrRegBuf(AddrIdx) = LngWriteBufTmp(DatIdx)
                        AddrIdx = AddrIdx + 1
                    End While
                    ' DoEvents keeps the form responsive between pages, because the loop runs on
                    ' the UI thread.
                    Application.DoEvents()

                    ' Every page goes to the same register window. The device learns which page it
                    ' is only from the IP_FLASH_PAGE + PageNum command sent after the write.
                    MBVariable.SetMBVars(MBVariable.BaseAddrLng, MBVariable.TtlRegPerPage, MBVariable.TtlPageNum)
                    TlStrp_ReadState.Text = languageDict("Processing") & "..."
                    retByte = MBVariable.Glb_WriteMultiRegister
                    If retByte >= 0 Then
                        ' Codes 0, 2, 3 and &HFF abort the upload at once, each with its own
                        ' message. Only 1 moves on to the commit step, and any other code counts
                        ' toward the shared failure limit.
                        Select Case retByte
                            Case 0
                                MessageBox.Show(languageDict("LngEditorMsg2"), "Rainbow Plus", MessageBoxButtons.OK)
                                Exit While
                            Case 1

                                ' The commit command value is IP_FLASH_PAGE offset by the page
                                ' number. The same sector number is passed to CheckIAP_Status
                                ' below.
                                MBVariable.MBRegisterDataVar = IP_FLASH_PAGE + PageNum
                                MBVariable.SetMBVars(MBVariable.IP_FLASH_Out_ADDR, 1, 1)
                                If MBVariable.Glb_WriteSingleRegister = 1 Then
                                    TlStrp_ReadState.Text = languageDict("LngEditorMsg3") & " : " & PageNum.ToString

                                    ' GUI_Wait gives the device time to program the page while the
                                    ' form keeps processing messages.
                                    GUI_Wait(MaxEventNum)

                                    If (CheckIAP_Status(PageNum + IP_FLASH_PAGE) = True) Then
                                        TlStrp_ReadState.Text = languageDict("LngEditorMsg4") & " :  " & PageNum.ToString
                                        PageNum = PageNum + 1
                                        If (PageNum = 8) Then
                                            TlStrp_ReadState.Text = languageDict("LngWrToDevOK")
                                        End If
                                    Else
                                        FaiCnt = FaiCnt + 1
                                        ' FaiCnt > 5 means the sixth failure ends the upload. The
                                        ' status line then shows the count, for example 6.
                                        If FaiCnt > 5 Then

                                            TlStrp_ReadState.Text = languageDict("LngEditorMsg5") & " " & FaiCnt.ToString & " " & languageDict("LngEditorMsg6")
                                            Exit While
                                        End If
                                    End If
                                Else
                                    FaiCnt = FaiCnt + 1
                                    If FaiCnt > 5 Then
                                        TlStrp_ReadState.Text = languageDict("LngEditorMsg5") & " " & FaiCnt.ToString & " " & languageDict("LngEditorMsg6")
                                        Exit While
                                    End If
                                End If
                            Case 2

                                TlStrp_ReadState.Text = languageDict("LngEditorMsg7")
                                ' The message adds the driver's error text, looked up by the
                                ' function error code.
                                MessageBox.Show(languageDict("LngEditorMsg7") & " : " & MBVariable.MBErrCode(MBVariable.MBHandFunction.MBFuncErrCode), "Rainbow Plus", MessageBoxButtons.OK)
                                Exit While
                            Case 3
                                TlStrp_ReadState.Text = languageDict("LngEditorMsg8")
                                MessageBox.Show(languageDict("LngEditorMsg8"), "Rainbow Plus", MessageBoxButtons.OK)
                                Exit While
                            Case &HFF
                                TlStrp_ReadState.Text = languageDict("LngEditorMsg9")
                                MessageBox.Show(languageDict("LngEditorMsg9"), "Rainbow Plus", MessageBoxButtons.OK)
                                Exit While
                            Case Else
                                FaiCnt = FaiCnt + 1
                                If FaiCnt > 5 Then
                                    TlStrp_ReadState.Text = languageDict("LngEditorMsg5") & " " & FaiCnt.ToString & " " & languageDict("LngEditorMsg6")
                                    Exit While
                                End If
                        End Select
                    End If
                End While
                SetPrgrssBrVal(False, MBVariable.TtlRegPerPage, MBVariable.TtlPageNum, 1, 0)
            Else
                ' Without a connection nothing is sent. Only the status label changes, and the
                ' controls are still restored below.
                TlStrpLbl1_DataSts.Text = languageDict("Pleasechecktheconnection!")
            End If
        Catch ex As Exception
            AllConfgTbPgEnbDis(True)
            If (MbgBl_MsgBoxHndlEnbDbl) Then MsgBox("WriteLngToDevice() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            SetPrgrssBrVal(False, MBVariable.TtlRegPerPage, MBVariable.TtlPageNum, 1, 0)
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

        Btn_WrToDev.Enabled = WrToDevEbl
        Btn_RdFrmDev.Enabled = RdFrmDevEbl
        Btn_WrToFile.Enabled = WrToFileEbl
        Btn_RdFrmFile.Enabled = RdFrmFileEbl

        Btn_Scd_Evnt_Read.Enabled = ReadEbl
        Btn_Scd_Evnt_Write.Enabled = WriteEbl

        BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts
    End Sub

    ''' <summary>
    ''' Waits at least ms milliseconds in 1 ms sleeps, pumping messages after each one. Actual time
    ''' is usually longer, because each sleep can last more than 1 ms.
    ''' </summary>
    Private Sub GUI_Wait(ByVal ms As Integer)
        Dim idx As Integer = 0
        Do While idx < ms
            System.Threading.Thread.Sleep(1)
            Application.DoEvents()
            idx += 1
        Loop
    End Sub

    ''' <summary>
    ''' Reads the IAPSectorConfirm register and tests one bit of it. A set bit means the sector is
    ''' not yet confirmed, so the result is True only when the read succeeds and the bit is clear.
    ''' </summary>
    Private Function CheckIAP_Status(ByVal Sector As Integer) As Boolean

        Dim SectorVal As UInteger
        Dim SelBit As UInteger
        Dim retSts As Boolean
        Dim ret As Boolean

        SelBit = &H1S
        MBVariable.SetMBVars(MBVariable.IAPSectorConfirm, 1, 1)
        retSts = (MBVariable.Glb_ReadHoldingRegister() = 1)

        If retSts Then
            SectorVal = MBVariable.MBRdRegBuf(0)
            ' Only the low four bits of Sector choose the bit. For example, Sector 19 gives 19 And
            ' 15 = 3, so the mask is 8, and register value 8 returns False while 0 returns True.
            ret = ((SelBit << (Sector And &HF)) And SectorVal) > 0
            If (ret) Then
                Return False
            Else
                Return True
            End If
        Else
            Return False
        End If
    End Function
#End Region
#Region "Language Mapping Function"

    ''' <summary>
    ''' Writes a .lang file as three header words from PrmTypInfo, then DataBuf(0) to
    ''' DataBuf(&amp;H3FFF), which is 16384 words, then a UInt32 sum of all written words. DataBuf
    ''' must therefore hold at least 16384 elements.
    ''' </summary>
    Public Function LanguagesSaveToLang(ByVal filename As String, ByRef DataBuf As UInt16()) As Boolean
        Dim _hdr1 As Integer
        Dim _total As Integer
        Try
            Using fs As FileStream = New FileStream(filename, FileMode.Create, FileAccess.Write)
            Using bw As BinaryWriter = New BinaryWriter(fs)
            _total = 0

            'LangName
            For _hdr1 = 0 To 2
                ' The checksum covers the header words as well as the data, matching what
                ' LanguagesLoadToLang adds up.
                _total += MBVariable.PrmTypInfo(_hdr1)
                bw.Write(MBVariable.PrmTypInfo(_hdr1))

            Next
            For _hdr1 = 0 To &H3FFFS
                _total += DataBuf(_hdr1)
                bw.Write(DataBuf(_hdr1))
            Next
            ' The sum cannot overflow Integer: 16387 words of at most 65535 total about 1.07
            ' billion, below 2^31. The mask keeps all bits, so the value written is the plain
            ' total.
            bw.Write(Convert.ToUInt32(_total And &HFFFFFFFF))
            End Using
            End Using
        Catch error_Renamed As Exception
            MsgBox(error_Renamed.Message, MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Loads a file written by LanguagesSaveToLang. Header words go straight into
    ''' MBVariable.PrmTypInfo and data words into DataBuf, and True is returned only if the stored
    ''' sum matches the recomputed one.
    ''' </summary>
    Public Function LanguagesLoadToLang(ByVal filename As String, ByRef DataBuf As UInt16()) As Boolean
        Dim ret As Boolean = 0
        Dim fs As FileStream = Nothing
        Dim br As BinaryReader
        Dim _total As Integer
        Dim _ships As UInt16
        Dim _hdr As Integer
        Try
            fs = New FileStream(filename, FileMode.Open, FileAccess.Read)
            br = New BinaryReader(fs)

            _total = &H0
            _ships = &H0
            _hdr = &H0
            ' The size must match exactly: (3 + 16384) words * 2 bytes + 4 checksum bytes = 32778
            ' = &H800A. Any other length is rejected before anything is read.
            If fs.Length = &H800A Then
                For _hdr = 0 To 2
                    _ships = br.ReadUInt16()
                    _total += _ships
                    MBVariable.PrmTypInfo(_hdr) = _ships
                Next
                For _hdr = 0 To &H3FFFS
                    _ships = br.ReadUInt16()
                    _total += _ships
                    ' DataBuf is filled before the checksum is checked. On a mismatch only
                    ' PrmTypInfo is cleared, so DataBuf keeps the rejected contents.
                    DataBuf(_hdr) = _ships
                Next
                If br.ReadUInt32() = Convert.ToUInt32(_total And &HFFFFFFFF) Then
                    ret = True
                Else
                    ret = False
                    ' Clearing PrmTypInfo stops a corrupt header from staying in the shared
                    ' variables.
                    System.Array.Clear(MBVariable.PrmTypInfo, 0, MBVariable.PrmTypInfo.Length)
                    MsgBox(MainControlModule.languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
                End If
            Else
                ret = False
                System.Array.Clear(MBVariable.PrmTypInfo, 0, MBVariable.PrmTypInfo.Length)
                MsgBox(MainControlModule.languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
            End If
            br.Close()
            fs.Close()
        Catch error_Renamed As Exception
            MsgBox(error_Renamed.Message, MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
            System.Array.Clear(MBVariable.PrmTypInfo, 0, MBVariable.PrmTypInfo.Length)
            Return False
            If fs IsNot Nothing Then fs.Close()
        End Try
        Return ret
    End Function

#End Region

#Region "Handle Select (ItemIndex Conversion ""Input funciton"" Type)"
    ''' <summary>
    ''' Select Correction Analog Input Function Type
    ''' </summary>
    ''' <remarks></remarks>
    Public Function FindSelectAnalogInputType(ByVal index As Integer) As Integer
        ' The index is 1-based: index 1 maps to case 0 and index 15 to case 14. Index 0, negative
        ' values or values above 15 match no case and return -1.
        Dim ret As Integer = -1
        Try
            Select Case (index - 1)
                Case 0, 1, 12
                    ret = RaPUS_InputType.InTypeDi
                Case 2, 3, 6, 7, 8, 9, 10, 11, 13
                    ret = RaPUS_InputType.InTypeAi2
                Case 4, 5, 14
                    ret = RaPUS_InputType.InTypeCnt
            End Select
        Catch ex As Exception
            If (MbgBl_MsgBoxHndlEnbWdg) Then MessageBox.Show("MainFrm_D500/FindSelectAnalogInputType() -->" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return ret
    End Function
#End Region

#Region "Handle Unit Function"
    ''' <summary>
    ''' “DropdownList_Control” Selected Index Changed
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CmbBx_Cnfg_UntFnctntly_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Cnfg_UntFnctntly.SelectedIndexChanged
        Try
            ' DeviceType decides which set of pictures the selected index refers to.
            ChangeUnitFunctPicture(DeviceType, CmbBx_Cnfg_UntFnctntly.SelectedIndex)
        Catch ex As Exception
            If (MbgBl_MsgBoxHndlEnbWdg) Then MessageBox.Show(ex.Message & vbCrLf & "MainFrm_D500/CmbBx_Cnfg_UntFnctntly_SelectedIndexChanged()", MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Unit Function ---> Picture
    '''    AMF --> "amf"
    '''    ATS --> "ats"
    '''    REMSTART --> "remstart"
    '''    SYNCH --> "synch"
    '''    MAINSSYNCH --> "mainssynch"
    ''' </summary>
    ''' <param name="devType"></param>
    ''' <param name="slctIndex"></param>
    ''' <remarks></remarks>
    Private Sub ChangeUnitFunctPicture(ByVal devType As Integer, ByVal slctIndex As Integer)
        Try
            ' Index 5 (None) clears the picture. Indexes not listed here, and device types outside
            ' both groups, leave the current image unchanged.
            If (devType = GlblEnm_DevTyp.pDvTypClss8152) Then
                Select Case slctIndex
                    Case 0  'AMF
                        PicBx_UntFunct.Image = My.Resources.amf
                    Case 1  'ATS
                        PicBx_UntFunct.Image = My.Resources.ats
                    Case 2  'REMSTART, remote start
                        PicBx_UntFunct.Image = My.Resources.remstart
                    Case 3  'Synch
                        PicBx_UntFunct.Image = My.Resources.synch
                    Case 4  'MainsSynch
                        PicBx_UntFunct.Image = My.Resources.mainssynch
                    Case 5  'None
                        PicBx_UntFunct.Image = Nothing
                End Select
            ElseIf (devType = GlblEnm_DevTyp.pDvTypClss8152T1 Or devType = GlblEnm_DevTyp.pDvTypClss8152Amr) Then
                Select Case slctIndex
                    Case 0  'AMF
                        PicBx_UntFunct.Image = My.Resources.amf
                    Case 1  'ATS
                        PicBx_UntFunct.Image = My.Resources.ats
                    Case 2  'REMSTART, remote start
                        PicBx_UntFunct.Image = My.Resources.remstart
                    Case 3  'PARAFEED, parallel feeder
                        PicBx_UntFunct.Image = Nothing
                End Select

            End If
        Catch ex As Exception
            If (MbgBl_MsgBoxHndlEnbWdg) Then MessageBox.Show(ex.Message & vbCrLf & "MainFrm_D500/ChangeUnitFunctPicture()", MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Parameters Control Page, Input Function "Sender" Selected Index change
    ''' Description : When change device, select different input function type,
    ''' According the selected function mapping input sender Type of number.
    ''' The number according input sender Type defined.
    ''' </summary>
    ''' <param name="listXMLSender">Analog Input sender lists</param>
    ''' <param name="numOfSender">Number of senders</param>
    ''' <param name="sndOfTbl">Sender table of the device</param>
    ''' <param name="idxOfSender">Sender index</param>
    ''' <param name="slctCmbBxSndTypIdx">Selected input function index</param>
    ''' <param name="dictXMLSenderType">Input type of each sender list</param>
    ''' <param name="dictXMLSenderText"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CompareSender(ByVal listXMLSender As List(Of Dictionary(Of Integer, Integer)), ByVal numOfSender As Integer,
                                       ByVal sndOfTbl As Short(,,), ByVal idxOfSender As Integer, ByVal slctCmbBxSndTypIdx As Integer,
                                       ByVal dictXMLSenderType As Dictionary(Of Integer, Integer),
                                       ByVal dictXMLSenderText As Dictionary(Of Integer, String)) As String
        'Compare sender's method
        'description : Annotation base on xml data order(first item and last item) compare with sender's data numbers,
        '              -If true, confirm the sender which one will match,
        '              -Then check device's input type is consisted with xml matched key's value,
        '              --If true, return the xml matched key's text to represent to display in text boxes,
        Dim sndText As String = "---"
        ' If no list matches both the entries and the input type, or an exception occurs, the
        ' placeholder "---" is returned.
        Try
            For indexOfXMLSender = 0 To listXMLSender.Count - 1
                ' Only sender lists with exactly numOfSender entries are compared. The count check
                ' also keeps chckKvpCntr inside sndOfTbl's second dimension.
                If listXMLSender(indexOfXMLSender).Count = numOfSender Then
                    'Compare the first and last sender
                    Dim chckKvpCntr As Integer = 0
                    ' Every entry, in the dictionary's enumeration order, must equal the row at
                    ' the same position in sndOfTbl: column 0 against the key and column 1 against
                    ' the value. The first difference rejects the list.
                    For Each kvp In listXMLSender(indexOfXMLSender)
                        If (kvp.Key <> sndOfTbl(idxOfSender, chckKvpCntr, 0) Or
                            kvp.Value <> sndOfTbl(idxOfSender, chckKvpCntr, 1)) Then
                            Exit For
                        Else
                            chckKvpCntr += 1
                            ' Even a full match is accepted only when the input type of the
                            ' selected function equals the type recorded for that list. Otherwise
                            ' the search moves on to the next list.
                            If chckKvpCntr = numOfSender Then
                                Dim selDevType As Integer
                                selDevType = FindSelectAnalogInputType(slctCmbBxSndTypIdx)
                                If selDevType = dictXMLSenderType(indexOfXMLSender) Then
                                    sndText = dictXMLSenderText(indexOfXMLSender)

                                    ' This leaves only the inner loop. The outer loop keeps going,
                                    ' so a later list that also matches replaces sndText.
                                    Exit For
                                End If
                            End If
                        End If
                    Next
                End If
            Next
        Catch ex As Exception
            If (MbgBl_MsgBoxHndlEnbWdg) Then MessageBox.Show(ex.Message & vbCrLf & "MainFrm_D500/CompareSender()-->", MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            sndText = "---"
        End Try
        Return sndText
    End Function

#End Region

#Region "Handle Back Light"

    Private Sub NumericUpDown4_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown4.ValueChanged
        If (MBVariable.AllEvntEnb = True) Then
            ' The track bar holds tenths, so 2.5 in the numeric box becomes position 25. Setting
            ' Value from code does not raise Scroll, so the pair cannot keep updating each other.
            TrackBar4.Value = Convert.ToInt32(NumericUpDown4.Value * 10)
        End If
    End Sub

    Private Sub TrackBar4_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar4.Scroll
        If (MBVariable.AllEvntEnb = True) Then
            ' This is the inverse of the scaling above: position 25 becomes 2.5. The AllEvntEnb
            ' gate turns both directions off together.
            NumericUpDown4.Value = CType((TrackBar4.Value / 10), Decimal)
        End If
    End Sub

    Private Sub NumericUpDown5_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumericUpDown5.ValueChanged
        If (MBVariable.AllEvntEnb = True) Then
            ' This pair uses halves instead of tenths: 3.5 becomes position 7, and position 7
            ' becomes 3.5.
            TrackBar5.Value = Convert.ToInt32(NumericUpDown5.Value * 2)
        End If
    End Sub

    Private Sub TrackBar5_Scroll(sender As System.Object, e As System.EventArgs) Handles TrackBar5.Scroll
        If (MBVariable.AllEvntEnb = True) Then
            NumericUpDown5.Value = CType((TrackBar5.Value / 2), Decimal)
        End If
    End Sub

    Private Sub NumericUpDown2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown2.ValueChanged
        If (MBVariable.AllEvntEnb = True) Then
            TrackBar2.Value = Convert.ToInt32(NumericUpDown2.Value * 10)
        End If
    End Sub

    Private Sub TrackBar2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar2.Scroll
        If (MBVariable.AllEvntEnb = True) Then
            ' This uses the same tenths scaling as the NumericUpDown4 and TrackBar4 pair.
            NumericUpDown2.Value = CType((TrackBar2.Value / 10), Decimal)
        End If
    End Sub

#End Region

#Region "Handle Clear Log"

    Private Sub DelLogFile()
        Dim LogFilePathStr As String
        ' The log file is looked up next to the executable, not in the language or configuration
        ' folder.
        LogFilePathStr = Application.StartupPath + "\CommunicationLogFile.txt"

        ' The existence check means an absent log file is not an error.
        If File.Exists(LogFilePathStr) Then
            My.Computer.FileSystem.DeleteFile(LogFilePathStr)
        End If
    End Sub

#End Region

    ''' <summary>
    ''' This is a value type, so assigning it copies all seven Integer fields.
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
    ''' This value type has nine Integer fields and is copied in full on assignment, like
    ''' INDataPars.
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
