' Supports the device pages of the main form: exercise-schedule controls, limit labels, counter
' resets, the user-page selectors and the simulated front panel with its LED images and LCD
' picture. Menu and button handlers mostly queue work by setting RequestType, RequestPending and
' MBVariable.FastRqstRspns instead of talking to the device directly. LED state arrives packed in
' MBVariable.DevLedBytSts, is unpacked into MBVariable.DevLedSts, and is then mapped per
' DeviceType onto images held by MyBtnImg. InitPnlButton must run before any LED refresh, since
' every refresh indexes the image arrays it creates. DrawLcdPic renders the register words in
' MBVariable.MBRdRegBuf as a 128x64 bitmap.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging

Namespace D9001D
Partial Public Class MainFrm_D300
    Inherits Form

    ''' <summary>
    ''' Each label shows a base value raised by the spinner's percentage, using element 1 of the
    ''' first three NomValSet arrays as the bases. For example, V=230 with the spinner at 10 gives
    ''' 230+23=253.0. RowIx 0 refreshes the three low-limit labels, 1 the three high-limit labels
    ''' and 255 all six. Any other RowIx changes nothing. The "0.0" format rounds to one decimal.
    ''' </summary>
    Private Sub MainsFrqLimLblSet(ByVal RowIx As Integer)
        Dim VoltageArr() As Decimal = NomValSet(0)
        Dim CurrentArr() As Decimal = NomValSet(1)
        Dim FrqArr() As Decimal = NomValSet(2)
        Dim V As Decimal = VoltageArr(1)
        Dim I As Decimal = CurrentArr(1)
        Dim F As Decimal = FrqArr(1)
        Dim ValPech As Decimal
        Select Case RowIx
            Case 0              'Mains Frq Rsr
                ValPech = V + (V * NumUpDwn_Cnfg_FrqLLim.Value / 100)
                Lbl_Cnfg_FrqLLim_Val.Text = String.Format("{0:0.0}", ValPech)
                ValPech = I + (I * NumUpDwn_Cnfg_FrqLLim.Value / 100)
                Lbl_Cnfg_FrqLLim_Val1.Text = String.Format("{0:0.0}", ValPech)
                ValPech = F + (F * NumUpDwn_Cnfg_FrqLLim.Value / 100)
                Lbl_Cnfg_FrqLLim_Val2.Text = String.Format("{0:0.0}", ValPech)

            Case 1                'Mains Frq Fail
                ValPech = V + (V * NumUpDwn_Cnfg_FrqHLim.Value / 100)
                Lbl_Cnfg_FrqHLim_Val.Text = String.Format("{0:0.0}", ValPech)
                ValPech = I + (I * NumUpDwn_Cnfg_FrqHLim.Value / 100)
                Lbl_Cnfg_FrqHLim_Val1.Text = String.Format("{0:0.0}", ValPech)
                ValPech = F + (F * NumUpDwn_Cnfg_FrqHLim.Value / 100)
                Lbl_Cnfg_FrqHLim_Val2.Text = String.Format("{0:0.0}", ValPech)

            Case 255              'All
                ValPech = V + (V * NumUpDwn_Cnfg_FrqLLim.Value / 100)
                Lbl_Cnfg_FrqLLim_Val.Text = String.Format("{0:0.0}", ValPech)
                ValPech = I + (I * NumUpDwn_Cnfg_FrqLLim.Value / 100)
                Lbl_Cnfg_FrqLLim_Val1.Text = String.Format("{0:0.0}", ValPech)
                ValPech = F + (F * NumUpDwn_Cnfg_FrqLLim.Value / 100)
                Lbl_Cnfg_FrqLLim_Val2.Text = String.Format("{0:0.0}", ValPech)

                ValPech = V + (V * NumUpDwn_Cnfg_FrqHLim.Value / 100)
                Lbl_Cnfg_FrqHLim_Val.Text = String.Format("{0:0.0}", ValPech)
                ValPech = I + (I * NumUpDwn_Cnfg_FrqHLim.Value / 100)
                Lbl_Cnfg_FrqHLim_Val1.Text = String.Format("{0:0.0}", ValPech)
                ValPech = F + (F * NumUpDwn_Cnfg_FrqHLim.Value / 100)
                Lbl_Cnfg_FrqHLim_Val2.Text = String.Format("{0:0.0}", ValPech)
        End Select
    End Sub

    ''' <summary>
    ''' Sets the seven week selectors together, without regard to the period selector that
    ''' ExrcsPageGrpBxEnable checks.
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
    ''' Enables or disables every exercise control as a group. The only exception is the week
    ''' selectors, which follow the period selector.
    ''' </summary>
    Private Sub ExrcsPageGrpBxEnable(ByVal Enbl As Boolean)
        ChckBx_Cnfg_MdExrOnLd.Enabled = Enbl
        CmbBx_Cnfg_MdExrPrd.Enabled = Enbl
        ' Disabling always reaches the week selectors. Enabling reaches them only when a period
        ' beyond index 0 is selected, so with index 0 (or -1, no selection) they keep whatever
        ' Enabled state they had.
        If (Enbl And (CmbBx_Cnfg_MdExrPrd.SelectedIndex > 0)) Or Enbl = False Then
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
    ''' Acts only while MBVariable.AllEvntEnb is set, so a checkbox change made while that flag is
    ''' off does not toggle the group.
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
        Dim MyImage As Image = Nothing
        If DeviceType = 1 Then
            MyImage = My.Resources.D700a
        ElseIf DeviceType = 2 Then
            MyImage = My.Resources.D500a
        End If
    End Sub

    Private Sub SetPageForDevice()
        Dim state As Boolean
        Try
            Select Case DeviceType
                Case 1
                    state = True
                Case 2
                    state = False
                Case Else
                    state = False
            End Select
        Catch ex As Exception
            If DebugMode Then MsgBox(" SetPageForDevice()  : ---> " & ex.Message, vbInformation, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub
    ''' <summary>
    ''' With sts True, the bar's Maximum is set to the expected number of transfer steps, and the
    ''' bar is reset and shown. With sts False, the bar is just hidden and zeroed. Connect types 0
    ''' and 1 count one step per block times Cfc. Type 2 counts USB packets of
    ''' MBVariable.UsbMaxDataSize registers over RegCnt*BlckCnt registers. Any other connect type,
    ''' or a type-2 total not above the packet size, leaves the step count at 0.
    ''' </summary>
    Public Sub SetPrgrssBrVal(ByVal sts As Boolean, Optional ByVal RegCnt As Integer = 64, Optional ByVal BlckCnt As Integer = 32, Optional ByVal Cfc As Integer = 1, Optional ByVal RdWr As Integer = 0)
        Dim MyTotValCnt As Integer
        Dim TotRegCnt As Integer
        If sts Then
            Select Case ConnectType
                Case 0
                    MyTotValCnt = (BlckCnt) * Cfc
                Case 1
                    MyTotValCnt = (BlckCnt) * Cfc
                Case 2
                    TotRegCnt = RegCnt * BlckCnt
                    ' RdWr 0 selects 28 registers per packet and any other value selects 26. The
                    ' size is stored in MBVariable, so it stays in effect after this call.
                    If RdWr = 0 Then MBVariable.UsbMaxDataSize = 28 Else MBVariable.UsbMaxDataSize = 26
                    If TotRegCnt > MBVariable.UsbMaxDataSize Then
                        ' Integer quotient of registers per packet. For a write with the defaults,
                        ' 2048\26=78 with remainder 20, so the count ends as 79*Cfc. A quotient
                        ' above 255 makes CByte throw OverflowException.
                        MyTotValCnt = CByte(TotRegCnt \ MBVariable.UsbMaxDataSize) * Cfc
                        If (TotRegCnt Mod MBVariable.UsbMaxDataSize) > 0 Then
                            ' A remainder adds one packet to the quotient. For example, 2048
                            ' Mod 28=4, so the count becomes 74*Cfc.
                            MyTotValCnt = CByte((TotRegCnt \ MBVariable.UsbMaxDataSize) + 1) * Cfc
                        End If

                    End If
                Case Else
            End Select
            ' Clears the shared step counter so progress restarts from zero along with the bar's
            ' Value.
            MBVariable.PrgrsBarCnt = 0

            TlStrpPrgrssBr.Maximum = MyTotValCnt
            TlStrpPrgrssBr.Value = 0
            TlStrpPrgrssBr.Visible = True
        Else
            TlStrpPrgrssBr.Visible = False
            TlStrpPrgrssBr.Value = 0
        End If
    End Sub

    ''' <summary>
    ''' Joins five localized message lines into one warning and proceeds only when the user answers
    ''' OK. Cancel sends nothing and leaves the status label unchanged.
    ''' </summary>
    Private Sub SetDeviceBootMode()
        Dim txt As String = ""
        txt = languageDict("Msg1") & vbNewLine
        txt = txt & languageDict("Msg2") & vbNewLine
        txt = txt & languageDict("Msg3") & vbNewLine
        txt = txt & languageDict("Msg4") & vbNewLine
        txt = txt & languageDict("Msg5") & vbNewLine
        If MessageBox.Show(txt, languageDict("Warning") & "!", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = System.Windows.Forms.DialogResult.OK Then
            MBVariable.SendBootCommand()
            ' UsbBufWrSucces is read right after SendBootCommand. A successful send also clears
            ' ScanModeActive.
            If MBVariable.UsbBufWrSucces Then
                TlStrpLbl1_DataSts.Text = languageDict("SentBootCmd")
                ScanModeActive = False
            Else
                TlStrpLbl1_DataSts.Text = languageDict("NotSentBootCmd")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only queues the boot-mode request (type 10) and asks for a fast response. Nothing here shows
    ''' the warning or sends the command.
    ''' </summary>
    Private Sub BtMdTlStrpMnItm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtMdTlStrpMnItm.Click
        If MBVariable.AllEvntEnb Then
            RequestType = 10    'BootMode
            RequestPending = True
            MBVariable.FastRqstRspns = True
        End If
    End Sub

    ''' <summary>
    ''' Modem index 1 forces baud index 5 and locks the baud selector. Every other modem choice
    ''' unlocks it without changing the chosen baud. Gated by MBVariable.AllEvntEnb like the other
    ''' handlers.
    ''' </summary>
    Private Sub CmbBx_Cnfg_MdmSlct_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Cnfg_MdmSlct.SelectedIndexChanged
        If MBVariable.AllEvntEnb Then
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
    ''' Enables or disables the counter reset and write buttons together. When enabling, each of the
    ''' three service buttons is enabled only if its CntrsEngSrvVisual entry (0, 1 or 2) is set.
    ''' Disabling turns all three off regardless.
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
    ''' Maps a counter index to a localized confirmation text and a one-bit reset mask, and passes
    ''' the mask to ResetDevCounters only after the user confirms.
    ''' </summary>
    Private Sub CountersReset(ByVal CntrIx As Integer)
        Dim MsgStr As String
        Dim returnValue As Boolean
        Dim MyValHex As UInt16
        Try
            MsgStr = Nothing
            MyValHex = 0
            ' Index 13 uses &H1FF, bits 0 through 8. That covers every single-counter mask here
            ' plus &H4, which no case uses alone. An unlisted index leaves MsgStr Nothing and the
            ' mask 0, yet the prompt still appears.
            Select Case CntrIx
                Case 1      'Generator running Time
                    MsgStr = languageDict("Msg1CntrRst")        '"Generator running Time will Reset!"
                    MyValHex = &H1
                Case 2      'Generator Crank Atatmp
                    MsgStr = languageDict("Msg2CntrRst")        '"Generator Crank Atatmp will Reset!"
                    MyValHex = &H2
                Case 4      'Kwh Counter
                    MsgStr = languageDict("Msg4CntrRst")        '"Kwh Counter will Reset!"
                    MyValHex = &H40
                Case 5      'Kwh Inductor
                    MsgStr = languageDict("Msg5CntrRst")        'Kwh Inductor
                    MyValHex = &H80
                Case 6      'Kwh capacitor
                    MsgStr = languageDict("Msg6CntrRst")        'Kwh Capacitor
                    MyValHex = &H100
                Case 7      'Service Time
                    MsgStr = languageDict("Msg7CntrRst")        'Service Time
                    MyValHex = &H8
                Case 9      'Genset Total 1
                    MsgStr = languageDict("Msg9CntrRst")        'Genset Total Running Hour
                    MyValHex = &H10
                Case 11     'Genset Total 2
                    MsgStr = languageDict("Msg11CntrRst")        'Genset Total Number of Start
                    MyValHex = &H20
                Case 13     'All
                    MsgStr = languageDict("Msg13CntrRst")        'All Counters will Reset!"
                    MyValHex = &H1FF
            End Select
            ' Only the OK answer counts as confirmation. The style combines OkCancel with the
            ' Critical and Question icon flags.
            returnValue = (MsgBox(MsgStr, MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, languageDict("CounterReset") & "!") = MsgBoxResult.Ok)
            If returnValue Then
                ResetDevCounters(MyValHex)
            End If
        Catch ex As Exception
            returnValue = False
            If returnValue Then MsgBox("CountersReset() : ---> " & ex.Message, vbInformation, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Enables or disables all twelve user-page parameter selectors at once.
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
    ''' Translates a selector index into a data index stored in UsrPgSdwLblIx(SdwIx). The ranges map
    ''' as follows: 0-51 stay unchanged, 52-55 shift by 2, 56-60 shift by 21, 61-65 shift by 30, and
    ''' anything else becomes -1. For example, 58 maps to 79. A negative index falls into the first
    ''' branch and is stored as it is. An out-of-range SdwIx is swallowed by the Catch.
    ''' </summary>
    Public Sub SetUsrPgSdwLblIx(ByVal SdwIx As Integer, ByVal CmbBxIx As Integer)
        Try
            If CmbBxIx <= 51 Then
                UsrPgSdwLblIx(SdwIx) = CmbBxIx          '0-51 Real Data
            ElseIf (CmbBxIx >= 52) And (CmbBxIx <= 55) Then
                UsrPgSdwLblIx(SdwIx) = CmbBxIx + 2      '54-57 Real Data != Should be Handles Special
            ElseIf (CmbBxIx >= 56) And (CmbBxIx <= 60) Then
                UsrPgSdwLblIx(SdwIx) = CmbBxIx + 21     '77-81 Real Data != Should be Handles Special
            ElseIf (CmbBxIx = 61) Then                  'Digital Input Sts
                UsrPgSdwLblIx(SdwIx) = CmbBxIx + 30     'Index 91 Real Data
            ElseIf (CmbBxIx = 62) Then                  'Digital Input Sts
                UsrPgSdwLblIx(SdwIx) = CmbBxIx + 30     'Index 92 Real Data
            ElseIf (CmbBxIx = 63) Then                  'Digital Input Sts
                UsrPgSdwLblIx(SdwIx) = CmbBxIx + 30     'Index 93 Real Data
            ElseIf (CmbBxIx = 64) Then                  'Digital Input Sts
                UsrPgSdwLblIx(SdwIx) = CmbBxIx + 30     'Index 94 Real Data
            ElseIf (CmbBxIx = 65) Then                  'Digital Input Sts
                UsrPgSdwLblIx(SdwIx) = CmbBxIx + 30     'Index 95 Real Data
            Else
                UsrPgSdwLblIx(SdwIx) = -1               ' if is 99
            End If
        Catch ex As Exception
            Dim returnValue As Boolean = False
            If returnValue Then MsgBox("SetUsrPgSdwLblIx() : ---> " & ex.Message, vbInformation, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Unpacks 32 two-bit LED states: each of DevLedBytSts(0..3) supplies eight fields, lowest bits
    ''' first. For example, DevLedBytSts(1)=&amp;H30 gives field j=2 as (&amp;H30&gt;&gt;4) And 3 =
    ''' 3, stored in DevLedSts(10).
    ''' </summary>
    Private Sub SetLedStatus()
        Dim i, j As Integer
        Try
            For i = 0 To 3
                For j = 0 To 7
                    MBVariable.DevLedSts((i * 8) + j) = (MBVariable.DevLedBytSts(i) >> (2 * j)) And &H3
                Next
            Next
            ' Device type 1 uses the D700 index mapping, all others the D500 mapping. An exception
            ' in the loop skips the refresh and leaves the previous images showing.
            If DeviceType = 1 Then
                RefreshD700KBLeds()
            Else
                RefreshD500KBLeds()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' In the D500 mapping, a zero state shows the red image and any nonzero state the light-green
    ''' one. Test, Run, Auto and Stop use states 8, 9, 10 and 11, and GC uses state 7. The
    ''' single-line picture is refreshed last.
    ''' </summary>
    Private Sub RefreshD500KBLeds()
        If MBVariable.DevLedSts(8) = 0 Then
            Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(eLedIx.Red)
        Else
            Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(eLedIx.LightGreen)
        End If

        If MBVariable.DevLedSts(9) = 0 Then
            Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(eLedIx.Red)
        Else
            Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(eLedIx.LightGreen)
        End If

        If MBVariable.DevLedSts(10) = 0 Then
            Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(eLedIx.Red)
        Else
            Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(eLedIx.LightGreen)
        End If

        If MBVariable.DevLedSts(11) = 0 Then
            Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(eLedIx.Red)
        Else
            Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(eLedIx.LightGreen)
        End If

        ' A nonzero state 14 takes precedence and shows light red on MC whatever state 12 holds.
        ' Only otherwise does state 12 choose between red and light green.
        If MBVariable.DevLedSts(14) <> 0 Then
            Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(eLedIx.LightRed)
        ElseIf MBVariable.DevLedSts(12) = 0 Then
            Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(eLedIx.Red)
        Else
            Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(eLedIx.LightGreen)
        End If

        If MBVariable.DevLedSts(7) = 0 Then
            Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(eLedIx.Red)
        Else
            Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(eLedIx.LightGreen)
        End If
        SetCntctrD500()

    End Sub

    ''' <summary>
    ''' States 1 and 0 select the single-line image as a pair, and the four branches cover every
    ''' zero/nonzero combination. State 1 nonzero with state 0 zero gives MnsOn, and the reverse
    ''' gives GnsOn.
    ''' </summary>
    Private Sub SetCntctrD500()
        If (MBVariable.DevLedSts(1) = 0) And (MBVariable.DevLedSts(0) = 0) Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(eGnsMnsCntr.BothOff)
        ElseIf (MBVariable.DevLedSts(1) <> 0) And (MBVariable.DevLedSts(0) = 0) Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(eGnsMnsCntr.MnsOn)
        ElseIf (MBVariable.DevLedSts(1) = 0) And (MBVariable.DevLedSts(0) <> 0) Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(eGnsMnsCntr.GnsOn)
        ElseIf (MBVariable.DevLedSts(1) <> 0) And (MBVariable.DevLedSts(0) <> 0) Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(eGnsMnsCntr.BothOn)
        End If
    End Sub

    ''' <summary>
    ''' Uses the same images as the D500 refresh, but reads Test, Run, Auto, Stop and GC from states
    ''' 8, 12, 9, 11 and 13.
    ''' </summary>
    Private Sub RefreshD700KBLeds()
        If MBVariable.DevLedSts(8) = 0 Then
            Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(eLedIx.Red)
        Else
            Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(eLedIx.LightGreen)
        End If

        If MBVariable.DevLedSts(12) = 0 Then
            Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(eLedIx.Red)
        Else
            Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(eLedIx.LightGreen)
        End If

        If MBVariable.DevLedSts(9) = 0 Then
            Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(eLedIx.Red)
        Else
            Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(eLedIx.LightGreen)
        End If

        If MBVariable.DevLedSts(11) = 0 Then
            Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(eLedIx.Red)
        Else
            Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(eLedIx.LightGreen)
        End If

        ' Here state 20 overrides and shows light red, and state 21 decides red or light green
        ' otherwise.
        If MBVariable.DevLedSts(20) <> 0 Then
            Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(eLedIx.LightRed)
        ElseIf MBVariable.DevLedSts(21) = 0 Then
            Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(eLedIx.Red)
        Else
            Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(eLedIx.LightGreen)
        End If

        If MBVariable.DevLedSts(13) = 0 Then
            Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(eLedIx.Red)
        Else
            Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(eLedIx.LightGreen)
        End If
        SetCntctrD700()
    End Sub

    ''' <summary>
    ''' Same four-way choice as SetCntctrD500, with state 23 in the role of state 1 and state 14 in
    ''' the role of state 0.
    ''' </summary>
    Private Sub SetCntctrD700()
        If (MBVariable.DevLedSts(23) = 0) And (MBVariable.DevLedSts(14) = 0) Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(eGnsMnsCntr.BothOff)
        ElseIf (MBVariable.DevLedSts(23) <> 0) And (MBVariable.DevLedSts(14) = 0) Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(eGnsMnsCntr.MnsOn)
        ElseIf (MBVariable.DevLedSts(23) = 0) And (MBVariable.DevLedSts(14) <> 0) Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(eGnsMnsCntr.GnsOn)
        ElseIf (MBVariable.DevLedSts(23) <> 0) And (MBVariable.DevLedSts(14) <> 0) Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(eGnsMnsCntr.BothOn)
        End If
    End Sub

    ''' <summary>
    ''' Writes the button index as one register at address &amp;H2001 through
    ''' Glb_WriteSingleRegister. SimButEnb is set back to True whether the write returns or throws,
    ''' so the flag set by PrepareSimButton is always released.
    ''' </summary>
    Public Sub SendSimulateButton(ByVal ButIx As UInt16)
        Try
            MBVariable.MBRegisterDataVar = ButIx
            MBVariable.MBDtAddrVar = &H2001                       'Simulate Button
            MBVariable.Glb_WriteSingleRegister()
            MBVariable.SimButEnb = True
        Catch ex As Exception
            MBVariable.SimButEnb = True
        End Try
    End Sub

    ''' <summary>
    ''' Index 0 is ignored. Otherwise SimButEnb is cleared and stays False until SendSimulateButton
    ''' or an exception here sets it True again. The button is stored and request type 12 is queued
    ''' for a fast response.
    ''' </summary>
    Private Sub PrepareSimButton(ByVal ButIx As UInt16)
        Try
            If ButIx > 0 Then
                MBVariable.SimButEnb = False
                MBVariable.SimButton = ButIx
                RequestType = 12    'SimButton
                RequestPending = True
                MBVariable.FastRqstRspns = True
            End If

        Catch ex As Exception
            MBVariable.SimButEnb = True
        End Try
    End Sub

    ''' <summary>
    ''' Creates the image set every LED refresh reads from. All panel buttons start on their red
    ''' image and the single-line picture starts on BothOff. A failure is reported only in
    ''' DebugMode.
    ''' </summary>
    Private Sub InitPnlButton()
        Try
            MyBtnImg = New DevBtnImg
            SetPnlButtonPro(Btn_Pnl_Test, MyBtnImg.TestBtnImg)
            SetPnlButtonPro(Btn_Pnl_Run, MyBtnImg.RunBtnImg)
            SetPnlButtonPro(Btn_Pnl_Auto, MyBtnImg.AutoBtnImg)
            SetPnlButtonPro(Btn_Pnl_Stop, MyBtnImg.StopBtnImg)
            SetPnlButtonPro(Btn_Pnl_Down, MyBtnImg.DownBtnImg)
            SetPnlButtonPro(Btn_Pnl_Left, MyBtnImg.MenuMnsBtnImg)
            SetPnlButtonPro(Btn_Pnl_Right, MyBtnImg.MenuPlsBtnImg)
            SetPnlButtonPro(Btn_Pnl_Up, MyBtnImg.UpBtnImg)
            SetPnlButtonPro(Btn_Pnl_MC, MyBtnImg.MCBBtnImg)
            SetPnlButtonPro(Btn_Pnl_GC, MyBtnImg.GCBBtnImg)
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(eGnsMnsCntr.BothOff)
            PctrBx_SnglLine.BackgroundImageLayout = ImageLayout.Zoom
        Catch ex As Exception
            If DebugMode Then MsgBox("InitPnlButton() : ---> " & ex.Message, vbInformation, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Strips text, border and hover or press colouring so that only the zoomed background image is
    ''' visible. The image starts from the array's Red entry, so each array passed in must hold at
    ''' least that index.
    ''' </summary>
    Private Sub SetPnlButtonPro(ByRef PnlBtn As Button, ByVal PnlBtnImg() As Bitmap)
        Try
            PnlBtn.Text = ""
            PnlBtn.FlatStyle = FlatStyle.Flat
            PnlBtn.FlatAppearance.BorderSize = 0
            PnlBtn.FlatAppearance.MouseDownBackColor = Color.Transparent
            PnlBtn.FlatAppearance.MouseOverBackColor = Color.Transparent
            PnlBtn.BackgroundImage = PnlBtnImg(eLedIx.Red)
            PnlBtn.BackgroundImageLayout = ImageLayout.Zoom
        Catch ex As Exception
            If DebugMode Then MsgBox("SetPnlButtonPro() : ---> " & ex.Message, vbInformation, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Reads 8 pages of 64 words from MBVariable.MBRdRegBuf (indices 0-511). The low byte of each
    ''' word fills column 2*j and the high byte fills column 2*j+1. Bit r of page i lands on row
    ''' 63-(8*i+r), so the image is drawn bottom-up. For example, page 1, word 3 with low byte
    ''' &amp;H01 sets pixel (6, 55). Pixels with clear bits are never written.
    ''' </summary>
    Private Sub DrawLcdPic()
        Dim i, r, j As Integer
        Dim Dt1, Dt2 As Byte
        Dim MyAddr, MyRow As Integer

        ' Disposes the previous bitmap before replacing it, so repeated redraws do not accumulate
        ' GDI bitmaps.
        If MyLcdBitmap IsNot Nothing Then MyLcdBitmap.Dispose()
        MyLcdBitmap = New Bitmap(128, 64)
        For i = 0 To 7
            For j = 0 To 63
                Dt1 = CByte(MBVariable.MBRdRegBuf(i * 64 + j) And &HFF)
                Dt2 = CByte((MBVariable.MBRdRegBuf((i * 64) + j) >> 8) And &HFF)
                For r = 0 To 7
                    MyRow = (63 - (8 * i + r))
                    MyAddr = 2 * j
                    ' Math.Pow(2, r) yields the single-bit mask 1 through 128 as a Double, and
                    ' CByte converts it for the byte test.
                    If (Dt1 And CByte(System.Math.Pow(2, r))) <> 0 Then
                        MyLcdBitmap.SetPixel(MyAddr, MyRow, System.Drawing.Color.Navy)
                    End If
                    If (Dt2 And CByte(System.Math.Pow(2, r))) <> 0 Then
                        MyLcdBitmap.SetPixel((MyAddr + 1), MyRow, System.Drawing.Color.Navy)
                    End If
                Next
            Next
        Next
        ' The picture box receives the new bitmap only after every pixel is set.
        PctrBx_Lcd.Image = MyLcdBitmap
    End Sub

End Class
End Namespace
