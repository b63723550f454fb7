' Manages the device-dependent parts of the main form. It derives the frequency limit labels from
' nominal values and percentage spinners, enables or disables the exercise, sound, counter-reset
' and user-page controls, and sizes the status-strip progress bar for a transfer. It also unpacks
' the LED status bytes read from the device into per-LED states, which choose the images for the
' panel buttons and the single-line diagram. Several handlers only set RequestType, RequestPending
' and FastRqstRspns, so the request itself runs from those shared flags elsewhere in the form.
' Handlers act only while AllEvntEnb is True. SetLedStatus must fill DevLedSts before any LED
' refresh reads it.
Imports System.IO
Imports System.IO.Ports
Imports System.Data
Imports System.Math
Imports System.Windows.Forms.DataVisualization
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Management

Namespace D9001D
Partial Public Class MainFrm_D710
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Each limit is the nominal plus the spinner's percentage of the nominal. For example, a nominal
  ''' of 50 with the low-limit spinner at -10 gives 50 + 50 * -10 / 100 = 45, shown as "45.0". RowIx
  ''' 0 refreshes only the low labels, 1 only the high labels, and 255 both. Any other RowIx leaves
  ''' every label unchanged.
  ''' </summary>
  Private Sub MainsFrqLimLblSet(ByVal RowIx As Integer)
    '   From Database read actual nominal value
    Dim MnsFrqNomVal() As Decimal = NomValSet(0)
    Dim SysFrqNomVal() As Decimal = NomValSet(1)
    Dim SlvFrqNomVal() As Decimal = NomValSet(2)

    ' Only element 1 of each NomValSet row is used as the nominal. Rows 0, 1 and 2 feed the
    ' unsuffixed, "1" and "2" labels respectively.
    Dim MnsFrqNom As Decimal = MnsFrqNomVal(1)
    Dim SysFrqNom As Decimal = SysFrqNomVal(1)
    Dim SlvFrqNom As Decimal = SlvFrqNomVal(1)

    Dim RsltVal As Decimal

    Select Case RowIx
      Case 0   ' Frequency Low Limit
        ' "{0:0.0}" rounds the decimal result to one fractional digit for display, while the
        ' spinner value itself is used unrounded.
        RsltVal = MnsFrqNom + (MnsFrqNom * NumUpDwn_Cnfg_FrqLLim.Value / 100)
        Lbl_Cnfg_FrqLLim_Val.Text = String.Format("{0:0.0}", RsltVal)
        RsltVal = SysFrqNom + (SysFrqNom * NumUpDwn_Cnfg_FrqLLim.Value / 100)
        Lbl_Cnfg_FrqLLim_Val1.Text = String.Format("{0:0.0}", RsltVal)
        RsltVal = SlvFrqNom + (SlvFrqNom * NumUpDwn_Cnfg_FrqLLim.Value / 100)
        Lbl_Cnfg_FrqLLim_Val2.Text = String.Format("{0:0.0}", RsltVal)
      Case 1  ' Frequency High Limit
        RsltVal = MnsFrqNom + (MnsFrqNom * NumUpDwn_Cnfg_FrqHLim.Value / 100)
        Lbl_Cnfg_FrqHLim_Val.Text = String.Format("{0:0.0}", RsltVal)
        RsltVal = SysFrqNom + (SysFrqNom * NumUpDwn_Cnfg_FrqHLim.Value / 100)
        Lbl_Cnfg_FrqHLim_Val1.Text = String.Format("{0:0.0}", RsltVal)
        RsltVal = SlvFrqNom + (SlvFrqNom * NumUpDwn_Cnfg_FrqHLim.Value / 100)
        Lbl_Cnfg_FrqHLim_Val2.Text = String.Format("{0:0.0}", RsltVal)
      Case 255 '   *** Togetter
        ' Frequency Low Limit
        RsltVal = MnsFrqNom + (MnsFrqNom * NumUpDwn_Cnfg_FrqLLim.Value / 100)
        Lbl_Cnfg_FrqLLim_Val.Text = String.Format("{0:0.0}", RsltVal)
        RsltVal = SysFrqNom + (SysFrqNom * NumUpDwn_Cnfg_FrqLLim.Value / 100)
        Lbl_Cnfg_FrqLLim_Val1.Text = String.Format("{0:0.0}", RsltVal)
        RsltVal = SlvFrqNom + (SlvFrqNom * NumUpDwn_Cnfg_FrqLLim.Value / 100)
        Lbl_Cnfg_FrqLLim_Val2.Text = String.Format("{0:0.0}", RsltVal)

        ' Frequency High Limit
        RsltVal = MnsFrqNom + (MnsFrqNom * NumUpDwn_Cnfg_FrqHLim.Value / 100)
        Lbl_Cnfg_FrqHLim_Val.Text = String.Format("{0:0.0}", RsltVal)
        RsltVal = SysFrqNom + (SysFrqNom * NumUpDwn_Cnfg_FrqHLim.Value / 100)
        Lbl_Cnfg_FrqHLim_Val1.Text = String.Format("{0:0.0}", RsltVal)
        RsltVal = SlvFrqNom + (SlvFrqNom * NumUpDwn_Cnfg_FrqHLim.Value / 100)
        Lbl_Cnfg_FrqHLim_Val2.Text = String.Format("{0:0.0}", RsltVal)
    End Select

  End Sub

  ''' <summary>
  ''' Toggles only the seven week selectors, leaving the day, start and duration controls as they
  ''' are.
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
  ''' Disabling turns off every exercise control. Enabling turns the week selectors back on only
  ''' when a period other than the first entry is selected.
  ''' </summary>
  Private Sub ExrcsPageGrpBxEnable(ByVal Enbl As Boolean)

    ChckBx_Cnfg_MdExrOnLd.Enabled = Enbl
    CmbBx_Cnfg_MdExrPrd.Enabled = Enbl

    ' With Enbl True and a period index of 0 or -1 (nothing selected), the week combos keep their
    ' current state instead of being enabled.
    If (Enbl And CmbBx_Cnfg_MdExrPrd.SelectedIndex > 0) Or Not Enbl Then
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
  ''' Changes made while AllEvntEnb is False, such as while controls are being filled, do not toggle
  ''' the exercise page.
  ''' </summary>
  Private Sub ChckBx_Cnfg_MdExrEnb_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChckBx_Cnfg_MdExrEnb.CheckedChanged

    If AllEvntEnb Then
      If ChckBx_Cnfg_MdExrEnb.Checked Then
        '  return to exercise page to Enabled state if was Disabled
        ExrcsPageGrpBxEnable(True)

      Else
        ExrcsPageGrpBxEnable(False)
      End If
    End If
  End Sub

  ''' <summary>
  ''' DeviceType 1 picks the D700a resource, 2 picks D500a, and any other value leaves MyImage as
  ''' Nothing.
  ''' </summary>
  Private Sub LoadBckgrndPic()
    Dim MyImage As Image = Nothing

    If DeviceType = 1 Then
      MyImage = My.Resources.D700a
    ElseIf DeviceType = 2 Then
      MyImage = My.Resources.D500a
    End If
  End Sub

  ''' <summary>
  ''' Only DeviceType 1 enables sound groups 5 to 8. Types 2 and all others disable them. The IO
  ''' simulation, sound page and synchronization settings are then applied in that order.
  ''' </summary>
  Private Sub SetPageForDevice()
    '--------------------------------------------------------------------
    ' set the message indicator
    ' On common objects 
    ' 1 - Action History page
    ' 2 - Scada On/Off button
    ' 3 - Massage Button
    ' On Tests page
    '   4 - D700 IO simulation button
    '   5 - D700 Json file create Button
    ' On Configuration-Device page
    '   6 - D500 config page
    'On Scada Configuration page
    ' 7 - Snd_Page
    ' 8 - Test L3
    '--------------------------------------------------------------------
    Try
      Dim Pg711MdePage As Boolean

      Select Case DeviceType
        Case 1
          Pg711MdePage = True
        Case 2
          Pg711MdePage = False
        Case Else
          Pg711MdePage = False
      End Select

      IOScdSetForDevice()     ' set IO Simulation  at [Action History]
      SndPageEnblForDevice(Pg711MdePage)
      SynchronizationPagesEnabledByDeviceType(DevTypInfo(0))

    Catch ex As Exception
      ' Exceptions from any of the three calls are caught here and shown only when
      ' ReadExcptnMsgBox is set. Otherwise they are dropped silently.
      If ReadExcptnMsgBox Then MsgBox(" SetPageForDevice()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
    End Try

  End Sub

  ''' <summary>
  ''' Applies one enabled state to groups 5 through 8 of all four sound categories: type, alarm,
  ''' string and alarm level.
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
      If ReadExcptnMsgBox Then MsgBox(" SndPageEnblForDevice()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
    End Try

  End Sub

  ''' <summary>
  ''' Sets the progress bar maximum to the number of blocks or packets the coming transfer will
  ''' take. It resets PrgrsBarCnt and the bar value to 0. With sts False it just hides the bar. A
  ''' ConnectType other than 0, 1 or 2 leaves the maximum at 0.
  ''' </summary>
  Public Sub SetPrgrssBrVal(ByVal sts As Boolean, Optional ByVal RegCnt As Integer = 64, _
                            Optional ByVal BlckCnt As Integer = 32, Optional ByVal Cfc As Integer = 1, _
                            Optional ByVal RdWr As Integer = 0)
    Dim MaxVal As Integer
    Dim tmp1 As Integer

    If sts Then
      Select Case ConnectType
        Case 0  ' RS232
          MaxVal = BlckCnt * Cfc
          Exit Select
        Case 1 ' Modem
          MaxVal = BlckCnt * Cfc
          Exit Select
        Case 2 'USB
          ' For USB, tmp1 is the total register count. UsbMaxDataSize is shared state set here: 28
          ' registers per packet for reads (RdWr 0), 26 otherwise.
          tmp1 = RegCnt * BlckCnt
          If RdWr = 0 Then
            UsbMaxDataSize = 28
          Else
            UsbMaxDataSize = 26
          End If
          ' The maximum is the packet count rounded up, times Cfc. With the defaults, 64 * 32 =
          ' 2048; 2048 \ 28 = 73 with remainder 4, so 74 packets. If tmp1 is at or below
          ' UsbMaxDataSize, MaxVal stays 0.
          If tmp1 > UsbMaxDataSize Then
            ' CByte requires the packet count to fit in 0 to 255. A larger quotient throws
            ' OverflowException.
            MaxVal = CByte(tmp1 \ UsbMaxDataSize) * Cfc
            If tmp1 Mod UsbMaxDataSize > 0 Then
              MaxVal = CByte((tmp1 \ UsbMaxDataSize) + 1) * Cfc
            End If
          End If
      End Select
      PrgrsBarCnt = 0
      TlStrpPrgrssBr.Maximum = MaxVal
      TlStrpPrgrssBr.Value = 0
      TlStrpPrgrssBr.Visible = True
    Else
      TlStrpPrgrssBr.Visible = False
      TlStrpPrgrssBr.Value = 0
    End If

  End Sub

  Private Sub SetDeviceBootMode()
    '---------------------------------------------
    ' set MP710 in Boot mode
    ' Acknoledge message will be sent 1sec later 
    ' must be disconnected
    '---------------------------------------------
    Dim MsgString As String = ""

    ' Joins five localized message lines for the warning. Cancel leaves the device and the scan
    ' state untouched.
    MsgString = languageDict("Msg1") + vbCrLf
    MsgString = MsgString + languageDict("Msg2") + vbCrLf
    MsgString = MsgString + languageDict("Msg3") + vbCrLf
    MsgString = MsgString + languageDict("Msg4") + vbCrLf
    MsgString = MsgString + languageDict("Msg5") + vbCrLf

    If MessageBox.Show(MsgString, languageDict("Warning") + "!", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.OK Then
      ' Success is read from the shared UsbBufWrSucces flag after the send. Only on success is
      ' ScanModeActive cleared, matching the header note that the device must be disconnected.
      MBVariable.SendBootCommand()
      If UsbBufWrSucces Then
        TlStrpLbl1_DataSts.Text = languageDict("SentBootCmd")
        ScanModeActive = False
      Else
        TlStrpLbl1_DataSts.Text = languageDict("NotSentBootCmd")
      End If
    End If

  End Sub

  Private Sub BtMdTlStrpMnItm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtMdTlStrpMnItm.Click

    If AllEvntEnb Then
      ' Queues request type 10 for the request loop. FastRqstRspns marks it for a fast response.
      RequestType = 10
      RequestPending = True
      FastRqstRspns = True
    End If

  End Sub

  Private Sub CmbBx_Cnfg_MdmSlct_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Cnfg_MdmSlct.SelectedIndexChanged

    If AllEvntEnb Then
      ' Modem selection 1 forces baud index 5 and locks the baud combo. Any other selection
      ' unlocks it but keeps the chosen baud.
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
  ''' The general reset buttons follow sts directly. The three engine service buttons are enabled
  ''' only when sts is True and the matching CntrsEngSrvVisual flag (0, 1 or 2) is also True.
  ''' </summary>
  Sub SetClrCntrsRstBtn(ByVal sts As Boolean)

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
  ''' Maps the counter index to a reset code with one bit per counter. For example, 1 gives bit 0, 4
  ''' gives bit 6 (64) and 6 gives bit 8 (256). Index 13 gives 511, which sets bits 0 through 8.
  ''' </summary>
  Private Sub CountersReset(ByVal CntrIx As Integer)
    Dim MsgString As String = Nothing
    Dim CntrRstCode As UShort = 0
    Dim RetVal As Boolean

    Try
      '---------------------------------------------------------------------------
      ' CntrIx  ---  1 - General Running Counter
      '              2 - General Cranking Counter
      '              4 - kW Counter
      '              5 - kVArI Counter
      '              6 - kVArC Counter

      '---------------------------------------------------------------------------
      Select Case CntrIx
        Case 1
          MsgString = languageDict("Msg1CntrRst")
          CntrRstCode = 1
        Case 2
          MsgString = languageDict("Msg2CntrRst")
          CntrRstCode = 2
        Case 4
          MsgString = languageDict("Msg4CntrRst")
          CntrRstCode = 64
        Case 5
          MsgString = languageDict("Msg5CntrRst")
          CntrRstCode = 128
        Case 6
          MsgString = languageDict("Msg6CntrRst")
          CntrRstCode = 256
        Case 7
          MsgString = languageDict("Msg7CntrRst")
          CntrRstCode = 8
        Case 9
          MsgString = languageDict("Msg9CntrRst")
          CntrRstCode = 16
        Case 11
          MsgString = languageDict("Msg11CntrRst")
          CntrRstCode = 32
        Case 13
          MsgString = languageDict("Msg13CntrRst")
          CntrRstCode = 511
      End Select

      ' RetVal is True only when the user picks OK. Cancel or closing the box sends no reset.
      RetVal = MsgBox(MsgString, MsgBoxStyle.OkCancel + MsgBoxStyle.Exclamation, languageDict("CounterReset") + "!") = MsgBoxResult.Ok
      If RetVal Then
        ResetDevCounters(CntrRstCode)
      End If
    Catch ex As Exception
      If ReadExcptnMsgBox Then MsgBox("CountersReset() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
    End Try

  End Sub

  ''' <summary>
  ''' Applies one enabled state to all twelve parameter selectors on the SCADA user page.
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
  ''' Translates a combo index into a label index in UsrPgSdwLblIx(SdwIx). Indexes up to 51 are kept
  ''' as is, 52 to 55 shift by 2 (to 54 to 57), 56 to 60 shift by 21 (to 77 to 81), and 61 to 65
  ''' shift by 30 (to 91 to 95). For example, 57 becomes 78, and 66 or above becomes -1.
  ''' </summary>
  Public Sub SetUsrPgSdwLblIx(ByVal SdwIx As Integer, ByVal CmbBxIx As Integer)

    Try
      If CmbBxIx <= 51 Then
        UsrPgSdwLblIx(SdwIx) = CInt(CmbBxIx)
      ElseIf CmbBxIx >= 52 And CmbBxIx <= 55 Then
        UsrPgSdwLblIx(SdwIx) = CmbBxIx + 2
      ElseIf CmbBxIx >= 56 And CmbBxIx <= 60 Then
        UsrPgSdwLblIx(SdwIx) = CmbBxIx + 21
      ElseIf CmbBxIx = 61 Then ' System Voltage
        UsrPgSdwLblIx(SdwIx) = CmbBxIx + 30
      ElseIf CmbBxIx = 62 Then ' System Frequency
        UsrPgSdwLblIx(SdwIx) = CmbBxIx + 30
      ElseIf CmbBxIx = 63 Then ' System Power
        UsrPgSdwLblIx(SdwIx) = CmbBxIx + 30
      ElseIf CmbBxIx = 64 Then ' system Power factor
        UsrPgSdwLblIx(SdwIx) = CmbBxIx + 30
      ElseIf CmbBxIx = 65 Then ' System Current Used
        UsrPgSdwLblIx(SdwIx) = CmbBxIx + 30
      Else
        UsrPgSdwLblIx(SdwIx) = -1
      End If

    Catch ex As Exception
      ' An SdwIx outside UsrPgSdwLblIx raises an exception that is caught here, leaving the array
      ' unchanged.
      If ReadExcptnMsgBox Then MsgBox("SetUsrPgSdwLblIx() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
    End Try

  End Sub

  ''' <summary>
  ''' Each of the four status bytes packs eight 2-bit LED states. LED i * 8 + j comes from bits 2j
  ''' and 2j + 1 of byte i, since * binds tighter than &gt;&gt; in VB. For example, DevLedBytSts(1)
  ''' = &amp;H0C gives (&amp;H0C &gt;&gt; 2) And 3 = 3 for DevLedSts(9).
  ''' </summary>
  Private Sub SetLedStatus()
    Dim i As Integer
    Dim j As Integer

    Try
      For i = 0 To 3
        For j = 0 To 7
          DevLedSts(i * 8 + j) = (DevLedBytSts(i) >> j * 2) And &H3
        Next
      Next
      ' Only the D500 mapping is refreshed from here. Any exception, such as a short array, is
      ' swallowed with no message.
      RefreshD500KBLeds()

    Catch ex As Exception

    End Try

  End Sub

  ''' <summary>
  ''' Uses the D500 LED layout: 15 is manual, 8 test, 9 run, 10 auto, 11 stop, 12 and 14 the mains
  ''' breaker, and 7 the generator breaker. Any nonzero state, not just 1, selects image 2, and zero
  ''' selects image 0. The Manual button is disabled here.
  ''' </summary>
  Private Sub RefreshD500KBLeds()
    ' Manual mode button image
    If Btn_Pnl_Man.Enabled = True Then
      Btn_Pnl_Man.Enabled = False
      Btn_Pnl_Man.BackgroundImage = CType(MyBtnImg.ManBtnImg(0), Image) ' Grey
    End If
    If DevLedSts(15) = 0 Then
      Btn_Pnl_Man.BackgroundImage = CType(MyBtnImg.ManBtnImg(0), Image) ' Grey
    Else
      Btn_Pnl_Man.BackgroundImage = CType(MyBtnImg.ManBtnImg(2), Image) ' Green
    End If
    ' Test mode button image
    If DevLedSts(8) = 0 Then
      Btn_Pnl_Test.BackgroundImage = CType(MyBtnImg.TestBtnImg(0), Image) ' Grey
    Else
      Btn_Pnl_Test.BackgroundImage = CType(MyBtnImg.TestBtnImg(2), Image) ' Green
    End If
    ' Running mode button image
    If DevLedSts(9) = 0 Then
      Btn_Pnl_Run.BackgroundImage = CType(MyBtnImg.RunBtnImg(0), Image) ' Grey
    Else
      Btn_Pnl_Run.BackgroundImage = CType(MyBtnImg.RunBtnImg(2), Image) ' Green
    End If
    ' Auto mode button image
    If DevLedSts(10) = 0 Then
      Btn_Pnl_Auto.BackgroundImage = CType(MyBtnImg.AutoBtnImg(0), Image) ' Grey
    Else
      Btn_Pnl_Auto.BackgroundImage = CType(MyBtnImg.AutoBtnImg(2), Image) ' Green
    End If
    ' Stop mode button image
    If DevLedSts(11) = 0 Then
      Btn_Pnl_Stop.BackgroundImage = CType(MyBtnImg.StopBtnImg(0), Image) ' Grey
    Else
      Btn_Pnl_Stop.BackgroundImage = CType(MyBtnImg.StopBtnImg(2), Image) ' Red
    End If
    'Mains Circuit Breaker closed button image
    If DevLedSts(14) <> 0 Then
      Btn_Pnl_MC.BackgroundImage = CType(MyBtnImg.MCBBtnImg(4), Image) ' Gray
    Else
      If DevLedSts(12) = 0 Then
        Btn_Pnl_MC.BackgroundImage = CType(MyBtnImg.MCBBtnImg(0), Image) ' Black
      Else
        Btn_Pnl_MC.BackgroundImage = CType(MyBtnImg.MCBBtnImg(2), Image) ' Red
      End If
    End If
    'Generator Circuit Breaker closed button image
    If DevLedSts(7) = 0 Then
      Btn_Pnl_GC.BackgroundImage = CType(MyBtnImg.GCBBtnImg(0), Image) ' Black
    Else
      Btn_Pnl_GC.BackgroundImage = CType(MyBtnImg.GCBBtnImg(2), Image) ' Green
    End If
    SetCntctrD500()

  End Sub
  ''' <summary>
  ''' LEDs 1 and 0 pick one of four images, as (LED 1 nonzero ? 1 : 0) + (LED 0 nonzero ? 2 : 0).
  ''' Because the four conditions are exclusive, exactly one assignment runs.
  ''' </summary>
  Private Sub SetCntctrD500()
    ' Change Status of imagecontrol PctrBx_SnglLine accordingly to the MC and GC status
    If DevLedSts(1) = 0 And DevLedSts(0) = 0 Then ' GC Open, MC Open
      PctrBx_SnglLine.BackgroundImage = CType(MyBtnImg.MnsGnsCntImg(0), Image)
    End If

    If Not (DevLedSts(1) = 0) And DevLedSts(0) = 0 Then ' GC Close, MC Open
      PctrBx_SnglLine.BackgroundImage = CType(MyBtnImg.MnsGnsCntImg(1), Image)
    End If

    If DevLedSts(1) = 0 And Not (DevLedSts(0) = 0) Then ' GC Open, MC Close
      PctrBx_SnglLine.BackgroundImage = CType(MyBtnImg.MnsGnsCntImg(2), Image)
    End If

    If Not (DevLedSts(1) = 0) And Not (DevLedSts(0) = 0) Then ' GC Close, MC Close
      PctrBx_SnglLine.BackgroundImage = CType(MyBtnImg.MnsGnsCntImg(3), Image)
    End If

  End Sub
  ''' <summary>
  ''' Uses the D700 LED layout, which differs from D500: 10 is manual, 9 auto, 12 run, 20 and 21 the
  ''' mains breaker, and 13 the generator breaker. The Manual button is re-enabled here.
  ''' </summary>
  Private Sub RefreshD700KBLeds()
    ' Manual mode button image
    If Btn_Pnl_Man.Enabled = False Then
      Btn_Pnl_Man.Enabled = True
    End If
    If DevLedSts(10) = 0 Then
      Btn_Pnl_Man.BackgroundImage = CType(MyBtnImg.ManBtnImg(0), Image) ' Grey
    Else
      Btn_Pnl_Man.BackgroundImage = CType(MyBtnImg.ManBtnImg(2), Image) ' Green
    End If
    ' Test mode button image
    If DevLedSts(8) = 0 Then
      Btn_Pnl_Test.BackgroundImage = CType(MyBtnImg.TestBtnImg(0), Image) ' Grey
    Else
      Btn_Pnl_Test.BackgroundImage = CType(MyBtnImg.TestBtnImg(2), Image) ' Green
    End If
    ' Running mode button image
    If DevLedSts(12) = 0 Then
      Btn_Pnl_Run.BackgroundImage = CType(MyBtnImg.RunBtnImg(0), Image) ' Grey
    Else
      Btn_Pnl_Run.BackgroundImage = CType(MyBtnImg.RunBtnImg(2), Image) ' Green
    End If
    ' Auto mode button image
    If DevLedSts(9) = 0 Then
      Btn_Pnl_Auto.BackgroundImage = CType(MyBtnImg.AutoBtnImg(0), Image) ' Grey
    Else
      Btn_Pnl_Auto.BackgroundImage = CType(MyBtnImg.AutoBtnImg(2), Image) ' Green
    End If
    ' Stop mode button image
    If DevLedSts(11) = 0 Then
      Btn_Pnl_Stop.BackgroundImage = CType(MyBtnImg.StopBtnImg(0), Image) ' Grey
    Else
      Btn_Pnl_Stop.BackgroundImage = CType(MyBtnImg.StopBtnImg(2), Image) ' Red
    End If
    'Mains Circuit Breaker closed button image
    If DevLedSts(20) <> 0 Then
      Btn_Pnl_MC.BackgroundImage = CType(MyBtnImg.MCBBtnImg(4), Image) ' Gray
    Else
      If DevLedSts(21) = 0 Then
        Btn_Pnl_MC.BackgroundImage = CType(MyBtnImg.MCBBtnImg(0), Image) ' Black
      Else
        Btn_Pnl_MC.BackgroundImage = CType(MyBtnImg.MCBBtnImg(2), Image) ' Red
      End If
    End If
    'Generator Circuit Breaker closed button image
    If DevLedSts(13) = 0 Then
      Btn_Pnl_GC.BackgroundImage = CType(MyBtnImg.GCBBtnImg(0), Image) ' Black
    Else
      Btn_Pnl_GC.BackgroundImage = CType(MyBtnImg.GCBBtnImg(2), Image) ' Green
    End If
    SetCntctrD700()

  End Sub
  ''' <summary>
  ''' Same four-way choice as SetCntctrD500, but it reads LED 23 for the generator breaker and LED
  ''' 14 for the mains breaker. For example, 23 nonzero with 14 zero selects image 1.
  ''' </summary>
  Private Sub SetCntctrD700()
    ' Change Status of imagecontrol PctrBx_SnglLine accordingly to the MC and GC status
    If DevLedSts(23) = 0 And DevLedSts(14) = 0 Then ' GC Open, MC Open
      PctrBx_SnglLine.BackgroundImage = CType(MyBtnImg.MnsGnsCntImg(0), Image)
    End If

    If Not (DevLedSts(23) = 0) And DevLedSts(14) = 0 Then ' GC Close, MC Open
      PctrBx_SnglLine.BackgroundImage = CType(MyBtnImg.MnsGnsCntImg(1), Image)
    End If

    If DevLedSts(23) = 0 And Not (DevLedSts(14) = 0) Then ' GC Open, MC Close
      PctrBx_SnglLine.BackgroundImage = CType(MyBtnImg.MnsGnsCntImg(2), Image)
    End If

    If Not (DevLedSts(23) = 0) And Not (DevLedSts(14) = 0) Then ' GC Close, MC Close
      PctrBx_SnglLine.BackgroundImage = CType(MyBtnImg.MnsGnsCntImg(3), Image)
    End If

  End Sub

  Public Sub SendSimulateButton(ByVal ButIx As UShort)

    Try
      ' The button index travels through the shared MBRegisterDataVar and MBDtAddrVar, so both
      ' must be set before Glb_WriteSingleRegister writes the single register at &H2001.
      MBRegisterDataVar = ButIx
      MBDtAddrVar = &H2001
      Glb_WriteSingleRegister()
      SimButEnb = True
    Catch ex As Exception
      ' SimButEnb is set back to True on failure as well as success, so the simulation buttons are
      ' re-enabled either way.
      SimButEnb = True
    End Try

  End Sub

  ''' <summary>
  ''' A ButIx of 0 is ignored. Otherwise the button is stored in SimButton and request type 12 is
  ''' queued. SimButEnb stays False until SendSimulateButton or the exception path sets it back.
  ''' </summary>
  Private Sub PrepareSimButton(ByVal ButIx As UShort)

    Try
      If ButIx > 0 Then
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

End Class
End Namespace
