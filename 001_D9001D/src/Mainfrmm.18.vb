' Part of the main form that copies stored device connection settings into the configuration
' controls and adds up the result codes of a fixed chain of InitSetCnfg loaders. It also holds
' helpers that convert bar to psi and Celsius to Fahrenheit for display, and helpers that work out
' upper and lower bounds from a sample buffer with a ten percent margin. The remaining helpers
' rewrite read-only labels from the numeric up-down controls. The form's controls and SndMinValBuf
' are the shared state. MaxValFnc reads SndMinValBuf at SndIx, so that array must be allocated and
' long enough before it is called; otherwise the Catch returns 3.
Namespace D9001D
Partial Public Class MainFrmm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The Val2 labels show RPM limits based on nominal set 2 (NomValSet(2)), and the Val1 labels
    ''' below show them based on set 1. EngRpmLimLblSet writes both.
    ''' </summary>
    Friend WithEvents Lbl_Cnfg_ShtDwnHLim_Rpm_Val2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_WrnHLim_Rpm_Val2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_WrnLLim_Rpm_Val2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_ShtDwnLLim_Rpm_Val2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_ShtDwnHLim_Rpm_Val1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_WrnHLim_Rpm_Val1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_WrnLLim_Rpm_Val1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_ShtDwnLLim_Rpm_Val1 As System.Windows.Forms.Label

#Region "-------------------------------- variable --------------------------------"
    ''' <summary>
    ''' Per-index lower values read by MaxValFnc. When an entry is negative, that entry plus 3
    ''' becomes the floor of the computed maximum for the same SndIx.
    ''' </summary>
    Public SndMinValBuf() As Short
#End Region
#Region "-------------------------------- Property --------------------------------"
#End Region
#Region "-------------------------------- Function --------------------------------"

    ''' <summary>
    ''' Pushes the values held in MBVariable.DevConStatus into the configuration controls, one
    ''' control at a time. A NumericUpDown throws if Value is outside its Minimum..Maximum, and a
    ''' ComboBox throws if SelectedIndex is out of range. The first failing assignment jumps to the
    ''' Catch, so every control after it keeps its previous value, and the message box is behind If
    ''' False, so nothing is shown.
    ''' </summary>
    Public Sub ResetDevConStatus()
        Try
            NumUpDwn_Cnfg_ModBusAdr.Value = MBVariable.DevConStatus.SlvAddrs
            NumUpDwn_Cnfg_ModBusTcpPort.Value = MBVariable.DevConStatus.MbTcpPort
            ChckBx_Cnfg_EthrntEnb.Checked = MBVariable.DevConStatus.EthrntEnb
            ' Each address is stored as a four-element array, and element 0 goes to the Oct1 box.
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
            ' Rs485BaudIx is used directly as a list position, so it must be between -1 and the
            ' item count minus 1.
            CmbBx_Cnfg_Rs485_Baud.SelectedIndex = MBVariable.DevConStatus.Rs485BaudIx
        Catch ex As Exception
            If False Then MsgBox("ResetDevConStatus() : ---> " & ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub


    ''' <summary>
    ''' Runs every configuration loader in a fixed order and returns the plain integer sum of their
    ''' results. The total cannot show which loader produced a non-zero value. A result of 0 only
    ''' means the individual results summed to zero.
    ''' </summary>
    Public Function GetDeviceCnfgAllFrmFile() As Integer
        ' The sum starts at zero, so the result is exactly the total of the loader results.
        Dim RtnVar As Integer = &H0
        '======== Program Configuration  Parameter =========
        RtnVar += InitSetCnfgPrgPrm()
        '========  Electrical Configuration =========
        RtnVar += InitSetCnfgElcPrm()
        '========  Engine Configuration =========
        RtnVar += InitSetCnfgEngPrm()
        '========  Extra Digital Input Configuration =========
        RtnVar += InitSetCnfgExtrPrm()
        '========  Input Output Configuration =========
        RtnVar += InitSetCnfgIOPrm()
        '======== Communication  Parameter ==================
        RtnVar += InitSetCnfgSnd01Prm()
        RtnVar += InitSetCnfgSnd23Prm()
        RtnVar += InitSetCnfgSnd45Prm()
        RtnVar += InitSetCnfgSnd67Prm()
        RtnVar += InitSetCnfgCommPrm()
        '======== SynParam ==================
        RtnVar += InitSetCnfgSynPrm()
        '======= Input Range Parameter  ==================
        RtnVar += InitSetCnfgInStr1Prm()
        RtnVar += InitSetCnfgInStr2Prm()
        RtnVar += InitSetCnfgInStr3Prm()
        RtnVar += InitSetCnfgInStr4Prm()

        ' No loader result stops the chain. Every loader runs even if an earlier one returned
        ' non-zero.
        Return RtnVar
    End Function

