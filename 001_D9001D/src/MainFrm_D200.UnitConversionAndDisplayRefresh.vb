' Keeps the configuration form's derived labels in step with its numeric inputs and moves settings
' between the form and other code. Bulk routines run fixed sequences of page-read and
' parameter-init calls, and the connection pair copies the address and TCP port values between two
' inputs and MBVariable.DevConStatus. Helpers convert bar to psi and Celsius to Fahrenheit and
' pick matching unit labels by the same type index. MaxValFnc and MinValFnc derive a padded range
' from one slice of a three-dimensional Short buffer. Engine speed limit labels are computed from
' the three nominal sets that NomValSet reads off the form, and RfrshDisplydVal shows generator
' voltage inputs before and after scaling by the transform ratio.
Imports System
Imports System.IO.Ports
Imports System.Windows.Forms

Namespace D9001D
Partial Public Class MainFrm_D200
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Per-index lower bounds read by MaxValFnc. It needs an element for every SndIx passed there,
    ''' or the lookup throws and MaxValFnc returns its fallback of 3.
    ''' </summary>
    Public SndMinValBuf() As Short

    ''' <summary>
    ''' Runs the page reads first and then the parameter init calls, in this fixed order. If any
    ''' call throws, every call after it is skipped, and since the message branch is guarded by
    ''' False nothing is reported to the user.
    ''' </summary>
    Private Sub GetAllPageCnfgData()
        Try
            Call GetPageModuleConfig()
            Call GetPageGensConfig()
            Call GetPageMainsConfig()
            Call GetPageEngineConfig()
            Call GetPageCommConfig()
            Call GetPageStdInConfig()
            Call GetPageStdOutConfig()
            Call GetPageSnd1Config()
            Call GetPageSnd2Config()
            Call GetPageSnd3Config()

            Call InitGetCnfgPrgPrm()
            Call InitGetCnfgElcPrm()
            Call InitGetCnfgEngPrm()
            Call InitGetCnfgExtrPrm()
            Call InitGetCnfgIOPrm()
            Call InitGetCnfgSnd01Prm()
            Call InitGetCnfgSnd23Prm()
            Call InitGetCnfgSnd45Prm()
            Call InitGetCnfgSnd67Prm()
            Call InitGetCnfgCommPrm()
            Call InitGetCnfgSynPrm()

            Call InitGetCnfgInStr1Prm()
            Call InitGetCnfgInStr2Prm()
            Call InitGetCnfgInStr3Prm()
            Call InitGetCnfgInStr4Prm()

        Catch ex As Exception
            If (False) Then
                MsgBox("GetAllPageCnfgData() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Copies the two numeric inputs into the shared MBVariable.DevConStatus. ResetDevConStatus
    ''' does the reverse, putting the stored values back over any unsaved edits.
    ''' </summary>
    Public Sub GetDevConStatus()
        Try
            MBVariable.DevConStatus.SlvAddrs = NumUpDwn_Cnfg_ModBusAdr.Value
            MBVariable.DevConStatus.MbTcpPort = NumUpDwn_Cnfg_ModBusTcpPort.Value
        Catch ex As Exception
            If (False) Then
                MsgBox("GetDevConStatus() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Assigning a Value outside a NumericUpDown's Minimum to Maximum range throws
    ''' ArgumentOutOfRangeException. Here it is caught silently, and if the address assignment
    ''' throws, the port is left unchanged.
    ''' </summary>
    Public Sub ResetDevConStatus()
        Try
            NumUpDwn_Cnfg_ModBusAdr.Value = MBVariable.DevConStatus.SlvAddrs
            NumUpDwn_Cnfg_ModBusTcpPort.Value = MBVariable.DevConStatus.MbTcpPort
        Catch ex As Exception
            If (False) Then
                MsgBox("ResetDevConStatus() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Adds up the results of fifteen InitSet calls and returns the total, so the caller learns
    ''' only the sum, not which call produced which part. Every call runs even when an earlier one
    ''' returns non-zero. There is no Try here, so an exception ends the sequence and reaches the
    ''' caller.
    ''' </summary>
    Public Function GetDeviceCnfgAllFrmFile() As Integer
        Dim RtnVal As Integer

        RtnVal = 0
        RtnVal += InitSetCnfgPrgPrm()
        RtnVal += InitSetCnfgElcPrm()
        RtnVal += InitSetCnfgEngPrm()
        RtnVal += InitSetCnfgExtrPrm()
        RtnVal += InitSetCnfgIOPrm()
        RtnVal += InitSetCnfgSnd01Prm()
        RtnVal += InitSetCnfgSnd23Prm()
        RtnVal += InitSetCnfgSnd45Prm()
        RtnVal += InitSetCnfgSnd67Prm()
        RtnVal += InitSetCnfgCommPrm()
        RtnVal += InitSetCnfgSynPrm()

        RtnVal += InitSetCnfgInStr1Prm()
        RtnVal += InitSetCnfgInStr2Prm()
        RtnVal += InitSetCnfgInStr3Prm()
        RtnVal += InitSetCnfgInStr4Prm()

        Return RtnVal
    End Function

    ''' <summary>
    ''' Multiplies by the bar-to-psi factor, for example 2 bar gives 29.00759 psi.
    ''' </summary>
    Private Function CnvrtBarToPsi(ByVal Val As Double) As Double
        Dim RtnVal As Double
        Try
            RtnVal = Val * 14.503795
            Return RtnVal
        Catch ex As Exception
            If (False) Then
                MsgBox("CnvrtBarToPsi() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
            Return 0.0
        End Try
    End Function
    ''' <summary>
    ''' Celsius to Fahrenheit: 100 gives 212 and -40 gives -40.
    ''' </summary>
    Private Function CnvrtCntToFhr(ByVal Val As Double) As Double
        Dim RtnVal As Double
        Try
            RtnVal = Val * 1.8 + 32
            Return RtnVal
        Catch ex As Exception
            If (False) Then
                MsgBox("CnvrtCntToFhr() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
            Return 0.0
        End Try
    End Function
    ''' <summary>
    ''' TypIx uses the same codes as SetUnitLblStr: 0 formats the psi value, 1 the Fahrenheit value,
    ''' 2 gives "---" because that type has no second unit, and any other index leaves the empty
    ''' string. With TypIx 1 and Val 25 the result is "77.0"; the decimal separator comes from the
    ''' current culture.
    ''' </summary>
    Private Function CnvrtUnitToUnitStr(ByVal Val As Double, ByVal TypIx As Integer) As String
        Dim RtnVal As String

        Try
            RtnVal = ""
            Select Case (TypIx)
                Case 0
                    RtnVal = String.Format("{0:0.0}", CnvrtBarToPsi(Val))
                Case 1
                    RtnVal = String.Format("{0:0.0}", CnvrtCntToFhr(Val))
                Case 2
                    RtnVal = "---"
            End Select
            Return RtnVal
        Catch ex As Exception
            If (False) Then
                MsgBox(" CnvrtUnitToUnitStr() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
            Return "???"
        End Try
    End Function
    ''' <summary>
    ''' Returns a two-element array whose element 0 is the base unit and element 1 the converted
    ''' unit that goes with CnvrtUnitToUnitStr output. Unknown indexes give "---" in both.
    ''' </summary>
    Private Function SetUnitLblStr(ByVal TypIx As Integer) As String()
        Dim RtnStrUnit(1) As String
        Try
            Select Case (TypIx)
                Case 0
                    RtnStrUnit(0) = "Bar"
                    RtnStrUnit(1) = "Psi"
                Case 1
                    RtnStrUnit(0) = "°C"
                    RtnStrUnit(1) = "°F"
                Case 2
                    RtnStrUnit(0) = "%"
                    RtnStrUnit(1) = " "
                Case Else
                    RtnStrUnit(0) = "---"
                    RtnStrUnit(1) = "---"
            End Select
            Return RtnStrUnit
        Catch ex As Exception
            If (False) Then
                MsgBox(" SetUnitLblStr() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
            RtnStrUnit(0) = "???"
            RtnStrUnit(1) = "???"
            Return RtnStrUnit
        End Try
    End Function

    ''' <summary>
    ''' Returns an upper bound for index SndIx by taking the largest of the 16 values at [SndIx, i,
    ''' 1], starting from 0 so all-negative data gives 0. That result is kept at least 3 above the
    ''' stored minimum when the minimum is negative, or at least 3 otherwise, then padded by 10
    ''' percent. Example: a peak of 2 with a minimum of 0 becomes 3, then 3.3, which rounds to 3.
    ''' </summary>
    Private Function MaxValFnc(ByVal ValBuf(,,) As Short, ByVal SndIx As Integer) As Short
        Dim RtnVal As Short
        Dim i As Integer
        Try
            RtnVal = 0
            For i = 0 To 15
                If (ValBuf(SndIx, i, 1) > RtnVal) Then
                    RtnVal = ValBuf(SndIx, i, 1)
                End If
            Next
            ' Because the scan starts at 0 the result is never negative here, so a minimum below
            ' -3 puts the floor under 0 and it has no effect; a minimum of -1 gives a floor of 2.
            If (SndMinValBuf(SndIx) < 0) Then
                If RtnVal < SndMinValBuf(SndIx) + 3 Then
                    RtnVal = SndMinValBuf(SndIx) + 3
                End If
            Else
                If RtnVal < 3 Then
                    RtnVal = 3
                End If
            End If
            ' The product is computed as Integer and divided as Double, then rounded back into
            ' Short. So 50 becomes 55, and 7 becomes 8 (from 7.7). A scaled result over 32767 is
            ' held at Short.MaxValue.
            RtnVal = Math.Min(RtnVal * 110 / 100, Short.MaxValue)
            Return RtnVal
        Catch ex As Exception
            If (False) Then
                MsgBox(" MaxValFnc() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
            ' Any failure, such as SndIx outside either array or a buffer too short in its other
            ' dimensions, lands here and yields 3.
            Return 3
        End Try
    End Function
    ''' <summary>
    ''' Mirrors MaxValFnc on the same slice: the smallest of the 16 values, starting from 0, so
    ''' non-negative data yields 0. A negative minimum is pushed 10 percent further from zero. For
    ''' example, -50 becomes -55, and -7 becomes -7.7, which rounds to -8.
    ''' </summary>
    Private Function MinValFnc(ByVal ValBuf(,,) As Short, ByVal SndIx As Integer) As Short
        Dim RtnVal As Short
        Dim i As Integer
        Try
            RtnVal = 0
            For i = 0 To 15
                If (ValBuf(SndIx, i, 1) < RtnVal) Then
                    RtnVal = ValBuf(SndIx, i, 1)
                End If
            Next
            If RtnVal >= 0 Then
                RtnVal = 0
            Else
                RtnVal = RtnVal * 110 / 100
            End If
            Return RtnVal
        Catch ex As Exception
            If (False) Then
                MsgBox(" MinValFnc() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' &amp;HFF is 255, the case in EngRpmLimLblSet that refreshes all four limit rows at once; the
    ''' same value goes to the other four label setters.
    ''' </summary>
    Private Sub InitScndValLbl()
        Dim RowIx As Integer

        RowIx = &HFF
        Call EngRpmLimLblSet(RowIx)
        Call GensVoltLimLblSet(RowIx)
        Call GensFrqLimLblSet(RowIx)
        Call MainsVoltLimLblSet(RowIx)
        Call MainsFrqLimLblSet(RowIx)
    End Sub
    ''' <summary>
    ''' Each limit label shows a nominal speed shifted by the percentage in its input: rpm times (1
    ''' + pct / 100). With a nominal 1500 and -10 percent the label reads 1350, and with +12 it
    ''' reads 1680. The three labels per row (no suffix, 1, 2) belong to nominal sets 0, 1 and 2.
    ''' RowIx 0 to 3 updates one row, 255 updates all four, and any other value changes nothing.
    ''' </summary>
    Private Sub EngRpmLimLblSet(ByVal RowIx As Integer)
        Dim NomVlt1() As Decimal
        Dim NomVlt2() As Decimal
        Dim NomVlt3() As Decimal
        Dim EngRpm1 As Decimal
        Dim EngRpm2 As Decimal
        Dim EngRpm3 As Decimal
        Dim NewEngRpm As Decimal

        NomVlt1 = NomValSet(0)
        NomVlt2 = NomValSet(1)
        NomVlt3 = NomValSet(2)
        ' Element 2 of each NomValSet array is the speed input; the voltage and frequency elements
        ' are not used here.
        EngRpm1 = NomVlt1(2)
        EngRpm2 = NomVlt2(2)
        EngRpm3 = NomVlt3(2)

        Select Case RowIx
            Case 0
                NewEngRpm = EngRpm1 + ((EngRpm1 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value) / 100D)
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val.Text = String.Format("{0:0}", NewEngRpm)

                NewEngRpm = EngRpm2 + ((EngRpm2 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value) / 100D)
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val1.Text = String.Format("{0:0}", NewEngRpm)

                NewEngRpm = EngRpm3 + ((EngRpm3 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value) / 100D)
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val2.Text = String.Format("{0:0}", NewEngRpm)
            Case 1
                NewEngRpm = EngRpm1 + ((EngRpm1 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value) / 100D)
                Lbl_Cnfg_WrnLLim_Rpm_Val.Text = String.Format("{0:0}", NewEngRpm)

                NewEngRpm = EngRpm2 + ((EngRpm2 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value) / 100D)
                Lbl_Cnfg_WrnLLim_Rpm_Val1.Text = String.Format("{0:0}", NewEngRpm)

                NewEngRpm = EngRpm3 + ((EngRpm3 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value) / 100D)
                Lbl_Cnfg_WrnLLim_Rpm_Val2.Text = String.Format("{0:0}", NewEngRpm)
            Case 2
                NewEngRpm = EngRpm1 + ((EngRpm1 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value) / 100D)
                Lbl_Cnfg_WrnHLim_Rpm_Val.Text = String.Format("{0:0}", NewEngRpm)

                NewEngRpm = EngRpm2 + ((EngRpm2 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value) / 100D)
                Lbl_Cnfg_WrnHLim_Rpm_Val1.Text = String.Format("{0:0}", NewEngRpm)

                NewEngRpm = EngRpm3 + ((EngRpm3 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value) / 100D)
                Lbl_Cnfg_WrnHLim_Rpm_Val2.Text = String.Format("{0:0}", NewEngRpm)
            Case 3
                NewEngRpm = EngRpm1 + ((EngRpm1 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value) / 100D)
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val.Text = String.Format("{0:0}", NewEngRpm)

                NewEngRpm = EngRpm2 + ((EngRpm2 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value) / 100D)
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val1.Text = String.Format("{0:0}", NewEngRpm)

                NewEngRpm = EngRpm3 + ((EngRpm3 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value) / 100D)
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val2.Text = String.Format("{0:0}", NewEngRpm)
            ' Repeats the four calculations of cases 0 to 3 in order, so a change to one row's
            ' formula has to be made here as well.
            Case 255
                NewEngRpm = EngRpm1 + ((EngRpm1 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value) / 100D)
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val.Text = String.Format("{0:0}", NewEngRpm)

                NewEngRpm = EngRpm2 + ((EngRpm2 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value) / 100D)
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val1.Text = String.Format("{0:0}", NewEngRpm)

                NewEngRpm = EngRpm3 + ((EngRpm3 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value) / 100D)
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val2.Text = String.Format("{0:0}", NewEngRpm)

                '----------------------------------------------
                NewEngRpm = EngRpm1 + ((EngRpm1 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value) / 100D)
                Lbl_Cnfg_WrnLLim_Rpm_Val.Text = String.Format("{0:0}", NewEngRpm)

                NewEngRpm = EngRpm2 + ((EngRpm2 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value) / 100D)
                Lbl_Cnfg_WrnLLim_Rpm_Val1.Text = String.Format("{0:0}", NewEngRpm)

                NewEngRpm = EngRpm3 + ((EngRpm3 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value) / 100D)
                Lbl_Cnfg_WrnLLim_Rpm_Val2.Text = String.Format("{0:0}", NewEngRpm)

                '----------------------------------------------
                NewEngRpm = EngRpm1 + ((EngRpm1 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value) / 100D)
                Lbl_Cnfg_WrnHLim_Rpm_Val.Text = String.Format("{0:0}", NewEngRpm)

                NewEngRpm = EngRpm2 + ((EngRpm2 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value) / 100D)
                Lbl_Cnfg_WrnHLim_Rpm_Val1.Text = String.Format("{0:0}", NewEngRpm)

                NewEngRpm = EngRpm3 + ((EngRpm3 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value) / 100D)
                Lbl_Cnfg_WrnHLim_Rpm_Val2.Text = String.Format("{0:0}", NewEngRpm)

                '----------------------------------------------
                NewEngRpm = EngRpm1 + ((EngRpm1 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value) / 100D)
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val.Text = String.Format("{0:0}", NewEngRpm)

                NewEngRpm = EngRpm2 + ((EngRpm2 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value) / 100D)
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val1.Text = String.Format("{0:0}", NewEngRpm)

                NewEngRpm = EngRpm3 + ((EngRpm3 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value) / 100D)
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val2.Text = String.Format("{0:0}", NewEngRpm)
        End Select
    End Sub

    ''' <summary>
    ''' Shows each generator voltage input as entered in the PrmVal labels, and again multiplied by
    ''' the transform ratio in the Dsp labels. With a nominal 230 and a ratio of 2 the labels read
    ''' 230.0 and 460.0.
    ''' </summary>
    Private Sub RfrshDisplydVal()
        Dim TmpVal As Decimal
        TmpVal = 0.0

        TmpVal = NumUpDwn_Cnfg_GnVltTrns.Value
        Lbl_Cnfg_GnVltTrns_DspVal.Text = String.Format("{0:0.0}", TmpVal)

        TmpVal = NumUpDwn_Cnfg_GnNomVlt1.Value
        Lbl_Cnfg_GnNomVlt1_PrmVal.Text = String.Format("{0:0.0}", TmpVal)
        TmpVal = NumUpDwn_Cnfg_GnNomVlt2.Value
        Lbl_Cnfg_GnNomVlt2_PrmVal.Text = String.Format("{0:0.0}", TmpVal)
        TmpVal = NumUpDwn_Cnfg_GnVltHys.Value
        ' Hysteresis and crank values are shown with no decimals, while the nominal voltages and
        ' the ratio keep one.
        Lbl_Cnfg_GnVltHys_PrmVal.Text = String.Format("{0:0}", TmpVal)
        TmpVal = NumUpDwn_Cnfg_Vlt_CrnkCt.Value
        Lbl_Cnfg_CrnkCVlt_PrmVal.Text = String.Format("{0:0}", TmpVal)

        TmpVal = NumUpDwn_Cnfg_GnNomVlt1.Value * NumUpDwn_Cnfg_GnVltTrns.Value
        Lbl_Cnfg_GnNomVlt1_Dsp.Text = String.Format("{0:0.0}", TmpVal)
        TmpVal = NumUpDwn_Cnfg_GnNomVlt2.Value * NumUpDwn_Cnfg_GnVltTrns.Value
        Lbl_Cnfg_GnNomVlt2_Dsp.Text = String.Format("{0:0.0}", TmpVal)
        TmpVal = NumUpDwn_Cnfg_GnVltHys.Value * NumUpDwn_Cnfg_GnVltTrns.Value
        Lbl_Cnfg_GnVltHys_Dsp.Text = String.Format("{0:0}", TmpVal)
        TmpVal = NumUpDwn_Cnfg_Vlt_CrnkCt.Value * NumUpDwn_Cnfg_GnVltTrns.Value
        Lbl_Cnfg_CrnkCVlt_Dsp.Text = String.Format("{0:0}", TmpVal)

    End Sub

    ''' <summary>
    ''' Builds a new array of voltage, frequency and rpm for nominal set Slct 0 to 2 from the form
    ''' inputs. Any other Slct returns three zeros, since a new Decimal array starts at 0.
    ''' </summary>
    Private Function NomValSet(ByVal Slct As Integer) As Decimal()
        Dim PrmNomVal(2) As Decimal

        Select Case Slct
            Case 0
                PrmNomVal(0) = NumUpDwn_Cnfg_GnNomVlt1.Value
                PrmNomVal(1) = NumUpDwn_Cnfg_GnNomFrq1.Value
                PrmNomVal(2) = NumUpDwn_Cnfg_Rpm1.Value
            Case 1
                PrmNomVal(0) = NumUpDwn_Cnfg_GnNomVlt2.Value
                PrmNomVal(1) = NumUpDwn_Cnfg_GnNomFrq2.Value
                PrmNomVal(2) = NumUpDwn_Cnfg_Rpm2.Value
            Case 2
                PrmNomVal(0) = NumUpDwn_Cnfg_GnNomVlt3.Value
                PrmNomVal(1) = NumUpDwn_Cnfg_GnNomFrq3.Value
                PrmNomVal(2) = NumUpDwn_Cnfg_Rpm3.Value
        End Select
        Return PrmNomVal
    End Function

End Class
End Namespace
