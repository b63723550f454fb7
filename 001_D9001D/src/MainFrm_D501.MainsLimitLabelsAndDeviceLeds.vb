' Converts nominal mains values into displayed voltage and frequency limit labels, and sets which
' exercise-schedule, counter-reset, user-page and modem controls are enabled. It builds
' progress-bar sizes for block transfers, and asks for confirmation before sending boot and
' counter-reset commands. Packed device LED words are unpacked into two-bit codes that then pick
' the front-panel button images. The form shares state through MBVariable (AllEvntEnb,
' UsbMaxDataSize, PrgrsBarCnt, DevLedSts, DevLedBytSts). SetLedStatus must fill DevLedSts before
' RefreshD500KBLeds reads it.
Imports DT_Logo.Common.Utils
Namespace D9001D
Partial Public Class MainFrm_D501
    Inherits Form
    '#########################################################################################################
    '#########################################################################################################
    Private Sub MainsVoltLimLblSet(ByVal RowIx As Integer)
        ' Recomputes the mains voltage label rows for the low limit (RowIx 0), high limit (1) and
        ' drop (2), or all of them (255); any other RowIx changes no label. Each row has three
        ' variants, fed by NomValSet selectors 0, 1 and 2 and written to labels with no suffix,
        ' suffix 1 and suffix 2.
        Dim LLTmpArr() As Decimal
        Dim LNTmpArr() As Decimal
        Dim StrArr() As Decimal

        Dim Val As Decimal
        Dim Val1 As Decimal
        Dim LNVal As Decimal
        Dim LLVal As Decimal
        Dim LL1Val As Decimal

        ' Only element 0 of each returned array is used here; MainsFrqLimLblSet reads element 1 of
        ' the same arrays.
        LNTmpArr = NomValSet(0)
        LLTmpArr = NomValSet(1)
        StrArr = NomValSet(2)

        ' Every base voltage is multiplied by the NumUpDwn_Cnfg_GnVltTrns value before any
        ' percentage is applied, so the labels follow that spinner as well as the nominal set.
        LNVal = CDec(LNTmpArr(0) * NumUpDwn_Cnfg_GnVltTrns.Value)
        LLVal = CDec(LLTmpArr(0) * NumUpDwn_Cnfg_GnVltTrns.Value)
        LL1Val = CDec(StrArr(0) * NumUpDwn_Cnfg_GnVltTrns.Value)

        Select Case RowIx
            Case 0
                ' The percentage is added to the scaled base, e.g. base 230 with a spinner value
                ' of 10 gives 230 + 23 = 253.0. The second label of the pair is that result times
                ' CoefPhNTPhPh, and both are shown with one decimal.
                Val = LNVal + LNVal * NumUpDwn_Cnfg_MnLVltLim.Value / 100
                Val1 = CDec(Val * CoefPhNTPhPh)
                Lbl_Cnfg_MnLVltLim_ValLN.Text = String.Format("{0:0.0}", Val)
                Lbl_Cnfg_MnLVltLim_ValLL.Text = String.Format("{0:0.0}", Val1)

                Val = LLVal + LLVal * NumUpDwn_Cnfg_MnLVltLim.Value / 100
                Val1 = CDec(Val * CoefPhNTPhPh)
                Lbl_Cnfg_MnLVltLim1_ValLN.Text = String.Format("{0:0.0}", Val)
                Lbl_Cnfg_MnLVltLim1_ValLL.Text = String.Format("{0:0.0}", Val1)

                Val = LL1Val + LL1Val * NumUpDwn_Cnfg_MnLVltLim.Value / 100
                Val1 = CDec(Val * CoefPhNTPhPh)
                Lbl_Cnfg_MnLVltLim2_ValLN.Text = String.Format("{0:0.0}", Val)
                Lbl_Cnfg_MnLVltLim2_ValLL.Text = String.Format("{0:0.0}", Val1)
            Case 1
                Val = LNVal + LNVal * NumUpDwn_Cnfg_MnHVltLim.Value / 100
                Val1 = CDec(Val * CoefPhNTPhPh)
                Lbl_Cnfg_MnHVltLim_ValLN.Text = String.Format("{0:0.0}", Val)
                Lbl_Cnfg_MnHVltLim_ValLL.Text = String.Format("{0:0.0}", Val1)

                Val = LLVal + LLVal * NumUpDwn_Cnfg_MnHVltLim.Value / 100
                Val1 = CDec(Val * CoefPhNTPhPh)
                Lbl_Cnfg_MnHVltLim1_ValLN.Text = String.Format("{0:0.0}", Val)
                Lbl_Cnfg_MnHVltLim1_ValLL.Text = String.Format("{0:0.0}", Val1)

                Val = LL1Val + LL1Val * NumUpDwn_Cnfg_MnHVltLim.Value / 100
                Val1 = CDec(Val * CoefPhNTPhPh)
                Lbl_Cnfg_MnHVltLim2_ValLN.Text = String.Format("{0:0.0}", Val)
                Lbl_Cnfg_MnHVltLim2_ValLL.Text = String.Format("{0:0.0}", Val1)
            Case 2
                Val = LNVal + LNVal * NumUpDwn_Cnfg_MnLVltLim.Value / 100
                ' The drop percentage is taken off the low-limit value, not off the nominal value.
                ' For example, 230 with a low limit of -10 gives 207, and a drop of 10 then gives
                ' 207 - 20.7 = 186.3.
                Val = Val - Val * NumUpDwn_Cnfg_MnVltDrp.Value / 100
                Val1 = CDec(Val * CoefPhNTPhPh)
                Lbl_Cnfg_MnVltDrp_ValLN.Text = String.Format("{0:0.0}", Val)
                Lbl_Cnfg_MnVltDrp_ValLL.Text = String.Format("{0:0.0}", Val1)

                Val = LLVal + LLVal * NumUpDwn_Cnfg_MnLVltLim.Value / 100
                Val = Val - Val * NumUpDwn_Cnfg_MnVltDrp.Value / 100
                Val1 = CDec(Val * CoefPhNTPhPh)
                Lbl_Cnfg_MnVltDrp1_ValLN.Text = String.Format("{0:0.0}", Val)
                Lbl_Cnfg_MnVltDrp1_ValLL.Text = String.Format("{0:0.0}", Val1)

                Val = LL1Val + LL1Val * NumUpDwn_Cnfg_MnLVltLim.Value / 100
                Val = Val - Val * NumUpDwn_Cnfg_MnVltDrp.Value / 100
                Val1 = CDec(Val * CoefPhNTPhPh)
                Lbl_Cnfg_MnVltDrp2_ValLN.Text = String.Format("{0:0.0}", Val)
                Lbl_Cnfg_MnVltDrp2_ValLL.Text = String.Format("{0:0.0}", Val1)
            Case 255
                ' Case 255 repeats the formulas of cases 0, 1 and 2 in that order, so all nine
                ' label pairs are refreshed in one call.
                Val = LNVal + LNVal * NumUpDwn_Cnfg_MnLVltLim.Value / 100
                Val1 = CDec(Val * CoefPhNTPhPh)
                Lbl_Cnfg_MnLVltLim_ValLN.Text = String.Format("{0:0.0}", Val)
                Lbl_Cnfg_MnLVltLim_ValLL.Text = String.Format("{0:0.0}", Val1)

                Val = LLVal + LLVal * NumUpDwn_Cnfg_MnLVltLim.Value / 100
                Val1 = CDec(Val * CoefPhNTPhPh)
                Lbl_Cnfg_MnLVltLim1_ValLN.Text = String.Format("{0:0.0}", Val)
                Lbl_Cnfg_MnLVltLim1_ValLL.Text = String.Format("{0:0.0}", Val1)

                Val = LL1Val + LL1Val * NumUpDwn_Cnfg_MnLVltLim.Value / 100
                Val1 = CDec(Val * CoefPhNTPhPh)
                Lbl_Cnfg_MnLVltLim2_ValLN.Text = String.Format("{0:0.0}", Val)
                Lbl_Cnfg_MnLVltLim2_ValLL.Text = String.Format("{0:0.0}", Val1)

                Val = LNVal + LNVal * NumUpDwn_Cnfg_MnHVltLim.Value / 100
                Val1 = CDec(Val * CoefPhNTPhPh)
                Lbl_Cnfg_MnHVltLim_ValLN.Text = String.Format("{0:0.0}", Val)
                Lbl_Cnfg_MnHVltLim_ValLL.Text = String.Format("{0:0.0}", Val1)

                Val = LLVal + LLVal * NumUpDwn_Cnfg_MnHVltLim.Value / 100
                Val1 = CDec(Val * CoefPhNTPhPh)
                Lbl_Cnfg_MnHVltLim1_ValLN.Text = String.Format("{0:0.0}", Val)
                Lbl_Cnfg_MnHVltLim1_ValLL.Text = String.Format("{0:0.0}", Val1)

                Val = LL1Val + LL1Val * NumUpDwn_Cnfg_MnHVltLim.Value / 100
                Val1 = CDec(Val * CoefPhNTPhPh)
                Lbl_Cnfg_MnHVltLim2_ValLN.Text = String.Format("{0:0.0}", Val)
                Lbl_Cnfg_MnHVltLim2_ValLL.Text = String.Format("{0:0.0}", Val1)

                Val = LNVal + LNVal * NumUpDwn_Cnfg_MnLVltLim.Value / 100
                Val = Val - Val * NumUpDwn_Cnfg_MnVltDrp.Value / 100
                Val1 = CDec(Val * CoefPhNTPhPh)
                Lbl_Cnfg_MnVltDrp_ValLN.Text = String.Format("{0:0.0}", Val)
                Lbl_Cnfg_MnVltDrp_ValLL.Text = String.Format("{0:0.0}", Val1)

                Val = LLVal + LLVal * NumUpDwn_Cnfg_MnLVltLim.Value / 100
                Val = Val - Val * NumUpDwn_Cnfg_MnVltDrp.Value / 100
                Val1 = CDec(Val * CoefPhNTPhPh)
                Lbl_Cnfg_MnVltDrp1_ValLN.Text = String.Format("{0:0.0}", Val)
                Lbl_Cnfg_MnVltDrp1_ValLL.Text = String.Format("{0:0.0}", Val1)

                Val = LL1Val + LL1Val * NumUpDwn_Cnfg_MnLVltLim.Value / 100
                Val = Val - Val * NumUpDwn_Cnfg_MnVltDrp.Value / 100
                Val1 = CDec(Val * CoefPhNTPhPh)
                Lbl_Cnfg_MnVltDrp2_ValLN.Text = String.Format("{0:0.0}", Val)
                Lbl_Cnfg_MnVltDrp2_ValLL.Text = String.Format("{0:0.0}", Val1)
        End Select
    End Sub
    '#########################################################################################################
    Private Sub MainsFrqLimLblSet(ByVal RowIx As Integer)
        ' Frequency labels use element 1 of the three nominal arrays. They are not scaled by
        ' NumUpDwn_Cnfg_GnVltTrns, and there is no second label per value. For example, a base of
        ' 50 with a spinner value of 4 shows 52.0. RowIx 255 refreshes both the low and the high
        ' row, and any other value outside 0 and 1 does nothing.
        Dim LLTmpArr() As Decimal
        Dim LNTmpArr() As Decimal
        Dim StrArr() As Decimal
        Dim Val As Decimal
        Dim LNVal As Decimal
        Dim Val1 As Decimal
        Dim Val2 As Decimal

        LNTmpArr = NomValSet(0)
        LLTmpArr = NomValSet(1)
        StrArr = NomValSet(2)

        LNVal = LNTmpArr(1)
        Val1 = LLTmpArr(1)
        Val2 = StrArr(1)

        Select Case RowIx
            Case 0
                Val = LNVal + LNVal * NumUpDwn_Cnfg_FrqLLim.Value / 100
                Lbl_Cnfg_FrqLLim_Val.Text = String.Format("{0:0.0}", Val)
                Val = Val1 + Val1 * NumUpDwn_Cnfg_FrqLLim.Value / 100
                Lbl_Cnfg_FrqLLim_Val1.Text = String.Format("{0:0.0}", Val)
                Val = Val2 + Val2 * NumUpDwn_Cnfg_FrqLLim.Value / 100
                Lbl_Cnfg_FrqLLim_Val2.Text = String.Format("{0:0.0}", Val)

            Case 1
                Val = LNVal + LNVal * NumUpDwn_Cnfg_FrqHLim.Value / 100
                Lbl_Cnfg_FrqHLim_Val.Text = String.Format("{0:0.0}", Val)
                Val = Val1 + Val1 * NumUpDwn_Cnfg_FrqHLim.Value / 100
                Lbl_Cnfg_FrqHLim_Val1.Text = String.Format("{0:0.0}", Val)
                Val = Val2 + Val2 * NumUpDwn_Cnfg_FrqHLim.Value / 100
                Lbl_Cnfg_FrqHLim_Val2.Text = String.Format("{0:0.0}", Val)

            Case 255
                Val = LNVal + LNVal * NumUpDwn_Cnfg_FrqLLim.Value / 100
                Lbl_Cnfg_FrqLLim_Val.Text = String.Format("{0:0.0}", Val)
                Val = Val1 + Val1 * NumUpDwn_Cnfg_FrqLLim.Value / 100
                Lbl_Cnfg_FrqLLim_Val1.Text = String.Format("{0:0.0}", Val)
                Val = Val2 + Val2 * NumUpDwn_Cnfg_FrqLLim.Value / 100
                Lbl_Cnfg_FrqLLim_Val2.Text = String.Format("{0:0.0}", Val)
                Val = LNVal + LNVal * NumUpDwn_Cnfg_FrqHLim.Value / 100
                Lbl_Cnfg_FrqHLim_Val.Text = String.Format("{0:0.0}", Val)
                Val = Val1 + Val1 * NumUpDwn_Cnfg_FrqHLim.Value / 100
                Lbl_Cnfg_FrqHLim_Val1.Text = String.Format("{0:0.0}", Val)
                Val = Val2 + Val2 * NumUpDwn_Cnfg_FrqHLim.Value / 100
                Lbl_Cnfg_FrqHLim_Val2.Text = String.Format("{0:0.0}", Val)
        End Select
    End Sub
    '#########################################################################################################
    Private Sub ExrcsWeekEnable(ByVal Enbl As Boolean)

        ' Gives all seven week combo boxes the same enabled state with no conditions, unlike
        ' ExrcsPageGrpBxEnable, which makes them depend on the period selection.
        CmbBx_Cnfg_MdExrWk1.Enabled = Enbl
        CmbBx_Cnfg_MdExrWk2.Enabled = Enbl
        CmbBx_Cnfg_MdExrWk3.Enabled = Enbl
        CmbBx_Cnfg_MdExrWk4.Enabled = Enbl
        CmbBx_Cnfg_MdExrWk5.Enabled = Enbl
        CmbBx_Cnfg_MdExrWk6.Enabled = Enbl
        CmbBx_Cnfg_MdExrWk7.Enabled = Enbl
    End Sub
    '######################################################################################################### 
    Private Sub ExrcsPageGrpBxEnable(ByVal Enbl As Boolean)
        ' Enables or disables the whole exercise schedule group: the on-load box, the period box,
        ' the seven day boxes and the start and duration pickers.
        ChckBx_Cnfg_MdExrOnLd.Enabled = Enbl
        CmbBx_Cnfg_MdExrPrd.Enabled = Enbl
        ' The week boxes are enabled only when the period combo has an index above 0, and they are
        ' always disabled. If the group is enabled while the period index is 0 or -1, the week
        ' boxes keep whatever state they had before.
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
    '#########################################################################################################
    Private Sub ChckBx_Cnfg_MdExrEnb_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChckBx_Cnfg_MdExrEnb.CheckedChanged

        ' While MBVariable.AllEvntEnb is False, checking or unchecking the box leaves the exercise
        ' controls unchanged.
        If MBVariable.AllEvntEnb Then
            If ChckBx_Cnfg_MdExrEnb.Checked Then
                ExrcsPageGrpBxEnable(True)
            Else
                ExrcsPageGrpBxEnable(False)
            End If
        End If
    End Sub
    '#########################################################################################################
    Private Sub LoadBckgrndPic()
        ' DeviceType 1 selects the D700a resource, DeviceType 2 selects D500a, and any other value
        ' leaves the image as Nothing.
        Dim MyBckgrndImage As Image = Nothing
        If DeviceType = 1 Then
            MyBckgrndImage = My.Resources.D700a

        ElseIf DeviceType = 2 Then
            MyBckgrndImage = My.Resources.D500a

        End If
    End Sub
    '#########################################################################################################
    Private Sub SetPageForDevice()
        Dim Flg As Boolean

        ' Any exception raised while picking the flag or inside IOScdSetForDevice is caught and
        ' discarded, so the caller gets no sign of a failure.
        Try
            Select Case DeviceType
                Case 1
                    Flg = True

                Case 2
                    Flg = False

                Case Else
                    Flg = False

            End Select

            IOScdSetForDevice()

        Catch ex As Exception
        End Try
    End Sub
    '#########################################################################################################    
    Public Sub SetPrgrssBrVal(ByVal sts As Boolean, Optional ByVal RegCnt As Integer = 64, _
                              Optional ByVal BlckCnt As Integer = 32, Optional ByVal Cfc As Integer = 1, _
                              Optional ByVal RdWr As Integer = 0)
        ' DataCnt becomes the progress-bar maximum, counted in transfer steps. It stays 0 for an
        ' unknown ConnectType and for a USB transfer whose register total fits in one packet.
        Dim DataCnt As Integer
        Dim Qty As Integer

        If sts Then
            Select Case ConnectType
                Case 0 'RS 232
                    ' For serial and modem links, each block is one step, multiplied by Cfc. With
                    ' the defaults this gives 32 * 1 = 32.
                    DataCnt = (BlckCnt) * Cfc
                Case 1 'Modem
                    DataCnt = (BlckCnt) * Cfc
                Case 2 'USB
                    ' For USB, the register total is split into packets of 28 registers when
                    ' reading and 26 when writing, and the size is kept in
                    ' MBVariable.UsbMaxDataSize. For example, the defaults of 64 * 32 = 2048
                    ' registers, read, give 2048 \ 28 = 73 with remainder 4, so 74 steps.
                    Qty = RegCnt * BlckCnt
                    If RdWr = 0 Then 'Read
                        MBVariable.UsbMaxDataSize = 28
                    Else 'Write
                        MBVariable.UsbMaxDataSize = 26
                    End If

                    If Qty > MBVariable.UsbMaxDataSize Then
                        ' CByte raises OverflowException once the packet count passes 255. For
                        ' reads, 7140 registers give exactly 255, while 7141 gives 256 and throws.
                        DataCnt = CByte(Qty \ MBVariable.UsbMaxDataSize) * Cfc
                        If (Qty Mod MBVariable.UsbMaxDataSize) > 0 Then
                            ' When there is a remainder, this replaces the value from the line
                            ' above, so a partial packet counts as a full step (a ceiling
                            ' division).
                            DataCnt = CByte((Qty \ MBVariable.UsbMaxDataSize) + 1) * Cfc
                        End If
                    End If
            End Select

            ' The shared step counter is reset every time the bar is shown, so progress always
            ' starts from 0 against the new maximum.
            MBVariable.PrgrsBarCnt = 0

            TlStrpPrgrssBr.Maximum = DataCnt
            TlStrpPrgrssBr.Value = 0
            TlStrpPrgrssBr.Visible = True
        Else
            ' Hiding the bar also resets its value, so the next transfer does not start
            ' part-filled.
            TlStrpPrgrssBr.Visible = False
            TlStrpPrgrssBr.Value = 0
        End If
    End Sub
    '#########################################################################################################    
    Private Sub SetDeviceBootMode()
        Dim Msg As String = ""

        ' Joins five localized message lines, each ending in CRLF, into the text of the
        ' confirmation dialog.
        Msg = languageDict("Msg1") + vbCrLf
        Msg = Msg + languageDict("Msg2") + vbCrLf
        Msg = Msg + languageDict("Msg3") + vbCrLf
        Msg = Msg + languageDict("Msg4") + vbCrLf
        Msg = Msg + languageDict("Msg5") + vbCrLf

        If MessageBox.Show(Msg, languageDict("Warning") + "!", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.OK Then
            ' Whether the command went out is read afterwards from MBVariable.UsbBufWrSucces.
            ' ScanModeActive is cleared only on success, and choosing Cancel sends nothing.
            MBVariable.SendBootCommand()

            If MBVariable.UsbBufWrSucces Then
                TlStrpLbl1_DataSts.Text = languageDict("SentBootCmd")
                ScanModeActive = False
            Else
                TlStrpLbl1_DataSts.Text = languageDict("NotSentBootCmd")
            End If
        End If
    End Sub
    '######################################################################################################### 
    Private Sub BtMdTlStrpMnItm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtMdTlStrpMnItm.Click
        If MBVariable.AllEvntEnb Then

            ' No communication happens here. The click only sets RequestType to 10, RequestPending
            ' and MBVariable.FastRqstRspns, and the rest of the form acts on these fields.
            RequestType = 10
            RequestPending = True
            MBVariable.FastRqstRspns = True

        End If
    End Sub
    '######################################################################################################### 
    Private Sub CmbBx_Cnfg_MdmSlct_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Cnfg_MdmSlct.SelectedIndexChanged

        If MBVariable.AllEvntEnb Then
            ' Modem index 1 forces baud index 5 and locks the box. Any other modem index unlocks
            ' the box but keeps the baud that is currently selected.
            If CmbBx_Cnfg_MdmSlct.SelectedIndex = 1 Then 'GPRS
                CmbBx_Cnfg_MdmBaud.SelectedIndex = 5
                CmbBx_Cnfg_MdmBaud.Select()
                CmbBx_Cnfg_MdmBaud.Enabled = False
            Else
                CmbBx_Cnfg_MdmBaud.Enabled = True
            End If
        End If
    End Sub
    '#########################################################################################################
    Public Sub SetClrCntrsRstBtn(ByVal sts As Boolean)

        ' The general reset buttons follow sts directly. The three service buttons also need their
        ' CntrsEngSrvVisual flag when sts is True.
        Btn_Rst_GenRun.Enabled = sts
        Btn_Rst_GenCrnk.Enabled = sts
        Btn_Rst_AllCntrs.Enabled = sts
        Btn_Rst_GenkW.Enabled = sts
        Btn_Rst_GenkVArI.Enabled = sts
        Btn_Rst_GenkVArC.Enabled = sts
        btn_EngineRunHours_write.Enabled = sts
        'Genset Service 
        If sts Then
            ' Each of the three service buttons is enabled only when its own CntrsEngSrvVisual
            ' entry (0, 1 or 2) is True.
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
    '######################################################################################################### 
    Private Sub CountersReset(ByVal CntrIx As Integer)
        Try
            Dim Msg As String = Nothing
            ' Val is a bit mask handed to ResetDevCounters. Each case sets a single bit, and case
            ' 13 sets bits 0 through 8, which covers every bit used above plus &H4.
            Dim Val As UInt16 = &H0S

            Select Case CntrIx
                Case 1
                    Msg = languageDict("Msg1CntrRst")
                    Val = &H1S '- Start counter
                Case 2
                    Msg = languageDict("Msg2CntrRst")
                    Val = &H2S '- Stop counter
                ' Cases 3, 8, 10 and 12, and any index outside 1 to 13, leave Msg as Nothing and
                ' Val as 0. The confirmation still appears in that case, and OK passes 0 to
                ' ResetDevCounters.
                Case 3
                Case 4
                    Msg = languageDict("Msg4CntrRst")
                    Val = &H40S '- Genset running counters
                Case 5
                    Msg = languageDict("Msg5CntrRst")
                    Val = &H80S '- Genset Cranking Counter
                Case 6
                    Msg = languageDict("Msg6CntrRst")
                    Val = &H100S '- Genset number of Start
                Case 7
                    Msg = languageDict("Msg7CntrRst")
                    Val = &H8S '- Genset active kWh counter 
                Case 8
                Case 9
                    Msg = languageDict("Msg9CntrRst")
                    Val = &H10S '- Genset inductive kVarh counter 
                Case 10
                Case 11
                    Msg = languageDict("Msg11CntrRst")
                    Val = &H20S '- Genset capacitive kVarh counter 
                Case 12
                Case 13
                    Msg = languageDict("Msg13CntrRst")
                    Val = &H1FFS '- All counters
            End Select

            ' The reset is sent only when the user answers OK. Any exception from the dialog or
            ' from ResetDevCounters is discarded.
            If MsgBox(Msg, MsgBoxStyle.OkCancel Or MsgBoxStyle.Exclamation, languageDict("CounterReset") & "!") = MsgBoxResult.Ok Then
                ResetDevCounters(Val)
            End If

        Catch ex As Exception
        End Try
    End Sub
    '#########################################################################################################
    Public Sub EnbDisUsrPgCmbBx(ByVal sts As Boolean)

        ' Enables or disables all twelve user-page parameter combo boxes together.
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
    '#########################################################################################################
    Public Sub SetUsrPgSdwLblIx(ByVal SdwIx As Integer, ByVal CmbBxIx As Integer)

        Try
            ' Maps a combo index to a shadow label index. Indices up to 51 are kept, including
            ' negative ones such as -1. 52 to 55 become 54 to 57, 56 to 60 become 77 to 81, 61 to
            ' 65 become 91 to 95, and anything above 65 becomes -1.
            If CmbBxIx <= 51 Then
                UsrPgSdwLblIx(SdwIx) = CmbBxIx
            ElseIf CmbBxIx >= 52 And CmbBxIx <= 55 Then
                UsrPgSdwLblIx(SdwIx) = CmbBxIx + 2
            ElseIf CmbBxIx >= 56 And CmbBxIx <= 60 Then
                UsrPgSdwLblIx(SdwIx) = CmbBxIx + 21
            ElseIf CmbBxIx = 61 Then 'Current imbalance demainds
                UsrPgSdwLblIx(SdwIx) = CmbBxIx + 30
            ElseIf CmbBxIx = 62 Then 'Current imbalance demainds
                UsrPgSdwLblIx(SdwIx) = CmbBxIx + 30
            ElseIf CmbBxIx = 63 Then 'Current imbalance demainds
                UsrPgSdwLblIx(SdwIx) = CmbBxIx + 30
            ElseIf CmbBxIx = 64 Then 'Current imbalance demainds
                UsrPgSdwLblIx(SdwIx) = CmbBxIx + 30
            ElseIf CmbBxIx = 65 Then 'Current imbalance demainds
                UsrPgSdwLblIx(SdwIx) = CmbBxIx + 30
            Else
                ' An SdwIx outside the bounds of UsrPgSdwLblIx raises an exception that the Catch
                ' below swallows, so the array is left unchanged.
                UsrPgSdwLblIx(SdwIx) = -1
            End If


        Catch ex As Exception
        End Try
    End Sub
    '#########################################################################################################
    Private Sub SetLedStatus()
        Dim ArrIx1 As Integer
        Dim ArrIx2 As Integer

        Try
            ' Each of the four status words holds eight 2-bit LED codes. Entry ArrIx1 * 8 + ArrIx2
            ' takes bits 2 * ArrIx2 and 2 * ArrIx2 + 1, giving DevLedSts entries 0 to 31.
            For ArrIx1 = 0 To 3 Step 1
                For ArrIx2 = 0 To 7 Step 1
                    ' The shift is evaluated before And. For example, word &H24 gives code 0 at
                    ' ArrIx2 0, code 1 at ArrIx2 1 (36 >> 2 = 9, 9 And 3 = 1) and code 2 at ArrIx2
                    ' 2.
                    MBVariable.DevLedSts(ArrIx1 * 8 + ArrIx2) = (MBVariable.DevLedBytSts(ArrIx1) >> (2 * ArrIx2) And &H3S)
                Next
            Next

            ' The buttons are repainted only after all 32 codes are decoded. If decoding throws,
            ' for instance because DevLedBytSts has fewer than four words, the refresh is skipped.
            RefreshD500KBLeds()

        Catch ex As Exception
        End Try
    End Sub
    '#########################################################################################################
    Private Sub RefreshD500KBLeds()
        '1000 D500 Switch LED Test
        If MBVariable.DevLedSts(8) = 0 Then 'Off 
            ' Only code 0 counts as off. Codes 1, 2 and 3 all select image index 2, and index 0 is
            ' the off image.
            Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(0)
        Else 'On 
            Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(2)
        End If

        '1001 D500 Switch LED Run
        If MBVariable.DevLedSts(9) = 0 Then 'Off 
            Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(0)
        Else 'On 
            Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(2)
        End If

        '1010 D500 Switch LED Auto
        If MBVariable.DevLedSts(10) = 0 Then 'Off 
            Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(0)
        Else 'On 
            Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(2)
        End If

        '1011 D500 Switch LED Stop
        If MBVariable.DevLedSts(11) = 0 Then 'Off 
            Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(0)
        Else 'On 
            Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(2)
        End If

        '1100 D500 Switch LED MCB/MGCB feedback and error detection
        If MBVariable.DevLedSts(14) <> 0 Then 'Blink 
            ' A nonzero code in entry 14 takes priority and selects image index 4, whatever entry
            ' 12 holds. Entry 12 is consulted only when entry 14 is 0.
            Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(4)
        Else

            If MBVariable.DevLedSts(12) = 0 Then 'Off 
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(0)
            Else 'On
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(2)
            End If

        End If

        'D500 Switch LED General call
        If MBVariable.DevLedSts(7) = 0 Then 'Off 
            ' The general call button reads entry 7, the last code of the first status word,
            ' unlike the other buttons, which read entries 8 to 14.
            Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(0)
        Else 'On 
            Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(2)
        End If

        ' SetCntctrD500 runs after the six button images are set, on every refresh.
        SetCntctrD500()
    End Sub

End Class
End Namespace
