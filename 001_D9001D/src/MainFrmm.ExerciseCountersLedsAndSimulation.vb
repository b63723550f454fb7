' Handles part of a device configuration and monitoring form. It recomputes the frequency-limit
' labels from nominal values and enables or disables control groups based on a checkbox, the
' device type and combo selections. It sizes the progress bar for a transfer and confirms boot and
' counter-reset commands before sending them. It also maps user-page combo indexes to label
' indexes and unpacks LED status words into per-LED values that choose button and single-line
' images. Boot and simulated-button actions are only queued through the shared RequestType,
' RequestPending and FastRqstRspns fields, and event handlers act only while AllEvntEnb is true.
Imports DT_Logo

Namespace D9001D
Partial Public Class MainFrmm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes element 1 of each of the three NomValSet arrays as a base and shows base + base *
    ''' percent / 100 with one decimal. For example, a base of 50 with the spinner at -10 gives 50 +
    ''' 50 * -10 / 100 = 45, shown as "45.0". RowIx 0 refreshes the three low-limit labels, 1 the
    ''' three high-limit labels and &amp;HFF all six. Any other value changes nothing. The
    ''' arithmetic is Decimal, so only the format rounds.
    ''' </summary>
    Private Sub MainsFrqLimLblSet(ByVal RowIx As Integer)
        Dim MnsLLimNomArr() As Decimal
        Dim MnsHFrqnArr() As Decimal
        Dim MnsNomArr() As Decimal
        Dim GnsNomVal, NwLblVal As Decimal
        MnsLLimNomArr = NomValSet(0)
        MnsHFrqnArr = NomValSet(1)
        MnsNomArr = NomValSet(2)
        ' GnsNomVal is reused as the base for each array in turn, so its value depends on which
        ' assignment ran last.
        GnsNomVal = MnsLLimNomArr(1)
        Select Case RowIx
            Case 0
                NwLblVal = GnsNomVal + GnsNomVal * NumUpDwn_Cnfg_FrqLLim.Value / 100
                Lbl_Cnfg_FrqLLim_Val.Text = String.Format("{0:0.0}", NwLblVal)
                GnsNomVal = MnsHFrqnArr(1)
                NwLblVal = GnsNomVal + GnsNomVal * NumUpDwn_Cnfg_FrqLLim.Value / 100
                Lbl_Cnfg_FrqLLim_Val1.Text = String.Format("{0:0.0}", NwLblVal)
                GnsNomVal = MnsNomArr(1)
                NwLblVal = GnsNomVal + GnsNomVal * NumUpDwn_Cnfg_FrqLLim.Value / 100
                Lbl_Cnfg_FrqLLim_Val2.Text = String.Format("{0:0.0}", NwLblVal)
            Case 1
                NwLblVal = GnsNomVal + GnsNomVal * NumUpDwn_Cnfg_FrqHLim.Value / 100
                Lbl_Cnfg_FrqHLim_Val.Text = String.Format("{0:0.0}", NwLblVal)
                GnsNomVal = MnsHFrqnArr(1)
                NwLblVal = GnsNomVal + GnsNomVal * NumUpDwn_Cnfg_FrqHLim.Value / 100
                Lbl_Cnfg_FrqHLim_Val1.Text = String.Format("{0:0.0}", NwLblVal)
                GnsNomVal = MnsNomArr(1)
                NwLblVal = GnsNomVal + GnsNomVal * NumUpDwn_Cnfg_FrqHLim.Value / 100
                Lbl_Cnfg_FrqHLim_Val2.Text = String.Format("{0:0.0}", NwLblVal)
            Case &HFF
                NwLblVal = GnsNomVal + GnsNomVal * NumUpDwn_Cnfg_FrqLLim.Value / 100
                Lbl_Cnfg_FrqLLim_Val.Text = String.Format("{0:0.0}", NwLblVal)
                GnsNomVal = MnsHFrqnArr(1)
                NwLblVal = GnsNomVal + GnsNomVal * NumUpDwn_Cnfg_FrqLLim.Value / 100
                Lbl_Cnfg_FrqLLim_Val1.Text = String.Format("{0:0.0}", NwLblVal)
                GnsNomVal = MnsNomArr(1)
                NwLblVal = GnsNomVal + GnsNomVal * NumUpDwn_Cnfg_FrqLLim.Value / 100
                Lbl_Cnfg_FrqLLim_Val2.Text = String.Format("{0:0.0}", NwLblVal)
                GnsNomVal = MnsLLimNomArr(1)
                NwLblVal = GnsNomVal + GnsNomVal * NumUpDwn_Cnfg_FrqHLim.Value / 100
                Lbl_Cnfg_FrqHLim_Val.Text = String.Format("{0:0.0}", NwLblVal)
                GnsNomVal = MnsHFrqnArr(1)
                NwLblVal = GnsNomVal + GnsNomVal * NumUpDwn_Cnfg_FrqHLim.Value / 100
                Lbl_Cnfg_FrqHLim_Val1.Text = String.Format("{0:0.0}", NwLblVal)
                GnsNomVal = MnsNomArr(1)
                NwLblVal = GnsNomVal + GnsNomVal * NumUpDwn_Cnfg_FrqHLim.Value / 100
                Lbl_Cnfg_FrqHLim_Val2.Text = String.Format("{0:0.0}", NwLblVal)
        End Select
    End Sub

    ''' <summary>
    ''' Sets only the seven week combos and ignores the period selection, unlike
    ''' ExrcsPageGrpBxEnable.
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

    ''' <summary>
    ''' Enables or disables the whole exercise schedule: the on-load checkbox, period combo, week
    ''' and day combos, and start and duration pickers for all seven rows.
    ''' </summary>
    Private Sub ExrcsPageGrpBxEnable(ByVal Enbl As Boolean)
        ChckBx_Cnfg_MdExrOnLd.Enabled = Enbl
        CmbBx_Cnfg_MdExrPrd.Enabled = Enbl

        ' And binds tighter than Or, so this reads (Enbl And index > 0) Or Not Enbl. Disabling
        ' always reaches the week combos. Enabling reaches them only when a period past index 0 is
        ' selected. With index 0 or -1 they keep their current state.
        If Enbl And (CmbBx_Cnfg_MdExrPrd.SelectedIndex > 0) Or Enbl = False Then
            CmbBx_Cnfg_MdExrWk1.Enabled = Enbl
            CmbBx_Cnfg_MdExrWk2.Enabled = Enbl
            CmbBx_Cnfg_MdExrWk3.Enabled = Enbl
            CmbBx_Cnfg_MdExrWk4.Enabled = Enbl
            CmbBx_Cnfg_MdExrWk5.Enabled = Enbl
            CmbBx_Cnfg_MdExrWk6.Enabled = Enbl
            CmbBx_Cnfg_MdExrWk7.Enabled = Enbl
        End If

        CmbBx_Cnfg_MdExrDay1.Enabled = Enbl
        CmbBx_Cnfg_MdExrDay2.Enabled = Enbl
        CmbBx_Cnfg_MdExrDay3.Enabled = Enbl
        CmbBx_Cnfg_MdExrDay4.Enabled = Enbl
        CmbBx_Cnfg_MdExrDay5.Enabled = Enbl
        CmbBx_Cnfg_MdExrDay6.Enabled = Enbl
        CmbBx_Cnfg_MdExrDay7.Enabled = Enbl

        DtTmPckr_ExrStrTm1.Enabled = Enbl
        DtTmPckr_ExrStrTm2.Enabled = Enbl
        DtTmPckr_ExrStrTm3.Enabled = Enbl
        DtTmPckr_ExrStrTm4.Enabled = Enbl
        DtTmPckr_ExrStrTm5.Enabled = Enbl
        DtTmPckr_ExrStrTm6.Enabled = Enbl
        DtTmPckr_ExrStrTm7.Enabled = Enbl
        DtTmPckr_ExrDrtTm1.Enabled = Enbl
        DtTmPckr_ExrDrtTm2.Enabled = Enbl
        DtTmPckr_ExrDrtTm3.Enabled = Enbl
        DtTmPckr_ExrDrtTm4.Enabled = Enbl
        DtTmPckr_ExrDrtTm5.Enabled = Enbl
        DtTmPckr_ExrDrtTm6.Enabled = Enbl
        DtTmPckr_ExrDrtTm7.Enabled = Enbl
    End Sub

    ''' <summary>
    ''' Applies the checkbox state to the exercise group. Nothing happens while AllEvntEnb is false,
    ''' so setting Checked from code then leaves the controls as they are.
    ''' </summary>
    Private Sub ChckBx_Cnfg_MdExrEnb_CheckedChanged(sender As Object, e As EventArgs) Handles ChckBx_Cnfg_MdExrEnb.CheckedChanged
        If AllEvntEnb Then
            If ChckBx_Cnfg_MdExrEnb.Checked Then
                ExrcsPageGrpBxEnable(True)
            Else
                ExrcsPageGrpBxEnable(False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picks the D700a resource for DeviceType 1 and D500a for 2. Any other type leaves myImage as
    ''' Nothing.
    ''' </summary>
    Private Sub LoadBckgrndPic()
        Dim myImage As Image = Nothing
        If DeviceType = 1 Then
            myImage = My.Resources.D700a
        ElseIf DeviceType = 2 Then
            myImage = My.Resources.D500a
        End If
    End Sub

    ''' <summary>
    ''' DeviceType 1 enables the sender groups 5 to 8, and every other type disables them. The three
    ''' calls then run in order. An exception in one skips the rest and is shown only when
    ''' CmdMsgBxEnb is set.
    ''' </summary>
    Private Sub SetPageForDevice()
        Dim PrmSt As Boolean
        Try
            Select Case DeviceType
                Case 1
                    PrmSt = True
                Case 2
                    PrmSt = False
                Case Else
                    PrmSt = False
            End Select
            IOScdSetForDevice()
            SndPageEnblForDevice(PrmSt)
            SynchronizationPagesEnabledByDeviceType(DevTypInfo(0))

        Catch ex As Exception
            If CmdMsgBxEnb Then MsgBox(" SetPageForDevice()  : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Applies one state to sender groups 5 to 8 on the type, alarm, string and alarm-level pages
    ''' alike.
    ''' </summary>
    Private Sub SndPageEnblForDevice(ByVal Sts As Boolean)
        Try
            GrpBx_Typ_Snd5.Enabled = Sts
            GrpBx_Typ_Snd6.Enabled = Sts
            GrpBx_Typ_Snd7.Enabled = Sts
            GrpBx_Typ_Snd8.Enabled = Sts

            GrpBx_Alrm_Snd5.Enabled = Sts
            GrpBx_Alrm_Snd6.Enabled = Sts
            GrpBx_Alrm_Snd7.Enabled = Sts
            GrpBx_Alrm_Snd8.Enabled = Sts

            GrpBx_Str_Snd5.Enabled = Sts
            GrpBx_Str_Snd6.Enabled = Sts
            GrpBx_Str_Snd7.Enabled = Sts
            GrpBx_Str_Snd8.Enabled = Sts

            GrpBx_AlrmLvl_Snd5.Enabled = Sts
            GrpBx_AlrmLvl_Snd6.Enabled = Sts
            GrpBx_AlrmLvl_Snd7.Enabled = Sts
            GrpBx_AlrmLvl_Snd8.Enabled = Sts
        Catch ex As Exception
            If CmdMsgBxEnb Then MsgBox(" SndPageEnblForDevice()  : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' When sts is true, it sets the progress bar's Maximum to the number of steps expected. For
    ''' ConnectType 0 or 1 that is BlckCnt * Cfc, which is 32 with the defaults. For ConnectType 2
    ''' it splits RegCnt * BlckCnt words into chunks of 28 for a read or 26 for a write and rounds
    ''' up, then multiplies by Cfc. When the total fits in one chunk, or ConnectType is anything
    ''' else, Lngth stays 0.
    ''' </summary>
    Public Sub SetPrgrssBrVal(ByVal sts As Boolean, Optional ByVal RegCnt As Integer = &H40, Optional ByVal BlckCnt As Integer = &H20, Optional ByVal Cfc As Integer = &H1, Optional ByVal RdWr As Integer = &H0)
        Dim Lngth As Integer
        Dim TotalLngthWrd As Integer
        If sts Then
            Select Case ConnectType
                Case 0
                    Lngth = BlckCnt * Cfc
                Case 1
                    Lngth = BlckCnt * Cfc
                Case 2

                    TotalLngthWrd = RegCnt * BlckCnt
                    If RdWr = &H0 Then
                        ' UsbMaxDataSize is a shared field. It changes here only on the
                        ' ConnectType 2 path, and the value persists after the call.
                        UsbMaxDataSize = &H1C   ' 28-USB max data size
                    Else
                        UsbMaxDataSize = &H1A   ' 26-USB max data size
                    End If

                    If TotalLngthWrd > UsbMaxDataSize Then
                        ' With the defaults, 64 * 32 = 2048 words and 2048 \ 28 = 73. The
                        ' remainder of 4 then sends the next line's branch, giving (73 + 1) * 1 =
                        ' 74. CByte throws once the value passes 255.
                        Lngth = CByte(TotalLngthWrd \ UsbMaxDataSize) * Cfc
                        If TotalLngthWrd Mod UsbMaxDataSize > &H0 Then
                            ' For a write with the defaults, 2048 \ 26 = 78 and the remainder is
                            ' 20, so Lngth becomes (78 + 1) * 1 = 79.
                            Lngth = CByte((TotalLngthWrd \ UsbMaxDataSize) + 1) * Cfc
                        End If
                    End If
            End Select
            ' PrgrsBarCnt restarts with the bar, so progress counted after this starts from zero
            ' against the new Maximum.
            PrgrsBarCnt = 0
            TlStrpPrgrssBr.Maximum = Lngth
            TlStrpPrgrssBr.Value = &H0
            TlStrpPrgrssBr.Visible = True

        Else
            ' Hiding also zeroes Value, so the next show starts empty even if Maximum is
            ' unchanged.
            TlStrpPrgrssBr.Visible = False
            TlStrpPrgrssBr.Value = &H0
        End If
    End Sub

    ''' <summary>
    ''' Builds a five-line warning from the Msg1 to Msg5 entries of languageDict and runs
    ''' SendBootCommand only on OK; Cancel leaves everything unchanged. Afterwards it reads
    ''' UsbBufWrSucces to choose the status text, and it clears ScanModeActive only on success.
    ''' </summary>
    Private Sub SetDeviceBootMode()
        Dim PrgRnOvWrRbMsg As String = ""

        PrgRnOvWrRbMsg = languageDict("Msg1") + vbCrLf
        PrgRnOvWrRbMsg = PrgRnOvWrRbMsg + languageDict("Msg2") + vbCrLf
        PrgRnOvWrRbMsg = PrgRnOvWrRbMsg + languageDict("Msg3") + vbCrLf
        PrgRnOvWrRbMsg = PrgRnOvWrRbMsg + languageDict("Msg4") + vbCrLf
        PrgRnOvWrRbMsg = PrgRnOvWrRbMsg + languageDict("Msg5") + vbCrLf
        If MessageBox.Show(PrgRnOvWrRbMsg, languageDict("Warning") + "!", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = DialogResult.OK Then
            SendBootCommand()
            If UsbBufWrSucces Then
                TlStrpLbl1_DataSts.Text = languageDict("SentBootCmd")
                ScanModeActive = False
            Else
                TlStrpLbl1_DataSts.Text = languageDict("NotSentBootCmd")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Does not send anything itself. It queues a BootComReq by setting the request type and the
    ''' pending and fast-response flags.
    ''' </summary>
    Private Sub BtMdTlStrpMnItm_Click(sender As Object, e As EventArgs) Handles BtMdTlStrpMnItm.Click
        If AllEvntEnb Then
            RequestType = RqstTyp.BootComReq
            RequestPending = True
            FastRqstRspns = True
        End If

    End Sub

    Private Sub CmbBx_Cnfg_MdmSlct_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBx_Cnfg_MdmSlct.SelectedIndexChanged
        If AllEvntEnb Then
            ' Selecting index 1 forces the baud combo to index 5 and locks it. Any other selection
            ' unlocks the combo but keeps whatever baud was selected.
            If CmbBx_Cnfg_MdmSlct.SelectedIndex = 1 Then  ' GSM
                CmbBx_Cnfg_MdmBaud.SelectedIndex = 5
                CmbBx_Cnfg_MdmBaud.Select()
                CmbBx_Cnfg_MdmBaud.Enabled = False
            Else
                CmbBx_Cnfg_MdmBaud.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' The six general reset buttons and the run-hours write button follow sts directly. Each of
    ''' the three service buttons is enabled only when sts is true and its CntrsEngSrvVisual flag,
    ''' entries 0 to 2, is set.
    ''' </summary>
    Public Sub SetClrCntrsRstBtn(ByVal sts As Boolean)
        Btn_Rst_GenRun.Enabled = sts
        Btn_Rst_GenCrnk.Enabled = sts
        Btn_Rst_AllCntrs.Enabled = sts
        Btn_Rst_GenkW.Enabled = sts
        Btn_Rst_GenkVArI.Enabled = sts
        Btn_Rst_GenkVArC.Enabled = sts
        btn_EngineRunHours_write.Enabled = sts
        If sts Then
            If CntrsEngSrvVisual(0) Then
                Btn_Rst_EngSrv1.Enabled = True
            Else
                Btn_Rst_EngSrv1.Enabled = False
            End If

            If CntrsEngSrvVisual(1) Then
                Btn_Rst_EngSrv2.Enabled = True
            Else
                Btn_Rst_EngSrv2.Enabled = False
            End If
            If CntrsEngSrvVisual(2) Then
                Btn_Rst_EngHrs3.Enabled = True
            Else
                Btn_Rst_EngHrs3.Enabled = False
            End If
        Else
            Btn_Rst_EngSrv1.Enabled = False
            Btn_Rst_EngSrv2.Enabled = False
            Btn_Rst_EngHrs3.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Maps a counter index to a prompt text and a bit in a 9-bit reset mask, asks for
    ''' confirmation, and sends the mask with ResetDevCounters on OK. Indexes 1, 2 and 7 map to b0,
    ''' b1 and b3, while 9 and 11 map to b4 and b5, 4 to b6, 5 to b7 and 6 to b8. Any unlisted
    ''' index, such as 3 or 8, leaves the text Nothing and the mask 0, but the box still appears and
    ''' OK sends 0.
    ''' </summary>
    Private Sub CountersReset(ByVal CntrIx As Integer)
        Dim RstMsgBxStr As String
        Dim RstMsgBxEnbl As Boolean
        Dim CntrsResetBitsMsk As UInt16
        Try
            RstMsgBxStr = Nothing
            CntrsResetBitsMsk = &H0
            Select Case CntrIx
                Case 1
                    RstMsgBxStr = languageDict("Msg1CntrRst")    '  " Reset RUN HOURS counter? "
                    CntrsResetBitsMsk = &H1     ' 0x00 b0
                Case 2
                    RstMsgBxStr = languageDict("Msg2CntrRst")    '  " Reset CRANK counter? "
                    CntrsResetBitsMsk = &H2     ' 0x00 b1
                Case 4
                    RstMsgBxStr = languageDict("Msg4CntrRst")    '  " Reset kWh POS counter? "
                    CntrsResetBitsMsk = &H40    ' 0x00 b6
                Case 5
                    RstMsgBxStr = languageDict("Msg5CntrRst")    '  " Reset kVArh POS ind counter? "
                    CntrsResetBitsMsk = &H80    ' 0x00 b7
                Case 6
                    RstMsgBxStr = languageDict("Msg6CntrRst")    '  " Reset kVArh POS cap counter? "
                    CntrsResetBitsMsk = &H100   ' 0x00 b8
                Case 7
                    RstMsgBxStr = languageDict("Msg7CntrRst")    '  " Reset ENGINE SERVICE1 counter? "
                    CntrsResetBitsMsk = &H8     ' 0x00 b3
                Case 9
                    RstMsgBxStr = languageDict("Msg9CntrRst")    '  " Reset ENGINE SERVICE2 counter? "
                    CntrsResetBitsMsk = &H10    ' 0x00 b4
                Case 11
                    RstMsgBxStr = languageDict("Msg11CntrRst")    '  " Reset ENGINE SERVICE3 counter? "
                    CntrsResetBitsMsk = &H20    ' 0x00 b5
                Case 13
                    RstMsgBxStr = languageDict("Msg13CntrRst")    '  " Reset ALL counters? "
                    ' &H1FF sets b0 through b8, including b2, which no single-counter case uses.
                    CntrsResetBitsMsk = &H1FF   ' b0 - b8
            End Select
            RstMsgBxEnbl = MsgBox(RstMsgBxStr, MsgBoxStyle.OkCancel + MsgBoxStyle.Exclamation, languageDict("CounterReset") + "!") = MsgBoxResult.Ok
            If RstMsgBxEnbl Then
                ResetDevCounters(CntrsResetBitsMsk)
            End If
        Catch ex As Exception
            ' Unlike the other handlers in this class, this message box is not gated by
            ' CmdMsgBxEnb.
            MsgBox("CountersReset() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    Public Sub EnbDisUsrPgCmbBx(ByVal sts As Boolean)
        CmbBx_Scd_UsrPg_Prm1.Enabled = sts
        CmbBx_Scd_UsrPg_Prm2.Enabled = sts
        CmbBx_Scd_UsrPg_Prm3.Enabled = sts
        CmbBx_Scd_UsrPg_Prm4.Enabled = sts
        CmbBx_Scd_UsrPg_Prm5.Enabled = sts
        CmbBx_Scd_UsrPg_Prm6.Enabled = sts
        CmbBx_Scd_UsrPg_Prm7.Enabled = sts
        CmbBx_Scd_UsrPg_Prm8.Enabled = sts
        CmbBx_Scd_UsrPg_Prm9.Enabled = sts
        CmbBx_Scd_UsrPg_Prm10.Enabled = sts
        CmbBx_Scd_UsrPg_Prm11.Enabled = sts
        CmbBx_Scd_UsrPg_Prm12.Enabled = sts
    End Sub

    ''' <summary>
    ''' Converts a user-page combo index into a label index stored in UsrPgSdwLblIx(SdwIx). Values
    ''' up to 51 are kept as they are, including negative ones. The ranges 52 to 55 shift to 54 to
    ''' 57, 56 to 60 to 77 to 81, and 61 to 65 to 91 to 95; anything above 65 becomes -1. For
    ''' example, 57 maps to 78. An out-of-range SdwIx throws into the catch.
    ''' </summary>
    Public Sub SetUsrPgSdwLblIx(ByVal SdwIx As Integer, ByVal CmbBxIx As Integer)
        Try
            If CmbBxIx <= 51 Then
                UsrPgSdwLblIx(SdwIx) = CmbBxIx
            ElseIf CmbBxIx >= 52 And CmbBxIx <= 55 Then
                UsrPgSdwLblIx(SdwIx) = CmbBxIx + 2
            ElseIf CmbBxIx >= 56 And CmbBxIx <= 60 Then
                UsrPgSdwLblIx(SdwIx) = CmbBxIx + 21
            ElseIf CmbBxIx = 61 Then
                UsrPgSdwLblIx(SdwIx) = CmbBxIx + 30
            ElseIf CmbBxIx = 62 Then
                UsrPgSdwLblIx(SdwIx) = CmbBxIx + 30
            ElseIf CmbBxIx = 63 Then
                UsrPgSdwLblIx(SdwIx) = CmbBxIx + 30
            ElseIf CmbBxIx = 64 Then
                UsrPgSdwLblIx(SdwIx) = CmbBxIx + 30
            ElseIf CmbBxIx = 65 Then
                UsrPgSdwLblIx(SdwIx) = CmbBxIx + 30
            Else
                UsrPgSdwLblIx(SdwIx) = -1
            End If
        Catch ex As Exception
            If CmdMsgBxEnb Then MsgBox("SetUsrPgSdwLblIx() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Unpacks four status words into 32 LED states of two bits each. LED n comes from
    ''' DevLedBytSts(n \ 8), bits 2 * (n Mod 8) and the bit above. For example, DevLedBytSts(1) =
    ''' &amp;H0300 with j = 4 gives (&amp;H0300 &gt;&gt; 8) And 3 = 3, so DevLedSts(12) = 3. Only
    ''' the D500 refresh is called here, and exceptions are swallowed without a message.
    ''' </summary>
    Private Sub SetLedStatus()
        Dim i, j As Integer
        Try
            For i = 0 To 3
                For j = 0 To 7
                    DevLedSts(i * 8 + j) = (DevLedBytSts(i) >> (2 * j)) And &H3
                Next
            Next
            RefreshD500KBLeds()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Applies the unpacked LED states to the D500 panel. Each state of 0 selects image 0 of a
    ''' button and any other state selects image 2. The Man button is disabled and reset to its
    ''' image 0 the first time this runs. LED indexes are 15 for Man, 8 for Test, 9 for Run, 10 for
    ''' Auto, 11 for Stop, 12 for MC and 7 for GC.
    ''' </summary>
    Private Sub RefreshD500KBLeds()
        Dim ManLeds, TestLeds, RunLeds, AutoLeds, StopLeds, McbLeds, GcbLeds As Boolean
        If Btn_Pnl_Man.Enabled Then
            Btn_Pnl_Man.Enabled = False
            Btn_Pnl_Man.BackgroundImage = MyBtnImg.ManBtnImg(0)
        End If
        ManLeds = DevLedSts(15) = &H0
        TestLeds = DevLedSts(8) = &H0
        RunLeds = DevLedSts(9) = &H0
        AutoLeds = DevLedSts(10) = &H0
        StopLeds = DevLedSts(11) = &H0
        McbLeds = DevLedSts(12) = &H0
        GcbLeds = DevLedSts(7) = &H0
        If ManLeds Then Btn_Pnl_Man.BackgroundImage = MyBtnImg.ManBtnImg(0) Else Btn_Pnl_Man.BackgroundImage = MyBtnImg.ManBtnImg(2)
        If TestLeds Then Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(0) Else Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(2)
        If RunLeds Then Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(0) Else Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(2)
        If AutoLeds Then Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(0) Else Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(2)
        If StopLeds Then Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(0) Else Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(2)
        ' A nonzero LED 14 takes priority and shows MC image 4 regardless of LED 12.
        If DevLedSts(14) <> &H0 Then
            Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(4)
        ElseIf McbLeds Then
            Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(0)
        Else
            Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(2)
        End If
        If GcbLeds Then Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(0) Else Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(2)
        SetCntctrD500()
    End Sub

    ''' <summary>
    ''' Chooses one of four single-line images from LED 1 and LED 0, where a state of 0 counts as
    ''' true. Both zero gives image 0, only LED 1 nonzero gives 1, only LED 0 nonzero gives 2, and
    ''' both nonzero gives 3. The four branches cover every combination, so an image is always set.
    ''' </summary>
    Private Sub SetCntctrD500()
        Dim MCBLeds, GCBLeds As Boolean
        MCBLeds = DevLedSts(1) = &H0
        GCBLeds = DevLedSts(0) = &H0
        If MCBLeds And GCBLeds Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(0)
        ElseIf Not MCBLeds And GCBLeds Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(1)
        ElseIf MCBLeds And Not GCBLeds Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(2)
        ElseIf Not MCBLeds And Not GCBLeds Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(3)
        End If
    End Sub

    ''' <summary>
    ''' The D700 counterpart of RefreshD500KBLeds. It re-enables the Man button and reads LED 10 for
    ''' Man, 8 for Test, 12 for Run, 9 for Auto, 11 for Stop, 21 for MC and 13 for GC, with LED 20
    ''' as the MC override.
    ''' </summary>
    Private Sub RefreshD700KBLeds()
        Dim ManLeds, TestLeds, RunLeds, AutoLeds, StopLeds, McbLeds, GcbLeds As Boolean
        If Not Btn_Pnl_Man.Enabled Then
            Btn_Pnl_Man.Enabled = True
        End If
        ManLeds = DevLedSts(10) = &H0
        TestLeds = DevLedSts(8) = &H0
        RunLeds = DevLedSts(12) = &H0
        AutoLeds = DevLedSts(9) = &H0
        StopLeds = DevLedSts(11) = &H0
        McbLeds = DevLedSts(21) = &H0
        GcbLeds = DevLedSts(13) = &H0
        If ManLeds Then Btn_Pnl_Man.BackgroundImage = MyBtnImg.ManBtnImg(0) Else Btn_Pnl_Man.BackgroundImage = MyBtnImg.ManBtnImg(2)
        If TestLeds Then Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(0) Else Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(2)
        If RunLeds Then Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(0) Else Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(2)
        If AutoLeds Then Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(0) Else Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(2)
        If StopLeds Then Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(0) Else Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(2)
        If DevLedSts(20) <> &H0 Then
            Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(4)
        ElseIf McbLeds Then
            Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(0)
        Else
            Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(2)
        End If
        If GcbLeds Then Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(0) Else Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(2)
        SetCntctrD700()
    End Sub

    ''' <summary>
    ''' Same four-way choice as SetCntctrD500, but with LED 23 in place of LED 1 and LED 14 in place
    ''' of LED 0.
    ''' </summary>
    Private Sub SetCntctrD700()
        Dim MCBLeds, GCBLeds As Boolean
        MCBLeds = DevLedSts(23) = &H0
        GCBLeds = DevLedSts(14) = &H0
        If MCBLeds And GCBLeds Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(0)
        ElseIf Not MCBLeds And GCBLeds Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(1)
        ElseIf MCBLeds And Not GCBLeds Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(2)
        ElseIf Not MCBLeds And Not GCBLeds Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(3)
        End If
    End Sub

    ''' <summary>
    ''' Writes the button code to register &amp;H2001 through the shared MBRegisterDataVar and
    ''' MBDtAddrVar fields. These must be set before Glb_WriteSingleRegister, which takes no
    ''' arguments. SimButEnb is set true whether the write succeeds or throws, so a failure does not
    ''' leave it false.
    ''' </summary>
    Public Sub SendSimulateButton(ByVal ButIx As UInt16)
        Try
            MBRegisterDataVar = ButIx
            MBDtAddrVar = &H2001     ' button Press/Release request
            Glb_WriteSingleRegister()
            SimButEnb = True
        Catch ex As Exception
            SimButEnb = True
        End Try
    End Sub

    ''' <summary>
    ''' A button code of 0 is ignored. Otherwise SimButEnb is cleared and the code is stored in
    ''' SimButton for the queued SimBtnPush request. SimButEnb stays false until SendSimulateButton
    ''' or the catch sets it again.
    ''' </summary>
    Private Sub PrepareSimButton(ByVal ButIx As UInt16)
        Try
            If ButIx > 0 Then
                SimButEnb = False
                SimButton = ButIx
                RequestType = RqstTyp.SimBtnPush
                RequestPending = True
                FastRqstRspns = True
            End If
        Catch ex As Exception
            SimButEnb = True
        End Try
    End Sub

End Class
End Namespace
