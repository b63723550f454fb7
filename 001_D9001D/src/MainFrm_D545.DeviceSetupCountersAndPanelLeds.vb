' Handles the device-dependent parts of the main form: configuration limit labels,
' exercise-schedule and sound-page enabling, progress-bar sizing, boot and counter-reset
' confirmations, user-page label index mapping, and the panel LED display. SetLedStatus unpacks
' packed status words into MBVariable.DevLedSts, and one of the two Refresh…KBLeds methods then
' reads that array to choose button and single-line images. The boot, simulated-button and menu
' handlers do not write to the device themselves; they record a request in RequestType,
' RequestPending and MBVariable.FastRqstRspns. SendSimulateButton performs the simulated-button
' register write, and MBVariable.SimButEnb is cleared by PrepareSimButton and set again by
' SendSimulateButton.
Imports System.Data
Imports System.Data.SqlClient
Imports System.IO.Ports
Imports System.Windows.Forms.DataVisualization.Charting
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Namespace D9001D
Partial Public Class MainFrm_D545
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Turns the percentage limits into absolute values for the label text: for each of the three
    ''' NomValSet arrays, element 1 is the nominal value, and the label shows nominal + nominal *
    ''' percent / 100. RowIx 0 refreshes the low-limit labels, 1 the high-limit labels and 255 both;
    ''' any other value changes nothing.
    ''' </summary>
    Private Sub MainsFrqLimLblSet(ByVal RowIx As Integer)
        Dim MnsRtdVltg As Decimal() = NomValSet(0)
        Dim MnsRtdFrq As Decimal() = NomValSet(1)
        Dim GnsRtdFrq As Decimal() = NomValSet(2)

        Dim nom As Decimal = MnsRtdVltg(1)
        Dim nom1 As Decimal = MnsRtdFrq(1)
        Dim nom2 As Decimal = GnsRtdFrq(1)
        Dim val As Decimal
        Select Case RowIx
            Case 0
                ' Example: nominal 50 and a low limit of -10 give 50 + (50 * -10) / 100 = 45,
                ' shown as "45.0"; the format keeps exactly one decimal.
                val = nom + (nom * NumUpDwn_Cnfg_FrqLLim.Value) / 100

                Lbl_Cnfg_FrqLLim_Val.Text = String.Format("{0:0.0}", val)
                val = nom1 + (nom1 * NumUpDwn_Cnfg_FrqLLim.Value) / 100

                Lbl_Cnfg_FrqLLim_Val1.Text = String.Format("{0:0.0}", val)
                val = nom2 + (nom2 * NumUpDwn_Cnfg_FrqLLim.Value) / 100
                Lbl_Cnfg_FrqLLim_Val2.Text = String.Format("{0:0.0}", val)
            Case 1
                val = nom + (nom * NumUpDwn_Cnfg_FrqHLim.Value) / 100

                Lbl_Cnfg_FrqHLim_Val.Text = String.Format("{0:0.0}", val)
                val = nom1 + (nom1 * NumUpDwn_Cnfg_FrqHLim.Value) / 100

                Lbl_Cnfg_FrqHLim_Val1.Text = String.Format("{0:0.0}", val)

                val = nom2 + (nom2 * NumUpDwn_Cnfg_FrqHLim.Value) / 100
                Lbl_Cnfg_FrqHLim_Val2.Text = String.Format("{0:0.0}", val)
            Case 255
                val = nom + (nom * NumUpDwn_Cnfg_FrqLLim.Value) / 100

                Lbl_Cnfg_FrqLLim_Val.Text = String.Format("{0:0.0}", val)
                val = nom1 + (nom1 * NumUpDwn_Cnfg_FrqLLim.Value) / 100

                Lbl_Cnfg_FrqLLim_Val1.Text = String.Format("{0:0.0}", val)
                val = nom2 + (nom2 * NumUpDwn_Cnfg_FrqLLim.Value) / 100
                Lbl_Cnfg_FrqLLim_Val2.Text = String.Format("{0:0.0}", val)


                val = nom + (nom * NumUpDwn_Cnfg_FrqHLim.Value) / 100

                Lbl_Cnfg_FrqHLim_Val.Text = String.Format("{0:0.0}", val)
                val = nom1 + (nom1 * NumUpDwn_Cnfg_FrqHLim.Value) / 100

                Lbl_Cnfg_FrqHLim_Val1.Text = String.Format("{0:0.0}", val)

                val = nom2 + (nom2 * NumUpDwn_Cnfg_FrqHLim.Value) / 100
                Lbl_Cnfg_FrqHLim_Val2.Text = String.Format("{0:0.0}", val)

        End Select
    End Sub

    ''' <summary>
    ''' Switches the seven week-selection combos together, with no check of the period selection;
    ''' ExrcsPageGrpBxEnable applies that check.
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
    ''' Enables or disables the whole exercise schedule, which has seven rows of week combo, day
    ''' combo, start time and duration.
    ''' </summary>
    Private Sub ExrcsPageGrpBxEnable(ByVal Enbl As Boolean)
        ChckBx_Cnfg_MdExrOnLd.Enabled = Enbl
        CmbBx_Cnfg_MdExrPrd.Enabled = Enbl

        ' Week combos are disabled whenever Enbl is False, but enabled only if a period above
        ' index 0 is selected. With Enbl True and SelectedIndex 0 (or -1), they keep whatever
        ' state they already had.
        If ((Enbl And CmbBx_Cnfg_MdExrPrd.SelectedIndex > 0) Or Enbl = False) Then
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
    ''' Runs only while MBVariable.AllEvntEnb is True, so checkbox changes made while it is False do
    ''' not alter the schedule controls.
    ''' </summary>
    Private Sub ChckBx_Cnfg_MdExrEnb_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChckBx_Cnfg_MdExrEnb.CheckedChanged
        If MBVariable.AllEvntEnb Then
            If ChckBx_Cnfg_MdExrEnb.Checked = True Then
                ExrcsPageGrpBxEnable(True)
            Else
                ExrcsPageGrpBxEnable(False)
            End If
        End If
    End Sub

    Private Sub LoadBckgrndPic()
        Dim CurImg As Image = Nothing

        If DeviceType = 1 Then
            CurImg = My.Resources.D700a
        ElseIf DeviceType = 2 Then
            CurImg = My.Resources.D500a
        End If
    End Sub


    ''' <summary>
    ''' Device type 1 enables sound groups 5–8, and every other type disables them. The three setup
    ''' calls run in order, so an exception in one skips the ones after it. Exceptions are shown
    ''' only when DebugMessageEnable is set and are otherwise ignored.
    ''' </summary>
    Private Sub SetPageForDevice()
        Dim SndEnbl As Boolean

        Try
            Select Case DeviceType
                Case 1
                    SndEnbl = True
                Case 2
                    SndEnbl = False
                Case Else
                    SndEnbl = False
            End Select

            IOScdSetForDevice()
            SndPageEnblForDevice(SndEnbl)
            SynchronizationPagesEnabledByDeviceType(MBVariable.DevTypInfo(0))
        Catch ex As Exception
            If DebugMessageEnable Then MsgBox(" SetPageForDevice()  : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub


    ''' <summary>
    ''' Sets the type, alarm, store and alarm-level group boxes of sound channels 5 to 8 together,
    ''' 16 boxes in all.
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
            If DebugMessageEnable Then MsgBox(" SndPageEnblForDevice()  : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Sizes the status-strip progress bar for a transfer. Serial and Ethernet use one step per
    ''' block times Cfc. USB uses one step per packet, with RegCnt * BlckCnt registers split into
    ''' packets of MBVariable.UsbMaxDataSize. Any other connection type leaves the maximum at 0.
    ''' </summary>
    Public Sub SetPrgrssBrVal(ByVal sts As Boolean, Optional ByVal RegCnt As Integer = 64, Optional ByVal BlckCnt As Integer = 32, Optional ByVal Cfc As Integer = 1, Optional ByVal RdWr As Integer = 0)

        Dim MaxCnt As Integer
        Dim MinCnt As Integer

        If sts Then
            Select Case ConnectType
                Case MBVariable.ConnectionType.Serial
                    ' With the defaults, 32 blocks * 1 = 32 steps.
                    MaxCnt = BlckCnt * Cfc
                Case MBVariable.ConnectionType.ETH
                    MaxCnt = BlckCnt * Cfc
                Case MBVariable.ConnectionType.USB
                    MinCnt = RegCnt * BlckCnt
                    If RdWr = 0 Then
                        ' A read (RdWr 0) allows 28 per packet and any other RdWr allows 26. The
                        ' value is stored globally in MBVariable, not just used here.
                        MBVariable.UsbMaxDataSize = 28
                    Else
                        MBVariable.UsbMaxDataSize = 26
                    End If
                    ' When the total fits in one packet, MaxCnt stays 0. Write example with the
                    ' defaults: 2048 \ 26 = 78, remainder 20, so MaxCnt becomes 79.
                    If MinCnt > MBVariable.UsbMaxDataSize Then
                        ' CByte accepts only 0 to 255, so a packet count above 255 raises
                        ' OverflowException, which this method does not catch.
                        MaxCnt = CByte(MinCnt \ (MBVariable.UsbMaxDataSize)) * Cfc
                        If MinCnt Mod (MBVariable.UsbMaxDataSize) > 0 Then
                            ' A remainder adds one packet to the quotient-based value, (quotient + 1) *
                            ' Cfc. With the defaults, 2048 Mod 28 = 4, so MaxCnt becomes 74, not
                            ' 73.
                            MaxCnt = (CByte((MinCnt \ MBVariable.UsbMaxDataSize) + 1) * Cfc)
                        End If
                    End If
            End Select

            ' Resets the global step counter together with the bar, so counting starts from zero
            ' for the new maximum.
            MBVariable.PrgrsBarCnt = 0
            TlStrpPrgrssBr.Maximum = MaxCnt
            TlStrpPrgrssBr.Value = 0
            TlStrpPrgrssBr.Visible = True
        Else
            TlStrpPrgrssBr.Visible = False
            TlStrpPrgrssBr.Value = 0
        End If

    End Sub

    ''' <summary>
    ''' Builds a five-line warning from the language dictionary. The boot command is sent only if
    ''' the user presses OK; Cancel leaves everything unchanged.
    ''' </summary>
    Private Sub SetDeviceBootMode()
        Dim DvcWrnMsg As String = ""

        DvcWrnMsg = languageDict("Msg1") & vbCrLf
        DvcWrnMsg = DvcWrnMsg & languageDict("Msg2") & vbCrLf
        DvcWrnMsg = DvcWrnMsg & languageDict("Msg3") & vbCrLf
        DvcWrnMsg = DvcWrnMsg & languageDict("Msg4") & vbCrLf
        DvcWrnMsg = DvcWrnMsg & languageDict("Msg5") & vbCrLf

        If (MessageBox.Show(DvcWrnMsg, languageDict("Warning") & "!", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.OK) Then
            MBVariable.SendBootCommand()
            ' Success is judged by MBVariable.UsbBufWrSucces after the send. Only on success is
            ' ScanModeActive cleared and the "sent" status shown.
            If MBVariable.UsbBufWrSucces Then
                TlStrpLbl1_DataSts.Text = languageDict("SentBootCmd")
                ScanModeActive = False
            Else
                TlStrpLbl1_DataSts.Text = languageDict("NotSentBootCmd")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Does not boot the device directly; it only marks a DevBoot request as pending with a fast
    ''' response.
    ''' </summary>
    Private Sub BtMdTlStrpMnItm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtMdTlStrpMnItm.Click
        If MBVariable.AllEvntEnb Then
            RequestType = ComandType.DevBoot
            RequestPending = True
            MBVariable.FastRqstRspns = True
        End If
    End Sub


    ''' <summary>
    ''' Selecting modem index 1 forces baud index 5 and locks the baud combo. Any other selection
    ''' unlocks it but keeps the chosen baud.
    ''' </summary>
    Private Sub CmbBx_Cnfg_MdmSlct_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Cnfg_MdmSlct.SelectedIndexChanged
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

#Region "Reset Buttons Manage"

    ''' <summary>
    ''' The general reset buttons follow sts directly. Each engine-service button is enabled only
    ''' when sts is True and its CntrsEngSrvVisual flag is set, so hidden service counters cannot be
    ''' reset.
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
    ''' Maps a counter index to a one-bit reset code and a localized prompt, then passes the code to
    ''' ResetDevCounters only after the user confirms.
    ''' </summary>
    Private Sub CountersReset(ByVal CntrIx As Integer)
        Dim msg As String
        Dim RstrtReq As Boolean
        Dim ResData As UShort

        Try
            msg = Nothing
            ResData = 0
            ' Codes by index: 1→1, 2→2, 7→8, 9→16, 11→32, 4→64, 5→128, 6→256. Index 13 sends 511,
            ' which has bits 0 through 8 all set. Any other index leaves msg as Nothing and
            ' ResData as 0, and the dialog is still shown.
            Select Case CntrIx
                Case 1
                    msg = languageDict("Msg1CntrRst")
                    ResData = 1
                Case 2
                    msg = languageDict("Msg2CntrRst")
                    ResData = 2
                Case 4
                    msg = languageDict("Msg4CntrRst")
                    ResData = 64
                Case 5
                    msg = languageDict("Msg5CntrRst")
                    ResData = 128
                Case 6
                    msg = languageDict("Msg6CntrRst")
                    ResData = 256
                Case 7
                    msg = languageDict("Msg7CntrRst")
                    ResData = 8
                Case 9
                    msg = languageDict("Msg9CntrRst")
                    ResData = 16
                Case 11
                    msg = languageDict("Msg11CntrRst")
                    ResData = 32
                Case 13
                    msg = languageDict("Msg13CntrRst")
                    ResData = 511
            End Select

            RstrtReq = MsgBox(msg, MsgBoxStyle.OkCancel + MsgBoxStyle.Critical + MsgBoxStyle.Question, languageDict("CounterReset") + "!") = MsgBoxResult.Ok

            If RstrtReq Then
                Call ResetDevCounters(ResData)
            End If
        Catch ex As Exception
            ' Any exception, including one from the dictionary lookup, cancels the reset.
            RstrtReq = False
            If DebugMessageEnable Then MsgBox("CountersReset() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try


    End Sub
#End Region

#Region "Set Page"

    ''' <summary>
    ''' Enables or disables all twelve user-page parameter combos together.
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
    ''' Converts a combo selection into a shadow-label index by shifting it past gaps in the label
    ''' numbering. Indexes up to 51 stay the same. 52–55 become 54–57, 56–60 become 77–81, and 61–65
    ''' become 91–95. Anything above 65 becomes -1.
    ''' </summary>
    Public Sub SetUsrPgSdwLblIx(ByVal SdwIx As Integer, ByVal CmbBxIx As Integer)
        Try

            ' A negative selection such as -1 (nothing selected) also passes here and is stored
            ' unchanged. For example, 57 + 21 = 78.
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
            ' An SdwIx outside UsrPgSdwLblIx raises an exception that is caught here, so no entry
            ' is written.
            If DebugMessageEnable Then MsgBox("SetUsrPgSdwLblIx() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

#End Region


#Region "SetStatusLedOnOff"
    ''' <summary>
    ''' Unpacks LED states: element i of DevLedBytSts holds eight 2-bit fields, and field j (at bit
    ''' 2*j) goes to DevLedSts(i*8 + j), giving 32 entries. For example, element 1 with bits 4–5
    ''' equal to 2 gives DevLedSts(10) = 2. The Refresh methods only test each entry for zero or
    ''' nonzero.
    ''' </summary>
    Private Sub SetLedStatus()
        Try
            For i = 0 To 3
                For j = 0 To 7
                    ' Masking with 3 keeps just the two bits for this LED after the shift.
                    MBVariable.DevLedSts(i * 8 + j) = (MBVariable.DevLedBytSts(i) >> (2 * j)) And 3
                Next
            Next
            ' Device type 1 uses the D700 index mapping, all others the D500 mapping.
            If DeviceType = 1 Then
                RefreshD700KBLeds()
            Else
                RefreshD500KBLeds()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' D500 panel mapping: Man 15, Test 8, Run 9, Auto 10, Stop 11, MC 12 with override 14, and GC
    ''' 7. Image index 0 means off and 2 means on. The Man button is made non-clickable, but it
    ''' still shows LED 15.
    ''' </summary>
    Private Sub RefreshD500KBLeds()

        ' The image set here is immediately replaced by the LED 15 check below; the disable
        ' happens only when the button is still enabled.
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

        ' LED 14 takes priority. When it is nonzero, MC shows image 4 regardless of LED 12.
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

        ' The single-line diagram is refreshed last, from the same DevLedSts snapshot.
        SetCntctrD500()
    End Sub

    ''' <summary>
    ''' Chooses one of four diagram images: index = (LED 1 on ? 1 : 0) + (LED 0 on ? 2 : 0). The
    ''' four branches cover every combination, so an image is always assigned.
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
    ''' D700 panel mapping: Man 10, Test 8, Run 12, Auto 9, Stop 11, MC 21 with override 20, and GC
    ''' 13. Unlike the D500, the Man button is re-enabled here.
    ''' </summary>
    Private Sub RefreshD700KBLeds()

        If Btn_Pnl_Man.Enabled = False Then
            Btn_Pnl_Man.Enabled = True

        End If

        If (MBVariable.DevLedSts(10) = 0) Then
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

        ' LED 20 takes priority over LED 21, just as LED 14 overrides LED 12 on the D500.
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
    ''' Same four-image rule as SetCntctrD500, using LED 23 in place of LED 1 and LED 14 in place of
    ''' LED 0.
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
    ''' Performs the simulated key press as a single register write of ButIx to address 8193.
    ''' Glb_WriteSingleRegister takes no arguments, so the data and address globals must be set
    ''' before calling it. SimButEnb is set back to True whether the write succeeds or throws.
    ''' </summary>
    Public Sub SendSimulateButton(ByVal ButIx As UShort)
        Dim ex As Exception
        Try
            MBVariable.MBRegisterDataVar = ButIx
            MBVariable.MBDtAddrVar = 8193
            MBVariable.Glb_WriteSingleRegister()
            MBVariable.SimButEnb = True
        Catch ex
            MBVariable.SimButEnb = True
        End Try
    End Sub

    ''' <summary>
    ''' Queues a simulated press. A ButIx of 0 is ignored. SimButEnb is cleared and the button is
    ''' saved in MBVariable.SimButton before the DevSimuButton request is marked pending with a fast
    ''' response. Within this file, SimButEnb is set back to True only by SendSimulateButton or by
    ''' an exception here.
    ''' </summary>
    Private Sub PrepareSimButton(ByVal ButIx As UShort)
        Dim ex As Exception
        Try
            If ButIx > 0 Then
                MBVariable.SimButEnb = False
                MBVariable.SimButton = ButIx
                RequestType = ComandType.DevSimuButton
                RequestPending = True
                MBVariable.FastRqstRspns = True

            End If
        Catch ex
            MBVariable.SimButEnb = True
        End Try

    End Sub

#End Region

End Class
End Namespace
