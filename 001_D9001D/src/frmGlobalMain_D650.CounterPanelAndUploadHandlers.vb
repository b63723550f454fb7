' Handles a control screen's counter-reset buttons, its on-screen panel keys, its clock-setting
' button, and the logo and language upload menu items. Most of these end in register writes
' through the shared MBVariable module. Each writer first sets MBVariable fields (register value,
' address, word and block counts, write buffer) and then calls Glb_WriteSingleRegister or
' Glb_WriteMultiRegister, so the fields must be set before the call. Counter resets confirm with
' OK/Cancel and write one bit value to &H2004 or &H2005. Panel keys go through PrepareSimButton to
' SendSimulateButton at &H2001, and the clock goes as seven words at &H1400. Language upload fills
' LngWriteBufTmp from a checksummed .lang file and calls WriteLngToDevice only after that
' succeeds.
Imports System.IO.MemoryMappedFiles
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.IO


Namespace D9001D
Partial Public Class frmGlobalMain_D650
    Inherits System.Windows.Forms.Form

#Region " Public / Private Variables "

#End Region

#Region " Private FUNCTIONS "


    ''' <summary>
    ''' Sets Enabled on one button found by name along a fixed path: a TabControl that is a direct
    ''' child of Pnl_Main, then a TabPage, then a GroupBox, then the button. If any name along the
    ''' path does not match, it silently does nothing. Controls nested any deeper than that path are
    ''' not searched.
    ''' </summary>
    Private Sub FindCompSetEnable(ByVal strComponentName As String, ByVal boolComponentEnable As Boolean,
                                  ByVal strTabCntrlName As String, ByVal strTabPageIndex As Integer,
                                  ByVal strGrpBxName As String)
        Try
            For Each ctrls As Control In Pnl_Main.Controls
                If TypeOf ctrls Is TabControl And ctrls.Name = strTabCntrlName Then
                    For Each theTabPage As Control In ctrls.Controls
                        ' The page is matched on its TabIndex property, not on its position in
                        ' TabPages, so the integer passed must equal that property's value.
                        If TypeOf theTabPage Is TabPage And theTabPage.TabIndex = strTabPageIndex Then
                            For Each InnerControls As Control In theTabPage.Controls
                                If TypeOf InnerControls Is GroupBox And InnerControls.Name = strGrpBxName Then
                                    For Each MyButtonCtrl As Control In InnerControls.Controls
                                        ' If several buttons in the group share the name, each of
                                        ' them is set, because the loop does not stop at the first
                                        ' match.
                                        If TypeOf MyButtonCtrl Is Button And
                                           MyButtonCtrl.Name = strComponentName Then
                                            MyButtonCtrl.Enabled = boolComponentEnable
                                        End If

                                    Next
                                End If
                            Next
                        End If

                    Next
                End If
            Next
        Catch ex As Exception
            ' Errors are shown only when EXCEPTION_MSG_PERMISSION is set; otherwise they are
            ' swallowed and the button keeps its state.
            If (MBVariable.EXCEPTION_MSG_PERMISSION) Then
                MessageBox.Show("frmGlobalMain_411/FindCompSetEnable() -->" & vbCrLf & ex.Message,
                            MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Like the other counter-reset handlers, it has no Handles clause, so it runs only if it is
    ''' attached with AddHandler. It writes only after the user presses OK.
    ''' </summary>
    Private Sub Btn_Counters_ServA_Reset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim ServAResetQuestionStr As String
        Dim ServAResetQuestion As Boolean

        ServAResetQuestionStr = "AHload Counter Reset"
        ' The prompt text is fixed English, while the caption comes from languageDict. Cancel or
        ' closing the box makes the comparison False, so nothing is sent.
        ServAResetQuestion = MsgBox(ServAResetQuestionStr, MsgBoxStyle.OkCancel + MsgBoxStyle.Question +
                                MsgBoxStyle.Critical, MainControlModule.languageDict("CounterReset") & "!") _
                        = MsgBoxResult.Ok

        If ServAResetQuestion Then
            Try
                Dim RetMBData As Byte = 0
                ' The value &H4 is a single bit. Handlers that share register &H2004 differ only
                ' in which bit they write, and here it is bit 2.
                MBVariable.MBRegisterDataVar = &H4S
                ' The value must be in MBRegisterDataVar before the write is called, because the
                ' write works from these shared fields rather than from its arguments.
                MBVariable.SetMBVars(&H2004S, 1, 1)
                RetMBData = MBVariable.Glb_WriteSingleRegister()
            Catch ex As Exception
                ' A failed write is reported only when EXCEPTION_MSG_PERMISSION allows it. The
                ' reset is never retried.
                If (MBVariable.EXCEPTION_MSG_PERMISSION) Then
                    MsgBox(" ResetDevCounters() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
                End If
            End Try
        End If
    End Sub

    Private Sub Btn_Counters_ServB_Reset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim ServBResetQuestionStr As String
        Dim ServBResetQuestion As Boolean

        ServBResetQuestionStr = "AHchg Counter Reset"
        ServBResetQuestion = MsgBox(ServBResetQuestionStr, MsgBoxStyle.OkCancel + MsgBoxStyle.Question +
                                MsgBoxStyle.Critical, MainControlModule.languageDict("CounterReset") & "!") _
                        = MsgBoxResult.Ok

        If ServBResetQuestion Then
            Try
                Dim RetMBData As Byte = 0
                ' Bit 0 of register &H2004. The all-services handler also writes &H1, but to
                ' &H2005, so the address is what tells the two apart.
                MBVariable.MBRegisterDataVar = &H1S
                MBVariable.SetMBVars(&H2004S, 1, 1)
                RetMBData = MBVariable.Glb_WriteSingleRegister()
            Catch ex As Exception
                If (MBVariable.EXCEPTION_MSG_PERMISSION) Then
                    MsgBox(" ResetDevCounters() : ---> " & ex.Message, MsgBoxStyle.Information,
                           MBVariable.MsgBxPrgTitleStr)
                End If
            End Try
        End If
    End Sub

    Private Sub Btn_Counters_ServC_Reset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim ServCResetQuestionStr As String
        Dim ServCResetQuestion As Boolean

        ServCResetQuestionStr = "AHdch Counter Reset"
        ServCResetQuestion = MsgBox(ServCResetQuestionStr, MsgBoxStyle.OkCancel + MsgBoxStyle.Question +
                                MsgBoxStyle.Critical, MainControlModule.languageDict("CounterReset") & "!") _
                        = MsgBoxResult.Ok

        If ServCResetQuestion Then
            Try
                Dim RetMBData As Byte = 0
                ' Bit 1 of register &H2004.
                MBVariable.MBRegisterDataVar = &H2S
                MBVariable.SetMBVars(&H2004S, 1, 1)
                RetMBData = MBVariable.Glb_WriteSingleRegister()
            Catch ex As Exception
                If (MBVariable.EXCEPTION_MSG_PERMISSION) Then
                    MsgBox(" ResetDevCounters() : ---> " & ex.Message, MsgBoxStyle.Information,
                           MBVariable.MsgBxPrgTitleStr)
                End If
            End Try
        End If
    End Sub


    Private Sub Btn_Counters_ServD_Reset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim ServDResetQuestionStr As String
        Dim ServDResetQuestion As Boolean

        ServDResetQuestionStr = "Service D Counter Reset"
        ServDResetQuestion = MsgBox(ServDResetQuestionStr, MsgBoxStyle.OkCancel + MsgBoxStyle.Question +
                                MsgBoxStyle.Critical, MainControlModule.languageDict("CounterReset") & "!") _
                        = MsgBoxResult.Ok

        If ServDResetQuestion Then
            Try
                Dim RetMBData As Byte = 0
                ' Bit 4 goes to register &H2005 here, not &H2004 as in the first three service
                ' handlers.
                MBVariable.MBRegisterDataVar = &H10S
                ' &H2005 is the address shared by the service D, service E and all-services
                ' resets.
                MBVariable.SetMBVars(&H2005S, 1, 1)
                RetMBData = MBVariable.Glb_WriteSingleRegister()
            Catch ex As Exception
                If (MBVariable.EXCEPTION_MSG_PERMISSION) Then
                    MsgBox(" ResetDevCounters() : ---> " & ex.Message, MsgBoxStyle.Information,
                           MBVariable.MsgBxPrgTitleStr)
                End If
            End Try
        End If
    End Sub

    Private Sub Btn_Counters_ServE_Reset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim ServEResetQuestionStr As String
        Dim ServEResetQuestion As Boolean

        ServEResetQuestionStr = "Service E Counter Reset"
        ServEResetQuestion = MsgBox(ServEResetQuestionStr, MsgBoxStyle.OkCancel + MsgBoxStyle.Question +
                                MsgBoxStyle.Critical, MainControlModule.languageDict("CounterReset") & "!") _
                        = MsgBoxResult.Ok

        If ServEResetQuestion Then
            Try
                Dim RetMBData As Byte = 0
                ' Bit 5 of register &H2005.
                MBVariable.MBRegisterDataVar = &H20S
                MBVariable.SetMBVars(&H2005S, 1, 1)
                RetMBData = MBVariable.Glb_WriteSingleRegister()
            Catch ex As Exception
                If (MBVariable.EXCEPTION_MSG_PERMISSION) Then
                    MsgBox(" ResetDevCounters() : ---> " & ex.Message, MsgBoxStyle.Information,
                           MBVariable.MsgBxPrgTitleStr)
                End If
            End Try
        End If
    End Sub


    Private Sub Btn_Counters_ServicesAll_Reset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim ServicesAllResetQuestionStr As String
        Dim ServicesAllResetQuestion As Boolean

        ServicesAllResetQuestionStr = "All Services Counter Reset"
        ServicesAllResetQuestion = MsgBox(ServicesAllResetQuestionStr, MsgBoxStyle.OkCancel + MsgBoxStyle.Question +
                                MsgBoxStyle.Critical, MainControlModule.languageDict("CounterReset") & "!") _
                        = MsgBoxResult.Ok

        If ServicesAllResetQuestion Then
            Try
                Dim RetMBData As Byte = 0
                ' Bit 0 of register &H2005.
                MBVariable.MBRegisterDataVar = &H1S
                MBVariable.SetMBVars(&H2005S, 1, 1)
                RetMBData = MBVariable.Glb_WriteSingleRegister()
            Catch ex As Exception
                If (MBVariable.EXCEPTION_MSG_PERMISSION) Then
                    MsgBox(" ResetDevCounters() : ---> " & ex.Message, MsgBoxStyle.Information,
                           MBVariable.MsgBxPrgTitleStr)
                End If
            End Try
        End If
    End Sub

    Private Sub Btn_Counters_RunHour_Reset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim RunHourResetQuestionStr As String
        Dim RunHourResetQuestion As Boolean

        RunHourResetQuestionStr = "DcLoadKwhCounter Counter Reset"
        RunHourResetQuestion = MsgBox(RunHourResetQuestionStr, MsgBoxStyle.OkCancel + MsgBoxStyle.Question +
                                MsgBoxStyle.Critical, MainControlModule.languageDict("CounterReset") & "!") _
                        = MsgBoxResult.Ok

        If RunHourResetQuestion Then
            Try
                Dim RetMBData As Byte = 0
                ' Bit 6 of register &H2004. The prompt text above names a different counter from
                ' this handler's name.
                MBVariable.MBRegisterDataVar = &H40S
                MBVariable.SetMBVars(&H2004S, 1, 1)
                RetMBData = MBVariable.Glb_WriteSingleRegister()
            Catch ex As Exception
                If (MBVariable.EXCEPTION_MSG_PERMISSION) Then
                    MsgBox(" ResetDevCounters() : ---> " & ex.Message, MsgBoxStyle.Information,
                           MBVariable.MsgBxPrgTitleStr)
                End If
            End Try
        End If
    End Sub

    Private Sub Btn_Counters_LoadHour_Reset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim MnsOffHourResetQuestionStr As String
        Dim MnsOffHourResetQuestion As Boolean

        MnsOffHourResetQuestionStr = "MnsOff Counter Reset"
        MnsOffHourResetQuestion = MsgBox(MnsOffHourResetQuestionStr, MsgBoxStyle.OkCancel + MsgBoxStyle.Question +
                                MsgBoxStyle.Critical, MainControlModule.languageDict("CounterReset") & "!") _
                        = MsgBoxResult.Ok

        If MnsOffHourResetQuestion Then
            Try
                Dim RetMBData As Byte = 0
                ' Bit 13 of register &H2004 (&H2000).
                MBVariable.MBRegisterDataVar = &H2000S
                MBVariable.SetMBVars(&H2004S, 1, 1)
                RetMBData = MBVariable.Glb_WriteSingleRegister()
            Catch ex As Exception
                If (MBVariable.EXCEPTION_MSG_PERMISSION) Then
                    MsgBox(" ResetDevCounters() : ---> " & ex.Message, MsgBoxStyle.Information,
                           MBVariable.MsgBxPrgTitleStr)
                End If
            End Try
        End If
    End Sub


    Private Sub Btn_Counters_MotorStarHour_Reset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim MnsOnHourResetQuestionStr As String
        Dim MnsOnHourResetQuestion As Boolean

        MnsOnHourResetQuestionStr = "MnsOn Hour Counter Reset"
        MnsOnHourResetQuestion = MsgBox(MnsOnHourResetQuestionStr, MsgBoxStyle.OkCancel + MsgBoxStyle.Question +
                                MsgBoxStyle.Critical, MainControlModule.languageDict("CounterReset") & "!") _
                        = MsgBoxResult.Ok

        If MnsOnHourResetQuestion Then
            Try
                Dim RetMBData As Byte = 0
                ' Bit 14 of register &H2004 (&H4000).
                MBVariable.MBRegisterDataVar = &H4000S
                MBVariable.SetMBVars(&H2004S, 1, 1)
                RetMBData = MBVariable.Glb_WriteSingleRegister()
            Catch ex As Exception
                If (MBVariable.EXCEPTION_MSG_PERMISSION) Then
                    MsgBox(" ResetDevCounters() : ---> " & ex.Message, MsgBoxStyle.Information,
                           MBVariable.MsgBxPrgTitleStr)
                End If
            End Try
        End If
    End Sub


    ''' <summary>
    ''' Zero means "no key" and is dropped. A non-zero key is recorded in MBVariable.SimButton
    ''' before it is sent. Any exception is swallowed silently.
    ''' </summary>
    Private Sub PrepareSimButton(ByVal ButIx As UShort)
        Try
            If ButIx > 0 Then
                MBVariable.SimButton = ButIx
                SendSimulateButton(MBVariable.SimButton)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Public, so other callers can send a key directly without the zero check in PrepareSimButton.
    ''' It sets the address field itself instead of calling SetMBVars.
    ''' </summary>
    Public Sub SendSimulateButton(ByVal ButIx As UShort)
        Try
            MBVariable.MBRegisterDataVar = ButIx
            ' Every panel key goes to the same register, &H2001. Only the value written tells the
            ' keys apart.
            MBVariable.MBDtAddrVar = &H2001S
            Dim RetMBData As Byte = MBVariable.Glb_WriteSingleRegister()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Btn_Pnl_Up_Click(sender As Object, e As EventArgs) Handles Btn_Pnl_Up.Click
        ' Up sends &H200 (bit 9). Left, down and right use &H100, &H400 and &H80, each a single
        ' bit.
        PrepareSimButton(&H200S)
    End Sub

    Private Sub Btn_Pnl_Up_MouseDown(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_Up.MouseDown
        Try
            ' Image index 1 is shown while the button is held, and index 0 is restored on MouseUp.
            ' Errors such as a missing image are ignored.
            Btn_Pnl_Up.BackgroundImage = MyBtnImg.UpBtnImg(1)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Btn_Pnl_Up_MouseUp(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_Up.MouseUp
        Try
            Btn_Pnl_Up.BackgroundImage = MyBtnImg.UpBtnImg(0)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Btn_Pnl_Left_Click(sender As Object, e As EventArgs) Handles Btn_Pnl_Left.Click
        PrepareSimButton(&H100S)
    End Sub

    Private Sub Btn_Pnl_Left_MouseDown(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_Left.MouseDown
        Try
            ' The left key uses the MenuMnsBtnImg pair, not a dedicated left-arrow image.
            Btn_Pnl_Left.BackgroundImage = MyBtnImg.MenuMnsBtnImg(1)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Btn_Pnl_Left_MouseUp(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_Left.MouseUp
        Try
            Btn_Pnl_Left.BackgroundImage = MyBtnImg.MenuMnsBtnImg(0)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Btn_Pnl_Down_Click(sender As Object, e As EventArgs) Handles Btn_Pnl_Down.Click
        PrepareSimButton(&H400S)
    End Sub

    Private Sub Btn_Pnl_Down_MouseDown(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_Down.MouseDown
        Try
            Btn_Pnl_Down.BackgroundImage = MyBtnImg.DownBtnImg(1)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Btn_Pnl_Down_MouseUp(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_Down.MouseUp
        Try
            Btn_Pnl_Down.BackgroundImage = MyBtnImg.DownBtnImg(0)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Btn_Pnl_Right_Click(sender As Object, e As EventArgs) Handles Btn_Pnl_Right.Click
        PrepareSimButton(&H80S)
    End Sub

    Private Sub Btn_Pnl_Right_MouseDown(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_Right.MouseDown
        Try
            ' The right key uses the MenuPlsBtnImg pair.
            Btn_Pnl_Right.BackgroundImage = MyBtnImg.MenuPlsBtnImg(1)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Btn_Pnl_Right_MouseUp(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_Right.MouseUp
        Try
            Btn_Pnl_Right.BackgroundImage = MyBtnImg.MenuPlsBtnImg(0)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Btn_Pnl_Run_Click(sender As Object, e As EventArgs)
        ' &H1010 has two bits set (&H1000 and &H10), so one write carries both. This handler has
        ' no Handles clause.
        PrepareSimButton(&H1010S)
    End Sub


    Private Sub Btn_Cnfg_Mdl_TimeAdj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                            Handles Btn_Cnfg_Mdl_TimeAdj.Click

        SetDeviceTime()

    End Sub

    ''' <summary>
    ''' Builds seven register words for the device clock, either from the PC clock or from the two
    ''' pickers. It then copies them to MBWrRegBuf and sends them in a single multi-register write
    ''' at &amp;H1400.
    ''' </summary>
    Private Sub SetDeviceTime()
        Try
            Dim IntLpCntr As Integer
            ' Dim with bound 6 gives seven elements, 0 to 6: year offset, month, day, day of week,
            ' hour, minute, second.
            Dim UShrtDtTmBuf(6) As UShort

            If RdBtn_Cnfg_MdPcTm.Checked = True Then
                ' A year before 2000 gives a negative value, and CType to UShort then throws an
                ' OverflowException. The error is shown only when EXCEPTION_MSG_PERMISSION is set, and
                ' nothing is written.
                Dim TmNow As DateTime = Now
                ' All fields come from the one captured TmNow. Reading Now separately for each
                ' field could cross a boundary between reads, for example seconds taken after a
                ' new minute began while the minute was read before it.
                UShrtDtTmBuf(0) = CType(TmNow.Year - 2000, UShort)
                UShrtDtTmBuf(1) = CType(TmNow.Month, UShort)
                UShrtDtTmBuf(2) = CType(TmNow.Day, UShort)
                ' DayOfWeek converts to its .NET enum value, with Sunday as 0 and Saturday as 6.
                UShrtDtTmBuf(3) = CType(TmNow.DayOfWeek, UShort)
                UShrtDtTmBuf(4) = CType(TmNow.Hour, UShort)
                UShrtDtTmBuf(5) = CType(TmNow.Minute, UShort)
                UShrtDtTmBuf(6) = CType(TmNow.Second, UShort)
            Else
                ' In manual mode the date parts come from the date picker and the time parts from
                ' the separate time picker, so the two pickers' other halves are ignored.
                UShrtDtTmBuf(0) = CType(DtTmPckr_Cnfg_MdDate.Value.Year - 2000, UShort)
                UShrtDtTmBuf(1) = CType(DtTmPckr_Cnfg_MdDate.Value.Month, UShort)
                UShrtDtTmBuf(2) = CType(DtTmPckr_Cnfg_MdDate.Value.Day, UShort)
                UShrtDtTmBuf(3) = CType(DtTmPckr_Cnfg_MdDate.Value.DayOfWeek, UShort)
                UShrtDtTmBuf(4) = CType(DtTmPckr_Cnfg_MdTime.Value.Hour, UShort)
                UShrtDtTmBuf(5) = CType(DtTmPckr_Cnfg_MdTime.Value.Minute, UShort)
                UShrtDtTmBuf(6) = CType(DtTmPckr_Cnfg_MdTime.Value.Second, UShort)
            End If

            ' The words must be in MBWrRegBuf before Glb_WriteMultiRegister runs, since that call
            ' takes its data from the shared buffer.
            For IntLpCntr = 0 To 6
                MBVariable.MBWrRegBuf(IntLpCntr) = UShrtDtTmBuf(IntLpCntr)
            Next
            MBVariable.MBDtAddrVar = CType(&H1400S, UShort)
            ' Seven words in one block match the seven buffer entries filled above.
            MBVariable.MBWordOfBlckVar = CType(7, UShort)
            MBVariable.MBNumOfBlckVar = CType(1, UShort)

            MBVariable.Glb_WriteMultiRegister()


        Catch ex As Exception
            If (MBVariable.EXCEPTION_MSG_PERMISSION) Then
                MsgBox("SetDeviceTime() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub


    Private Sub UploadLogoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UploadLogoToolStripMenuItem.Click

        ' The new form is kept in MBVariable.FrmLogo. ShowDialog blocks this form until the logo
        ' window is closed.
        MBVariable.FrmLogo = New frmLogo()
        MBVariable.FrmLogo.ShowDialog()

    End Sub

    Private Sub UploadLanguageToolStripMenuItem_Click(sender As Object, e As EventArgs) _
        Handles UploadLanguageToolStripMenuItem.Click
        UploadLanguage()
    End Sub

    Private Sub UploadLanguage()
        Dim rdFromFileOK As Boolean = False

        ' The False passed in is the default result, so any path that does not load the file
        ' leaves the upload skipped.
        rdFromFileOK = ReadLngFromFile(rdFromFileOK)

        If rdFromFileOK Then
            WriteLngToDevice()
        End If

    End Sub


    ''' <summary>
    ''' Disables the file and device buttons while the dialog is open and restores them afterwards.
    ''' It returns True only when the user picks a file and LanguagesLoadToLang accepts it.
    ''' </summary>
    Private Function ReadLngFromFile(ByVal rdFromFileOK As Boolean) As Boolean

        ' Btn_RdFrmFile is later set back to True whatever its earlier state was. The other
        ' buttons return to the states saved here.
        Btn_RdFrmFile.Enabled = False
        ' This menu item's earlier state is kept in a shared MBVariable field, while the button
        ' states are kept in locals.
        MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        Dim BtnRdFrmDevSts As Boolean = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False
        Dim BtnWrToDevSts As Boolean = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False
        Dim BtnWrToFileSts As Boolean = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False
        Try
            Dim OpenParamDlg As New OpenFileDialog
            Dim rcpfile As FileInfo
            With OpenParamDlg
                .Title = MainControlModule.languageDict("ParametersLoadFromFile")
                .Filter = "Language File (*.lang)|*.lang"
                .AddExtension = True
                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory = LangFilePathStr
                ' FileSaveTime is updated when the dialog opens, even if the user cancels.
                FileSaveTime = Now()
                If .ShowDialog() = DialogResult.OK Then
                    ' Loads into LngWriteBufTmp, which WriteLngToDevice sends after this function
                    ' returns True.
                    If LanguagesLoadToLang(.FileName, LngWriteBufTmp) Then
                        TlStrp_ReadState.Text = MainControlModule.languageDict("LngReadFromFileOK")
                        rdFromFileOK = True
                    End If
                    ' The folder is remembered in LangFilePathStr and My.Settings.CnfgPrmPath
                    ' whenever OK is pressed, even if the file was rejected.
                    rcpfile = New FileInfo(.FileName)
                    LangFilePathStr = rcpfile.DirectoryName
                    My.Settings.CnfgPrmPath = LangFilePathStr
                End If
            End With
        Catch ex As Exception
            If (MBVariable.EXCEPTION_MSG_PERMISSION) Then
                MessageBox.Show("ReadLngFromFile() --> " & vbCrLf & ex.Message, "Rainbow Plus",
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
        ' These restores come after the Try, so they also run when an exception was caught.
        Btn_RdFrmFile.Enabled = True
        Btn_RdFrmDev.Enabled = BtnRdFrmDevSts
        Btn_WrToDev.Enabled = BtnWrToDevSts
        Btn_WrToFile.Enabled = BtnWrToFileSts
        BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts
        Return rdFromFileOK
    End Function


    ''' <summary>
    ''' Reads a binary language file made of three header words, then 16384 data words, then a
    ''' four-byte checksum, all little-endian as BinaryReader reads them. On any rejection
    ''' PrmTypInfo is cleared and the function returns False.
    ''' </summary>
    Function LanguagesLoadToLang(ByVal filename As String, ByRef DataBuf() As UShort) As Boolean
        Dim RetVal As Boolean = False
        Try
            Using stream As System.IO.FileStream = New FileStream(filename, FileMode.Open, FileAccess.Read)
            Using reader As BinaryReader = New BinaryReader(stream)
            Dim Chksum As Integer = 0
            Dim ChrUint16 As UShort = 0
            Dim intLpCntr As Integer = 0
            ' The size check gives 3×2 + 16384×2 + 4 = 6 + 32768 + 4 = 32778 bytes, so any other
            ' length is rejected before reading starts.
            If stream.Length = 32778 Then
                ' The three header words go into MBVariable.PrmTypInfo and are included in the
                ' checksum.
                For intLpCntr = 0 To 2
                    ChrUint16 = reader.ReadUInt16()
                    Chksum += ChrUint16
                    MBVariable.PrmTypInfo(intLpCntr) = ChrUint16
                Next
                ' DataBuf must hold at least 16384 elements. A shorter array throws, which the
                ' Catch turns into a False result.
                For intLpCntr = 0 To (16384 \ 1) - 1
                    ChrUint16 = reader.ReadUInt16()
                    Chksum += ChrUint16
                    DataBuf(intLpCntr) = ChrUint16
                Next
                ' The checksum is the plain sum of all 16387 words. At most that is 16387×65535 =
                ' 1,073,922,045, which fits in an Integer, so the sum cannot overflow. The mask
                ' leaves this non-negative sum unchanged, so the conversion to UInt32 succeeds.
                If reader.ReadUInt32 = Convert.ToUInt32(Chksum And &HFFFFFFFF) Then
                    RetVal = True
                Else
                    RetVal = False

                    ' Only the header is cleared on a checksum mismatch. DataBuf already holds the
                    ' rejected file's data words.
                    Array.Clear(MBVariable.PrmTypInfo, 0, MBVariable.PrmTypInfo.Length)

                    MsgBox(MainControlModule.languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation,
                           MBVariable.MsgBxPrgTitleStr)
                End If
            Else
                RetVal = False
                Array.Clear(MBVariable.PrmTypInfo, 0, MBVariable.PrmTypInfo.Length)

                MsgBox(MainControlModule.languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation,
                       MBVariable.MsgBxPrgTitleStr)
            End If
            reader.Close()
            stream.Close()
            End Using
            End Using
        Catch ex As Exception
            ' Unlike the other handlers, this message is shown whatever EXCEPTION_MSG_PERMISSION
            ' says. The header is then cleared and False is returned.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
            Array.Clear(MBVariable.PrmTypInfo, 0, MBVariable.PrmTypInfo.Length)

            Return False
        End Try
        Return RetVal
    End Function

#End Region

End Class
End Namespace
