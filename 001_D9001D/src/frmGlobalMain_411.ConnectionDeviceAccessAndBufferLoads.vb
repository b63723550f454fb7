' Builds the form's parameter controls from rows of a parameter table, connects to the device over
' the selected transport, identifies it, and moves its configuration between the device registers
' and the on-screen controls. Remote_Connect picks a transport routine, which calls FindDevice and
' then enables or disables the main buttons depending on whether the returned text contains
' "D411". ReadFromDevice, WriteToDevice, WriteRTCtoDevice and ReadUniqIDFromDevice each call
' UnLockDevCnfgRdPassWord first, then SetMBVars, then a register transfer, and they share
' MBRdRegBuf, the status strip and the progress bar. The LoadParameterFromBuffer_* routines then
' copy bytes from DK411_ConfigBuffer into controls, using the control's table row to find the
' offset.
Imports System.Globalization
Imports DK_MultiControls
Imports System.Threading

Namespace D9001D
Partial Public Class frmGlobalMain_411
  Inherits System.Windows.Forms.Form



  ''' <summary>
  ''' Builds a checkbox from a parameter-table row, using the same columns as the other factories:
  ''' column 7 is the control name used for later lookups, column 4 is the parameter name, and
  ''' columns 14 and 15 give the left and top position.
  ''' </summary>
  Private Function Create_CheckBoxControl_FirstTime(ByVal tmpRow As DataRow) As Control
    Dim DK_CheckBox_tmp As New DK_CheckBox
    With DK_CheckBox_tmp
      .Name = tmpRow(7)
      .ParameterName = tmpRow(4)
      .Left = tmpRow(14)
      .Top = tmpRow(15)
      .BackColor = Color.White
      .UpdateAll()
    End With
    Return DK_CheckBox_tmp
  End Function
  ''' <summary>
  ''' Same layout as the checkbox factory, plus column 18, which gives the initial IP text.
  ''' </summary>
  Private Function Create_IPSelectControl_FirstTime(ByVal tmpRow As DataRow) As Control
    Dim DK_IPSelectControl_tmp As New DK_IPSelectControl
    With DK_IPSelectControl_tmp
      .Name = tmpRow(7)
      .ParameterName = tmpRow(4)
      .Left = tmpRow(14)
      .Top = tmpRow(15)
      .IPasString = tmpRow(18)
      .BackColor = Color.White
      .UpdateAll()
    End With
    Return DK_IPSelectControl_tmp
  End Function

  ''' <summary>
  ''' For buttons, column 4 is the caption. The button starts disabled; for the RTC button,
  ''' SetMainFrmBtn enables it only once a writeable D411 is connected. Every button built here
  ''' shares Click_Function.
  ''' </summary>
  Private Function Create_ButtonControl_FirstTime(ByVal tmpRow As DataRow) As Control
    Dim DK_MaskedBoxControl_tmp = New Button
    With DK_MaskedBoxControl_tmp
      .Name = tmpRow(7)
      .Text = tmpRow(4)
      .Left = tmpRow(14)
      .Top = tmpRow(15)
      .AutoSize = True
      .Enabled = False
    End With
    AddHandler DK_MaskedBoxControl_tmp.Click, AddressOf Click_Function
    Return DK_MaskedBoxControl_tmp
  End Function

  'Buttons made from the device file: the RTC button sets the device clock
  Private Sub Click_Function(ByVal sender As Object, ByVal e As EventArgs)
    ' Other button names fall through without action, so a new device-file button does nothing
    ' until it gets a branch here.
    If CType(sender, Control).Name = "Btn_Cntrl_SET_RTC" Then WriteRTCtoDevice()
  End Sub

  ''' <summary>
  ''' Column 18 is the input mask. The unique-ID field is made read-only because it is filled by
  ''' ReadUniqIDFromDevice, not typed by the user.
  ''' </summary>
  Private Function Create_MaskedControl_FirstTime(ByVal tmpRow As DataRow) As Control
    Dim DK_MaskedBoxControl_tmp = New DK_MaskedBoxControl

    With DK_MaskedBoxControl_tmp
      If tmpRow(7) = "MK_Cntrl_UniqueID" Then DK_MaskedBoxControl_tmp.TextReadOnly = True
      .Name = tmpRow(7)
      .ParameterName = tmpRow(4)
      .Left = tmpRow(14)
      .Top = tmpRow(15)
      .ChangeMask = tmpRow(18)
      .BackColor = Color.White
      .UpdateControl()

    End With

    Return DK_MaskedBoxControl_tmp
  End Function

  ''' <summary>
  ''' Writes one register to unlock configuration access and returns 1 only when that write reports
  ''' 1. Every read and write sequence below checks this result before transferring data.
  ''' </summary>
  Private Function UnLockDevCnfgRdPassWord() As Byte
    Try
      Dim RdValue As Byte
      RdValue = 0
      MBRegisterDataVar = 3282
      SetMBVars(&H4000, 1I, 1I)
      RdValue = Glb_WriteSingleRegister()
      ' The 100 ms pause gives the device time after the unlock write before the caller's next
      ' request.
      Thread.Sleep(100)
      If RdValue = 1I Then Return 1I Else Return 0I
    Catch ex As Exception
      ' errST is always False here, so the message box never shows and any exception simply yields
      ' 0, which callers treat as a failed unlock.
      Dim errST As Boolean = False
      If errST = True Then MsgBox("UnLockDevCnfgRdPassWord() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
      Return 0
    End Try
  End Function

  ''' <summary>
  ''' Reads three registers into MBRdRegBuf and DevTypInfo, then builds the status text. The ID is
  ''' four hex digits, so a register value of &amp;HD411 gives "Device ID: D411". The callers look
  ''' for exactly that substring.
  ''' </summary>
  Public Function FindDevice() As String
    Try
      Dim displayDeviceID As String
      displayDeviceID = ""
      ' The buffer is cleared first so stale values from an earlier read cannot appear in the
      ' text.
      Array.Clear(MBRdRegBuf, 0I, MBRdRegBuf.Length)
      SetMBVars(23492I, CByte(3), CByte(1))
      If (Glb_ReadHoldingRegister() = 1) Then
        Try
          DevTypInfo(0) = MBRdRegBuf(0)
          DevTypInfo(1) = MBRdRegBuf(1)
          DevTypInfo(2) = MBRdRegBuf(2)
          displayDeviceID = "Device ID: " + (MBRdRegBuf(0)).ToString("X4")
          ' The hardware version is formatted without scaling, so a register value of 2 shows as
          ' "2.0".
          displayDeviceID += " - HW Ver: " + CStr((MBRdRegBuf(1)).ToString("0.0", CultureInfo.InvariantCulture))
          Dim d As Double
          Dim dd As Double
          d = MBRdRegBuf(2)
          ' The software version is stored in tenths, so a register value of 23 becomes 2.3 and
          ' shows as "SW Ver: 2.3".
          dd = d / 10
          displayDeviceID += " - SW Ver: " + dd.ToString("0.0", CultureInfo.InvariantCulture)
        Catch ex As Exception
          displayDeviceID = "Device Not Found"
        End Try
      Else
        displayDeviceID = "Device Not Found"
      End If
      TlStrpLbl1_DeviceID.Text = displayDeviceID
      Return displayDeviceID
    Catch ex As Exception
      Dim errST As Boolean = False
      If errST = True Then MsgBox(" FindDevice()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
      Return ""
    End Try
  End Function
  Public Sub Remote_Connect()
    ' ConnectionType 1 is TCP, 2 is SCADA, 3 is USB and 4 is serial. Any other value runs no
    ' connect routine, but the check below still runs.
    Select Case ConnectionDataPack.ConnectionType
      Case 1 : Remote_TCP_Connect()
      Case 3 : Remote_USB_Connect()
      Case 2 : Remote_SCADA_Connect()
      Case 4 : Remote_Serial_Connect()
    End Select

    ' A non-short-circuit And on two flags. The read buttons are enabled once, right after a
    ' connect routine sets FirstTimeDataReady, and then the flag is cleared so later calls skip
    ' this.
    If (ConnectStatus And ConnectionDataPack.CancelMonitoring) Then
      If (FirstTimeDataReady = True) Then
        Btn_RdFrmDev.Enabled = True
        Btn_RdFrmFile.Enabled = True
        FirstTimeDataReady = False
      End If
    End If
  End Sub
  ''' <summary>
  ''' Runs only when ConnectStatus is already set. InStr returns the match position, so any position
  ''' greater than zero counts as a D411 device. The connection icon uses image index 1, the same as
  ''' SCADA.
  ''' </summary>
  Private Sub Remote_TCP_Connect()
    If (ConnectStatus) Then
      ' 2A.Read DevNo, DevNam, DevVer DevFpg'
      RequestPending = False : FirstTimeDataReady = True : bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring
      Dim displayDeviceID As String = FindDevice()
      If (InStr(displayDeviceID, "D411")) Then
        SetMainFrmBtn()
        BtMdTlStrpMnItm.Enabled = False
        TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(1I)
      Else
        ClrMainFrmBtn()
        TlStrpLbl_CnctType.BackgroundImage = Nothing
      End If
    Else
      ClrMainFrmBtn()
      TlStrpLbl_CnctType.BackgroundImage = Nothing
    End If
  End Sub
  ''' <summary>
  ''' Same as the TCP routine, including the connection icon index 1.
  ''' </summary>
  Private Sub Remote_SCADA_Connect()
    If (ConnectStatus) Then
      ' 2A.Read DevNo, DevNam, DevVer DevFpg'
      RequestPending = False : FirstTimeDataReady = True : bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring
      Dim displayDeviceID As String = FindDevice()
      If (InStr(displayDeviceID, "D411")) Then
        SetMainFrmBtn()
        BtMdTlStrpMnItm.Enabled = False
        TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(1I)
      Else
        ClrMainFrmBtn()
        TlStrpLbl_CnctType.BackgroundImage = Nothing
      End If
    Else
      ClrMainFrmBtn()
      TlStrpLbl_CnctType.BackgroundImage = Nothing
    End If
  End Sub
  ''' <summary>
  ''' Same as TCP except that it uses icon index 2.
  ''' </summary>
  Private Sub Remote_USB_Connect()
    If (ConnectStatus) Then
      ' 2A.Read DevNo, DevNam, DevVer DevFpg'
      RequestPending = False : FirstTimeDataReady = True : bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring
      Dim displayDeviceID As String = FindDevice()
      If (InStr(displayDeviceID, "D411")) Then
        SetMainFrmBtn()
        BtMdTlStrpMnItm.Enabled = False
        TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(2I)
      Else
        ClrMainFrmBtn()
        TlStrpLbl_CnctType.BackgroundImage = Nothing
      End If
    Else
      ClrMainFrmBtn()
      TlStrpLbl_CnctType.BackgroundImage = Nothing
    End If
    ' Unlike the TCP and SCADA routines, this leaves the menu item enabled whether or not a D411
    ' was found.
    BtMdTlStrpMnItm.Enabled = True
  End Sub
  ''' <summary>
  ''' Serial uses icon index 0 and never touches the menu item.
  ''' </summary>
  Private Sub Remote_Serial_Connect()
    ' 2A.Read DevNo, DevNam, DevVer DevFpg'
    Dim displayDeviceID As String
    ' These flags are set before the connection check, so FirstTimeDataReady becomes True even
    ' when the device is not connected.
    RequestPending = False : FirstTimeDataReady = True : bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring
    If (ConnectStatus) Then
      displayDeviceID = FindDevice()
      If (InStr(displayDeviceID, "D411")) Then
        SetMainFrmBtn()
        TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(0I)
      Else
        ClrMainFrmBtn()
        TlStrpLbl_CnctType.BackgroundImage = Nothing
      End If
    Else
      ClrMainFrmBtn()
      TlStrpLbl_CnctType.BackgroundImage = Nothing
    End If
  End Sub
  ''' <summary>
  ''' Reading is always enabled. Writing and the RTC button depend on DeviceIsWriteable.
  ''' </summary>
  Private Sub SetMainFrmBtn()
    Btn_RdFrmDev.Enabled = True
    Btn_ReadEventLogFromDevice.Enabled = True
    If (DeviceIsWriteable = True) Then
      Btn_WrToDev.Enabled = True
      FindCompSetEnable("Btn_Cntrl_SET_RTC", True, "Tbp_Controls_Module", &H2I, "GrpBx_Module_Time_RTC")
    End If
  End Sub
  ''' <summary>
  ''' Turns off transfer buttons, the RTC button, the menu item and the simulation flag, and shows
  ''' image 0 on all three status LEDs. The event-log button is not touched here.
  ''' </summary>
  Private Sub ClrMainFrmBtn()
    Btn_RdFrmDev.Enabled = False
    Btn_WrToDev.Enabled = False
    FindCompSetEnable("Btn_Cntrl_SET_RTC", False, "Tbp_Controls_Module", &H2I, "GrpBx_Module_Time_RTC")
    BtMdTlStrpMnItm.Enabled = False
    SimButEnb = False

    TlStrpLbl2_ConSts.BackgroundImage = PrgStsLedImg(0I)
    TlStrpLbl4_ConSts.BackgroundImage = PrgStsLedImg(0I)
    TlStrpLbl6_ConSts.BackgroundImage = PrgStsLedImg(0I)
  End Sub

  ''' <summary>
  ''' Calls Stop only when the timer is running, so repeated calls do nothing.
  ''' </summary>
  Public Sub Form_StopPollTimer()
    If PollingTimer.Enabled Then
      PollingTimer.Stop()
      PollingTimer.Enabled = False
    End If
  End Sub

  ''' <summary>
  ''' The tab strip and buttons stay disabled for the whole synchronous transfer. If the unlock
  ''' fails, nothing is read and the status text is left unchanged before the controls are
  ''' re-enabled.
  ''' </summary>
  Private Sub ReadFromDevice()

    Dim RetVal As Integer = 0I
    Me.Main_TabLeft.Enabled = False
    Me.Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)
    RetVal = UnLockDevCnfgRdPassWord()
    If (RetVal = 1I) Then
      Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
      ' Sets up the block read with values &H0, &H40 and 30. The progress bar below is started
      ' with the same two counts.
      SetMBVars(&H0, &H40I, 30I)
      SetPrgrssBrVal(True, &H40I, 30I, 1I, 0I)
      TlStrp_ReadState.Text = "Read Started"
      ReadSequenceSuccesfullyDone = False
      RetVal = Glb_ReadHoldingRegister()
      If RetVal = 1I Then
        TlStrp_ReadState.Text = "Read Successfull"
        If Not Me.IsDisposed Then
          SetPrgrssBrVal(False, 64I, 32I, 1I, 0I)
        End If
        ' The raw register words become the byte buffer that the LoadParameterFromBuffer_*
        ' routines read from, so this must come before the GUI update.
        ConvertParametersToByte()

        ' The GUI is refreshed on the first read after connecting, or when a tab other than index
        ' 0 is selected. Otherwise only the buffer is updated.
        If Me.Main_TabLeft.SelectedIndex <> 0I Or Me.FirstReadStts Then

          UpdateIOList()

          Me.UpdateParametersGUIObjects(ParameterReadWriteOperation.Read)
          FirstReadStts = False
        End If

        ' ParameterRead is set on every successful read, even when the GUI refresh was skipped.
        ParameterRead = True
      Else
        TlStrp_ReadState.Text = "Read Fail"
        If Not Me.IsDisposed Then
          SetPrgrssBrVal(False, 64I, 32I, 1I, 0I)
        End If
      End If
    End If
    Me.Main_TabLeft.Enabled = True
    Me.Set_ReadWriteButtons(ReadWriteButtonsState.AllAvaible)
  End Sub

  ''' <summary>
  ''' Pulls values out of the controls and converts them to register words before checking the
  ''' unlock result. A failed unlock therefore still updates the internal parameters but sends
  ''' nothing and leaves the status text as it was.
  ''' </summary>
  Private Sub WriteToDevice()
    Dim RetVal As Integer = 0I
    Me.Main_TabLeft.Enabled = False
    Me.Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)
    RetVal = UnLockDevCnfgRdPassWord()

    UpdateParametersGUIObjects(ParameterReadWriteOperation.Write)
    ConvertParametersToInt()

    If (RetVal = 1I) Then

      SetMBVars(&H0, 64I, 30I)
      SetPrgrssBrVal(True, 64I, 30I, 1I, 0I)
      TlStrp_ReadState.Text = "Write Started"
      ReadSequenceSuccesfullyDone = False
      ' Writes the whole block set up by SetMBVars. The same finishing progress value is used for
      ' success and failure.
      RetVal = Glb_WriteMultiRegister()

      If (RetVal = 1I) Then
        TlStrp_ReadState.Text = "Write Successfull"
        If Not Me.IsDisposed Then
          SetPrgrssBrVal(False, 64I, 32I, 1I, 0I)
        End If
      Else
        TlStrp_ReadState.Text = "Write Fail"
        If Not Me.IsDisposed Then
          SetPrgrssBrVal(False, 64I, 32I, 1I, 0I)
        End If
      End If
    End If
    Me.Main_TabLeft.Enabled = True
    Me.Set_ReadWriteButtons(ReadWriteButtonsState.AllAvaible)
  End Sub

  ''' <summary>
  ''' Converts the RTC value prepared by SetRTCtoDevice into register words, then writes them
  ''' starting at &amp;H2000 if the unlock succeeded. The enabled state is restored after the Try
  ''' block, so it runs whether or not an exception occurs.
  ''' </summary>
  Private Sub WriteRTCtoDevice()
    Try
      Dim RetVal As Integer = 0I
      Me.Main_TabLeft.Enabled = False
      Me.Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)
      RetVal = UnLockDevCnfgRdPassWord()

      ConvBytesToInt(SetRTCtoDevice())
      If (RetVal = 1I) Then
        SetMBVars(&H2000I, 7I, 1I) ' 7->year, 1->rtc_weekday
        SetPrgrssBrVal(True, 7I, 1I, 1I, 0I)
        TlStrp_ReadState.Text = "RTC Write Started"
        ReadSequenceSuccesfullyDone = False
        RetVal = Glb_WriteMultiRegister()
        If (RetVal = 1I) Then
          TlStrp_ReadState.Text = "RTC Write Successfull"
          If Not Me.IsDisposed Then
            SetPrgrssBrVal(False, 64I, 32I, 1I, 0I)
          End If
        Else
          TlStrp_ReadState.Text = "RTC Write Fail"
          If Not Me.IsDisposed Then
            SetPrgrssBrVal(False, 64I, 32I, 1I, 0I)
          End If
        End If
      End If
    Catch ex As Exception
      ' errST is always False, so exceptions are swallowed without a message.
      Dim errST As Boolean = False
      If errST = True Then MessageBox.Show("frmGlobalMain_411/WriteRTCtoDevice() -->" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try

    Me.Main_TabLeft.Enabled = True
    Me.Set_ReadWriteButtons(ReadWriteButtonsState.AllAvaible)
  End Sub

  ''' <summary>
  ''' Reads from &amp;H5BB3 and routes the result through the _2 conversion and GUI routines, which
  ''' fill the read-only unique-ID field. Both the normal path and the Catch path re-enable the
  ''' form.
  ''' </summary>
  Private Sub ReadUniqIDFromDevice()
    Try
      Dim RetVal As Integer = 0I
      Me.Main_TabLeft.Enabled = False
      Me.Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)
      RetVal = UnLockDevCnfgRdPassWord()
      If (RetVal = 1) Then

        Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
        SetMBVars(&H5BB3I, 30I, 1I)
        SetPrgrssBrVal(True, 30I, 1I, 1I, 0I)
        TlStrp_ReadState.Text = "Reading Unique ID"
        ReadSequenceSuccesfullyDone = False
        RetVal = Glb_ReadHoldingRegister()
        If RetVal = 1I Then
          TlStrp_ReadState.Text = "Read Successfull"
          SetPrgrssBrVal(False, 64I, 32I, 1I, 0I)
          ConvertParametersToByte_2()

          UpdateParametersGUIObjects_2(ParameterReadWriteOperation.Read)

        Else
          TlStrp_ReadState.Text = "Read Fail"
          SetPrgrssBrVal(False, 64I, 32I, 1I, 0I)
        End If

      End If
      Me.Main_TabLeft.Enabled = True
      Me.Set_ReadWriteButtons(ReadWriteButtonsState.AllAvaible)
    Catch ex As Exception
      Dim errST As Boolean = False
      If errST = True Then MessageBox.Show("frmGlobalMain_411/ReadUniqIDFromDevice() -->" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
      Me.Main_TabLeft.Enabled = True
      Me.Set_ReadWriteButtons(ReadWriteButtonsState.AllAvaible)
    End Try

  End Sub


  ''' <summary>
  ''' Converts current-transformer combo values between what is shown and what is stored. On Write,
  ''' the multiplier index 0 becomes 5 and index 1 stays 1. On Read, a stored 0 or 5 gives index 0
  ''' and 1 gives index 1. Other values pass through unchanged. An exception returns 0.
  ''' </summary>
  Private Function FixInconsistentCC3Params(ByVal ctrl As Control, ByVal val As Integer, ByVal op As ParameterReadWriteOperation) As Integer
    Try

      Dim tmp_val As Integer = val

      Select Case op
        Case Is = ParameterReadWriteOperation.Write
          ' Only the Write branch checks the control type. The Read branch matches on the name
          ' alone.
          If (TypeOf (ctrl) Is DK_ComboControl3) Then
            If ctrl.Name = "CBK_Cntrl_CurrentTrf.Ratio_Mul" Then
              Dim cc3Curtme As DK_ComboControl3 = ctrl
              If (val = 0) Then
                tmp_val = 5

              End If
              If (val = 1) Then
                tmp_val = 1
              End If
              ' Stores the raw combo index, not the mapped value. The Ratio branch below tests
              ' this field, so in a write pass the multiplier must be handled before the ratio.
              CurrentTrfRatioMul = val
              CurrenTrfRaioMulLast = tmp_val
            Else
              If ctrl.Name = "CBK_Cntrl_CurrentTrf.Ratio" Then
                Dim cc3Curtmr As DK_ComboControl3 = ctrl
                ' With a multiplier of 5, the ratio steps by 5 and the stored value is five times
                ' the shown value, so 20 is written as 100. ReadValue is saved and restored around
                ' UpdateAll so the step change does not alter the displayed value.
                If (CurrentTrfRatioMul = 0 Or CurrentTrfRatioMul = 5) Then
                  Dim t As Integer = cc3Curtmr.ReadValue
                  cc3Curtmr.IncrementValue = 5
                  cc3Curtmr.TrcBarTick = 5
                  cc3Curtmr.UpdateAll()
                  cc3Curtmr.ReadValue = t

                  tmp_val = val * 5

                Else
                  If CurrentTrfRatioMul = 1 Then
                    Dim t As Integer = cc3Curtmr.ReadValue
                    cc3Curtmr.IncrementValue = 1
                    cc3Curtmr.TrcBarTick = 1
                    cc3Curtmr.UpdateAll()
                    cc3Curtmr.ReadValue = t
                  End If
                End If

              End If
            End If
          End If
          Exit Select

        Case Is = ParameterReadWriteOperation.Read
          ' A raw value of 5 or 0 maps to combo index 0. The mapped index is saved for the Ratio
          ' branch that follows in the same pass.
          If ctrl.Name = "CBK_Cntrl_CurrentTrf.Ratio_Mul" Then
            If (val = 5) Or (val = 0) Then
              tmp_val = 0

            End If
            If (val = 1) Then
              tmp_val = 1
            End If
            CurrentTrfRatioMul = tmp_val
          Else
            If ctrl.Name = "CBK_Cntrl_CurrentTrf.Ratio" Then
              If (CurrentTrfRatioMul = 0 Or CurrentTrfRatioMul = 5) Then
                ' Uses the multiplier read earlier in this pass, so "Ratio_Mul" must be
                ' processed before "Ratio".
                tmp_val = val / 5
              End If
              If (CurrentTrfRatioMul = 1) Then
                tmp_val = val
              End If
            End If
          End If
          Exit Select

      End Select

      ' Values outside the handled names and cases return unchanged from val.
      Return tmp_val
    Catch ex As Exception
      Dim errST As Boolean = False
      If errST = True Then MessageBox.Show("frmGlobalMain_411/FixInconsistentCC3Params() -->" & vbCrLf & ex.Message & vbCrLf & ctrl.Name & vbCrLf & val.ToString(), MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
    Return 0
  End Function


  ''' <summary>
  ''' Finds the control's row by name in column 7. Column 1 is the offset of a 16-bit word,
  ''' assembled low byte first, so bytes &amp;H34, &amp;H12 give &amp;H1234. The second
  ''' comma-separated field of column 0 gives the base of the user strings.
  ''' </summary>
  Private Sub LoadParameterFromBuffer_IC(ByVal control As Control)
    Dim tmpCC As DK_InputController411 = CType(control, DK_InputController411)
    For Each row As DataRow In DT_ParameterControls.Rows
      If row(7) = control.Name Then
        Dim nameFieldsArray() As String = row(0).ToString.Split(",")
        Dim paramAddress As Integer = row(1)
        Dim subCompType As Integer = GetParameterAddress(nameFieldsArray(1))
        Dim tmpByte_Low As UInt16 = Convert.ToUInt16(DK411_ConfigBuffer(paramAddress))
        Dim tmpByte_High As UInt16 = Convert.ToUInt16(DK411_ConfigBuffer(paramAddress + 1)) << &H8I
        Dim tmpUInt16 As UInt16 = tmpByte_Low Or tmpByte_High
        tmpCC.ReadParamterConfigValue = tmpUInt16
        Dim isSelected As Integer
        isSelected = tmpCC.IsInputStringSelected
        ' A selected index of -1 means no user string applies. Otherwise each string takes &H16
        ' (22) bytes, so index 2 starts 44 bytes past the base, and all 22 bytes are copied as
        ' characters.
        If (isSelected > -1I) Then
          subCompType += isSelected * &H16I
          Dim readedchars(21) As Char
          Dim f As Integer
          For f = 0I To 21I
            readedchars(f) = ChrW(DK411_ConfigBuffer(subCompType + f))
          Next
          tmpCC.GetUserString = readedchars
        End If
      End If
    Next
  End Sub
  ''' <summary>
  ''' Copies 48 buffer values starting one past the row's address, so for address 100 it copies
  ''' entries 101 through 148. The byte at the address itself is skipped.
  ''' </summary>
  Private Sub LoadParameterFromBuffer_USS(ByVal control As Control)
    Dim tmpUserScreenSelection As DK_ScreenSelection = CType(control, DK_ScreenSelection)
    For Each row As DataRow In DT_ParameterControls.Rows
      If row(7) = control.Name Then
        Dim paramAddress As Integer = row(1)
        Dim tmpIntArray(47) As Integer
        Dim counter As Integer = 0
        For index As Integer = paramAddress + 1I To (paramAddress + 1I) + 47I
          tmpIntArray(counter) = DK411_ConfigBuffer(index)
          counter += 1I
        Next
        tmpUserScreenSelection.ReadParameterValue2 = tmpIntArray
      End If
    Next
  End Sub

  ''' <summary>
  ''' Each IP address is four consecutive buffer bytes from the row's address. The read-only network
  ''' IP control ignores its row address and always takes bytes 54 to 57.
  ''' </summary>
  Private Sub LoadParameterFromBuffer_ISC(ByVal control As Control)
    Dim tmpIPS As DK_IPSelectControl = CType(control, DK_IPSelectControl)
    For Each row As DataRow In DT_ParameterControls.Rows
      If row(7) = control.Name Then
        If row(7) <> "IPS_Cntrl_NetworkIP1_RO" Then
          Dim paramAddress As Integer = row(1)
          Dim tmpByteArray(3) As Byte
          tmpByteArray(0) = DK411_ConfigBuffer(paramAddress)
          tmpByteArray(1) = DK411_ConfigBuffer(paramAddress + 1)
          tmpByteArray(2) = DK411_ConfigBuffer(paramAddress + 2)
          tmpByteArray(3) = DK411_ConfigBuffer(paramAddress + 3)
          tmpIPS.ByteValue = tmpByteArray
        Else
          Dim tmpByteArray(3) As Byte
          tmpByteArray(0) = DK411_ConfigBuffer(54)
          tmpByteArray(1) = DK411_ConfigBuffer(55)
          tmpByteArray(2) = DK411_ConfigBuffer(56)
          tmpByteArray(3) = DK411_ConfigBuffer(57)
          tmpIPS.ByteValue = tmpByteArray
        End If
      End If
    Next

  End Sub

  ''' <summary>
  ''' Combines the two bytes at the row's address into one integer with bytesToInt and sets it as
  ''' the combo's ReadValue. If several rows share the name, the last one wins.
  ''' </summary>
  Private Sub LoadParameterFromBuffer_CC(ByVal control As Control)
    Dim tmpCC3 As DK_ComboControl3 = CType(control, DK_ComboControl3)
    For Each row As DataRow In DT_ParameterControls.Rows
      If row(7) = tmpCC3.Name Then
        Dim paramAddress As Integer = row(1)
        Dim tmpInteger As Integer = bytesToInt(DK411_ConfigBuffer(paramAddress), DK411_ConfigBuffer(paramAddress + 1))
        tmpCC3.ReadValue = tmpInteger
      End If
    Next

  End Sub


End Class
End Namespace
