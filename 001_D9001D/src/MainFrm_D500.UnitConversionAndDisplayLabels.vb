' Loads stored device settings into the configuration controls and derives the display values
' shown beside them. ResetDevConStatus copies the network, Modbus and RS-485 fields of
' DevConStatus into their controls, and GetDeviceCnfgAllFrmFile runs every configuration group
' loader in one pass. The unit helpers share a type index (0 pressure, 1 temperature, 2 percent),
' so the label pair from SetUnitLblStr lines up with the text from CnvrtUnitToUnitStr. The limit
' and nominal labels are computed from control values read at call time, through NomValSet, so
' they show those values only as of the last call. MaxValFnc and MinValFnc scan sixteen rows of a
' send buffer to pick an upper and a lower bound, and MaxValFnc also reads SndMinValBuf.
Namespace D9001D
Partial Public Class MainFrm_D500
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Per send index minimum read by MaxValFnc. It must be allocated and hold the requested send
    ''' index before MaxValFnc runs; otherwise MaxValFnc lands in its Catch and returns 3. Only a
    ''' negative entry changes the result, by raising the floor to that entry plus 3.
    ''' </summary>
    Public SndMinValBuf() As Short ' Minimum Allowed Value For The Each Send Index
    '
    '
    Public Sub ResetDevConStatus()
        '
        Try
            '
            NumUpDwn_Cnfg_ModBusAdr.Value = CInt(DevConStatus.SlvAddrs)
            ' Setting NumericUpDown.Value outside the control's Minimum/Maximum throws, and the
            ' Catch below ends the whole method. Any control after the one that failed keeps its
            ' previous value, so the order of these assignments decides which fields still get
            ' loaded.
            NumUpDwn_Cnfg_ModBusTcpPort.Value = CDec(DevConStatus.MbTcpPort)
            ChckBx_Cnfg_EthrntEnb.Checked = DevConStatus.EthrntEnb
            ' Each address array is read by index 0 to 3, so it must hold at least four octets; a
            ' shorter array throws and stops the remaining assignments.
            NumUpDwn_Cnfg_NtwIpOct1.Value = CInt(DevConStatus.NetworkIp(0))
            NumUpDwn_Cnfg_NtwIpOct2.Value = CInt(DevConStatus.NetworkIp(1))
            NumUpDwn_Cnfg_NtwIpOct3.Value = CInt(DevConStatus.NetworkIp(2))
            NumUpDwn_Cnfg_NtwIpOct4.Value = CInt(DevConStatus.NetworkIp(3))
            NumUpDwn_Cnfg_GwyIpOct1.Value = CInt(DevConStatus.GateWayIp(0))
            NumUpDwn_Cnfg_GwyIpOct2.Value = CInt(DevConStatus.GateWayIp(1))
            NumUpDwn_Cnfg_GwyIpOct3.Value = CInt(DevConStatus.GateWayIp(2))
            NumUpDwn_Cnfg_GwyIpOct4.Value = CInt(DevConStatus.GateWayIp(3))
            '
            NumUpDwn_Cnfg_SubMskOct1.Value = CInt(DevConStatus.SubnetMask(0))
            NumUpDwn_Cnfg_SubMskOct2.Value = CInt(DevConStatus.SubnetMask(1))
            NumUpDwn_Cnfg_SubMskOct3.Value = CInt(DevConStatus.SubnetMask(2))
            NumUpDwn_Cnfg_SubMskOct4.Value = CInt(DevConStatus.SubnetMask(3))
            '
            NumUpDwn_Cnfg_UsrIp1Oct1.Value = CInt(DevConStatus.UserIPNumber1(0))
            NumUpDwn_Cnfg_UsrIp1Oct2.Value = CInt(DevConStatus.UserIPNumber1(1))
            NumUpDwn_Cnfg_UsrIp1Oct3.Value = CInt(DevConStatus.UserIPNumber1(2))
            NumUpDwn_Cnfg_UsrIp1Oct4.Value = CInt(DevConStatus.UserIPNumber1(3))
            NumUpDwn_Cnfg_UsrIp2Oct1.Value = CInt(DevConStatus.UserIPNumber2(0))
            NumUpDwn_Cnfg_UsrIp2Oct2.Value = CInt(DevConStatus.UserIPNumber2(1))
            NumUpDwn_Cnfg_UsrIp2Oct3.Value = CInt(DevConStatus.UserIPNumber2(2))
            NumUpDwn_Cnfg_UsrIp2Oct4.Value = CInt(DevConStatus.UserIPNumber2(3))
            NumUpDwn_Cnfg_UsrIp3Oct1.Value = CInt(DevConStatus.UserIPNumber3(0))
            NumUpDwn_Cnfg_UsrIp3Oct2.Value = CInt(DevConStatus.UserIPNumber3(1))
            NumUpDwn_Cnfg_UsrIp3Oct3.Value = CInt(DevConStatus.UserIPNumber3(2))
            NumUpDwn_Cnfg_UsrIp3Oct4.Value = CInt(DevConStatus.UserIPNumber3(3))
            ChckBx_Cnfg_Rs485Enb.Checked = DevConStatus.Rs485Enb
            ' SelectedIndex must be -1 or a valid item index of the baud combo box; any other
            ' value throws and is swallowed by the Catch.
            CmbBx_Cnfg_Rs485_Baud.SelectedIndex = DevConStatus.Rs485BaudIx
            '
        Catch ex As Exception
            '
        End Try
        '
    End Sub
    '
    Public Function GetDeviceCnfgAllFrmFile() As Integer
        '
        Dim Ret As Integer = 0
        '
        Ret += InitSetCnfgPrgPrm()
        ' Return values are summed, not checked one by one. Every loader runs even when an earlier
        ' one returns nonzero, and the caller sees only the total.
        Ret += InitSetCnfgElcPrm()
        Ret += InitSetCnfgEngPrm()
        Ret += InitSetCnfgExtrPrm()
        Ret += InitSetCnfgIOPrm()
        '
        Ret += InitSetCnfgSnd01Prm()
        Ret += InitSetCnfgSnd23Prm()
        Ret += InitSetCnfgSnd45Prm()
        Ret += InitSetCnfgSnd67Prm()
        '
        Ret += InitSetCnfgCommPrm()
        Ret += InitSetCnfgSynPrm()
        Ret += InitSetCnfgInStr1Prm()
        Ret += InitSetCnfgInStr2Prm()
        Ret += InitSetCnfgInStr3Prm()
        Ret += InitSetCnfgInStr4Prm()

        '
        Return Ret
        '
    End Function
    '
    Private Function CnvrtBarToPsi(ByVal Val As Double) As Double
        '
        Try
            '
            Dim ValBfr As Double
            '
            ValBfr = Val * 14.503795
            ' Example: 2 bar gives 2 × 14.503795 = 29.00759 psi.
            Return ValBfr
            '
        Catch ex As Exception
            '
            Return 0
            '
        End Try
        '
    End Function
    '
    Private Function CnvrtCntToFhr(ByVal Val As Double) As Double
        '
        Try
            '
            Dim ValBfr As Double
            '
            ValBfr = Val * (9 / 5) + 32
            ' VB's / is floating-point division, so 9 / 5 is 1.8 and not 1. Examples: 100 gives
            ' 212, and -40 gives -40.
            Return ValBfr
            '
        Catch ex As Exception
            '
            Return 0
            '
        End Try
        '
    End Function
    '
    Private Function CnvrtUnitToUnitStr(ByVal Val As Double, _
                                        ByVal TypIx As Integer) As String
        '
        Try
            '
            Dim ValBfr As String
            '
            ValBfr = ""
            '
            Select Case TypIx
                '
                Case 0
                    ' Type 0 treats the input as bar and shows psi with one decimal. For example,
                    ' 1 bar gives "14.5". The decimal separator follows the current culture.
                    ValBfr = String.Format("{0:0.0}", CnvrtBarToPsi(Val))
                Case 1
                    ' Type 1 treats the input as Celsius. For example, 20 gives "68.0".
                    ValBfr = String.Format("{0:0.0}", CnvrtCntToFhr(Val))
                Case 2
                    ' Type 2 (percent) has no converted form, so a placeholder is shown.
                    ValBfr = "---"
                Case Else
                    ' Any other index returns ValBfr as it was set before the Select.
                    Exit Select
                    '
            End Select
            '
            Return ValBfr
            '
        Catch ex As Exception
            '
            Return "???"
            '
        End Try
        '
    End Function
    '
    Private Function SetUnitLblStr(ByVal TypIx As Integer) As String()
        '
        Try
            '
            Dim ValBfr(1) As String
            '
            Select Case TypIx
                '
                Case 0
                    ' Element 0 is the unit of the raw value and element 1 the unit of the
                    ' converted text from CnvrtUnitToUnitStr, for the same type index.
                    ValBfr(0) = "Bar"
                    ValBfr(1) = "Psi"
                Case 1
                    ValBfr(0) = "°C"
                    ValBfr(1) = "°F"
                Case 2
                    ValBfr(0) = "%"
                    ' Percent has no second unit, so a blank space fills element 1, while
                    ' CnvrtUnitToUnitStr shows "---" for this type.
                    ValBfr(1) = " "
                Case Else
                    ' An unknown type index fills both elements with "---", so callers always get
                    ' a two-element array.
                    ValBfr(0) = "---"
                    ValBfr(1) = "---"
                    '
            End Select
            '
            Return ValBfr
            '
        Catch ex As Exception
            '
            Dim ValBfr(1) As String
            ' A fresh two-element array is built here because the one in the Try block is out of
            ' scope, so the caller still receives two entries.
            ValBfr(0) = "???"
            ValBfr(1) = "???"
            Return ValBfr
            '
        End Try
        '
    End Function
    '
    Private Function MaxValFnc(ByVal ValBuf(,,) As Short, _
                                ByVal SndIx As Integer) As Short
        '
        Try
            '
            Dim ValBfr As Short, i As Integer
            '
            ValBfr = 0
            '
            For i = 0 To 15
                '
                If ValBuf(SndIx, i, 1) > ValBfr Then ValBfr = ValBuf(SndIx, i, 1)
                '
            Next
            '
            If SndMinValBuf(SndIx) < 0 Then
                '
                If ValBfr < SndMinValBuf(SndIx) + 3 Then ValBfr = SndMinValBuf(SndIx) + 3
                '
            Else
                '
                If ValBfr < 3 Then ValBfr = 3
                '
            End If
            '
            ValBfr = CShort(Math.Min(110 * ValBfr / 100, Short.MaxValue))
            ' The largest value in column 1 of the sixteen rows for this send index is taken.
            ' Because the scan starts at 0, it never goes below 0. It is then raised to at least
            ' 3, or to SndMinValBuf + 3 when that minimum is negative, and given 10% headroom. For
            ' example, 50 gives 55, and a largest value of 0 gives CShort(3.3) = 3. A largest
            ' value above 29788 is held at Short.MaxValue.
            Return ValBfr
            '
        Catch ex As Exception
            '
            Return 3
            '
        End Try
        '
    End Function
    '
    Private Function MinValFnc(ByVal ValBuf(,,) As Short, _
                                ByVal SndIx As Integer) As Short
        '
        Try
            '
            Dim ValBfr As Short, i As Integer
            '
            ValBfr = 0
            '
            For i = 0 To 15
                '
                If ValBfr > ValBuf(SndIx, i, 1) Then ValBfr = ValBuf(SndIx, i, 1)
                '
            Next
            '
            If ValBfr >= 0 Then
                '
                ValBfr = 0
                '
            Else
                '
                ValBfr = CShort(110 * ValBfr / 100)
                '
            End If
            '
            Return ValBfr
            '
        Catch ex As Exception
            '
            Return 0
            '
        End Try
        '
    End Function
    '

    Private Sub InitScndValLbl()
        '
        Dim RowIx As Integer
        '
        RowIx = 255
        '
        EngRpmLimLblSet(RowIx)
        ' The same all-rows code 255 is passed to each of the other four label setters.
        GensVoltLimLblSet(RowIx)
        GensFrqLimLblSet(RowIx)
        MainsVoltLimLblSet(RowIx)
        MainsFrqLimLblSet(RowIx)
        '
    End Sub
    '
    Private Sub EngRpmLimLblSet(ByVal RowIx As Integer)
        '
        Dim RpmNomVal, RpmNomVal1, RpmNomVal2, ValBfr As Decimal
        ' NomValSet fills these with three entries (voltage, frequency, rpm) for nominal sets 0, 1
        ' and 2. Only index 2, the rpm, is used below.
        Dim NomVal0(), NomVal1(), NomVal2() As Decimal
        '
        NomVal0 = NomValSet(0)
        NomVal1 = NomValSet(1)
        NomVal2 = NomValSet(2)
        ' RpmNomVal, RpmNomVal1 and RpmNomVal2 feed the labels without a suffix, with _Val1 and
        ' with _Val2.
        RpmNomVal = NomVal0(2)
        RpmNomVal1 = NomVal1(2)
        RpmNomVal2 = NomVal2(2)
        '
        Select Case RowIx
            '
            Case 0
                '
                ValBfr = RpmNomVal + (RpmNomVal * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value) / 100
                ' Each limit control holds a percentage offset from nominal, so the label shows
                ' nominal × (1 + percent / 100), rounded by "{0:0}" to a whole number. Example:
                ' nominal 1500 and -10 gives 1500 + (1500 × -10) / 100 = 1350.
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val.Text = String.Format("{0:0}", ValBfr)
                ValBfr = RpmNomVal1 + (RpmNomVal1 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value) / 100
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val1.Text = String.Format("{0:0}", ValBfr)
                ValBfr = RpmNomVal2 + (RpmNomVal2 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value) / 100
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val2.Text = String.Format("{0:0}", ValBfr)
                '
            Case 1
                '
                ValBfr = RpmNomVal + (RpmNomVal * NumUpDwn_Cnfg_WrnLLim_Rpm.Value) / 100
                ' Row 1 uses the same formula with the lower warning percentage.
                Lbl_Cnfg_WrnLLim_Rpm_Val.Text = String.Format("{0:0}", ValBfr)
                ValBfr = RpmNomVal1 + (RpmNomVal1 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value) / 100
                Lbl_Cnfg_WrnLLim_Rpm_Val1.Text = String.Format("{0:0}", ValBfr)
                ValBfr = RpmNomVal2 + (RpmNomVal2 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value) / 100
                Lbl_Cnfg_WrnLLim_Rpm_Val2.Text = String.Format("{0:0}", ValBfr)
                '
            Case 2
                '
                ValBfr = RpmNomVal + (RpmNomVal * NumUpDwn_Cnfg_WrnHLim_Rpm.Value) / 100
                ' Row 2 uses the same formula with the upper warning percentage.
                Lbl_Cnfg_WrnHLim_Rpm_Val.Text = String.Format("{0:0}", ValBfr)
                ValBfr = RpmNomVal1 + (RpmNomVal1 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value) / 100
                Lbl_Cnfg_WrnHLim_Rpm_Val1.Text = String.Format("{0:0}", ValBfr)
                ValBfr = RpmNomVal2 + (RpmNomVal2 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value) / 100
                Lbl_Cnfg_WrnHLim_Rpm_Val2.Text = String.Format("{0:0}", ValBfr)
                '
            Case 3
                '
                ValBfr = RpmNomVal + (RpmNomVal * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value) / 100
                ' Row 3 uses the same formula with the upper shutdown percentage.
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val.Text = String.Format("{0:0}", ValBfr)
                ValBfr = RpmNomVal1 + (RpmNomVal1 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value) / 100
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val1.Text = String.Format("{0:0}", ValBfr)
                ValBfr = RpmNomVal2 + (RpmNomVal2 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value) / 100
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val2.Text = String.Format("{0:0}", ValBfr)
                '
            Case 255 '! All Limit Labels.
                '
                ValBfr = RpmNomVal + (RpmNomVal * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value) / 100
                ' Code 255 recomputes all four rows for all three nominal sets, twelve labels in
                ' all, using the same formula as cases 0 to 3. InitScndValLbl relies on this to
                ' fill every label at once.
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val.Text = String.Format("{0:0}", ValBfr)
                ValBfr = RpmNomVal1 + (RpmNomVal1 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value) / 100
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val1.Text = String.Format("{0:0}", ValBfr)
                ValBfr = RpmNomVal2 + (RpmNomVal2 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value) / 100
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val2.Text = String.Format("{0:0}", ValBfr)
                ValBfr = RpmNomVal + (RpmNomVal * NumUpDwn_Cnfg_WrnLLim_Rpm.Value) / 100
                Lbl_Cnfg_WrnLLim_Rpm_Val.Text = String.Format("{0:0}", ValBfr)
                ValBfr = RpmNomVal1 + (RpmNomVal1 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value) / 100
                Lbl_Cnfg_WrnLLim_Rpm_Val1.Text = String.Format("{0:0}", ValBfr)
                ValBfr = RpmNomVal2 + (RpmNomVal2 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value) / 100
                Lbl_Cnfg_WrnLLim_Rpm_Val2.Text = String.Format("{0:0}", ValBfr)
                ValBfr = RpmNomVal + (RpmNomVal * NumUpDwn_Cnfg_WrnHLim_Rpm.Value) / 100
                Lbl_Cnfg_WrnHLim_Rpm_Val.Text = String.Format("{0:0}", ValBfr)
                ValBfr = RpmNomVal1 + (RpmNomVal1 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value) / 100
                Lbl_Cnfg_WrnHLim_Rpm_Val1.Text = String.Format("{0:0}", ValBfr)
                ValBfr = RpmNomVal2 + (RpmNomVal2 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value) / 100
                Lbl_Cnfg_WrnHLim_Rpm_Val2.Text = String.Format("{0:0}", ValBfr)
                ValBfr = RpmNomVal + (RpmNomVal * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value) / 100
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val.Text = String.Format("{0:0}", ValBfr)
                ValBfr = RpmNomVal1 + (RpmNomVal1 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value) / 100
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val1.Text = String.Format("{0:0}", ValBfr)
                ValBfr = RpmNomVal2 + (RpmNomVal2 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value) / 100
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val2.Text = String.Format("{0:0}", ValBfr)
                '
            Case Else
                ' Any other row index leaves all the labels unchanged.
                Exit Select
                '
        End Select
        '
    End Sub
    '
    Private Sub RfrshDisplydVal()
        ' Decimal arithmetic keeps the control values exact before formatting.
        Dim ValBfr As Decimal
        '
        ValBfr = CDec(0)
        '
        ValBfr = NumUpDwn_Cnfg_GnVltTrns.Value
        ' This first block copies each control value into its label unchanged. Hysteresis and
        ' crank values are shown as whole numbers, the others with one decimal.
        Lbl_Cnfg_GnVltTrns_DspVal.Text = String.Format("{0:0.0}", ValBfr)
        ValBfr = NumUpDwn_Cnfg_GnNomVlt1.Value
        Lbl_Cnfg_GnNomVlt1_PrmVal.Text = String.Format("{0:0.0}", ValBfr)
        ValBfr = NumUpDwn_Cnfg_GnNomVlt2.Value
        Lbl_Cnfg_GnNomVlt2_PrmVal.Text = String.Format("{0:0.0}", ValBfr)
        ValBfr = NumUpDwn_Cnfg_GnVltHys.Value
        Lbl_Cnfg_GnVltHys_PrmVal.Text = String.Format("{0:0}", ValBfr)
        ValBfr = NumUpDwn_Cnfg_Vlt_CrnkCt.Value
        Lbl_Cnfg_CrnkCVlt_PrmVal.Text = String.Format("{0:0}", ValBfr)
        '
        ValBfr = NumUpDwn_Cnfg_GnNomVlt1.Value * NumUpDwn_Cnfg_GnVltTrns.Value
        Lbl_Cnfg_GnNomVlt1_Dsp.Text = String.Format("{0:0.0}", ValBfr)
        ValBfr = NumUpDwn_Cnfg_GnNomVlt2.Value * NumUpDwn_Cnfg_GnVltTrns.Value
        Lbl_Cnfg_GnNomVlt2_Dsp.Text = String.Format("{0:0.0}", ValBfr)
        ValBfr = NumUpDwn_Cnfg_GnVltHys.Value * NumUpDwn_Cnfg_GnVltTrns.Value
        ' "{0:0}" rounds the scaled product, so a fractional ratio can show a rounded hysteresis
        ' or crank value.
        Lbl_Cnfg_GnVltHys_Dsp.Text = String.Format("{0:0}", ValBfr)
        ValBfr = NumUpDwn_Cnfg_Vlt_CrnkCt.Value * NumUpDwn_Cnfg_GnVltTrns.Value
        Lbl_Cnfg_CrnkCVlt_Dsp.Text = String.Format("{0:0}", ValBfr)
        '
    End Sub
    '
    Private Function NomValSet(ByVal Slct As Integer) As Decimal()
        ' Dim Val(2) creates three elements, indices 0 to 2, all starting at 0.
        Dim Val(2) As Decimal
        ' Slct picks nominal set 0, 1 or 2, each with voltage at index 0, frequency at 1 and rpm
        ' at 2. Any other Slct falls through and returns three zeros.
        Select Case Slct
            Case 0
                Val(0) = NumUpDwn_Cnfg_GnNomVlt1.Value
                Val(1) = NumUpDwn_Cnfg_GnNomFrq1.Value
                Val(2) = NumUpDwn_Cnfg_Rpm1.Value
            Case 1
                Val(0) = NumUpDwn_Cnfg_GnNomVlt2.Value
                Val(1) = NumUpDwn_Cnfg_GnNomFrq2.Value
                Val(2) = NumUpDwn_Cnfg_Rpm2.Value
            Case 2
                Val(0) = NumUpDwn_Cnfg_GnNomVlt3.Value
                Val(1) = NumUpDwn_Cnfg_GnNomFrq3.Value
                Val(2) = NumUpDwn_Cnfg_Rpm3.Value
        End Select
        Return Val


    End Function

End Class
End Namespace
