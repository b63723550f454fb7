' Drives the main form's front-panel view and several configuration-page helpers. SetLedStatus
' unpacks packed LED words into DevLedSts. The refresh routines then turn DevLedSts into button
' and single-line images, taken from the DevBtnImg set that InitPnlButton builds. A panel press is
' queued by PrepareSimButton as a pending request and written to a device register by
' SendSimulateButton, with SimButEnb gating the sequence. Other helpers compute frequency limit
' labels, progress-bar sizes, counter reset masks and user-page label indices, draw the LCD from
' read registers, and load parameters from a .prm file.
Imports D9001D.MainControlModule
Imports D9001D.MBVariable
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Math

Namespace D9001D
Partial Public Class MainFrm_D100
    Inherits Form

    ''' <summary>
    ''' Set labels of Mains Frequency Low and High Alarm Limit
    ''' </summary>
    ''' <param name="RowIx">Index of Low or High Alarm limits</param>
    ''' <remarks>
    ''' </remarks>
    Private Sub MainsFrqLimLblSet(ByVal RowIx As Integer)
        Dim tempDecVar1, tempDecVar2, tempDecVar3, tempDecVar As Decimal
        Dim NomVal1(), NomVal2(), NomVal3() As Decimal
        ' Element 1 of each of the three nominal value sets is the base for one column of labels
        ' (Val, Val1, Val2).
        NomVal1 = NomValSet(0)
        NomVal2 = NomValSet(1)
        NomVal3 = NomValSet(2)
        tempDecVar1 = NomVal1(1)
        tempDecVar2 = NomVal2(1)
        tempDecVar3 = NomVal3(1)
        ' Each limit is a percentage offset from the nominal, so a nominal of 50 with a limit of
        ' -10 gives 50 + (50 * -10) / 100 = 45.0. RowIx 0 updates only the low labels, 1 only the
        ' high labels, and 255 both; any other value changes nothing.
        Select Case RowIx
            Case 0
                tempDecVar = tempDecVar1 + (tempDecVar1 * NumUpDwn_Cnfg_FrqLLim.Value) / 100
                Lbl_Cnfg_FrqLLim_Val.Text = String.Format("{0:0.0}", tempDecVar)
                tempDecVar = tempDecVar2 + (tempDecVar2 * NumUpDwn_Cnfg_FrqLLim.Value) / 100
                Lbl_Cnfg_FrqLLim_Val1.Text = String.Format("{0:0.0}", tempDecVar)
                tempDecVar = tempDecVar3 + (tempDecVar3 * NumUpDwn_Cnfg_FrqLLim.Value) / 100
                Lbl_Cnfg_FrqLLim_Val2.Text = String.Format("{0:0.0}", tempDecVar)
            Case 1
                tempDecVar = tempDecVar1 + (tempDecVar1 * NumUpDwn_Cnfg_FrqHLim.Value) / 100
                Lbl_Cnfg_FrqHLim_Val.Text = String.Format("{0:0.0}", tempDecVar)
                tempDecVar = tempDecVar2 + (tempDecVar2 * NumUpDwn_Cnfg_FrqHLim.Value) / 100
                Lbl_Cnfg_FrqHLim_Val1.Text = String.Format("{0:0.0}", tempDecVar)
                tempDecVar = tempDecVar3 + (tempDecVar3 * NumUpDwn_Cnfg_FrqHLim.Value) / 100
                Lbl_Cnfg_FrqHLim_Val2.Text = String.Format("{0:0.0}", tempDecVar)
            Case 255
                tempDecVar = tempDecVar1 + (tempDecVar1 * NumUpDwn_Cnfg_FrqLLim.Value) / 100
                Lbl_Cnfg_FrqLLim_Val.Text = String.Format("{0:0.0}", tempDecVar)
                tempDecVar = tempDecVar2 + (tempDecVar2 * NumUpDwn_Cnfg_FrqLLim.Value) / 100
                Lbl_Cnfg_FrqLLim_Val1.Text = String.Format("{0:0.0}", tempDecVar)
                tempDecVar = tempDecVar3 + (tempDecVar3 * NumUpDwn_Cnfg_FrqLLim.Value) / 100
                Lbl_Cnfg_FrqLLim_Val2.Text = String.Format("{0:0.0}", tempDecVar)

                tempDecVar = tempDecVar1 + (tempDecVar1 * NumUpDwn_Cnfg_FrqHLim.Value) / 100
                Lbl_Cnfg_FrqHLim_Val.Text = String.Format("{0:0.0}", tempDecVar)
                tempDecVar = tempDecVar2 + (tempDecVar2 * NumUpDwn_Cnfg_FrqHLim.Value) / 100
                Lbl_Cnfg_FrqHLim_Val1.Text = String.Format("{0:0.0}", tempDecVar)
                tempDecVar = tempDecVar3 + (tempDecVar3 * NumUpDwn_Cnfg_FrqHLim.Value) / 100
                Lbl_Cnfg_FrqHLim_Val2.Text = String.Format("{0:0.0}", tempDecVar)
        End Select
    End Sub

    ''' <summary>
    ''' Set Background Pic
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private Sub LoadBckgrndPic()
        Dim MyBmp As Image
        MyBmp = Nothing
        ' Only DeviceType 1 or 2 selects an image; any other value leaves the current background
        ' as it is.
        If (DeviceType = 1) Then
            MyBmp = My.Resources.D700a
            Me.BackgroundImage = MyBmp
        ElseIf (DeviceType = 2) Then
            MyBmp = My.Resources.D500a
            Me.BackgroundImage = MyBmp
        End If
    End Sub

    ''' <summary>
    ''' Setup page of Form depending device LED neance
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private Sub SetPageForDevice()
        Dim D200Page As Boolean
        Try
            ' DeviceType 1 gives True here and every other value gives False.
            Select Case DeviceType
                Case 1
                    D200Page = True
                Case 2
                    D200Page = False
                Case Else
                    D200Page = False
            End Select
        Catch ex As Exception
            If (DebugModeErrors) Then
                MsgBox(" SetPageForDevice()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Set counter for progress bar
    ''' </summary>
    ''' <param name="sts"></param>
    ''' <param name="RegCnt"></param>
    ''' <param name="BlckCnt"></param>
    ''' <param name="Cfc"></param>
    ''' <param name="RdWr"></param>
    ''' <remarks>
    ''' </remarks>
    Public Sub SetPrgrssBrVal(ByVal sts As Boolean, Optional ByVal RegCnt As Integer = 64, Optional ByVal BlckCnt As Integer = 32, Optional ByVal Cfc As Integer = 1, Optional ByVal RdWr As Integer = 0)
        ' MaxCnt starts at 0 and stays 0 for a ConnectType outside 0 to 2, so the bar's Maximum
        ' becomes 0 in that case.
        Dim MaxCnt As Integer
        If (sts) Then
            Select Case ConnectType
                ' Connection types 0 and 1 count one step per block for each of Cfc repetitions,
                ' so the defaults give 32 * 1 = 32 steps.
                Case 0
                    MaxCnt = BlckCnt * Cfc
                Case 1
                    MaxCnt = BlckCnt * Cfc
                Case 2
                    ' For type 2 the total register count is split into transfers of
                    ' UsbMaxDataSize registers: 28 when reading (RdWr 0) and 26 when writing.
                    Dim DataSize As Integer
                    DataSize = RegCnt * BlckCnt
                    If (RdWr = 0) Then
                        UsbMaxDataSize = &H1C
                    Else
                        UsbMaxDataSize = &H1A
                    End If
                    ' A partial last transfer counts as a whole one. With the defaults, a read
                    ' gives 2048 \ 28 = 73 remainder 4, so 74 steps; a write gives 2048 \ 26 = 78
                    ' remainder 20, so 79. If DataSize fits in one transfer, MaxCnt stays 0.
                    If (DataSize > UsbMaxDataSize) Then
                        MaxCnt = (CByte(DataSize \ UsbMaxDataSize) * Cfc)
                        If ((DataSize Mod UsbMaxDataSize) > 0) Then
                            MaxCnt = (CByte((DataSize \ UsbMaxDataSize) + 1) * Cfc)
                        End If
                    End If
            End Select
            ' PrgrsBarCnt is reset together with the bar so that later progress counting starts
            ' from zero against the new Maximum.
            PrgrsBarCnt = 0
            TlStrpPrgrssBr.Maximum = MaxCnt
            TlStrpPrgrssBr.Value = 0
            TlStrpPrgrssBr.Visible = True
        Else
            TlStrpPrgrssBr.Visible = False
            TlStrpPrgrssBr.Value = 0
        End If
    End Sub

    Private Sub SetDeviceBootMode()
        Dim msgtext As String = ""
        ' The warning text is built from five localized lines. SendBootCommand runs only when the
        ' user confirms with OK.
        msgtext = languageDict("Msg1") + vbCrLf
        msgtext = msgtext + languageDict("Msg2") + vbCrLf
        msgtext = msgtext + languageDict("Msg3") + vbCrLf
        msgtext = msgtext + languageDict("Msg4") + vbCrLf
        msgtext = msgtext + languageDict("Msg5") + vbCrLf
        If MessageBox.Show(msgtext, languageDict("Warning") + "!", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = DialogResult.OK Then
            SendBootCommand()
            ' UsbBufWrSucces is read after SendBootCommand returns and decides the status text.
            ' ScanModeActive is cleared only when the boot command was sent.
            If (UsbBufWrSucces) Then
                TlStrpLbl1_DataSts.Text = languageDict("SentBootCmd")
                ScanModeActive = False
            Else
                TlStrpLbl1_DataSts.Text = languageDict("NotSentBootCmd")
            End If
        End If
    End Sub

    Private Sub BtMdTlStrpMnItm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtMdTlStrpMnItm.Click
        ' The click does nothing while AllEvntEnb is False. Otherwise it queues request type 10
        ' and flags it as pending with a fast response.
        If AllEvntEnb Then
            RequestType = 10
            RequestPending = True
            FastRqstRspns = True
        End If
    End Sub

    Private Sub CmbBx_Cnfg_MdmSlct_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CmbBx_Cnfg_MdmSlct.SelectedIndexChanged
        If AllEvntEnb Then
            ' Choosing modem index 1 forces baud index 5 and locks the baud box. Any other choice
            ' unlocks it but keeps the current baud selection.
            If (CmbBx_Cnfg_MdmSlct.SelectedIndex = 1) Then
                CmbBx_Cnfg_MdmBaud.SelectedIndex = 5
                CmbBx_Cnfg_MdmBaud.Select()
                CmbBx_Cnfg_MdmBaud.Enabled = False
            Else
                CmbBx_Cnfg_MdmBaud.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Set "Clr" counters, reset button enable or disable
    ''' </summary>
    ''' <param name="sts"></param>
    ''' <remarks>
    ''' </remarks>
    Public Sub SetClrCntrsRstBtn(ByVal sts As Boolean)
        ' The general reset buttons and the run-hours write button follow sts directly.
        Btn_Rst_GenRun.Enabled = sts
        Btn_Rst_GenCrnk.Enabled = sts
        Btn_Rst_AllCntrs.Enabled = sts
        Btn_Rst_GenkW.Enabled = sts
        Btn_Rst_GenkVArI.Enabled = sts
        Btn_Rst_GenkVArC.Enabled = sts
        btn_EngineRunHours_write.Enabled = sts
        ' The three service-counter buttons are enabled only when sts is True and the matching
        ' CntrsEngSrvVisual flag (index 0, 1 or 2) is True; with sts False they are always
        ' disabled.
        If (sts) Then
            If CntrsEngSrvVisual(0) = True Then
                Btn_Rst_EngSrv1.Enabled = True
            Else
                Btn_Rst_EngSrv1.Enabled = False
            End If
            If CntrsEngSrvVisual(1) = True Then
                Btn_Rst_EngSrv2.Enabled = True
            Else
                Btn_Rst_EngSrv2.Enabled = False
            End If
            If CntrsEngSrvVisual(2) = True Then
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
    ''' Set counter reset as button click
    ''' </summary>
    ''' <param name="CntrIx"></param>
    ''' <remarks>
    ''' </remarks>
    Private Sub CountersReset(ByVal CntrIx As Integer)
        Try
            Dim message As String
            message = Nothing
            ' CntrIx is mapped to a bit mask for ResetDevCounters: 1→1, 2→2, 7→8, 9→16, 11→32,
            ' 4→64, 5→128, 6→256. Index 13 gives 511, which has all nine bits 1 to 256 set. Any
            ' other index leaves the command 0 and the message Nothing.
            Dim CntrRstCmd As UInt16 = 0
            Select Case CntrIx
                Case 1
                    message = languageDict("Msg1CntrRst")
                    CntrRstCmd = 1
                Case 2
                    message = languageDict("Msg2CntrRst")
                    CntrRstCmd = 2
                Case 4
                    message = languageDict("Msg4CntrRst")
                    CntrRstCmd = 64
                Case 5
                    message = languageDict("Msg5CntrRst")
                    CntrRstCmd = 128
                Case 6
                    message = languageDict("Msg6CntrRst")
                    CntrRstCmd = 256
                Case 7
                    message = languageDict("Msg7CntrRst")
                    CntrRstCmd = 8
                Case 9
                    message = languageDict("Msg9CntrRst")
                    CntrRstCmd = 16
                Case 11
                    message = languageDict("Msg11CntrRst")
                    CntrRstCmd = 32
                Case 13
                    message = languageDict("Msg13CntrRst")
                    CntrRstCmd = 511
            End Select
            ' The reset is sent only when the confirmation box returns OK; Cancel leaves the
            ' counters untouched.
            If (MsgBox(message, MsgBoxStyle.Critical + MsgBoxStyle.OkCancel + MsgBoxStyle.Question, languageDict("CounterReset") + "!") = MsgBoxResult.Ok) Then
                ResetDevCounters(CntrRstCmd)
            End If
        Catch ex As Exception
            ' Errors are shown only in debug-error mode; otherwise they are swallowed and nothing
            ' is sent.
            If (DebugModeErrors) Then
                MsgBox("CountersReset() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    Public Sub EnbDisUsrPgCmbBx(ByVal sts As Boolean)
        ' All twelve user-page parameter boxes are switched together to the single state sts.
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
    ''' Set UsrPgSdwLblIx
    ''' </summary>
    ''' <param name="SdwIx"></param>
    ''' <param name="CmbBxIx"></param>
    ''' <remarks>
    ''' </remarks>
    Public Sub SetUsrPgSdwLblIx(ByVal SdwIx As Integer, ByVal CmbBxIx As Integer)
        Try
            ' The combo index is mapped to a label index in ranges. 0 to 51 are kept as they are
            ' (negative values too). 52 to 55 add 2, giving 54 to 57. 56 to 60 add 21, giving 77
            ' to 81, so 58 becomes 79. 61 to 65 add 30, giving 91 to 95. Anything above 65 stores
            ' -1.
            If (CmbBxIx <= 51) Then
                UsrPgSdwLblIx(SdwIx) = CmbBxIx
            ElseIf (CmbBxIx >= 52) And (CmbBxIx <= 55) Then
                UsrPgSdwLblIx(SdwIx) = (CmbBxIx + 2)
            ElseIf (CmbBxIx >= 56) And (CmbBxIx <= 60) Then
                UsrPgSdwLblIx(SdwIx) = (CmbBxIx + 21)
            ElseIf CmbBxIx = 61 Then
                UsrPgSdwLblIx(SdwIx) = (CmbBxIx + 30)
            ElseIf CmbBxIx = 62 Then
                UsrPgSdwLblIx(SdwIx) = (CmbBxIx + 30)
            ElseIf CmbBxIx = 63 Then
                UsrPgSdwLblIx(SdwIx) = (CmbBxIx + 30)
            ElseIf CmbBxIx = 64 Then
                UsrPgSdwLblIx(SdwIx) = (CmbBxIx + 30)
            ElseIf CmbBxIx = 65 Then
                UsrPgSdwLblIx(SdwIx) = (CmbBxIx + 30)
            Else
                UsrPgSdwLblIx(SdwIx) = -1
            End If
        Catch ex As Exception
            ' An SdwIx outside UsrPgSdwLblIx raises an exception that is reported only in
            ' debug-error mode, so the array stays unchanged.
            If (DebugModeErrors) Then
                MsgBox("SetUsrPgSdwLblIx() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Set Led Status
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private Sub SetLedStatus()
        Dim i, j As Integer
        Try
            ' Each of the four words DevLedBytSts(0..3) packs eight 2-bit LED states; state j of
            ' word i lands in DevLedSts(i * 8 + j) with a value 0 to 3. For example,
            ' DevLedBytSts(1) = &H0004 gives (4 >> 2) And 3 = 1 in DevLedSts(9).
            For i = 0 To 3
                For j = 0 To 7
                    DevLedSts(i * 8 + j) = (DevLedBytSts(i) >> (2 * j)) And &H3
                Next
            Next
            ' After unpacking, the panel images are redrawn through the D200 refresh path.
            RefreshD200KBLeds()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Refresh Keyboard LEDs
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private Sub RefreshD500KBLeds()
        ' Each button shows image 0 when its LED state is 0 and image 2 for any non-zero state.
        If (DevLedSts(8) = 0) Then
            Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(0)
        Else
            Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(2)
        End If

        If (DevLedSts(9) = 0) Then
            Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(0)
        Else
            Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(2)
        End If

        If (DevLedSts(10) = 0) Then
            Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(0)
        Else
            Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(2)
        End If

        If (DevLedSts(11) = 0) Then
            Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(0)
        Else
            Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(2)
        End If

        ' A non-zero LED 14 takes precedence and shows image 4 on the MC button; only when LED 14
        ' is 0 does LED 12 choose between images 0 and 2.
        If (DevLedSts(14) <> 0) Then
            Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(4)
        Else
            If (DevLedSts(12) = 0) Then
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(0)
            Else
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(2)
            End If
        End If
        If (DevLedSts(7) = 0) Then
            Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(0)
        Else
            Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(2)
        End If
        SetCntctrD500()
    End Sub

    ''' <summary>
    ''' Refresh 200 Keyboard LEDs
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private Sub RefreshD200KBLeds()
        Try
            ' Test and Run share LED 8. With LED 8 at 0 both show image 0. Otherwise LED 0 equal
            ' to 1 lights Test (image 2) and leaves Run at image 0, and any other LED 0 value
            ' lights Run instead.
            If (DevLedSts(8) = 0) Then
                Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(0)
            ElseIf (DevLedSts(0) = 1) Then
                Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(2)
            Else
                Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(0)
            End If

            If (DevLedSts(8) = 0) Then
                Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(0)
            ElseIf (DevLedSts(0) = 1) Then
                Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(0)
            Else
                Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(2)
            End If

            If (DevLedSts(10) = 0) Then
                Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(0)
            Else
                Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(2)
            End If

            If (DevLedSts(11) = 0) Then
                Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(0)
            Else
                Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(2)
            End If

            ' Same MC rule as in RefreshD500KBLeds: LED 14 overrides LED 12.
            If (DevLedSts(14) <> 0) Then
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(4)
            Else
                If (DevLedSts(12) = 0) Then
                    Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(0)
                Else
                    Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(2)
                End If
            End If
            If (DevLedSts(7) = 0) Then
                Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(0)
            Else
                Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(2)
            End If
            ' The single-line picture is updated after the buttons from the same DevLedSts values.
            SetCntctrD500()
        Catch ex As Exception
            If (DebugModeErrors) Then
                MessageBox.Show("MainFrm_D100/RefreshD200KBLeds()" + vbCrLf + vbCrLf + ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Set Control for principal from 200 Keyboard LEDs
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private Sub SetCntctrD500()
        ' LEDs 1 and 0 together select one of four single-line images: index = (LED1 ≠ 0 ? 1 : 0)
        ' + (LED0 ≠ 0 ? 2 : 0). The four branches cover every combination.
        If (DevLedSts(1) = 0) And (DevLedSts(0) = 0) Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(0)
        ElseIf (DevLedSts(1) <> 0) And (DevLedSts(0) = 0) Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(1)
        ElseIf (DevLedSts(1) = 0) And (DevLedSts(0) <> 0) Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(2)
        ElseIf (DevLedSts(1) <> 0) And (DevLedSts(0) <> 0) Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(3)
        End If
    End Sub

    Public Sub SendSimulateButton(ByVal ButIx As UInt16)
        Try
            ' The button index is passed through the shared Modbus variables and written as a
            ' single register at address 8193.
            MBRegisterDataVar = ButIx
            MBDtAddrVar = 8193
            Glb_WriteSingleRegister()
            ' SimButEnb is set back to True whether the write succeeds or throws, so the
            ' simulation sequence is not left locked.
            SimButEnb = True
        Catch ex As Exception
            SimButEnb = True
        End Try
    End Sub

    Private Sub PrepareSimButton(ByVal ButIx As UInt16)
        Try
            ' A button index of 0 is ignored. Otherwise SimButEnb is cleared, the index is kept in
            ' SimButton, and request type 12 is queued as pending with a fast response.
            If (ButIx > 0) Then
                SimButEnb = False
                SimButton = ButIx
                RequestType = 12
                RequestPending = True
                FastRqstRspns = True
            End If
        Catch ex As Exception
            SimButEnb = True
        End Try
    End Sub

    Private Sub InitPnlButton()
        Try
            ' MyBtnImg must exist before any refresh routine runs, because those routines index
            ' its image arrays; each button starts on image 0.
            MyBtnImg = New DevBtnImg
            SetPnlButtonPro(Btn_Pnl_Test, MyBtnImg.TestBtnImg)
            SetPnlButtonPro(Btn_Pnl_Run, MyBtnImg.RunBtnImg)
            SetPnlButtonPro(Btn_Pnl_Auto, MyBtnImg.AutoBtnImg)
            SetPnlButtonPro(Btn_Pnl_Stop, MyBtnImg.StopBtnImg)
            SetPnlButtonPro(Btn_Pnl_Down, MyBtnImg.DownBtnImg)
            SetPnlButtonPro(Btn_Pnl_Up, MyBtnImg.UpBtnImg)
            SetPnlButtonPro(Btn_Pnl_MC, MyBtnImg.MCBBtnImg)
            SetPnlButtonPro(Btn_Pnl_GC, MyBtnImg.GCBBtnImg)
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(0)
            PctrBx_SnglLine.BackgroundImageLayout = ImageLayout.Zoom
        Catch ex As Exception
            If (DebugModeErrors) Then
                MsgBox("InitPnlButton() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Each panel button is made flat and borderless with transparent hover and press colors, so
    ''' only its zoomed background image shows. It starts on element 0 of its image array.
    ''' </summary>
    Private Sub SetPnlButtonPro(ByRef PnlBtn As Button, ByVal PnlBtnImg As Bitmap())
        Try
            PnlBtn.Text = ""
            PnlBtn.FlatStyle = FlatStyle.Flat
            PnlBtn.FlatAppearance.BorderSize = 0
            PnlBtn.FlatAppearance.MouseDownBackColor = Color.Transparent
            PnlBtn.FlatAppearance.MouseOverBackColor = Color.Transparent
            PnlBtn.BackgroundImage = PnlBtnImg(0)
            PnlBtn.BackgroundImageLayout = ImageLayout.Zoom
        Catch ex As Exception
            If (DebugModeErrors) Then
                MsgBox("SetPnlButtonPro() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    Private Sub DrawLcdPic()
        Dim I As Integer
        Dim J As Integer
        ' The previous LCD bitmap is disposed before it is replaced, releasing its GDI resources
        ' on every redraw.
        If (Not MyLcdBitmap Is Nothing) Then
            MyLcdBitmap.Dispose()
        End If
        ' MBRdRegBuf is read as 8 pages of 64 words, 512 in all. Pixels not set keep the new
        ' bitmap's transparent default.
        MyLcdBitmap = New Bitmap(128, 64)
        For I = 0 To 7
            For J = 0 To 63
                Dim TempWrdByte1 As Byte
                Dim TempWrdByte2 As Byte
                Dim K As Integer
                Dim TempInt1 As Integer
                Dim TempInt2 As Integer
                ' Each word holds two columns: its low byte draws column 2J and its high byte
                ' column 2J + 1.
                TempWrdByte1 = CByte(MBRdRegBuf(I * 64 + J) And &HFF)
                TempWrdByte2 = CByte(MBRdRegBuf(I * 64 + J) >> 8 And &HFF)
                For K = 0 To 7
                    TempInt2 = 63 - (8 * I + K)
                    TempInt1 = J * 2
                    If ((TempWrdByte1 And CByte(Pow(2, K))) <> 0) Then
                        MyLcdBitmap.SetPixel(TempInt1, TempInt2, Color.Navy)
                    End If
                    If ((TempWrdByte2 And CByte(Pow(2, K))) <> 0) Then
                        MyLcdBitmap.SetPixel(TempInt1 + 1, TempInt2, Color.Navy)
                    End If
                Next
            Next
        Next
        PctrBx_Lcd.Image = MyLcdBitmap
    End Sub

    Private Sub ReadFromFile()
        ' The file, device, write and boot-menu actions are disabled while the dialog is open.
        ' Their earlier states are saved so they can be restored afterwards; the boot-menu state
        ' is kept in the field BtMdTlStrpMnItmSts.
        Btn_RdFrmFile.Enabled = False
        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        Dim sts_Btn_RdFrmDev As Boolean = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False
        Dim sts_Btn_WrToDev As Boolean = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False
        Dim sts_Btn_WrToFile As Boolean = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False
        Dim sts_Btn_Scd_Evnt_Write As Boolean = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False
        Dim OFDlg As New OpenFileDialog()
        With OFDlg
            .Title = languageDict("ParametersLoadFromFile") 'Prm Read From File
            .Filter = "Prm File (*.prm)|*.prm"
            .AddExtension = True
            .FilterIndex = 1
            .RestoreDirectory = True
            .InitialDirectory = CnfgPrmPathStr
            ' FileSaveTime is set to the current time before the dialog is shown, whatever the
            ' user then chooses.
            FileSaveTime = Now
            If (.ShowDialog() = DialogResult.OK) Then
                ' MBRdRegBuf is passed to PrmtrsLoadToPrm. The configuration and page setup calls
                ' run in this order only when it returns True.
                If (PrmtrsLoadToPrm(.FileName, MBRdRegBuf)) Then
                    GetDeviceCnfgAllFrmFile()
                    InitCnfgDigIO()
                    SetPageModuleConfig()
                    SetPageGensConfig()
                    SetPageMainsConfig()
                    SetPageEngConfig()
                    SetPageCommConfig()
                    MsgBox(languageDict("ReadOK!"), MsgBoxStyle.Information, MsgBxPrgTitleStr) 'Parameters loaded successfully!
                    ' A successful load marks the device writeable and forces the write-to-device
                    ' and write-to-file buttons on when the states are restored.
                    DeviceIsWriteable = True
                    sts_Btn_WrToDev = True
                    sts_Btn_WrToFile = True
                End If
                ' The chosen folder is remembered in the settings even when the load fails, so the
                ' next dialog opens there.
                Dim fi As New FileInfo(.FileName)
                CnfgPrmPathStr = fi.DirectoryName
                My.Settings.CnfgPrmPath = CnfgPrmPathStr
            End If
        End With
        OFDlg = Nothing
        ' The read-from-file button is always re-enabled; the others get back their saved or
        ' updated states.
        Btn_RdFrmFile.Enabled = True
        Btn_RdFrmDev.Enabled = sts_Btn_RdFrmDev
        Btn_WrToDev.Enabled = sts_Btn_WrToDev
        Btn_WrToFile.Enabled = sts_Btn_WrToFile
        Btn_Scd_Evnt_Write.Enabled = sts_Btn_Scd_Evnt_Write
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
    End Sub

End Class
End Namespace
