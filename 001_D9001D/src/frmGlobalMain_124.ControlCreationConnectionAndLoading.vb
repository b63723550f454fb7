' Builds the parameter-editing controls from configuration DataRows, connects to and identifies
' the device, moves the configuration register block to and from it, and decodes values in
' DK124_ConfigBuffer into individual controls. Remote_Connect picks a handler by connection type,
' and each handler calls FindDevice, whose text decides whether the read and write buttons are
' enabled. ReadFromDevice and WriteToDevice must unlock the device through UnLockDevCnfgRdPassWord
' before any transfer happens. The LoadParameterFromBuffer routines find a control's row by
' matching column 7 to the control's Name, then read the bytes at the offset in column 1. Flags
' such as ConnectStatus, FirstTimeDataReady and RequestPending are shared across these routines.
Imports System.Threading
Imports System.IO.Ports
Imports Microsoft.Win32
Imports AquaGauge
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Configuration
Imports DK_MultiControls
Imports D9001D.Module_DKM_411

Namespace D9001D
Partial Public Class frmGlobalMain_124
	Inherits System.Windows.Forms.Form

#Region "Declarations"

#End Region

#Region "First Time Creation of Objects"

	' Creating Dynamic Controls for First Time by define Properties from Dataset

	Private Function Create_BankConfiguraton124_FirstTime(ByVal tmpRow As DataRow) As Control
		' Every builder uses the same DataRow layout: column 7 is the control Name used for later
		' lookups, column 4 is the parameter name, and columns 14 and 15 give Left and Top.
		Dim DKTmp As New BankConfiguration_124
		With DKTmp
			.Name = tmpRow.Item(7)
			.ParameterName = tmpRow.Item(4)
			.Left = CInt(tmpRow.Item(14))
			.Top = CInt(tmpRow.Item(15))
		End With
		Return DKTmp
	End Function

	Private Function Create_DK_AdjustRTC_FirstTime(ByVal tmpRow As DataRow) As Control
		Dim DKTmp As New DK_AdjustRTC
		With DKTmp
			.Name = tmpRow.Item(7)
			.Left = CInt(tmpRow.Item(14))
			.Top = CInt(tmpRow.Item(15))
			' Tune Buttons On APP for Configure the Time
			.Btn_Cnfg_Mdl_TimeAdj.PerformClick()
			dtPickerDeviceTimeDate = .DtTmPckr_Cnfg_MdDate
			dtPickerDeviceTimeHour = .DtTmPckr_Cnfg_MdTime
		End With

		AddHandler DKTmp.Btn_Cnfg_Mdl_TimeAdjClick_PC_Time, AddressOf DK_AdjustRTC_Btn_Cnfg_Mdl_TimeAdjClick_PC_Time
		AddHandler DKTmp.Btn_Cnfg_Mdl_TimeAdjClick_User_Time, AddressOf DK_AdjustRTC_Btn_Cnfg_Mdl_TimeAdjClick_User_Time

		Return DKTmp
	End Function

	Private Function Create_NumericControl_FirstTime(ByVal tmpRow As DataRow) As Control
		Dim DKTmp As New DK_NumericUpDown
		With DKTmp
			.Name = tmpRow.Item(7)
			.ParameterUnit = tmpRow.Item(5)
			.ParameterName = tmpRow.Item(4)
			' Column 3 holds the signedness. For signed rows the stored low limit is shifted by
			' 65535 (for example 65435 gives -100). CUInt and the Integer literal widen to Long,
			' so the negative result does not overflow.
			If tmpRow.Item(3) = "UNSIGNED" Then
				.LowLimit = tmpRow.Item(8)
			Else
				.LowLimit = CInt(CUInt(tmpRow.Item(8)) - 65535)
			End If
			.HighLimit = tmpRow.Item(9)
			.DefaultValue = tmpRow.Item(10)
			' Column 11 passes through Double first, so decimal text is accepted. CInt then rounds
			' to the nearest whole number.
			.DivideRatio = CInt(CDbl(tmpRow.Item(11)))
			.IncrementValue = CInt(tmpRow.Item(12))
			.Left = tmpRow.Item(14)
			.Top = tmpRow.Item(15)
			.BackColor = Color.White
			.UpdateControl()
		End With
		Return DKTmp
	End Function

	Private Function Create_ComboBoxControl_FirstTime(ByVal tmpRow As DataRow) As Control
		Dim DKTmp As New DK_ComboBox
		Dim TmpStr As String = tmpRow.Item(18).ToString
		' Column 18 holds the item list separated by commas. An empty cell still yields one empty
		' item.
		Dim SplitedStr() As String = TmpStr.Split(",")
		With DKTmp
			.Name = tmpRow.Item(7)
			.ParameterName = tmpRow.Item(4)
			.UpdateList = SplitedStr
			.Left = tmpRow.Item(14)
			.Top = tmpRow.Item(15)
			.BackColor = Color.White
			.UpdateAll()
		End With
		Return DKTmp
	End Function
	Private Function Create_CheckBoxControl_FirstTime(ByVal tmpRow As DataRow) As Control
		Dim DKTmp As New DK_CheckBox
		With DKTmp
			.Name = tmpRow.Item(7)
			.ParameterName = tmpRow.Item(4)
			.Left = tmpRow.Item(14)
			.Top = tmpRow.Item(15)
			.BackColor = Color.White
			.UpdateAll()
		End With
		Return DKTmp
	End Function
	Private Function Create_MaskedControl_FirstTime(ByVal tmpRow As DataRow) As Control
		Dim DKTmp As New DK_MaskedBoxControl
		With DKTmp
			.Name = tmpRow.Item(7)
			.ParameterName = tmpRow.Item(4)
			.Left = tmpRow.Item(14)
			.Top = tmpRow.Item(15)
			' For masked and IP controls, column 18 holds the mask or the initial IP text, not a
			' list.
			.ChangeMask = tmpRow.Item(18)
			.BackColor = Color.White
			.UpdateControl()
		End With
		Return DKTmp
	End Function
	Private Function Create_IPSelectControl_FirstTime(ByVal tmpRow As DataRow) As Control
		Dim DKTmp As New DK_IPSelectControl
		With DKTmp
			.Name = tmpRow.Item(7)
			.ParameterName = tmpRow.Item(4)
			.Left = tmpRow.Item(14)
			.Top = tmpRow.Item(15)
			.IPasString = tmpRow.Item(18)
			.BackColor = Color.White
			.UpdateAll()
		End With
		Return DKTmp
	End Function
