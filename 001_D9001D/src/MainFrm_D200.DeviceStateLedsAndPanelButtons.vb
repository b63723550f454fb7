' Maps device state onto the form's panel controls and runs user commands for the connected
' device. SetLedStatus unpacks the packed LED words in DevLedBytSts into two-bit states in
' DevLedSts. RefreshD200KBLeds and SetCntctrD500 then pick button and single-line images from the
' arrays in MyBtnImg, so InitPnlButton must create MyBtnImg before any refresh runs. Commands such
' as boot mode and simulated panel buttons do not talk to the device here: they set RequestType,
' RequestPending and FastRqstRspns for a request handler to pick up. DrawLcdPic and ReadFromFile
' both use the shared register buffer MBRdRegBuf.
Imports System.IO
Namespace D9001D
Partial Public Class MainFrm_D200
    Inherits System.Windows.Forms.Form
#Region "Device Prm Function"
    ''' <summary>
    ''' Shows the low or high frequency limit as absolute values for three nominal sets. RowIx 0
    ''' updates the low-limit labels, 1 the high-limit labels and 255 both; any other value changes
    ''' nothing. Each value is base + base × percent / 100. For example, a base of 50 with the
    ''' spinner at -10 gives 50 + (50 × -10) / 100 = 45, shown as "45.0".
    ''' </summary>
    Private Sub MainsFrqLimLblSet(ByVal RowIx As Integer)
        ' NomValSet is called with 0, 1 and 2, and only element 1 of each returned array is used.
        ' Each array must therefore have at least two elements.
        Dim NomVal As Decimal() = NomValSet(0)
        Dim FLim As Decimal() = NomValSet(1)
        Dim ULim As Decimal() = NomValSet(2)
        Dim f_1 As Decimal = NomVal(1)
        Dim f_2 As Decimal = FLim(1)
        Dim f_3 As Decimal = ULim(1)
        Dim Res As Decimal
        Select Case RowIx
            Case 0
                Res = f_1 + (f_1 * NumUpDwn_Cnfg_FrqLLim.Value) / 100
                Lbl_Cnfg_FrqLLim_Val.Text = String.Format("{0:0.0}", Res)
                Res = f_2 + (f_2 * NumUpDwn_Cnfg_FrqLLim.Value) / 100
                Lbl_Cnfg_FrqLLim_Val1.Text = String.Format("{0:0.0}", Res)
                Res = f_3 + (f_3 * NumUpDwn_Cnfg_FrqLLim.Value) / 100
                Lbl_Cnfg_FrqLLim_Val2.Text = String.Format("{0:0.0}", Res)
            Case 1
                Res = f_1 + (f_1 * NumUpDwn_Cnfg_FrqHLim.Value) / 100
                Lbl_Cnfg_FrqHLim_Val.Text = String.Format("{0:0.0}", Res)
                Res = f_2 + (f_2 * NumUpDwn_Cnfg_FrqHLim.Value) / 100
                Lbl_Cnfg_FrqHLim_Val1.Text = String.Format("{0:0.0}", Res)
                Res = f_3 + (f_3 * NumUpDwn_Cnfg_FrqHLim.Value) / 100
                Lbl_Cnfg_FrqHLim_Val2.Text = String.Format("{0:0.0}", Res)
            ' Code 255 refreshes all six labels in one call, using both spinners.
            Case 255
                Res = f_1 + (f_1 * NumUpDwn_Cnfg_FrqLLim.Value) / 100
                Lbl_Cnfg_FrqLLim_Val.Text = String.Format("{0:0.0}", Res)
                Res = f_2 + (f_2 * NumUpDwn_Cnfg_FrqLLim.Value) / 100
                Lbl_Cnfg_FrqLLim_Val1.Text = String.Format("{0:0.0}", Res)
                Res = f_3 + (f_3 * NumUpDwn_Cnfg_FrqLLim.Value) / 100
                Lbl_Cnfg_FrqLLim_Val2.Text = String.Format("{0:0.0}", Res)
                Res = f_1 + (f_1 * NumUpDwn_Cnfg_FrqHLim.Value) / 100
                Lbl_Cnfg_FrqHLim_Val.Text = String.Format("{0:0.0}", Res)
                Res = f_2 + (f_2 * NumUpDwn_Cnfg_FrqHLim.Value) / 100
                Lbl_Cnfg_FrqHLim_Val1.Text = String.Format("{0:0.0}", Res)
                Res = f_3 + (f_3 * NumUpDwn_Cnfg_FrqHLim.Value) / 100
                Lbl_Cnfg_FrqHLim_Val2.Text = String.Format("{0:0.0}", Res)
        End Select
    End Sub
