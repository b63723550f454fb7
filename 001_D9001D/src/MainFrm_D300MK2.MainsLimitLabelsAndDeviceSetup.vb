' Turns configuration settings into the limit values and control states shown on the main form,
' and drives some device commands from it. The limit routines read nominal values from
' NomValSet(0), (1) and (2), apply percentage offsets from the numeric inputs, and write each
' result to a row label. The enable routines switch groups of controls together. The event
' handlers do nothing unless AllEvntEnb is set, so code can change controls without triggering
' them. The remaining routines size the progress bar for a transfer, ask before sending a boot or
' counter-reset command, remap user page indexes and unpack LED states into DevLedSts.
Option Explicit On
Option Strict On
Option Infer On

Imports System.Management
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Runtime.InteropServices 'DLL Import

Namespace D9001D
Partial Public Class MainFrm_D300MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the voltage limit labels for the three nominal sets. Each set gets a line-to-neutral
    ''' label holding y and a line-to-line label holding z, which is y times CoefPhNTPhPh. RowIx 0,
    ''' 1 and 2 refresh one limit row each, 255 refreshes all three, and any other value changes no
    ''' label.
    ''' </summary>
    Private Sub MainsVoltLimLblSet(ByVal RowIx As Integer)
        Dim NmnMnsVltValLN() As Decimal
        Dim NmnMnsVltValLL() As Decimal
        Dim NmnMnsVltVal2() As Decimal
        'read nominal mains voltage
        NmnMnsVltValLN = NomValSet(0)
        NmnMnsVltValLL = NomValSet(1)
        NmnMnsVltVal2 = NomValSet(2)
        Dim o1, o2, o3, y As Decimal
        ' Element 0 of each nominal array is treated as the voltage, scaled here by the
        ' transformer ratio input. For example, a nominal 230 with a ratio of 1 gives o1 = 230.
        o1 = NmnMnsVltValLN(0) * NumUpDwn_Cnfg_GnVltTrns.Value
        o2 = NmnMnsVltValLL(0) * NumUpDwn_Cnfg_GnVltTrns.Value
        o3 = NmnMnsVltVal2(0) * NumUpDwn_Cnfg_GnVltTrns.Value
        Select Case RowIx
            Case 0 'Mains low voltage limit (Mains LV Limit)
                ' The limit is the nominal value shifted by a signed percentage. With o1 = 230 and
                ' a limit of -20, y = 230 + (230 * -20) / 100 = 184, shown as "184.0" because the
                ' {0:0.0} format rounds to one decimal.
                y = o1 + ((o1 * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                Dim z As Decimal = CDec(y * CoefPhNTPhPh)
                Lbl_Cnfg_MnLVltLim_ValLN.Text = String.Format("{0:0.0}", y)
                Lbl_Cnfg_MnLVltLim_ValLL.Text = String.Format("{0:0.0}", z)
                y = o2 + ((o2 * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                z = CDec(y * CoefPhNTPhPh)
                Lbl_Cnfg_MnLVltLim1_ValLN.Text = String.Format("{0:0.0}", y)
                Lbl_Cnfg_MnLVltLim1_ValLL.Text = String.Format("{0:0.0}", z)
                y = o3 + ((o3 * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                z = CDec(y * CoefPhNTPhPh)
                Lbl_Cnfg_MnLVltLim2_ValLN.Text = String.Format("{0:0.0}", y)
                Lbl_Cnfg_MnLVltLim2_ValLL.Text = String.Format("{0:0.0}", z)
            Case 1 'Mains high voltage limit (Mains HV Limit)
                y = o1 + ((o1 * NumUpDwn_Cnfg_MnHVltLim.Value) / 100)
                Dim z As Decimal = CDec(y * CoefPhNTPhPh)
                Lbl_Cnfg_MnHVltLim_ValLN.Text = String.Format("{0:0.0}", y)
                Lbl_Cnfg_MnHVltLim_ValLL.Text = String.Format("{0:0.0}", z)
                y = o2 + ((o2 * NumUpDwn_Cnfg_MnHVltLim.Value) / 100)
                z = CDec(y * CoefPhNTPhPh)
                Lbl_Cnfg_MnHVltLim1_ValLN.Text = String.Format("{0:0.0}", y)
                Lbl_Cnfg_MnHVltLim1_ValLL.Text = String.Format("{0:0.0}", z)
                y = o3 + ((o3 * NumUpDwn_Cnfg_MnHVltLim.Value) / 100)
                z = CDec(y * CoefPhNTPhPh)
                Lbl_Cnfg_MnHVltLim2_ValLN.Text = String.Format("{0:0.0}", y)
                Lbl_Cnfg_MnHVltLim2_ValLL.Text = String.Format("{0:0.0}", z)
            Case 2 'Mains voltage drop (Mains Volt Drop)
                ' The drop row starts from the low voltage limit, not from the nominal value, so
                ' it changes whenever NumUpDwn_Cnfg_MnLVltLim changes.
                y = o1 + ((o1 * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                ' The drop percentage is taken off the low limit. With y = 184 and a drop of 10, y
                ' = 184 - 18.4 = 165.6.
                y = y - ((y * NumUpDwn_Cnfg_MnVltDrp.Value) / 100)
                Dim z As Decimal = CDec(y * CoefPhNTPhPh)
                Lbl_Cnfg_MnVltDrp_ValLN.Text = String.Format("{0:0.0}", y)
                Lbl_Cnfg_MnVltDrp_ValLL.Text = String.Format("{0:0.0}", z)
                y = o2 + ((o2 * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                y = y - ((y * NumUpDwn_Cnfg_MnVltDrp.Value) / 100)
                z = CDec(y * CoefPhNTPhPh)
                Lbl_Cnfg_MnVltDrp1_ValLN.Text = String.Format("{0:0.0}", y)
                Lbl_Cnfg_MnVltDrp1_ValLL.Text = String.Format("{0:0.0}", z)
                y = o3 + ((o3 * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                y = y - ((y * NumUpDwn_Cnfg_MnVltDrp.Value) / 100)
                z = CDec(y * CoefPhNTPhPh)
                Lbl_Cnfg_MnVltDrp2_ValLN.Text = String.Format("{0:0.0}", y)
                Lbl_Cnfg_MnVltDrp2_ValLL.Text = String.Format("{0:0.0}", z)
            ' Used for a full refresh. It repeats the formulas of cases 0, 1 and 2 in that order,
            ' so any change to one of those cases must also be made here.
            Case 255
                y = o1 + ((o1 * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                Dim z As Decimal = CDec(y * CoefPhNTPhPh)
                Lbl_Cnfg_MnLVltLim_ValLN.Text = String.Format("{0:0.0}", y)
                Lbl_Cnfg_MnLVltLim_ValLL.Text = String.Format("{0:0.0}", z)
                y = o2 + ((o2 * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                z = CDec(y * CoefPhNTPhPh)
                Lbl_Cnfg_MnLVltLim1_ValLN.Text = String.Format("{0:0.0}", y)
                Lbl_Cnfg_MnLVltLim1_ValLL.Text = String.Format("{0:0.0}", z)
                y = o3 + ((o3 * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                z = CDec(y * CoefPhNTPhPh)
                Lbl_Cnfg_MnLVltLim2_ValLN.Text = String.Format("{0:0.0}", y)
                Lbl_Cnfg_MnLVltLim2_ValLL.Text = String.Format("{0:0.0}", z)
                y = o1 + ((o1 * NumUpDwn_Cnfg_MnHVltLim.Value) / 100)
                z = CDec(y * CoefPhNTPhPh)
                Lbl_Cnfg_MnHVltLim_ValLN.Text = String.Format("{0:0.0}", y)
                Lbl_Cnfg_MnHVltLim_ValLL.Text = String.Format("{0:0.0}", z)
                y = o2 + ((o2 * NumUpDwn_Cnfg_MnHVltLim.Value) / 100)
                z = CDec(y * CoefPhNTPhPh)
                Lbl_Cnfg_MnHVltLim1_ValLN.Text = String.Format("{0:0.0}", y)
                Lbl_Cnfg_MnHVltLim1_ValLL.Text = String.Format("{0:0.0}", z)
                y = o3 + ((o3 * NumUpDwn_Cnfg_MnHVltLim.Value) / 100)
                z = CDec(y * CoefPhNTPhPh)
                Lbl_Cnfg_MnHVltLim2_ValLN.Text = String.Format("{0:0.0}", y)
                Lbl_Cnfg_MnHVltLim2_ValLL.Text = String.Format("{0:0.0}", z)
                y = o1 + ((o1 * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                y = y - ((y * NumUpDwn_Cnfg_MnVltDrp.Value) / 100)
                z = CDec(y * CoefPhNTPhPh)
                Lbl_Cnfg_MnVltDrp_ValLN.Text = String.Format("{0:0.0}", y)
                Lbl_Cnfg_MnVltDrp_ValLL.Text = String.Format("{0:0.0}", z)
                y = o2 + ((o2 * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                y = y - ((y * NumUpDwn_Cnfg_MnVltDrp.Value) / 100)
                z = CDec(y * CoefPhNTPhPh)
                Lbl_Cnfg_MnVltDrp1_ValLN.Text = String.Format("{0:0.0}", y)
                Lbl_Cnfg_MnVltDrp1_ValLL.Text = String.Format("{0:0.0}", z)
                y = o3 + ((o3 * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                y = y - ((y * NumUpDwn_Cnfg_MnVltDrp.Value) / 100)
                z = CDec(y * CoefPhNTPhPh)
                Lbl_Cnfg_MnVltDrp2_ValLN.Text = String.Format("{0:0.0}", y)
                Lbl_Cnfg_MnVltDrp2_ValLL.Text = String.Format("{0:0.0}", z)
        End Select
    End Sub

    ''' <summary>
    ''' Fills the frequency limit labels for the three nominal sets. It uses the same percentage
    ''' formula as the voltage routine, but with no transformer scaling and no line-to-line value.
    ''' RowIx 0 sets the low limit, 1 sets the high limit, 255 sets both, and any other value
    ''' changes nothing.
    ''' </summary>
    Private Sub MainsFrqLimLblSet(ByVal RowIx As Integer)
        Dim NmnMnsVltValLN() As Decimal
        Dim NmnMnsVltValLL() As Decimal
        Dim NmnMnsVltVal2() As Decimal
        'read nominal mains values
        NmnMnsVltValLN = NomValSet(0)
        NmnMnsVltValLL = NomValSet(1)
        NmnMnsVltVal2 = NomValSet(2)
        Dim o1, o2, o3 As Decimal
        ' Element 1 of each nominal array is used as the frequency, even though the local names
        ' speak of voltage.
        o1 = NmnMnsVltValLN(1)
        o2 = NmnMnsVltValLL(1)
        o3 = NmnMnsVltVal2(1)

        Dim y As Decimal
        Select Case RowIx
            Case 0 'Mains lower frequency limit (Mains LFrq Limit)
                ' For example, with a nominal 50 and a low limit of -5, y = 50 - 2.5 = 47.5.
                y = o1 + ((o1 * NumUpDwn_Cnfg_FrqLLim.Value) / 100)
                Lbl_Cnfg_FrqLLim_Val.Text = String.Format("{0:0.0}", y)
                y = o2 + ((o2 * NumUpDwn_Cnfg_FrqLLim.Value) / 100)
                Lbl_Cnfg_FrqLLim_Val1.Text = String.Format("{0:0.0}", y)
                y = o3 + ((o3 * NumUpDwn_Cnfg_FrqLLim.Value) / 100)
                Lbl_Cnfg_FrqLLim_Val2.Text = String.Format("{0:0.0}", y)

            Case 1 'Mains higher frequency limit (Mains HFrq Limit)
                y = o1 + ((o1 * NumUpDwn_Cnfg_FrqHLim.Value) / 100)
                Lbl_Cnfg_FrqHLim_Val.Text = String.Format("{0:0.0}", y)
                y = o2 + ((o2 * NumUpDwn_Cnfg_FrqHLim.Value) / 100)
                Lbl_Cnfg_FrqHLim_Val1.Text = String.Format("{0:0.0}", y)
                y = o3 + ((o3 * NumUpDwn_Cnfg_FrqHLim.Value) / 100)
                Lbl_Cnfg_FrqHLim_Val2.Text = String.Format("{0:0.0}", y)

            Case 255
                y = o1 + ((o1 * NumUpDwn_Cnfg_FrqLLim.Value) / 100)
                Lbl_Cnfg_FrqLLim_Val.Text = String.Format("{0:0.0}", y)
                y = o2 + ((o2 * NumUpDwn_Cnfg_FrqLLim.Value) / 100)
                Lbl_Cnfg_FrqLLim_Val1.Text = String.Format("{0:0.0}", y)
                y = o3 + ((o3 * NumUpDwn_Cnfg_FrqLLim.Value) / 100)
                Lbl_Cnfg_FrqLLim_Val2.Text = String.Format("{0:0.0}", y)

                y = o1 + ((o1 * NumUpDwn_Cnfg_FrqHLim.Value) / 100)
                Lbl_Cnfg_FrqHLim_Val.Text = String.Format("{0:0.0}", y)
                y = o2 + ((o2 * NumUpDwn_Cnfg_FrqHLim.Value) / 100)
                Lbl_Cnfg_FrqHLim_Val1.Text = String.Format("{0:0.0}", y)
                y = o3 + ((o3 * NumUpDwn_Cnfg_FrqHLim.Value) / 100)
                Lbl_Cnfg_FrqHLim_Val2.Text = String.Format("{0:0.0}", y)
        End Select
    End Sub

    ''' <summary>
    ''' Switches only the seven week selectors, whatever period is selected.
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
    ''' Switches the whole exercise group. Enabling turns the week selectors on only when a period
    ''' past index 0 is selected. If the index is 0 or -1, the week selectors keep their current
    ''' state. Disabling always turns them off.
    ''' </summary>
    Private Sub ExrcsPageGrpBxEnable(ByVal Enbl As Boolean)
        ChckBx_Cnfg_MdExrOnLd.Enabled = Enbl
        CmbBx_Cnfg_MdExrPrd.Enabled = Enbl
        If (Enbl = True And CmbBx_Cnfg_MdExrPrd.SelectedIndex > 0) Or (Enbl = False) Then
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
    ''' Keeps the exercise controls in step with the enable checkbox, but only while AllEvntEnb is
    ''' set. Changing Checked while the flag is clear leaves the group's enabled state as it was.
    ''' </summary>
    Private Sub ChckBx_Cnfg_MdExrEnb_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChckBx_Cnfg_MdExrEnb.CheckedChanged
        If AllEvntEnb Then
            If ChckBx_Cnfg_MdExrEnb.Checked Then
                ExrcsPageGrpBxEnable(True)
            Else
                ExrcsPageGrpBxEnable(False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picks a resource image by DeviceType: D700a for 1, D500a for 2, and Nothing for any other
    ''' value.
    ''' </summary>
    Private Sub LoadBckgrndPic()
        Dim ImgLcl As Image = Nothing
        If DeviceType = 1 Then
            ImgLcl = My.Resources.D700a
        ElseIf DeviceType = 2 Then
            ImgLcl = My.Resources.D500a
        End If
    End Sub

    ''' <summary>
    ''' ChckFlg is True only for DeviceType 1. Any exception in this block is swallowed.
    ''' </summary>
    Private Sub SetPageForDevice()
        Try
            Dim ChckFlg As Boolean
            Select Case DeviceType
                Case 1
                    ChckFlg = True
                Case 2
                    ChckFlg = False
                Case Else
                    ChckFlg = False
            End Select
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' When sts is False, the bar is hidden and reset. When it is True, the maximum is set to the
    ''' expected number of transfer steps for the current ConnectType. For RS232 and RS485 that is
    ''' BlckCnt * Cfc. A ConnectType outside 0 to 2 leaves the maximum at 0.
    ''' </summary>
    Public Sub SetPrgrssBrVal(ByVal sts As Boolean, Optional ByVal RegCnt As Integer = 64, Optional ByVal BlckCnt As Integer = 32, Optional ByVal Cfc As Integer = 1, Optional ByVal RdWr As Integer = 0)
        Dim PrgrssBrMaxSize As Integer
        Dim TtlAdrCnt As Integer
        If sts Then
            Select Case ConnectType
                Case 0 'RS232
                    PrgrssBrMaxSize = (BlckCnt * Cfc)
                Case 1 'RS485
                    PrgrssBrMaxSize = (BlckCnt * Cfc)
                Case 2 'USB
                    ' For USB, the steps are the packets needed for all registers. With the
                    ' defaults of 64 registers and 32 blocks, TtlAdrCnt = 2048.
                    TtlAdrCnt = RegCnt * BlckCnt
                    If RdWr = 0 Then
                        UsbMaxDataSize = 28 ' USB in writing data
                    Else
                        UsbMaxDataSize = 26 ' USB modul Reading number of Data
                    End If
                    ' When the total fits in one packet, PrgrssBrMaxSize stays 0. Otherwise it is
                    ' a ceiling division. When writing, 2048 \ 28 = 73 with 4 left over, so the
                    ' result is 74 * Cfc. When reading, 2048 \ 26 = 78 with 20 left over, so it is
                    ' 79 * Cfc.
                    If TtlAdrCnt > UsbMaxDataSize Then
                        PrgrssBrMaxSize = (CByte(TtlAdrCnt \ UsbMaxDataSize) * Cfc)
                        If (TtlAdrCnt Mod UsbMaxDataSize) > 0 Then
                            PrgrssBrMaxSize = (CByte((TtlAdrCnt \ UsbMaxDataSize) + 1) * Cfc)
                        End If
                    End If
            End Select
            ' The counter and the bar value restart at 0 before the bar is shown, so any progress
            ' from an earlier transfer does not carry over.
            PrgrsBarCnt = 0
            TlStrpPrgrssBr.Maximum = PrgrssBrMaxSize
            TlStrpPrgrssBr.Value = 0
            TlStrpPrgrssBr.Visible = True
        Else
            TlStrpPrgrssBr.Visible = False
            TlStrpPrgrssBr.Value = 0
        End If
    End Sub

    ''' <summary>
    ''' Builds a warning from five localized lines and sends the boot command only if the user
    ''' presses OK. Pressing Cancel does nothing.
    ''' </summary>
    Private Sub SetDeviceBootMode()
        Dim StMsg As String = ""
        StMsg = languageDict("Msg1") + vbNewLine
        StMsg = StMsg + languageDict("Msg2") + vbNewLine
        StMsg = StMsg + languageDict("Msg3") + vbNewLine
        StMsg = StMsg + languageDict("Msg4") + vbNewLine
        StMsg = StMsg + languageDict("Msg5") + vbNewLine
        If MessageBox.Show(StMsg, languageDict("Warning") + "!", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.OK Then
            SendBootCommand()
            ' UsbBufWrSucces is read after SendBootCommand returns to decide which status text to
            ' show. Monitoring is switched off only when the write succeeded.
            If UsbBufWrSucces Then
                TlStrpLbl1_DataSts.Text = languageDict("SentBootCmd")
                ScanModeActive = False  'Monitoring mode not active (boot mode enable)
            Else
                TlStrpLbl1_DataSts.Text = languageDict("NotSentBootCmd")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Works like SetDeviceBootMode but with a fixed English message, and pressing Cancel closes
    ''' the form instead of returning to it.
    ''' </summary>
    Private Sub SetDeviceBootModeForFakeDevices()
        Dim StMsg As String = ""
        StMsg = "If you want to use application, you have to update firmware of connected device ..."
        If MessageBox.Show(StMsg, languageDict("Warning") + "!", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.OK Then
            SendBootCommand()
            If UsbBufWrSucces Then
                TlStrpLbl1_DataSts.Text = languageDict("SentBootCmd")
                ScanModeActive = False  'Monitoring mode not active (boot mode enable)
            Else
                TlStrpLbl1_DataSts.Text = languageDict("NotSentBootCmd")
            End If
        Else
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Sends nothing itself. It only sets the shared request fields (type, pending flag and fast
    ''' response flag), and only while AllEvntEnb is set.
    ''' </summary>
    Private Sub BtMdTlStrpMnItm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtMdTlStrpMnItm.Click
        If AllEvntEnb Then
            RequestType = &HA
            RequestPending = True
            FastRqstRspns = True
        End If
    End Sub

    Private Sub CmbBx_Cnfg_MdmSlct_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBx_Cnfg_MdmSlct.SelectedIndexChanged
        If AllEvntEnb Then
            ' Selecting index 1 forces the baud selection to index 5 and locks it. Any other
            ' selection unlocks the baud box but keeps its current value.
            If CmbBx_Cnfg_MdmSlct.SelectedIndex = 1 Then
                'ImmidiateTx
                CmbBx_Cnfg_MdmBaud.SelectedIndex = 5
                CmbBx_Cnfg_MdmBaud.Select()
                CmbBx_Cnfg_MdmBaud.Enabled = False
            Else
                CmbBx_Cnfg_MdmBaud.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' The seven general reset buttons simply follow sts. The three engine service buttons are
    ''' enabled only when sts is True and the matching CntrsEngSrvVisual entry is True. When sts is
    ''' False, all of them are disabled.
    ''' </summary>
    Public Sub SetClrCntrsRstBtn(ByVal sts As Boolean)
        Btn_Rst_GenRun.Enabled = sts
        Btn_Rst_GenCrnk.Enabled = sts
        Btn_Rst_AllCntrs.Enabled = sts
        Btn_Rst_GenkW.Enabled = sts
        Btn_Rst_GenkVArI.Enabled = sts
        Btn_Rst_GenkVArC.Enabled = sts
        btn_EngineRunHours_write.Enabled = sts

        If sts = True Then 'set button enable to its own visability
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

        Else 'set all buttons Disabled
            Btn_Rst_EngSrv1.Enabled = False
            Btn_Rst_EngSrv2.Enabled = False
            Btn_Rst_EngHrs3.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Maps a counter index to a confirmation text and a reset value, then calls ResetDevCounters
    ''' only after the user presses OK. Each single case passes one bit value. Case 13 passes 511,
    ''' which has all nine low bits set. An index not listed leaves the text Nothing and the value
    ''' 0, but the prompt is still shown. Exceptions are swallowed.
    ''' </summary>
    Private Sub CountersReset(ByVal CntrIx As Integer)
        Try
            Dim StrTitleMsg As String = Nothing
            Dim CntrRstVal As UInt16 = CUShort(0)
            Select Case CntrIx
                Case 1
                    StrTitleMsg = languageDict("Msg1CntrRst")
                    CntrRstVal = 1
                Case 2
                    StrTitleMsg = languageDict("Msg2CntrRst")
                    CntrRstVal = 2
                Case 4
                    StrTitleMsg = languageDict("Msg4CntrRst")
                    CntrRstVal = 64
                Case 5
                    StrTitleMsg = languageDict("Msg5CntrRst")
                    CntrRstVal = 128
                Case 6
                    StrTitleMsg = languageDict("Msg6CntrRst")
                    CntrRstVal = 256
                Case 7 'warm up hrs
                    StrTitleMsg = languageDict("Msg7CntrRst")
                    CntrRstVal = 8
                Case 9 'cool down hrs
                    StrTitleMsg = languageDict("Msg9CntrRst")
                    CntrRstVal = 16
                Case 11 'engine serv hrs
                    StrTitleMsg = languageDict("Msg11CntrRst")
                    CntrRstVal = 32
                Case 13 'ALL counters 
                    StrTitleMsg = languageDict("Msg13CntrRst")
                    CntrRstVal = 511
            End Select

            If MsgBox(StrTitleMsg, MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, languageDict("CounterReset") + "!") = MsgBoxResult.Ok Then
                ResetDevCounters(CntrRstVal)
            End If
        Catch ex As Exception
        End Try
    End Sub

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
    ''' Turns a combo box index into a label index by range. Indexes up to 51 stay the same,
    ''' negative ones included. 52 to 55 become 54 to 57. 56 to 60 become 77 to 81, so 58 gives 79.
    ''' 61 to 65 become 91 to 95. Anything larger gives -1. If SdwIx is outside the array, the
    ''' exception is swallowed and nothing is stored.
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
        End Try
    End Sub

    ''' <summary>
    ''' Unpacks the LED states into DevLedSts. Each of the four DevLedBytSts entries holds eight
    ''' 2-bit states, so each LED state is a number from 0 to 3.
    ''' </summary>
    Private Sub SetLedStatus()
        Try
            Dim LpCntr1, LpCntr2 As Integer
            For LpCntr1 = 0 To 3
                For LpCntr2 = 0 To 7
                    ' Entry i, field j goes to index i * 8 + j, with the field taken from bits 2j
                    ' and 2j+1. For example, an entry of 6 gives field 0 = 6 And 3 = 2 and field 1
                    ' = (6 >> 2) And 3 = 1. Shifts go up to 14, so each entry is read as a 16-bit
                    ' value.
                    DevLedSts((LpCntr1 * 8) + LpCntr2) = (DevLedBytSts(LpCntr1) >> (2 * LpCntr2)) And 3
                Next
            Next
            ' Runs only after all 32 states are unpacked, with the D700 mapping for device type 1
            ' and the D500 mapping for all others. An exception inside the loop skips this refresh
            ' and is swallowed without a message.
            If DeviceType = 1 Then
                RefreshD700KBLeds()
            Else
                RefreshD500KBLeds()
            End If

        Catch ex As Exception

        End Try
    End Sub

End Class
End Namespace
