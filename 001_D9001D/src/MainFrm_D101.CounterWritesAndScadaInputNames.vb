' Stages user-entered counter values for the device and writes 32-bit counters and engine run
' hours through a register unlock-and-commit sequence. It also fills the SCADA panels with a name,
' state text and colour for each digital input and output, and resolves input names for event
' records. The click handlers only validate the input and set shared request fields
' (CounterSetVal, CounterSetAddr, RequestType, RequestPending, FastRqstRspns); they send nothing
' themselves. Input names come from each input's configuration word: function code 0 uses a
' configured custom string, and any other code uses a fixed definition table. The last group of
' handlers keeps paired track bars and numeric boxes in step, but only while AllEvntEnb is set.
Imports D9001D.MainFrm_D101.INDataPars
Imports DK_MultiControls
Namespace D9001D
Partial Public Class MainFrm_D101
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Asks for a new total and, if the text passes both IsNumeric and IsUShort, stages it with
    ''' address 8213 and request type 13. The counter handlers below do the same with 8214, 8215 and
    ''' 8217. The staged pair has the same shape as the Addr and value parameters of
    ''' WriteMainsCounters. Non-numeric text shows CntrsSetClearMsg4, and numeric text rejected by
    ''' IsUShort shows CntrsSetClearMsg3.
    ''' </summary>
    Private Sub Btn_SetMainsTotalKVArhCap_Click(sender As System.Object, e As EventArgs)
        Try
            Dim resp As String
            Dim tmpUInt32 As UInt32 = 0
            resp = InputBox(languageDict.Item("SetMainsTotalKVArh(Cap)") & " :", "Rainbow Plus")
            If IsNumeric(resp) Then
                If (IsUShort(resp)) Then
                    ' The TryParse result is ignored because IsNumeric and IsUShort have already
                    ' accepted the text; if parsing still fails, tmpUInt32 keeps its initial 0.
                    UInt32.TryParse(resp, tmpUInt32)
                    CounterSetVal = tmpUInt32
                    CounterSetAddr = 8213
                    RequestType = 13
                    ' RequestPending is set after value, address and type, so all three fields are
                    ' already filled when the flag goes up.
                    RequestPending = True
                    FastRqstRspns = True
                Else
                    MsgBox(languageDict.Item("CntrsSetClearMsg3"))
                End If
            Else
                MsgBox(languageDict.Item("CntrsSetClearMsg4"))
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Btn_SetExportedKWh_Click(sender As System.Object, e As EventArgs) Handles Btn_SetExportedKWh.Click
        Try
            Dim resp As String
            Dim tmpUInt32 As UInt32 = 0
            ' The flow is the same as the other counter buttons, but this one uses counter address
            ' 8214.
            resp = InputBox(languageDict.Item("SetExportedKWh") & " :", "Rainbow Plus")
            If IsNumeric(resp) Then
                If (IsUShort(resp)) Then
                    UInt32.TryParse(resp, tmpUInt32)
                    CounterSetVal = tmpUInt32
                    CounterSetAddr = 8214
                    RequestType = 13
                    RequestPending = True
                    FastRqstRspns = True
                Else
                    MsgBox(languageDict.Item("CntrsSetClearMsg3"))
                End If

            Else
                MsgBox(languageDict.Item("CntrsSetClearMsg4"))
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Btn_SetFuelCounter_Click(sender As System.Object, e As EventArgs)
        Try
            Dim resp As String
            Dim tmpUInt32 As UInt32 = 0
            ' The fuel filling counter uses address 8215. Address 8216 is left to
            ' WriteEngineRunHoursUint32, which writes it directly rather than staging it here.
            resp = InputBox(languageDict.Item("SetFuelFillingCnt") & " :", "Rainbow Plus")
            If IsNumeric(resp) Then
                If (IsUShort(resp)) Then
                    UInt32.TryParse(resp, tmpUInt32)
                    CounterSetVal = tmpUInt32
                    CounterSetAddr = 8215
                    RequestType = 13
                    RequestPending = True
                    FastRqstRspns = True
                Else
                    MsgBox(languageDict.Item("CntrsSetClearMsg3"))
                End If
            Else
                MsgBox(languageDict.Item("CntrsSetClearMsg4"))
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Btn_SetFuelConsumption_Click(sender As System.Object, e As EventArgs)
        Try
            Dim resp As String
            Dim tmpUInt32 As UInt32 = 0
            ' This handler shows errors with MessageBox.Show and an error icon, unlike the MsgBox
            ' calls in the three handlers above. The validation rules are the same.
            resp = InputBox(languageDict.Item("SetFuelConsumptionCnt") & " :", "Rainbow Plus")
            If IsNumeric(resp) Then
                If (IsUShort(resp)) Then
                    UInt32.TryParse(resp, tmpUInt32)
                    CounterSetVal = tmpUInt32
                    CounterSetAddr = 8217
                    RequestType = 13
                    RequestPending = True
                    FastRqstRspns = True
                Else
                    MessageBox.Show(languageDict.Item("CntrsSetClearMsg3"), "Rainbow Plus", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Else
                MessageBox.Show(languageDict.Item("CntrsSetClearMsg4"), "Rainbow Plus", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Writes a 32-bit value in three steps, each of which must return 1 before the next runs:
    ''' unlock configuration write access, write the value as two words at register 3072, then write
    ''' &amp;HAAAA to Addr. The first step that fails makes the function return False, and the later
    ''' steps are skipped.
    ''' </summary>
    Private Function WriteMainsCounters(ByVal Addr As UShort, ByVal value As UInt32) As Boolean
        '############################# Unlock device Config write access
        Dim retVal As Integer = UnLockDevCnfgWrPassWord()
        If retVal = 1 Then
            ' The high word goes into buffer slot 1 and the low word into slot 0. For example,
            ' value 70000 (&H11170) gives slot 0 = &H1170 (4464) and slot 1 = &H0001.
            MBWrRegBuf(1) = CUShort((value >> 16) And &HFFFFL)
            MBWrRegBuf(0) = CUShort(value And &HFFFFL)
            ' 3072 is the start register and 2 is the word count, covering both halves of the
            ' value.
            SetMBVars(3072, 2, 1)
            retVal = Glb_WriteMultiRegister()
            If retVal = 1 Then
                ' The fixed pattern &HAAAA is written to the target address only after the value
                ' words have been accepted. Sending it earlier would go before the data it refers
                ' to.
                MBRegisterDataVar = &HAAAA
                SetMBVars(Addr, 1, 1)
                retVal = Glb_WriteSingleRegister()
                If retVal = 1 Then
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Uses the same unlock, 3072 and &amp;HAAAA sequence as WriteMainsCounters, but the target
    ''' address is fixed at 8216. Any exception, such as a failure inside the register helpers, also
    ''' returns False.
    ''' </summary>
    Private Function WriteEngineRunHoursUint32(ByVal Hours As UInt32) As Boolean
        Try
            Dim retVal As Integer = UnLockDevCnfgWrPassWord()
            If retVal = 1 Then
                MBWrRegBuf(1) = CUShort((Hours >> 16) And &HFFFFL)
                MBWrRegBuf(0) = CUShort(Hours And &HFFFFL)
                SetMBVars(3072, 2, 1)
                retVal = Glb_WriteMultiRegister()
                If retVal = 1 Then
                    MBRegisterDataVar = &HAAAA
                    SetMBVars(8216, 1, 1)
                    If Glb_WriteSingleRegister() = 1 Then
                        Return True
                    Else
                        Return False
                    End If
                Else
                    Return False
                End If
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Writes a 16-bit hour count as one register at 8197, with no unlock step and no 3072 staging.
    ''' Values above 65535 need WriteEngineRunHoursUint32.
    ''' </summary>
    Private Function WriteEngineRunHours(ByVal Hours As UInt16) As Boolean
        Try
            MBRegisterDataVar = Hours
            SetMBVars(8197, 1, 1)
            If Glb_WriteSingleRegister() = 1 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Binds the output panel labels to list slots by the numbers in their names, then fills slots
    ''' 1 to 40 with each output's function text and state text and colour.
    ''' </summary>
    Private Sub InitDigitalOutputScadaNames()

        Dim counter As Integer = 0
        ' When the list has fewer than 40 entries, 41 placeholder Controls (indexes 0 to 40) are
        ' added. Slots with no matching label keep a placeholder that is not on any form, so
        ' setting its Text changes nothing visible.
        If ScadaOutputControlArry.Count < 40 Then
            For c = 0 To 40
                Dim ScadaOutputControl As New Control
                Dim ScadaOutputState As New Control

                ScadaOutputControlArry.Add(ScadaOutputControl)
                ScadaOutputControlState.Add(ScadaOutputState)
            Next
        End If

        For Each ControlItem As Control In Panel_Output_1.Controls
            If ControlItem.Name.Contains("Lbl_Output_fnc_") Then
                ' The prefix "Lbl_Output_fnc_" is 15 characters long, so the rest of the name is
                ' the slot index. For example, Lbl_Output_fnc_7 goes to slot 7. The suffix must be
                ' a plain integer for CInt to accept it.
                Dim strArr As String = ControlItem.Name.Substring(15, ControlItem.Name.Length - 15)
                ScadaOutputControlArry.Item(CInt(strArr)) = ControlItem
            ElseIf ControlItem.Name.Contains("Lbl_Output_stt_") Then
                Dim strArr As String = ControlItem.Name.Substring(15, ControlItem.Name.Length - 15)
                ScadaOutputControlState.Item(CInt(strArr)) = ControlItem
            End If
        Next


        ' Output c (0-based) is shown in slot c+1, so slot 0 is never written. OutCnfgPar(c) picks
        ' the function text, and DigOUTSts(c) picks the state text and colour.
        For c = 0 To 39
            ScadaOutputControlArry(c + 1).Text = AlarmsStringForOutPuts(OutCnfgPar(c))
            ScadaOutputControlState(c + 1).Text = ExtDigOut_State_String(DigOUTSts(c))
            ScadaOutputControlState(c + 1).BackColor = ExtDigOut_State_Color(DigOUTSts(c))
        Next

    End Sub

    ''' <summary>
    ''' Works like InitDigitalOutputScadaNames but for 44 inputs. It also places state labels
    ''' differently depending on DeviceType.
    ''' </summary>
    Private Sub InitDigitalInputScadaNames()

        Dim counter As Integer = 0
        ' When the list has fewer than 44 entries, 45 placeholders (indexes 0 to 44) are added, so
        ' slots 1 to 44 can be addressed.
        If ScadaInputControlArry.Count < 44 Then
            For c = 0 To 44
                Dim ScadaInputControl As New Control
                Dim ScadaInputState As New Control

                ScadaInputControlArry.Add(ScadaInputControl)
                ScadaInputControlState.Add(ScadaInputState)
            Next
        End If

        For Each ControlItem As Control In Panel_Input_1.Controls
            If ControlItem.Name.Contains("Lbl_Input_fnc_") Then
                ' The prefix "Lbl_Input_fnc_" is 14 characters long. For example, Lbl_Input_stt_12
                ' goes to state slot 12.
                Dim strArr As String = ControlItem.Name.Substring(14, ControlItem.Name.Length - 14)
                ScadaInputControlArry.Item(CInt(strArr)) = ControlItem
            ElseIf ControlItem.Name.Contains("Lbl_Input_stt_") Then
                Dim strArr As String = ControlItem.Name.Substring(14, ControlItem.Name.Length - 14)
                ScadaInputControlState.Item(CInt(strArr)) = ControlItem
            End If
        Next

        For c = 0 To 43
            ScadaInputControlArry(c + 1).Text = CheckDigitalInputScadaName(c)

            ' When DeviceType is 1, inputs 0 to 11 use the DigINSts string and colour tables, and
            ' inputs 12 to 43 use the ExtDigIn tables. The state label is always slot c+1.
            If DeviceType = 1 Then
                If c < 12 Then
                    ScadaInputControlState(c + 1).Text = DigINStsStr(DigINSts(c))
                    ScadaInputControlState(c + 1).BackColor = DigINStsColor(DigINSts(c))
                Else
                    ScadaInputControlState(c + 1).Text = ExtDigIn_State_String(DigINSts(c))
                    ScadaInputControlState(c + 1).BackColor = ExtDigIn_State_Color(DigINSts(c))
                End If
            Else
                ' For any other DeviceType, only 8 inputs use the DigINSts tables. Inputs 8 to 39
                ' move their state four slots up: for example, c=8 goes to slot 13 and c=39 goes
                ' to slot 44. State slots 9 to 12 are not touched, and inputs 40 to 43 get no
                ' state update.
                If c < 8 Then
                    ScadaInputControlState(c + 1).Text = DigINStsStr(DigINSts(c))
                    ScadaInputControlState(c + 1).BackColor = DigINStsColor(DigINSts(c))
                ElseIf c < 40 Then
                    ScadaInputControlState(c + 1 + 4).Text = ExtDigIn_State_String(DigINSts(c))
                    ScadaInputControlState(c + 1 + 4).BackColor = ExtDigIn_State_Color(DigINSts(c))
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns the display name for an input (0 to 43). It parses the input's configuration word;
    ''' function code 0 means the configured custom string is used, and any other code is looked up
    ''' in DigINDefStr.
    ''' </summary>
    Private Function CheckDigitalInputScadaName(ByVal InputNumber As Int32) As String
        Dim DigInStr As String = ""
        Dim tmpDataWord As UInt16
        Dim tmpDINDataPars As INDataPars
        tmpDataWord = CnfgIOPrm.DigINParam(InputNumber)
        tmpDINDataPars = ParseInputData(tmpDataWord)
        If tmpDINDataPars.InpFunc = 0 Then
            ' Each string group holds 12 inputs: group 1 covers inputs 0 to 11, group 2 covers 12
            ' to 23, and group 3 covers 24 to 35. Group 4 holds the last 8 (36 to 43).
            ' DigitalInputNames uses the same mapping.
            Select Case InputNumber
                Case 0
                    DigInStr = ChrToStr(CnfgInStr1Prm.DigIN01Str)
                Case 1
                    DigInStr = ChrToStr(CnfgInStr1Prm.DigIN02Str)
                Case 2
                    DigInStr = ChrToStr(CnfgInStr1Prm.DigIN03Str)
                Case 3
                    DigInStr = ChrToStr(CnfgInStr1Prm.DigIN04Str)
                Case 4
                    DigInStr = ChrToStr(CnfgInStr1Prm.DigIN05Str)
                Case 5
                    DigInStr = ChrToStr(CnfgInStr1Prm.DigIN06Str)
                Case 6
                    DigInStr = ChrToStr(CnfgInStr1Prm.DigIN07Str)
                Case 7
                    DigInStr = ChrToStr(CnfgInStr1Prm.DigIN08Str)
                Case 8
                    DigInStr = ChrToStr(CnfgInStr1Prm.DigIN09Str)
                Case 9
                    DigInStr = ChrToStr(CnfgInStr1Prm.DigIN10Str)
                Case 10
                    DigInStr = ChrToStr(CnfgInStr1Prm.DigIN11Str)
                Case 11
                    DigInStr = ChrToStr(CnfgInStr1Prm.DigIN12Str)
                Case 12
                    DigInStr = ChrToStr(CnfgInStr2Prm.DigIN13Str)
                Case 13
                    DigInStr = ChrToStr(CnfgInStr2Prm.DigIN14Str)
                Case 14
                    DigInStr = ChrToStr(CnfgInStr2Prm.DigIN15Str)
                Case 15
                    DigInStr = ChrToStr(CnfgInStr2Prm.DigIN16Str)
                Case 16
                    DigInStr = ChrToStr(CnfgInStr2Prm.DigIN17Str)
                Case 17
                    DigInStr = ChrToStr(CnfgInStr2Prm.DigIN18Str)
                Case 18
                    DigInStr = ChrToStr(CnfgInStr2Prm.DigIN19Str)
                Case 19
                    DigInStr = ChrToStr(CnfgInStr2Prm.DigIN20Str)
                Case 20
                    DigInStr = ChrToStr(CnfgInStr2Prm.DigIN21Str)
                Case 21
                    DigInStr = ChrToStr(CnfgInStr2Prm.DigIN22Str)
                Case 22
                    DigInStr = ChrToStr(CnfgInStr2Prm.DigIN23Str)
                Case 23
                    DigInStr = ChrToStr(CnfgInStr2Prm.DigIN24Str)
                Case 24
                    DigInStr = ChrToStr(CnfgInStr3Prm.DigIN25Str)
                Case 25
                    DigInStr = ChrToStr(CnfgInStr3Prm.DigIN26Str)
                Case 26
                    DigInStr = ChrToStr(CnfgInStr3Prm.DigIN27Str)
                Case 27
                    DigInStr = ChrToStr(CnfgInStr3Prm.DigIN28Str)
                Case 28
                    DigInStr = ChrToStr(CnfgInStr3Prm.DigIN29Str)
                Case 29
                    DigInStr = ChrToStr(CnfgInStr3Prm.DigIN30Str)
                Case 30
                    DigInStr = ChrToStr(CnfgInStr3Prm.DigIN31Str)
                Case 31
                    DigInStr = ChrToStr(CnfgInStr3Prm.DigIN32Str)
                Case 32
                    DigInStr = ChrToStr(CnfgInStr3Prm.DigIN33Str)
                Case 33
                    DigInStr = ChrToStr(CnfgInStr3Prm.DigIN34Str)
                Case 34
                    DigInStr = ChrToStr(CnfgInStr3Prm.DigIN35Str)
                Case 35
                    DigInStr = ChrToStr(CnfgInStr3Prm.DigIN36Str)
                Case 36
                    DigInStr = ChrToStr(CnfgInStr4Prm.DigIN37Str)
                Case 37
                    DigInStr = ChrToStr(CnfgInStr4Prm.DigIN38Str)
                Case 38
                    DigInStr = ChrToStr(CnfgInStr4Prm.DigIN39Str)
                Case 39
                    DigInStr = ChrToStr(CnfgInStr4Prm.DigIN40Str)
                Case 40
                    DigInStr = ChrToStr(CnfgInStr4Prm.DigIN41Str)
                Case 41
                    DigInStr = ChrToStr(CnfgInStr4Prm.DigIN42Str)
                Case 42
                    DigInStr = ChrToStr(CnfgInStr4Prm.DigIN43Str)
                Case 43
                    DigInStr = ChrToStr(CnfgInStr4Prm.DigIN44Str)
            End Select
            ' A blank custom name, or an input number outside 0 to 43, becomes "User Function", so
            ' the label is never empty for function 0.
            If DigInStr.Trim = "" Then DigInStr = "User Function"
        Else
            ' Non-zero function codes use the fixed definition text, trimmed so that padding in
            ' the table does not reach the label.
            DigInStr = DigINDefStr(tmpDINDataPars.InpFunc)
            DigInStr = DigInStr.Trim
        End If
        Return DigInStr
    End Function

    ''' <summary>
    ''' Copies setting 11 of SRegParam into the SIM PIN box. It always returns 1, because ErrCode is
    ''' never changed.
    ''' </summary>
    Public Function InitGSMPinNumber() As Byte
        Dim ErrCode As Byte = 1
        MskdTxtBx_Cnfg_SimCPin.Text = CnfgPrgPrm.SRegParam(11).ToString
        Return ErrCode
    End Function

    ''' <summary>
    ''' Loads six multi-load settings into track bar and numeric box pairs. Only indexes 0, 1 and 7
    ''' to 10 of GensetMultiLoadParameters are used here. Each value must lie within both controls'
    ''' Minimum and Maximum, or the Value setter throws.
    ''' </summary>
    Private Sub LoadValuesToGUI_GensetMultiLoadParameters()
        trcBrCntrl_MultiLoadSubstraction.Value = GensetMultiLoadParameters(0)
        NumUpDwn_MultiLoadSubstract.Value = GensetMultiLoadParameters(0)
        trcBrCntrl_MultiLoadAdd.Value = GensetMultiLoadParameters(1)
        NumUpDwn_MultiLoadAdd.Value = GensetMultiLoadParameters(1)
        trcBrCntrl_MultiLoadSubstractionStart.Value = GensetMultiLoadParameters(7)
        NumUpDwn_MultiLoadSubstractionStart.Value = GensetMultiLoadParameters(7)
        trcBrCntrl_MultiLoadSubstractionWait.Value = GensetMultiLoadParameters(8)
        NumUpDwn_MultiLoadSubstractionWait.Value = GensetMultiLoadParameters(8)
        trcBrCntrl_MultiLoadAddStart.Value = GensetMultiLoadParameters(9)
        NumUpDwn_MultiLoadAddStart.Value = GensetMultiLoadParameters(9)
        trcBrCntrl_MultiLoadAddWait.Value = GensetMultiLoadParameters(10)
        NumUpDwn_MultiLoadAddWait.Value = GensetMultiLoadParameters(10)
    End Sub

    ''' <summary>
    ''' Maps an event record code to a text. Codes below 44 are input numbers. Codes &amp;H101 to
    ''' &amp;H12B and &amp;H201 to &amp;H22B have &amp;H100 or &amp;H200 removed to give the input
    ''' number. All other codes are looked up as alarms by their low byte.
    ''' </summary>
    Private Function EventRecordsInputFunctionTest(ByVal tmpRecordCode As Integer) As String
        Dim RetString As String
        Dim tmpStsFound As Boolean = False
        Dim tmpStsLine As Integer = 0
        Dim tmpDataWord As UInt16
        Dim tmpDINDataPars As INDataPars

        RetString = ""

        If tmpRecordCode < 44 Then
            tmpStsFound = True
            tmpStsLine = tmpRecordCode
        ElseIf tmpRecordCode > &H100 And tmpRecordCode < &H12C Then
            tmpStsFound = True
            tmpStsLine = tmpRecordCode - &H100
        ElseIf tmpRecordCode > &H200 And tmpRecordCode < &H22C Then
            tmpStsFound = True
            tmpStsLine = tmpRecordCode - &H200
        End If

        If tmpStsFound Then
            tmpDataWord = CnfgIOPrm.DigINParam(tmpStsLine)
            tmpDINDataPars = ParseInputData(tmpDataWord)
            ' An input with function 0 is named by DigitalInputNames, with no "User Function"
            ' fallback, so a blank custom name gives an empty string here.
            If tmpDINDataPars.InpFunc = 0 Then
                RetString += DigitalInputNames(tmpStsLine)
            Else
                RetString += DigINDefStr(tmpDINDataPars.InpFunc).ToString.Trim
            End If
        Else
            ' Only the low byte picks the alarm text. For example, &H305 gives
            ' AlarmDefStr_D100(5).
            RetString += AlarmDefStr_D100(tmpRecordCode Mod &H100).Trim
        End If
        Return RetString
    End Function


    ''' <summary>
    ''' Resolves an input number to its name, using the same rule as the input branch of
    ''' EventRecordsInputFunctionTest. If any step throws, it returns Nothing instead of an empty
    ''' string, so callers must handle Nothing.
    ''' </summary>
    Private Function FindScadaInputAlarm(ByVal tmpInputNo As Integer) As String
        Try


            Dim tmpStrFound As Boolean
            Dim tmpDataWord As UInt16
            Dim tmpDINDataPars As INDataPars
            Dim tmpInCntr As Integer
            Dim recordStr As String
            tmpStrFound = False
            tmpInCntr = 0
            recordStr = ""

            tmpDataWord = CnfgIOPrm.DigINParam(tmpInputNo)
            tmpDINDataPars = ParseInputData(tmpDataWord)

            If tmpDINDataPars.InpFunc = 0 Then
                recordStr += DigitalInputNames(tmpInputNo)
            Else
                recordStr += DigINDefStr(tmpDINDataPars.InpFunc).ToString.Trim
            End If

            Return recordStr
        Catch ex As Exception
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns the trimmed-free custom string of input 0 to 43 from the four configuration string
    ''' groups. Any other number gives an empty string.
    ''' </summary>
    Private Function DigitalInputNames(ByVal InputNo As Integer) As String
        Dim EvRecTxt As String = ""

        Select Case InputNo
            Case 0
                EvRecTxt = ChrToStr(CnfgInStr1Prm.DigIN01Str)
            Case 1
                EvRecTxt = ChrToStr(CnfgInStr1Prm.DigIN02Str)
            Case 2
                EvRecTxt = ChrToStr(CnfgInStr1Prm.DigIN03Str)
            Case 3
                EvRecTxt = ChrToStr(CnfgInStr1Prm.DigIN04Str)
            Case 4
                EvRecTxt = ChrToStr(CnfgInStr1Prm.DigIN05Str)
            Case 5
                EvRecTxt = ChrToStr(CnfgInStr1Prm.DigIN06Str)
            Case 6
                EvRecTxt = ChrToStr(CnfgInStr1Prm.DigIN07Str)
            Case 7
                EvRecTxt = ChrToStr(CnfgInStr1Prm.DigIN08Str)
            Case 8
                EvRecTxt = ChrToStr(CnfgInStr1Prm.DigIN09Str)
            Case 9
                EvRecTxt = ChrToStr(CnfgInStr1Prm.DigIN10Str)
            Case 10
                EvRecTxt = ChrToStr(CnfgInStr1Prm.DigIN11Str)
            Case 11
                EvRecTxt = ChrToStr(CnfgInStr1Prm.DigIN12Str)
            Case 12
                EvRecTxt = ChrToStr(CnfgInStr2Prm.DigIN13Str)
            Case 13
                EvRecTxt = ChrToStr(CnfgInStr2Prm.DigIN14Str)
            Case 14
                EvRecTxt = ChrToStr(CnfgInStr2Prm.DigIN15Str)
            Case 15
                EvRecTxt = ChrToStr(CnfgInStr2Prm.DigIN16Str)
            Case 16
                EvRecTxt = ChrToStr(CnfgInStr2Prm.DigIN17Str)
            Case 17
                EvRecTxt = ChrToStr(CnfgInStr2Prm.DigIN18Str)
            Case 18
                EvRecTxt = ChrToStr(CnfgInStr2Prm.DigIN19Str)
            Case 19
                EvRecTxt = ChrToStr(CnfgInStr2Prm.DigIN20Str)
            Case 20
                EvRecTxt = ChrToStr(CnfgInStr2Prm.DigIN21Str)
            Case 21
                EvRecTxt = ChrToStr(CnfgInStr2Prm.DigIN22Str)
            Case 22
                EvRecTxt = ChrToStr(CnfgInStr2Prm.DigIN23Str)
            Case 23
                EvRecTxt = ChrToStr(CnfgInStr2Prm.DigIN24Str)
            Case 24
                EvRecTxt = ChrToStr(CnfgInStr3Prm.DigIN25Str)
            Case 25
                EvRecTxt = ChrToStr(CnfgInStr3Prm.DigIN26Str)
            Case 26
                EvRecTxt = ChrToStr(CnfgInStr3Prm.DigIN27Str)
            Case 27
                EvRecTxt = ChrToStr(CnfgInStr3Prm.DigIN28Str)
            Case 28
                EvRecTxt = ChrToStr(CnfgInStr3Prm.DigIN29Str)
            Case 29
                EvRecTxt = ChrToStr(CnfgInStr3Prm.DigIN30Str)
            Case 30
                EvRecTxt = ChrToStr(CnfgInStr3Prm.DigIN31Str)
            Case 31
                EvRecTxt = ChrToStr(CnfgInStr3Prm.DigIN32Str)
            Case 32
                EvRecTxt = ChrToStr(CnfgInStr3Prm.DigIN33Str)
            Case 33
                EvRecTxt = ChrToStr(CnfgInStr3Prm.DigIN34Str)
            Case 34
                EvRecTxt = ChrToStr(CnfgInStr3Prm.DigIN35Str)
            Case 35
                EvRecTxt = ChrToStr(CnfgInStr3Prm.DigIN36Str)
            Case 36
                EvRecTxt = ChrToStr(CnfgInStr4Prm.DigIN37Str)
            Case 37
                EvRecTxt = ChrToStr(CnfgInStr4Prm.DigIN38Str)
            Case 38
                EvRecTxt = ChrToStr(CnfgInStr4Prm.DigIN39Str)
            Case 39
                EvRecTxt = ChrToStr(CnfgInStr4Prm.DigIN40Str)
            Case 40
                EvRecTxt = ChrToStr(CnfgInStr4Prm.DigIN41Str)
            Case 41
                EvRecTxt = ChrToStr(CnfgInStr4Prm.DigIN42Str)
            Case 42
                EvRecTxt = ChrToStr(CnfgInStr4Prm.DigIN43Str)
            Case 43
                EvRecTxt = ChrToStr(CnfgInStr4Prm.DigIN44Str)
        End Select

        Return EvRecTxt
    End Function

    ''' <summary>
    ''' This handler and the next copy the value between the pulse track bar and its numeric box.
    ''' Scroll fires only on user input, and NumericUpDown raises ValueChanged only when its value
    ''' actually changes, so the two handlers do not trigger each other endlessly.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Eng_FuelVolumePerInputPulses_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_Eng_FuelVolumePerInputPulses.Scroll
        If AllEvntEnb Then nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses.Value = TrckBr_Cnfg_Eng_FuelVolumePerInputPulses.Value
    End Sub

    Private Sub nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_Eng_FuelVolumePerInputPulses.Value = nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses.Value
    End Sub

    ''' <summary>
    ''' The track bar stores the voltage in tenths. For example, 2300 on the bar gives 230.0 in the
    ''' numeric box. The limit labels and displayed values are refreshed after the change.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnNomVlt3_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnNomVlt3.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnNomVlt3.Value = TrckBr_Cnfg_GnNomVlt3.Value / 10D
            GensVoltLimLblSet(&HFF)
            MainsVoltLimLblSet(&HFF)
            RfrshDisplydVal()
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_GnNomVlt3_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomVlt3.ValueChanged
        If AllEvntEnb Then
            ' Changing the phase-to-neutral value updates its track bar (×10) and sets the
            ' phase-to-phase box to value × CoefPhNTPhPh.
            TrckBr_Cnfg_GnNomVlt3.Value = NumUpDwn_Cnfg_GnNomVlt3.Value * 10
            'F = (L1 / 1.732) for 1.732 = SQR(3)
            'L1 = F * 1.732
            NumUpDwn_Cnfg_GnNomVltPhPh3.Value = NumUpDwn_Cnfg_GnNomVlt3.Value * CoefPhNTPhPh
            GensVoltLimLblSet(&HFF)
            MainsVoltLimLblSet(&HFF)
            RfrshDisplydVal()
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_GnNomVltPhPh3_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomVltPhPh3.ValueChanged
        Dim tmpDecmnVal As Decimal
        If AllEvntEnb Then
            ' Changing the phase-to-phase value works the other way: it divides by 1.732 to get
            ' phase-to-neutral. For example, 400 gives about 230.95.
            TrckBr_Cnfg_GnNomVltPhPh3.Value = NumUpDwn_Cnfg_GnNomVltPhPh3.Value * 10
            'F = (L1 / 1.732) for 1.732 = SQR(3)
            tmpDecmnVal = (NumUpDwn_Cnfg_GnNomVltPhPh3.Value / 1.732D)
            ' The derived value is clamped to the numeric box's range before assignment, because
            ' NumericUpDown throws on an out-of-range Value.
            If (tmpDecmnVal < NumUpDwn_Cnfg_GnNomVlt3.Minimum) Then tmpDecmnVal = NumUpDwn_Cnfg_GnNomVlt3.Minimum
            If (tmpDecmnVal > NumUpDwn_Cnfg_GnNomVlt3.Maximum) Then tmpDecmnVal = NumUpDwn_Cnfg_GnNomVlt3.Maximum
            ' If this assignment changes the value, it raises
            ' NumUpDwn_Cnfg_GnNomVlt3_ValueChanged, which rewrites the phase-to-phase box using
            ' CoefPhNTPhPh and refreshes the limit labels.
            NumUpDwn_Cnfg_GnNomVlt3.Value = tmpDecmnVal
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnNomVltPhPh3_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnNomVltPhPh3.Scroll
        If AllEvntEnb Then
            ' The phase-to-phase track bar also stores tenths. The assignment passes through the
            ' ValueChanged handler above, which derives the phase-to-neutral value.
            NumUpDwn_Cnfg_GnNomVltPhPh3.Value = TrckBr_Cnfg_GnNomVltPhPh3.Value / 10D
        End If
    End Sub

End Class
End Namespace
