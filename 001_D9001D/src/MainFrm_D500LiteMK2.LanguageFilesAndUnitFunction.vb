Imports System.IO
Imports System.Threading
Imports System.Runtime.InteropServices
Imports System.Xml

Imports System.Windows.Forms.DataVisualization.Charting

Namespace D9001D
Partial Public Class MainFrm_D500LiteMK2
    Inherits System.Windows.Forms.Form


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

#Region "'---------------------- Language and File--------------------------"

    Private Sub LanguageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LanguageToolStripMenuItem.Click
        Dim tmpshow As New LanguageForm
        tmpshow.ShowDialog()
    End Sub

    Private Sub WriteLngToFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WriteLngToFileToolStripMenuItem.Click
        ' While scanning on a live connection the save is queued as request 15 and runs later
        ' through the pending-request path; otherwise it runs at once.
        If (ScanModeActive = True) And (ConnectStatus = True) Then
            RequestType = 15
            RequestPending = True
            FastRqstRspns = True
            Return
        End If

        WriteLngToFile()

    End Sub

    Private Sub ReadLanguageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReadLanguageToolStripMenuItem.Click
        ' Reading always goes through the request queue as type 14, and the click is ignored while
        ' AllEvntEnb is False.
        If AllEvntEnb = False Then
            Return
        End If

        RequestType = 14
        RequestPending = True
        FastRqstRspns = True

    End Sub

    Private Sub LngReadFromDevice()
        Call GetAllLanguage()
    End Sub


    ''' <summary>
    ''' Reads eight language pages of 2048 words each into LngReadBufTmp, 16384 words in all, which
    ''' is exactly the span LanguagesSaveToLang writes. A failed page select or read stops at once
    ''' and leaves the pages already copied in place.
    ''' </summary>
    Private Sub GetAllLanguage()
        Dim Indx2 As Byte
        Dim ReadState As Byte
        Dim RecBufIndex As Integer

        Try

            ReadState = 0
            Indx2 = 0
            RecBufIndex = 0

            SetPrgrssBrVal(True, 64, 32, 17, 0)
            TlStrp_ReadState.Text = "Language Read Started"

            For Indx2 = 0 To 7

                ' SelectLngPage and Glb_ReadHoldingRegister both report success as 1; any other
                ' value is treated as failure.
                ReadState = SelectLngPage(Indx2)

                ' The pause sits between switching the page and reading it; the read must stay
                ' after it.
                Call Delay100ms(2)

                If ReadState = 1 Then
                    SetMBVars(3072, 64, 32) '\ Langvar = 13
                    ReadState = Glb_ReadHoldingRegister()

                    If ReadState = 1 Then

                        ' Page n lands at offset n * 2048, e.g. page 3 fills 6144 up to 6144 +
                        ' MBRdRegBufIx - 1.
                        For RecBufIndex = 0 To MBRdRegBufIx - 1
                            LngReadBufTmp((Indx2 * 2048) + RecBufIndex) = MBRdRegBuf(RecBufIndex)
                        Next

                    Else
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
            If (MBComEn = True) Then
                MsgBox("GetAllLanguage() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            SetPrgrssBrVal(False, 64, 32, 1, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Saves the buffer filled by the last device read (LngReadBufTmp), not the one loaded from
    ''' file. Button states are captured first and restored after the dialog closes.
    ''' </summary>
    Private Sub WriteLngToFile()

        Try

            Dim saveDlgSettings = New SaveFileDialog
            MBVariable.BtMdTlStrpMnItmSts = Me.BtMdTlStrpMnItm.Enabled
            Me.BtMdTlStrpMnItm.Enabled = False
            Dim Btn_WrToDevSts = Me.Btn_WrToDev.Enabled
            Me.Btn_WrToDev.Enabled = False
            Dim Btn_RdFrmDevSts = Me.Btn_RdFrmDev.Enabled
            Me.Btn_RdFrmDev.Enabled = False
            Dim Btn_WrToFileSts = Me.Btn_WrToFile.Enabled
            Me.Btn_WrToFile.Enabled = False
            Dim Btn_RdFrmFileSts = Me.Btn_RdFrmFile.Enabled
            Me.Btn_RdFrmFile.Enabled = False
            Dim Btn_Scd_Evnt_ReadSts = Me.Btn_Scd_Evnt_Read.Enabled
            Me.Btn_Scd_Evnt_Read.Enabled = False
            Dim Btn_Scd_Evnt_WriteSts = Me.Btn_Scd_Evnt_Write.Enabled
            Me.Btn_Scd_Evnt_Write.Enabled = False

            With saveDlgSettings
                .Title = "Language Save To File"
                .AddExtension = True
                .Filter = "Parameters File (*.lang)|*.lang"
                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory = LangFilePathStr
                FileSaveTime = Now
                ' Name pattern is Language2_<PrmTypInfo(0) as 4 hex digits>_ID<slave address as 3
                ' digits>_<ddMMyy>_<HHmmss>; slave address 5 gives _ID005.
                .FileName = "Language2_" & _
                            PrmTypInfo(0).ToString("X4") & _
                            "_ID" & String.Format("{0:000}", MBSlvAddrVar) & _
                            "_" & String.Format("{0:ddMMyy}", FileSaveTime) & _
                            "_" & String.Format("{0:HHmmss}", FileSaveTime)

                If (.ShowDialog = Windows.Forms.DialogResult.OK) Then
                    Dim retVal As Boolean

                    retVal = Me.LanguagesSaveToLang(.FileName, LngReadBufTmp)

                    If retVal = True Then
                        MsgBox(languageDict("WriteOK"), MsgBoxStyle.Information, "Language Save To File")
                    End If

                    Dim loCfgFileFileInfo As FileInfo
                    loCfgFileFileInfo = New FileInfo(.FileName)

                    ' The folder is remembered even when the save returned False.
                    LangFilePathStr = loCfgFileFileInfo.DirectoryName
                    My.Settings.CnfgPrmPath = LangFilePathStr

                End If
            End With

            saveDlgSettings = Nothing
            SetWrRegBufChckSum(False)

            Me.Btn_WrToDev.Enabled = Btn_WrToDevSts
            Me.Btn_RdFrmDev.Enabled = Btn_RdFrmDevSts
            Me.Btn_RdFrmFile.Enabled = Btn_RdFrmFileSts
            Me.Btn_WrToFile.Enabled = Btn_WrToFileSts
            Me.Btn_Scd_Evnt_Read.Enabled = Btn_Scd_Evnt_ReadSts
            Me.Btn_Scd_Evnt_Write.Enabled = Btn_Scd_Evnt_WriteSts

            Me.BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
        Catch ex As Exception
            If (MBComEn = True) Then
                MsgBox("WriteLngToFile() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Selects which language page the next access to the page register window addresses. Returns
    ''' the write result, or 0 on an exception.
    ''' </summary>
    Public Function SelectLngPage(ByVal PageNum As Byte) As Byte
        Dim retVal As Byte

        Try
            retVal = 0
            SetMBVars(8218, 1, 1) '\ WriteLngPageVar = 11
            MBRegisterDataVar = PageNum
            retVal = Glb_WriteSingleRegister()

            Return retVal

        Catch ex As Exception
            If (MBComEn = True) Then
                MessageBox.Show("SelectLngPage() : ---> " + ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            Return 0
        End Try

    End Function

    Private Sub UploadLanguageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UploadLanguageToolStripMenuItem.Click
        If (ScanModeActive = True) And (ConnectStatus = True) Then
            RequestType = 16
            RequestPending = True
            FastRqstRspns = True
            Return
        End If
        UploadLanguage()
    End Sub
    ''' <summary>
    ''' The device is written only after a file has loaded and passed its checksum.
    ''' </summary>
    Private Sub UploadLanguage()
        Dim ReadFromFileOK As Boolean = False

        ReadFromFileOK = ReadLngFromFile(ReadFromFileOK)

        If ReadFromFileOK Then
            Me.WriteLngToDevice()
        End If

    End Sub

    ''' <summary>
    ''' rdFromFileOK is passed by value, so the caller gets the result only from the return value;
    ''' it is True only when LanguagesLoadToLang succeeds. The file goes into LngWriteBufTmp and
    ''' leaves the device-read buffer untouched.
    ''' </summary>
    Private Function ReadLngFromFile(ByVal rdFromFileOK As Boolean) As Boolean

        Dim Btn_RdFrmDevSts = Me.Btn_RdFrmDev.Enabled
        Dim Btn_WrToDevSts = Me.Btn_WrToDev.Enabled
        Dim Btn_WrToFileSts = Me.Btn_WrToFile.Enabled
        Dim Btn_Scd_Evnt_ReadSts = Me.Btn_Scd_Evnt_Read.Enabled
        Dim Btn_Scd_Evnt_WriteSts = Me.Btn_Scd_Evnt_Write.Enabled

        Btn_RdFrmFile.Enabled = False
        MBVariable.BtMdTlStrpMnItmSts = Me.BtMdTlStrpMnItm.Enabled
        Me.BtMdTlStrpMnItm.Enabled = False
        Me.Btn_RdFrmDev.Enabled = False
        Me.Btn_WrToDev.Enabled = False
        Me.Btn_WrToFile.Enabled = False
        Me.Btn_Scd_Evnt_Read.Enabled = False
        Me.Btn_Scd_Evnt_Write.Enabled = False

        Try
            Dim openFileDlgSettings = New OpenFileDialog

            With openFileDlgSettings
                .Title = languageDict("ParametersLoadFromFile")
                .Filter = "Language File (*.lang)|*.lang"
                .AddExtension = True
                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory = LangFilePathStr
                FileSaveTime = Now

                If (.ShowDialog = Windows.Forms.DialogResult.OK) Then

                    Dim retVal As Boolean

                    retVal = Me.LanguagesLoadToLang(.FileName, LngWriteBufTmp)

                    If retVal = True Then
                        TlStrp_ReadState.Text = languageDict("LngReadFromFileOK")
                        rdFromFileOK = True
                    End If

                    Dim loCfgFileFileInfo As FileInfo
                    loCfgFileFileInfo = New FileInfo(.FileName)

                    LangFilePathStr = loCfgFileFileInfo.DirectoryName
                    My.Settings.CnfgPrmPath = LangFilePathStr
                End If
            End With

            openFileDlgSettings = Nothing

        Catch ex As Exception
            If (MBComEn = True) Then
                MessageBox.Show("ReadLngFromFile() --> " + vbCrLf + ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

        ' Unlike the other buttons this one is set to True outright instead of restored to its
        ' earlier state.
        Me.Btn_RdFrmFile.Enabled = True
        Me.Btn_RdFrmDev.Enabled = Btn_RdFrmDevSts
        Me.Btn_WrToDev.Enabled = Btn_WrToDevSts
        Me.Btn_WrToFile.Enabled = Btn_WrToFileSts
        Me.Btn_Scd_Evnt_Read.Enabled = Btn_Scd_Evnt_ReadSts
        Me.Btn_Scd_Evnt_Write.Enabled = Btn_Scd_Evnt_WriteSts
        Me.BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts

        Return rdFromFileOK
    End Function

    ''' <summary>
    ''' Writes LngWriteBufTmp to the device in eight 2048-word pages. A page advances only after its
    ''' sector check passes; a failed check repeats the same page.
    ''' </summary>
    Private Sub WriteLngToDevice()
        MBVariable.BtMdTlStrpMnItmSts = Me.BtMdTlStrpMnItm.Enabled
        Me.BtMdTlStrpMnItm.Enabled = False
        Dim Btn_WrToDevSts = Me.Btn_WrToDev.Enabled
        Me.Btn_WrToDev.Enabled = False

        Dim Btn_RdFrmDevSts = Me.Btn_RdFrmDev.Enabled
        Me.Btn_RdFrmDev.Enabled = False

        Dim Btn_WrToFileSts = Me.Btn_WrToFile.Enabled
        Me.Btn_WrToFile.Enabled = False

        Dim Btn_RdFrmFileSts = Me.Btn_RdFrmFile.Enabled
        Me.Btn_RdFrmFile.Enabled = False

        Dim Btn_Scd_Evnt_ReadSts = Me.Btn_Scd_Evnt_Read.Enabled
        Me.Btn_Scd_Evnt_Read.Enabled = False

        Dim Btn_Scd_Evnt_WriteSts = Me.Btn_Scd_Evnt_Write.Enabled
        Me.Btn_Scd_Evnt_Write.Enabled = False

        Me.TbCntrl1_Main.Enabled = False
        Me.TbCntrl_AllViewScd.Enabled = False
        Me.FileToolStripMenuItem.Enabled = False
        Me.ToolsToolStripMenuItem.Enabled = False
        Me.LanguageToolStripMenuItem.Enabled = False
        Me.HelpToolStripMenuItem.Enabled = False
        Me.ReadLanguageToolStripMenuItem.Enabled = False
        Me.WriteLngToFileToolStripMenuItem.Enabled = False
        Call AllConfgTbPgEnbDis(False)

        Dim iCntr_w As Integer
        iCntr_w = 0
        Dim ErrInProc As Byte = Nothing

        Try
            If (ConnectStatus = True) Then
                Dim ErrCntr As Integer = 0
                Dim Cntr_h As Integer = 0
                Dim Indx As Byte
                Dim PrmIndx As Short = Nothing

                SetPrgrssBrVal(True, 64, 32, 17, 1)

                ' Cntr_h only increases on a confirmed page, so the loop ends by reaching 8 or
                ' through Exit While.
                While (Cntr_h < 8)
                    For idx As Integer = 0 To 2047
                        ' Page h copies words h * 2048 to h * 2048 + 2047; page 7 ends at 16383.
                        PrmIndx = idx + (2048 * Cntr_h)
                        MBWrRegBuf(idx) = LngWriteBufTmp(PrmIndx)
                    Next
                    Application.DoEvents()

                    SetMBVars(3072, 64, 32) '\ Langvar = 13
                    TlStrp_ReadState.Text = languageDict("Processing") & "..." '"Processing..."

                    Indx = Glb_WriteMultiRegister()
                    If Indx >= 0 Then
                        ErrInProc = Indx

                        Select Case ErrInProc

                            Case 0

                                MessageBox.Show(languageDict("LngEditorMsg2"), MsgBxPrgTitleStr, MessageBoxButtons.OK)
                                Exit While

                            Case 1

                                ' Page h goes to flash page 4 + h, so pages 0..7 map to 4..11, and
                                ' the same number is passed to CheckIAP_Status.
                                MBRegisterDataVar = 4 + Cntr_h
                                SetMBVars(8198, 1, 1) '\ Flash_PageNum_Var = 6
                                Indx = Glb_WriteSingleRegister()

                                If Indx > 0 Then
                                    TlStrp_ReadState.Text = languageDict("LngEditorMsg3") & " : " & Cntr_h.ToString
                                    ' Waits while keeping the window responsive before the sector
                                    ' check.
                                    GUI_Wait(MaxEventNum)
                                    If CheckIAP_Status(Cntr_h + 4) = True Then
                                        TlStrp_ReadState.Text = languageDict("LngEditorMsg4") & " :  " & Cntr_h.ToString
                                        Cntr_h = Cntr_h + 1
                                        If Cntr_h = 8 Then
                                            TlStrp_ReadState.Text = languageDict("LngWrToDevOK") '"Writting to device completed!"
                                            Exit While
                                        End If
                                    Else
                                        ErrCntr = ErrCntr + 1
                                        ' ErrCntr is never reset between pages, so the sixth
                                        ' failed write or check anywhere in the write ends it.
                                        If (ErrCntr > 5) Then
                                            TlStrp_ReadState.Text = languageDict("LngEditorMsg5") & " " & ErrCntr.ToString & " " & languageDict("LngEditorMsg6")
                                            Exit While
                                        End If
                                    End If
                                Else
                                    ErrCntr = ErrCntr + 1
                                    If (ErrCntr > 5) Then
                                        TlStrp_ReadState.Text = languageDict("LngEditorMsg5") & " " & ErrCntr.ToString & " " & languageDict("LngEditorMsg6")
                                        Exit While
                                    End If
                                End If

                            Case 2

                                TlStrp_ReadState.Text = languageDict("LngEditorMsg7")
                                MessageBox.Show(languageDict("LngEditorMsg7") & " : " & MBErrCode(MBHandFunction.MBFuncErrCode), MsgBxPrgTitleStr, MessageBoxButtons.OK)
                                Exit While

                            Case 3

                                TlStrp_ReadState.Text = languageDict("LngEditorMsg8") '"CRC Check Error, Device Not Responding"
                                MessageBox.Show(languageDict("LngEditorMsg8"), MsgBxPrgTitleStr, MessageBoxButtons.OK)
                                Exit While

                            Case 255

                                TlStrp_ReadState.Text = languageDict("LngEditorMsg9") '"Comm Port Not Open"
                                MessageBox.Show(languageDict("LngEditorMsg9"), MsgBxPrgTitleStr, MessageBoxButtons.OK)
                                Exit While
                            Case Else
                                ErrCntr = ErrCntr + 1
                                If (ErrCntr > 5) Then
                                    TlStrp_ReadState.Text = languageDict("LngEditorMsg5") & " " & ErrCntr.ToString & " " & languageDict("LngEditorMsg6")
                                    Exit While
                                End If
                        End Select
                    End If
                End While
                SetPrgrssBrVal(False, 64, 32, 1, 0)
            Else
                TlStrpLbl1_DataSts.Text = languageDict("Pleasechecktheconnection!") '"Please check the connection!"
            End If
        Catch ex As Exception
            Call AllConfgTbPgEnbDis(True)
            If (MBComEn = True) Then
                MsgBox("WriteLngToDevice() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            SetPrgrssBrVal(False, 64, 32, 1, 0)
        End Try

        Me.FileToolStripMenuItem.Enabled = True
        Me.ToolsToolStripMenuItem.Enabled = True
        Me.LanguageToolStripMenuItem.Enabled = True
        Me.HelpToolStripMenuItem.Enabled = True
        Me.ReadLanguageToolStripMenuItem.Enabled = True
        Me.WriteLngToFileToolStripMenuItem.Enabled = True
        Me.TbCntrl1_Main.Enabled = True
        Call AllConfgTbPgEnbDis(True)
        Me.TbCntrl_AllViewScd.Enabled = True
        Me.Btn_WrToDev.Enabled = Btn_WrToDevSts
        Me.Btn_RdFrmDev.Enabled = Btn_RdFrmDevSts
        Me.Btn_WrToFile.Enabled = Btn_WrToFileSts
        Me.Btn_RdFrmFile.Enabled = Btn_RdFrmFileSts
        Me.Btn_Scd_Evnt_Read.Enabled = Btn_Scd_Evnt_ReadSts
        Me.Btn_Scd_Evnt_Write.Enabled = Btn_Scd_Evnt_WriteSts
        Me.BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
    End Sub

    ''' <summary>
    ''' Waits at least ms milliseconds while pumping messages; each Sleep(1) can last longer than 1
    ''' ms, so the real wait is usually longer than ms.
    ''' </summary>
    Private Sub GUI_Wait(ByVal ms As Integer)
        Dim InIx As Integer

        For InIx = 0 To ms - 1
            Thread.Sleep(1)
            Application.DoEvents()
        Next
    End Sub

    ''' <summary>
    ''' Reads the status word and tests bit (Sector And &amp;HF): a set bit returns False, a clear
    ''' bit True. Sector 6 tests mask &amp;H0040. A failed register read also returns False.
    ''' </summary>
    Private Function CheckIAP_Status(ByVal Sector As Integer) As Boolean
        Dim ReadState As Short
        Dim Mask As UInt16 = 1
        Dim ReadStatus As UInt16

        ReadState = 1

        ' blank check for sectors
        SetMBVars(10613, 1, 1) '\ ReadFlashWProtVar = 8
        If (Glb_ReadHoldingRegister() = ReadState) Then
            ReadStatus = MBRdRegBuf(0)
            If (Mask << (Sector And &HF) And ReadStatus) > 0 Then
                Return False
            Else
                Return True
            End If
        End If

        Return (False)

    End Function

    '***************************************************************************************
    '***************************************************************************************

    ' Saves the Languages to a *.lang file.
    Public Function LanguagesSaveToLang(ByVal filename As String, ByRef DataBuf() As UInt16) As Boolean

        ' File layout is three header words from PrmTypInfo, 16384 data words, then a UInt32 sum
        ' of all those words. LanguagesLoadToLang accepts only exactly 32778 bytes, so header
        ' entries must go out as 2-byte values for the two to agree.
        Try

            Dim fs As New FileStream(filename, FileMode.Create, FileAccess.Write)
            Dim bw As New BinaryWriter(fs)
            ' The sum of 16387 words is at most 16387 * 65535 = 1,073,922,045, which fits in an
            ' Integer; the And &HFFFFFFFF mask leaves the value unchanged.
            Dim CheckSumTemp As Integer
            CheckSumTemp = 0

            For i As Integer = 0 To 2
                CheckSumTemp = CheckSumTemp + PrmTypInfo(i)
                bw.Write(PrmTypInfo(i))   ' Overwrite the file in order to match the ParameterData.
            Next

            For i As Integer = 0 To 16383
                CheckSumTemp = CheckSumTemp + DataBuf(i)
                bw.Write(DataBuf(i))   ' Overwrite the file in order to match the ParameterData.

            Next
            bw.Write(CType(CheckSumTemp And &HFFFFFFFF, UInt32))
            bw.Close()
            fs.Close()

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            Return (False)
        End Try

        Return (True)
    End Function

    ''' <summary>
    ''' PrmTypInfo and DataBuf are filled before the checksum is compared, so a rejected file still
    ''' leaves its words in DataBuf; only PrmTypInfo is cleared on rejection or error.
    ''' </summary>
    Public Function LanguagesLoadToLang(ByVal filename As String, ByRef DataBuf() As UInt16) As Boolean
        Dim CheckSumTemp As Integer
        Dim FrReadOk As Boolean = False
        Try
            Using fs As New FileStream(filename, FileMode.Open, FileAccess.Read)
            Using br As New BinaryReader(fs)
            Dim CheckSumFile As UInt32
            CheckSumTemp = 0
            CheckSumFile = 0

            Dim tmpUInt16Dat As UInt16 = Nothing

            ' 32778 = 3 header words (6 bytes) + 16384 data words (32768 bytes) + a 4-byte
            ' checksum.
            If (fs.Length = 32778) Then
                For i As Integer = 0 To 2
                    tmpUInt16Dat = br.ReadUInt16()
                    CheckSumTemp = CheckSumTemp + tmpUInt16Dat
                    PrmTypInfo(i) = tmpUInt16Dat
                Next

                For i As Integer = 0 To 16383
                    tmpUInt16Dat = br.ReadUInt16()
                    CheckSumTemp = CheckSumTemp + tmpUInt16Dat
                    DataBuf(i) = tmpUInt16Dat
                Next

                CheckSumFile = br.ReadUInt32()

                ' Both sides hold the same non-negative sum, so the cast to UInt32 keeps it as is.
                If (CheckSumFile = CType(CheckSumTemp And &HFFFFFFFF, UInt32)) Then
                    FrReadOk = True
                Else
                    FrReadOk = False
                    Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                    MsgBox(languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr) '"File is wrong or corrupt!"
                End If
            Else
                FrReadOk = False
                Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                MsgBox(languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr) '"File is wrong or corrupt!"
            End If

            br.Close()
            fs.Close()
            End Using
            End Using

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
            Return (False)
        End Try

        Return FrReadOk
    End Function

#End Region

#Region "Tab_Unit Function"

    ''' <summary>
    ''' index is 1-based, since index - 1 picks the case. Returns 0, 1 or 2 as labelled below, and
    ''' -1 for any index outside 1..15, which then matches no sender type in CompareSender.
    ''' </summary>
    Public Function FindSelectAnalogInputType(ByVal index As Integer) As Integer
        Dim retVal As Integer = -1

        Try
            Select Case index - 1
                Case 0, 1, 12
                    '\ Pt1000/ KTY83/ KTY84
                    retVal = 0 '\ Resistance
                Case 2, 3, 6, 7, 8, 9, 10, 11, 13 '\ DS18B20/ NTC010/ NTC012/ NTC015/ NTC2/ 0-1V/ 0-20mA/ 4-20mA/ VDO-120C
                    retVal = 1 '\ Temp
                Case 4, 5, 14
                    '\ Logical/ Logical/ 0-5V
                    retVal = 2 '\ No Input Type Selection
            End Select

        Catch ex As Exception
            If (MBComEn = True) Then
                MessageBox.Show("MainFrm_D500LiteMK2/FindSelectAnalogInputType() -->" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

        Return retVal
    End Function

    Private Sub CmbBx_Cnfg_UntFnctntly_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Cnfg_UntFnctntly.SelectedIndexChanged
        Try
            Call ChangeUnitFunctPicture(DeviceType, Me.CmbBx_Cnfg_UntFnctntly.SelectedIndex)
        Catch ex As Exception
            If (MBComEn = True) Then
                MessageBox.Show(ex.Message & vbCrLf & "MainFrm_D500LiteMK2/CmbBx_Cnfg_UntFnctntly_SelectedIndexChanged()", MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Indexes without a case, and any devType other than 1 or 2, leave the current picture in
    ''' place.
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
            If (MBComEn = True) Then
                MessageBox.Show(ex.Message & vbCrLf & "MainFrm_D500LiteMK2/ChangeUnitFunctPicture()", MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

#End Region

#Region "Analog Protections"

    ''' <summary>
    ''' Returns the text of the XML sender whose points equal row idxOfSender of sndOfTbl pair by
    ''' pair, and whose input type matches the selected sender type; returns "---" when none does or
    ''' on an error. The outer loop keeps scanning after a hit, so the last matching sender wins.
    ''' </summary>
    Private Function CompareSender(ByVal listXMLSender As List(Of Dictionary(Of Integer, Integer)), _
                                   ByVal numOfSender As Integer, _
                                   ByVal sndOfTbl(,,) As Short, _
                                   ByVal idxOfSender As Integer, _
                                   ByVal slctCmbBxSndTypIdx As Integer, _
                                   ByVal dictXMLSenderType As Dictionary(Of Integer, Integer), _
                                   ByVal dictXMLSenderText As Dictionary(Of Integer, String)) As String

        Dim ParamByte0Str As String = "---"
        Dim SenCnt As Integer
        Dim ppLdIx As Integer
        Dim xmlSenderItrt As KeyValuePair(Of Integer, Integer)
        Dim AnlgProtTypIdx As Integer

        Try
            For SenCnt = 0 To listXMLSender.Count - 1
                ' Only senders with exactly numOfSender points are compared, which keeps ppLdIx
                ' inside the table row.
                If (listXMLSender(SenCnt).Count = numOfSender) Then

                    ppLdIx = 0

                    ' Matching is positional: the nth entry enumerated must equal the key and
                    ' value at position n of the row.
                    For Each xmlSenderItrt In listXMLSender(SenCnt)
                        If (xmlSenderItrt.Key <> sndOfTbl(idxOfSender, ppLdIx, 0)) Or _
                           (xmlSenderItrt.Value <> sndOfTbl(idxOfSender, ppLdIx, 1)) Then
                            Exit For
                        End If

                        ppLdIx = ppLdIx + 1

                        If (ppLdIx = numOfSender) Then
                            AnlgProtTypIdx = FindSelectAnalogInputType(slctCmbBxSndTypIdx)

                            ' dictXMLSenderType and dictXMLSenderText are keyed by the sender's
                            ' position in listXMLSender.
                            If (AnlgProtTypIdx = dictXMLSenderType(SenCnt)) Then
                                ParamByte0Str = dictXMLSenderText(SenCnt)
                                Exit For
                            End If
                        End If
                    Next
                End If
            Next

        Catch ex As Exception
            If (MBComEn = True) Then
                MessageBox.Show(ex.Message & vbCrLf & "MainFrm_D500LiteMK2/CompareSender()-->", MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            ParamByte0Str = "---"
        End Try

        Return (ParamByte0Str)
    End Function

#End Region


#Region "'----- NumericUpDown and Trackbar"
    ''' <summary>
    ''' The track bar holds the value times 10, so 2.5 shows as 25. Nothing is synced while
    ''' AllEvntEnb is False. Scroll is raised only by user movement, so setting TrackBar4.Value here
    ''' does not call back into TrackBar4_Scroll.
    ''' </summary>
    Private Sub NumericUpDown4_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown4.ValueChanged

        If (AllEvntEnb = True) Then
            TrackBar4.Value = CInt(NumericUpDown4.Value * 10)
        End If
    End Sub

    Private Sub TrackBar4_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar4.Scroll

        If (AllEvntEnb = True) Then
            ' Value / 10 is floating division, so 25 gives 2.5 rather than 2.
            NumericUpDown4.Value = TrackBar4.Value / 10
        End If
    End Sub

    ''' <summary>
    ''' Factor 2 gives half steps, e.g. 3.5 pairs with 7.
    ''' </summary>
    Private Sub NumericUpDown5_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown5.ValueChanged

        If (AllEvntEnb = True) Then
            TrackBar5.Value = CInt(NumericUpDown5.Value * 2)
        End If
    End Sub

    Private Sub TrackBar5_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar5.Scroll

        If (AllEvntEnb = True) Then
            NumericUpDown5.Value = TrackBar5.Value / 2
        End If
    End Sub

    ''' <summary>
    ''' Same factor-10 pairing as NumericUpDown4 and TrackBar4, e.g. 1.2 pairs with 12.
    ''' </summary>
    Private Sub NumericUpDown2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown2.ValueChanged

        If (AllEvntEnb = True) Then
            TrackBar2.Value = CInt(NumericUpDown2.Value * 10)
        End If
    End Sub

    Private Sub TrackBar2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar2.Scroll

        If (AllEvntEnb = True) Then
            NumericUpDown2.Value = TrackBar2.Value / 10
        End If
    End Sub

#End Region

End Class
End Namespace
