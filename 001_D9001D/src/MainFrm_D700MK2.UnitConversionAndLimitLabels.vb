' Fills the configuration controls from the stored device connection status and runs every
' configuration loader in one pass. It also formats pressure and temperature values into alternate
' units and computes chart axis bounds from an Int16 buffer indexed by sensor. Engine RPM limit
' labels come from the three nominal sets that NomValSet reads off the form, each offset by a
' percentage limit. SndMinValBuf is state shared with MaxValFnc and must be allocated before
' MaxValFnc is called. Display helpers catch their own exceptions and return fallback text or
' values; the message box appears only when the debug flag is set.
Imports System.Math
Imports Microsoft.VisualBasic.PowerPacks

Namespace D9001D
Partial Public Class MainFrm_D700MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Per-sensor lower value read by MaxValFnc, indexed by the same SndIx. When an entry is
    ''' negative, the upper bound is kept at least 3 above it. If the array is not allocated,
    ''' MaxValFnc falls into its catch and returns 3.
    ''' </summary>
    Public SndMinValBuf() As Int16

    ''' <summary>
    ''' Copies the stored status into the controls in order. An out-of-range NumericUpDown.Value or
    ''' ComboBox.SelectedIndex throws, and the catch then skips every later assignment, so those
    ''' controls keep their previous contents.
    ''' </summary>
    Public Sub ResetDevConStatus()
        Try

            NumUpDwn_Cnfg_ModBusAdr.Value = MBVariable.DevConStatus.SlvAddrs
            NumUpDwn_Cnfg_ModBusTcpPort.Value = MBVariable.DevConStatus.MbTcpPort

            ChckBx_Cnfg_EthrntEnb.Checked = MBVariable.DevConStatus.EthrntEnb
            ' Each address is a four-element array, with index 0 going to octet 1 and index 3
            ' going to octet 4.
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
            ' The stored index is used directly as the list position, so the combo box items must
            ' be in the same order as the stored baud indices.
            CmbBx_Cnfg_Rs485_Baud.SelectedIndex = MBVariable.DevConStatus.Rs485BaudIx
        Catch ex As Exception
            If MBVariable.DebugMsgViewEnbVar = True Then
                MsgBox("ResetDevConStatus() : ---> " & ex.Message, vbInformation, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Every loader runs no matter what earlier ones return. The result is their plain sum, so it
    ''' cannot show which section produced a nonzero value.
    ''' </summary>
    Public Function GetDeviceCnfgAllFrmFile() As Integer
        Dim RetVal As Integer = 0
        RetVal += InitSetCnfgPrgPrm()
        RetVal += InitSetCnfgElcPrm()
        RetVal += InitSetCnfgEngPrm()
        RetVal += InitSetCnfgExtrPrm()
        RetVal += InitSetCnfgIOPrm()

        RetVal += InitSetCnfgSnd01Prm()
        RetVal += InitSetCnfgSnd23Prm()
        RetVal += InitSetCnfgSnd45Prm()
        RetVal += InitSetCnfgSnd67Prm()

        RetVal += InitSetCnfgCommPrm()
        RetVal += InitSetCnfgSynPrm()

        RetVal += InitSetCnfgInStr1Prm()
        RetVal += InitSetCnfgInStr2Prm()
        RetVal += InitSetCnfgInStr3Prm()
        RetVal += InitSetCnfgInStr4Prm()

        Return RetVal
    End Function

    ''' <summary>
    ''' Converts bar to psi. For example, 2 bar gives 29.00759 psi. Double multiplication gives
    ''' infinity rather than throwing, so in practice the fallback of 0 is not reached from the
    ''' arithmetic.
    ''' </summary>
    Private Function CnvrtBarToPsi(ByVal Val As Double) As Double
        Try
            CnvrtBarToPsi = Val * 14.503795
        Catch ex As Exception
            If MBVariable.DebugMsgViewEnbVar = True Then
                MsgBox("CnvrtBarToPsi() : ---> " & ex.Message, vbInformation, MBVariable.MsgBxPrgTitleStr)
            End If
            CnvrtBarToPsi = 0
        End Try
    End Function

    ''' <summary>
    ''' Converts Celsius to Fahrenheit. For example, 25 gives 77 and -40 gives -40.
    ''' </summary>
    Private Function CnvrtCntToFhr(ByVal Val As Double) As Double
        Try
            CnvrtCntToFhr = (Val * 1.8) + 32.0
        Catch ex As Exception
            If MBVariable.DebugMsgViewEnbVar = True Then
                MsgBox("CnvrtCntToFhr() : ---> " & ex.Message, vbInformation, MBVariable.MsgBxPrgTitleStr)
            End If
            CnvrtCntToFhr = 0
        End Try
    End Function

    ''' <summary>
    ''' TypIx 0 converts pressure and 1 converts temperature, each to one decimal place; for
    ''' example, 1 bar gives "14.5". TypIx 2 gives "---", and any other index returns an empty
    ''' string.
    ''' </summary>
    Private Function CnvrtUnitToUnitStr(ByVal Val As Double, ByVal TypIx As Integer) As String
        Try
            CnvrtUnitToUnitStr = ""
            Select Case TypIx
                Case 0 : CnvrtUnitToUnitStr = String.Format("{0:0.0}", CnvrtBarToPsi(Val))
                Case 1 : CnvrtUnitToUnitStr = String.Format("{0:0.0}", CnvrtCntToFhr(Val))
                Case 2 : CnvrtUnitToUnitStr = "---"
            End Select
        Catch ex As Exception
            If MBVariable.DebugMsgViewEnbVar = True Then
                MsgBox(" CnvrtUnitToUnitStr() : ---> " & ex.Message, vbInformation, MBVariable.MsgBxPrgTitleStr)
            End If
            CnvrtUnitToUnitStr = "???"
        End Try
    End Function

    ''' <summary>
    ''' Returns a two-element array whose element 0 is the base unit and element 1 the converted
    ''' unit, using the same TypIx meanings as CnvrtUnitToUnitStr. Case 2 has no conversion, so its
    ''' second label is a single space.
    ''' </summary>
    Private Function SetUnitLblStr(ByVal TypIx As Integer) As String()
        Try
            ' An upper bound of 1 gives two elements.
            Dim ER() As String = New String(1) {}
            Select Case TypIx
                Case 0
                    ER(0) = "Bar" : ER(1) = "Psi"
                Case 1
                    ER(0) = "°C" : ER(1) = "°F"
                Case 2
                    ER(0) = "%" : ER(1) = " "
                Case Else
                    ER(0) = "---" : ER(1) = "---"
            End Select
            SetUnitLblStr = ER
        Catch ex As Exception
            If MBVariable.DebugMsgViewEnbVar = True Then
                MsgBox(" SetUnitLblStr() : ---> " & ex.Message, vbInformation, MBVariable.MsgBxPrgTitleStr)
            End If
            Dim ER(1) As String
            ER(0) = "???" : ER(1) = "???"
            SetUnitLblStr = ER
        End Try
    End Function

    ''' <summary>
    ''' Scans the 16 entries in column 1 of row SndIx. Because the search starts at 0, a row with
    ''' only negative values yields a peak of 0.
    ''' </summary>
    Private Function MaxValFnc(ByVal ValBuf(,,) As Int16, ByVal SndIx As Integer) As Int16
        Try
            Dim ii As Integer
            MaxValFnc = 0
            For ii = 0 To 15
                If ValBuf(SndIx, ii, 1) > MaxValFnc Then
                    MaxValFnc = ValBuf(SndIx, ii, 1)
                End If
            Next
            ' Applies a floor so the axis always has some span. For example, a minimum of -10
            ' gives a floor of -7, so a peak of 0 stays 0. A minimum of -1 gives a floor of 2,
            ' which after scaling shows as 2.
            If SndMinValBuf(SndIx) < 0 Then
                If MaxValFnc < (SndMinValBuf(SndIx) + 3) Then
                    MaxValFnc = SndMinValBuf(SndIx) + 3
                End If
            Else
                If MaxValFnc < 3 Then MaxValFnc = 3
            End If
            ' Scale the peak up by ten percent for chart headroom. The Double result is rounded
            ' back into Int16, so 20 gives 22 and 3 gives 3.3, shown as 3. A peak above 29788
            ' is held at Int16's largest value.
            MaxValFnc = Math.Min((110 * MaxValFnc) / 100, Short.MaxValue)
        Catch ex As Exception
            If False Then
                MsgBox(" MaxValFnc() : ---> " & ex.Message, vbInformation, MBVariable.MsgBxPrgTitleStr)
            End If
            ' Any failure, such as SndIx beyond the buffer bounds or SndMinValBuf not allocated,
            ' returns 3.
            MaxValFnc = 3
        End Try
    End Function

    ''' <summary>
    ''' Scans the same 16 column-1 entries as MaxValFnc. Starting from 0 means only negative values
    ''' move the result.
    ''' </summary>
    Private Function MinValFnc(ByVal ValBuf(,,) As Int16, ByVal SndIx As Integer) As Int16
        Try
            Dim ii As Integer
            MinValFnc = 0
            For ii = 0 To 15
                If ValBuf(SndIx, ii, 1) < MinValFnc Then
                    MinValFnc = ValBuf(SndIx, ii, 1)
                End If
            Next
            ' A nonnegative minimum pins the axis at 0. A negative minimum is pushed 10 percent
            ' lower and rounded back to Int16, so -20 gives -22 and -3 gives -3. Below about
            ' -29789 the scaled value no longer fits in Int16, and the resulting overflow lands in
            ' the catch, which returns 0.
            If MinValFnc >= 0 Then
                MinValFnc = 0
            Else
                MinValFnc = (110 * MinValFnc) / 100
            End If
        Catch ex As Exception
            If False Then
                MsgBox(" MinValFnc() : ---> " & ex.Message, vbInformation, MBVariable.MsgBxPrgTitleStr)
            End If
            MinValFnc = 0
        End Try
    End Function

    ''' <summary>
    ''' The value 255 (&amp;HFF) selects the branch in each limit label setter that refreshes every
    ''' row at once.
    ''' </summary>
    Private Sub InitScndValLbl()
        EngRpmLimLblSet(255)
        GensVoltLimLblSet(255)
        GensFrqLimLblSet(255)
        MainsVoltLimLblSet(255)
        MainsFrqLimLblSet(255)
    End Sub

    ''' <summary>
    ''' RowIx 0 to 3 picks one limit control, and each row writes three labels, one per nominal set.
    ''' Each label shows nominal RPM × (1 + percent / 100), rounded to a whole number; for example,
    ''' 1500 with a limit of -10 shows "1350". Any other RowIx leaves the labels unchanged.
    ''' </summary>
    Private Sub EngRpmLimLblSet(ByVal RowIx As Integer)
        Dim RetDecA() As Decimal
        Dim RetDecB() As Decimal
        Dim RetDecC() As Decimal

        RetDecA = NomValSet(0)
        RetDecB = NomValSet(1)
        RetDecC = NomValSet(2)

        ' FrzVolt1 to FrzVolt3 take element 2 of each set, which NomValSet fills from the Rpm
        ' controls.
        Dim FrzVolt1 As Decimal = RetDecA(2)
        Dim FrzVolt2 As Decimal = RetDecB(2)
        Dim FrzVolt3 As Decimal = RetDecC(2)
        Dim ValSgn As Decimal

        Select Case RowIx
            Case 0
                ValSgn = FrzVolt1 + ((FrzVolt1 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value) / 100)
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val.Text = String.Format("{0:0}", ValSgn)
                ValSgn = FrzVolt2 + ((FrzVolt2 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value) / 100)
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val1.Text = String.Format("{0:0}", ValSgn)
                ValSgn = FrzVolt3 + ((FrzVolt3 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value) / 100)
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val2.Text = String.Format("{0:0}", ValSgn)
            Case 1
                ValSgn = FrzVolt1 + ((FrzVolt1 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value) / 100)
                Lbl_Cnfg_WrnLLim_Rpm_Val.Text = String.Format("{0:0}", ValSgn)
                ValSgn = FrzVolt2 + ((FrzVolt2 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value) / 100)
                Lbl_Cnfg_WrnLLim_Rpm_Val1.Text = String.Format("{0:0}", ValSgn)
                ValSgn = FrzVolt3 + ((FrzVolt3 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value) / 100)
                Lbl_Cnfg_WrnLLim_Rpm_Val2.Text = String.Format("{0:0}", ValSgn)
            Case 2
                ValSgn = FrzVolt1 + ((FrzVolt1 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value) / 100)
                Lbl_Cnfg_WrnHLim_Rpm_Val.Text = String.Format("{0:0}", ValSgn)
                ValSgn = FrzVolt2 + ((FrzVolt2 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value) / 100)
                Lbl_Cnfg_WrnHLim_Rpm_Val1.Text = String.Format("{0:0}", ValSgn)
                ValSgn = FrzVolt3 + ((FrzVolt3 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value) / 100)
                Lbl_Cnfg_WrnHLim_Rpm_Val2.Text = String.Format("{0:0}", ValSgn)
            Case 3
                ValSgn = FrzVolt1 + ((FrzVolt1 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value) / 100)
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val.Text = String.Format("{0:0}", ValSgn)
                ValSgn = FrzVolt2 + ((FrzVolt2 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value) / 100)
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val1.Text = String.Format("{0:0}", ValSgn)
                ValSgn = FrzVolt3 + ((FrzVolt3 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value) / 100)
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val2.Text = String.Format("{0:0}", ValSgn)
            ' This branch repeats rows 0 to 3 in order, so a change to any row's formula must be
            ' made here as well.
            Case &HFF
                ValSgn = FrzVolt1 + ((FrzVolt1 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value) / 100)
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val.Text = String.Format("{0:0}", ValSgn)
                ValSgn = FrzVolt2 + ((FrzVolt2 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value) / 100)
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val1.Text = String.Format("{0:0}", ValSgn)
                ValSgn = FrzVolt3 + ((FrzVolt3 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value) / 100)
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val2.Text = String.Format("{0:0}", ValSgn)

                ValSgn = FrzVolt1 + ((FrzVolt1 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value) / 100)
                Lbl_Cnfg_WrnLLim_Rpm_Val.Text = String.Format("{0:0}", ValSgn)
                ValSgn = FrzVolt2 + ((FrzVolt2 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value) / 100)
                Lbl_Cnfg_WrnLLim_Rpm_Val1.Text = String.Format("{0:0}", ValSgn)
                ValSgn = FrzVolt3 + ((FrzVolt3 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value) / 100)
                Lbl_Cnfg_WrnLLim_Rpm_Val2.Text = String.Format("{0:0}", ValSgn)

                ValSgn = FrzVolt1 + ((FrzVolt1 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value) / 100)
                Lbl_Cnfg_WrnHLim_Rpm_Val.Text = String.Format("{0:0}", ValSgn)
                ValSgn = FrzVolt2 + ((FrzVolt2 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value) / 100)
                Lbl_Cnfg_WrnHLim_Rpm_Val1.Text = String.Format("{0:0}", ValSgn)
                ValSgn = FrzVolt3 + ((FrzVolt3 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value) / 100)
                Lbl_Cnfg_WrnHLim_Rpm_Val2.Text = String.Format("{0:0}", ValSgn)

                ValSgn = FrzVolt1 + ((FrzVolt1 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value) / 100)
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val.Text = String.Format("{0:0}", ValSgn)
                ValSgn = FrzVolt2 + ((FrzVolt2 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value) / 100)
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val1.Text = String.Format("{0:0}", ValSgn)
                ValSgn = FrzVolt3 + ((FrzVolt3 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value) / 100)
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val2.Text = String.Format("{0:0}", ValSgn)
        End Select
    End Sub

    ''' <summary>
    ''' Shows each raw control value, then the same value multiplied by the GnVltTrns ratio. The
    ''' hysteresis and crank values are shown as whole numbers, the others to one decimal place.
    ''' </summary>
    Private Sub RfrshDisplydVal()
        Dim Dval As Decimal
        Dval = 0D

        Dval = NumUpDwn_Cnfg_GnVltTrns.Value
        Lbl_Cnfg_GnVltTrns_DspVal.Text = String.Format("{0:0.0}", Dval)
        Dval = NumUpDwn_Cnfg_GnNomVlt1.Value
        Lbl_Cnfg_GnNomVlt1_PrmVal.Text = String.Format("{0:0.0}", Dval)
        Dval = NumUpDwn_Cnfg_GnNomVlt2.Value
        Lbl_Cnfg_GnNomVlt2_PrmVal.Text = String.Format("{0:0.0}", Dval)
        Dval = NumUpDwn_Cnfg_GnVltHys.Value
        Lbl_Cnfg_GnVltHys_PrmVal.Text = String.Format("{0:0}", Dval)
        Dval = NumUpDwn_Cnfg_Vlt_CrnkCt.Value
        Lbl_Cnfg_CrnkCVlt_PrmVal.Text = String.Format("{0:0}", Dval)
        ' For example, a GnNomVlt1 of 230 with a GnVltTrns of 2.0 shows "460.0".
        Dval = NumUpDwn_Cnfg_GnNomVlt1.Value * NumUpDwn_Cnfg_GnVltTrns.Value
        Lbl_Cnfg_GnNomVlt1_Dsp.Text = String.Format("{0:0.0}", Dval)
        Dval = NumUpDwn_Cnfg_GnNomVlt2.Value * NumUpDwn_Cnfg_GnVltTrns.Value
        Lbl_Cnfg_GnNomVlt2_Dsp.Text = String.Format("{0:0.0}", Dval)
        Dval = NumUpDwn_Cnfg_GnVltHys.Value * NumUpDwn_Cnfg_GnVltTrns.Value
        Lbl_Cnfg_GnVltHys_Dsp.Text = String.Format("{0:0}", Dval)
        Dval = NumUpDwn_Cnfg_Vlt_CrnkCt.Value * NumUpDwn_Cnfg_GnVltTrns.Value
        Lbl_Cnfg_CrnkCVlt_Dsp.Text = String.Format("{0:0}", Dval)
    End Sub

    ''' <summary>
    ''' Returns {voltage, frequency, rpm} for set 0, 1 or 2, and callers read the result by
    ''' position. Any other Slct returns three zeros, which makes every derived limit 0.
    ''' </summary>
    Private Function NomValSet(ByVal Slct As Integer) As Decimal()
        Dim ValArr(2) As Decimal

        Select Case Slct
            Case 0
                ValArr(0) = NumUpDwn_Cnfg_GnNomVlt1.Value
                ValArr(1) = NumUpDwn_Cnfg_GnNomFrq1.Value
                ValArr(2) = NumUpDwn_Cnfg_Rpm1.Value
            Case 1
                ValArr(0) = NumUpDwn_Cnfg_GnNomVlt2.Value
                ValArr(1) = NumUpDwn_Cnfg_GnNomFrq2.Value
                ValArr(2) = NumUpDwn_Cnfg_Rpm2.Value
            Case 2
                ValArr(0) = NumUpDwn_Cnfg_GnNomVlt3.Value
                ValArr(1) = NumUpDwn_Cnfg_GnNomFrq3.Value
                ValArr(2) = NumUpDwn_Cnfg_Rpm3.Value
        End Select
        Return ValArr
    End Function
End Class
End Namespace
