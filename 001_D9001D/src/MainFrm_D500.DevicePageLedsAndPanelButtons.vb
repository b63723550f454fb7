' Drives part of the main form for the D500 and D700 controllers: configuration controls and
' frequency-limit labels, progress-bar sizing for transfers, boot-mode and counter-reset
' confirmations, user-page index mapping, and the simulated front panel. Panel state flows from
' the packed bytes in MBVariable.DevLedBytSts through SetLedStatus into DevLedSts, then into a
' refresh for the device type that picks button images from MyBtnImg, so InitPnlButton must have
' created MyBtnImg first. Button presses go the other way: PrepareSimButton queues a request
' through RequestType and RequestPending, and SendSimulateButton writes the button code to a
' device register. Several handlers act only while MBVariable.AllEvntEnb is True, and many methods
' catch exceptions without showing anything.
Imports System.IO.Ports
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO
Imports TD_Logo
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Runtime.InteropServices
Imports D9001D.VariableCollection
Imports AxWMPLib

Namespace D9001D
Partial Public Class MainFrm_D500
    Inherits System.Windows.Forms.Form

#Region "Configuration Page"


    ''' <summary>
    ''' Shows each of the three nominal values moved by the percentage in the low or high limit
    ''' spinner, as base * (1 + pct / 100) with one decimal. For example, a base of 50 with a
    ''' spinner value of -10 gives 50 + (50 * -10 / 100) = 45.0. RowIx 0 refreshes only the low
    ''' labels, 1 only the high labels, and 255 both; any other RowIx changes nothing.
    ''' </summary>
    Private Sub MainsFrqLimLblSet(ByVal RowIx As Integer)
        ' Only element 1 of each nominal set is used as the base value; the three sets feed the
        ' plain, "1" and "2" labels in that order.
        Dim NomValue() As Decimal = NomValSet(0)
        Dim NomValue1() As Decimal = NomValSet(1)
        Dim NomValue2() As Decimal = NomValSet(2)
        Dim Value As Decimal = NomValue(1)
        Dim Value1 As Decimal = NomValue1(1)
        Dim Value2 As Decimal = NomValue2(1)
        Dim Value_tmp As Decimal

        Select Case RowIx

            Case 0
                Value_tmp = Value + (Value * NumUpDwn_Cnfg_FrqLLim.Value / 100)
                Lbl_Cnfg_FrqLLim_Val.Text = String.Format("{0:0.0}", Value_tmp)
                Value_tmp = Value1 + (Value1 * NumUpDwn_Cnfg_FrqLLim.Value / 100)
                Lbl_Cnfg_FrqLLim_Val1.Text = String.Format("{0:0.0}", Value_tmp)
                Value_tmp = Value2 + (Value2 * NumUpDwn_Cnfg_FrqLLim.Value / 100)
                Lbl_Cnfg_FrqLLim_Val2.Text = String.Format("{0:0.0}", Value_tmp)


            Case 1
                Value_tmp = Value + (Value * NumUpDwn_Cnfg_FrqHLim.Value / 100)
                Lbl_Cnfg_FrqHLim_Val.Text = String.Format("{0:0.0}", Value_tmp)
                Value_tmp = Value1 + (Value1 * NumUpDwn_Cnfg_FrqHLim.Value / 100)
                Lbl_Cnfg_FrqHLim_Val1.Text = String.Format("{0:0.0}", Value_tmp)
                Value_tmp = Value2 + (Value2 * NumUpDwn_Cnfg_FrqHLim.Value / 100)
                Lbl_Cnfg_FrqHLim_Val2.Text = String.Format("{0:0.0}", Value_tmp)

            Case 255
                Value_tmp = Value + (Value * NumUpDwn_Cnfg_FrqLLim.Value / 100)
                Lbl_Cnfg_FrqLLim_Val.Text = String.Format("{0:0.0}", Value_tmp)
                Value_tmp = Value1 + (Value1 * NumUpDwn_Cnfg_FrqLLim.Value / 100)
                Lbl_Cnfg_FrqLLim_Val1.Text = String.Format("{0:0.0}", Value_tmp)
                Value_tmp = Value2 + (Value2 * NumUpDwn_Cnfg_FrqLLim.Value / 100)
                Lbl_Cnfg_FrqLLim_Val2.Text = String.Format("{0:0.0}", Value_tmp)

                Value_tmp = Value + (Value * NumUpDwn_Cnfg_FrqHLim.Value / 100)
                Lbl_Cnfg_FrqHLim_Val.Text = String.Format("{0:0.0}", Value_tmp)
                Value_tmp = Value1 + (Value1 * NumUpDwn_Cnfg_FrqHLim.Value / 100)
                Lbl_Cnfg_FrqHLim_Val1.Text = String.Format("{0:0.0}", Value_tmp)
                Value_tmp = Value2 + (Value2 * NumUpDwn_Cnfg_FrqHLim.Value / 100)
                Lbl_Cnfg_FrqHLim_Val2.Text = String.Format("{0:0.0}", Value_tmp)

        End Select
    End Sub

    ''' <summary>
    ''' Switches the seven week combo boxes together, without the period check that
    ''' ExrcsPageGrpBxEnable applies.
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
    ''' Enables or disables every control of the exercise schedule group, and the day and time
    ''' pickers always follow Enbl.
    ''' </summary>
    Private Sub ExrcsPageGrpBxEnable(ByVal Enbl As Boolean)
        ChckBx_Cnfg_MdExrOnLd.Enabled = Enbl
        CmbBx_Cnfg_MdExrPrd.Enabled = Enbl
        ' And binds tighter than Or, so this reads (Enbl And index > 0) Or Not Enbl. Disabling
        ' always reaches the week boxes, but enabling reaches them only when a period other than
        ' index 0 is selected. With index 0, enabling leaves them in whatever state they already
        ' had.
        If (Enbl And CmbBx_Cnfg_MdExrPrd.SelectedIndex > 0 Or (Not Enbl)) Then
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

    Private Sub ChckBx_Cnfg_MdExrEnb_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChckBx_Cnfg_MdExrEnb.CheckedChanged
        ' Ignored while AllEvntEnb is False, so setting the check box from code does not toggle
        ' the group.
        If (MBVariable.AllEvntEnb = True) Then
            If (ChckBx_Cnfg_MdExrEnb.Checked) Then
                ExrcsPageGrpBxEnable(True)
            Else
                ExrcsPageGrpBxEnable(False)
            End If
        End If
    End Sub