#End Region

#Region "Device Manage and Configuration"
	''' <summary>
	''' Returns 1 only when Glb_WriteSingleRegister reports 1. It returns 0 on any other status or
	''' on an exception.
	''' </summary>
	Private Function UnLockDevCnfgRdPassWord() As Byte
		Dim WriteStatus As Byte = 0
		Try

			MBRegisterDataVar = 3282
			SetMBVars(16384, 1, 1)
			WriteStatus = Glb_WriteSingleRegister()
			' The 100 ms pause happens after every write attempt, whatever the result, before the
			' status is checked.
			Thread.Sleep(100)

			If WriteStatus = 1 Then
				UnLockDevCnfgRdPassWord = 1
				Exit Function
			Else
				UnLockDevCnfgRdPassWord = 0
				Exit Function
			End If
		Catch ex As Exception
			If EXCEPTION_MSG_PERMISSION Then
				MsgBox("UnLockDevCnfgRdPassWord() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
			End If
			Return 0
		End Try
	End Function

	Public Function FindDevice() As String
		Dim DevType As String
		Dim SWTmp As Double
		Dim SWTmpSecond As Double
		Try
			DevType = ""
			' Reads four registers. Word 1 of the reply is skipped, and words 0, 2 and 3 are
			' stored in DevTypInfo for use elsewhere.
			SetMBVars(23378, 4, 1)
			If Glb_ReadHoldingRegister() = 1 Then
				Try
					DevTypInfo(0) = MBRdRegBuf(0)
					DevTypInfo(1) = MBRdRegBuf(2)
					DevTypInfo(2) = MBRdRegBuf(3)

					' The ID is written as four hex digits, so an ID register of 0xD124 gives
					' "Device ID: D124", which the connect handlers look for.
					DevType = "Device ID: " & MBRdRegBuf(0).ToString("X4")
					DevType = DevType & " - HW Ver: " & MBRdRegBuf(2).ToString("0.0", System.Globalization.CultureInfo.InvariantCulture)
					SWTmp = MBRdRegBuf(3)
					' The software version register holds tenths: a raw 23 is shown as "2.3". The
					' hardware version is shown unscaled, so 3 becomes "3.0".
					SWTmpSecond = SWTmp / 10
					DevType = DevType & " - SW Ver: " & SWTmpSecond.ToString("0.0", System.Globalization.CultureInfo.InvariantCulture)
				Catch Excelp As Exception
					DevType = "Device Not Found"
				End Try
			Else
				DevType = "Device Not Found"
			End If
			' The status label is updated on both the found and not-found paths. The outer Catch
			' returns "" and leaves the label unchanged.
			TlStrpLbl1_DeviceID.Text = DevType
			Return DevType
		Catch ex As Exception
			If EXCEPTION_MSG_PERMISSION Then
				MsgBox(" FindDevice()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
			End If
			Return ""
		End Try
	End Function
	' Subroetin For Control Each Connection State to Response and Set Necessary Variables and Routins
	Public Sub Remote_Connect()
		' An unrecognised connection type matches no Case, so no handler runs and the buttons stay
		' as they were.
		Select Case ConnectionDataPack.ConnectionType
			Case ConnectionTypes.TCPIP
				Remote_TCP_Connect()
			Case ConnectionTypes.USB
				Remote_USB_Connect()
			Case ConnectionTypes.SCADA
				Remote_SCADA_Connect()
			Case ConnectionTypes.SERIAL
				Remote_Serial_Connect()
		End Select
		' Set Buttons Of App to Working
		' For Cancel Monitoring
		If ConnectStatus = True And ConnectionDataPack.CancelMonitoring = True Then
			' FirstTimeDataReady is set by the connect handlers and cleared here. So the read
			' buttons are enabled once per connect, and only when monitoring is cancelled.
			If FirstTimeDataReady = True Then
				Btn_RdFrmDev.Enabled = True
				Btn_RdFrmFile.Enabled = True
				FirstTimeDataReady = False
			End If
		End If
	End Sub
	Private Sub Remote_TCP_Connect()
		If ConnectStatus = True Then

			RequestPending = False

			FirstTimeDataReady = True
			bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring

			Dim TmpDT As String

			TmpDT = FindDevice()
			' InStr returns 0 when the text is absent. Or-ing the two positions gives a non-zero,
			' and so true, result when either model code appears anywhere in FindDevice's text.
			If InStr(TmpDT, "D124") Or InStr(TmpDT, "D112") Then
				SetMainFrmBtn()
				' The TCP and SCADA handlers disable this menu item and show connection icon 1.
				' The USB handler enables it and uses icon 2, and the serial handler uses icon 0.
				BtMdTlStrpMnItm.Enabled = False
				TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(1)
			Else
				ClrMainFrmBtn()
				TlStrpLbl_CnctType.BackgroundImage = Nothing
			End If
		Else
			ClrMainFrmBtn()
			TlStrpLbl_CnctType.BackgroundImage = Nothing
		End If
	End Sub
	Private Sub Remote_SCADA_Connect()

		If ConnectStatus = True Then

			RequestPending = False

			FirstTimeDataReady = True
			bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring
			Dim TmpDT As String

			TmpDT = FindDevice()
			If InStr(TmpDT, "D124") Or InStr(TmpDT, "D112") Then
				SetMainFrmBtn()
				BtMdTlStrpMnItm.Enabled = False
				TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(1)
			Else
				ClrMainFrmBtn()
				TlStrpLbl_CnctType.BackgroundImage = Nothing
			End If
		Else
			ClrMainFrmBtn()
			TlStrpLbl_CnctType.BackgroundImage = Nothing
		End If
	End Sub
	Private Sub Remote_USB_Connect()
		If ConnectStatus = True Then

			RequestPending = False

			FirstTimeDataReady = True
			bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring

			BtMdTlStrpMnItm.Enabled = True

			Dim TmpDT As String

			TmpDT = FindDevice()
			If InStr(TmpDT, "D124") Or InStr(TmpDT, "D112") Then
				SetMainFrmBtn()
				TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(2)
			Else
				ClrMainFrmBtn()
				TlStrpLbl_CnctType.BackgroundImage = Nothing
			End If
		Else
			ClrMainFrmBtn()
			TlStrpLbl_CnctType.BackgroundImage = Nothing
		End If
	End Sub
	Private Sub Remote_Serial_Connect()

		' Unlike the other handlers, the serial handler resets these flags before checking
		' ConnectStatus, so they change even when the connection failed.
		RequestPending = False

		FirstTimeDataReady = True
		bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring

		If ConnectStatus = True Then
			Dim TmpDT As String

			TmpDT = FindDevice()
			If InStr(TmpDT, "D124") Or InStr(TmpDT, "D112") Then
				SetMainFrmBtn()
				TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(0)
			Else
				ClrMainFrmBtn()
				TlStrpLbl_CnctType.BackgroundImage = Nothing
			End If
		Else
			ClrMainFrmBtn()
			TlStrpLbl_CnctType.BackgroundImage = Nothing
		End If
	End Sub

	Private Sub SetMainFrmBtn()
		' Allow USers To Read , Configure
		Btn_RdFrmDev.Enabled = True
		Btn_ReadEventLogFromDevice.Enabled = True
		' The write button is enabled only for writeable devices. It is never disabled here, so
		' ClrMainFrmBtn is what turns it off.
		If DeviceIsWriteable = True Then
			Btn_WrToDev.Enabled = True
		End If
	End Sub
	Private Sub ClrMainFrmBtn()
		' Disable USer To Read , Configure , Scada Controll
		Btn_RdFrmDev.Enabled = False
		' Btn_ReadEventLogFromDevice is not disabled here, so it keeps whatever state
		' SetMainFrmBtn gave it.
		Btn_WrToDev.Enabled = False

		SimButEnb = False

		' All three connection LEDs go back to image 0 whenever the device is missing or
		' disconnected.
		TlStrpLbl2_ConSts.BackgroundImage = PrgStsLedImg(0)
		TlStrpLbl4_ConSts.BackgroundImage = PrgStsLedImg(0)
		TlStrpLbl6_ConSts.BackgroundImage = PrgStsLedImg(0)
	End Sub
#End Region
	Public Sub Form_StopPollTimer()
		' Stopping only when enabled lets callers invoke this repeatedly without side effects.
		If PollingTimer.Enabled Then
			PollingTimer.Stop()
			PollingTimer.Enabled = False
		End If
	End Sub

#Region "Device Read and Write"

	Private Sub ReadFromDevice()
		Dim result As Integer
		' The tab and the read and write buttons stay disabled for the whole blocking transfer.
		' They are re-enabled at the end on every path, including a failed unlock, which leaves
		' the status text unchanged.
		Main_TabLeft.Enabled = False
		Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)
		result = UnLockDevCnfgRdPassWord()
		If result = 1 Then
			' The receive buffer is cleared first, so a short or failed read cannot leave values
			' from an earlier read behind.
			Array.Clear(MBVariable.MBRdRegBuf, 0, MBVariable.MBRdRegBuf.Length)
			SetMBVars(0, 64, 30) ' Read from 0 To 63
			SetPrgrssBrVal(True, 64, 30, 1, 0)
			TlStrp_ReadState.Text = "Read Started"
			ReadSequenceSuccesfullyDone = False
			result = Glb_ReadHoldingRegister()
			If result = 1 Then
				TlStrp_ReadState.Text = "Read Successfull"
				' The disposed check avoids touching the progress bar if the form closed during
				' the transfer.
				If Not (Me.IsDisposed) Then
					SetPrgrssBrVal(False, 64, 32, 1, 0)
				End If
				ConvertParametersToByte()
				' Decoded bytes are always kept, but the IO list and parameter controls are
				' refreshed only when a tab other than index 0 is selected.
				If Not (Main_TabLeft.SelectedIndex = 0) Then
					UpdateIOList()
					UpdateParametersGUIObjects(ParameterReadWriteOperation.Read)
				End If
				ParameterRead = True
			Else
				TlStrp_ReadState.Text = "Read Fail"
				If Not (Me.IsDisposed) Then
					SetPrgrssBrVal(False, 64, 32, 1, 0)
				End If
			End If
		End If
		Main_TabLeft.Enabled = True
		Set_ReadWriteButtons(ReadWriteButtonsState.AllAvaible)
	End Sub
	Private Sub WriteToDevice()
		Dim result As Integer
		Main_TabLeft.Enabled = False

		Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)
		result = UnLockDevCnfgRdPassWord()
		' Control values are collected and converted before the unlock result is checked. The
		' outgoing buffers are therefore refreshed even when no write follows.
		UpdateParametersGUIObjects(ParameterReadWriteOperation.Write) ' Write Data To Data Controls of Computer
		ConvertParametersToInt() ' Convert Data to Byte as Parameter to Communicate to Device
		If result = 1 Then
			SetMBVars(0, 64, 30)
			SetPrgrssBrVal(True, 64, 30, 1, 0)
			TlStrp_ReadState.Text = "Write Started"
			ReadSequenceSuccesfullyDone = False
			result = Glb_WriteMultiRegister()
			If result = 1 Then
				TlStrp_ReadState.Text = "Write Successfull"
				If Not (Me.IsDisposed) Then
					SetPrgrssBrVal(False, 64, 32, 1, 0)
				End If
			Else
				TlStrp_ReadState.Text = "Write Fail"
				If Not (Me.IsDisposed) Then
					SetPrgrssBrVal(False, 64, 32, 1, 0)
				End If
			End If
		End If
		Main_TabLeft.Enabled = True
		Set_ReadWriteButtons(ReadWriteButtonsState.AllAvaible)
	End Sub

