' Backs the device configuration screen of this form. ResetDevConStatus copies the connection
' settings held in MBVariable.DevConStatus into the Modbus, Ethernet, IP and RS-485 controls.
' GetDeviceCnfgAllFrmFile runs a fixed sequence of parameter loaders. The remaining helpers
' convert units, work out chart axis bounds from a three-dimensional Short buffer together with
' SndMinValBuf, and recompute read-only labels from the numeric up-down controls, with NomValSet
' supplying the nominal values used by EngRpmLimLblSet. Each MsgBox call sits behind If False, so
' a failure returns a fallback value or stops the refresh without showing any message.
Namespace D9001D
Partial Public Class MainFrm_D500MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds a lower bound for each index; MaxValFnc reads it with the same SndIx as the first
    ''' dimension of its buffer. While the array is Nothing or too short, MaxValFnc ends in its
    ''' Catch and returns 3.
    ''' </summary>
    Public SndMinValBuf As Short()

#Region "Device Con Settings Tab Controls"

#End Region


#Region "Device Comm/Sett Global"
    ''' <summary>
    ''' Reset Device Connection Status from MBVariable.DevConStatus
    ''' </summary>
    Public Sub ResetDevConStatus()
        ' Assigning a NumericUpDown.Value outside its Minimum..Maximum, or a SelectedIndex past
        ' the item count, throws. The Catch then ends the copy at that control, so the controls
        ' after it keep their old values.
        Try


            NumUpDwn_Cnfg_ModBusAdr.Value = MBVariable.DevConStatus.SlvAddrs
            NumUpDwn_Cnfg_ModBusTcpPort.Value = MBVariable.DevConStatus.MbTcpPort
            ChckBx_Cnfg_EthrntEnb.Checked = MBVariable.DevConStatus.EthrntEnb
            ' Each address array is read at indexes 0 to 3, with index 0 going to the Oct1
            ' control, so every array needs at least four elements.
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
            ' The stored index is used directly as a list position: -1 clears the selection, and
            ' it must match the order of the items in the combo box.
            CmbBx_Cnfg_Rs485_Baud.SelectedIndex = MBVariable.DevConStatus.Rs485BaudIx

        Catch ex As Exception
            If False Then MsgBox("ResetDevConStatus() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try

    End Sub

    ''' <summary>
    ''' Runs all sixteen loaders in this fixed order and returns the sum of their results. A nonzero
    ''' result from one loader does not stop the later ones, and the total does not show which
    ''' loader produced it.
    ''' </summary>
    Public Function GetDeviceCnfgAllFrmFile() As Integer
        Dim Retrn As Integer = 0
        Retrn += InitSetCnfgPrgPrm()
        Retrn += InitSetCnfgElcPrm()
        Retrn += InitSetCnfgEngPrm()
        Retrn += InitSetCnfgExtrPrm()
        Retrn += InitSetCnfgIOPrm()
        Retrn += InitSetCnfgSnd01Prm()
        Retrn += InitSetCnfgSnd23Prm()
        Retrn += InitSetCnfgSnd45Prm()
        Retrn += InitSetCnfgSnd67Prm()
        Retrn += InitSetCnfgCommPrm()
        Retrn += InitSetCnfgSynPrm()
        Retrn += InitSetCnfgInStr1Prm()
        Retrn += InitSetCnfgInStr2Prm()
        Retrn += InitSetCnfgInStr3Prm()
        Retrn += InitSetCnfgInStr4Prm()
        Retrn += InitSetCnfgSnmpPrm()
        Return Retrn
    End Function

#End Region


#Region "Conversion Of Unit Plus Some Functions"

    ''' <summary>
    ''' Converts pressure with a fixed factor, for example 2 bar gives 29.00759 psi.
    ''' </summary>
    Private Function CnvrtBarToPsi(ByVal Val As Double) As Double

        Try
            Dim ConVal As Double
            ConVal = Val * 14.503795
            Return ConVal

        Catch ex As Exception
            If False Then MsgBox("CnvrtBarToPsi() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            Return 0.0R
        End Try
    End Function
    ''' <summary>
    ''' Converts Celsius to Fahrenheit, for example 25 gives 25 * 1.8 + 32 = 77.
    ''' </summary>
    Private Function CnvrtCntToFhr(ByVal Val As Double) As Double

        Try
            Dim ConVal As Double
            ConVal = Val * 1.8 + 32
            Return ConVal

        Catch ex As Exception
            If False Then MsgBox("CnvrtCntToFhr() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            Return 0.0R
        End Try
    End Function

    ''' <summary>
    ''' Formats Val in the second unit that SetUnitLblStr returns for the same TypIx, with one
    ''' decimal place: TypIx 0 with 1.0 gives "14.5". TypIx 2, and any other value, gives an empty
    ''' string because CnvrtStr starts empty.
    ''' </summary>
    Private Function CnvrtUnitToUnitStr(ByVal Val As Double, ByVal TypIx As Integer) As String

        Try
            Dim CnvrtStr As String = ""
            Select Case TypIx
                Case 0
                    CnvrtStr = String.Format("{0:0.0}", CnvrtBarToPsi(Val))
                Case 1
                    CnvrtStr = String.Format("{0:0.0}", CnvrtCntToFhr(Val))
                Case 2
                    CnvrtStr = ""
            End Select
            Return CnvrtStr

        Catch ex As Exception
            If False Then MsgBox(" CnvrtUnitToUnitStr() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            Return "???"
        End Try

    End Function

    ''' <summary>
    ''' Returns a two-element array: element 0 is the stored unit and element 1 is the converted
    ''' unit matching CnvrtUnitToUnitStr. TypIx 2 gives "%" and a single space, and an unknown TypIx
    ''' gives "---" for both.
    ''' </summary>
    Private Function SetUnitLblStr(ByVal TypIx As Integer) As String()


        Try
            Dim LblStr(1) As String
            Select Case TypIx
                Case 0
                    LblStr(0) = "Bar"
                    LblStr(1) = "Psi"
                Case 1
                    LblStr(0) = "°C"
                    LblStr(1) = "°F"
                Case 2
                    LblStr(0) = "%"
                    LblStr(1) = " "
                Case Else
                    LblStr(0) = "---"
                    LblStr(1) = "---"
            End Select
            Return LblStr

        Catch ex As Exception
            If False Then MsgBox(" SetUnitLblStr() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            Dim LblStr(1) As String
            LblStr(0) = "???"
            LblStr(1) = "???"
            Return LblStr
        End Try

    End Function

    ''' <summary>
    ''' Scans the 16 entries at [SndIx, 0..15, 1]. The buffer therefore needs at least 16 in its
    ''' second dimension and 2 in its third, or the Catch returns 3. Because MaxVal starts at 0,
    ''' readings that are all negative still leave it at 0.
    ''' </summary>
    Private Function MaxValFnc(ByVal ValBuf As Short(,,), ByVal SndIx As Integer) As Short
        Try
            Dim MaxVal As Short = 0
            For TmpIx As Integer = 0 To 15

                If ValBuf(SndIx, TmpIx, 1) > MaxVal Then
                    MaxVal = ValBuf(SndIx, TmpIx, 1)
                End If
            Next

            ' Since MaxVal is already at least 0, the floor only takes effect here for a minimum
            ' of -1 or -2, giving 2 or 1. A minimum of -3 or lower gives a floor of 0 or below,
            ' which never applies. A non-negative minimum forces at least 3.
            If SndMinValBuf(SndIx) < 0 Then
                If MaxVal < (SndMinValBuf(SndIx) + 3) Then MaxVal = SndMinValBuf(SndIx) + 3
            Else
                If MaxVal < 3 Then MaxVal = 3
            End If

            ' The product is computed as Integer and divided as Double, then narrowed to Short
            ' with banker's rounding. For example, 25 gives 27.5, which becomes 28, and 3 gives
            ' 3.3, which becomes 3. A MaxVal above 29788 is held at Short.MaxValue.
            MaxVal = Math.Min(110 * MaxVal / 100, Short.MaxValue)
            Return MaxVal
        Catch ex As Exception
            If False Then MsgBox(" MaxValFnc() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            Return 3
        End Try

    End Function

    ''' <summary>
    ''' Scans the same 16 entries as MaxValFnc. Because MinVal starts at 0, only negative readings
    ''' can lower it.
    ''' </summary>
    Private Function MinValFnc(ByVal ValBuf As Short(,,), ByVal SndIx As Integer) As Short
        Try
            Dim MinVal As Short = 0
            For TmpIx As Integer = 0 To 15

                If ValBuf(SndIx, TmpIx, 1) < MinVal Then
                    MinVal = ValBuf(SndIx, TmpIx, 1)
                End If
            Next

            ' A result of zero or above is reported as 0. A negative one is widened by 10% and
            ' narrowed to Short with banker's rounding, for example -25 gives -27.5, which becomes
            ' -28, and -3 gives -3.3, which becomes -3.
            If MinVal >= 0 Then
                MinVal = 0
            Else
                MinVal = 110 * MinVal / 100
            End If
            Return MinVal
        Catch ex As Exception
            If False Then MsgBox(" MinValFnc() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            Return 0
        End Try

    End Function
#End Region

#Region "Label Set"
    ''' <summary>
    ''' The row value &amp;HFF makes EngRpmLimLblSet refresh all four rpm limit rows, and the same
    ''' value is passed to the other four label setters.
    ''' </summary>
    Private Sub InitScndValLbl()

        Dim RowTmp As Integer = &HFF

        EngRpmLimLblSet(RowTmp)
        GensVoltLimLblSet(RowTmp)
        GensFrqLimLblSet(RowTmp)
        MainsVoltLimLblSet(RowTmp)
        MainsFrqLimLblSet(RowTmp)


    End Sub

    ''' <summary>
    ''' Each label shows a nominal rpm shifted by the percentage in the matching up-down control,
    ''' once for each of the three nominal sets. For example, 1500 with -10 gives 1500 + (1500 *
    ''' -10) / 100 = 1350. Rows 0 to 3 each update one limit, and any other row value besides
    ''' &amp;HFF leaves every label unchanged.
    ''' </summary>
    Private Sub EngRpmLimLblSet(ByVal RowIx As Integer)
        ' Only index 2, the rpm value, is read from each array that NomValSet returns.
        Dim NomVlFrqRpm1() As Decimal = NomValSet(0)
        Dim NomVlFrqRpm2() As Decimal = NomValSet(1)
        Dim NomVlFrqRpm3() As Decimal = NomValSet(2)

        Dim NomRmp1 As Decimal = NomVlFrqRpm1(2)
        Dim NomRmp2 As Decimal = NomVlFrqRpm2(2)
        Dim NomRmp3 As Decimal = NomVlFrqRpm3(2)
        Dim LblVal As Decimal


        Select Case RowIx

            Case 0
                LblVal = NomRmp1 + ((NomRmp1 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value) / 100)
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val.Text = String.Format("{0:0}", LblVal)
                LblVal = NomRmp2 + ((NomRmp2 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value) / 100)
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val1.Text = String.Format("{0:0}", LblVal)
                LblVal = NomRmp3 + ((NomRmp3 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value) / 100)
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val2.Text = String.Format("{0:0}", LblVal)

            Case 1
                LblVal = NomRmp1 + ((NomRmp1 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value) / 100)
                Lbl_Cnfg_WrnLLim_Rpm_Val.Text = String.Format("{0:0}", LblVal)
                LblVal = NomRmp2 + ((NomRmp2 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value) / 100)
                Lbl_Cnfg_WrnLLim_Rpm_Val1.Text = String.Format("{0:0}", LblVal)
                LblVal = NomRmp3 + ((NomRmp3 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value) / 100)
                Lbl_Cnfg_WrnLLim_Rpm_Val2.Text = String.Format("{0:0}", LblVal)

            Case 2
                LblVal = NomRmp1 + ((NomRmp1 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value) / 100)
                Lbl_Cnfg_WrnHLim_Rpm_Val.Text = String.Format("{0:0}", LblVal)
                LblVal = NomRmp2 + ((NomRmp2 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value) / 100)
                Lbl_Cnfg_WrnHLim_Rpm_Val1.Text = String.Format("{0:0}", LblVal)
                LblVal = NomRmp3 + ((NomRmp3 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value) / 100)
                Lbl_Cnfg_WrnHLim_Rpm_Val2.Text = String.Format("{0:0}", LblVal)

            Case 3
                LblVal = NomRmp1 + ((NomRmp1 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value) / 100)
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val.Text = String.Format("{0:0}", LblVal)
                LblVal = NomRmp2 + ((NomRmp2 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value) / 100)
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val1.Text = String.Format("{0:0}", LblVal)
                LblVal = NomRmp3 + ((NomRmp3 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value) / 100)
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val2.Text = String.Format("{0:0}", LblVal)
            ' Repeats the formulas of cases 0 to 3 in the same order, so a change to one row's
            ' formula has to be made here as well.
            Case &HFF
                LblVal = NomRmp1 + ((NomRmp1 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value) / 100)
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val.Text = String.Format("{0:0}", LblVal)
                LblVal = NomRmp2 + ((NomRmp2 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value) / 100)
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val1.Text = String.Format("{0:0}", LblVal)
                LblVal = NomRmp3 + ((NomRmp3 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value) / 100)
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val2.Text = String.Format("{0:0}", LblVal)

                LblVal = NomRmp1 + ((NomRmp1 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value) / 100)
                Lbl_Cnfg_WrnLLim_Rpm_Val.Text = String.Format("{0:0}", LblVal)
                LblVal = NomRmp2 + ((NomRmp2 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value) / 100)
                Lbl_Cnfg_WrnLLim_Rpm_Val1.Text = String.Format("{0:0}", LblVal)
                LblVal = NomRmp3 + ((NomRmp3 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value) / 100)
                Lbl_Cnfg_WrnLLim_Rpm_Val2.Text = String.Format("{0:0}", LblVal)

                LblVal = NomRmp1 + ((NomRmp1 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value) / 100)
                Lbl_Cnfg_WrnHLim_Rpm_Val.Text = String.Format("{0:0}", LblVal)
                LblVal = NomRmp2 + ((NomRmp2 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value) / 100)
                Lbl_Cnfg_WrnHLim_Rpm_Val1.Text = String.Format("{0:0}", LblVal)
                LblVal = NomRmp3 + ((NomRmp3 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value) / 100)
                Lbl_Cnfg_WrnHLim_Rpm_Val2.Text = String.Format("{0:0}", LblVal)

                LblVal = NomRmp1 + ((NomRmp1 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value) / 100)
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val.Text = String.Format("{0:0}", LblVal)
                LblVal = NomRmp2 + ((NomRmp2 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value) / 100)
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val1.Text = String.Format("{0:0}", LblVal)
                LblVal = NomRmp3 + ((NomRmp3 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value) / 100)
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val2.Text = String.Format("{0:0}", LblVal)
        End Select

    End Sub

    ''' <summary>
    ''' The _PrmVal labels repeat the up-down values as entered, and the _Dsp labels multiply each
    ''' one by the GnVltTrns ratio. Hysteresis and crank values are shown without decimals.
    ''' </summary>
    Private Sub RfrshDisplydVal()

        Dim LblVal As Decimal = 0.0

        LblVal = NumUpDwn_Cnfg_GnVltTrns.Value
        Lbl_Cnfg_GnVltTrns_DspVal.Text = String.Format("{0:0.0}", LblVal)

        LblVal = NumUpDwn_Cnfg_GnNomVlt1.Value
        Lbl_Cnfg_GnNomVlt1_PrmVal.Text = String.Format("{0:0.0}", LblVal)

        LblVal = NumUpDwn_Cnfg_GnNomVlt2.Value
        Lbl_Cnfg_GnNomVlt2_PrmVal.Text = String.Format("{0:0.0}", LblVal)

        LblVal = NumUpDwn_Cnfg_GnVltHys.Value
        Lbl_Cnfg_GnVltHys_PrmVal.Text = String.Format("{0:0}", LblVal)

        LblVal = NumUpDwn_Cnfg_Vlt_CrnkCt.Value
        Lbl_Cnfg_CrnkCVlt_PrmVal.Text = String.Format("{0:0}", LblVal)

        ' For example, a nominal of 230.0 with a ratio of 2 shows "460.0". The product is Decimal,
        ' so no binary rounding enters before formatting.
        LblVal = (NumUpDwn_Cnfg_GnNomVlt1.Value) * NumUpDwn_Cnfg_GnVltTrns.Value
        Lbl_Cnfg_GnNomVlt1_Dsp.Text = String.Format("{0:0.0}", LblVal)

        LblVal = (NumUpDwn_Cnfg_GnNomVlt2.Value) * NumUpDwn_Cnfg_GnVltTrns.Value
        Lbl_Cnfg_GnNomVlt2_Dsp.Text = String.Format("{0:0.0}", LblVal)

        LblVal = (NumUpDwn_Cnfg_GnVltHys.Value) * NumUpDwn_Cnfg_GnVltTrns.Value
        Lbl_Cnfg_GnVltHys_Dsp.Text = String.Format("{0:0}", LblVal)

        LblVal = (NumUpDwn_Cnfg_Vlt_CrnkCt.Value) * NumUpDwn_Cnfg_GnVltTrns.Value
        Lbl_Cnfg_CrnkCVlt_Dsp.Text = String.Format("{0:0}", LblVal)

    End Sub

    ''' <summary>
    ''' Returns a new three-element array of voltage, frequency and rpm for nominal set 1, 2 or 3
    ''' when Slct is 0, 1 or 2. Any other Slct leaves all three elements at the Decimal default of
    ''' 0.
    ''' </summary>
    Private Function NomValSet(ByVal Slct As Integer) As Decimal()
        Dim Value(2) As Decimal
        Select Case Slct
            Case 0
                Value(0) = NumUpDwn_Cnfg_GnNomVlt1.Value
                Value(1) = NumUpDwn_Cnfg_GnNomFrq1.Value
                Value(2) = NumUpDwn_Cnfg_Rpm1.Value
            Case 1
                Value(0) = NumUpDwn_Cnfg_GnNomVlt2.Value
                Value(1) = NumUpDwn_Cnfg_GnNomFrq2.Value
                Value(2) = NumUpDwn_Cnfg_Rpm2.Value
            Case 2
                Value(0) = NumUpDwn_Cnfg_GnNomVlt3.Value
                Value(1) = NumUpDwn_Cnfg_GnNomFrq3.Value
                Value(2) = NumUpDwn_Cnfg_Rpm3.Value
        End Select


        Return Value

    End Function

#End Region


End Class

End Namespace
