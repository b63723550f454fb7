' Drives the device page of the main form: it derives limit labels from nominal values, sizes the
' transfer progress bar, confirms and queues boot and counter-reset commands, and mirrors the
' device's front panel. LED states arrive packed in DevLedBytSts; SetLedStatus unpacks them into
' DevLedSts, and the refresh methods turn those states into button and single-line images from the
' DevBtnImg set that InitPnlButton creates, so InitPnlButton has to run before any refresh.
' Panel-button presses go through two steps: PrepareSimButton only queues a request and locks
' SimButEnb, and SendSimulateButton performs the register write and releases the lock. Several
' actions only set the shared request fields RequestType, RequestPending and FastRqstRspns instead
' of doing I/O. MBRdRegBuf is both the source DrawLcdPic renders from and the buffer ReadFromFile
' fills from a parameter file.
Imports System.Threading
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.IO
Imports System.IO.Ports
Imports System.Management
Imports Microsoft.Win32
Imports System.Windows.Forms.DataVisualization.Charting
Imports AquaGauge

Namespace D9001D
Partial Public Class MainFrm_D102
    Inherits System.Windows.Forms.Form

#Region "Form Non Designer Variable Definition"
#End Region

#Region "Thread Variable Definitions Area"
#End Region

#Region "General Updates Functions"

    ''' <summary>
    ''' Recomputes the limit labels from the percentage offsets in the two up-down controls: each
    ''' label shows Base + Base * percent / 100, with Base taken from element 1 of the arrays
    ''' NomValSet returns for indices 0, 1 and 2. RowIx 0 refreshes the low-limit row, 1 the
    ''' high-limit row and 255 both; any other value changes nothing.
    ''' </summary>
    Private Sub MainsFrqLimLblSet(ByVal RowIx As Integer)

        Dim mFrqLLim(2), mFrqHLim(2), mVltgLim(2) As Decimal
        Dim BaseVal As Decimal
        Dim NewVal As Decimal

        ' The arrays declared above are replaced by whatever NomValSet returns, so only element 1
        ' of each is read and each must have at least two elements.
        mFrqLLim = NomValSet(0)
        mFrqHLim = NomValSet(1)
        mVltgLim = NomValSet(2)

        BaseVal = mFrqLLim(1)
        Select Case RowIx
            Case 0
                ' Example: a base of 50 and an up-down value of -10 give 50 + 50 * -10 / 100 = 45,
                ' shown as "45.0"; the format rounds to one decimal.
                NewVal = BaseVal + (BaseVal * NumUpDwn_Cnfg_FrqLLim.Value / 100) : Lbl_Cnfg_FrqLLim_Val.Text = String.Format("{0:0.0}", NewVal)
                BaseVal = mFrqHLim(1)
                NewVal = BaseVal + (BaseVal * NumUpDwn_Cnfg_FrqLLim.Value / 100) : Lbl_Cnfg_FrqLLim_Val1.Text = String.Format("{0:0.0}", NewVal)
                BaseVal = mVltgLim(1)
                NewVal = BaseVal + (BaseVal * NumUpDwn_Cnfg_FrqLLim.Value / 100) : Lbl_Cnfg_FrqLLim_Val2.Text = String.Format("{0:0.0}", NewVal)

            Case 1
                NewVal = BaseVal + (BaseVal * NumUpDwn_Cnfg_FrqHLim.Value / 100) : Lbl_Cnfg_FrqHLim_Val.Text = String.Format("{0:0.0}", NewVal)
                BaseVal = mFrqHLim(1)
                NewVal = BaseVal + (BaseVal * NumUpDwn_Cnfg_FrqHLim.Value / 100) : Lbl_Cnfg_FrqHLim_Val1.Text = String.Format("{0:0.0}", NewVal)
                BaseVal = mVltgLim(1)
                NewVal = BaseVal + (BaseVal * NumUpDwn_Cnfg_FrqHLim.Value / 100) : Lbl_Cnfg_FrqHLim_Val2.Text = String.Format("{0:0.0}", NewVal)

            ' Runs the six label updates of cases 0 and 1 in sequence; BaseVal is reloaded from
            ' mFrqLLim before the high-limit row because the first block left it at the voltage
            ' base.
            Case 255
                NewVal = BaseVal + (BaseVal * NumUpDwn_Cnfg_FrqLLim.Value / 100) : Lbl_Cnfg_FrqLLim_Val.Text = String.Format("{0:0.0}", NewVal)
                BaseVal = mFrqHLim(1)
                NewVal = BaseVal + (BaseVal * NumUpDwn_Cnfg_FrqLLim.Value / 100) : Lbl_Cnfg_FrqLLim_Val1.Text = String.Format("{0:0.0}", NewVal)
                BaseVal = mVltgLim(1)
                NewVal = BaseVal + (BaseVal * NumUpDwn_Cnfg_FrqLLim.Value / 100) : Lbl_Cnfg_FrqLLim_Val2.Text = String.Format("{0:0.0}", NewVal)

                BaseVal = mFrqLLim(1)
                NewVal = BaseVal + (BaseVal * NumUpDwn_Cnfg_FrqHLim.Value / 100) : Lbl_Cnfg_FrqHLim_Val.Text = String.Format("{0:0.0}", NewVal)
                BaseVal = mFrqHLim(1)
                NewVal = BaseVal + (BaseVal * NumUpDwn_Cnfg_FrqHLim.Value / 100) : Lbl_Cnfg_FrqHLim_Val1.Text = String.Format("{0:0.0}", NewVal)
                BaseVal = mVltgLim(1)
                NewVal = BaseVal + (BaseVal * NumUpDwn_Cnfg_FrqHLim.Value / 100) : Lbl_Cnfg_FrqHLim_Val2.Text = String.Format("{0:0.0}", NewVal)
        End Select
    End Sub

    Private Sub LoadBckgrndPic()

        Dim DevicePic As System.Drawing.Image = Nothing

        ' Device types 1 and 2 each select a resource image; any other type leaves DevicePic as
        ' Nothing.
        If (DeviceType = 1) Then : DevicePic = My.Resources.D700a
        ElseIf (DeviceType = 2) Then : DevicePic = My.Resources.D500a
        End If

    End Sub

    Private Sub SetPageForDevice()

        Dim mEnable As Boolean

        Try
            ' Only DeviceType 1 yields True; type 2 and every other value yield False.
            Select Case DeviceType
                Case 1
                    mEnable = True
                Case 2
                    mEnable = False
                Case Else
                    mEnable = False
            End Select

        Catch ex As Exception
            If (blnEnableErrMssg) Then : MsgBox(" SetPageForDevice()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

#End Region

#Region "General Buttons & Indicators Function Area"

    ''' <summary>
    ''' Prepares the status-strip progress bar for a transfer when sts is True, or hides and zeroes
    ''' it when False. The maximum is the expected number of steps: BlckCnt * Cfc for connection
    ''' types 0 and 1, and for type 2 the number of packets needed to carry RegCnt * BlckCnt values,
    ''' times Cfc. Any other ConnectType leaves the maximum at 0.
    ''' </summary>
    Public Sub SetPrgrssBrVal(ByVal sts As Boolean, Optional ByVal RegCnt As Integer = 64, Optional ByVal BlckCnt As Integer = 32, Optional ByVal Cfc As Integer = 1, Optional ByVal RdWr As Integer = 0)

        Dim PrgrsBrSetVal As Integer
        Dim PckVal As Integer

        If (sts) Then
            Select Case ConnectType
                Case 0
                    PrgrsBrSetVal = (BlckCnt * Cfc)

                Case 1
                    PrgrsBrSetVal = (BlckCnt * Cfc)

                Case 2

                    ' The packet count is a ceiling division. Example with the defaults on a read:
                    ' 64 * 32 = 2048 values, 2048 \ 28 = 73 with remainder 4, so 74 packets and a
                    ' maximum of 74 when Cfc is 1. A write uses 26 per packet: 2048 \ 26 = 78
                    ' remainder 20, so 79.
                    PckVal = RegCnt * BlckCnt
                    ' UsbMaxDataSize is not a local, so the packet size set here persists after
                    ' this call.
                    If (RdWr = 0) Then : UsbMaxDataSize = 28
                    Else : UsbMaxDataSize = 26
                    End If

                    ' When the whole transfer fits in one packet this branch is skipped and the
                    ' maximum stays 0. CByte accepts only 0..255, so a quotient above 255 raises
                    ' OverflowException to the caller.
                    If (PckVal > UsbMaxDataSize) Then
                        PrgrsBrSetVal = (CByte(PckVal \ UsbMaxDataSize) * Cfc)
                        If ((PckVal Mod UsbMaxDataSize) > 0) Then : PrgrsBrSetVal = (CByte((PckVal \ UsbMaxDataSize) + 1) * Cfc)
                        End If
                    End If
            End Select

            ' The shared counter and the bar value are reset together so the next transfer starts
            ' from zero against the new maximum.
            PrgrsBarCnt = 0
            TlStrpPrgrssBr.Maximum = PrgrsBrSetVal
            TlStrpPrgrssBr.Value = 0
            TlStrpPrgrssBr.Visible = True

        Else : TlStrpPrgrssBr.Visible = False
            TlStrpPrgrssBr.Value = 0
        End If

    End Sub
#End Region

#Region "User Page Functions"

    ''' <summary>
    ''' Shows a five-line localized warning and sends the boot command only when the user presses
    ''' OK; Cancel does nothing. UsbBufWrSucces is read right after SendBootCommand to pick the
    ''' status text, and scan mode is switched off only on a successful send.
    ''' </summary>
    Private Sub SetDeviceBootMode()

        Dim IntrptMsg As String = ""

        IntrptMsg = languageDict("Msg1") & vbCrLf
        IntrptMsg = IntrptMsg & languageDict("Msg2") & vbCrLf
        IntrptMsg = IntrptMsg & languageDict("Msg3") & vbCrLf
        IntrptMsg = IntrptMsg & languageDict("Msg4") & vbCrLf
        IntrptMsg = IntrptMsg & languageDict("Msg5") & vbCrLf

        If (MessageBox.Show(IntrptMsg, languageDict("Warning") & "!", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.OK) Then
            SendBootCommand()
            If (UsbBufWrSucces) Then
                TlStrpLbl1_DataSts.Text = languageDict("SentBootCmd")
                ScanModeActive = False
            Else : TlStrpLbl1_DataSts.Text = languageDict("NotSentBootCmd")
            End If
        End If

    End Sub

    ''' <summary>
    ''' The click does no I/O itself: while AllEvntEnb is True it records request 10 in the shared
    ''' request fields and marks it pending with a fast response; while False the click is ignored.
    ''' </summary>
    Private Sub BtMdTlStrpMnItm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtMdTlStrpMnItm.Click

        If (AllEvntEnb = True) Then : RequestType = 10 : RequestPending = True : FastRqstRspns = True
        End If

    End Sub

    ''' <summary>
    ''' Choosing modem entry 1 forces baud entry 5 and locks the baud box; any other entry unlocks
    ''' it without changing the baud. Skipped entirely while AllEvntEnb is False, so selections made
    ''' with events disabled leave the baud box as it was.
    ''' </summary>
    Private Sub CmbBx_Cnfg_MdmSlct_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Cnfg_MdmSlct.SelectedIndexChanged

        If (AllEvntEnb = True) Then
            If (CmbBx_Cnfg_MdmSlct.SelectedIndex = 1) Then : CmbBx_Cnfg_MdmBaud.SelectedIndex = 5
                CmbBx_Cnfg_MdmBaud.Select()
                CmbBx_Cnfg_MdmBaud.Enabled = False
            Else : CmbBx_Cnfg_MdmBaud.Enabled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' With sts False every reset button is disabled. With sts True the general buttons are
    ''' enabled, but each of the three service buttons is enabled only if its CntrsEngSrvVisual
    ''' entry is True.
    ''' </summary>
    Public Sub SetClrCntrsRstBtn(ByVal sts As Boolean)

        Btn_Rst_GenRun.Enabled = sts
        Btn_Rst_GenCrnk.Enabled = sts

        Btn_Rst_AllCntrs.Enabled = sts
        Btn_Rst_GenkW.Enabled = sts
        Btn_Rst_GenkVArI.Enabled = sts
        Btn_Rst_GenkVArC.Enabled = sts

        btn_EngineRunHours_write.Enabled = sts

        If (sts) Then
            If (CntrsEngSrvVisual(0)) Then : Btn_Rst_EngSrv1.Enabled = True
            Else : Btn_Rst_EngSrv1.Enabled = False : End If
            If (CntrsEngSrvVisual(1)) Then : Btn_Rst_EngSrv2.Enabled = True
            Else : Btn_Rst_EngSrv2.Enabled = False : End If
            If (CntrsEngSrvVisual(2)) Then : Btn_Rst_EngHrs3.Enabled = True
            Else : Btn_Rst_EngHrs3.Enabled = False : End If
        Else : Btn_Rst_EngSrv1.Enabled = False
            Btn_Rst_EngSrv2.Enabled = False
            Btn_Rst_EngHrs3.Enabled = False
        End If

    End Sub


    ''' <summary>
    ''' Maps a counter index to a bit mask for ResetDevCounters after a confirmation dialog. The
    ''' masks are single bits except for index 13, whose 511 has bits 0 through 8 all set. An index
    ''' not listed, for example 3 or 8, leaves msgstr Nothing and the mask 0; the dialog is still
    ''' shown and OK passes 0.
    ''' </summary>
    Private Sub CountersReset(ByVal CntrIx As Integer)

        Dim DoInit As Boolean
        Dim msgstr As String = Nothing
        Dim ResetRegVal As UShort = 0

        Try
            Select Case CntrIx

                Case 1
                    msgstr = languageDict("Msg1CntrRst") : ResetRegVal = 1
                Case 2
                    msgstr = languageDict("Msg2CntrRst") : ResetRegVal = 2
                Case 4
                    msgstr = languageDict("Msg4CntrRst") : ResetRegVal = 64
                Case 5
                    msgstr = languageDict("Msg5CntrRst") : ResetRegVal = 128
                Case 6
                    msgstr = languageDict("Msg6CntrRst") : ResetRegVal = 256
                Case 7
                    msgstr = languageDict("Msg7CntrRst") : ResetRegVal = 8
                Case 9
                    msgstr = languageDict("Msg9CntrRst") : ResetRegVal = 16
                Case 11
                    msgstr = languageDict("Msg11CntrRst") : ResetRegVal = 32
                Case 13
                    msgstr = languageDict("Msg13CntrRst") : ResetRegVal = 511
            End Select

            ' Only the OK button confirms; any other result leaves DoInit False and nothing is
            ' sent.
            DoInit = MsgBox(msgstr, MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, languageDict("CounterReset") & "!") = MsgBoxResult.Ok

            If (DoInit) Then : ResetDevCounters(ResetRegVal)
            End If

        Catch ex As Exception
            If (blnEnableErrMssg) Then : MsgBox("CountersReset() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Enables or disables all twelve user-page parameter combo boxes together.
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
    ''' Converts a combo-box index into a label index stored at UsrPgSdwLblIx(SdwIx). Values up to
    ''' 51 pass through unchanged, negative ones included; 52..55 map to 54..57, 56..60 to 77..81
    ''' and 61..65 to 91..95; anything above 65 gives -1. Examples: 53 gives 55, 58 gives 79, 63
    ''' gives 93. An SdwIx outside the array is caught and reported only when messages are enabled.
    ''' </summary>
    Public Sub SetUsrPgSdwLblIx(ByVal SdwIx As Integer, ByVal CmbBxIx As Integer)

        Try
            If (CmbBxIx <= 51) Then : UsrPgSdwLblIx(SdwIx) = CmbBxIx
            ElseIf ((CmbBxIx >= 52) And (CmbBxIx <= 55)) Then : UsrPgSdwLblIx(SdwIx) = CmbBxIx + 2
            ElseIf ((CmbBxIx >= 56) And (CmbBxIx <= 60)) Then : UsrPgSdwLblIx(SdwIx) = CmbBxIx + 21
            ElseIf (CmbBxIx = 61) Then : UsrPgSdwLblIx(SdwIx) = CmbBxIx + 30
            ElseIf (CmbBxIx = 62) Then : UsrPgSdwLblIx(SdwIx) = CmbBxIx + 30
            ElseIf (CmbBxIx = 63) Then : UsrPgSdwLblIx(SdwIx) = CmbBxIx + 30
            ElseIf (CmbBxIx = 64) Then : UsrPgSdwLblIx(SdwIx) = CmbBxIx + 30
            ElseIf (CmbBxIx = 65) Then : UsrPgSdwLblIx(SdwIx) = CmbBxIx + 30
            Else : UsrPgSdwLblIx(SdwIx) = -1
            End If

        Catch ex As Exception
            If (blnEnableErrMssg) Then : MsgBox("SetUsrPgSdwLblIx() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

#End Region

#Region "D200 Related Function Area"

    ''' <summary>
    ''' Unpacks four elements of DevLedBytSts into the 32 entries of DevLedSts, eight 2-bit fields
    ''' per element, with bits 2j and 2j+1 going to entry i*8+j, then redraws the panel. Example:
    ''' element 0 holding 6 (binary 0110) gives entry 0 = 2 and entry 1 = 1. Any exception is
    ''' swallowed without a message.
    ''' </summary>
    Private Sub SetLedStatus()

        Dim i, j As Integer

        Try
            i = 0
            Do
                For j = 0 To 7
                    DevLedSts(i * 8 + j) = (DevLedBytSts(i) >> (2 * j)) And 3
                Next : i = i + 1
            Loop While (i < 4)
            RefreshD200KBLeds()

        Catch ex As Exception  ' No Event
        End Try

    End Sub

    ''' <summary>
    ''' Each panel button shows image 0 when its LED state is 0 and image 2 for any nonzero state:
    ''' entry 8 drives Test, 9 Run, 10 Auto, 11 Stop, 12 MC and 7 GC. A nonzero entry 14 overrides
    ''' entry 12 and shows MC image 4.
    ''' </summary>
    Private Sub RefreshD500KBLeds()

        If (DevLedSts(8) = 0) Then : Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(0)
        Else : Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(2) : End If
        If (DevLedSts(9) = 0) Then : Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(0)
        Else : Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(2) : End If
        If (DevLedSts(10) = 0) Then : Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(0)
        Else : Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(2) : End If
        If (DevLedSts(11) = 0) Then : Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(0)
        Else : Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(2) : End If

        If (DevLedSts(14) <> 0) Then : Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(4)
        ElseIf (DevLedSts(12) = 0) Then : Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(0)
        Else : Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(2)
        End If
        If (DevLedSts(7) = 0) Then : Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(0)
        Else : Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(2) : End If

        ' Contactor Picture Section
        SetCntctrD500()

    End Sub

    ''' <summary>
    ''' Test and Run are driven together from entries 8 and 0. When entry 8 is 0 both are dark.
    ''' Otherwise, if entry 0 is exactly 1, Test is lit and Run dark. Any other value of entry 0 (0,
    ''' 2 or 3) lights Run and darkens Test, so at most one of the two is lit. Auto, Stop, MC and GC
    ''' follow the same rules as in RefreshD500KBLeds.
    ''' </summary>
    Private Sub RefreshD200KBLeds()

        Try

            If (DevLedSts(8) = 0) Then : Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(0)
            ElseIf (DevLedSts(0) = 1) Then : Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(2)
            Else : Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(0)
            End If

            If (DevLedSts(8) = 0) Then : Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(0)
            ElseIf (DevLedSts(0) = 1) Then : Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(0)
            Else : Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(2)
            End If

            If (DevLedSts(10) = 0) Then : Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(0)
            Else : Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(2)
            End If

            If (DevLedSts(11) = 0) Then : Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(0)
            Else : Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(2)
            End If

            If (DevLedSts(14) <> 0) Then : Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(4)
            ElseIf (DevLedSts(12) = 0) Then : Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(0)
            Else : Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(2)
            End If

            If (DevLedSts(7) = 0) Then : Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(0)
            Else : Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(2)
            End If

            ' Contactor Picture Section
            SetCntctrD500()

        Catch ex As Exception
            If (blnEnableErrMssg) Then : MessageBox.Show("MainFrm_D100/RefreshD200KBLeds()" & vbCrLf & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Chooses one of four single-line images from whether entries 1 and 0 are zero; the four
    ''' branches cover every combination, so an image is always set.
    ''' </summary>
    Private Sub SetCntctrD500()

        If ((DevLedSts(1) = 0) And (DevLedSts(0) = 0)) Then : PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(0) ' Main Open       - Gens Open
        ElseIf ((DevLedSts(1) <> 0) And (DevLedSts(0) = 0)) Then : PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(1) ' Main Opening    - Gens Open
        ElseIf ((DevLedSts(1) = 0) And (DevLedSts(0) <> 0)) Then : PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(2) ' Main Closing    - Gens Closing
        ElseIf ((DevLedSts(1) <> 0) And (DevLedSts(0) <> 0)) Then : PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(3) ' Main Closed     - Gens Closed
        End If

    End Sub

    ''' <summary>
    ''' Puts the button code and register address &amp;H2001 into the shared Modbus variables.
    ''' Glb_WriteSingleRegister is called with no arguments, so these must be set first. SimButEnb
    ''' is set back to True both on success and on an exception, releasing the lock taken in
    ''' PrepareSimButton.
    ''' </summary>
    Public Sub SendSimulateButton(ByVal ButIx As UShort)

        Try
            MBRegisterDataVar = ButIx
            MBDtAddrVar = &H2001
            Glb_WriteSingleRegister()
            SimButEnb = True

        Catch ex As Exception
            SimButEnb = True
        End Try

    End Sub

    ''' <summary>
    ''' Button code 0 is ignored. Otherwise SimButEnb is cleared, the code is kept in SimButton, and
    ''' request 12 is queued with a fast response for the write to happen later.
    ''' </summary>
    Private Sub PrepareSimButton(ByVal ButIx As UShort)

        Try
            If (ButIx > 0) Then : SimButEnb = False
                SimButton = ButIx
                RequestType = 12 : RequestPending = True : FastRqstRspns = True
            End If

        Catch ex As Exception
            SimButEnb = True
        End Try

    End Sub

    ''' <summary>
    ''' Creates the DevBtnImg set that the refresh methods index, styles the eight panel buttons
    ''' with their first image, and shows single-line image 0 until LED data arrives.
    ''' </summary>
    Private Sub InitPnlButton()

        Try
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
            If (blnEnableErrMssg) Then : MsgBox("InitPnlButton() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Turns a standard button into an image-only control with no text and no border. The hover and
    ''' press colors are transparent, so only the background image changes. Element 0 of the image
    ''' array is the initial look, the same image the refresh methods use for a zero LED state.
    ''' </summary>
    Private Sub SetPnlButtonPro(ByRef PnlBtn As Button, ByVal PnlBtnImg() As System.Drawing.Bitmap)

        Try

            PnlBtn.Text = ""
            PnlBtn.FlatStyle = Windows.Forms.FlatStyle.Flat
            PnlBtn.FlatAppearance.BorderSize = 0
            PnlBtn.FlatAppearance.MouseDownBackColor = Color.Transparent
            PnlBtn.FlatAppearance.MouseOverBackColor = Color.Transparent
            PnlBtn.BackgroundImage = PnlBtnImg(0)
            PnlBtn.BackgroundImageLayout = ImageLayout.Zoom

        Catch ex As Exception
            If (blnEnableErrMssg) Then : MsgBox("SetPnlButtonPro() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub
#End Region

#Region "Simluate LCD Function Area"

    ''' <summary>
    ''' Renders a 128x64 monochrome LCD from 512 registers in MBRdRegBuf. The outer loop walks eight
    ''' bands of 8 pixel rows, 64 registers per band. A register's low byte fills column 2*RaoIx and
    ''' its high byte column 2*RaoIx+1, with bit RowIx placed at y = 63 - band*8 - RowIx, so band 0
    ''' bit 0 is the bottom row. Example: register 65 (band 1, RaoIx 1) holding &amp;H0180 sets
    ''' pixel (2, 48) from low-byte bit 7 and (3, 55) from high-byte bit 0.
    ''' </summary>
    Private Sub DrawLcdPic()

        Dim ColumnIx, RaoIx, RowIx As Integer
        Dim LLcdVal, HLcdVal As Byte

        Dim AxIx, AyIx As Integer

        ' Releases the previous bitmap's resources before a new one is allocated on each call.
        If (MyLcdBitmap IsNot Nothing) Then : MyLcdBitmap.Dispose() : End If

        MyLcdBitmap = New Bitmap(128, 64)

        For ColumnIx = 0 To 7 'Raw Index Number
            For RaoIx = 0 To 63 'Column Index Number
                LLcdVal = CByte(MBRdRegBuf(ColumnIx * 64 + RaoIx) And 255)
                HLcdVal = CByte((MBRdRegBuf(ColumnIx * 64 + RaoIx) >> 8) And 255)

                ' Line LLcdVal
                For RowIx = 0 To 7 'Bin Digit 0..7    
                    AyIx = 63 - (ColumnIx * 8) - RowIx
                    AxIx = RaoIx * 2
                    ' Math.Pow(2, RowIx) is at most 128 here, so the mask always fits CByte; unset
                    ' pixels keep the new bitmap's initial color.
                    If ((LLcdVal And CByte(Math.Pow(2, RowIx))) <> 0) Then
                        MyLcdBitmap.SetPixel(AxIx, AyIx, Color.Navy)
                    End If
                    If ((HLcdVal And CByte(Math.Pow(2, RowIx))) <> 0) Then
                        MyLcdBitmap.SetPixel(AxIx + 1, AyIx, Color.Navy)
                    End If
                Next

            Next RaoIx
            'Line Index
        Next ColumnIx

        PctrBx_Lcd.Image = MyLcdBitmap

    End Sub

#End Region

#Region "Read From File Function"
    ''' <summary>
    ''' Loads a parameter file into MBRdRegBuf while the device and file buttons are disabled, then
    ''' restores them. Each button's enabled state is saved first and put back at the end, so a
    ''' cancelled dialog or a failed load leaves the form as it was, apart from Btn_RdFrmFile, which
    ''' is always re-enabled.
    ''' </summary>
    Private Sub ReadFromFile()

        Dim PrevReadFromDevice, PrevWriteToDevice, PrevWriteToFileBtnSts, PrevWriteTotLssBtnSts, PrevReadTotLssBtnSts As Boolean
        Dim ReadFromFileBtn As New OpenFileDialog
        Dim pFile As System.IO.FileInfo

        Btn_RdFrmFile.Enabled = False : BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled : BtMdTlStrpMnItm.Enabled = False

        PrevReadFromDevice = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False
        PrevWriteToDevice = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False
        PrevWriteToFileBtnSts = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False

        PrevWriteTotLssBtnSts = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False
        PrevReadTotLssBtnSts = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False

        With ReadFromFileBtn
            .Title = languageDict("ParametersLoadFromFile")
            .Filter = "Prm File (*.prm)|*.prm"
            .AddExtension = True
            .FilterIndex = 1
            .RestoreDirectory = True
            .InitialDirectory = CnfgPrmPathStr
            FileSaveTime = Now
            If (.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
                ' Only a successful load rebuilds the configuration and pages. It also sets
                ' DeviceIsWriteable and overrides the saved states, so both write buttons come
                ' back enabled.
                If (PrmtrsLoadToPrm(.FileName, MBRdRegBuf) = True) Then
                    ' The configuration is read from the freshly filled buffer first, then digital
                    ' I/O is initialised, and only then are the pages redrawn.
                    GetDeviceCnfgAllFrmFile()
                    InitCnfgDigIO()

                    ' Prepare Draw Page
                    SetPageModuleConfig() : SetPageGensConfig() : SetPageMainsConfig() : SetPageEngConfig() : SetPageCommConfig()

                    Call MsgBox(languageDict("ReadOK!"), MsgBoxStyle.Information, MsgBxPrgTitleStr)
                    DeviceIsWriteable = True : PrevWriteToDevice = True : PrevWriteToFileBtnSts = True

                End If

                ' The chosen folder is remembered in CnfgPrmPathStr and in the settings whenever
                ' the dialog returns OK, even if the load failed.
                pFile = New System.IO.FileInfo(.FileName)
                CnfgPrmPathStr = pFile.DirectoryName
                My.Settings.CnfgPrmPath = CnfgPrmPathStr
            End If
        End With

        Btn_RdFrmFile.Enabled = True
        Btn_RdFrmDev.Enabled = PrevReadFromDevice
        Btn_WrToDev.Enabled = PrevWriteToDevice
        Btn_WrToFile.Enabled = PrevWriteToFileBtnSts

        Btn_Scd_Evnt_Read.Enabled = PrevWriteTotLssBtnSts
        Btn_Scd_Evnt_Write.Enabled = PrevReadTotLssBtnSts

        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts

    End Sub

#End Region

End Class
End Namespace
