' Configuration and front-panel helpers for the device form: limit labels derived from nominal
' frequencies, progress-bar sizing, boot and counter-reset requests, LED-driven panel images, an
' LCD bitmap, and loading parameters from a file. Most state is shared through MBVariable fields.
' SetLedStatus unpacks packed LED words into MBVariable.DevLedSts, and the refresh methods turn
' those states into button and single-line images. Those images come from MyBtnImg, so
' InitPnlButton must run before any refresh. Several actions only set RequestType and
' RequestPending, which queues the work instead of sending it at once. The LCD picture and file
' loading both use MBVariable.MBRdRegBuf.
Imports System.Threading.Thread
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Runtime.InteropServices
Imports System.Net.NetworkInformation         'Add this for using PING command
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Windows.Forms
Imports System.Drawing
Imports System
Imports System.IO


Imports ClassLibrary1
Imports MBDevice_BOOTLODER
Imports MBDevice1
Imports MBDevice2
Imports MBShared

Imports CustomizedControls.MySliderControl
Imports MBSerialPort
Imports CommonModule
Imports CGMDefinitions

Imports System.Security.Cryptography

Namespace D9001D
Partial Public Class MainFrm_D101


#Region "LOad D100"

    ''' <summary>
    ''' Each limit label is nominal + nominal * percent / 100, shown with one decimal. For example,
    ''' a nominal of 50 and a high-limit spinner of 10 give 50 + 500 / 100 = 55, shown as "55.0".
    ''' RowIx 0 updates only the low-limit labels, 1 only the high-limit labels and 255 both; any
    ''' other value changes nothing.
    ''' </summary>
    Private Sub MainsFrqLimLblSet(ByVal RowIx As Integer)
        Dim NomVal As Decimal() = NomValSet(0)
        Dim NomVal1 As Decimal() = NomValSet(1)
        Dim NomVal2 As Decimal() = NomValSet(2)

        Dim TxtBxVal As Decimal

        Dim FrqVal1, FrqVal2, FrqVal3 As Decimal

        Dim RwIx As Integer = RowIx

        ' Element 1 of each of the three NomValSet arrays is the base frequency for its own label
        ' column (Val, Val1, Val2).
        FrqVal1 = NomVal(1)
        FrqVal2 = NomVal1(1)
        FrqVal3 = NomVal2(1)


        Select Case RwIx
            Case 0 ' FrqLLim
                'Nominal
                TxtBxVal = FrqVal1 + ((FrqVal1 * CDec(NumUpDwn_Cnfg_FrqLLim.Value)) / 100)
                Lbl_Cnfg_FrqLLim_Val.Text = String.Format("{0:0.0}", TxtBxVal)
                'Nominal1
                TxtBxVal = FrqVal2 + ((FrqVal2 * CDec(NumUpDwn_Cnfg_FrqLLim.Value)) / 100)
                Lbl_Cnfg_FrqLLim_Val1.Text = String.Format("{0:0.0}", TxtBxVal)
                'Nominal2
                TxtBxVal = FrqVal3 + ((FrqVal3 * CDec(NumUpDwn_Cnfg_FrqLLim.Value)) / 100)
                Lbl_Cnfg_FrqLLim_Val2.Text = String.Format("{0:0.0}", TxtBxVal)
            Case 1 ' FrqHLim
                'Nominal
                TxtBxVal = FrqVal1 + ((FrqVal1 * CDec(NumUpDwn_Cnfg_FrqHLim.Value)) / 100)
                Lbl_Cnfg_FrqHLim_Val.Text = String.Format("{0:0.0}", TxtBxVal)
                'Nominal1
                TxtBxVal = FrqVal2 + ((FrqVal2 * CDec(NumUpDwn_Cnfg_FrqHLim.Value)) / 100)
                Lbl_Cnfg_FrqHLim_Val1.Text = String.Format("{0:0.0}", TxtBxVal)
                'Nominal2
                TxtBxVal = FrqVal3 + ((FrqVal3 * CDec(NumUpDwn_Cnfg_FrqHLim.Value)) / 100)
                Lbl_Cnfg_FrqHLim_Val2.Text = String.Format("{0:0.0}", TxtBxVal)

            ' Uses the same formulas as cases 0 and 1 together, so that all six labels are
            ' refreshed in one call.
            Case 255 ' For All Row
                'FrqLLim
                'Nominal
                TxtBxVal = FrqVal1 + ((FrqVal1 * CDec(NumUpDwn_Cnfg_FrqLLim.Value)) / 100)
                Lbl_Cnfg_FrqLLim_Val.Text = String.Format("{0:0.0}", TxtBxVal)
                'Nominal1
                TxtBxVal = FrqVal2 + ((FrqVal2 * CDec(NumUpDwn_Cnfg_FrqLLim.Value)) / 100)
                Lbl_Cnfg_FrqLLim_Val1.Text = String.Format("{0:0.0}", TxtBxVal)
                'Nominal2
                TxtBxVal = FrqVal3 + ((FrqVal3 * CDec(NumUpDwn_Cnfg_FrqLLim.Value)) / 100)
                Lbl_Cnfg_FrqLLim_Val2.Text = String.Format("{0:0.0}", TxtBxVal)

                'FrqHLim
                'Nominal
                TxtBxVal = FrqVal1 + ((FrqVal1 * CDec(NumUpDwn_Cnfg_FrqHLim.Value)) / 100)
                Lbl_Cnfg_FrqHLim_Val.Text = String.Format("{0:0.0}", TxtBxVal)
                'Nominal1
                TxtBxVal = FrqVal2 + ((FrqVal2 * CDec(NumUpDwn_Cnfg_FrqHLim.Value)) / 100)
                Lbl_Cnfg_FrqHLim_Val1.Text = String.Format("{0:0.0}", TxtBxVal)
                'Nominal2
                TxtBxVal = FrqVal3 + ((FrqVal3 * CDec(NumUpDwn_Cnfg_FrqHLim.Value)) / 100)
                Lbl_Cnfg_FrqHLim_Val2.Text = String.Format("{0:0.0}", TxtBxVal)
        End Select


    End Sub

    ''' <summary>
    ''' Picks the D700a resource for DeviceType 1 and D500a for DeviceType 2; any other type leaves
    ''' Img1 as Nothing.
    ''' </summary>
    Private Sub LoadBckgrndPic() 'for a Bckgrnd ComboBx
        Dim Img1 As Image = Nothing

        If Me.DeviceType = 1 Then ' D700
            Img1 = My.Resources.Resources.D700a
        ElseIf Me.DeviceType = 2 Then ' D500
            Img1 = My.Resources.Resources.D500a
        End If

    End Sub

    ''' <summary>
    ''' PageEnbd is True only for DeviceType 1; types 2 and all others give False.
    ''' </summary>
    Private Sub SetPageForDevice()
        'SSS
        Dim PageEnbd As Boolean
        Try
            Select Case DeviceType
                Case 1 ' D700
                    PageEnbd = True
                Case 2 ' D500
                    PageEnbd = False
                Case Else
                    PageEnbd = False
            End Select
        Catch ex As Exception
            If False Then
                MsgBox(" SetPageForDevice()  : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' When sts is True, the toolstrip bar is sized to the expected number of transfer steps, then
    ''' zeroed and shown; False hides it and zeroes it. ConnectType 0 and 1 count BlckCnt * Cfc
    ''' steps, which is 32 with the defaults. For ConnectType 2, the defaults give 64 * 32 = 2048
    ''' words. A read gives 2048 \ 28 = 73 remainder 4, so 74 steps; a write gives 2048 \ 26 = 78
    ''' remainder 20, so 79 steps.
    ''' </summary>
    Public Sub SetPrgrssBrVal(ByVal sts As Boolean, Optional ByVal RegCnt As Integer = 64, Optional ByVal BlckCnt As Integer = 32, Optional ByVal Cfc As Integer = 1, Optional ByVal RdWr As Integer = 0)
        'SSS
        Dim MxVal As Integer
        Dim TotalSz As Integer
        If sts Then
            Select Case Me.ConnectType
                Case 0
                    MxVal = BlckCnt * Cfc
                Case 1
                    MxVal = BlckCnt * Cfc
                Case 2
                    TotalSz = RegCnt * BlckCnt
                    'Rd 28
                    '512/28=18  ;   512 % 28=8
                    'Wr 26
                    '512/26=19  ;   512 % 26=18
                    If RdWr = 0 Then
                        MBVariable.UsbMaxDataSize = 28
                    Else
                        MBVariable.UsbMaxDataSize = 26
                    End If

                    ' A total that fits in one chunk leaves MxVal at 0, and so does an unlisted
                    ' ConnectType. A remainder adds one more chunk to the quotient, giving
                    ' (quotient + 1) * Cfc.
                    ' Example: RegCnt 16, BlckCnt 2 on a read gives 32 words; 32 \ 28 = 1
                    ' remainder 4, so MxVal = 2 * Cfc.
                    If TotalSz > MBVariable.UsbMaxDataSize Then
                        ' CByte raises an OverflowException once the chunk count passes 255, and
                        ' this method has no handler for it.
                        MxVal = CByte(TotalSz \ MBVariable.UsbMaxDataSize) * Cfc
                        If ((TotalSz Mod MBVariable.UsbMaxDataSize)) > 0 Then
                            MxVal = CByte((TotalSz \ MBVariable.UsbMaxDataSize) + 1) * Cfc
                        End If
                    End If
            End Select

            ' The shared step counter is reset together with the bar, so both start from zero.
            MBVariable.PrgrsBarCnt = 0

            ' Maximum is set before Value, so Value 0 stays in range even when MxVal is 0.
            Me.TlStrpPrgrssBr.Maximum = MxVal
            Me.TlStrpPrgrssBr.Value = 0
            Me.TlStrpPrgrssBr.Visible = True
        Else
            Me.TlStrpPrgrssBr.Visible = False
            Me.TlStrpPrgrssBr.Value = 0
        End If

    End Sub

    ''' <summary>
    ''' Builds a five-line localized warning. Only OK sends the boot command; Cancel does nothing.
    ''' </summary>
    Private Sub SetDeviceBootMode()
        Dim St1 As String = ""
        Dim DlgRslt As System.Windows.Forms.DialogResult
        'SSS

        St1 = languageDict("Msg1") & vbNewLine
        St1 += languageDict("Msg2") & vbNewLine
        St1 += languageDict("Msg3") & vbNewLine
        St1 += languageDict("Msg4") & vbNewLine
        St1 += languageDict("Msg5") & vbNewLine


        DlgRslt = MessageBox.Show(St1, languageDict("Warning") & "!", System.Windows.Forms.MessageBoxButtons.OKCancel, System.Windows.Forms.MessageBoxIcon.Exclamation)
        If DlgRslt = System.Windows.Forms.DialogResult.OK Then
            MBVariable.SendBootCommand()

            ' Success is read from the shared flag after the send. Scan mode is turned off only
            ' when the write succeeded.
            If MBVariable.UsbBufWrSucces = True Then
                Me.TlStrpLbl1_DataSts.Text = languageDict("SentBootCmd")
                ScanModeActive = False
            Else
                Me.TlStrpLbl1_DataSts.Text = languageDict("NotSentBootCmd")
            End If
        End If

    End Sub

#End Region

#Region "Module Configuration"


    ''' <summary>
    ''' The boot command is queued, not sent here: request type 10 is marked pending with the
    ''' fast-response flag. Clicks are ignored while MBVariable.AllEvntEnb is False.
    ''' </summary>
    Private Sub BtMdTlStrpMnItm_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtMdTlStrpMnItm.Click
        If MBVariable.AllEvntEnb = True Then

            ''Execute a Reset
            RequestType = 10
            RequestPending = True
            ''Execute a Reset
            MBVariable.FastRqstRspns = True

        End If


    End Sub

    ''' <summary>
    ''' Modem index 1 forces baud index 5 and locks the baud box. Any other modem index unlocks the
    ''' box but keeps its current selection.
    ''' </summary>
    Private Sub CmbBx_Cnfg_MdmSlct_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbBx_Cnfg_MdmSlct.SelectedIndexChanged
        If MBVariable.AllEvntEnb = True Then
            If CmbBx_Cnfg_MdmSlct.SelectedIndex = 1 Then
                CmbBx_Cnfg_MdmBaud.SelectedIndex = 5
                CmbBx_Cnfg_MdmBaud.Select()
                CmbBx_Cnfg_MdmBaud.Enabled = False
            Else
                CmbBx_Cnfg_MdmBaud.Enabled = True
            End If
        End If
    End Sub

#Region "COUNTERS "

    ''' <summary>
    ''' The fixed reset buttons simply follow sts. The three engine-service buttons are enabled only
    ''' when sts is True and their own CntrsEngSrvVisual flag is set; when sts is False they are all
    ''' disabled.
    ''' </summary>
    Public Sub SetClrCntrsRstBtn(ByVal sts As Boolean) 'Enable or Disable during Starting the device => D500 Like

        Btn_Rst_GenRun.Enabled = sts
        Btn_Rst_GenCrnk.Enabled = sts
        Btn_Rst_AllCntrs.Enabled = sts
        Btn_Rst_GenkW.Enabled = sts
        Btn_Rst_GenkVArI.Enabled = sts
        Btn_Rst_GenkVArC.Enabled = sts
        btn_EngineRunHours_write.Enabled = sts


        If sts = True Then
            If CntrsEngSrvVisual(0) = True Then Btn_Rst_EngSrv1.Enabled = True Else Btn_Rst_EngSrv1.Enabled = False
            If CntrsEngSrvVisual(1) = True Then Btn_Rst_EngSrv2.Enabled = True Else Btn_Rst_EngSrv2.Enabled = False
            If CntrsEngSrvVisual(2) = True Then Btn_Rst_EngHrs3.Enabled = True Else Btn_Rst_EngHrs3.Enabled = False
        Else
            Btn_Rst_EngSrv1.Enabled = False
            Btn_Rst_EngSrv2.Enabled = False
            Btn_Rst_EngHrs3.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Maps a counter index to a bitmask for ResetDevCounters, sent after the user confirms. Index
    ''' 1 maps to 1, 2 to 2, 7 to 8, 9 to 16, 11 to 32, 4 to 64, 5 to 128 and 6 to 256. For an
    ''' unlisted index, St1 stays Nothing and CntrVal stays 0, yet the dialog still appears, and OK
    ''' calls ResetDevCounters(0).
    ''' </summary>
    Private Sub CountersReset(ByVal CntrIx As Integer)
        Dim St1 As String
        Dim CntrVal As UShort
        Dim RtrnVal As Boolean
        Try
            St1 = Nothing
            CntrVal = 0
            Select Case CntrIx
                Case 1
                    St1 = languageDict("Msg1CntrRst") ' "Clear Gen Run Hours"
                    CntrVal = 1
                Case 2
                    St1 = languageDict("Msg2CntrRst") ' "Clear Gen Crank Number"
                    CntrVal = 2
                Case 4
                    St1 = languageDict("Msg4CntrRst") ' "Clear All Engine Service Counters"
                    CntrVal = 64
                Case 5
                    St1 = languageDict("Msg5CntrRst") ' "Clear Engine Service 1 Counter"
                    CntrVal = 128
                Case 6
                    St1 = languageDict("Msg6CntrRst") ' "Clear Engine Service 2 Counter"
                    CntrVal = 256
                Case 7
                    St1 = languageDict("Msg7CntrRst") ' "Clear Engine Run Hours"
                    CntrVal = 8
                Case 9
                    St1 = languageDict("Msg9CntrRst") ' "Clear Mains Fault Counter"
                    CntrVal = 16

                Case 11
                    St1 = languageDict("Msg11CntrRst") ' "Clear Mains OK Counter"
                    CntrVal = 32
                Case 13
                    St1 = languageDict("Msg13CntrRst") ' "Clear All Counters"
                    ' 511 sets bits 0 through 8. That covers every single-counter value above,
                    ' plus value 4, which no case here uses on its own.
                    CntrVal = 511 '0b111111111
            End Select


            ' Only an OK result resets the counters; Cancel or closing the box skips it.
            RtrnVal = MsgBox(St1, MsgBoxStyle.OkCancel Or MsgBoxStyle.Exclamation, languageDict("CounterReset") & "!") = MsgBoxResult.Ok
            If RtrnVal = True Then
                Me.ResetDevCounters(CntrVal)
            End If
        Catch ex As Exception

            RtrnVal = False
            If RtrnVal Then
                MsgBox("CountersReset() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

#End Region

#Region "CONFIGURATION=> BaCklighting Label Set"

    Public Sub EnbDisUsrPgCmbBx(ByVal sts As Boolean)


    End Sub

    ''' <summary>
    ''' Maps a combo index to a label index in UsrPgSdwLblIx(SdwIx). Indexes 0 to 51 and negatives
    ''' stay unchanged, 52 to 55 become 54 to 57, and 56 to 60 become 77 to 81, so 58 gives 79.
    ''' Indexes 61 to 65 become 91 to 95, and anything above 65 gives -1. An out-of-range SdwIx
    ''' raises an exception that is caught and not shown.
    ''' </summary>
    Public Sub SetUsrPgSdwLblIx(ByVal SdwIx As Integer, ByVal CmbBxIx As Integer)
        Dim RtrnVal As Boolean
        Try
            If CmbBxIx <= 51 Then
                UsrPgSdwLblIx(SdwIx) = CmbBxIx
            ElseIf (CmbBxIx >= 52 And CmbBxIx <= 55) = True Then
                UsrPgSdwLblIx(SdwIx) = (CmbBxIx + 2)
            ElseIf (CmbBxIx >= 56 And CmbBxIx <= 60) = True Then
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
                UsrPgSdwLblIx(SdwIx) = (-1)
            End If
        Catch ex As Exception
            RtrnVal = False
            If RtrnVal Then
                MsgBox("SetUsrPgSdwLblIx() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub


#End Region

#Region "FRONT PANEL  =>  D500 Like"

    ''' <summary>
    ''' DevLedBytSts holds four words, and each word packs eight 2-bit LED states. These are
    ''' unpacked into DevLedSts(0) to DevLedSts(31). For example, j1 = 1 and j2 = 3 give index 11,
    ''' read from bits 6 and 7 of word 1. Any error, such as an array that is too short, is dropped
    ''' by the empty Catch.
    ''' </summary>
    Private Sub SetLedStatus()
        '{* Bit: 0-InactiveVal   1-ActiveVal   2-ActiveBlink   3-ActiveFalsh   *}
        Try
            Dim j1, j2 As Integer
            For j1 = 0 To 3
                For j2 = 0 To 7
                    ' Masking with 3 keeps one 2-bit state, a value from 0 to 3, matching the
                    ' legend above.
                    MBVariable.DevLedSts((j1 * 8) + j2) = ((MBVariable.DevLedBytSts(j1) >> (2 * j2)) And 3)
                Next
            Next
            ' The panel is refreshed with the D200 mapping, not RefreshD500KBLeds.
            RefreshD200KBLeds()
        Catch

        End Try

    End Sub

    ''' <summary>
    ''' Each button shows image 0 for state 0 and image 2 for any nonzero state, so blink and flash
    ''' look the same as steady on. A nonzero LED 14 shows the MCB alarm image 4, and that takes
    ''' priority over LED 12. The GC button follows LED 7.
    ''' </summary>
    Private Sub RefreshD500KBLeds()
        '{* Bit: 0-InactiveVal   1-ActiveVal   2-ActiveBlink   3-ActiveFalsh   *}

        If MBVariable.DevLedSts(8) = 0 Then Me.Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(0) Else Me.Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(2)
        If MBVariable.DevLedSts(9) = 0 Then Me.Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(0) Else Me.Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(2)
        If MBVariable.DevLedSts(10) = 0 Then Me.Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(0) Else Me.Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(2)
        If MBVariable.DevLedSts(11) = 0 Then Me.Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(0) Else Me.Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(2)
        If MBVariable.DevLedSts(14) <> 0 Then
            Me.Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(4) ' MCB Alarm
        Else
            If MBVariable.DevLedSts(12) = 0 Then Me.Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(0) Else Me.Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(2)
        End If
        If MBVariable.DevLedSts(7) = 0 Then Me.Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(0) Else Me.Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(2)


        SetCntctrD500()


    End Sub

    ''' <summary>
    ''' Auto, Stop, MC and GC follow the same rules as the D500 refresh. Test and Run both depend on
    ''' LED 8 and LED 0. If LED 8 is 0, both show image 0. Otherwise, LED 0 equal to 1 gives Test
    ''' image 2 and Run image 0, and any other LED 0 value gives Test image 0 and Run image 2.
    ''' Errors are caught and not shown.
    ''' </summary>
    Private Sub RefreshD200KBLeds()
        '{* Bit: 0-InactiveVal   1-ActiveVal   2-ActiveBlink   3-ActiveFalsh   *}

        Try
            If MBVariable.DevLedSts(8) = 0 Then ' sts = SegOff or 0 
                Me.Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(0)
            ElseIf MBVariable.DevLedSts(0) = 1 Then ' sts = SegOn or 1
                Me.Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(2)
            Else
                Me.Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(0)
            End If

            If MBVariable.DevLedSts(8) = 0 Then ' sts = SegOff or 0
                Me.Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(0)
            ElseIf MBVariable.DevLedSts(0) = 1 Then ' sts = SegOn or 1
                Me.Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(0)
            Else
                Me.Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(2)
            End If

            If MBVariable.DevLedSts(10) = 0 Then Me.Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(0) Else Me.Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(2)
            If MBVariable.DevLedSts(11) = 0 Then Me.Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(0) Else Me.Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(2)
            If MBVariable.DevLedSts(14) <> 0 Then
                Me.Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(4) ' MCB Alarm
            Else
                If MBVariable.DevLedSts(12) = 0 Then Me.Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(0) Else Me.Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(2)
            End If
            If MBVariable.DevLedSts(7) = 0 Then Me.Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(0) Else Me.Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(2)
            SetCntctrD500()
        Catch ex As Exception
            If False Then
                MessageBox.Show("MainFrm_D100/RefreshD200KBLeds()" & vbCrLf + vbCrLf + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)

            End If
        End Try
    End Sub

    ''' <summary>
    ''' Covers all four combinations of LED 0 and LED 1. The image index follows LED 0 alone: 1 when
    ''' it is nonzero, 0 when it is zero, whatever LED 1 holds.
    ''' </summary>
    Private Sub SetCntctrD500()
        'x = 0.ShortCircuited    1.Broken
        'x0 = 0.Up(Contactor Normaly Close ->Normal Condition)    1.Dwn(Contactor ) 
        If (MBVariable.DevLedSts(1) = 0) And (MBVariable.DevLedSts(0) = 0) Then
            Me.PctrBx_SnglLine.BackgroundImage = MyBtnImg.GnsCntImg(0) 'Gens and Mns No Closed 
        ElseIf ((MBVariable.DevLedSts(1) <> 0) And (MBVariable.DevLedSts(0) = 0)) Then
            Me.PctrBx_SnglLine.BackgroundImage = MyBtnImg.GnsCntImg(0) 'Mns Closed 
        ElseIf ((MBVariable.DevLedSts(1) = 0) And (MBVariable.DevLedSts(0) <> 0)) Then
            Me.PctrBx_SnglLine.BackgroundImage = MyBtnImg.GnsCntImg(1) 'Gens Closed 
        ElseIf ((MBVariable.DevLedSts(1) <> 0) And (MBVariable.DevLedSts(0) <> 0)) Then
            Me.PctrBx_SnglLine.BackgroundImage = MyBtnImg.GnsCntImg(1) 'Gens and Mns  Closed 
        End If
    End Sub

#End Region

#Region "SIMULATE PUSH BUTTON"

    ''' <summary>
    ''' The Modbus write takes its value and address from shared MBVariable fields, so they are set
    ''' before Glb_WriteSingleRegister runs. The button code goes to register 8193. SimButEnb is set
    ''' back to True whether the write succeeds or throws, which releases the block set by
    ''' PrepareSimButton.
    ''' </summary>
    Public Sub SendSimulateButton(ByVal ButIx As UShort)
        Try

            MBVariable.MBRegisterDataVar = ButIx
            MBVariable.MBDtAddrVar = 8193
            MBVariable.Glb_WriteSingleRegister()
            MBVariable.SimButEnb = True

        Catch ex As Exception
            MBVariable.SimButEnb = True
        End Try
    End Sub

    ''' <summary>
    ''' ButIx 0 is ignored. Any other value blocks further simulated presses, stores the button code
    ''' and queues request type 12 with the fast-response flag. SimButEnb stays False until
    ''' SendSimulateButton or an error here sets it back to True.
    ''' </summary>
    Private Sub PrepareSimButton(ByVal ButIx As UShort)
        Try

            If ButIx > 0 Then
                MBVariable.SimButEnb = False

                MBVariable.SimButton = ButIx

                RequestType = 12
                RequestPending = True
                '' Execute With Faster Response Time 
                MBVariable.FastRqstRspns = True

            End If
        Catch ex As Exception
            MBVariable.SimButEnb = True
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' MyBtnImg is created here, and every refresh method reads it, so this must run first. Each
    ''' panel button starts on image 0 of its array, and the single-line picture starts on
    ''' GnsCntImg(0).
    ''' </summary>
    Private Sub InitPnlButton()
        Try

            MyBtnImg = New DevBtnImg

            SetPnlButtonPro(Me.Btn_Pnl_Test, MyBtnImg.TestBtnImg)
            SetPnlButtonPro(Me.Btn_Pnl_Run, MyBtnImg.RunBtnImg)
            SetPnlButtonPro(Me.Btn_Pnl_Auto, MyBtnImg.AutoBtnImg)
            SetPnlButtonPro(Me.Btn_Pnl_Stop, MyBtnImg.StopBtnImg)
            SetPnlButtonPro(Me.Btn_Pnl_Down, MyBtnImg.DownBtnImg)
            SetPnlButtonPro(Me.Btn_Pnl_Up, MyBtnImg.UpBtnImg)
            SetPnlButtonPro(Me.Btn_Pnl_MC, MyBtnImg.MCBBtnImg)
            SetPnlButtonPro(Me.Btn_Pnl_GC, MyBtnImg.GCBBtnImg)

            PctrBx_SnglLine.BackgroundImage = MyBtnImg.GnsCntImg(0)
            PctrBx_SnglLine.BackgroundImageLayout = ImageLayout.Zoom

        Catch ex As Exception
            If False Then
                MsgBox("InitPnlButton() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Makes the button flat, with no border and transparent hover and press colours, so only its
    ''' background image shows. Image 0 is the idle image; an empty array raises an exception that
    ''' is caught and not shown.
    ''' </summary>
    Private Sub SetPnlButtonPro(ByRef PnlBtn As Button, ByVal PnlBtnImg As Bitmap())
        Try

            PnlBtn.Text = ""
            PnlBtn.FlatStyle = FlatStyle.Flat
            PnlBtn.FlatAppearance.BorderSize = 0
            PnlBtn.FlatAppearance.MouseDownBackColor = Color.Transparent
            PnlBtn.FlatAppearance.MouseOverBackColor = Color.Transparent
            PnlBtn.BackgroundImage = PnlBtnImg(0) 'set the Image to Button
            PnlBtn.BackgroundImageLayout = ImageLayout.Zoom

        Catch ex As Exception
            If False Then
                MsgBox("SetPnlButtonPro() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)

            End If
        End Try
    End Sub

#Region "Draw Lcd Pic Approach2"

    ''' <summary>
    ''' Builds a 128 x 64 picture from the first 512 words of MBRdRegBuf, arranged as 8 bands of 64
    ''' words. In each word, the low byte draws column 2 * j2 and the high byte draws column 2 * j2
    ''' + 1. Bit j3 in band j1 lands on row 63 - (8 * j1 + j3). For example, word 70 (j1 = 1, j2 =
    ''' 6) with low-byte bit 2 set plots pixel (12, 53). Set bits are drawn navy; the other pixels
    ''' keep the new bitmap's default.
    ''' </summary>
    Private Sub DrawLcdPic()
        Dim j1, j2, j3 As Integer
        Dim RowLeft, RowRight As Byte
        Dim Hpos As Integer
        Dim Vpos As Integer

        ' Frees the previous frame's bitmap resources before a new frame is created.
        If Not MyLcdBitmap Is Nothing Then MyLcdBitmap.Dispose()


        MyLcdBitmap = New Bitmap(128, 64)
        For j1 = 0 To 7
            For j2 = 0 To 63
                RowLeft = CByte(MBVariable.MBRdRegBuf((j1 * 64) + j2) And &HFF) ' 0000 0000 1111 1111 '0->0
                RowRight = CByte((MBVariable.MBRdRegBuf((j1 * 64) + j2) >> 8) And &HFF) ' 1111 0000 0000 0000
                For j3 = 0 To 7
                    ' Rows are flipped, so band 0, bit 0 is drawn on the bottom row.
                    Vpos = 63 - ((8 * j1) + j3)
                    Hpos = 2 * j2
                    If (CBool((RowLeft) And CByte(Math.Pow(2, j3)))) Then
                        MyLcdBitmap.SetPixel(Hpos, Vpos, Color.Navy)
                    End If
                    If (CBool((RowRight) And CByte(Math.Pow(2, j3)))) Then
                        MyLcdBitmap.SetPixel(Hpos + 1, Vpos, Color.Navy)
                    End If
                Next
            Next
        Next

        Me.PctrBx_Lcd.Image = MyLcdBitmap

    End Sub

#End Region


#End Region
#Region "FileOps"
    ''' <summary>
    ''' Saves the enabled state of the file, device, schedule and boot-menu controls and disables
    ''' them while the dialog and the load run; they are restored at the end. The boot-menu state is
    ''' kept in MBVariable.BtMdTlStrpMnItmSts rather than a local variable. If the user cancels,
    ''' every control returns to its saved state.
    ''' </summary>
    Private Sub ReadFromFile()
        'Bgbg
        Dim DlgRslt As Boolean

        Btn_RdFrmFile.Enabled = False
        MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False

        Dim RdFrmDevEnblVal As Boolean = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False
        Dim WrToDevEnblVal As Boolean = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False
        Dim WrToFlEnblVal As Boolean = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False

        Dim Sch_Rd_EnblVal As Boolean = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False
        Dim Sch_Wr_EnblVal As Boolean = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False

        Dim FlDlg As New OpenFileDialog
        Dim Flinf As System.IO.FileInfo
        With FlDlg
            .Title = languageDict("ParametersLoadFromFile") ' "Load parameters from file"
            .Filter = "Prm File (*.prm)|*.prm"
            .AddExtension = True
            .FilterIndex = 1
            .RestoreDirectory = True
            .InitialDirectory = CnfgPrmPathStr
            ' FileSaveTime is set to Now each time the dialog opens, whether or not a file is
            ' chosen.
            FileSaveTime = Now
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The file is loaded into MBVariable.MBRdRegBuf, the same buffer DrawLcdPic reads.
                ' Only a True result re-parses the configuration and refreshes the five
                ' configuration pages.
                DlgRslt = PrmtrsLoadToPrm(.FileName, MBVariable.MBRdRegBuf)
                If DlgRslt = True Then
                    GetDeviceCnfgAllFrmFile()
                    InitCnfgDigIO()

                    SetPageModuleConfig()
                    SetPageGensConfig()
                    SetPageMainsConfig()
                    SetPageEngConfig()
                    SetPageCommConfig()

                    MsgBox(languageDict("ReadOK!"), MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)

                    ' After a successful load, the device is marked writable, and both write
                    ' buttons are enabled on restore whatever their saved state was.
                    Me.DeviceIsWriteable = True
                    '08.07.2014
                    WrToDevEnblVal = True
                    WrToFlEnblVal = True
                End If
                ' The folder of the chosen file is remembered in CnfgPrmPathStr and My.Settings
                ' even when the load returned False.
                Flinf = New System.IO.FileInfo(.FileName)
                CnfgPrmPathStr = Flinf.DirectoryName()
                My.Settings.CnfgPrmPath = CnfgPrmPathStr
            End If
        End With

        ' The read-from-file button is always re-enabled rather than restored from a saved value.
        Btn_RdFrmFile.Enabled = True
        Btn_RdFrmDev.Enabled = RdFrmDevEnblVal
        Btn_WrToDev.Enabled = WrToDevEnblVal
        Btn_WrToFile.Enabled = WrToFlEnblVal

        Btn_Scd_Evnt_Read.Enabled = Sch_Rd_EnblVal
        Btn_Scd_Evnt_Write.Enabled = Sch_Wr_EnblVal

        BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts

    End Sub


#End Region


End Class
End Namespace
