' Loads and refreshes this form's configuration page. One routine runs a fixed sequence of page
' readers and parameter loaders, another adds up the counts returned by a matching set of loaders,
' and two copy the Modbus slave address and TCP port between DevConStatus and their controls. Unit
' helpers produce psi and Fahrenheit strings with matching label pairs, and two functions scan a
' send buffer for lower and upper bounds widened by 10%. The remaining routines recompute display
' labels from the numeric controls. Most methods catch exceptions, show a message box only when
' MsgBxFlg is True, and return a fallback value.
Imports Microsoft.VisualBasic.Constants
Namespace D9001D
Partial Public Class MainFrm_D100
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Third nominal frequency and voltage controls, read by NomValSet when set 2 is selected.
	''' </summary>
	Friend WithEvents NumUpDwn_Cnfg_GnNomFrq3 As System.Windows.Forms.NumericUpDown
	Friend WithEvents NumUpDwn_Cnfg_GnNomVlt3 As System.Windows.Forms.NumericUpDown

	''' <summary>
	''' Per-send minimum values indexed by SndIx and read by MaxValFnc, so it must be allocated with
	''' at least SndIx + 1 entries before that call; otherwise the resulting exception makes
	''' MaxValFnc return 3.
	''' </summary>
	Public SndMinValBuf() As Short

