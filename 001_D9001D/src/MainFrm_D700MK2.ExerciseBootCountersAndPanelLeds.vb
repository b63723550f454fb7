' Supports the controller configuration form. It rebuilds frequency-limit labels from nominal
' values and percent offsets, and it enables or disables groups of exercise-schedule, sender and
' counter controls. It also sizes the status-strip progress bar for a transfer, asks for
' confirmation before sending boot-mode or counter-reset commands, and maps user-page combo
' selections to label indices. SetLedStatus unpacks the packed LED status words into
' MBVariable.DevLedSts, and the panel refresh methods read that array to pick button images.
' Several event handlers act only while MBVariable.AllEvntEnb is true, and the button-simulation
' pair works through the shared SimButEnb and SimButton fields.
Namespace D9001D
Partial Public Class MainFrm_D700MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' RowIx 0 rewrites the three lower-limit labels, 1 rewrites the three upper-limit labels, and
    ''' 255 rewrites all six. Any other value changes nothing. Each limit is nominal * (1 + percent
    ''' / 100), using entry 1 of each NomValSet row as the nominal frequency. For example, a nominal
    ''' of 50 with a lower setting of -10 gives 50 + 50 * -10 / 100 = 45.0.
    ''' </summary>
    Private Sub MainsFrqLimLblSet(ByVal RowIx As Integer)
        Dim NomVal0 As Decimal() = NomValSet(0)
        Dim NomVal1 As Decimal() = NomValSet(1)
        Dim NomVal2 As Decimal() = NomValSet(2)
        Dim NomFrq0 As Decimal = NomVal0(1)
        Dim NomFrq1 As Decimal = NomVal1(1)
        Dim NomFrq2 As Decimal = NomVal2(1)
        Dim LimFrq As Decimal

        Select Case RowIx
            Case 0
                ' The arithmetic stays in Decimal, and the "0.0" format shows the result with one
                ' decimal place.
                LimFrq = NomFrq0 + NomFrq0 * NumUpDwn_Cnfg_FrqLLim.Value / 100
                Lbl_Cnfg_FrqLLim_Val.Text = String.Format("{0:0.0}", LimFrq)
                LimFrq = NomFrq1 + NomFrq1 * NumUpDwn_Cnfg_FrqLLim.Value / 100
                Lbl_Cnfg_FrqLLim_Val1.Text = String.Format("{0:0.0}", LimFrq)
                LimFrq = NomFrq2 + NomFrq2 * NumUpDwn_Cnfg_FrqLLim.Value / 100
                Lbl_Cnfg_FrqLLim_Val2.Text = String.Format("{0:0.0}", LimFrq)
            Case 1
                LimFrq = NomFrq0 + NomFrq0 * NumUpDwn_Cnfg_FrqHLim.Value / 100
                Lbl_Cnfg_FrqHLim_Val.Text = String.Format("{0:0.0}", LimFrq)
                LimFrq = NomFrq1 + NomFrq1 * NumUpDwn_Cnfg_FrqHLim.Value / 100
                Lbl_Cnfg_FrqHLim_Val1.Text = String.Format("{0:0.0}", LimFrq)
                LimFrq = NomFrq2 + NomFrq2 * NumUpDwn_Cnfg_FrqHLim.Value / 100
                Lbl_Cnfg_FrqHLim_Val2.Text = String.Format("{0:0.0}", LimFrq)
            Case 255
                LimFrq = NomFrq0 + NomFrq0 * NumUpDwn_Cnfg_FrqLLim.Value / 100
                Lbl_Cnfg_FrqLLim_Val.Text = String.Format("{0:0.0}", LimFrq)
                LimFrq = NomFrq1 + NomFrq1 * NumUpDwn_Cnfg_FrqLLim.Value / 100
                Lbl_Cnfg_FrqLLim_Val1.Text = String.Format("{0:0.0}", LimFrq)
                LimFrq = NomFrq2 + NomFrq2 * NumUpDwn_Cnfg_FrqLLim.Value / 100
                Lbl_Cnfg_FrqLLim_Val2.Text = String.Format("{0:0.0}", LimFrq)
                LimFrq = NomFrq0 + NomFrq0 * NumUpDwn_Cnfg_FrqHLim.Value / 100
                Lbl_Cnfg_FrqHLim_Val.Text = String.Format("{0:0.0}", LimFrq)
                LimFrq = NomFrq1 + NomFrq1 * NumUpDwn_Cnfg_FrqHLim.Value / 100
                Lbl_Cnfg_FrqHLim_Val1.Text = String.Format("{0:0.0}", LimFrq)
                LimFrq = NomFrq2 + NomFrq2 * NumUpDwn_Cnfg_FrqHLim.Value / 100
                Lbl_Cnfg_FrqHLim_Val2.Text = String.Format("{0:0.0}", LimFrq)
        End Select
    End Sub

    ''' <summary>
    ''' Touches only the seven week combos. The day combos and time pickers keep their state.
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

    Private Sub ExrcsPageGrpBxEnable(ByVal Enbl As Boolean)
        ChckBx_Cnfg_MdExrOnLd.Enabled = Enbl
        CmbBx_Cnfg_MdExrPrd.Enabled = Enbl
        ' And binds tighter than Or, so this reads (Enbl And index > 0) Or Not Enbl. Disabling
        ' always disables the week combos. Enabling turns them on only when the period combo has
        ' an index above 0; with index 0 they keep whatever state they already had.
        If Enbl And CmbBx_Cnfg_MdExrPrd.SelectedIndex > 0 Or Not Enbl Then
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
    ''' Does nothing while AllEvntEnb is false, so a checkbox change made in that state does not
    ''' toggle the exercise page.
    ''' </summary>
    Private Sub ChckBx_Cnfg_MdExrEnb_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ChckBx_Cnfg_MdExrEnb.CheckedChanged
        If MBVariable.AllEvntEnb Then
            If ChckBx_Cnfg_MdExrEnb.Checked Then
                ExrcsPageGrpBxEnable(True)
            Else
                ExrcsPageGrpBxEnable(False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Selects the D700a resource for device type 1 and D500a for type 2. Any other type leaves the
    ''' local variable Nothing.
    ''' </summary>
    Private Sub LoadBckgrndPic()
        Dim BckgrndImg As Image = Nothing
        If DeviceType = 1 Then
            BckgrndImg = My.Resources.D700a
        ElseIf DeviceType = 2 Then
            BckgrndImg = My.Resources.D500a
        End If
    End Sub

    ''' <summary>
    ''' Only device type 1 enables sender groups 5 to 8; types 2 and any other value disable them.
    ''' The empty Catch swallows every exception, so if IOScdSetForDevice throws, the sender and
    ''' synchronization steps after it do not run.
    ''' </summary>
    Private Sub SetPageForDevice()
        Dim SndPgEnb As Boolean
        Try
            Select Case DeviceType
                Case 1
                    SndPgEnb = True
                Case 2
                    SndPgEnb = False
                Case Else
                    SndPgEnb = False
            End Select
            IOScdSetForDevice()
            SndPageEnblForDevice(SndPgEnb)
            SynchronizationPagesEnabledByDeviceType(MBVariable.DevTypInfo(0))
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Sets one flag on the sixteen group boxes for senders 5 to 8 across the type, alarm, string
    ''' and alarm-level tabs.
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
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' With sts True, the method computes a maximum, resets the shared counter and shows the bar at
    ''' 0. With sts False it only hides the bar and zeroes it. For ConnectType 0 or 1, the defaults
    ''' give 32 * 1 = 32 steps. Any other ConnectType leaves PrgrsMax at 0.
    ''' </summary>
    Public Sub SetPrgrssBrVal(ByVal sts As Boolean, Optional ByVal RegCnt As Integer = 64, Optional ByVal BlckCnt As Integer = 32, Optional ByVal Cfc As Integer = 1, Optional ByVal RdWr As Integer = 0)
        Dim PrgrsMax As Integer
        Dim DataSize As Integer
        If sts Then
            Select Case ConnectType
                Case 0
                    PrgrsMax = BlckCnt * Cfc
                Case 1
                    PrgrsMax = BlckCnt * Cfc
                Case 2
                    ' For ConnectType 2 the steps count packets, not blocks. With the defaults, 64
                    ' * 32 = 2048 registers; 2048 \ 28 = 73 with remainder 4, so the maximum
                    ' becomes (73 + 1) * 1 = 74.
                    DataSize = RegCnt * BlckCnt
                    ' A read (RdWr 0) uses 28 registers per packet, and any other RdWr uses 26.
                    ' The value goes into the shared MBVariable.UsbMaxDataSize, not a local. For a
                    ' write with the defaults, 2048 \ 26 = 78 with remainder 20, so the maximum is
                    ' 79.
                    If RdWr = 0 Then
                        MBVariable.UsbMaxDataSize = 28
                    Else
                        MBVariable.UsbMaxDataSize = 26
                    End If
                    ' When the data fits in one packet, PrgrsMax stays 0. For example, RegCnt 1
                    ' with BlckCnt 20 gives 20, which is not above 28, so the maximum is 0.
                    If DataSize > MBVariable.UsbMaxDataSize Then
                        ' CByte limits the value to 0..255. A larger quotient, or 255 with a
                        ' remainder, raises OverflowException, and this method does not catch it.
                        PrgrsMax = CByte(DataSize \ MBVariable.UsbMaxDataSize) * Cfc
                        If DataSize Mod MBVariable.UsbMaxDataSize > 0 Then
                            PrgrsMax = CByte((DataSize \ MBVariable.UsbMaxDataSize) + 1) * Cfc
                        End If
                    End If
            End Select
            ' The shared step counter is cleared together with the bar, so counting starts from
            ' zero for each transfer. Maximum is set before Value, and 0 is always inside the new
            ' range.
            MBVariable.PrgrsBarCnt = 0
            TlStrpPrgrssBr.Maximum = PrgrsMax
            TlStrpPrgrssBr.Value = 0
            TlStrpPrgrssBr.Visible = True
        Else
            TlStrpPrgrssBr.Visible = False
            TlStrpPrgrssBr.Value = 0
        End If
    End Sub

    ''' <summary>
    ''' Joins five localized message lines and shows an OK/Cancel warning. Cancel leaves the device
    ''' and the status label untouched. After OK, success is read from MBVariable.UsbBufWrSucces
    ''' after SendBootCommand, and only success clears ScanModeActive.
    ''' </summary>
    Private Sub SetDeviceBootMode()
        Dim MsgStr As String = ""
        MsgStr = MainControlModule.languageDict("Msg1") & vbCrLf
        MsgStr = MsgStr & MainControlModule.languageDict("Msg2") & vbCrLf
        MsgStr = MsgStr & MainControlModule.languageDict("Msg3") & vbCrLf
        MsgStr = MsgStr & MainControlModule.languageDict("Msg4") & vbCrLf
        MsgStr = MsgStr & MainControlModule.languageDict("Msg5") & vbCrLf
        If MessageBox.Show(MsgStr, MainControlModule.languageDict("Warning") & "!", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.OK Then
            MBVariable.SendBootCommand()
            If MBVariable.UsbBufWrSucces Then
                TlStrpLbl1_DataSts.Text = MainControlModule.languageDict("SentBootCmd")
                ScanModeActive = False
            Else
                TlStrpLbl1_DataSts.Text = MainControlModule.languageDict("NotSentBootCmd")
            End If
        End If
    End Sub

    ''' <summary>
    ''' The handler records request type 10 with the fast-response flag and marks it pending; it
    ''' sends nothing itself. It does nothing while AllEvntEnb is false.
    ''' </summary>
    Private Sub BtMdTlStrpMnItm_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtMdTlStrpMnItm.Click
        If MBVariable.AllEvntEnb Then
            RequestType = 10
            RequestPending = True
            MBVariable.FastRqstRspns = True
        End If
    End Sub

    ''' <summary>
    ''' Choosing index 1 forces the baud combo to index 5 and locks it. Any other choice re-enables
    ''' the baud combo but keeps its current selection.
    ''' </summary>
    Private Sub CmbBx_Cnfg_MdmSlct_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CmbBx_Cnfg_MdmSlct.SelectedIndexChanged
        If MBVariable.AllEvntEnb Then
            If CmbBx_Cnfg_MdmSlct.SelectedIndex = 1 Then
                CmbBx_Cnfg_MdmBaud.SelectedIndex = 5
                CmbBx_Cnfg_MdmBaud.Select()
                CmbBx_Cnfg_MdmBaud.Enabled = False
            Else
                CmbBx_Cnfg_MdmBaud.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Seven buttons follow sts directly. The three engine-service buttons become enabled only when
    ''' sts is True and their own CntrsEngSrvVisual flag is set; sts False disables them whatever
    ''' the flags say.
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
    ''' Maps a counter index to a one-bit mask, for example 4 gives 64 and 7 gives 8. An index that
    ''' is not listed (such as 3 or 8) leaves MsgStr Nothing and the mask 0, and OK still passes 0
    ''' to ResetDevCounters. The empty Catch swallows any exception, including one from the
    ''' dictionary lookups.
    ''' </summary>
    Private Sub CountersReset(ByVal CntrIx As Integer)
        Dim CntrMask As UShort
        Dim MsgStr As String
        Try
            MsgStr = Nothing
            CntrMask = 0
            Select Case CntrIx
                Case 1
                    MsgStr = MainControlModule.languageDict("Msg1CntrRst")
                    CntrMask = 1
                Case 2
                    MsgStr = MainControlModule.languageDict("Msg2CntrRst")
                    CntrMask = 2
                Case 4
                    MsgStr = MainControlModule.languageDict("Msg4CntrRst")
                    CntrMask = 64
                Case 5
                    MsgStr = MainControlModule.languageDict("Msg5CntrRst")
                    CntrMask = 128
                Case 6
                    MsgStr = MainControlModule.languageDict("Msg6CntrRst")
                    CntrMask = 256
                Case 7
                    MsgStr = MainControlModule.languageDict("Msg7CntrRst")
                    CntrMask = 8
                Case 9
                    MsgStr = MainControlModule.languageDict("Msg9CntrRst")
                    CntrMask = 16
                Case 11
                    MsgStr = MainControlModule.languageDict("Msg11CntrRst")
                    CntrMask = 32
                Case 13
                    MsgStr = MainControlModule.languageDict("Msg13CntrRst")
                    ' 511 sets bits 0 to 8. That covers every single-counter mask above, plus bit
                    ' 2 (value 4), which no single case uses.
                    CntrMask = 511
            End Select
            If MsgBox(MsgStr, MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, MainControlModule.languageDict("CounterReset") & "!") = MsgBoxResult.Ok Then
                ResetDevCounters(CntrMask)
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Applies one flag to all twelve user-page parameter combos.
    ''' </summary>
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
    ''' Turns a combo index into a label index. Values 0 to 51 stay the same, 52 to 55 add 2 (54 to
    ''' 57), 56 to 60 add 21 (77 to 81), 61 to 65 add 30 (91 to 95), and higher values become -1.
    ''' For example, 57 maps to 78. A negative index also passes the first test and is stored
    ''' unchanged. An out-of-range SdwIx throws inside the Try and leaves the array unchanged.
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
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Each LED uses two bits, so every DevLedBytSts element holds 8 LEDs over 16 bits, and four
    ''' elements give LEDs 0 to 31. LED ByteIx * 8 + LedIx is (word &gt;&gt; 2 * LedIx) And 3. For
    ''' example, a value of &amp;H0C00 in element 1 gives LedIx 5 the value 3, stored at
    ''' DevLedSts(13). Only the D500 refresh runs after unpacking.
    ''' </summary>
    Private Sub SetLedStatus()
        Dim ByteIx, LedIx As Integer
        Try
            For ByteIx = 0 To 3
                For LedIx = 0 To 7
                    MBVariable.DevLedSts(ByteIx * 8 + LedIx) = (MBVariable.DevLedBytSts(ByteIx) >> (2 * LedIx)) And 3
                Next
            Next
            RefreshD500KBLeds()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Uses the D500 mapping: Man 15, Test 8, Run 9, Auto 10, Stop 11, MC 14 or 12, GC 7. Each
    ''' check is zero against nonzero, so LED values 1, 2 and 3 all select image 2.
    ''' </summary>
    Private Sub RefreshD500KBLeds()
        ' The manual button is disabled in this layout. The image set here is replaced straight
        ' away by the check on LED 15.
        If Btn_Pnl_Man.Enabled Then
            Btn_Pnl_Man.Enabled = False
            Btn_Pnl_Man.BackgroundImage = MyBtnImg.ManBtnImg(0)
        End If
        If MBVariable.DevLedSts(15) = 0 Then
            Btn_Pnl_Man.BackgroundImage = MyBtnImg.ManBtnImg(0)
        Else
            Btn_Pnl_Man.BackgroundImage = MyBtnImg.ManBtnImg(2)
        End If
        If MBVariable.DevLedSts(8) = 0 Then
            Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(0)
        Else
            Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(2)
        End If
        If MBVariable.DevLedSts(9) = 0 Then
            Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(0)
        Else
            Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(2)
        End If
        If MBVariable.DevLedSts(10) = 0 Then
            Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(0)
        Else
            Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(2)
        End If
        If MBVariable.DevLedSts(11) = 0 Then
            Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(0)
        Else
            Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(2)
        End If
        ' LED 14 takes priority: while it is nonzero, MC shows image 4 whatever LED 12 holds.
        If MBVariable.DevLedSts(14) <> 0 Then
            Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(4)
        ElseIf MBVariable.DevLedSts(12) = 0 Then
            Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(0)
        Else
            Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(2)
        End If
        If MBVariable.DevLedSts(7) = 0 Then
            Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(0)
        Else
            Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(2)
        End If
        SetCntctrD500()
    End Sub

    ''' <summary>
    ''' Picks a single-line image with index (LED1 &lt;&gt; 0 ? 1 : 0) + (LED0 &lt;&gt; 0 ? 2 : 0).
    ''' The four branches cover every combination, so an image is always assigned.
    ''' </summary>
    Private Sub SetCntctrD500()
        If MBVariable.DevLedSts(1) = 0 And MBVariable.DevLedSts(0) = 0 Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(0)
        ElseIf MBVariable.DevLedSts(1) <> 0 And MBVariable.DevLedSts(0) = 0 Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(1)
        ElseIf MBVariable.DevLedSts(1) = 0 And MBVariable.DevLedSts(0) <> 0 Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(2)
        ElseIf MBVariable.DevLedSts(1) <> 0 And MBVariable.DevLedSts(0) <> 0 Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(3)
        End If
    End Sub

    ''' <summary>
    ''' Uses the D700 mapping: Man 10, Test 8, Run 12, Auto 9, Stop 11, MC 20 or 21, GC 13. The
    ''' manual button is re-enabled here, which undoes the D500 refresh.
    ''' </summary>
    Private Sub RefreshD700KBLeds()
        If Not Btn_Pnl_Man.Enabled Then
            Btn_Pnl_Man.Enabled = True
        End If
        If MBVariable.DevLedSts(10) = 0 Then
            Btn_Pnl_Man.BackgroundImage = MyBtnImg.ManBtnImg(0)
        Else
            Btn_Pnl_Man.BackgroundImage = MyBtnImg.ManBtnImg(2)
        End If
        If MBVariable.DevLedSts(8) = 0 Then
            Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(0)
        Else
            Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(2)
        End If
        If MBVariable.DevLedSts(12) = 0 Then
            Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(0)
        Else
            Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(2)
        End If
        If MBVariable.DevLedSts(9) = 0 Then
            Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(0)
        Else
            Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(2)
        End If
        If MBVariable.DevLedSts(11) = 0 Then
            Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(0)
        Else
            Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(2)
        End If
        ' LED 20 takes priority over LED 21 for the MC image, the same way LED 14 does in the D500
        ' layout.
        If MBVariable.DevLedSts(20) <> 0 Then
            Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(4)
        ElseIf MBVariable.DevLedSts(21) = 0 Then
            Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(0)
        Else
            Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(2)
        End If
        If MBVariable.DevLedSts(13) = 0 Then
            Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(0)
        Else
            Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(2)
        End If
        SetCntctrD700()
    End Sub

    ''' <summary>
    ''' Uses the same four-image encoding as the D500 version, with LED 23 as weight 1 and LED 14 as
    ''' weight 2.
    ''' </summary>
    Private Sub SetCntctrD700()
        If MBVariable.DevLedSts(23) = 0 And MBVariable.DevLedSts(14) = 0 Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(0)
        ElseIf MBVariable.DevLedSts(23) <> 0 And MBVariable.DevLedSts(14) = 0 Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(1)
        ElseIf MBVariable.DevLedSts(23) = 0 And MBVariable.DevLedSts(14) <> 0 Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(2)
        ElseIf MBVariable.DevLedSts(23) <> 0 And MBVariable.DevLedSts(14) <> 0 Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(3)
        End If
    End Sub

    ''' <summary>
    ''' Writes the button index to register address 8193 through the shared register and address
    ''' fields. SimButEnb is set True again whether the write returns or throws, so simulation is
    ''' re-enabled after every attempt.
    ''' </summary>
    Public Sub SendSimulateButton(ByVal ButIx As UShort)
        Try
            MBVariable.MBRegisterDataVar = ButIx
            MBVariable.MBDtAddrVar = 8193
            MBVariable.Glb_WriteSingleRegister()
            MBVariable.SimButEnb = True
        Catch
            MBVariable.SimButEnb = True
        End Try
    End Sub

    ''' <summary>
    ''' A button index of 0 is ignored. A nonzero index clears SimButEnb, stores the button and
    ''' marks request type 12 pending with fast response. The Catch sets SimButEnb True again if any
    ''' of these steps throws.
    ''' </summary>
    Private Sub PrepareSimButton(ByVal ButIx As UShort)
        Try
            If ButIx > 0 Then
                MBVariable.SimButEnb = False
                MBVariable.SimButton = ButIx
                RequestType = 12
                RequestPending = True
                MBVariable.FastRqstRspns = True
            End If
        Catch
            MBVariable.SimButEnb = True
        End Try
    End Sub
End Class
End Namespace
