' Copies stored network and serial settings into the configuration controls, runs the
' configuration loaders and totals their error counts, turns pressure and temperature values into
' display strings, and scales chart limits from a sample buffer. It also switches the exercise
' schedule controls on and off and sizes the status-strip progress bar for a transfer. Counter
' resets and boot mode are sent only after the user confirms them. Panel simulation and the
' boot-mode menu item set RequestType, RequestPending and FastRqstRspns instead of writing at
' once, and the LCD picture is redrawn from MBRdRegBuf. Each event handler here acts only while
' AllEvntEnb is True.
Imports System.Math
Imports D9001D.MBVariable

Namespace D9001D
Partial Public Class MainFrm_D470
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies DevConStatus into the configuration page, one NumericUpDown per IP octet. A Value
    ''' outside a control's Minimum/Maximum throws, and the catch then skips every later assignment,
    ''' so the order of the lines decides which controls still get updated.
    ''' </summary>
    Public Sub ResetDevConStatus()
        Try
            NumUpDwn_Cnfg_ModBusAdr.Value = DevConStatus.SlvAddrs
            NumUpDwn_Cnfg_ModBusTcpPort.Value = DevConStatus.MbTcpPort
            ChckBx_Cnfg_EthrntEnb.Checked = DevConStatus.EthrntEnb

            ' Index 0 goes to the first octet box, so each address array needs at least four
            ' entries; a shorter one throws at the first missing index.
            NumUpDwn_Cnfg_NtwIpOct1.Value = DevConStatus.NetworkIp(0)
            NumUpDwn_Cnfg_NtwIpOct2.Value = DevConStatus.NetworkIp(1)
            NumUpDwn_Cnfg_NtwIpOct3.Value = DevConStatus.NetworkIp(2)
            NumUpDwn_Cnfg_NtwIpOct4.Value = DevConStatus.NetworkIp(3)

            NumUpDwn_Cnfg_GwyIpOct1.Value = DevConStatus.GateWayIp(0)
            NumUpDwn_Cnfg_GwyIpOct2.Value = DevConStatus.GateWayIp(1)
            NumUpDwn_Cnfg_GwyIpOct3.Value = DevConStatus.GateWayIp(2)
            NumUpDwn_Cnfg_GwyIpOct4.Value = DevConStatus.GateWayIp(3)

            NumUpDwn_Cnfg_SubMskOct1.Value = DevConStatus.SubnetMask(0)
            NumUpDwn_Cnfg_SubMskOct2.Value = DevConStatus.SubnetMask(1)
            NumUpDwn_Cnfg_SubMskOct3.Value = DevConStatus.SubnetMask(2)
            NumUpDwn_Cnfg_SubMskOct4.Value = DevConStatus.SubnetMask(3)

            NumUpDwn_Cnfg_UsrIp1Oct1.Value = DevConStatus.UserIPNumber1(0)
            NumUpDwn_Cnfg_UsrIp1Oct2.Value = DevConStatus.UserIPNumber1(1)
            NumUpDwn_Cnfg_UsrIp1Oct3.Value = DevConStatus.UserIPNumber1(2)
            NumUpDwn_Cnfg_UsrIp1Oct4.Value = DevConStatus.UserIPNumber1(3)

            NumUpDwn_Cnfg_UsrIp2Oct1.Value = DevConStatus.UserIPNumber2(0)
            NumUpDwn_Cnfg_UsrIp2Oct2.Value = DevConStatus.UserIPNumber2(1)
            NumUpDwn_Cnfg_UsrIp2Oct3.Value = DevConStatus.UserIPNumber2(2)
            NumUpDwn_Cnfg_UsrIp2Oct4.Value = DevConStatus.UserIPNumber2(3)

            NumUpDwn_Cnfg_UsrIp3Oct1.Value = DevConStatus.UserIPNumber3(0)
            NumUpDwn_Cnfg_UsrIp3Oct2.Value = DevConStatus.UserIPNumber3(1)
            NumUpDwn_Cnfg_UsrIp3Oct3.Value = DevConStatus.UserIPNumber3(2)
            NumUpDwn_Cnfg_UsrIp3Oct4.Value = DevConStatus.UserIPNumber3(3)

            ChckBx_Cnfg_Rs485Enb.Checked = DevConStatus.Rs485Enb
            ' Rs485BaudIx is used directly as a list position, so it must be below the combo box
            ' item count.
            CmbBx_Cnfg_Rs485_Baud.SelectedIndex = DevConStatus.Rs485BaudIx

        Catch ex As Exception
            If DebugAll = 1 Then MsgBox("ResetDevConStatus() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Calls every configuration loader in a fixed order and returns the sum of their results. A
    ''' loader still runs when an earlier one returned a nonzero count, and the caller gets only the
    ''' total, not which loader added to it.
    ''' </summary>
    Public Function GetDeviceCnfgAllFrmFile() As Integer
        Dim ErrCnt As Integer = 0
        ErrCnt += InitSetCnfgPrgPrm()
        ErrCnt += InitSetCnfgElcPrm()
        ErrCnt += InitSetCnfgEngPrm()
        ErrCnt += InitSetCnfgExtrPrm()
        ErrCnt += InitSetCnfgIOPrm()
        ErrCnt += InitSetCnfgSnd01Prm()
        ErrCnt += InitSetCnfgSnd23Prm()
        ErrCnt += InitSetCnfgSnd45Prm()
        ErrCnt += InitSetCnfgSnd67Prm()
        ErrCnt += InitSetCnfgCommPrm()
        ErrCnt += InitSetCnfgInStr1Prm()
        ErrCnt += InitSetCnfgInStr2Prm()
        ErrCnt += InitSetCnfgInStr3Prm()
        ErrCnt += InitSetCnfgInStr4Prm()
        Return ErrCnt
    End Function

    ''' <summary>
    ''' Multiplies by 14.503795 psi per bar, so 2 bar gives 29.00759 psi.
    ''' </summary>
    Private Function CnvrtBarToPsi(ByVal Val As Double) As Double
        Try
            Dim Ret As Double = Val * 14.503795
            Return Ret
        Catch ex As Exception
            If DebugAll = 1 Then MsgBox("CnvrtBarToPsi() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Uses F = C × 1.8 + 32: 25 gives 77, and -40 gives -40.
    ''' </summary>
    Private Function CnvrtCntToFhr(ByVal Val As Double) As Double
        Try
            Dim Ret As Double = Val * 1.8 + 32
            Return Ret
        Catch ex As Exception
            If DebugAll = 1 Then MsgBox("CnvrtCntToFhr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' TypIx 0 reads Val as bar and shows psi, 1 reads it as °C and shows °F, and 2 shows "---".
    ''' Any other TypIx returns the empty string set before the Select. Example: Val 1.5 with TypIx
    ''' 0 gives 21.7556925, formatted as "21.8".
    ''' </summary>
    Private Function CnvrtUnitToUnitStr(ByVal Val As Double, ByVal TypIx As Integer) As String
        Dim Str As String
        Try
            Str = ""
            Select Case TypIx
                Case 0
                    Str = String.Format("{0:0.0}", CnvrtBarToPsi(Val))
                Case 1
                    Str = String.Format("{0:0.0}", CnvrtCntToFhr(Val))
                Case 2
                    Str = "---"
            End Select
            Return Str

        Catch ex As Exception
            If DebugAll = 1 Then MsgBox(" CnvrtUnitToUnitStr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return "???"
        End Try
    End Function

    ''' <summary>
    ''' Returns the base unit label at index 0 and the other unit label at index 1, using the same
    ''' TypIx codes as CnvrtUnitToUnitStr. Type 2 has a single space as its second label, and
    ''' unknown types give "---" for both.
    ''' </summary>
    Private Function SetUnitLblStr(ByVal TypIx As Integer) As String()
        Dim Str() As String
        Try
            ' The bound 1 is the upper index, so the array has two elements.
            Str = New String(1) {}
            Select Case TypIx
                Case 0
                    Str(0) = "Bar"
                    Str(1) = "Psi"
                Case 1
                    Str(0) = "°C"
                    Str(1) = "°F"
                Case 2
                    Str(0) = "%"
                    Str(1) = " "
                Case Else
                    Str(0) = "---"
                    Str(1) = "---"
            End Select
            Return Str

        Catch ex As Exception
            If DebugAll = 1 Then MsgBox(" SetUnitLblStr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return New String() {"???", "???"}
        End Try
    End Function

    ''' <summary>
    ''' Upper chart limit for index SndIx, found by scanning column 1 of the 16 rows in ValBuf. The
    ''' scan starts at 0, so the result is never negative, and negative readings cannot lower it.
    ''' </summary>
    Private Function MaxValFnc(ByVal ValBuf(,,) As Short, ByVal SndIx As Integer) As Short
        Dim i As Integer
        Dim MaxVal As Short
        Try
            MaxVal = 0
            ' ValBuf needs at least 16 rows in its second dimension and index 1 in its third;
            ' otherwise indexing throws and the catch returns 3.
            For i = 0 To 15
                If ValBuf(SndIx, i, 1) > MaxVal Then MaxVal = ValBuf(SndIx, i, 1)
            Next
            ' Sets a floor so the range never collapses. With a non-negative SndMinValBuf the
            ' floor is 3. With a negative one the floor is that minimum plus 3, which only matters
            ' from -2 to -1, because MaxVal is never below 0. Example: a peak of 1 with a minimum
            ' of -1 is raised to 2, then 2.2 becomes 2.
            If SndMinValBuf(SndIx) < 0 Then
                If MaxVal < SndMinValBuf(SndIx) + 3 Then MaxVal = CShort(SndMinValBuf(SndIx) + 3)
            Else
                If MaxVal < 3 Then MaxVal = 3
            End If
            ' Adds 10% headroom, and CShort rounds to even: a peak of 50 gives 55, while 15 gives
            ' 16.5, which rounds to 16. A peak above 29788 is held at Short.MaxValue.
            MaxVal = CShort(Math.Min(110 * MaxVal / 100, Short.MaxValue))
            Return MaxVal

        Catch ex As Exception
            If DebugAll = 1 Then MsgBox(" MaxValFnc() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 3
        End Try
    End Function

    ''' <summary>
    ''' Lower chart limit. It takes the smallest column-1 reading across the 16 rows, starting from
    ''' 0, so all-positive data gives 0. A negative minimum gets 10% more room: -50 gives -55, and
    ''' -25 gives -27.5, which CShort rounds to the even -28.
    ''' </summary>
    Private Function MinValFnc(ByVal ValBuf(,,) As Short, ByVal SndIx As Integer) As Short
        Dim i As Integer
        Dim MinVal As Short
        Try
            MinVal = 0
            For i = 0 To 15
                If ValBuf(SndIx, i, 1) < MinVal Then MinVal = ValBuf(SndIx, i, 1)
            Next
            If MinVal >= 0 Then
                MinVal = 0
            Else
                ' At -29790 or lower the scaled value falls below the Short range, so CShort
                ' throws and the catch returns 0.
                MinVal = CShort(110 * MinVal / 100)
            End If
            Return MinVal

        Catch ex As Exception
            If DebugAll = 1 Then MsgBox(" MinValFnc() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function

    Private Sub InitScndValLbl()
        Dim i As Integer = 255
    End Sub

    ''' <summary>
    ''' Switches only the seven week selectors; the period, day and time controls keep their state.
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
    ''' Switches the whole exercise schedule group together: the period box, the seven day boxes and
    ''' both sets of seven time pickers.
    ''' </summary>
    Private Sub ExrcsPageGrpBxEnable(ByVal Enbl As Boolean)
        CmbBx_Cnfg_MdExrPrd.Enabled = Enbl
        ' Disabling always reaches the week selectors. Enabling turns them on only when the period
        ' box is past index 0; with index 0 selected they keep whatever state they had.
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
    ''' Mirrors the checkbox onto the schedule controls. While AllEvntEnb is False, setting Checked
    ''' from code leaves those controls as they were.
    ''' </summary>
    Private Sub ChckBx_Cnfg_MdExrEnb_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChckBx_Cnfg_MdExrEnb.CheckedChanged
        If AllEvntEnb = True Then
            If ChckBx_Cnfg_MdExrEnb.Checked = True Then
                Call ExrcsPageGrpBxEnable(True)
            Else
                Call ExrcsPageGrpBxEnable(False)
            End If
        End If
    End Sub

    Private Sub LoadBckgrndPic()
        Dim bm As Image = Nothing
        If DeviceType = 1 Then
            bm = My.Resources.D700a
        ElseIf DeviceType = 2 Then
            bm = My.Resources.D500a
        End If

    End Sub

    Private Sub SetPageForDevice()
        Dim Sts As Boolean
        Try

            Select Case DeviceType
                Case 1
                    Sts = True
                Case 2
                    Sts = False
                Case Else
                    Sts = False
            End Select
            ' IOScdSetForDevice is called for every DeviceType value; an exception from it is
            ' caught here and shown only when DebugAll is 1.
            Call IOScdSetForDevice()

        Catch ex As Exception
            If DebugAll = 1 Then MsgBox(" SetPageForDevice()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub

    ''' <summary>
    ''' With sts True, sets the bar's Maximum to the expected number of steps and resets PrgrsBarCnt
    ''' and Value to 0; with sts False, hides and zeroes the bar. ConnectType 0 and 1 count BlckCnt
    ''' × Cfc steps, type 2 counts packets, and any other type leaves the Maximum at 0.
    ''' </summary>
    Public Sub SetPrgrssBrVal(ByVal sts As Boolean, Optional ByVal RegCnt As Integer = 64, Optional ByVal BlckCnt As Integer = 32, Optional ByVal Cfc As Integer = 1, Optional ByVal RdWr As Integer = 0)
        Dim i As Integer
        If sts = True Then
            Select Case ConnectType
                Case 0
                    i = BlckCnt * Cfc 'Physical Reading of the device Data Stream,
                Case 1
                    i = BlckCnt * Cfc 'Physical Reading of the device Data Stream,
                Case 2
                    ' Counts packets as RegCnt × BlckCnt bytes divided by the packet size, rounded
                    ' up. Example with the defaults and RdWr 0: 2048 / 28 is 73 with 4 left over,
                    ' so 74 × Cfc. A total of 28 bytes or fewer leaves i at 0.
                    Dim NumOfBytes = RegCnt * BlckCnt
                    If RdWr = 0 Then
                        ' UsbMaxDataSize is a field, so the 28 or 26 set here stays after the
                        ' method returns.
                        UsbMaxDataSize = 28
                    Else
                        UsbMaxDataSize = 26
                    End If
                    If NumOfBytes > UsbMaxDataSize Then

                        ' A quotient above 255 makes CByte throw, and with no Try in this method
                        ' the exception goes to the caller.
                        i = CByte(NumOfBytes \ UsbMaxDataSize) * Cfc
                        If NumOfBytes Mod UsbMaxDataSize > 0 Then
                            i = CByte((NumOfBytes \ UsbMaxDataSize) + 1) * Cfc
                        End If
                    End If
            End Select
            PrgrsBarCnt = 0
            TlStrpPrgrssBr.Maximum = i
            TlStrpPrgrssBr.Value = 0
            TlStrpPrgrssBr.Visible = True

        Else
            TlStrpPrgrssBr.Visible = False
            TlStrpPrgrssBr.Value = 0
        End If
    End Sub

    ''' <summary>
    ''' Builds the warning from five language entries and sends the boot command only on OK; Cancel
    ''' does nothing. The status text depends on UsbBufWrSucces as it stands after
    ''' SendBootCommandD470 returns, and ScanModeActive is cleared only on success.
    ''' </summary>
    Private Sub SetDeviceBootMode()

        Dim msg As String = ""
        msg = languageDict("Msg1") & vbNewLine
        msg = msg & languageDict("Msg2") & vbNewLine
        msg = msg & languageDict("Msg3") & vbNewLine
        msg = msg & languageDict("Msg4") & vbNewLine
        msg = msg & languageDict("Msg5") & vbNewLine
        Dim Ch As Boolean = MessageBox.Show(msg, languageDict("Warning") & "!", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = DialogResult.OK
        If Ch = True Then
            Call SendBootCommandD470()
            If UsbBufWrSucces = True Then
                TlStrpLbl1_DataSts.Text = languageDict("SentBootCmd")
                ScanModeActive = False
            Else
                TlStrpLbl1_DataSts.Text = languageDict("NotSentBootCmd")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets request type 10 with RequestPending and FastRqstRspns instead of sending anything here.
    ''' PrepareSimButton uses the same three fields with type 12.
    ''' </summary>
    Private Sub BtMdTlStrpMnItm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtMdTlStrpMnItm.Click
        If AllEvntEnb = True Then
            RequestType = 10
            RequestPending = True
            FastRqstRspns = True
        End If
    End Sub

    ''' <summary>
    ''' Modem selection 1 forces baud index 5 and locks the baud box. Any other selection unlocks it
    ''' and keeps the baud currently chosen.
    ''' </summary>
    Private Sub CmbBx_Cnfg_MdmSlct_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Cnfg_MdmSlct.SelectedIndexChanged
        If AllEvntEnb = True Then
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
    ''' Maps counter index 1–6 to a confirmation text and a value for ResetDevCounters. Cases 1–4
    ''' and 6 use the single-bit values 1, 4, 8, 16 and 64, while case 5 uses GnrlSer2TimeCntrRst. A
    ''' CntrIx outside 1–6 keeps msg Nothing and SttsVal 0; the box still appears, and OK passes 0.
    ''' </summary>
    Private Sub CountersReset(ByVal CntrIx As Integer)
        Dim Asn As Boolean
        Try
            Dim msg As String = Nothing
            Dim SttsVal As UShort = 0

            Select Case CntrIx

                Case 1
                    msg = "KWh Counter Reset"
                    SttsVal = 1

                Case 2
                    msg = "KVarh In Counter Reset"
                    SttsVal = 4

                Case 3
                    msg = "KVarh Ca Counter Reset"
                    SttsVal = 8

                Case 4
                    msg = "Dig In Impact-1 Counter Reset"
                    SttsVal = 16

                Case 5
                    msg = "Dig In Impact-2 Counter Reset"
                    SttsVal = GnrlSer2TimeCntrRst

                Case 6
                    msg = "Run Hours Counter Reset"
                    SttsVal = 64

            End Select
            Asn = MsgBox(msg, MsgBoxStyle.Critical + MsgBoxStyle.OkCancel + MsgBoxStyle.Question, languageDict("CounterReset") & "!") = MsgBoxResult.Ok
            ' Asn is True only for OK, so Cancel or closing the box skips the reset.
            If Asn = True Then
                Call ResetDevCounters(SttsVal)
            End If

        Catch ex As Exception
            If DebugAll = 1 Then MsgBox("CountersReset() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub

    ''' <summary>
    ''' Follows the same confirm-then-send flow as CountersReset, but sends to ResetDevCounters1.
    ''' Cases 1–5 use 1, 2, 4, 8 and 16, and case 6 uses GnrlSer2TimeCntrRst.
    ''' </summary>
    Private Sub CountersReset1(ByVal CntrIx As Integer)
        Dim Asn As Boolean
        Try
            Dim msg As String = Nothing
            Dim SttsVal As UShort = 0

            Select Case CntrIx

                Case 1
                    msg = "All Serv Time Counter Reset"
                    SttsVal = 1
                Case 2
                    msg = "Motor 1 Serv Time Counter Reset"
                    SttsVal = 2
                Case 3
                    msg = "Motor 2 Serv Time Counter Reset"
                    SttsVal = 4

                Case 4
                    msg = "Motor 3 Serv Time Counter Reset"
                    SttsVal = 8

                Case 5
                    msg = "General Serv Time 1 Counter Reset"
                    SttsVal = 16

                Case 6
                    msg = "General Serv Time 2 Counter Reset"
                    SttsVal = GnrlSer2TimeCntrRst

            End Select
            Asn = MsgBox(msg, MsgBoxStyle.Critical + MsgBoxStyle.OkCancel + MsgBoxStyle.Question, languageDict("CounterReset") & "!") = MsgBoxResult.Ok
            If Asn = True Then
                Call ResetDevCounters1(SttsVal)
            End If

        Catch ex As Exception
            If DebugAll = 1 Then MsgBox("CountersReset() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub

    ''' <summary>
    ''' Turns a combo box position into the label index stored at UsrPgSdwLblIx(SdwIx), skipping
    ''' gaps. 0–51 are unchanged, 52–55 shift by 2 to 54–57, 56–60 by 21 to 77–81, and 61–65 by 30
    ''' to 91–95. Values above 65 store -1. Negative input passes through the first branch
    ''' unchanged, so -1 stays -1.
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
            If DebugAll = 1 Then MsgBox("SetUsrPgSdwLblIx() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub

    ''' <summary>
    ''' Loads MBRegisterDataVar with the button index and MBDtAddrVar with 8193, then calls the
    ''' parameterless Glb_WriteSingleRegister. SimButEnb returns to True on both success and
    ''' exception, undoing the False set by PrepareSimButton.
    ''' </summary>
    Public Sub SendSimulateButton(ByVal ButIx As UShort)
        Try
            MBRegisterDataVar = ButIx
            MBDtAddrVar = 8193

            Call Glb_WriteSingleRegister()
            SimButEnb = True


        Catch ex As Exception
            SimButEnb = True
        End Try
    End Sub

    ''' <summary>
    ''' Index 0 is ignored. A nonzero index clears SimButEnb, stores the index in SimButton and sets
    ''' request type 12 with the same flags BtMdTlStrpMnItm_Click uses.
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

    ''' <summary>
    ''' Creates a new DevBtnImg on each call and skins the six panel buttons, each from its own
    ''' image array.
    ''' </summary>
    Private Sub InitPnlButton()
        Try
            MyBtnImg = New DevBtnImg
            Call SetPnlButtonPro(Btn_Pnl_Run, MyBtnImg.RunBtnImg)
            Call SetPnlButtonPro(Btn_Pnl_Stop, MyBtnImg.StopBtnImg)
            Call SetPnlButtonPro(Btn_Pnl_Down, MyBtnImg.DownBtnImg)
            Call SetPnlButtonPro(Btn_Pnl_Left, MyBtnImg.MenuMnsBtnImg)
            Call SetPnlButtonPro(Btn_Pnl_Right, MyBtnImg.MenuPlsBtnImg)
            Call SetPnlButtonPro(Btn_Pnl_Up, MyBtnImg.UpBtnImg)

        Catch ex As Exception
            If DebugAll = 1 Then MsgBox("InitPnlButton() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Makes a borderless image button: flat style, zero border and transparent hover and press
    ''' colors, so only the zoomed image shows. Only element 0 of PnlBtnImg is used, and an empty
    ''' array throws into the catch.
    ''' </summary>
    Private Sub SetPnlButtonPro(ByRef PnlBtn As Button, ByVal PnlBtnImg() As Bitmap)
        Try
            PnlBtn.Text = ""
            PnlBtn.FlatStyle = FlatStyle.Flat
            PnlBtn.FlatAppearance.BorderSize = 0
            PnlBtn.FlatAppearance.MouseDownBackColor = Color.Transparent
            PnlBtn.FlatAppearance.MouseOverBackColor = Color.Transparent
            PnlBtn.BackgroundImage = PnlBtnImg(0)
            PnlBtn.BackgroundImageLayout = ImageLayout.Zoom

        Catch ex As Exception
            If DebugAll = 1 Then MsgBox("SetPnlButtonPro() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Redraws the 128×64 LCD from 512 words of MBRdRegBuf, in 8 bands of 64 words. A word's low
    ''' byte fills column 2×iX and its high byte column 2×iX+1. Bit iZ lights row 63 − 8×iY − iZ, so
    ''' drawing runs bottom-up. Example: word 0 holding &amp;H0001 lights only pixel (0, 63). Unlit
    ''' pixels stay transparent from the new Bitmap.
    ''' </summary>
    Private Sub DrawLcdPic()
        Dim iX As Integer
        Dim iY As Integer
        Dim iZ As Integer
        Dim rBt As Byte
        Dim LBt As Byte
        Dim PixInvX As Integer
        Dim PixInvY As Integer

        ' Disposes the bitmap from the previous call before making a new one, so repeated redraws
        ' do not pile up bitmaps.
        If Not MyLcdBitmap Is Nothing Then MyLcdBitmap.Dispose()
        MyLcdBitmap = New Bitmap(128, 64)

        For iY = 0 To 7
            For iX = 0 To 63
                rBt = CByte(MBRdRegBuf(iY * 64 + iX) And &H0FF)  ' Left
                LBt = CByte((MBRdRegBuf(iY * 64 + iX) >> 8) And &H0FF)  ' Right
                For iZ = 0 To 7
                    PixInvY = 63 - 8 * iY - iZ
                    PixInvX = 2 * iX
                    ' 2 ^ iZ is a Double from 1 to 128, so CByte never overflows; the Byte result
                    ' of And counts as True whenever it is nonzero.
                    If (rBt) And CByte(2 ^ iZ) Then
                        MyLcdBitmap.SetPixel(PixInvX, PixInvY, Color.Navy)
                    End If

                    If (LBt) And CByte(2 ^ iZ) Then
                        MyLcdBitmap.SetPixel(PixInvX + 1, PixInvY, Color.Navy)
                    End If

                Next
            Next
        Next
        PctrBx_Lcd.Image = MyLcdBitmap

    End Sub

End Class

End Namespace