#Region "Load All Page Configuration Data "

	''' <summary>
	''' The steps run in a fixed order inside one Try, so an exception in any step skips every step
	''' after it.
	''' </summary>
	Private Sub GetAllPageCnfgData()
		Try
			GetPageModuleConfig()
			GetPageGensConfig()
			GetPageMainsConfig()
			GetPageEngineConfig()
			GetPageCommConfig()
			GetPageStdInConfig()
			GetPageStdOutConfig()
			GetPageSnd1Config()
			GetPageSnd2Config()
			GetPageSnd3Config()

			InitGetCnfgPrgPrm()
			InitGetCnfgElcPrm()
			InitGetCnfgEngPrm()
			InitGetCnfgExtrPrm()
			InitGetCnfgIOPrm()
			InitGetCnfgSnd01Prm()
			InitGetCnfgSnd23Prm()
			InitGetCnfgSnd45Prm()
			InitGetCnfgSnd67Prm()
			InitGetCnfgCommPrm()
			InitGetCnfgSynPrm()
			InitGetCnfgInStr1Prm()
			InitGetCnfgInStr2Prm()
			InitGetCnfgInStr3Prm()
			InitGetCnfgInStr4Prm()

		Catch ex As Exception
			If (MsgBxFlg = True) Then
				MsgBox("GetAllPageCnfgData() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
			End If
		End Try
	End Sub

	''' <summary>
	''' Copies the Modbus address and TCP port from their controls into DevConStatus; a failed
	''' conversion is caught, and in that case the port may not be copied.
	''' </summary>
	Public Sub GetDevConStatus()
		Try
			DevConStatus.SlvAddrs = NumUpDwn_Cnfg_ModBusAdr.Value
			DevConStatus.MbTcpPort = NumUpDwn_Cnfg_ModBusTcpPort.Value
		Catch ex As Exception
			If (MsgBxFlg = True) Then
				MsgBox("GetDevConStatus() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
			End If
		End Try
	End Sub

	''' <summary>
	''' Reverse of GetDevConStatus. Setting NumericUpDown.Value outside the control's
	''' Minimum..Maximum throws, and the catch then leaves the port control unchanged.
	''' </summary>
	Public Sub ResetDevConStatus()
		Try
			NumUpDwn_Cnfg_ModBusAdr.Value = DevConStatus.SlvAddrs
			NumUpDwn_Cnfg_ModBusTcpPort.Value = DevConStatus.MbTcpPort
		Catch ex As Exception
			If (MsgBxFlg = True) Then
				MsgBox("ResetDevConStatus() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
			End If
		End Try
	End Sub

	''' <summary>
	''' Adds up the integer each loader returns. There is no Try here, so an exception from any
	''' loader reaches the caller and no count is returned.
	''' </summary>
	Public Function GetDeviceCnfgAllFrmFile() As Integer
		Dim Cnt As Integer = 0

		Cnt += InitSetCnfgPrgPrm()
		Cnt += InitSetCnfgElcPrm()
		Cnt += InitSetCnfgEngPrm()
		Cnt += InitSetCnfgExtrPrm()
		Cnt += InitSetCnfgIOPrm()
		Cnt += InitSetCnfgSnd01Prm()
		Cnt += InitSetCnfgSnd23Prm()
		Cnt += InitSetCnfgSnd45Prm()
		Cnt += InitSetCnfgSnd67Prm()
		Cnt += InitSetCnfgCommPrm()
		Cnt += InitSetCnfgSynPrm()
		Cnt += InitSetCnfgInStr1Prm()
		Cnt += InitSetCnfgInStr2Prm()
		Cnt += InitSetCnfgInStr3Prm()
		Cnt += InitSetCnfgInStr4Prm()

		Return Cnt
	End Function

#End Region

#Region "Set Send Value Configuration "

	Private Function CnvrtBarToPsi(ByVal Val As Double) As Double
		Dim RetVal As Double
		Try

			'1 Bar = 14.503795 Psi
			RetVal = (Val * 14.503795)
			Return RetVal
		Catch ex As Exception
			If (MsgBxFlg = True) Then
				MsgBox("CnvrtBarToPsi() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
			End If
			RetVal = 0.0
			Return RetVal
		End Try
	End Function

	''' <summary>
	''' Celsius to Fahrenheit: 100 gives 212, and -40 gives -40.
	''' </summary>
	Private Function CnvrtCntToFhr(ByVal Val As Double) As Double
		Dim RetVal As Double
		Try
			RetVal = ((Val * 1.8) + 32.0)
			Return RetVal
		Catch ex As Exception
			If (MsgBxFlg = True) Then
				MsgBox("CnvrtCntToFhr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
			End If
			RetVal = 0.0
			Return RetVal
		End Try
	End Function

	''' <summary>
	''' TypIx uses the same codes as SetUnitLblStr. For example, 1 bar with TypIx 0 gives "14.5",
	''' and 20 with TypIx 1 gives "68.0". Any other TypIx returns the string set before the Select.
	''' </summary>
	Private Function CnvrtUnitToUnitStr(ByVal Val As Double, ByVal TypIx As Integer) As String
		Dim RetStr As String
		Try
			RetStr = ""
			Select Case TypIx
				Case (0) 'Bar - Psi
					RetStr = String.Format("{0:0.0}", CnvrtBarToPsi(Val))
				Case (1) 'Cel - Fhr
					RetStr = String.Format("{0:0.0}", CnvrtCntToFhr(Val))
				Case (2) 'Perc
					RetStr = "---"
			End Select
			Return RetStr
		Catch ex As Exception
			If (MsgBxFlg = True) Then
				MsgBox(" CnvrtUnitToUnitStr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
			End If
			RetStr = "???"
			Return RetStr
		End Try
	End Function

	''' <summary>
	''' Returns a two-element array: element 0 is the unit the value is entered in and element 1 is
	''' the unit shown by CnvrtUnitToUnitStr for the same TypIx. Percent has no converted unit, so
	''' element 1 is a single space.
	''' </summary>
	Private Function SetUnitLblStr(ByVal TypIx As Integer) As String()
		Dim RetStrAry() As String
		Try
			ReDim RetStrAry(1)

			Select Case TypIx
				Case (0)    'Bar - Psi
					RetStrAry(0) = "Bar"
					RetStrAry(1) = "Psi"
				Case (1)    'Cel - Fhr
					RetStrAry(0) = "°C"
					RetStrAry(1) = "°F"
				Case (2)    'Perc
					RetStrAry(0) = "%"
					RetStrAry(1) = " "
				Case Else
					RetStrAry(0) = "---"
					RetStrAry(1) = "---"
			End Select
			Return RetStrAry
		Catch ex As Exception
			If (MsgBxFlg = True) Then
				MsgBox(" SetUnitLblStr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
			End If
			Dim TmpAry(1) As String
			TmpAry(0) = ("???")
			TmpAry(1) = ("???")
			RetStrAry = TmpAry
			Return RetStrAry
		End Try
	End Function

	''' <summary>
	''' Scans rows 0 to 15 of column 1 for SndIx. Because RetVal starts at 0, negative entries never
	''' lower it. The result is then raised to a floor of 3, or to SndMinValBuf(SndIx) + 3 when that
	''' minimum is negative. Example: with a minimum of -1 and no positive entries, the floor is 2,
	''' and 2 × 1.1 = 2.2 stores as 2.
	''' </summary>
	Private Function MaxValFnc(ByVal ValBuf(,,) As Short, ByVal SndIx As Integer) As Short
		Dim RetVal As Short
		Dim CntIx As Integer
		Try
			RetVal = 0S
			For CntIx = 0 To 15

				If (ValBuf(SndIx, CntIx, 1) > RetVal) Then
					RetVal = ValBuf(SndIx, CntIx, 1)
				End If

			Next

			If (SndMinValBuf(SndIx) < 0) Then
				If (RetVal < (SndMinValBuf(SndIx) + 3)) Then RetVal = (SndMinValBuf(SndIx) + 3)
			Else
				If (RetVal < 3) Then RetVal = 3
			End If

			' Widens the top of the range by 10% and stores it back as Short, rounding to nearest
			' (ties to even): 50 gives 55, 3 gives 3.3 and so 3. Above about 29788 the result
			' is held at Short.MaxValue.
			RetVal = Math.Min((110 * RetVal) / 100, Short.MaxValue)   '110%

			Return RetVal
		Catch ex As Exception
			' This condition is never true, so exceptions here pass without a message and the
			' function returns 3.
			If (False = True) Then
				MsgBox(" MaxValFnc() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
			End If
			RetVal = 3S
			Return RetVal
		End Try
	End Function

	''' <summary>
	''' Mirror of MaxValFnc. It finds the most negative entry in rows 0 to 15 of column 1, starting
	''' from 0, so with no negative entry the result is 0.
	''' </summary>
	Private Function MinValFnc(ByVal ValBuf(,,) As Short, ByVal SndIx As Integer) As Short
		Dim RetVal As Short
		Dim CntIx As Integer
		Try
			RetVal = 0S
			For CntIx = 0 To 15

				If (ValBuf(SndIx, CntIx, 1) < RetVal) Then
					RetVal = ValBuf(SndIx, CntIx, 1)
				End If

			Next

			If (RetVal >= 0S) Then
				RetVal = 0S
			Else
				' The product is a Double and rounds to nearest when stored back into Short: -50
				' gives -55, and -3 gives -3.3 and so -3.
				RetVal = (110 * RetVal) / 100  '110%
			End If

			Return RetVal
		Catch ex As Exception
			' This condition is never true, so an exception returns 0 without a message.
			If (False = True) Then
				MsgBox(" MinValFnc() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
			End If
			Return 0S
		End Try
	End Function

#End Region

#Region "Set Config Secondy Value Fields"

	''' <summary>
	''' 255 is the code that EngRpmLimLblSet treats as "refresh all four rows".
	''' </summary>
	Private Sub InitScndValLbl()
		Dim IniScndVal As Integer = 255

		EngRpmLimLblSet(IniScndVal)
		GensVoltLimLblSet(IniScndVal)
		GensFrqLimLblSet(IniScndVal)
		MainsVoltLimLblSet(IniScndVal)
		MainsFrqLimLblSet(IniScndVal)
	End Sub

	''' <summary>
	''' RowIx 0 to 3 refreshes one limit row and 255 refreshes all four; any other value changes
	''' nothing. Each label shows the nominal rpm of a set plus the control's percentage, rounded to
	''' a whole number. Example: 1500 rpm with -10 gives 1350, and with 12 gives 1680. The Val, Val1
	''' and Val2 labels use sets 0, 1 and 2.
	''' </summary>
	Private Sub EngRpmLimLblSet(ByVal RowIx As Integer)
		Dim NomValBuf1() As Decimal
		Dim NomValBuf2() As Decimal
		Dim NomValBuf3() As Decimal
		Const IniScndVal As Integer = 255
		Dim TmpVal, Val1, Val2, Val3 As Decimal

		NomValBuf1 = NomValSet(0)
		NomValBuf2 = NomValSet(1)
		NomValBuf3 = NomValSet(2)

		' Element 2 of each set is the rpm value.
		Val1 = NomValBuf1(2)
		Val2 = NomValBuf2(2)
		Val3 = NomValBuf3(2)

		Select Case RowIx
			Case (0)
				TmpVal = (Val1 + ((Val1 * CDec(NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value)) / 100))
				Lbl_Cnfg_ShtDwnLLim_Rpm_Val.Text = String.Format("{0:0}", TmpVal)

				TmpVal = (Val2 + ((Val2 * CDec(NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value)) / 100))
				Lbl_Cnfg_ShtDwnLLim_Rpm_Val1.Text = String.Format("{0:0}", TmpVal)

				TmpVal = (Val3 + ((Val3 * CDec(NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value)) / 100))
				Lbl_Cnfg_ShtDwnLLim_Rpm_Val2.Text = String.Format("{0:0}", TmpVal)

			Case (1)
				TmpVal = (Val1 + ((Val1 * CDec(NumUpDwn_Cnfg_WrnLLim_Rpm.Value)) / 100))
				Lbl_Cnfg_WrnLLim_Rpm_Val.Text = String.Format("{0:0}", TmpVal)

				TmpVal = (Val2 + ((Val2 * CDec(NumUpDwn_Cnfg_WrnLLim_Rpm.Value)) / 100))
				Lbl_Cnfg_WrnLLim_Rpm_Val1.Text = String.Format("{0:0}", TmpVal)

				TmpVal = (Val3 + ((Val3 * CDec(NumUpDwn_Cnfg_WrnLLim_Rpm.Value)) / 100))
				Lbl_Cnfg_WrnLLim_Rpm_Val2.Text = String.Format("{0:0}", TmpVal)

			Case (2)
				TmpVal = (Val1 + ((Val1 * CDec(NumUpDwn_Cnfg_WrnHLim_Rpm.Value)) / 100))
				Lbl_Cnfg_WrnHLim_Rpm_Val.Text = String.Format("{0:0}", TmpVal)

				TmpVal = (Val2 + ((Val2 * CDec(NumUpDwn_Cnfg_WrnHLim_Rpm.Value)) / 100))
				Lbl_Cnfg_WrnHLim_Rpm_Val1.Text = String.Format("{0:0}", TmpVal)

				TmpVal = (Val3 + ((Val3 * CDec(NumUpDwn_Cnfg_WrnHLim_Rpm.Value)) / 100))
				Lbl_Cnfg_WrnHLim_Rpm_Val2.Text = String.Format("{0:0}", TmpVal)

			Case (3)
				TmpVal = (Val1 + ((Val1 * CDec(NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value)) / 100))
				Lbl_Cnfg_ShtDwnHLim_Rpm_Val.Text = String.Format("{0:0}", TmpVal)

				TmpVal = (Val2 + ((Val2 * CDec(NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value)) / 100))
				Lbl_Cnfg_ShtDwnHLim_Rpm_Val1.Text = String.Format("{0:0}", TmpVal)

				TmpVal = (Val3 + ((Val3 * CDec(NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value)) / 100))
				Lbl_Cnfg_ShtDwnHLim_Rpm_Val2.Text = String.Format("{0:0}", TmpVal)

			Case (IniScndVal)
				TmpVal = (Val1 + ((Val1 * CDec(NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value)) / 100))
				Lbl_Cnfg_ShtDwnLLim_Rpm_Val.Text = String.Format("{0:0}", TmpVal)

				TmpVal = (Val2 + ((Val2 * CDec(NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value)) / 100))
				Lbl_Cnfg_ShtDwnLLim_Rpm_Val1.Text = String.Format("{0:0}", TmpVal)

				TmpVal = (Val3 + ((Val3 * CDec(NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value)) / 100))
				Lbl_Cnfg_ShtDwnLLim_Rpm_Val2.Text = String.Format("{0:0}", TmpVal)

				TmpVal = (Val1 + ((Val1 * CDec(NumUpDwn_Cnfg_WrnLLim_Rpm.Value)) / 100))
				Lbl_Cnfg_WrnLLim_Rpm_Val.Text = String.Format("{0:0}", TmpVal)

				TmpVal = (Val2 + ((Val2 * CDec(NumUpDwn_Cnfg_WrnLLim_Rpm.Value)) / 100))
				Lbl_Cnfg_WrnLLim_Rpm_Val1.Text = String.Format("{0:0}", TmpVal)

				TmpVal = (Val3 + ((Val3 * CDec(NumUpDwn_Cnfg_WrnLLim_Rpm.Value)) / 100))
				Lbl_Cnfg_WrnLLim_Rpm_Val2.Text = String.Format("{0:0}", TmpVal)

				TmpVal = (Val1 + ((Val1 * CDec(NumUpDwn_Cnfg_WrnHLim_Rpm.Value)) / 100))
				Lbl_Cnfg_WrnHLim_Rpm_Val.Text = String.Format("{0:0}", TmpVal)

				TmpVal = (Val2 + ((Val2 * CDec(NumUpDwn_Cnfg_WrnHLim_Rpm.Value)) / 100))
				Lbl_Cnfg_WrnHLim_Rpm_Val1.Text = String.Format("{0:0}", TmpVal)

				TmpVal = (Val3 + ((Val3 * CDec(NumUpDwn_Cnfg_WrnHLim_Rpm.Value)) / 100))
				Lbl_Cnfg_WrnHLim_Rpm_Val2.Text = String.Format("{0:0}", TmpVal)

				TmpVal = (Val1 + ((Val1 * CDec(NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value)) / 100))
				Lbl_Cnfg_ShtDwnHLim_Rpm_Val.Text = String.Format("{0:0}", TmpVal)

				TmpVal = (Val2 + ((Val2 * CDec(NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value)) / 100))
				Lbl_Cnfg_ShtDwnHLim_Rpm_Val1.Text = String.Format("{0:0}", TmpVal)

				TmpVal = (Val3 + ((Val3 * CDec(NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value)) / 100))
				Lbl_Cnfg_ShtDwnHLim_Rpm_Val2.Text = String.Format("{0:0}", TmpVal)
		End Select
	End Sub

	''' <summary>
	''' Each primary value is shown as entered and also multiplied by the GnVltTrns factor. For
	''' example, 400 with a factor of 2.5 shows 400.0 and 1000.0. The hysteresis and crank values
	''' use whole-number formats.
	''' </summary>
	Private Sub RfrshDisplydVal()
		Dim NShtVol As Decimal

		NShtVol = 0

		NShtVol = (NumUpDwn_Cnfg_GnVltTrns.Value)
		Lbl_Cnfg_GnVltTrns_DspVal.Text = String.Format("{0:0.0}", NShtVol)

		NShtVol = (NumUpDwn_Cnfg_GnNomVlt1.Value)
		Lbl_Cnfg_GnNomVlt1_PrmVal.Text = String.Format("{0:0.0}", NShtVol)

		NShtVol = (NumUpDwn_Cnfg_GnNomVlt2.Value)
		Lbl_Cnfg_GnNomVlt2_PrmVal.Text = String.Format("{0:0.0}", NShtVol)

		NShtVol = (NumUpDwn_Cnfg_GnVltHys.Value)
		Lbl_Cnfg_GnVltHys_PrmVal.Text = String.Format("{0:0}", NShtVol)

		NShtVol = (NumUpDwn_Cnfg_Vlt_CrnkCt.Value)
		Lbl_Cnfg_CrnkCVlt_PrmVal.Text = String.Format("{0:0}", NShtVol)

		'LblScndVal: NomVal x Frac Val
		NShtVol = ((NumUpDwn_Cnfg_GnNomVlt1.Value) * (NumUpDwn_Cnfg_GnVltTrns.Value))
		Lbl_Cnfg_GnNomVlt1_Dsp.Text = String.Format("{0:0.0}", NShtVol)

		NShtVol = ((NumUpDwn_Cnfg_GnNomVlt2.Value) * (NumUpDwn_Cnfg_GnVltTrns.Value))
		Lbl_Cnfg_GnNomVlt2_Dsp.Text = String.Format("{0:0.0}", NShtVol)

		NShtVol = ((NumUpDwn_Cnfg_GnVltHys.Value) * (NumUpDwn_Cnfg_GnVltTrns.Value))
		Lbl_Cnfg_GnVltHys_Dsp.Text = String.Format("{0:0}", NShtVol)

		NShtVol = ((NumUpDwn_Cnfg_Vlt_CrnkCt.Value) * (NumUpDwn_Cnfg_GnVltTrns.Value))
		Lbl_Cnfg_CrnkCVlt_Dsp.Text = String.Format("{0:0}", NShtVol)
	End Sub

	''' <summary>
	''' Returns a new array holding [voltage, frequency, rpm] read from the controls of set 0, 1 or
	''' 2. Any other Slct leaves all three elements at 0.
	''' </summary>
	Private Function NomValSet(ByVal Slct As Integer) As Decimal()
		Dim NomValBuf(2) As Decimal

		Select Case Slct
			Case (0)
				NomValBuf(0) = NumUpDwn_Cnfg_GnNomVlt1.Value
				NomValBuf(1) = NumUpDwn_Cnfg_GnNomFrq1.Value
				NomValBuf(2) = NumUpDwn_Cnfg_Rpm1.Value
			Case (1)
				NomValBuf(0) = NumUpDwn_Cnfg_GnNomVlt2.Value
				NomValBuf(1) = NumUpDwn_Cnfg_GnNomFrq2.Value
				NomValBuf(2) = NumUpDwn_Cnfg_Rpm2.Value
			Case (2)
				NomValBuf(0) = NumUpDwn_Cnfg_GnNomVlt3.Value
				NomValBuf(1) = NumUpDwn_Cnfg_GnNomFrq3.Value
				NomValBuf(2) = NumUpDwn_Cnfg_Rpm3.Value
		End Select

		Return NomValBuf
	End Function

#End Region

End Class
End Namespace
