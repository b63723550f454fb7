' Moves the device's language tables between the device, a .lang file and this form, and also
' handles a few configuration controls. Reading selects each of eight device pages in turn and
' copies the holding-register words into a 2048-word slot of LngReadBufTmp, which WriteLngToFile
' then saves. Uploading loads a file into LngWriteBufTmp, and WriteLngToDevice sends it page by
' page, confirming each page through a status bit. The menu handlers either run these at once or,
' while scanning over a live connection, only set RequestType, RequestPending and FastRqstRspns.
' Each long operation saves the Enabled state of its buttons and menu items, disables them, and
' restores them afterwards.
Imports System.IO
Imports System.Threading

Namespace D9001D
Partial Public Class MainFrm_D501
  Inherits System.Windows.Forms.Form

  Private Sub LanguageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LanguageToolStripMenuItem.Click
    'This procedure start a form which can choose the language the will be viewed in
    Dim Langfrm As New LanguageForm
    ' ShowDialog blocks until LanguageForm closes, and its dialog result is not checked.
    Langfrm.ShowDialog()

  End Sub

  '==========================================================================
  ''' <summary>
  ''' Write Lng to file
  ''' </summary>
  Private Sub WriteLngToFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WriteLngToFileToolStripMenuItem.Click
    '---
    If ScanModeActive And MBVariable.ConnectStatus Then
      ' While scanning over a live connection the save is not done here: the handler only marks a
      ' WriteTmpLngToFile request as pending, with fast request/response set, for whatever serves
      ' RequestPending.
      RequestType = RequestState.WriteTmpLngToFile
      RequestPending = True
      MBVariable.FastRqstRspns = True
    Else
      ' Outside scan mode, or when disconnected, the buffer is saved at once; no device traffic is
      ' involved because it writes LngReadBufTmp as it stands.
      WriteLngToFile()
    End If
  End Sub

  '==========================================================================
  ''' <summary>
  ''' Read Lng from device
  ''' </summary>
  ''' <param name="sender"></param>
  ''' <param name="e"></param>
  ''' <remarks></remarks>
  Private Sub ReadLanguageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReadLanguageToolStripMenuItem.Click
    '---
    If MBVariable.AllEvntEnb Then
      ' Reading is never done directly: with AllEvntEnb set the click only raises a RdTempLng
      ' request, and with it clear the click does nothing.
      RequestType = RequestState.RdTempLng
      RequestPending = True
      MBVariable.FastRqstRspns = True
    End If
  End Sub

  '==========================================================================
  ''' <summary>
  ''' Read Lng from device tmp buffer
  ''' </summary>
  ''' <remarks></remarks>
  Private Sub LngReadFromDevice()
    ' Thin wrapper; the whole read happens in GetAllLanguage.
    GetAllLanguage()
  End Sub

  '==========================================================================
  ''' <summary>
  ''' Read language from Device
  ''' </summary>
  ''' <remarks></remarks>
  Private Sub GetAllLanguage()
    ' Stops at the first failed page select or block read, so earlier pages are already in
    ' LngReadBufTmp while later slots keep their old contents.
    Try

      Dim rdRslt As Byte = 0
      Dim langPage As Byte = 0
      Dim j As Integer = 0

      SetPrgrssBrVal(True, 64, 32, 17, 0)
      TlStrp_ReadState.Text = "Language Read Started"

      'Store language(s)
      For langPage = 0 To 7 'Нумерация языков 0..7 максимального количества 8, т.е. 8*2..1024 *4КВ = 32КВ
        ' The page has to be selected before the block read; SelectLngPage gives 1 on success and
        ' anything else counts as failure.
        rdRslt = SelectLngPage(langPage)
        ' Pauses after the page select before the block is read.
        Delay100ms(2)
        '---
        If rdRslt = 1 Then
          ' Reads the block at register 3072; the words received land in MBRdRegBuf, with their
          ' count in MBRdRegBufIx.
          MBVariable.SetMBVars(3072, 64, 32)
          rdRslt = MBVariable.Glb_ReadHoldingRegister
          If rdRslt = 1 Then
            For j = 0 To MBVariable.MBRdRegBufIx - 1
              ' Page p fills LngReadBufTmp from p*2048: for example, page 3 starts at 6144, so the
              ' eight pages together span words 0..16383.
              LngReadBufTmp(langPage * 2048 + j) = MBVariable.MBRdRegBuf(j)
            Next
          Else
            ' On a failed read the event-read button is re-enabled and the progress bar reset
            ' before returning.
            Btn_Scd_Evnt_Read.Enabled = True
            SetPrgrssBrVal(False, 64, 32, 1, 0)
            TlStrp_ReadState.Text = "Language Read Fail"
            Return
          End If
          '---
        Else
          Btn_Scd_Evnt_Read.Enabled = True
          SetPrgrssBrVal(False, 64, 32, 1, 0)
          TlStrp_ReadState.Text = "Language Read Fail"
          Return
        End If
      Next

      SetPrgrssBrVal(False, 64, 32, 1, 0)
      TlStrp_ReadState.Text = "Language Read Finished"
      ' The short sleep and DoEvents let the finished status text repaint before returning.
      Thread.Sleep(20)
      Application.DoEvents()

    Catch ex As Exception
      If False Then MsgBox("GetAllLanguage() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
      ' An exception only resets the progress bar; the status text keeps whatever it last showed.
      SetPrgrssBrVal(False, 64, 32, 1, 0)
    End Try

  End Sub

  '==========================================================================
  ''' <summary>
  ''' Write language to file
  ''' </summary>
  ''' <remarks></remarks>
  Private Sub WriteLngToFile()
    '---
    Try
      '---
      MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
      ' Each button and menu item touched here is disabled for the dialog and later set back to
      ' its saved state, not simply re-enabled.
      BtMdTlStrpMnItm.Enabled = False

      Dim wrToDevBtnEn As Boolean = Btn_WrToDev.Enabled
      Btn_WrToDev.Enabled = False
      Dim rdFromDevBtnEn As Boolean = Btn_RdFrmDev.Enabled
      Btn_RdFrmDev.Enabled = False
      Dim wrToFileBtnEn As Boolean = Btn_WrToFile.Enabled
      Btn_WrToFile.Enabled = False
      Dim rdFromFileBtnEn As Boolean = Btn_RdFrmFile.Enabled
      Btn_RdFrmFile.Enabled = False

      Dim wrScdEvntBtnEn As Boolean = Btn_Scd_Evnt_Read.Enabled
      Btn_Scd_Evnt_Read.Enabled = False
      Dim rdScdEvntBtnEn As Boolean = Btn_Scd_Evnt_Write.Enabled
      Btn_Scd_Evnt_Write.Enabled = False

      Dim sfd As New SaveFileDialog

      With sfd
        '=======================
        .Title = "Language Save To File"
        .AddExtension = True
        .Filter = "Parameters File (*.lang)|*.lang"
        .FilterIndex = 1 '
        .RestoreDirectory = True 'Restores the current directory to its original value
        .InitialDirectory = LangFilePathStr
        '
        FileSaveTime = Now
        ' Default name: for example, PrmTypInfo(0)=4660 and slave address 7 give
        ' Language2_1234_ID007_ followed by the save time as ddMMyy_HHmmss.
        sfd.FileName = "Language2_" + MBVariable.PrmTypInfo(0).ToString("X4") + "_ID" + String.Format("{0:000}", MBVariable.MBSlvAddrVar) + "_" + String.Format("{0:ddMMyy}_{1:HHmmss}", FileSaveTime, FileSaveTime) + ""
        '
        If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
          ' Saves LngReadBufTmp, the buffer GetAllLanguage fills, so the file holds the last data
          ' read from the device.
          Dim retVal As Boolean = LanguagesSaveToLang(.FileName, LngReadBufTmp)
          If retVal Then MsgBox(MainControlModule.languageDict("WriteOK"), MsgBoxStyle.Information, "Language Save To File")
          ' The chosen folder is remembered for the next dialog and in the CnfgPrmPath setting,
          ' whether or not the save succeeded.
          Dim pathSet = New FileInfo(.FileName)
          LangFilePathStr = pathSet.DirectoryName
          My.Settings.CnfgPrmPath = LangFilePathStr
        End If
        '
      End With

      sfd = Nothing

      ' Called whether or not a file was saved, before the saved enable states are restored.
      SetWrRegBufChckSum(False)

      Btn_WrToDev.Enabled = wrToDevBtnEn
      Btn_RdFrmDev.Enabled = rdFromDevBtnEn
      Btn_RdFrmFile.Enabled = rdFromFileBtnEn
      Btn_WrToFile.Enabled = wrToFileBtnEn

      Btn_Scd_Evnt_Read.Enabled = wrScdEvntBtnEn
      Btn_Scd_Evnt_Write.Enabled = rdScdEvntBtnEn

      BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts
      '---
    Catch ex As Exception
      If False Then MsgBox("WriteLngToFile() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
    End Try
  End Sub

  '==========================================================================
  ''' <summary>
  ''' Select language page to read or write, 0 defines
  ''' </summary>
  ''' <returns>0-fail, 1-success</returns>
  ''' <remarks></remarks>
  Function SelectLngPage(ByVal PageNum As Byte) As Byte

    ' PageNum is written to the single register at 8218, and the result of Glb_WriteSingleRegister
    ' is passed straight back.
    Try
      Dim rtnVal As Byte = 0

      'Select page
      MBVariable.SetMBVars(8218, 1, 1)
      MBVariable.MBRegisterDataVar = PageNum
      rtnVal = MBVariable.Glb_WriteSingleRegister

      Return rtnVal

    Catch ex As Exception
      If False Then MessageBox.Show("SelectLngPage() : ---> " + ex.Message, "Rainbow Plus", MessageBoxButtons.OK, MessageBoxIcon.Information)
      ' An exception reports 0, the same as a failed write.
      Return 0
    End Try

  End Function

  '==========================================================================
  ''' <summary>
  ''' Upload language to device menu item
  ''' </summary>
  ''' <param name="sender"></param>
  ''' <param name="e"></param>
  ''' <remarks></remarks>
  Private Sub UploadLanguageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UploadLanguageToolStripMenuItem.Click
    '---
    If ScanModeActive And MBVariable.ConnectStatus Then
      ' As with saving, during a connected scan the upload is only queued as a WrTempLng request.
      RequestType = RequestState.WrTempLng
      RequestPending = True
      MBVariable.FastRqstRspns = True
    Else
      ' Otherwise the file is read and, only if it is valid, written to the device right away.
      UploadLanguage()
    End If
  End Sub

  '==========================================================================
  ''' <summary>
  ''' Uload language from file
  ''' </summary>
  ''' <remarks></remarks>
  Private Sub UploadLanguage()
    '---
    Dim RdFrmFileOK As Boolean = False
    ' ReadLngFromFile returns its argument unchanged unless a file loads and passes its checks, so
    ' False here means the dialog was cancelled or the file was rejected.
    RdFrmFileOK = ReadLngFromFile(RdFrmFileOK)
    '---
    If RdFrmFileOK Then WriteLngToDevice()
    '---
  End Sub

  '==========================================================================
  ''' <summary>
  ''' Read language from file
  ''' </summary>
  ''' <param name="rdFromFileOK"></param>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Private Function ReadLngFromFile(ByVal rdFromFileOK As Boolean) As Boolean

    ' Unlike the other controls, the read-from-file button is set back to True at the end rather
    ' than restored to its earlier state.
    Btn_RdFrmFile.Enabled = False
    '---
    MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
    BtMdTlStrpMnItm.Enabled = False
    Dim rdFromDevBtnEn As Boolean = Btn_RdFrmDev.Enabled
    Btn_RdFrmDev.Enabled = False
    Dim wrToDevBtnEn As Boolean = Btn_WrToDev.Enabled
    Btn_WrToDev.Enabled = False
    Dim wrToFileBtnEn As Boolean = Btn_WrToFile.Enabled
    Btn_WrToFile.Enabled = False
    Dim wrScdEvntBtnEn As Boolean = Btn_Scd_Evnt_Read.Enabled
    Btn_Scd_Evnt_Read.Enabled = False
    Dim rdScdEvntBtnEn As Boolean = Btn_Scd_Evnt_Write.Enabled
    Btn_Scd_Evnt_Write.Enabled = False

    Try
      Dim ofp As New OpenFileDialog

      With ofp
        '=======================
        .Title = MainControlModule.languageDict("ParametersLoadFromFile")
        .Filter = "Language File (*.lang)|*.lang"
        .AddExtension = True
        .FilterIndex = 1
        .RestoreDirectory = True 'Restores the current directory to its original value
        .InitialDirectory = LangFilePathStr

        '
        FileSaveTime = Now
        '
        If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
          ' Loads into LngWriteBufTmp, the buffer WriteLngToDevice sends; the file's header also
          ' overwrites PrmTypInfo.
          Dim retVal As Boolean = LanguagesLoadToLang(.FileName, LngWriteBufTmp)
          If retVal Then
            TlStrp_ReadState.Text = MainControlModule.languageDict("LngReadFromFileOK")
            rdFromFileOK = True
          End If
          ' The folder is remembered even when the file is rejected.
          Dim pathSet = New FileInfo(.FileName)
          LangFilePathStr = pathSet.DirectoryName
          My.Settings.CnfgPrmPath = LangFilePathStr
        End If
        '
      End With

      ofp = Nothing

    Catch ex As Exception
      If False Then MessageBox.Show("ReadLngFromFile() --> " & vbCrLf & ex.Message, "Rainbow Plus", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try

    Btn_RdFrmFile.Enabled = True

    Btn_RdFrmDev.Enabled = rdFromDevBtnEn
    Btn_WrToDev.Enabled = wrToDevBtnEn
    Btn_WrToFile.Enabled = wrToFileBtnEn
    Btn_Scd_Evnt_Read.Enabled = wrScdEvntBtnEn
    Btn_Scd_Evnt_Write.Enabled = rdScdEvntBtnEn

    BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts

    ' True only when a file was chosen and LanguagesLoadToLang accepted it; otherwise the value
    ' passed in.
    Return rdFromFileOK

  End Function

  '==========================================================================
  ''' <summary>
  ''' Load language to device
  ''' </summary>
  ''' <remarks></remarks>
  Private Sub WriteLngToDevice()

    ' Locks the whole form during the upload and restores it afterwards; each page is sent as a
    ' register block, then committed with a command, then confirmed by a status bit.
    MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
    BtMdTlStrpMnItm.Enabled = False

    Dim wrToDevBtnEn As Boolean = Btn_WrToDev.Enabled
    Btn_WrToDev.Enabled = False
    Dim rdFromDevBtnEn As Boolean = Btn_RdFrmDev.Enabled
    Btn_RdFrmDev.Enabled = False
    Dim wrToFileBtnEn As Boolean = Btn_WrToFile.Enabled
    Btn_WrToFile.Enabled = False
    Dim rdFromFileBtnEn As Boolean = Btn_RdFrmFile.Enabled
    Btn_RdFrmFile.Enabled = False

    Dim wrScdEvntBtnEn As Boolean = Btn_Scd_Evnt_Read.Enabled
    Btn_Scd_Evnt_Read.Enabled = False
    Dim rdScdEvntBtnEn As Boolean = Btn_Scd_Evnt_Write.Enabled
    Btn_Scd_Evnt_Write.Enabled = False

    ' Tabs and top menus are disabled as well, so the form stays locked for the whole page loop.
    TbCntrl1_Main.Enabled = False
    TbCntrl_AllViewScd.Enabled = False
    FileToolStripMenuItem.Enabled = False
    ToolsToolStripMenuItem.Enabled = False
    LanguageToolStripMenuItem.Enabled = False
    HelpToolStripMenuItem.Enabled = False

    ReadLanguageToolStripMenuItem.Enabled = False
    WriteLngToFileToolStripMenuItem.Enabled = False

    AllConfgTbPgEnbDis(False)

    Dim rsltVal As Integer = 0

    Try

      ' Without a connection nothing is sent and only the status label changes.
      If MBVariable.ConnectStatus Then
        '
        Dim trialIdx As Integer = 0
        Dim eventPage As Integer = 0
        Dim loopIdx As Integer = 0
        Dim rslt As Byte = 0

        SetPrgrssBrVal(True, 64, 32, 17, 1)
        'Write language to preallocated sectors
        While eventPage < 8
          ' Copies page eventPage into MBWrRegBuf from words 2048*eventPage to
          ' 2048*eventPage+2047; for example, page 2 takes 4096..6143. A retry copies the same
          ' page again.
          For loopIdx = 0 To 2047
            MBVariable.MBWrRegBuf(loopIdx) = LngWriteBufTmp(loopIdx + 2048 * eventPage)
          Next
          Application.DoEvents()
          'Write start
          MBVariable.SetMBVars(3072, 64, 32)
          TlStrp_ReadState.Text = MainControlModule.languageDict("Processing") + "..."
          rslt = MBVariable.Glb_WriteMultiRegister
          If rslt >= 0 Then
            ' 0, 2, 3 and 255 stop the upload and leave the remaining pages unwritten. Only 1 moves
            ' the loop forward.
            Select Case rslt
              Case 0
                MessageBox.Show(MainControlModule.languageDict("LngEditorMsg2"), "Rainbow Plus", MessageBoxButtons.OK)
                Exit While
              Case 1
                '
                MBVariable.MBRegisterDataVar = 4 + eventPage
                MBVariable.SetMBVars(8198, 1, 1)
                If MBVariable.Glb_WriteSingleRegister = 1 Then
                  TlStrp_ReadState.Text = MainControlModule.languageDict("LngEditorMsg3") + " : " + eventPage.ToString
                  ' Waits about MaxEventNum milliseconds, keeping the UI responsive, before
                  ' polling the status.
                  GUI_Wait(MaxEventNum)
                  If CheckIAP_Status(eventPage + 4) Then 'Считывание глобального регистра готовности
                    TlStrp_ReadState.Text = MainControlModule.languageDict("LngEditorMsg4") + " : " + " " + eventPage.ToString
                    ' The loop advances only here; a failed command or status check sends the same
                    ' page again.
                    eventPage += 1
                    ' eventPage reaches 8 only after page 7 is confirmed, which also ends the
                    ' While condition.
                    If eventPage = 8 Then 'When eventPage reaches the last page the last write has been executed
                      TlStrp_ReadState.Text = MainControlModule.languageDict("LngWrToDevOK")
                    End If
                  Else
                    ' trialIdx is never reset between pages. The sixth failed write or status check in the
                    ' whole upload ends it, and that check need not be on the same page as the
                    ' others.
                    trialIdx += 1
                    If trialIdx > 5 Then
                      TlStrp_ReadState.Text = MainControlModule.languageDict("LngEditorMsg5") + " " + trialIdx.ToString + " " + MainControlModule.languageDict("LngEditorMsg6")
                      Exit While
                    End If
                  End If
                Else
                  trialIdx += 1
                  If trialIdx > 5 Then
                    TlStrp_ReadState.Text = MainControlModule.languageDict("LngEditorMsg5") + " " + trialIdx.ToString + " " + MainControlModule.languageDict("LngEditorMsg6")
                    Exit While
                  End If
                End If
              Case 2
                TlStrp_ReadState.Text = MainControlModule.languageDict("LngEditorMsg7")
                ' The message adds the text looked up from MBErrCode for the current function
                ' error code.
                MessageBox.Show(MainControlModule.languageDict("LngEditorMsg7") + " : " + MBVariable.MBErrCode(MBVariable.MBHandFunction.MBFuncErrCode), "Rainbow Plus", MessageBoxButtons.OK)
                Exit While
              Case 3
                TlStrp_ReadState.Text = MainControlModule.languageDict("LngEditorMsg8")
                MessageBox.Show(MainControlModule.languageDict("LngEditorMsg8"), "Rainbow Plus", MessageBoxButtons.OK)
                Exit While
              Case 255
                TlStrp_ReadState.Text = MainControlModule.languageDict("LngEditorMsg9")
                MessageBox.Show(MainControlModule.languageDict("LngEditorMsg9"), "Rainbow Plus", MessageBoxButtons.OK)
                Exit While
              Case Else
                ' Other result codes are treated like a failed status check, re-sending the same
                ' page.
                trialIdx += 1
                If trialIdx > 5 Then
                  TlStrp_ReadState.Text = MainControlModule.languageDict("LngEditorMsg5") + " " + trialIdx.ToString + " " + MainControlModule.languageDict("LngEditorMsg6")
                  Exit While
                End If
            End Select
          End If
        End While
        ' The progress bar is reset on every exit from the loop, whether it finished or stopped
        ' early.
        SetPrgrssBrVal(False, 64, 32, 1, 0)
        ''
      Else
        TlStrpLbl1_DataSts.Text = MainControlModule.languageDict("Pleasechecktheconnection!")
      End If

    Catch ex As Exception
      ' On an exception the configuration tab pages are re-enabled here and again below, and the
      ' upload stops at its current page.
      AllConfgTbPgEnbDis(True)
      If False Then MsgBox("WriteLngToDevice() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
      SetPrgrssBrVal(False, 64, 32, 1, 0)
    End Try

    ' Menus and tabs are set to True unconditionally, while the buttons get back their saved
    ' states.
    FileToolStripMenuItem.Enabled = True
    ToolsToolStripMenuItem.Enabled = True
    LanguageToolStripMenuItem.Enabled = True
    HelpToolStripMenuItem.Enabled = True

    ReadLanguageToolStripMenuItem.Enabled = True
    WriteLngToFileToolStripMenuItem.Enabled = True

    TbCntrl1_Main.Enabled = True
    AllConfgTbPgEnbDis(True)

    TbCntrl_AllViewScd.Enabled = True

    Btn_WrToDev.Enabled = wrToDevBtnEn
    Btn_RdFrmDev.Enabled = rdFromDevBtnEn
    Btn_WrToFile.Enabled = wrToFileBtnEn
    Btn_RdFrmFile.Enabled = rdFromFileBtnEn

    Btn_Scd_Evnt_Read.Enabled = wrScdEvntBtnEn
    Btn_Scd_Evnt_Write.Enabled = rdScdEvntBtnEn

    BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts

  End Sub

  '==========================================================================
  Private Sub GUI_Wait(ByVal ms As Integer)
    ' Sleeps 1 ms ms times with DoEvents in between, so the wait lasts at least ms milliseconds
    ' and is usually longer, because Sleep(1) depends on the system timer.
    For n As Integer = 0 To ms - 1
      Thread.Sleep(1)
      Application.DoEvents()
    Next
  End Sub

  '==========================================================================
  Private Function CheckIAP_Status(ByVal Sector As Integer) As Boolean

    Dim iap_status As UInt16
    Dim flashSect As UInt16 = 1
    Dim rdRslt As Byte = 0

    ' Reads one register at 10613 and treats bit (Sector And 15) as busy: for example, Sector 6
    ' tests mask 64, so status &H0040 returns False and &H0000 returns True.
    MBVariable.SetMBVars(10613, 1, 1)
    rdRslt = MBVariable.Glb_ReadHoldingRegister
    '
    If rdRslt = 1 Then
      iap_status = MBVariable.MBRdRegBuf(0)
      '
      If ((flashSect << (Sector And 15)) And (iap_status)) > 0 Then
        Return (False)
      Else
        Return (True)
      End If
      '
    Else
      ' A failed read counts as not ready, which the caller handles as a retry.
      Return (False)
    End If

  End Function

  '==========================================================================
  ''' <summary>
  ''' 保存到檔案中
  ''' </summary>
  ''' <param name="filename">檔案名</param>
  ''' <returns>成功與否</returns>
  ''' <remarks></remarks>
  Public Function LanguagesSaveToLang(ByVal filename As String, ByRef DataBuf() As UInt16) As Boolean

    Try
      ' Layout, little-endian through BinaryWriter: three UInt16 PrmTypInfo words, 16384 UInt16
      ' data words, then a UInt32 sum of all 16387 words, 32778 bytes in all. FileMode.Create
      ' replaces any existing file.
      Dim strm As FileStream = New FileStream(filename, FileMode.Create, FileAccess.Write)
      Dim w As BinaryWriter = New BinaryWriter(strm)
      ' An Integer cannot overflow here, since 16387 words of at most 65535 sum to at most
      ' 1,073,922,045.
      Dim sum As Integer = 0

      For i As Integer = 0 To 2
        sum += MBVariable.PrmTypInfo(i)
        w.Write(MBVariable.PrmTypInfo(i))
      Next

      ' 65536 \ 4 = 16384 words, the eight 2048-word pages, so DataBuf must hold at least that
      ' many.
      For i As Integer = 0 To 65536 \ 4 - 1
        sum += DataBuf(i)
        w.Write(DataBuf(i))
      Next

      ' The sum is non-negative and fits in 32 bits, so the conversion keeps its value;
      ' LanguagesLoadToLang checks against the same figure.
      w.Write(Convert.ToUInt32(sum And &HFFFFFFFF)) '將檢驗和作為檔案結尾
      w.Close()
      strm.Close()

    Catch exc As Exception
      ' Any I/O error is shown to the user and reported as False.
      MsgBox(exc.Message, MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
      Return False
    End Try

    '---
    Return True

  End Function

  '==========================================================================
  ''' <summary>
  ''' 從檔案讀入
  ''' </summary>
  ''' <param name="filename">檔案名</param>
  ''' <returns>成功與否</returns>
  ''' <remarks></remarks>
  Public Function LanguagesLoadToLang(ByVal filename As String, ByRef DataBuf() As UInt16) As Boolean

    Dim rslt As Boolean = False

    Try
      Using istrm As New FileStream(filename, FileMode.Open, FileAccess.Read)
      Using r As New BinaryReader(istrm)
      Dim sum As Integer = 0
      Dim v As UInt16 = 0
      Dim x As Integer = 0

      ' 2*16384 + 6 + 4 = 32778 bytes for header, data and checksum, exactly what
      ' LanguagesSaveToLang writes; any other size is rejected before reading.
      If (istrm.Length = 2 * (65536 \ 4) + 6 + 4) Then 'if file size is equal to 32778 then...

        For i As Integer = 0 To 2
          v = r.ReadUInt16
          sum += v
          ' PrmTypInfo is updated as the header is read, before the checksum is known; a mismatch
          ' clears it afterwards.
          MBVariable.PrmTypInfo(i) = v
        Next

        ' DataBuf is filled in place, so on a checksum mismatch it already holds the file's words.
        For i As Integer = 0 To 65536 \ 4 - 1
          v = r.ReadUInt16
          sum += v

          '---
          DataBuf(i) = v
          '---
        Next

        ' The trailing UInt32 must equal the same running sum over all 16387 words that the save
        ' computed.
        If (r.ReadUInt32 = Convert.ToUInt32(sum And &HFFFFFFFF)) Then  '檔案尾是檢驗和
          rslt = True
        Else
          rslt = False
          Array.Clear(MBVariable.PrmTypInfo, 0, MBVariable.PrmTypInfo.Length)
          MsgBox(MainControlModule.languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
        End If
      Else
        rslt = False
        Array.Clear(MBVariable.PrmTypInfo, 0, MBVariable.PrmTypInfo.Length)
        MsgBox(MainControlModule.languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
      End If

      r.Close()
      istrm.Close()
      End Using
      End Using

    Catch exc As Exception
      MsgBox(exc.Message, MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
      ' On any exception PrmTypInfo is cleared, as for a bad size or checksum.
      Array.Clear(MBVariable.PrmTypInfo, 0, MBVariable.PrmTypInfo.Length)
      Return False
    End Try

    '---
    Return rslt

  End Function

  '==========================================================================
  ''' <summary>
  ''' Find selected analog input type
  ''' </summary>
  ''' <param name="index">combo box index</param>
  ''' <returns>0-temperature, 1-analog, 2-pressure</returns>
  ''' <remarks></remarks>
  Function FindSelectAnalogInputType(ByVal index As Integer) As Integer

    ' Indexes not listed, such as 0 or 16, return -1; for example, index 13 gives 0 and index 9
    ' gives 1.
    Dim analogType As Integer = -1

    Try
      Select Case index
        Case 1, 2, 13
          analogType = 0
        Case 3, 4, 7, 8, 9, 10, 11, 12, 14
          analogType = 1
        Case 5, 6, 15
          analogType = 2
      End Select
    Catch ex As Exception
      If False Then MessageBox.Show("MainFrm_D500/FindSelectAnalogInputType() -->" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try

    Return analogType

  End Function

  '==========================================================================
  ''' <summary>
  ''' Change unit level function picture
  ''' </summary>
  ''' <param name="sender"></param>
  ''' <param name="e"></param>
  ''' <remarks></remarks>
  Private Sub CmbBx_Cnfg_UntFnctntly_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Cnfg_UntFnctntly.SelectedIndexChanged
    '---
    Try
      ' Passes the form's DeviceType along with the newly selected index.
      ChangeUnitFunctPicture(DeviceType, CmbBx_Cnfg_UntFnctntly.SelectedIndex)
    Catch ex As Exception
      If False Then MessageBox.Show(ex.Message + vbCrLf + "MainFrm_D500/CmbBx_Cnfg_UntFnctntly_SelectedIndexChanged()", MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
  End Sub
  '==========================================================================
  ''' <summary>
  ''' Change unit level function picture
  ''' </summary>
  ''' <param name="devType">Device type, 1- multiplus, 2-easyplus</param>
  ''' <param name="slctIndex">Device general function</param>
  ''' <remarks></remarks>
  Private Sub ChangeUnitFunctPicture(ByVal devType As Integer, ByVal slctIndex As Integer)
    '---
    Try
      '
      If devType = 1 Then
        ' Type 1 has pictures for indexes 0..4 and clears the picture at 5; type 2 has 0..2 and
        ' clears it at 3. Other indexes or device types leave the current picture unchanged.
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
      '
    Catch ex As Exception
      If False Then MessageBox.Show(ex.Message + vbCrLf + "MainFrm_D500/ChangeUnitFunctPicture()", MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
  End Sub

  '==========================================================================
  ''' <summary>
  ''' Compare sender and return XML defined sender
  ''' </summary>
  ''' <param name="listXMLSender">sndOfTbl index list from XML file</param>
  ''' <param name="numOfSender">number of sender</param>
  ''' <param name="sndOfTbl">Senders table</param>
  ''' <param name="idxOfSender">index of sender</param>
  ''' <param name="slctCmbBxSndTypIdx">From combo box</param>
  ''' <param name="dictXMLSenderType">Sender type category from XML</param>
  ''' <param name="dictXMLSenderText">Sender text category from XML</param>
  ''' <returns>Sender name text</returns>
  ''' <remarks>Has two loop which increasing time for comparison</remarks>
  Private Function CompareSender(ByVal listXMLSender As List(Of Dictionary(Of Integer, Integer)), _
                                                 ByVal numOfSender As Integer, ByVal sndOfTbl(,,) As Int16, _
                                                 ByVal idxOfSender As Integer, ByVal slctCmbBxSndTypIdx As Integer, _
                                                 ByVal dictXMLSenderType As Dictionary(Of Integer, Integer), _
                                                 ByVal dictXMLSenderText As Dictionary(Of Integer, String)) As String
    '
    Dim nameOfSender As String = "---"

    Try
      ' An entry matches only if it has numOfSender pairs and, in enumeration order, its k-th key
      ' and value equal sndOfTbl(idxOfSender, k, 0) and sndOfTbl(idxOfSender, k, 1).
      For i As Integer = 0 To listXMLSender.Count - 1
        '
        If listXMLSender.Item(i).Count = numOfSender Then
          '
          Dim count As Integer = 0
          For Each kvp As KeyValuePair(Of Integer, Integer) In listXMLSender.Item(i)
            ' The first mismatching pair abandons this entry.
            If kvp.Key <> sndOfTbl(idxOfSender, count, 0) Or kvp.Value <> sndOfTbl(idxOfSender, count, 1) Then Exit For
            count += 1
            '
            If count = numOfSender Then
              '
              Dim slctCategory As Integer = FindSelectAnalogInputType(slctCmbBxSndTypIdx)
              ' The category of the selected combo index must also equal dictXMLSenderType keyed
              ' by the list position i; dictXMLSenderText uses the same key.
              If slctCategory = dictXMLSenderType.Item(i) Then
                '
                nameOfSender = dictXMLSenderText.Item(i)
                ' Exit For leaves only the pair loop; the outer loop keeps going, so a later
                ' matching entry overwrites the name.
                Exit For
                '
              End If
            End If
          Next
          '
        End If
        '
      Next
      '
    Catch ex As Exception
      If False Then MessageBox.Show(ex.Message + vbCrLf + "MainFrm_D500/CompareSender()-->", MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
      ' Any exception, such as a missing dictionary key, yields "---".
      nameOfSender = "---"
    End Try

    '
    Return nameOfSender

  End Function

  '==========================================================================
  '§2.9 Frequency resolution NumericUpDown4
  Private Sub NumericUpDown4_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown4.ValueChanged

    ' The track bar works in tenths: 2.5 in the box sets the bar to 25, and 25 on the bar shows
    ' 2.5. AllEvntEnb gates both directions.
    If MBVariable.AllEvntEnb Then TrackBar4.Value = NumericUpDown4.Value * 10

  End Sub

  Private Sub TrackBar4_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar4.Scroll

    If MBVariable.AllEvntEnb Then NumericUpDown4.Value = TrackBar4.Value / 10

  End Sub
  '§2.10 Treshold limit NumericUpDown5
  Private Sub NumericUpDown5_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown5.ValueChanged

    ' Here the scale is halves: 3.5 sets the bar to 7, and 7 on the bar shows 3.5.
    If MBVariable.AllEvntEnb Then TrackBar5.Value = NumericUpDown5.Value * 2

  End Sub

  Private Sub TrackBar5_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar5.Scroll

    If MBVariable.AllEvntEnb Then NumericUpDown5.Value = TrackBar5.Value / 2

  End Sub
  '§2.11 Feed-forward flow cutoff NumericUpDown2
  Private Sub NumericUpDown2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown2.ValueChanged

    ' Same tenths scale as NumericUpDown4 and TrackBar4.
    If MBVariable.AllEvntEnb Then TrackBar2.Value = NumericUpDown2.Value * 10

  End Sub

  Private Sub TrackBar2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar2.Scroll

    If MBVariable.AllEvntEnb Then NumericUpDown2.Value = TrackBar2.Value / 10

  End Sub

  ''' <summary>
  ''' Groups seven integer settings for one input.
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
  ''' Groups nine integer settings for one sender type, including its low and high alarm and warning
  ''' levels.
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