#End Region '---------------------------------------------------------------------------------------------------------------------
#Region "User Logo"
    ''' <summary>
    ''' Chooses the D700a resource image for DeviceType 1 and D500a for DeviceType 2. Any other type
    ''' leaves ImgFt as Nothing.
    ''' </summary>
    Private Sub LoadBckgrndPic()
        Dim ImgFt As Image = Nothing
        If (DeviceType = 1) Then
            ImgFt = My.Resources.D700a
        ElseIf (DeviceType = 2) Then
            ImgFt = My.Resources.D500a
        End If
    End Sub
#End Region '---------------------------------------------------------------------------------------------------------------------
#Region "Counters"
#End Region '--------------------------------------------------------------------------------------------------------------------
#Region "Set Picture Page for Device "
    ''' <summary>
    ''' Branches on DeviceType, with 2 and any unknown type handled alike. Exceptions are caught and
    ''' are not shown to the user.
    ''' </summary>
    Private Sub SetPageForDevice()
        Try
            Select Case DeviceType
                Case 1
                    Dim n As Boolean = True
                Case 2
                    Dim n As Boolean = False
                Case Else
                    Dim n As Boolean = False
            End Select
        Catch ex As Exception
            If False Then
                MsgBox(" SetPageForDevice()  : ---> " & ex.Message, vbOKOnly + vbInformation, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
#End Region '--------------------------------------------------------------------------------------------------------------------
#Region "Set Button Read & Write to Device"
#End Region '--------------------------------------------------------------------------------------------------------------------
#Region "ProgresBar"
    ''' <summary>
    ''' With sts True, sets the progress bar's Maximum to the number of transfer steps and shows the
    ''' bar. With sts False, hides the bar and zeroes it. For ConnectType 0 and 1 the step count is
    ''' BlckCnt × Cfc. For ConnectType 2 it is the number of USB packets needed for RegCnt × BlckCnt
    ''' registers, times Cfc. Any other ConnectType leaves the Maximum at 0.
    ''' </summary>
    Public Sub SetPrgrssBrVal(ByVal sts As Boolean, Optional ByVal RegCnt As Integer = 64, Optional ByVal BlckCnt As Integer = 32, Optional ByVal Cfc As Integer = 1, Optional ByVal RdWr As Integer = 0)
        Dim CntrEnd As Integer
        Dim CntrDly As Integer
        Dim ReadReg As Integer
        If (sts = True) Then
            Select Case ConnectType
                Case 0
                    CntrEnd = BlckCnt * Cfc
                Case 1
                    CntrEnd = BlckCnt * Cfc
                Case 2
                    ' Example with the defaults: 64 × 32 = 2048 registers. For a read, 2048 \ 28 =
                    ' 73 with remainder 4, so the code rounds up to 74 steps when Cfc is 1.
                    ReadReg = RegCnt * BlckCnt
                    If (RdWr = 0) Then
                        ' Reads use 28 per packet and writes use 26. The value goes into the
                        ' UsbMaxDataSize field rather than a local, so it persists after this
                        ' call.
                        UsbMaxDataSize = 28
                    Else
                        UsbMaxDataSize = 26
                    End If
                    ' When the register count fits in one packet, for example 20 registers,
                    ' CntrEnd stays 0 and the bar gets a Maximum of 0.
                    If (ReadReg > UsbMaxDataSize) Then
                        ' The quotient, plus one when rounded up, passes through CByte. It must
                        ' stay within 0 to 255, or an OverflowException leaves this method.
                        CntrEnd = CByte(ReadReg \ UsbMaxDataSize) * Cfc
                        If ((ReadReg Mod UsbMaxDataSize) > 0) Then
                            CntrEnd = CByte((ReadReg \ UsbMaxDataSize) + 1) * Cfc
                        End If
                    End If
            End Select
            ' Zeroes the shared step counter so that progress for this transfer starts from the
            ' beginning.
            PrgrsBarCnt = 0
            TlStrpPrgrssBr.Maximum = CntrEnd
            TlStrpPrgrssBr.Value = 0
            TlStrpPrgrssBr.Visible = True
        Else
            TlStrpPrgrssBr.Visible = False
            TlStrpPrgrssBr.Value = 0
        End If
        Return
    End Sub
#End Region '---------------------------------------------------------------------------------------------------------------------
#Region "Set '                         Buttons for GENSYS"
    ''' <summary>
    ''' Builds a five-line warning from the language dictionary. Only OK sends the boot command, and
    ''' Cancel leaves everything unchanged.
    ''' </summary>
    Private Sub SetDeviceBootMode()
        Dim StrMsg As String = ""
        StrMsg = languageDict("Msg1") + vbCrLf
        StrMsg = StrMsg + languageDict("Msg2") + vbCrLf
        StrMsg = StrMsg + languageDict("Msg3") + vbCrLf
        StrMsg = StrMsg + languageDict("Msg4") + vbCrLf
        StrMsg = StrMsg + languageDict("Msg5") + vbCrLf
        If (MessageBox.Show(StrMsg, languageDict("Warning") + "!", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.OK) Then
            SendBootCommand()
            ' The status text depends on UsbBufWrSucces as it stands after SendBootCommand
            ' returns. Only the success path clears ScanModeActive.
            If (UsbBufWrSucces = True) Then
                TlStrpLbl1_DataSts.Text = languageDict("SentBootCmd")
                ScanModeActive = False
            Else
                TlStrpLbl1_DataSts.Text = languageDict("NotSentBootCmd")
            End If
        End If
    End Sub
#End Region '---------------------------------------------------------------------------------------------------------------------
#Region "Default Send Button Click"
    ''' <summary>
    ''' Does not send anything itself. It queues request type 10 with the fast-response flag, and
    ''' only while AllEvntEnb is True, so clicks during programmatic updates are ignored.
    ''' </summary>
    Private Sub BtMdTlStrpMnItm_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtMdTlStrpMnItm.Click
        If (AllEvntEnb = True) Then
            RequestType = 10
            RequestPending = True
            FastRqstRspns = True
        End If
    End Sub
#End Region '---------------------------------------------------------------------------------------------------------------------
#Region "Modem Selection Combo Box"
    Private Sub CmbBx_Cnfg_MdmSlct_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Cnfg_MdmSlct.SelectedIndexChanged
        If (AllEvntEnb = True) Then
            ' Selection index 1 forces the baud combo to index 5 and locks it. Any other selection
            ' unlocks the combo but keeps whatever baud index it currently has.
            If (CmbBx_Cnfg_MdmSlct.SelectedIndex = 1) Then
                CmbBx_Cnfg_MdmBaud.SelectedIndex = 5
                CmbBx_Cnfg_MdmBaud.Select()
                CmbBx_Cnfg_MdmBaud.Enabled = False
            Else
                CmbBx_Cnfg_MdmBaud.Enabled = True
            End If
        End If
    End Sub
#End Region '----------------------------------------------------------------------------------------------------------------------
#Region "Counter Reset"
    ''' <summary>
    ''' With sts True, the first seven buttons are enabled unconditionally. The three engine-service
    ''' buttons are enabled only where the matching CntrsEngSrvVisual entry (0, 1 or 2) is True.
    ''' With sts False, all ten are disabled regardless of those flags.
    ''' </summary>
    Public Sub SetClrCntrsRstBtn(ByVal sts As Boolean)

        Btn_Rst_GenRun.Enabled = sts
        Btn_Rst_GenCrnk.Enabled = sts
        Btn_Rst_AllCntrs.Enabled = sts
        Btn_Rst_GenkW.Enabled = sts
        Btn_Rst_GenkVArI.Enabled = sts
        Btn_Rst_GenkVArC.Enabled = sts
        btn_EngineRunHours_write.Enabled = sts
        If (sts = True) Then
            If (CntrsEngSrvVisual(0) = True) Then
                Btn_Rst_EngSrv1.Enabled = sts
            Else
                Btn_Rst_EngSrv1.Enabled = False
            End If
            If (CntrsEngSrvVisual(1) = True) Then
                Btn_Rst_EngSrv2.Enabled = sts
            Else
                Btn_Rst_EngSrv2.Enabled = False
            End If
            If (CntrsEngSrvVisual(2) = True) Then
                Btn_Rst_EngHrs3.Enabled = sts
            Else
                Btn_Rst_EngHrs3.Enabled = False
            End If
        Else
            Btn_Rst_EngSrv1.Enabled = sts
            Btn_Rst_EngSrv2.Enabled = sts
            Btn_Rst_EngHrs3.Enabled = sts
        End If
    End Sub
    ''' <summary>
    ''' Maps a counter index to a confirmation text and a reset bit mask: 1→1, 2→2, 7→8, 9→16,
    ''' 11→32, 4→64, 5→128 and 6→256. Index 13 uses 511, which sets bits 0 through 8 together. Any
    ''' other index leaves the mask 0 and the message Nothing, and the dialog is still shown.
    ''' </summary>
    Private Sub CountersReset(ByVal CntrIx As Integer)
        Dim msgStr As String
        Dim CntrBitVal As UShort
        Try
            msgStr = Nothing
            CntrBitVal = 0
            Select Case CntrIx
                Case 1
                    msgStr = languageDict("Msg1CntrRst")
                    CntrBitVal = 1
                Case 2
                    msgStr = languageDict("Msg2CntrRst")
                    CntrBitVal = 2
                Case 4
                    msgStr = languageDict("Msg4CntrRst")
                    CntrBitVal = 64
                Case 5
                    msgStr = languageDict("Msg5CntrRst")
                    CntrBitVal = 128
                Case 6
                    msgStr = languageDict("Msg6CntrRst")
                    CntrBitVal = 256
                Case 7
                    msgStr = languageDict("Msg7CntrRst")
                    CntrBitVal = 8
                Case 9
                    msgStr = languageDict("Msg9CntrRst")
                    CntrBitVal = 16
                Case 11
                    msgStr = languageDict("Msg11CntrRst")
                    CntrBitVal = 32
                Case 13
                    msgStr = languageDict("Msg13CntrRst")
                    CntrBitVal = 511
            End Select
            ' Only an OK answer calls ResetDevCounters. Cancel or closing the box sends nothing.
            If (MsgBox(msgStr, vbOKCancel + vbQuestion + vbCritical, languageDict("CounterReset") + "!") = MsgBoxResult.Ok) Then
                ResetDevCounters(CntrBitVal)
            End If
        Catch ex As Exception
            If False Then
                MsgBox("CountersReset() : ---> " & ex.Message, vbOKOnly + vbInformation, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
#End Region '--------------------------------------------------------------------------------------------------------------------
#Region "Custom Schedule Combo Box"
#End Region '---------------------------------------------------------------------------------------------------------------------
#Region "Userpage CmbBx Selection"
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
    ''' Converts a combo position into a label index stored at UsrPgSdwLblIx(SdwIx). Values up to 51
    ''' are kept as they are, including negatives. 52 to 55 shift by 2 to 54 to 57, 56 to 60 shift
    ''' by 21 to 77 to 81, and 61 to 65 shift by 30 to 91 to 95. Anything above 65 becomes -1. For
    ''' example, 58 maps to 79. An out-of-range SdwIx raises an exception that is caught silently.
    ''' </summary>
    Public Sub SetUsrPgSdwLblIx(ByVal SdwIx As Integer, ByVal CmbBxIx As Integer)
        Try
            If (CmbBxIx <= 51) Then
                UsrPgSdwLblIx(SdwIx) = CmbBxIx
            ElseIf ((CmbBxIx >= 52) And (CmbBxIx <= 55)) Then 'U0.....U3
                UsrPgSdwLblIx(SdwIx) = CmbBxIx + 2
            ElseIf ((CmbBxIx >= 56) And (CmbBxIx <= 60)) Then ' U24....U28 
                UsrPgSdwLblIx(SdwIx) = CmbBxIx + 21
            ElseIf (CmbBxIx = 61) Then
                UsrPgSdwLblIx(SdwIx) = CmbBxIx + 30
            ElseIf (CmbBxIx = 62) Then
                UsrPgSdwLblIx(SdwIx) = CmbBxIx + 30
            ElseIf (CmbBxIx = 63) Then
                UsrPgSdwLblIx(SdwIx) = CmbBxIx + 30
            ElseIf (CmbBxIx = 64) Then
                UsrPgSdwLblIx(SdwIx) = CmbBxIx + 30
            ElseIf (CmbBxIx = 65) Then
                UsrPgSdwLblIx(SdwIx) = CmbBxIx + 30
            Else
                UsrPgSdwLblIx(SdwIx) = -1
            End If
        Catch ex As Exception
            If False Then
                MsgBox("SetUsrPgSdwLblIx() : ---> " & ex.Message, vbOKOnly + vbInformation, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
#End Region '--------------------------------------------------------------------------------------------------------------------
#Region "Set Status for LEDs"
    ''' <summary>
    ''' Each of the four DevLedBytSts entries packs eight two-bit LED states, with LED i in bits 2i
    ''' and 2i+1. For example, a value of &amp;H34 in entry 1 gives DevLedSts(8)=0, DevLedSts(9)=1
    ''' and DevLedSts(10)=3. The unpacked states fill DevLedSts(0) to DevLedSts(31), and then the
    ''' panel images are refreshed. Any exception skips the refresh silently.
    ''' </summary>
    Private Sub SetLedStatus()
        Dim ix As Integer
        Dim i As Integer
        Try
            For ix = 0 To 3
                For i = 0 To 7
                    ' The shift reaches 14 for i = 7, so each packed entry must carry at least 16
                    ' bits.
                    DevLedSts(ix * 8 + i) = (DevLedBytSts(ix) >> (2 * i)) And 3
                Next
            Next
            RefreshD200KBLeds()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Each button shows image 0 when its state is 0 and image 2 for any other state. It reads
    ''' states 8 to 12 and 14, plus state 7 for the GC button.
    ''' </summary>
    Private Sub RefreshD500KBLeds()
        If (DevLedSts(1 * 8 + 0) = 0) Then
            Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(0)
        Else
            Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(2)
        End If
        If (DevLedSts(1 * 8 + 1) = 0) Then
            Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(0)
        Else
            Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(2)
        End If
        If (DevLedSts(1 * 8 + 2) = 0) Then
            Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(0)
        Else
            Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(2)
        End If
        If (DevLedSts(1 * 8 + 3) = 0) Then
            Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(0)
        Else
            Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(2)
        End If
        ' A nonzero state 14 overrides the MC button with image 4, whatever state 12 holds.
        If (DevLedSts(1 * 8 + 6) <> 0) Then ' M/C fajlEnOff/On
            Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(4)
        Else
            If (DevLedSts(1 * 8 + 4) = 0) Then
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
    ''' Same mapping as the other panel refresh except for Test and Run. Both are gated by state 8:
    ''' when it is 0, both show image 0. Otherwise, state 0 equal to 1 lights Test, and any other
    ''' value of state 0 lights Run. For example, state 8 = 2 with state 0 = 0 lights Run only.
    ''' </summary>
    Private Sub RefreshD200KBLeds()
        Try
            If (DevLedSts(1 * 8 + 0) = 0) Then
                Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(0)
            ElseIf (DevLedSts(0) = 1) Then
                Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(2)
            Else
                Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(0)
            End If
            If (DevLedSts(1 * 8 + 0) = 0) Then
                Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(0)
            ElseIf (DevLedSts(0) = 1) Then
                Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(0)
            Else
                Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(2)
            End If
            If (DevLedSts(1 * 8 + 2) = 0) Then
                Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(0)
            Else
                Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(2)
            End If
            If (DevLedSts(1 * 8 + 3) = 0) Then
                Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(0)
            Else
                Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(2)
            End If
            ' A nonzero state 14 wins over state 12 and selects MC image 4.
            If (DevLedSts(1 * 8 + 6) <> 0) Then ' M/C fajlEnOff/On
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(4)
            Else
                If (DevLedSts(1 * 8 + 4) = 0) Then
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
        Catch ex As Exception
            If False Then
                MessageBox.Show("MainFrm_D200/RefreshD200KBLeds()" + vbCrLf + vbCrLf + ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Chooses one of four single-line images from whether states 1 and 0 are zero. The index is 1
    ''' if state 1 is nonzero, plus 2 if state 0 is nonzero, so both nonzero gives image 3. The four
    ''' branches cover every combination.
    ''' </summary>
    Private Sub SetCntctrD500()
        If ((DevLedSts(1) = 0) And (DevLedSts(0) = 0)) Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(0)
        ElseIf ((DevLedSts(1) <> 0) And (DevLedSts(0) = 0)) Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(1)
        ElseIf ((DevLedSts(1) = 0) And (DevLedSts(0) <> 0)) Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(2)
        ElseIf ((DevLedSts(1) <> 0) And (DevLedSts(0) <> 0)) Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(3)
        End If
    End Sub
#End Region '---------------------------------------------------------------------------------------------------------------------
#Region "Set Buttons for Panric Device"
    ''' <summary>
    ''' Loads the button code and address 8193 into the shared fields that Glb_WriteSingleRegister
    ''' reads, so they must be set before the call. SimButEnb is set back to True whether the write
    ''' succeeds or throws, which re-allows presses.
    ''' </summary>
    Public Sub SendSimulateButton(ByVal ButIx As UShort)
        Try
            MBRegisterDataVar = ButIx
            MBDtAddrVar = 8193
            Glb_WriteSingleRegister()
            SimButEnb = True
        Catch ex As Exception
            SimButEnb = True
        End Try
    End Sub
    ''' <summary>
    ''' A code of 0 is ignored. Otherwise it clears SimButEnb to block further presses, stores the
    ''' code in SimButton and queues request type 12 with the fast-response flag. SendSimulateButton
    ''' sets SimButEnb back to True.
    ''' </summary>
    Private Sub PrepareSimButton(ByVal ButIx As UShort)
        Try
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
    ''' <summary>
    ''' Creates a new DevBtnImg set and gives each panel button its image 0. The refresh methods
    ''' index these image arrays, so this must run before them.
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
            If False Then
                MsgBox("InitPnlButton() : ---> " & ex.Message, vbOKOnly + vbInformation, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Makes the button flat and borderless, with transparent hover and click colours, so that only
    ''' the background image shows its state. The image array must have an element 0.
    ''' </summary>
    Private Sub SetPnlButtonPro(ByRef PnlBtn As Button, ByVal PnlBtnImg() As Bitmap)
        Dim MyBkColor As Color
        Try
            PnlBtn.Text = ""
            PnlBtn.FlatStyle = FlatStyle.Flat
            PnlBtn.FlatAppearance.BorderSize = 0
            PnlBtn.FlatAppearance.MouseDownBackColor = Color.Transparent ' Click
            PnlBtn.FlatAppearance.MouseOverBackColor = Color.Transparent ' Over
            PnlBtn.BackgroundImage = PnlBtnImg(0)
            PnlBtn.BackgroundImageLayout = ImageLayout.Zoom
        Catch ex As Exception
            If False Then
                MsgBox("SetPnlButtonPro() : ---> " & ex.Message, vbOKOnly + vbInformation, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
#End Region '--------------------------------------------------------------------------------------------------------------------
#Region "Display details of LCD of device"
    ''' <summary>
    ''' Rebuilds a 128 × 64 bitmap from the first 512 registers of MBRdRegBuf, read as 8 pages of 64
    ''' columns. Each register's low byte fills column 2·i_h and its high byte column 2·i_h+1, and
    ''' bit i_y lands on row 63 − 8·i_k − i_y. For example, register 67 (page 1, i_h = 3) holding
    ''' &amp;H0201 sets pixel (6, 55) from the low byte and pixel (7, 54) from the high byte.
    ''' </summary>
    Private Sub DrawLcdPic()
        Dim i_k As Integer
        Dim i_h As Integer
        Dim i_y As Integer
        Dim BbLow As Byte
        Dim BbHgh As Byte
        Dim KBd As Integer
        Dim LBd As Integer
        ' Disposes the previous bitmap before it is replaced, so that repeated redraws release its
        ' resources.
        If (Not MyLcdBitmap Is Nothing) Then
            MyLcdBitmap.Dispose()
        End If
        MyLcdBitmap = New Bitmap(128, 64)
        For i_k = 0 To 7
            For i_h = 0 To 63
                BbLow = CByte(MBRdRegBuf((i_k * 64) + i_h) And 255)
                BbHgh = CByte((MBRdRegBuf((i_k * 64) + i_h) >> 8) And 255)
                For i_y = 0 To 7
                    LBd = ((63 - (8 * i_k)) - i_y)
                    KBd = (2 * i_h)
                    If ((BbLow And CByte(Math.Pow(2, i_y))) <> 0) Then
                        MyLcdBitmap.SetPixel(KBd, LBd, Color.Navy)
                    End If
                    If ((BbHgh And CByte(Math.Pow(2, i_y))) <> 0) Then
                        MyLcdBitmap.SetPixel(KBd + 1, LBd, Color.Navy)
                    End If
                Next
            Next
        Next
        PctrBx_Lcd.Image = MyLcdBitmap
    End Sub
#End Region '--------------------------------------------------------------------------------------------------------------------
#Region "Read data from file"
    ''' <summary>
    ''' Saves the enabled state of the read, write and schedule buttons and of the menu item, then
    ''' disables them while the dialog is open and restores them afterwards. RdFrmFilSts holds
    ''' Btn_RdFrmDev's previous state. Btn_RdFrmFile is re-enabled unconditionally.
    ''' </summary>
    Private Sub ReadFromFile()
        Dim RdFrmFilSts As Boolean
        Dim FileName As System.IO.FileInfo
        Dim LdFileDlg As OpenFileDialog = New OpenFileDialog()
        Btn_RdFrmFile.Enabled = False
        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        RdFrmFilSts = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False
        Dim WrToDevSts As Boolean = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False
        Dim WrFrFilSts As Boolean = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False
        Dim ReadFromDeyCheket As Boolean = Btn_Scd_Evnt_Read.Enabled
        Dim WrtToDevChekcet As Boolean = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Read.Enabled = False
        Btn_Scd_Evnt_Write.Enabled = False
        With LdFileDlg
            .Title = languageDict("ParametersLoadFromFile")
            .Filter = "Prm File (*.prm)|*.prm"
            .AddExtension = True
            .FilterIndex = 1
            .RestoreDirectory = True
            .InitialDirectory = CnfgPrmPathStr
            ' FileSaveTime is set to the current time before the dialog opens, whether or not the
            ' user confirms.
            FileSaveTime = DateAndTime.Now
            If (.ShowDialog() = DialogResult.OK) Then
                ' Passes the shared register buffer to the loader. The configuration refresh runs
                ' only when the load reports True, with GetDeviceCnfgAllFrmFile and InitCnfgDigIO
                ' called before the page setup calls.
                If (PrmtrsLoadToPrm(.FileName, MBRdRegBuf) = True) Then
                    GetDeviceCnfgAllFrmFile()
                    InitCnfgDigIO()
                    SetPageModuleConfig()
                    SetPageGensConfig()
                    SetPageMainsConfig()
                    SetPageEngConfig()
                    SetPageCommConfig()
                    MsgBox(languageDict("ReadOK!"), vbOKOnly + vbInformation, MsgBxPrgTitleStr)
                    DeviceIsWriteable = True
                    ' Changing these saved flags makes the restore step enable the write-to-device
                    ' and write-to-file buttons after a successful load.
                    WrToDevSts = True
                    WrFrFilSts = True
                End If
                ' Runs on any OK answer, even when the load failed, so the chosen folder is still
                ' remembered in the settings for the next dialog.
                FileName = New FileInfo(.FileName)
                CnfgPrmPathStr = FileName.DirectoryName
                My.Settings.CnfgPrmPath = CnfgPrmPathStr
            End If
        End With
        Btn_RdFrmFile.Enabled = True
        Btn_RdFrmDev.Enabled = RdFrmFilSts
        Btn_WrToDev.Enabled = WrToDevSts
        Btn_WrToFile.Enabled = WrFrFilSts
        Btn_Scd_Evnt_Read.Enabled = ReadFromDeyCheket
        Btn_Scd_Evnt_Write.Enabled = WrtToDevChekcet
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
    End Sub
#End Region '--------------------------------------------------------------------------------------------------------------------
End Class
End Namespace
