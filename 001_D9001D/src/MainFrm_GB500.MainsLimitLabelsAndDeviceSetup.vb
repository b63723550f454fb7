' Turns the configuration page's percentage inputs into displayed limit values, switches groups of
' controls on and off, and handles device-level actions. Voltage and frequency limit labels are
' computed from nominal value arrays returned by NomValSet, with one set of labels for each of the
' three arrays it returns. The exercise schedule, user page and counter reset controls are enabled
' or disabled as a group, some only when another control's state allows it. The boot command and
' counter resets are sent only after the user confirms an OK/Cancel dialog. LED state from the
' device is unpacked into DevLedSts, which RefreshD500KBLeds then maps to panel button images.
Imports System.Threading
Imports System.Runtime.InteropServices

Namespace D9001D
Partial Public Class MainFrm_GB500
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Recomputes voltage limit labels for one row: 0 is the low limit, 1 the high limit, 2 the
    ''' drop level, and 255 recomputes all three in that order. Any other RowIx changes no label.
    ''' </summary>
    Private Sub MainsVoltLimLblSet(ByVal RowIx As Integer)
        Dim NomMainsLNVal() As Decimal
        Dim NomMainsLLVal() As Decimal
        Dim NomMainsLLLNVal() As Decimal
        Dim TempValLN As Decimal
        Dim TempValLL As Decimal
        Dim GnTrnsLNVal As Decimal
        Dim GnTrnsLL1Val As Decimal
        Dim GnTrnsLL2Val As Decimal

        ' Each of the three NomValSet arrays feeds its own label column: results from set 0 go to
        ' labels with no digit suffix, set 1 to suffix 1, and set 2 to suffix 2. Element 0 of each
        ' array is the voltage base.
        NomMainsLNVal = NomValSet(0)
        NomMainsLLVal = NomValSet(1)
        NomMainsLLLNVal = NomValSet(2)

        ' The nominal voltage is scaled by the NumUpDwn_Cnfg_GnVltTrns factor before any
        ' percentage is applied, so every label below reflects that factor.
        GnTrnsLNVal = NomMainsLNVal(0) * NumUpDwn_Cnfg_GnVltTrns.Value
        GnTrnsLL1Val = NomMainsLLVal(0) * NumUpDwn_Cnfg_GnVltTrns.Value
        GnTrnsLL2Val = NomMainsLLLNVal(0) * NumUpDwn_Cnfg_GnVltTrns.Value

        Select Case RowIx
            Case 0
                ' A limit is base plus base times percent over 100. For example, base 230 and a
                ' limit of -15 give 230 + (230 * -15) / 100 = 195.5, and 230 * 1 with +10 gives
                ' 253.0.
                TempValLN = GnTrnsLNVal + ((GnTrnsLNVal * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                ' The LL label is always derived from the LN result through CoefPhNTPhPh, so it
                ' moves whenever the LN value or that coefficient changes.
                TempValLL = TempValLN * CoefPhNTPhPh
                ' The "0.0" format rounds to one decimal place and uses the current culture's
                ' decimal separator.
                Lbl_Cnfg_MnLVltLim_ValLN.Text = String.Format("{0:0.0}", TempValLN)
                Lbl_Cnfg_MnLVltLim_ValLL.Text = String.Format("{0:0.0}", TempValLL)
                TempValLN = GnTrnsLL1Val + ((GnTrnsLL1Val * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                TempValLL = TempValLN * CoefPhNTPhPh
                Lbl_Cnfg_MnLVltLim1_ValLN.Text = String.Format("{0:0.0}", TempValLN)
                Lbl_Cnfg_MnLVltLim1_ValLL.Text = String.Format("{0:0.0}", TempValLL)
                TempValLN = GnTrnsLL2Val + ((GnTrnsLL2Val * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                TempValLL = TempValLN * CoefPhNTPhPh
                Lbl_Cnfg_MnLVltLim2_ValLN.Text = String.Format("{0:0.0}", TempValLN)
                Lbl_Cnfg_MnLVltLim2_ValLL.Text = String.Format("{0:0.0}", TempValLL)

            Case 1
                TempValLN = GnTrnsLNVal + ((GnTrnsLNVal * NumUpDwn_Cnfg_MnHVltLim.Value) / 100)
                TempValLL = TempValLN * CoefPhNTPhPh
                Lbl_Cnfg_MnHVltLim_ValLN.Text = String.Format("{0:0.0}", TempValLN)
                Lbl_Cnfg_MnHVltLim_ValLL.Text = String.Format("{0:0.0}", TempValLL)
                TempValLN = GnTrnsLL1Val + ((GnTrnsLL1Val * NumUpDwn_Cnfg_MnHVltLim.Value) / 100)
                TempValLL = TempValLN * CoefPhNTPhPh
                Lbl_Cnfg_MnHVltLim1_ValLN.Text = String.Format("{0:0.0}", TempValLN)
                Lbl_Cnfg_MnHVltLim1_ValLL.Text = String.Format("{0:0.0}", TempValLL)
                TempValLN = GnTrnsLL2Val + ((GnTrnsLL2Val * NumUpDwn_Cnfg_MnHVltLim.Value) / 100)
                TempValLL = TempValLN * CoefPhNTPhPh
                Lbl_Cnfg_MnHVltLim2_ValLN.Text = String.Format("{0:0.0}", TempValLN)
                Lbl_Cnfg_MnHVltLim2_ValLL.Text = String.Format("{0:0.0}", TempValLL)

            Case 2
                ' The drop level is taken from the low limit, not from the nominal value. With the
                ' low limit at 195.5 and a drop of 5, the result is 195.5 - 195.5 * 5 / 100 =
                ' 185.725, shown as 185.7.
                TempValLN = GnTrnsLNVal + ((GnTrnsLNVal * NumUpDwn_Cnfg_MnLVltLim.Value) / 100) - ((GnTrnsLNVal + ((GnTrnsLNVal * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)) * NumUpDwn_Cnfg_MnVltDrp.Value) / 100
                TempValLL = TempValLN * CoefPhNTPhPh
                Lbl_Cnfg_MnVltDrp_ValLN.Text = String.Format("{0:0.0}", TempValLN)
                Lbl_Cnfg_MnVltDrp_ValLL.Text = String.Format("{0:0.0}", TempValLL)
                TempValLN = GnTrnsLL1Val + ((GnTrnsLL1Val * NumUpDwn_Cnfg_MnLVltLim.Value) / 100) - ((GnTrnsLL1Val + ((GnTrnsLL1Val * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)) * NumUpDwn_Cnfg_MnVltDrp.Value) / 100
                TempValLL = TempValLN * CoefPhNTPhPh
                Lbl_Cnfg_MnVltDrp1_ValLN.Text = String.Format("{0:0.0}", TempValLN)
                Lbl_Cnfg_MnVltDrp1_ValLL.Text = String.Format("{0:0.0}", TempValLL)
                TempValLN = GnTrnsLL2Val + ((GnTrnsLL2Val * NumUpDwn_Cnfg_MnLVltLim.Value) / 100) - ((GnTrnsLL2Val + ((GnTrnsLL2Val * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)) * NumUpDwn_Cnfg_MnVltDrp.Value) / 100
                TempValLL = TempValLN * CoefPhNTPhPh
                Lbl_Cnfg_MnVltDrp2_ValLN.Text = String.Format("{0:0.0}", TempValLN)
                Lbl_Cnfg_MnVltDrp2_ValLL.Text = String.Format("{0:0.0}", TempValLL)

            ' Repeats the row 0, row 1 and row 2 calculations in sequence, so every voltage limit
            ' label is refreshed in a single call.
            Case 255
                TempValLN = GnTrnsLNVal + ((GnTrnsLNVal * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                TempValLL = TempValLN * CoefPhNTPhPh
                Lbl_Cnfg_MnLVltLim_ValLN.Text = String.Format("{0:0.0}", TempValLN)
                Lbl_Cnfg_MnLVltLim_ValLL.Text = String.Format("{0:0.0}", TempValLL)
                TempValLN = GnTrnsLL1Val + ((GnTrnsLL1Val * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                TempValLL = TempValLN * CoefPhNTPhPh
                Lbl_Cnfg_MnLVltLim1_ValLN.Text = String.Format("{0:0.0}", TempValLN)
                Lbl_Cnfg_MnLVltLim1_ValLL.Text = String.Format("{0:0.0}", TempValLL)
                TempValLN = GnTrnsLL2Val + ((GnTrnsLL2Val * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                TempValLL = TempValLN * CoefPhNTPhPh
                Lbl_Cnfg_MnLVltLim2_ValLN.Text = String.Format("{0:0.0}", TempValLN)
                Lbl_Cnfg_MnLVltLim2_ValLL.Text = String.Format("{0:0.0}", TempValLL)

                TempValLN = GnTrnsLNVal + ((GnTrnsLNVal * NumUpDwn_Cnfg_MnHVltLim.Value) / 100)
                TempValLL = TempValLN * CoefPhNTPhPh
                Lbl_Cnfg_MnHVltLim_ValLN.Text = String.Format("{0:0.0}", TempValLN)
                Lbl_Cnfg_MnHVltLim_ValLL.Text = String.Format("{0:0.0}", TempValLL)
                TempValLN = GnTrnsLL1Val + ((GnTrnsLL1Val * NumUpDwn_Cnfg_MnHVltLim.Value) / 100)
                TempValLL = TempValLN * CoefPhNTPhPh
                Lbl_Cnfg_MnHVltLim1_ValLN.Text = String.Format("{0:0.0}", TempValLN)
                Lbl_Cnfg_MnHVltLim1_ValLL.Text = String.Format("{0:0.0}", TempValLL)
                TempValLN = GnTrnsLL2Val + ((GnTrnsLL2Val * NumUpDwn_Cnfg_MnHVltLim.Value) / 100)
                TempValLL = TempValLN * CoefPhNTPhPh
                Lbl_Cnfg_MnHVltLim2_ValLN.Text = String.Format("{0:0.0}", TempValLN)
                Lbl_Cnfg_MnHVltLim2_ValLL.Text = String.Format("{0:0.0}", TempValLL)

                TempValLN = GnTrnsLNVal + ((GnTrnsLNVal * NumUpDwn_Cnfg_MnLVltLim.Value) / 100) - ((GnTrnsLNVal + ((GnTrnsLNVal * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)) * NumUpDwn_Cnfg_MnVltDrp.Value) / 100
                TempValLL = TempValLN * CoefPhNTPhPh
                Lbl_Cnfg_MnVltDrp_ValLN.Text = String.Format("{0:0.0}", TempValLN)
                Lbl_Cnfg_MnVltDrp_ValLL.Text = String.Format("{0:0.0}", TempValLL)
                TempValLN = GnTrnsLL1Val + ((GnTrnsLL1Val * NumUpDwn_Cnfg_MnLVltLim.Value) / 100) - ((GnTrnsLL1Val + ((GnTrnsLL1Val * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)) * NumUpDwn_Cnfg_MnVltDrp.Value) / 100
                TempValLL = TempValLN * CoefPhNTPhPh
                Lbl_Cnfg_MnVltDrp1_ValLN.Text = String.Format("{0:0.0}", TempValLN)
                Lbl_Cnfg_MnVltDrp1_ValLL.Text = String.Format("{0:0.0}", TempValLL)
                TempValLN = GnTrnsLL2Val + ((GnTrnsLL2Val * NumUpDwn_Cnfg_MnLVltLim.Value) / 100) - ((GnTrnsLL2Val + ((GnTrnsLL2Val * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)) * NumUpDwn_Cnfg_MnVltDrp.Value) / 100
                TempValLL = TempValLN * CoefPhNTPhPh
                Lbl_Cnfg_MnVltDrp2_ValLN.Text = String.Format("{0:0.0}", TempValLN)
                Lbl_Cnfg_MnVltDrp2_ValLL.Text = String.Format("{0:0.0}", TempValLL)

        End Select

    End Sub

    ''' <summary>
    ''' Recomputes frequency limit labels: RowIx 0 is the low limit, 1 the high limit, and 255 both.
    ''' Other values change nothing. The formula matches the voltage one, but without the scaling
    ''' factor or an LL variant.
    ''' </summary>
    Private Sub MainsFrqLimLblSet(ByVal RowIx As Integer)
        Dim NomMainsFrqVal() As Decimal
        Dim NomMainsFrqValLL() As Decimal
        Dim NomMainsFrqValLLLN() As Decimal
        Dim NomMainsFrqVal1 As Decimal
        Dim NomMainsFrqVal2 As Decimal
        Dim NomMainsFrqVal3 As Decimal
        Dim TempVal As Decimal

        NomMainsFrqVal = NomValSet(0)
        NomMainsFrqValLL = NomValSet(1)
        NomMainsFrqValLLLN = NomValSet(2)
        ' Frequency is element 1 of each NomValSet array, while voltage is element 0.
        NomMainsFrqVal1 = NomMainsFrqVal(1)
        NomMainsFrqVal2 = NomMainsFrqValLL(1)
        NomMainsFrqVal3 = NomMainsFrqValLLLN(1)

        Select Case RowIx
            Case 0
                ' For example, nominal 50 with a low limit of -10 gives 50 + (50 * -10) / 100 =
                ' 45.0.
                TempVal = NomMainsFrqVal1 + ((NomMainsFrqVal1 * NumUpDwn_Cnfg_FrqLLim.Value) / 100)
                Lbl_Cnfg_FrqLLim_Val.Text = String.Format("{0:0.0}", TempVal)
                TempVal = NomMainsFrqVal2 + ((NomMainsFrqVal2 * NumUpDwn_Cnfg_FrqLLim.Value) / 100)
                Lbl_Cnfg_FrqLLim_Val1.Text = String.Format("{0:0.0}", TempVal)
                TempVal = NomMainsFrqVal3 + ((NomMainsFrqVal3 * NumUpDwn_Cnfg_FrqLLim.Value) / 100)
                Lbl_Cnfg_FrqLLim_Val2.Text = String.Format("{0:0.0}", TempVal)

            Case 1
                TempVal = NomMainsFrqVal1 + ((NomMainsFrqVal1 * NumUpDwn_Cnfg_FrqHLim.Value) / 100)
                Lbl_Cnfg_FrqHLim_Val.Text = String.Format("{0:0.0}", TempVal)
                TempVal = NomMainsFrqVal2 + ((NomMainsFrqVal2 * NumUpDwn_Cnfg_FrqHLim.Value) / 100)
                Lbl_Cnfg_FrqHLim_Val1.Text = String.Format("{0:0.0}", TempVal)
                TempVal = NomMainsFrqVal3 + ((NomMainsFrqVal3 * NumUpDwn_Cnfg_FrqHLim.Value) / 100)
                Lbl_Cnfg_FrqHLim_Val2.Text = String.Format("{0:0.0}", TempVal)

            Case 255
                TempVal = NomMainsFrqVal1 + ((NomMainsFrqVal1 * NumUpDwn_Cnfg_FrqLLim.Value) / 100)
                Lbl_Cnfg_FrqLLim_Val.Text = String.Format("{0:0.0}", TempVal)
                TempVal = NomMainsFrqVal2 + ((NomMainsFrqVal2 * NumUpDwn_Cnfg_FrqLLim.Value) / 100)
                Lbl_Cnfg_FrqLLim_Val1.Text = String.Format("{0:0.0}", TempVal)
                TempVal = NomMainsFrqVal3 + ((NomMainsFrqVal3 * NumUpDwn_Cnfg_FrqLLim.Value) / 100)
                Lbl_Cnfg_FrqLLim_Val2.Text = String.Format("{0:0.0}", TempVal)

                TempVal = NomMainsFrqVal1 + ((NomMainsFrqVal1 * NumUpDwn_Cnfg_FrqHLim.Value) / 100)
                Lbl_Cnfg_FrqHLim_Val.Text = String.Format("{0:0.0}", TempVal)
                TempVal = NomMainsFrqVal2 + ((NomMainsFrqVal2 * NumUpDwn_Cnfg_FrqHLim.Value) / 100)
                Lbl_Cnfg_FrqHLim_Val1.Text = String.Format("{0:0.0}", TempVal)
                TempVal = NomMainsFrqVal3 + ((NomMainsFrqVal3 * NumUpDwn_Cnfg_FrqHLim.Value) / 100)
                Lbl_Cnfg_FrqHLim_Val2.Text = String.Format("{0:0.0}", TempVal)

        End Select
    End Sub

    ''' <summary>
    ''' Sets the Enabled state of all seven week-selection combo boxes of the exercise schedule to
    ''' the same value.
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
    ''' Enables or disables the exercise schedule controls. The day, start time and duration
    ''' controls always follow Enbl, but the week combos are gated by the period selection.
    ''' </summary>
    Private Sub ExrcsPageGrpBxEnable(ByVal Enbl As Boolean)
        ChckBx_Cnfg_MdExrOnLd.Enabled = Enbl
        CmbBx_Cnfg_MdExrPrd.Enabled = Enbl

        ' Disabling always turns the week combos off. Enabling turns them on only when the period
        ' combo's SelectedIndex is above 0. With index 0 or -1, they keep whatever Enabled state
        ' they already had.
        If (Enbl And CmbBx_Cnfg_MdExrPrd.SelectedIndex > 0) Or Enbl = False Then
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
    ''' Toggles the exercise controls when the enable box changes. Nothing happens while AllEvntEnb
    ''' is false, so changing Checked from code during that time does not reach the controls.
    ''' </summary>
    Private Sub ChckBx_Cnfg_MdExrEnb_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChckBx_Cnfg_MdExrEnb.CheckedChanged
        If AllEvntEnb Then
            If (ChckBx_Cnfg_MdExrEnb.Checked) Then
                ExrcsPageGrpBxEnable(True)
            Else
                ExrcsPageGrpBxEnable(False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Chooses a resource image by DeviceType: 1 gives D700a, 2 gives D500a, and any other value
    ''' leaves Img as Nothing.
    ''' </summary>
    Private Sub LoadBckgrndPic()
        Dim Img As Image = Nothing

        If DeviceType = 1 Then
            Img = My.Resources.D700a
        ElseIf DeviceType = 2 Then
            Img = My.Resources.D500a
        End If

    End Sub

    ''' <summary>
    ''' Derives ScrollSts from DeviceType: true for 1, false for 2 and for every other value.
    ''' Exceptions are only reported when MainLogExcpCnfg is set.
    ''' </summary>
    Private Sub SetPageForDevice()
        Dim ScrollSts As Boolean
        Try
            Select Case DeviceType
                Case 1
                    ScrollSts = True

                Case 2
                    ScrollSts = False

                Case Else
                    ScrollSts = False

            End Select
        Catch ex As Exception
            If MainLogExcpCnfg Then
                MsgBox(" SetPageForDevice()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Prepares the status strip progress bar when sts is true, or hides it when false. The maximum
    ''' depends on ConnectType: BlckCnt * Cfc for 0 and 1, a packet count for 2, and 0 for any other
    ''' type.
    ''' </summary>
    Public Sub SetPrgrssBrVal(ByVal sts As Boolean, Optional ByVal RegCnt As Integer = 64, Optional ByVal BlckCnt As Integer = 32, Optional ByVal Cfc As Integer = 1, Optional ByVal RdWr As Integer = 0)
        Dim TempVal As Integer
        Dim TempVal1 As Integer
        If sts Then
            Select Case ConnectType
                Case 0
                    TempVal = BlckCnt * Cfc
                Case 1
                    TempVal = BlckCnt * Cfc
                ' For ConnectType 2, the total is RegCnt * BlckCnt. This value is divided by a
                ' per-packet size stored in the shared UsbMaxDataSize: 28 when RdWr is 0 and 26
                ' otherwise.
                Case 2
                    TempVal1 = RegCnt * BlckCnt
                    If RdWr = 0 Then
                        UsbMaxDataSize = 28
                    Else
                        UsbMaxDataSize = 26
                    End If
                    ' When the total is at most one packet (for example 4 * 5 = 20 on a read),
                    ' TempVal stays 0 and the bar's maximum becomes 0.
                    If TempVal1 > UsbMaxDataSize Then
                        ' CByte throws OverflowException when the packet count exceeds 255. The
                        ' catch-free method then passes that exception to its caller.
                        TempVal = (CByte(TempVal1 \ UsbMaxDataSize) * Cfc)
                        ' When the total does not divide evenly, one more packet is counted and the
                        ' maximum becomes (quotient + 1) * Cfc. With the defaults, 64 * 32 = 2048
                        ' and 2048 \ 28 = 73 remainder 4, so the maximum is 74.
                        If (TempVal1 Mod UsbMaxDataSize) > 0 Then
                            TempVal = (CByte((TempVal1 \ UsbMaxDataSize) + 1) * Cfc)
                        End If
                    End If
            End Select

            ' PrgrsBarCnt is reset together with the bar so counting starts from zero against the
            ' new maximum.
            PrgrsBarCnt = 0
            TlStrpPrgrssBr.Maximum = TempVal
            TlStrpPrgrssBr.Value = 0
            TlStrpPrgrssBr.Visible = True
        Else
            ' Hiding also sets Value back to 0, so a later show starts empty even if sts is never
            ' true in between.
            TlStrpPrgrssBr.Visible = False
            TlStrpPrgrssBr.Value = 0
        End If

    End Sub

    ''' <summary>
    ''' Shows a five-line warning assembled from languageDict, with each line ending in a new line.
    ''' The boot command is sent only when the user chooses OK; Cancel sends nothing.
    ''' </summary>
    Private Sub SetDeviceBootMode()
        Dim BootMsg As String = ""
        BootMsg = languageDict("Msg1") & vbNewLine
        BootMsg = BootMsg & languageDict("Msg2") & vbNewLine
        BootMsg = BootMsg & languageDict("Msg3") & vbNewLine
        BootMsg = BootMsg & languageDict("Msg4") & vbNewLine
        BootMsg = BootMsg & languageDict("Msg5") & vbNewLine
        If MessageBox.Show(BootMsg, languageDict("Warning") & "!", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.OK Then
            SendBootCommand()
            ' The outcome is read from UsbBufWrSucces after SendBootCommand returns.
            ' ScanModeActive is cleared only on success, and a failure leaves it as it was.
            If UsbBufWrSucces = True Then
                TlStrpLbl1_DataSts.Text = languageDict("SentBootCmd")
                ScanModeActive = False
            Else
                TlStrpLbl1_DataSts.Text = languageDict("NotSentBootCmd")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Only records a request in the shared fields RequestType, RequestPending and FastRqstRspns;
    ''' nothing is sent from this handler. The type is set before the pending flag, so it is already
    ''' in place when the flag is seen.
    ''' </summary>
    Private Sub BtMdTlStrpMnItm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtMdTlStrpMnItm.Click
        If AllEvntEnb Then
            RequestType = 10
            RequestPending = True
            FastRqstRspns = True
        End If

    End Sub

    ''' <summary>
    ''' Choosing modem index 1 forces the baud combo to index 5 and locks it. Any other choice
    ''' unlocks it but keeps the current baud selection.
    ''' </summary>
    Private Sub CmbBx_Cnfg_MdmSlct_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Cnfg_MdmSlct.SelectedIndexChanged
        If AllEvntEnb Then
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
    ''' Enables or disables the counter reset buttons and the run-hours write button together.
    ''' </summary>
    Public Sub SetClrCntrsRstBtn(ByVal sts As Boolean)
        Btn_Rst_GenRun.Enabled = sts
        Btn_Rst_GenCrnk.Enabled = sts
        Btn_Rst_AllCntrs.Enabled = sts
        Btn_Rst_GenkW.Enabled = sts
        Btn_Rst_GenkVArI.Enabled = sts
        Btn_Rst_GenkVArC.Enabled = sts

        btn_EngineRunHours_write.Enabled = sts
        ' When enabling, each of the three service buttons also needs its own CntrsEngSrvVisual
        ' entry (0, 1 or 2) to be true. Disabling turns all three off regardless of those entries.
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
    ''' Maps a counter index to a localized confirmation text and a reset bitmask, asks OK/Cancel,
    ''' and calls ResetDevCounters only on OK.
    ''' </summary>
    Private Sub CountersReset(ByVal CntrIx As Integer)
        Dim MsgData As String
        Dim RstVal As UInt16
        Try
            ' For an index not listed below (for example 3, 8 or 10), MsgData stays Nothing and
            ' RstVal stays 0. The dialog is still shown, and OK passes 0.
            MsgData = Nothing
            RstVal = 0
            Select Case CntrIx
                Case 1 'General Run Timer
                    MsgData = languageDict("Msg1CntrRst")
                    RstVal = &H1
                Case 2 'General Crank Timer
                    MsgData = languageDict("Msg2CntrRst")
                    RstVal = &H2
                Case 4 'All Counters
                    MsgData = languageDict("Msg4CntrRst")
                    RstVal = &H40
                Case 5 'Engine Service R1
                    MsgData = languageDict("Msg5CntrRst")
                    RstVal = &H80
                Case 6 'Engine Service R2
                    MsgData = languageDict("Msg6CntrRst")
                    RstVal = &H100
                Case 7 'Clear Genration kW(h)
                    MsgData = languageDict("Msg7CntrRst")
                    RstVal = &H8
                Case 9 'Clear Gen kVARh(i)
                    MsgData = languageDict("Msg9CntrRst")
                    RstVal = &H10
                Case 11 'Clear Gen kVARh(c)
                    MsgData = languageDict("Msg11CntrRst")
                    RstVal = &H20
                Case 13 ' Clear All Pwr Cytrs
                    MsgData = languageDict("Msg13CntrRst")
                    ' 0x1FF sets bits 0 to 8. This covers every single-bit mask above, plus 0x4,
                    ' which no other case uses.
                    RstVal = &H1FF
            End Select

            If MsgBox(MsgData, CType(MsgBoxStyle.OkCancel + MsgBoxStyle.Exclamation, MsgBoxStyle), languageDict("CounterReset") & "!") = MsgBoxResult.Ok Then
                ResetDevCounters(RstVal)
            End If
        Catch ex As Exception
            If MainLogExcpCnfg Then
                MsgBox("CountersReset() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Sets the Enabled state of all twelve user page parameter combo boxes to sts.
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
    ''' Converts a combo box index into a label index stored in UsrPgSdwLblIx(SdwIx). The ranges are
    ''' shifted so that runs of label indexes are skipped.
    ''' </summary>
    Public Sub SetUsrPgSdwLblIx(ByVal SdwIx As Integer, ByVal CmbBxIx As Integer)
        Try
            ' Indexes up to 51 are kept unchanged, including negative ones such as -1 for no
            ' selection.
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
            If MainLogExcpCnfg Then
                MsgBox("SetUsrPgSdwLblIx() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Unpacks four DevLedBytSts elements into 32 two-bit LED states in DevLedSts, then refreshes
    ''' the panel buttons.
    ''' </summary>
    Private Sub SetLedStatus()
        Dim CntIx As Integer
        Dim CntIx1 As Integer

        Try
            For CntIx = 0 To 3
                For CntIx1 = 0 To 7
                    ' Entry i is (DevLedBytSts(i \ 8) >> 2 * (i Mod 8)) And 3, which always lies
                    ' in 0..3. For example, entry 9 comes from element 1 shifted right by 2.
                    DevLedSts(CntIx * 8 + CntIx1) = (DevLedBytSts(CntIx) >> (2 * CntIx1)) And 3
                Next
            Next
            ' If anything above throws, this refresh is skipped without a message and the buttons
            ' keep their previous images.
            RefreshD500KBLeds()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Sets panel button images from DevLedSts entries 7 to 12 and 14: state 0 selects image 0, and
    ''' any nonzero state selects image 2.
    ''' </summary>
    Private Sub RefreshD500KBLeds()
        If DevLedSts(8) = 0 Then
            Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(0)
        Else : Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(2)
        End If

        If DevLedSts(9) = 0 Then
            Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(0)
        Else : Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(2)
        End If

        If DevLedSts(10) = 0 Then
            Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(0)
        Else : Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(2)
        End If

        If DevLedSts(11) = 0 Then
            Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(0)
        Else : Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(2)
        End If

        ' Entry 14 takes precedence for the MC button: when it is nonzero, image 4 is shown
        ' whatever entry 12 holds.
        If (DevLedSts(14)) <> 0 Then
            Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(4)
        ElseIf (DevLedSts(12)) = 0 Then
            Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(0)
        Else : Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(2)
        End If

        If DevLedSts(7) = 0 Then
            Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(0)
        Else : Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(2)
        End If

        ' SetCntctrD500 runs after all button images are set, on every refresh.
        SetCntctrD500()
    End Sub

End Class
End Namespace