#End Region

#Region " Load Parameters from Buffer to Datatable for one Control"

	Private Sub LoadParameterFromBuffer_IC(ByVal control As Control)
		Dim DKtmp As DK_InputController411 = CType(control, DK_InputController411)
		For Each row As DataRow In DT_ParameterControls.Rows
			If row.Item(7) = control.Name Then
				' Fill Out Input Selection
				Dim TmpString() As String = row.Item(0).ToString.Split(",")

				Dim ReadAddress, InptNmbr As Integer
				Dim Tmp1, Tmp2, Tmp1And2 As UInt16

				InptNmbr = CInt(row.Item(1))

				' Column 0 is a comma-separated list whose second entry names the base address of
				' the user strings. It must have at least two entries.
				ReadAddress = GetParameterAddress(TmpString(1))

				' Builds a little-endian 16-bit value: bytes 0x05 at the offset and 0x01 after it
				' give 0x0105, which is 261.
				Tmp1 = Convert.ToUInt16(DK124_ConfigBuffer(InptNmbr))
				Tmp2 = Convert.ToUInt16(DK124_ConfigBuffer(InptNmbr + 1)) << 8
				Tmp1And2 = CUShort(Tmp1 Or Tmp2)

				DKtmp.ReadParamterConfigValue = Tmp1And2
				Dim TmpIntgr As Integer = DKtmp.IsInputStringSelected
				' Get Users String
				If TmpIntgr > -1 Then ' It is String
					' Convert Byte Array to Char
					ReadAddress = ReadAddress + (TmpIntgr * 22)
					' A selected index of -1 means no user string. Index 2 reads the 22 characters
					' at base+44 through base+65, one character per buffer byte.
					Dim BytesArr(21) As Char
					For Indx As Integer = 0 To (21)
						BytesArr(Indx) = ChrW(DK124_ConfigBuffer(ReadAddress + Indx))
					Next
					DKtmp.GetUserString = BytesArr
				End If
			End If
		Next
	End Sub

	Private Sub LoadParameterFromBuffer_USS(ByVal control As Control)

		Dim tmpDKCnt As DK_ScreenSelection = CType(control, DK_ScreenSelection)
		For Each DTRow As DataRow In DT_ParameterControls.Rows
			If DTRow.Item(7) = control.Name Then
				Dim startbyte As Integer = DTRow.Item(1)
				Dim [Byte]() As Integer = New Integer(47) {}
				Dim j As Integer = 0
				' Copies 48 values starting one byte past the row's offset. An offset of 100
				' copies bytes 101 to 148 into indexes 0 to 47.
				For i As Integer = startbyte + 1 To startbyte + 1 + 47
					[Byte](j) = DK124_ConfigBuffer(i)
					j = j + 1
				Next
				tmpDKCnt.ReadParameterValue2 = [Byte]
			End If
		Next
	End Sub

	Private Sub LoadParameterFromBuffer_USS_124(ByVal control As Control)

		Dim tmpDKCnt As DK_ScreenSelection_124 = CType(control, DK_ScreenSelection_124)
		For Each DTRow As DataRow In DT_ParameterControls.Rows
			If DTRow.Item(7) = control.Name Then
				Dim startbyte As Integer = DTRow.Item(1)
				Dim [Byte]() As Integer = New Integer(47) {}
				Dim j As Integer = 0
				' Same 48-value copy as the other screen-selection loader, but aimed at the 124
				' variant of the control.
				For i As Integer = startbyte + 1 To startbyte + 1 + 47
					[Byte](j) = DK124_ConfigBuffer(i)
					j = j + 1
				Next
				tmpDKCnt.ReadParameterValue2 = [Byte]
			End If
		Next
	End Sub

	Private Sub LoadParameterFromBuffer_ISC(ByVal control As Control)
		Dim DKtmp As DK_IPSelectControl = CType(control, DK_IPSelectControl)
		For Each row As DataRow In DT_ParameterControls.Rows
			If row.Item(7) = control.Name Then
				Dim strtng As Integer = CInt(row.Item(1))
				Dim Bytearr(3) As Byte
				' Four consecutive bytes at the offset are handed to the control in buffer order.
				Bytearr(0) = DK124_ConfigBuffer(strtng)
				Bytearr(1) = DK124_ConfigBuffer(strtng + 1)
				Bytearr(2) = DK124_ConfigBuffer(strtng + 2)
				Bytearr(3) = DK124_ConfigBuffer(strtng + 3)
				DKtmp.ByteValue = Bytearr
			End If
		Next
	End Sub

	Private Sub LoadParameterFromBuffer_CC(ByVal control As Control)

		Dim DKtmp As DK_ComboControl = CType(control, DK_ComboControl)

		For Each row As DataRow In DT_ParameterControls.Rows
			If row.Item(7) = DKtmp.Name Then
				Dim Strtng As Integer = CInt(row.Item(1))
				Dim ByteVal As Integer
				If row.Item(2) = "BYTE" Then
					' A BYTE parameter is taken from the single byte at its start offset.
					ByteVal = DK124_ConfigBuffer(Strtng)
				Else
					' Non-BYTE parameters combine the bytes at the offset and the offset plus one
					' through bytesToInt.
					ByteVal = bytesToInt(DK124_ConfigBuffer(Strtng), DK124_ConfigBuffer(Strtng + 1))
				End If
				Try
					' Temperatures above 60000 are treated as negative: 65526 becomes -10.
					If (row.Item(6) = "ComboControlTemp" And (ByteVal > 60000)) Then
						DKtmp.ReadValue = ByteVal - 65536
					ElseIf (row.Item(0) = "aTARGETCOS1" Or row.Item(0) = "aTARGETCOS2") Then
						' Raw values above 199 are shifted up by 600 and others down by 999, so
						' 250 gives 850 and 100 gives -899.
						Dim add As Boolean = ByteVal > 199
						If add Then
							ByteVal += 600
						Else
							ByteVal -= 999
						End If
						DKtmp.ReadValue = ByteVal
					Else
						DKtmp.ReadValue = ByteVal
					End If
				Catch ex As Exception
					' A value the control rejects is reported with the parameter name from column
					' 4. Any remaining rows are still processed.
					MessageBox.Show(row.Item(4) + ":  " + ex.Message)
				End Try
			End If
		Next
	End Sub

#End Region

End Class
End Namespace
