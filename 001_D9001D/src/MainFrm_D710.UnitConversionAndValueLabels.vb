' Turns configuration values into display text for the main form. It reloads connection settings
' from MBVariable.DevConStatus into the controls, converts bar and Celsius values to psi and
' Fahrenheit strings with matching unit labels, and derives bounds from sixteen-entry reading
' buffers. It also fills read-only labels from the up-down controls: EngRpmLimLblSet takes the
' three nominal sets from NomValSet and turns each percentage limit into absolute rpm. These
' labels are computed from the controls' current values only when a setter runs, so they change
' only when the methods are called again.
Namespace D9001D
Partial Public Class MainFrm_D710
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds one entry per SndIx that MaxValFnc reads to set a floor for the peak. It is not
    ''' allocated here, so it must hold an entry for each SndIx before MaxValFnc runs; otherwise the
    ''' catch in MaxValFnc returns 3.
    ''' </summary>
    Public SndMinValBuf As Short()

#Region "Reset"
    ''' <summary>
    ''' Copies the stored connection status into the configuration controls in the order written.
    ''' The message in the catch is never shown, so if one assignment throws, every control after it
    ''' keeps its earlier value. For example, a NumericUpDown rejects a value outside its Minimum
    ''' and Maximum.
    ''' </summary>
    Public Sub ResetDevConStatus()
        Try
            NumUpDwn_Cnfg_ModBusAdr.Value = MBVariable.DevConStatus.SlvAddrs
            NumUpDwn_Cnfg_ModBusTcpPort.Value = MBVariable.DevConStatus.MbTcpPort
            ChckBx_Cnfg_EthrntEnb.Checked = MBVariable.DevConStatus.EthrntEnb
            NumUpDwn_Cnfg_NtwIpOct1.Value = MBVariable.DevConStatus.NetworkIp(0)
            NumUpDwn_Cnfg_NtwIpOct2.Value = MBVariable.DevConStatus.NetworkIp(1)
            NumUpDwn_Cnfg_NtwIpOct3.Value = MBVariable.DevConStatus.NetworkIp(2)
            NumUpDwn_Cnfg_NtwIpOct4.Value = MBVariable.DevConStatus.NetworkIp(3)
            NumUpDwn_Cnfg_GwyIpOct1.Value = MBVariable.DevConStatus.GateWayIp(0)
            NumUpDwn_Cnfg_GwyIpOct2.Value = MBVariable.DevConStatus.GateWayIp(1)
            NumUpDwn_Cnfg_GwyIpOct3.Value = MBVariable.DevConStatus.GateWayIp(2)
            NumUpDwn_Cnfg_GwyIpOct4.Value = MBVariable.DevConStatus.GateWayIp(3)
            NumUpDwn_Cnfg_SubMskOct1.Value = MBVariable.DevConStatus.SubnetMask(0)
            NumUpDwn_Cnfg_SubMskOct2.Value = MBVariable.DevConStatus.SubnetMask(1)
            NumUpDwn_Cnfg_SubMskOct3.Value = MBVariable.DevConStatus.SubnetMask(2)
            NumUpDwn_Cnfg_SubMskOct4.Value = MBVariable.DevConStatus.SubnetMask(3)
            NumUpDwn_Cnfg_UsrIp1Oct1.Value = MBVariable.DevConStatus.UserIPNumber1(0)
            NumUpDwn_Cnfg_UsrIp1Oct2.Value = MBVariable.DevConStatus.UserIPNumber1(1)
            NumUpDwn_Cnfg_UsrIp1Oct3.Value = MBVariable.DevConStatus.UserIPNumber1(2)
            NumUpDwn_Cnfg_UsrIp1Oct4.Value = MBVariable.DevConStatus.UserIPNumber1(3)
            NumUpDwn_Cnfg_UsrIp2Oct1.Value = MBVariable.DevConStatus.UserIPNumber2(0)
            NumUpDwn_Cnfg_UsrIp2Oct2.Value = MBVariable.DevConStatus.UserIPNumber2(1)
            NumUpDwn_Cnfg_UsrIp2Oct3.Value = MBVariable.DevConStatus.UserIPNumber2(2)
            NumUpDwn_Cnfg_UsrIp2Oct4.Value = MBVariable.DevConStatus.UserIPNumber2(3)
            NumUpDwn_Cnfg_UsrIp3Oct1.Value = MBVariable.DevConStatus.UserIPNumber3(0)
            NumUpDwn_Cnfg_UsrIp3Oct2.Value = MBVariable.DevConStatus.UserIPNumber3(1)
            NumUpDwn_Cnfg_UsrIp3Oct3.Value = MBVariable.DevConStatus.UserIPNumber3(2)
            NumUpDwn_Cnfg_UsrIp3Oct4.Value = MBVariable.DevConStatus.UserIPNumber3(3)
            ChckBx_Cnfg_Rs485Enb.Checked = MBVariable.DevConStatus.Rs485Enb
            ' SelectedIndex accepts only -1 or an index within the combo box's item list, so
            ' Rs485BaudIx must fit the baud list loaded into it.
            CmbBx_Cnfg_Rs485_Baud.SelectedIndex = MBVariable.DevConStatus.Rs485BaudIx
        Catch ex As Exception
            If False Then MsgBox("ResetDevConStatus() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub
#End Region

#Region "GetIOStatus"


    ''' <summary>
    ''' Runs all fifteen loaders in this fixed order, whatever each one returns. The result is the
    ''' plain sum of their codes, so it cannot show which loader contributed.
    ''' </summary>
    Public Function GetDeviceCnfgAllFrmFile() As Integer ' ---> Result
        Dim Result As Integer = 0
        Result += InitSetCnfgPrgPrm()
        Result += InitSetCnfgElcPrm()
        Result += InitSetCnfgEngPrm()
        Result += InitSetCnfgExtrPrm()
        Result += InitSetCnfgIOPrm()
        Result += InitSetCnfgSnd01Prm()
        Result += InitSetCnfgSnd23Prm()
        Result += InitSetCnfgSnd45Prm()
        Result += InitSetCnfgSnd67Prm()
        Result += InitSetCnfgCommPrm()
        Result += InitSetCnfgSynPrm()
        Result += InitSetCnfgInStr1Prm()
        Result += InitSetCnfgInStr2Prm()
        Result += InitSetCnfgInStr3Prm()
        Result += InitSetCnfgInStr4Prm()
        Return Result
    End Function

    ''' <summary>
    ''' Converts bar to psi with the factor 14.503795, so 2 bar gives 29.00759.
    ''' </summary>
    Private Function CnvrtBarToPsi(ByVal Val As Double) As Double ' ---> 
        Try
            Return Val * 14.503795
        Catch ex As Exception
            If False Then MsgBox("CnvrtBarToPsi() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            Return 0.0
        End Try
    End Function

    ''' <summary>
    ''' Converts Celsius to Fahrenheit: 100 gives 212, and -40 gives -40.
    ''' </summary>
    Private Function CnvrtCntToFhr(ByVal Val As Double) As Double ' ---> 
        Try
            Return (Val * 1.8 + 32.0)
        Catch ex As Exception
            If False Then MsgBox("CnvrtCntToFhr() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            Return 0.0
        End Try
    End Function

    ''' <summary>
    ''' Returns the converted value as text with one decimal, in the current culture's format. With
    ''' TypIx 0, a value of 1 gives "14.5", and with TypIx 1, a value of 25 gives "77.0". TypIx 2
    ''' gives "---", and any other TypIx falls through and returns an empty string.
    ''' </summary>
    Private Function CnvrtUnitToUnitStr(ByVal Val As Double, ByVal TypIx As Integer) As String ' ---> 
        Try
            Dim Res As String = ""
            Select Case TypIx
                Case 0 'Presure
                    Res = String.Format("{0:0.0}", CnvrtBarToPsi(Val))
                Case 1 'Temp
                    Res = String.Format("{0:0.0}", CnvrtCntToFhr(Val))
                Case 2 'Speed
                    Res = "---"
            End Select
            Return Res
        Catch ex As Exception
            If False Then MsgBox(" CnvrtUnitToUnitStr() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            Return "???"
        End Try
    End Function

    ''' <summary>
    ''' Returns two labels. Index 0 is the unit of the raw value, and index 1 is the unit of the
    ''' text that CnvrtUnitToUnitStr gives for the same TypIx, so the two functions must keep the
    ''' same TypIx cases.
    ''' </summary>
    Private Function SetUnitLblStr(ByVal TypIx As Integer) As String() ' ---> 
        Try
            Dim Res(1) As String
            Select Case TypIx
                Case 0 'Presure
                    Res(0) = "Bar"
                    Res(1) = "Psi"
                Case 1 'Temp
                    Res(0) = "°C"
                    Res(1) = "°F"
                Case 2 'Speed
                    Res(0) = "%"
                    Res(1) = " "
                Case Else
                    Res(0) = "---"
                    Res(1) = "---"
            End Select
            Return Res
        Catch ex As Exception
            If False Then MsgBox(" SetUnitLblStr() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            Dim Res(1) As String
            Res(0) = "???"
            Res(1) = "???"
            Return Res
        End Try
    End Function
#End Region

    ''' <summary>
    ''' Finds the largest of the sixteen entries ValBuf(SndIx, 0..15, 1). Because VMax starts at 0,
    ''' all-negative readings yield 0 before the floor is applied. The result is never negative.
    ''' </summary>
    Private Function MaxValFnc(ByVal ValBuf(,,) As Short, ByVal SndIx As Integer) As Short ' ---> 
        Try
            Dim Vix As Integer
            Dim VMax As Short = 0
            For Vix = 0 To 15
                If ValBuf(SndIx, Vix, 1) > VMax Then VMax = ValBuf(SndIx, Vix, 1)
            Next
            ' The floor is SndMinValBuf(SndIx)+3 when that entry is negative. This only raises
            ' VMax for -1 or -2 (floors of 2 and 1), because VMax is already at least 0. Any entry
            ' of -3 or lower leaves VMax unchanged.
            If SndMinValBuf(SndIx) < 0 Then
                If VMax < (SndMinValBuf(SndIx) + 3) Then VMax = CShort(SndMinValBuf(SndIx) + 3)
            Else
                If VMax < 3 Then VMax = 3
            End If
            ' Scaling widens the range by 10% and CShort rounds to even on .5, so 3 stays 3 (3.3),
            ' 15 gives 16 (16.5) and 25 gives 28 (27.5). A peak above 29788 is held at
            ' Short.MaxValue.
            VMax = CShort(Math.Min(110 * VMax / 100, Short.MaxValue))
            Return VMax
        Catch ex As Exception
            If False Then MsgBox(" MaxValFnc() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            Return 3
        End Try
    End Function

    ''' <summary>
    ''' Finds the smallest of the same sixteen entries. Starting from 0 means the result is never
    ''' positive, so MaxValFnc and MinValFnc together always give a range that includes zero.
    ''' </summary>
    Private Function MinValFnc(ByVal ValBuf(,,) As Short, ByVal SndIx As Integer) As Short ' ---> 
        Try
            Dim Vix As Integer
            Dim VMin As Short = 0
            For Vix = 0 To 15
                If ValBuf(SndIx, Vix, 1) < VMin Then VMin = ValBuf(SndIx, Vix, 1)
            Next
            If VMin >= 0 Then
                VMin = 0
            Else
                ' A negative minimum is pushed 10% lower, with CShort rounding half to even: -15
                ' gives -16 (-16.5) and -25 gives -28 (-27.5). A minimum of -29790 or lower makes
                ' CShort overflow, and the catch then returns 0.
                VMin = CShort(110 * VMin / 100)
            End If
            Return VMin
        Catch ex As Exception
            If False Then MsgBox(" MinValFnc() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Row 255 selects the All branch of EngRpmLimLblSet. The same value is passed to the four
    ''' other limit-label setters.
    ''' </summary>
    Private Sub InitScndValLbl()
        Dim SelRow As Integer
        SelRow = 255
        EngRpmLimLblSet(SelRow)
        GensVoltLimLblSet(SelRow)
        GensFrqLimLblSet(SelRow)
        MainsVoltLimLblSet(SelRow)
        MainsFrqLimLblSet(SelRow)
    End Sub

    ''' <summary>
    ''' Turns each rpm limit, entered as a percentage offset, into absolute rpm for each of the
    ''' three nominal sets. Label Val uses set 0, Val1 uses set 1 and Val2 uses set 2. For example,
    ''' a nominal 1500 with -10 gives 1500 + (-150) = 1350, shown without decimals.
    ''' </summary>
    Private Sub EngRpmLimLblSet(ByVal RowIx As Integer)
        Dim NomVal0 As Decimal()
        Dim NomVal1 As Decimal()
        Dim NomVal2 As Decimal()
        NomVal0 = NomValSet(0)
        NomVal1 = NomValSet(1)
        NomVal2 = NomValSet(2)
        ' Index 2 of each NomValSet array is the rpm value; indexes 0 and 1 are not used here.
        Dim NomValaS As Decimal = NomVal0(2)
        Dim NomValaB As Decimal = NomVal1(2)
        Dim NomValaC As Decimal = NomVal2(2)
        Dim DspVal As Decimal
        '----------------------------------------------------------------------------------------------------------
        Select Case RowIx
            Case 0 '-----> ShtDwnLLim_Rpm
                DspVal = NomValaS + ((NomValaS * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value) / 100)
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val.Text = String.Format("{0:0}", DspVal)
                DspVal = NomValaB + ((NomValaB * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value) / 100)
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val1.Text = String.Format("{0:0}", DspVal)
                DspVal = NomValaC + ((NomValaC * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value) / 100)
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val2.Text = String.Format("{0:0}", DspVal)
            Case 1 '-----> WrnLLim_Rpm
                DspVal = NomValaS + ((NomValaS * NumUpDwn_Cnfg_WrnLLim_Rpm.Value) / 100)
                Lbl_Cnfg_WrnLLim_Rpm_Val.Text = String.Format("{0:0}", DspVal)
                DspVal = NomValaB + ((NomValaB * NumUpDwn_Cnfg_WrnLLim_Rpm.Value) / 100)
                Lbl_Cnfg_WrnLLim_Rpm_Val1.Text = String.Format("{0:0}", DspVal)
                DspVal = NomValaC + ((NomValaC * NumUpDwn_Cnfg_WrnLLim_Rpm.Value) / 100)
                Lbl_Cnfg_WrnLLim_Rpm_Val2.Text = String.Format("{0:0}", DspVal)
            Case 2 '-----> WrnHLim_Rpm
                DspVal = NomValaS + ((NomValaS * NumUpDwn_Cnfg_WrnHLim_Rpm.Value) / 100)
                Lbl_Cnfg_WrnHLim_Rpm_Val.Text = String.Format("{0:0}", DspVal)
                DspVal = NomValaB + ((NomValaB * NumUpDwn_Cnfg_WrnHLim_Rpm.Value) / 100)
                Lbl_Cnfg_WrnHLim_Rpm_Val1.Text = String.Format("{0:0}", DspVal)
                DspVal = NomValaC + ((NomValaC * NumUpDwn_Cnfg_WrnHLim_Rpm.Value) / 100)
                Lbl_Cnfg_WrnHLim_Rpm_Val2.Text = String.Format("{0:0}", DspVal)
            Case 3 '-----> ShtDwnHLim_Rpm
                DspVal = NomValaS + ((NomValaS * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value) / 100)
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val.Text = String.Format("{0:0}", DspVal)
                DspVal = NomValaB + ((NomValaB * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value) / 100)
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val1.Text = String.Format("{0:0}", DspVal)
                DspVal = NomValaC + ((NomValaC * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value) / 100)
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val2.Text = String.Format("{0:0}", DspVal)
            Case 255 '-----> All
                DspVal = NomValaS + ((NomValaS * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value) / 100)
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val.Text = String.Format("{0:0}", DspVal)
                DspVal = NomValaB + ((NomValaB * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value) / 100)
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val1.Text = String.Format("{0:0}", DspVal)
                DspVal = NomValaC + ((NomValaC * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value) / 100)
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val2.Text = String.Format("{0:0}", DspVal)

                DspVal = NomValaS + ((NomValaS * NumUpDwn_Cnfg_WrnLLim_Rpm.Value) / 100)
                Lbl_Cnfg_WrnLLim_Rpm_Val.Text = String.Format("{0:0}", DspVal)
                DspVal = NomValaB + ((NomValaB * NumUpDwn_Cnfg_WrnLLim_Rpm.Value) / 100)
                Lbl_Cnfg_WrnLLim_Rpm_Val1.Text = String.Format("{0:0}", DspVal)
                DspVal = NomValaC + ((NomValaC * NumUpDwn_Cnfg_WrnLLim_Rpm.Value) / 100)
                Lbl_Cnfg_WrnLLim_Rpm_Val2.Text = String.Format("{0:0}", DspVal)

                DspVal = NomValaS + ((NomValaS * NumUpDwn_Cnfg_WrnHLim_Rpm.Value) / 100)
                Lbl_Cnfg_WrnHLim_Rpm_Val.Text = String.Format("{0:0}", DspVal)
                DspVal = NomValaB + ((NomValaB * NumUpDwn_Cnfg_WrnHLim_Rpm.Value) / 100)
                Lbl_Cnfg_WrnHLim_Rpm_Val1.Text = String.Format("{0:0}", DspVal)
                DspVal = NomValaC + ((NomValaC * NumUpDwn_Cnfg_WrnHLim_Rpm.Value) / 100)
                Lbl_Cnfg_WrnHLim_Rpm_Val2.Text = String.Format("{0:0}", DspVal)

                DspVal = NomValaS + ((NomValaS * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value) / 100)
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val.Text = String.Format("{0:0}", DspVal)
                DspVal = NomValaB + ((NomValaB * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value) / 100)
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val1.Text = String.Format("{0:0}", DspVal)
                DspVal = NomValaC + ((NomValaC * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value) / 100)
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val2.Text = String.Format("{0:0}", DspVal)
        End Select
    End Sub

    ''' <summary>
    ''' Echoes four generator parameters into labels and shows each one multiplied by the GnVltTrns
    ''' ratio. The nominal voltages keep one decimal, while hysteresis and crank values are shown
    ''' with none.
    ''' </summary>
    Private Sub RfrshDisplydVal()
        Dim DspVal As Decimal = 0D
        DspVal = NumUpDwn_Cnfg_GnVltTrns.Value
        Lbl_Cnfg_GnVltTrns_DspVal.Text = String.Format("{0:0.0}", DspVal)

        DspVal = NumUpDwn_Cnfg_GnNomVlt1.Value
        Lbl_Cnfg_GnNomVlt1_PrmVal.Text = String.Format("{0:0.0}", DspVal)
        DspVal = NumUpDwn_Cnfg_GnNomVlt2.Value
        Lbl_Cnfg_GnNomVlt2_PrmVal.Text = String.Format("{0:0.0}", DspVal)
        DspVal = NumUpDwn_Cnfg_GnVltHys.Value
        Lbl_Cnfg_GnVltHys_PrmVal.Text = String.Format("{0:0}", DspVal)
        DspVal = NumUpDwn_Cnfg_Vlt_CrnkCt.Value
        Lbl_Cnfg_CrnkCVlt_PrmVal.Text = String.Format("{0:0}", DspVal)

        ' A nominal 230 with a ratio of 2 gives "460.0". Changing the ratio alone therefore needs
        ' this method to run again to update all four product labels.
        DspVal = NumUpDwn_Cnfg_GnNomVlt1.Value * NumUpDwn_Cnfg_GnVltTrns.Value
        Lbl_Cnfg_GnNomVlt1_Dsp.Text = String.Format("{0:0.0}", DspVal)
        DspVal = NumUpDwn_Cnfg_GnNomVlt2.Value * NumUpDwn_Cnfg_GnVltTrns.Value
        Lbl_Cnfg_GnNomVlt2_Dsp.Text = String.Format("{0:0.0}", DspVal)
        DspVal = NumUpDwn_Cnfg_GnVltHys.Value * NumUpDwn_Cnfg_GnVltTrns.Value
        Lbl_Cnfg_GnVltHys_Dsp.Text = String.Format("{0:0}", DspVal)
        DspVal = NumUpDwn_Cnfg_Vlt_CrnkCt.Value * NumUpDwn_Cnfg_GnVltTrns.Value
        Lbl_Cnfg_CrnkCVlt_Dsp.Text = String.Format("{0:0}", DspVal)
    End Sub

    ''' <summary>
    ''' Returns a three-element array of voltage, frequency and rpm, read live from set 0, 1 or 2.
    ''' Any other Slct leaves all three elements at the Decimal default of 0.
    ''' </summary>
    Private Function NomValSet(ByVal Slct As Integer) As Decimal()
        Dim Res(2) As Decimal
        '--------------------------------------------------------------------
        Select Case (Slct)
            Case 0
                Res(0) = NumUpDwn_Cnfg_GnNomVlt1.Value
                Res(1) = NumUpDwn_Cnfg_GnNomFrq1.Value
                Res(2) = NumUpDwn_Cnfg_Rpm1.Value
            Case 1
                Res(0) = NumUpDwn_Cnfg_GnNomVlt2.Value
                Res(1) = NumUpDwn_Cnfg_GnNomFrq2.Value
                Res(2) = NumUpDwn_Cnfg_Rpm2.Value
            Case 2
                Res(0) = NumUpDwn_Cnfg_GnNomVlt3.Value
                Res(1) = NumUpDwn_Cnfg_GnNomFrq3.Value
                Res(2) = NumUpDwn_Cnfg_Rpm3.Value
        End Select
        Return Res
    End Function

End Class
End Namespace