#Region "-------------------------------- Function --------------------------------"

    ''' <summary>
    ''' Multiplies by the bar-to-psi factor. For example, 2 bar gives 29.00759 psi.
    ''' </summary>
    Private Function CnvrtBarToPsi(ByVal Val As Double) As Double
        Try
            Dim RtnVlu As Double
            RtnVlu = Val * 14.503795#
            Return RtnVlu
        Catch ex As Exception
            If False Then MsgBox("CnvrtBarToPsi() : ---> " & ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MBVariable.MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Standard Celsius-to-Fahrenheit formula. For example, 100 gives 212, and -40 gives -40.
    ''' </summary>
    Private Function CnvrtCntToFhr(ByVal Val As Double) As Double
        Try
            Dim RtnVlu As Double
            RtnVlu = (Val * 1.8#) + 32.0#
            Return RtnVlu
        Catch ex As Exception
            If False Then MsgBox("CnvrtCntToFhr() : ---> " & ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MBVariable.MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Returns the converted value as text with one decimal. With TypIx 0, 2 bar becomes "29.0".
    ''' With TypIx 1, 25 becomes "77.0". TypIx 2 gives "---", any other TypIx falls through and
    ''' returns the empty string, and an exception returns "???".
    ''' </summary>
    Private Function CnvrtUnitToUnitStr(ByVal Val As Double, ByVal TypIx As Integer) As String
        Try
            Dim RtnStr As String = ""
            Select Case TypIx
                Case 0
                    '' From Bar To Psi 
                    RtnStr = String.Format("{0:0.0}", CnvrtBarToPsi(Val))
                Case 1
                    '' From C To F 
                    RtnStr = String.Format("{0:0.0}", CnvrtCntToFhr(Val))
                Case 2
                    RtnStr = "---"
            End Select
            Return RtnStr
        Catch ex As Exception
            If False Then MsgBox(" CnvrtUnitToUnitStr() : ---> " & ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MBVariable.MsgBxPrgTitleStr)
            Return "???"
        End Try
    End Function
    ''' <summary>
    ''' Returns a two-element array holding the source unit and the converted unit for the same
    ''' TypIx that CnvrtUnitToUnitStr uses. For TypIx 2 the second label is a blank space while the
    ''' converted text is "---". Any unknown TypIx gives "---" for both.
    ''' </summary>
    Private Function SetUnitLblStr(ByVal TypIx As Integer) As String()
        Try
            Dim RtnStr(0 To 1) As String
            Select Case TypIx
                Case 0
                    '' From Bar To Psi 
                    RtnStr(0) = "Bar" : RtnStr(1) = "Psi"
                Case 1
                    '' From C To F 
                    RtnStr(0) = "°C" : RtnStr(1) = "°F"
                Case 2
                    RtnStr(0) = "%" : RtnStr(1) = " "
                Case Else
                    RtnStr(0) = "---" : RtnStr(1) = "---"
            End Select
            Return RtnStr
        Catch ex As Exception
            If False Then MsgBox(" SetUnitLblStr() : ---> " & ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MBVariable.MsgBxPrgTitleStr)
            Dim RtnStr(0 To 1) As String
            RtnStr(0) = "???" : RtnStr(1) = "???"
            Return RtnStr
        End Try
    End Function
    ''' <summary>
    ''' Finds the largest value at position 1 across the 16 entries ValBuf(SndIx, 0..15, 1), raises
    ''' it to a floor, and adds 10 percent. The running maximum starts at 0, so if every entry is
    ''' negative the result before scaling is 0. If ValBuf is too small for these indexes, or
    ''' SndMinValBuf does not cover SndIx, the Catch returns 3.
    ''' </summary>
    Private Function MaxValFnc(ByVal ValBuf(,,) As Short, ByVal SndIx As Integer) As Short
        Try
            Dim Intg As Integer : Dim MxVal As Short = 0S
            For Intg = 0 To 15
                If ValBuf(SndIx, Intg, 1) > MxVal Then MxVal = ValBuf(SndIx, Intg, 1)
            Next
            ' The floor only takes effect when it is above the maximum found. With
            ' SndMinValBuf(SndIx) = -1 the floor is 2, so a maximum of 0 becomes 2 and then 2.2,
            ' which CShort rounds to 2. With a non-negative entry the floor is 3, so 0 becomes 3
            ' and then 3.3, which rounds to 3.
            If SndMinValBuf(SndIx) < 0 Then
                If MxVal < (SndMinValBuf(SndIx) + 3) Then MxVal = SndMinValBuf(SndIx) + 3
            Else
                If MxVal < 3 Then MxVal = 3
            End If
            ' The "/" operator gives a Double, and CShort rounds it, so 50 becomes 55 and 7
            ' becomes 8 (from 7.7). The Math.Min cap is needed because 32767 times 1.1 is above
            ' Short.MaxValue, and CShort would throw on that value.
            MxVal = CShort(Math.Min(110 * MxVal / 100, Short.MaxValue))
            Return MxVal
        Catch ex As Exception
            If False Then MsgBox(" MaxValFnc() : ---> " & ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MBVariable.MsgBxPrgTitleStr)
            Return 3
        End Try
    End Function
    ''' <summary>
    ''' Finds the smallest value at position 1 across the 16 entries, with the running minimum
    ''' starting at 0. A result of zero or more is reported as 0. A negative result is widened by 10
    ''' percent, so -50 becomes -55. Below about -29789, the widened value drops under
    ''' Short.MinValue, CShort throws, and the Catch returns 0.
    ''' </summary>
    Private Function MinValFnc(ByVal ValBuf(,,) As Short, ByVal SndIx As Integer) As Short
        Try
            Dim Intg As Integer : Dim MnVal As Short = 0S
            For Intg = 0 To 15
                If ValBuf(SndIx, Intg, 1) < MnVal Then MnVal = ValBuf(SndIx, Intg, 1)
            Next
            If MnVal >= 0 Then
                MnVal = 0
            Else
                MnVal = CShort(110 * MnVal / 100)
            End If


            Return MnVal
        Catch ex As Exception
            If False Then MsgBox(" MinValFnc() : ---> " & ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MBVariable.MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' 255 is the row index that EngRpmLimLblSet handles as "all four rows", so every limit label
    ''' is refreshed in one pass.
    ''' </summary>
    Private Sub InitScndValLbl()
        Const AllRow As Integer = 255
        EngRpmLimLblSet(AllRow)
        GensVoltLimLblSet(AllRow)
        GensFrqLimLblSet(AllRow)
        MainsVoltLimLblSet(AllRow)
        MainsFrqLimLblSet(AllRow)
    End Sub
    ''' <summary>
    ''' For the chosen row (0 to 3), computes nominal RPM × (1 + percent / 100) for each of the
    ''' three nominal sets and writes it with no decimals. For example, a nominal 1500 RPM with -10
    ''' in the up-down gives 1500 + (-150) = 1350. Any RowIx other than 0 to 3 and 255 changes
    ''' nothing.
    ''' </summary>
    Private Sub EngRpmLimLblSet(ByVal RowIx As Integer)
        ' Element 2 of each NomValSet array is the RPM for that set.
        Dim DtWork() As Decimal = NomValSet(0) : Dim DtWork1() As Decimal = NomValSet(1) : Dim DtWork2() As Decimal = NomValSet(2)
        Dim RPM As Decimal = DtWork(2) : Dim RPM1 As Decimal = DtWork1(2) : Dim RPM2 As Decimal = DtWork2(2) : Dim NewVal As Decimal

        Select Case RowIx
            Case 0
                NewVal = RPM + ((RPM * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value) / 100)
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val.Text = String.Format("{0:0}", NewVal)
                NewVal = RPM1 + ((RPM1 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value) / 100)
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val1.Text = String.Format("{0:0}", NewVal)
                NewVal = RPM2 + ((RPM2 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value) / 100)
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val2.Text = String.Format("{0:0}", NewVal)
            Case 1
                NewVal = RPM + ((RPM * NumUpDwn_Cnfg_WrnLLim_Rpm.Value) / 100)
                Lbl_Cnfg_WrnLLim_Rpm_Val.Text = String.Format("{0:0}", NewVal)
                NewVal = RPM1 + ((RPM1 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value) / 100)
                Lbl_Cnfg_WrnLLim_Rpm_Val1.Text = String.Format("{0:0}", NewVal)
                NewVal = RPM2 + ((RPM2 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value) / 100)
                Lbl_Cnfg_WrnLLim_Rpm_Val2.Text = String.Format("{0:0}", NewVal)
            Case 2
                NewVal = RPM + ((RPM * NumUpDwn_Cnfg_WrnHLim_Rpm.Value) / 100)
                Lbl_Cnfg_WrnHLim_Rpm_Val.Text = String.Format("{0:0}", NewVal)
                NewVal = RPM1 + ((RPM1 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value) / 100)
                Lbl_Cnfg_WrnHLim_Rpm_Val1.Text = String.Format("{0:0}", NewVal)
                NewVal = RPM2 + ((RPM2 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value) / 100)
                Lbl_Cnfg_WrnHLim_Rpm_Val2.Text = String.Format("{0:0}", NewVal)
            Case 3
                NewVal = RPM + ((RPM * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value) / 100)
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val.Text = String.Format("{0:0}", NewVal)
                NewVal = RPM1 + ((RPM1 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value) / 100)
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val1.Text = String.Format("{0:0}", NewVal)
                NewVal = RPM2 + ((RPM2 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value) / 100)
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val2.Text = String.Format("{0:0}", NewVal)
            ' Repeats cases 0, 1, 2 and 3 in that order, so all twelve labels are updated from the
            ' current up-down values.
            Case 255
                NewVal = RPM + ((RPM * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value) / 100)
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val.Text = String.Format("{0:0}", NewVal)
                NewVal = RPM1 + ((RPM1 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value) / 100)
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val1.Text = String.Format("{0:0}", NewVal)
                NewVal = RPM2 + ((RPM2 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value) / 100)
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val2.Text = String.Format("{0:0}", NewVal)
                NewVal = RPM + ((RPM * NumUpDwn_Cnfg_WrnLLim_Rpm.Value) / 100)
                Lbl_Cnfg_WrnLLim_Rpm_Val.Text = String.Format("{0:0}", NewVal)
                NewVal = RPM1 + ((RPM1 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value) / 100)
                Lbl_Cnfg_WrnLLim_Rpm_Val1.Text = String.Format("{0:0}", NewVal)
                NewVal = RPM2 + ((RPM2 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value) / 100)
                Lbl_Cnfg_WrnLLim_Rpm_Val2.Text = String.Format("{0:0}", NewVal)
                NewVal = RPM + ((RPM * NumUpDwn_Cnfg_WrnHLim_Rpm.Value) / 100)
                Lbl_Cnfg_WrnHLim_Rpm_Val.Text = String.Format("{0:0}", NewVal)
                NewVal = RPM1 + ((RPM1 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value) / 100)
                Lbl_Cnfg_WrnHLim_Rpm_Val1.Text = String.Format("{0:0}", NewVal)
                NewVal = RPM2 + ((RPM2 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value) / 100)
                Lbl_Cnfg_WrnHLim_Rpm_Val2.Text = String.Format("{0:0}", NewVal)
                NewVal = RPM + ((RPM * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value) / 100)
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val.Text = String.Format("{0:0}", NewVal)
                NewVal = RPM1 + ((RPM1 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value) / 100)
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val1.Text = String.Format("{0:0}", NewVal)
                NewVal = RPM2 + ((RPM2 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value) / 100)
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val2.Text = String.Format("{0:0}", NewVal)
        End Select
    End Sub
    ''' <summary>
    ''' Copies the raw up-down values into their parameter labels. It then writes each value
    ''' multiplied by the NumUpDwn_Cnfg_GnVltTrns value into the display labels. For example, a
    ''' factor of 2 with a nominal 230 shows "460.0". The hysteresis and crank values use no
    ''' decimals, and the nominal values use one decimal.
    ''' </summary>
    Private Sub RfrshDisplydVal()
        Dim NewVal As Decimal = 0
        NewVal = NumUpDwn_Cnfg_GnVltTrns.Value
        Lbl_Cnfg_GnVltTrns_DspVal.Text = String.Format("{0:0.0}", NewVal)
        NewVal = NumUpDwn_Cnfg_GnNomVlt1.Value
        Lbl_Cnfg_GnNomVlt1_PrmVal.Text = String.Format("{0:0.0}", NewVal)
        NewVal = NumUpDwn_Cnfg_GnNomVlt2.Value
        Lbl_Cnfg_GnNomVlt2_PrmVal.Text = String.Format("{0:0.0}", NewVal)
        NewVal = NumUpDwn_Cnfg_GnVltHys.Value
        Lbl_Cnfg_GnVltHys_PrmVal.Text = String.Format("{0:0}", NewVal)
        NewVal = NumUpDwn_Cnfg_Vlt_CrnkCt.Value
        Lbl_Cnfg_CrnkCVlt_PrmVal.Text = String.Format("{0:0}", NewVal)

        ' The product is Decimal times Decimal, so no floating-point rounding happens before
        ' formatting.
        NewVal = NumUpDwn_Cnfg_GnNomVlt1.Value * NumUpDwn_Cnfg_GnVltTrns.Value
        Lbl_Cnfg_GnNomVlt1_Dsp.Text = String.Format("{0:0.0}", NewVal)
        NewVal = NumUpDwn_Cnfg_GnNomVlt2.Value * NumUpDwn_Cnfg_GnVltTrns.Value
        Lbl_Cnfg_GnNomVlt2_Dsp.Text = String.Format("{0:0.0}", NewVal)
        NewVal = NumUpDwn_Cnfg_GnVltHys.Value * NumUpDwn_Cnfg_GnVltTrns.Value
        Lbl_Cnfg_GnVltHys_Dsp.Text = String.Format("{0:0}", NewVal)
        NewVal = NumUpDwn_Cnfg_Vlt_CrnkCt.Value * NumUpDwn_Cnfg_GnVltTrns.Value
        Lbl_Cnfg_CrnkCVlt_Dsp.Text = String.Format("{0:0}", NewVal)
    End Sub
    ''' <summary>
    ''' Builds a new three-element array holding the voltage, frequency and RPM of nominal set 0, 1
    ''' or 2. Any other Slct leaves all three elements at the Decimal default of 0. Callers index
    ''' into this array, so the element order matters.
    ''' </summary>
    Private Function NomValSet(ByVal Slct As Integer) As Decimal()
        Dim NomVal(0 To 2) As Decimal
        Select Case Slct
            Case 0
                NomVal(0) = NumUpDwn_Cnfg_GnNomVlt1.Value
                NomVal(1) = NumUpDwn_Cnfg_GnNomFrq1.Value
                NomVal(2) = NumUpDwn_Cnfg_Rpm1.Value
            Case 1
                NomVal(0) = NumUpDwn_Cnfg_GnNomVlt2.Value
                NomVal(1) = NumUpDwn_Cnfg_GnNomFrq2.Value
                NomVal(2) = NumUpDwn_Cnfg_Rpm2.Value
            Case 2
                NomVal(0) = NumUpDwn_Cnfg_GnNomVlt3.Value
                NomVal(1) = NumUpDwn_Cnfg_GnNomFrq3.Value
                NomVal(2) = NumUpDwn_Cnfg_Rpm3.Value
        End Select
        Return NomVal
    End Function
#End Region

#End Region

End Class
End Namespace