#End Region


#Region "DATA METER PAGE"

    ''' <summary>
    ''' Picks the D700 or D500 background resource by DeviceType; for any other type img stays
    ''' Nothing.
    ''' </summary>
    Private Sub LoadBckgrndPic()
        Dim img As Image = Nothing

        If DeviceType = [Enum].DeviceTypeName.D700 Then
            img = My.Resources.D700a
        ElseIf DeviceType = [Enum].DeviceTypeName.D500 Then
            img = My.Resources.D500a
        End If
    End Sub
#End Region


#Region " CONFIGURATION PAGE(MAIN) "
    ''' <summary>
    ''' Runs the device-specific I/O setup and then page synchronization, passing element 0 of
    ''' MBVariable.DevTypInfo. Any exception is caught, and the message box sits under If False, so
    ''' nothing is shown.
    ''' </summary>
    Private Sub SetPageForDevice()
        Dim show As Boolean
        Try
            Select Case CType(DeviceType, [Enum].DeviceTypeName)
                Case [Enum].DeviceTypeName.D700
                    show = True
                Case [Enum].DeviceTypeName.D500
                    show = False
                Case Else
                    show = False
            End Select
            IOScdSetForDevice()
            SynchronizationPagesEnabledByDeviceType(MBVariable.DevTypInfo(0))
        Catch ex As Exception
            If False Then
                MsgBox(" SetPageForDevice()  : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Sizes and shows the status-strip progress bar for a transfer, or hides and zeroes it when
    ''' sts is False. Ethernet and serial links count one step per block times Cfc, for example the
    ''' defaults 32 * 1 = 32.
    ''' </summary>
    Public Sub SetPrgrssBrVal(ByVal sts As Boolean, Optional ByVal RegCnt As Integer = 64, Optional ByVal BlckCnt As Integer = 32, _
                                                                                             Optional ByVal Cfc As Integer = 1, _
                                                                                             Optional ByVal RdWr As Integer = 0)
        Dim TotalCnt As Integer
        Dim DtTtlCnt As Integer
        If (sts = True) Then
            Select Case (ConnectType)
                Case [Enum].ConnectionType.ETHERNET
                    TotalCnt = BlckCnt * Cfc
                Case [Enum].ConnectionType.SERIAL
                    TotalCnt = BlckCnt * Cfc
                Case [Enum].ConnectionType.USB_BULK

                    ' USB counts total data items and divides them by the packet limit, rounding
                    ' up. For the defaults on a read, 64 * 32 = 2048 and 2048 \ 28 = 73 with a
                    ' remainder of 4, so the maximum becomes 74 * Cfc.
                    DtTtlCnt = RegCnt * BlckCnt

                    If (RdWr = 0) Then
                        ' The limit is 28 for reads (RdWr = 0) and 26 for any other RdWr value,
                        ' and it is stored in MBVariable so other code sees the same value.
                        MBVariable.UsbMaxDataSize = 28
                    Else
                        MBVariable.UsbMaxDataSize = 26
                    End If

                    ' When the data fits in one packet, TotalCnt stays 0 and the bar maximum is 0.
                    ' CByte raises OverflowException if the packet count goes above 255.
                    If (DtTtlCnt > MBVariable.UsbMaxDataSize) Then
                        TotalCnt = CByte(DtTtlCnt \ MBVariable.UsbMaxDataSize) * Cfc
                        If (DtTtlCnt Mod MBVariable.UsbMaxDataSize) > 0 Then
                            TotalCnt = CByte((DtTtlCnt \ MBVariable.UsbMaxDataSize) + 1) * Cfc
                        End If
                    End If
            End Select
            ' Resets the shared step counter along with the bar, so the next transfer counts up
            ' from zero.
            MBVariable.PrgrsBarCnt = 0
            Me.TlStrpPrgrssBr.Maximum = TotalCnt
            Me.TlStrpPrgrssBr.Value = 0
            Me.TlStrpPrgrssBr.Visible = True
        Else
            Me.TlStrpPrgrssBr.Visible = False
            Me.TlStrpPrgrssBr.Value = 0
        End If
    End Sub


    ''' <summary>
    ''' Builds a five-line localized warning and sends the boot command only if the user presses OK.
    ''' The result label reports the outcome through MBVariable.UsbBufWrSucces, and scan mode is
    ''' switched off only after a successful send.
    ''' </summary>
    Private Sub SetDeviceBootMode()
        Dim msg As String = ""
        Dim msg1 As String = languageDict("Msg1")
        Dim msg2 As String = languageDict("Msg2")
        Dim msg3 As String = languageDict("Msg3")
        Dim msg4 As String = languageDict("Msg4")
        Dim msg5 As String = languageDict("Msg5")
        msg = msg1 & vbNewLine
        msg = msg & msg2 & vbNewLine
        msg = msg & msg3 & vbNewLine
        msg = msg & msg4 & vbNewLine
        msg = msg & msg5 & vbNewLine
        If (MessageBox.Show(msg, languageDict("Warning") + "!", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.OK) Then
            MBVariable.SendBootCommand()
            If (MBVariable.UsbBufWrSucces = True) Then
                TlStrpLbl1_DataSts.Text = languageDict("SentBootCmd")
                ScanModeActive = False
            Else
                TlStrpLbl1_DataSts.Text = languageDict("NotSentBootCmd")
            End If
        End If
        Return
    End Sub


    ''' <summary>
    ''' Does not send anything directly; it queues a BootModeReadHold request and asks for a fast
    ''' response, leaving the actual exchange to the request loop.
    ''' </summary>
    Private Sub BtMdTlStrpMnItm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtMdTlStrpMnItm.Click
        If (MBVariable.AllEvntEnb = True) Then
            RequestType = [Enum].RequestType.BootModeReadHold
            RequestPending = True
            MBVariable.FastRqstRspns = True
        End If
    End Sub


    '========================================Modem Configuration===================================================
    Private Sub CmbBx_Cnfg_MdmSlct_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Cnfg_MdmSlct.SelectedIndexChanged

        If (MBVariable.AllEvntEnb = True) Then
            ' Selecting modem index 1 forces baud index 5 and locks the box. Any other modem
            ' unlocks it but keeps the current baud selection.
            If (Me.CmbBx_Cnfg_MdmSlct.SelectedIndex = 1) Then
                Me.CmbBx_Cnfg_MdmBaud.SelectedIndex = 5
                Me.CmbBx_Cnfg_MdmBaud.Select()
                Me.CmbBx_Cnfg_MdmBaud.Enabled = False
            Else
                Me.CmbBx_Cnfg_MdmBaud.Enabled = True
            End If
        End If
    End Sub


#Region "Device Simulated buttons"
    ''' <summary>
    ''' Enables or disables the counter reset buttons. The three engine-service buttons are enabled
    ''' only when their CntrsEngSrvVisual flag is set, so a True sts cannot turn on a hidden service
    ''' counter.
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
                Btn_Rst_EngSrv1.Enabled = True
            Else
                Btn_Rst_EngSrv1.Enabled = False
            End If
            If (CntrsEngSrvVisual(1) = True) Then
                Btn_Rst_EngSrv2.Enabled = True
            Else
                Btn_Rst_EngSrv2.Enabled = False
            End If
            If (CntrsEngSrvVisual(2) = True) Then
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
    ''' Maps the counter index to a localized confirmation text and a reset bitmask, then sends the
    ''' mask only on OK. Single counters use one bit each: 1-&gt;1, 2-&gt;2, 7-&gt;8, 9-&gt;16,
    ''' 11-&gt;32, 4-&gt;64, 5-&gt;128 and 6-&gt;256.
    ''' </summary>
    Private Sub CountersReset(ByVal CntrIx As Integer)
        Dim CntrMsg As String
        Dim RstVal As UInt16
        Try
            CntrMsg = Nothing
            RstVal = 0
            Select Case (CntrIx)
                Case 1
                    CntrMsg = languageDict("Msg1CntrRst")
                    RstVal = 1
                Case 2
                    CntrMsg = languageDict("Msg2CntrRst")
                    RstVal = 2
                Case 4
                    CntrMsg = languageDict("Msg4CntrRst")
                    RstVal = 64
                Case 5
                    CntrMsg = languageDict("Msg5CntrRst")
                    RstVal = 128
                Case 6
                    CntrMsg = languageDict("Msg6CntrRst")
                    RstVal = 256
                Case 7
                    CntrMsg = languageDict("Msg7CntrRst")
                    RstVal = 8
                Case 9
                    CntrMsg = languageDict("Msg9CntrRst")
                    RstVal = 16
                Case 11
                    CntrMsg = languageDict("Msg11CntrRst")
                    RstVal = 32
                Case 13
                    CntrMsg = languageDict("Msg13CntrRst")
                    ' &H1FF is 511, bits 0 through 8 set, which covers every single-counter mask
                    ' above in one request.
                    RstVal = &H1FF
            End Select

            ' For an index not listed above, CntrMsg stays Nothing and RstVal stays 0, so the
            ' dialog still appears and OK calls ResetDevCounters(0).
            If (MsgBox(CntrMsg, MsgBoxStyle.OkCancel + MsgBoxStyle.Exclamation, languageDict("CounterReset") + "!") = MsgBoxResult.Ok) Then
                ResetDevCounters(RstVal)
            End If
        Catch ex As Exception
            If (False) Then
                MsgBox("CountersReset() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub


#End Region

#Region "User programmable buttons"

    ''' <summary>
    ''' Enables or disables all twelve parameter combo boxes of the user page together.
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
    ''' Turns a combo box index into the label index stored for shadow slot SdwIx. 0 to 51 map to
    ''' themselves, 52 to 55 shift by 2 to 54 to 57, 56 to 60 shift by 21 to 77 to 81, and 61 to 65
    ''' shift by 30 to 91 to 95. Index 58 therefore gives 79. Values above 65 store -1, and negative
    ''' values pass through unchanged. An out-of-range SdwIx is caught silently.
    ''' </summary>
    Public Sub SetUsrPgSdwLblIx(ByVal SdwIx As Integer, ByVal CmbBxIx As Integer)
        Try
            If (CmbBxIx <= 51) Then
                UsrPgSdwLblIx(SdwIx) = CmbBxIx
            ElseIf (CmbBxIx >= 52 And CmbBxIx <= 55) Then
                UsrPgSdwLblIx(SdwIx) = (CmbBxIx + 2)
            ElseIf (CmbBxIx >= 56 And CmbBxIx <= 60) Then
                UsrPgSdwLblIx(SdwIx) = (CmbBxIx + 21)
            ElseIf (CmbBxIx = 61) Then
                UsrPgSdwLblIx(SdwIx) = (CmbBxIx + 30)
            ElseIf (CmbBxIx = 62) Then
                UsrPgSdwLblIx(SdwIx) = (CmbBxIx + 30)
            ElseIf (CmbBxIx = 63) Then
                UsrPgSdwLblIx(SdwIx) = (CmbBxIx + 30)
            ElseIf (CmbBxIx = 64) Then
                UsrPgSdwLblIx(SdwIx) = (CmbBxIx + 30)
            ElseIf (CmbBxIx = 65) Then
                UsrPgSdwLblIx(SdwIx) = (CmbBxIx + 30)
            Else
                UsrPgSdwLblIx(SdwIx) = -1
            End If
        Catch ex As Exception
            If (False) Then
                MsgBox("SetUsrPgSdwLblIx() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

#End Region

#Region "D700/D500 KB Keyboard"

    ''' <summary>
    ''' Unpacks 32 two-bit LED states from four packed status values, eight per value, then redraws
    ''' the panel for the current device type.
    ''' </summary>
    Private Sub SetLedStatus()
        Dim Ix As Integer
        Dim Jy As Integer
        Try
            For Ix = 0 To 3
                For Jy = 0 To 7

                    ' The LED at flat index Ix * 8 + Jy sits at bit 2 * Jy of element Ix. For
                    ' example, LED 10 is (DevLedBytSts(1) >> 4) And 3. Because shifts go up to 14
                    ' bits, each element must hold at least 16 bits for LEDs 7, 15, 23 and 31 to
                    ' be filled.
                    MBVariable.DevLedSts((Ix * 8) + Jy) = (MBVariable.DevLedBytSts(Ix) >> (2 * Jy)) And &H3
                Next
            Next
            ' Device type 1 uses the D700 index mapping, all others the D500 mapping.
            If DeviceType = [Enum].DeviceTypeName.D700 Then
                RefreshD700KBLeds()
            Else
                RefreshD500KBLeds()
            End If

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' D500 layout: the Man button is greyed and disabled, and LEDs 15, 8, 9, 10, 11, 7 drive Man,
    ''' Test, Run, Auto, Stop and GC. Image index 0 means off and 2 means on, and any nonzero
    ''' two-bit state counts as on.
    ''' </summary>
    Private Sub RefreshD500KBLeds()

        If (Btn_Pnl_Man.Enabled = True) Then
            ' Disabled only on the enabled-to-disabled change; the image set here is overwritten
            ' just below by LED 15.
            Btn_Pnl_Man.Enabled = False
            Btn_Pnl_Man.BackgroundImage = MyBtnImg.ManBtnImg(0) 'gray
        End If

        If (MBVariable.DevLedSts(15) = 0) Then
            Btn_Pnl_Man.BackgroundImage = MyBtnImg.ManBtnImg(0) 'gray
        Else
            Btn_Pnl_Man.BackgroundImage = MyBtnImg.ManBtnImg(2) 'Green
        End If

        If (MBVariable.DevLedSts(8) = 0) Then
            Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(0)
        Else
            Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(2)
        End If

        If (MBVariable.DevLedSts(9) = 0) Then
            Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(0)
        Else
            Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(2)
        End If

        If (MBVariable.DevLedSts(10) = 0) Then
            Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(0)
        Else
            Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(2)
        End If


        If (MBVariable.DevLedSts(11) = 0) Then
            Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(0)
        Else
            Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(2)
        End If

        ' LED 14 takes priority for the mains breaker and selects image 4; only when it is clear
        ' does LED 12 choose between off and on.
        If (MBVariable.DevLedSts(14) <> 0) Then
            Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(4)
        ElseIf (MBVariable.DevLedSts(12) = 0) Then
            Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(0)
        Else
            Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(2)
        End If

        If (MBVariable.DevLedSts(7) = 0) Then
            Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(0)
        Else
            Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(2)
        End If
        SetCntctrD500()
    End Sub


    ''' <summary>
    ''' Chooses one of four single-line images from D500 LEDs 0 and 1: neither on gives 0, only LED
    ''' 1 gives 1, only LED 0 gives 2, and both give 3. This is (LED1 on) + 2 * (LED0 on).
    ''' </summary>
    Private Sub SetCntctrD500()
        If ((MBVariable.DevLedSts(1) = 0) And (MBVariable.DevLedSts(0) = 0)) Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(0)
        ElseIf ((MBVariable.DevLedSts(1) <> 0) And (MBVariable.DevLedSts(0) = 0)) Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(1)
        ElseIf ((MBVariable.DevLedSts(1) = 0) And (MBVariable.DevLedSts(0) <> 0)) Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(2)
        ElseIf ((MBVariable.DevLedSts(1) <> 0) And (MBVariable.DevLedSts(0) <> 0)) Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(3)
        End If
    End Sub
    ''' <summary>
    ''' D700 layout: the Man button is enabled, and LEDs 10, 8, 12, 9, 11, 13 drive Man, Test, Run,
    ''' Auto, Stop and GC, using the same 0/2 image indices as the D500 refresh.
    ''' </summary>
    Private Sub RefreshD700KBLeds()

        If (Btn_Pnl_Man.Enabled = False) Then
            Btn_Pnl_Man.Enabled = True
        End If


        If (MBVariable.DevLedSts(10) = 0) Then
            Btn_Pnl_Man.BackgroundImage = MyBtnImg.ManBtnImg(0) 'gray
        Else
            Btn_Pnl_Man.BackgroundImage = MyBtnImg.ManBtnImg(2) 'Green
        End If

        If (MBVariable.DevLedSts(8) = 0) Then
            Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(0)
        Else
            Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(2)
        End If

        If (MBVariable.DevLedSts(12) = 0) Then
            Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(0)
        Else
            Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(2)
        End If

        If (MBVariable.DevLedSts(9) = 0) Then
            Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(0)
        Else
            Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(2)
        End If


        If (MBVariable.DevLedSts(11) = 0) Then
            Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(0)
        Else
            Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(2)
        End If

        ' LED 20 overrides, selecting image 4, and LED 21 decides between off and on only when LED
        ' 20 is clear.
        If (MBVariable.DevLedSts(20) <> 0) Then
            Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(4)
        ElseIf (MBVariable.DevLedSts(21) = 0) Then
            Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(0)
        Else
            Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(2)
        End If

        If (MBVariable.DevLedSts(13) = 0) Then
            Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(0)
        Else
            Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(2)
        End If
        SetCntctrD700()
    End Sub
    ''' <summary>
    ''' Same four-image choice as SetCntctrD500, but LED 23 takes the role of LED 1 and LED 14 the
    ''' role of LED 0.
    ''' </summary>
    Private Sub SetCntctrD700()
        If ((MBVariable.DevLedSts(23) = 0) And (MBVariable.DevLedSts(14) = 0)) Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(0)
        ElseIf ((MBVariable.DevLedSts(23) <> 0) And (MBVariable.DevLedSts(14) = 0)) Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(1)
        ElseIf ((MBVariable.DevLedSts(23) = 0) And (MBVariable.DevLedSts(14) <> 0)) Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(2)
        ElseIf ((MBVariable.DevLedSts(23) <> 0) And (MBVariable.DevLedSts(14) <> 0)) Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(3)
        End If
    End Sub

    ''' <summary>
    ''' Writes the button code as a single register at data address 8193. SimButEnb is set back to
    ''' True whether or not the write throws, so a failed write does not block later presses.
    ''' </summary>
    Public Sub SendSimulateButton(ByVal ButIx As UInt16)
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
    ''' A code of 0 is ignored. Otherwise it clears SimButEnb, stores the code and queues a
    ''' SimButtonsWrite request with fast response; SendSimulateButton is the method in this file
    ''' that sets the flag back.
    ''' </summary>
    Private Sub PrepareSimButton(ByVal ButIx As UInt16)
        Try
            If (ButIx > 0) Then
                MBVariable.SimButEnb = False
                MBVariable.SimButton = ButIx
                RequestType = [Enum].RequestType.SimButtonsWrite
                RequestPending = True
                MBVariable.FastRqstRspns = True
            End If

        Catch ex As Exception
            MBVariable.SimButEnb = True
        End Try
    End Sub

    ''' <summary>
    ''' Must run before any LED refresh, because those methods read images from the DevBtnImg
    ''' instance created here. Every panel button starts on image 0, and the single-line picture
    ''' starts on the neither-closed image.
    ''' </summary>
    Private Sub InitPnlButton()
        Try
            MyBtnImg = New DevBtnImg()
            Call SetPnlButtonPro(Btn_Pnl_Test, MyBtnImg.TestBtnImg)
            Call SetPnlButtonPro(Btn_Pnl_Run, MyBtnImg.RunBtnImg)
            Call SetPnlButtonPro(Btn_Pnl_Man, MyBtnImg.ManBtnImg)
            Call SetPnlButtonPro(Btn_Pnl_Auto, MyBtnImg.AutoBtnImg)
            Call SetPnlButtonPro(Btn_Pnl_Stop, MyBtnImg.StopBtnImg)
            Call SetPnlButtonPro(Btn_Pnl_Down, MyBtnImg.DownBtnImg)
            Call SetPnlButtonPro(Btn_Pnl_Left, MyBtnImg.MenuMnsBtnImg)
            Call SetPnlButtonPro(Btn_Pnl_Right, MyBtnImg.MenuPlsBtnImg)
            Call SetPnlButtonPro(Btn_Pnl_Up, MyBtnImg.UpBtnImg)
            Call SetPnlButtonPro(Btn_Pnl_MC, MyBtnImg.MCBBtnImg)
            Call SetPnlButtonPro(Btn_Pnl_GC, MyBtnImg.GCBBtnImg)
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(0)
            PctrBx_SnglLine.BackgroundImageLayout = ImageLayout.Zoom
        Catch ex As Exception
            If (False) Then
                MsgBox("InitPnlButton() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Gives the button a flat, borderless look with transparent hover and press colours so only
    ''' its zoomed background image shows. It starts on element 0 of its image array; an empty or
    ''' Nothing array is caught silently.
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
            If (False) Then
                MsgBox("SetPnlButtonPro() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
#End Region

End Class
End Namespace
