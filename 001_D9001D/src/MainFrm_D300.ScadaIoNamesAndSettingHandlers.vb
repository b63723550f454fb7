' Fills the SCADA view's digital input and output labels with configured names and live states,
' names inputs for event records and alarms, loads multi-load parameters into their controls,
' keeps paired track bars and numeric up-downs in step, and starts a remote connection. The two
' Init routines share one order: pad the control lists, bind each panel label by the number at the
' end of its name, then write text and colours from the status arrays. The panels and status
' arrays must therefore be filled before either routine runs. An input's name comes from its user
' string when its configured function is 0, and from the predefined function text otherwise. Most
' slider handlers act only while MBVariable.AllEvntEnb is set; while it is clear, a value written
' into one control is not copied to its partner.
Option Strict On
Option Explicit On

Imports System.IO.Ports
Imports System.Timers
Imports D9001D.ModBusRam
Namespace D9001D
Partial Public Class MainFrm_D300
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This Sub initializes the array which holds ScadaOutputs Value
    ''' </summary>
    Private Sub InitDigitalOutputScadaNames()
        ' Placeholder controls are added first so that every index a label can carry exists before
        ' labels are stored by index. The loop adds 41 entries (0 to 40) and runs only while the
        ' list holds fewer than 40, so a second call does not grow the lists again.
        If ScadaOutputControlArry.Count < 40 Then
            For cnt As Integer = 0 To 40
                Dim cntrl As Control = New Control
                Dim cntSt As Control = New Control
                ScadaOutputControlArry.Add(cntrl)
                ScadaOutputControlState.Add(cntSt)
            Next
        End If
        ' The number is the text after the 15-character prefix, which is the length of both output
        ' prefixes. For example, Lbl_Output_fnc_12 gives Substring(15) = "12" and is stored at
        ' index 12. A tail that is not a number makes CInt throw.
        For Each cntrl As Control In Panel_Output_1.Controls
            If cntrl.Name.Contains("Lbl_Output_fnc_") Then
                Dim InNo As String = cntrl.Name.Substring(15, cntrl.Name.Length - 15)
                ScadaOutputControlArry(CInt(InNo)) = cntrl
            ElseIf cntrl.Name.Contains("Lbl_Output_stt_") Then
                Dim InNo As String = cntrl.Name.Substring(15, cntrl.Name.Length - 15)
                ScadaOutputControlState(CInt(InNo)) = cntrl
            End If
        Next
        ' The status arrays are zero-based and the label lists are one-based, hence Cnt + 1, so
        ' output 0 is shown on label 1.
        For Cnt As Integer = 0 To 39
            ' The configured function code of the output is used directly as an index into the
            ' caption table, and DigOUTSts is used as an index into both the state text table and
            ' the colour table. Those tables must cover every code that can arrive.
            ScadaOutputControlArry(Cnt + 1).Text = AlarmsStringForOutPuts(CInt(OutCnfgPar(Cnt)))
            ScadaOutputControlState(Cnt + 1).Text = ExtDigOut_State_String(CInt(DigOUTSts(Cnt)))
            ScadaOutputControlState(Cnt + 1).BackColor = ExtDigOut_State_Color(CInt(DigOUTSts(Cnt)))
        Next
    End Sub

    ''' <summary>
    ''' This Sub initializes the array which holds ScadaInputs Value, Namely next to Scada Display
    ''' </summary>
    Private Sub InitDigitalInputScadaNames()
        ' This is the same padding as for outputs: 45 entries (0 to 44) are added, and the step is
        ' skipped once the lists hold 44 or more.
        If ScadaInputControlArry.Count < 44 Then
            For cnt As Integer = 0 To 44
                Dim cntrl As Control = New Control
                Dim cntSt As Control = New Control
                ScadaInputControlArry.Add(cntrl)
                ScadaInputControlState.Add(cntSt)
            Next
        End If
        ' The input prefixes are 14 characters long. For example, Lbl_Input_stt_7 gives
        ' Substring(14) = "7", so that state label lands at index 7.
        For Each cntrl As Control In Panel_Input_1.Controls
            If cntrl.Name.Contains("Lbl_Input_fnc_") Then  'Read Inputs Function String
                Dim InNo As String = cntrl.Name.Substring(14, cntrl.Name.Length - 14)
                ScadaInputControlArry(CInt(InNo)) = cntrl
            ElseIf cntrl.Name.Contains("Lbl_Input_stt_") Then  'It's for State Control for DigitalInputs. in Panel_Input_#_1
                Dim InNo As String = cntrl.Name.Substring(14, cntrl.Name.Length - 14)
                ScadaInputControlState(CInt(InNo)) = cntrl
            End If
        Next
        ' Inputs 0 to 43 are named and coloured by this loop.
        For Cnt As Integer = 0 To 43
            ScadaInputControlArry(Cnt + 1).Text = CheckDigitalInputScadaName(Cnt)
            ' When DeviceType is 1, inputs 0 to 11 use the DigINSts text and colour tables and
            ' inputs 12 to 43 use the ExtDigIn tables, all on label Cnt + 1.
            If DeviceType = 1 Then
                If Cnt < 12 Then
                    ScadaInputControlState(Cnt + 1).Text = DigINStsStr(CInt(DigINSts(Cnt)))
                    ScadaInputControlState(Cnt + 1).BackColor = DigINStsColor(CInt(DigINSts(Cnt)))
                Else
                    ScadaInputControlState(Cnt + 1).Text = ExtDigIn_State_String(CInt(DigINSts(Cnt)))
                    ScadaInputControlState(Cnt + 1).BackColor = ExtDigIn_State_Color(CInt(DigINSts(Cnt)))
                End If
            Else
                ' For any other device type, only inputs 0 to 7 use the DigINSts tables on labels
                ' 1 to 8.
                If Cnt < 8 Then
                    ScadaInputControlState(Cnt + 1).Text = DigINStsStr(CInt(DigINSts(Cnt)))
                    ScadaInputControlState(Cnt + 1).BackColor = DigINStsColor(CInt(DigINSts(Cnt)))
                ElseIf Cnt < 40 Then
                    ' Inputs 8 to 39 are written four labels further on, so input 8 goes to label
                    ' 13 and input 39 to label 44. Labels 9 to 12 are not written here, and inputs
                    ' 40 to 43 get a name but no state text.
                    ScadaInputControlState(Cnt + 1 + 4).Text = ExtDigIn_State_String(CInt(DigINSts(Cnt)))
                    ScadaInputControlState(Cnt + 1 + 4).BackColor = ExtDigIn_State_Color(CInt(DigINSts(Cnt)))
                End If
            End If

        Next
    End Sub

    ''' <summary>
    ''' Returns the caption for input InputNumber, 0 to 43. The input's DigINParam word is parsed to
    ''' find its configured function.
    ''' </summary>
    Private Function CheckDigitalInputScadaName(ByVal InputNumber As Integer) As String
        Dim status As String = ""
        Dim inPut As UShort = CnfgIOPrm.DigINParam(InputNumber)
        Dim inpDta As INDataPars = ParseInputData(inPut)
        ' Function 0 means a user-named input. Its name is read from the matching string field:
        ' inputs 0 to 11 from CnfgInStr1Prm, 12 to 23 from CnfgInStr2Prm, 24 to 35 from
        ' CnfgInStr3Prm and 36 to 43 from CnfgInStr4Prm. This is the same selection that
        ' DigitalInputNames makes, and a number outside 0 to 43 leaves the result empty.
        If inpDta.InpFunc = 0 Then
            Select Case InputNumber
                Case 0
                    status = ChrToStr(CnfgInStr1Prm.DigIN01Str)
                Case 1
                    status = ChrToStr(CnfgInStr1Prm.DigIN02Str)
                Case 2
                    status = ChrToStr(CnfgInStr1Prm.DigIN03Str)
                Case 3
                    status = ChrToStr(CnfgInStr1Prm.DigIN04Str)
                Case 4
                    status = ChrToStr(CnfgInStr1Prm.DigIN05Str)
                Case 5
                    status = ChrToStr(CnfgInStr1Prm.DigIN06Str)
                Case 6
                    status = ChrToStr(CnfgInStr1Prm.DigIN07Str)
                Case 7
                    status = ChrToStr(CnfgInStr1Prm.DigIN08Str)
                Case 8
                    status = ChrToStr(CnfgInStr1Prm.DigIN09Str)
                Case 9
                    status = ChrToStr(CnfgInStr1Prm.DigIN10Str)
                Case 10
                    status = ChrToStr(CnfgInStr1Prm.DigIN11Str)
                Case 11
                    status = ChrToStr(CnfgInStr1Prm.DigIN12Str)
                Case 12
                    status = ChrToStr(CnfgInStr2Prm.DigIN13Str)
                Case 13
                    status = ChrToStr(CnfgInStr2Prm.DigIN14Str)
                Case 14
                    status = ChrToStr(CnfgInStr2Prm.DigIN15Str)
                Case 15
                    status = ChrToStr(CnfgInStr2Prm.DigIN16Str)
                Case 16
                    status = ChrToStr(CnfgInStr2Prm.DigIN17Str)
                Case 17
                    status = ChrToStr(CnfgInStr2Prm.DigIN18Str)
                Case 18
                    status = ChrToStr(CnfgInStr2Prm.DigIN19Str)
                Case 19
                    status = ChrToStr(CnfgInStr2Prm.DigIN20Str)
                Case 20
                    status = ChrToStr(CnfgInStr2Prm.DigIN21Str)
                Case 21
                    status = ChrToStr(CnfgInStr2Prm.DigIN22Str)
                Case 22
                    status = ChrToStr(CnfgInStr2Prm.DigIN23Str)
                Case 23
                    status = ChrToStr(CnfgInStr2Prm.DigIN24Str)
                Case 24
                    status = ChrToStr(CnfgInStr3Prm.DigIN25Str)
                Case 25
                    status = ChrToStr(CnfgInStr3Prm.DigIN26Str)
                Case 26
                    status = ChrToStr(CnfgInStr3Prm.DigIN27Str)
                Case 27
                    status = ChrToStr(CnfgInStr3Prm.DigIN28Str)
                Case 28
                    status = ChrToStr(CnfgInStr3Prm.DigIN29Str)
                Case 29
                    status = ChrToStr(CnfgInStr3Prm.DigIN30Str)
                Case 30
                    status = ChrToStr(CnfgInStr3Prm.DigIN31Str)
                Case 31
                    status = ChrToStr(CnfgInStr3Prm.DigIN32Str)
                Case 32
                    status = ChrToStr(CnfgInStr3Prm.DigIN33Str)
                Case 33
                    status = ChrToStr(CnfgInStr3Prm.DigIN34Str)
                Case 34
                    status = ChrToStr(CnfgInStr3Prm.DigIN35Str)
                Case 35
                    status = ChrToStr(CnfgInStr3Prm.DigIN36Str)
                Case 36
                    status = ChrToStr(CnfgInStr4Prm.DigIN37Str)
                Case 37
                    status = ChrToStr(CnfgInStr4Prm.DigIN38Str)
                Case 38
                    status = ChrToStr(CnfgInStr4Prm.DigIN39Str)
                Case 39
                    status = ChrToStr(CnfgInStr4Prm.DigIN40Str)
                Case 40
                    status = ChrToStr(CnfgInStr4Prm.DigIN41Str)
                Case 41
                    status = ChrToStr(CnfgInStr4Prm.DigIN42Str)
                Case 42
                    status = ChrToStr(CnfgInStr4Prm.DigIN43Str)
                Case 43
                    status = ChrToStr(CnfgInStr4Prm.DigIN44Str)
            End Select
        Else
            ' Here status is still empty, so the result is just the trimmed predefined text for
            ' that function code.
            status = status & ModBusRam.DigINDefStr(inpDta.InpFunc).ToString.Trim
        End If
        Return status
    End Function

    ''' <summary>
    ''' The function always returns 1. Its effect is to show SRegParam(11) as decimal text in the
    ''' SIM PIN masked box.
    ''' </summary>
    Public Function InitGSMPinNumber() As Byte
        InitGSMPinNumber = 1
        MskdTxtBx_Cnfg_SimCPin.Text = CnfgPrgPrm.SRegParam(11).ToString
    End Function

    ''' <summary>
    ''' Each multi-load parameter is written to both its track bar and its numeric up-down. Only
    ''' indexes 0, 1 and 7 to 10 are used. Assigning Value outside a control's Minimum and Maximum
    ''' throws, so the stored parameters must already lie within the control ranges.
    ''' </summary>
    Private Sub LoadValuesToGUI_GensetMultiLoadParameters()
        trcBrCntrl_MultiLoadSubstraction.Value = CInt(MBVariable.GensetMultiLoadParameters(0))
        NumUpDwn_MultiLoadSubstract.Value = CInt(MBVariable.GensetMultiLoadParameters(0))
        trcBrCntrl_MultiLoadAdd.Value = CInt(MBVariable.GensetMultiLoadParameters(1))
        NumUpDwn_MultiLoadAdd.Value = CInt(MBVariable.GensetMultiLoadParameters(1))

        trcBrCntrl_MultiLoadSubstractionStart.Value = CInt(MBVariable.GensetMultiLoadParameters(7))
        NumUpDwn_MultiLoadSubstractionStart.Value = CInt(MBVariable.GensetMultiLoadParameters(7))
        trcBrCntrl_MultiLoadSubstractionWait.Value = CInt(MBVariable.GensetMultiLoadParameters(8))
        NumUpDwn_MultiLoadSubstractionWait.Value = CInt(MBVariable.GensetMultiLoadParameters(8))
        trcBrCntrl_MultiLoadAddStart.Value = CInt(MBVariable.GensetMultiLoadParameters(9))
        NumUpDwn_MultiLoadAddStart.Value = CInt(MBVariable.GensetMultiLoadParameters(9))
        trcBrCntrl_MultiLoadAddWait.Value = CInt(MBVariable.GensetMultiLoadParameters(10))
        NumUpDwn_MultiLoadAddWait.Value = CInt(MBVariable.GensetMultiLoadParameters(10))
    End Sub

    ''' <summary>
    ''' Turns an event record code into a display name. Codes 0 to 43, 256 to 299 and 512 to 555
    ''' name an input, with the input number taken as the offset inside that band. Any other code is
    ''' named from the alarm text table.
    ''' </summary>
    Private Function EventRecordsInputFunctionTest(ByVal tmpRecordCode As Integer) As String
        Dim IsInputFunctionCode As Boolean = False
        Dim tmpInputNo As Integer = 0
        Dim tmpInputString As String = ""
        If tmpRecordCode < 44 Then
            IsInputFunctionCode = True
            tmpInputNo = tmpRecordCode
        ElseIf tmpRecordCode >= (256 + 0) And tmpRecordCode < (256 + 44) Then
            IsInputFunctionCode = True
            tmpInputNo = tmpRecordCode - 256
        ElseIf tmpRecordCode >= (512 + 0) And tmpRecordCode < (512 + 44) Then
            IsInputFunctionCode = True
            tmpInputNo = tmpRecordCode - 512
        End If

        If IsInputFunctionCode Then
            Dim inPut As UShort = CnfgIOPrm.DigINParam(tmpInputNo)
            Dim inpDta As INDataPars = ParseInputData(inPut)
            ' The same function-0 rule as the SCADA caption applies: a user name from
            ' DigitalInputNames, or else the trimmed predefined function text.
            If inpDta.InpFunc = 0 Then
                tmpInputString = tmpInputString & DigitalInputNames(tmpInputNo)
            Else
                tmpInputString = tmpInputString & ModBusRam.DigINDefStr(inpDta.InpFunc).ToString.Trim
            End If
        Else
            ' Any code that is not an input code is named by its low byte, e.g. code 300 gives 300
            ' Mod 256 = 44 and so AlarmDefStr(44).
            tmpInputString += ModBusRam.AlarmDefStr((tmpRecordCode Mod 256)).Trim
        End If

        Return tmpInputString
    End Function

    ''' <summary>
    ''' Names an input whose number is already known, using the same rule as
    ''' EventRecordsInputFunctionTest.
    ''' </summary>
    Private Function FindScadaInputAlarm(ByVal tmpInputNo As Integer) As String
        Try
            Dim tmpbl As Boolean = False
            Dim tmpindx As Integer = 0
            Dim tmpRsltStr As String = ""
            Dim inPut As UShort = CnfgIOPrm.DigINParam(tmpInputNo)
            Dim inpDta As INDataPars = ParseInputData(inPut)
            If inpDta.InpFunc = 0 Then
                tmpRsltStr += DigitalInputNames(tmpInputNo)
            Else
                tmpRsltStr += ModBusRam.DigINDefStr(inpDta.InpFunc).ToString.Trim
            End If
            Return tmpRsltStr
        Catch ex As Exception
            ' Any exception makes the function return Nothing rather than an empty string, for
            ' example when tmpInputNo is outside the DigINParam array, so callers must allow for
            ' Nothing.
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns the user-entered name for inputs 0 to 43, with twelve inputs in each of the first
    ''' three string blocks and eight in the fourth. Any other number returns an empty string.
    ''' </summary>
    Private Function DigitalInputNames(ByVal InputNo As Integer) As String
        Dim InputName As String = ""
        Select Case InputNo
            Case 0
                InputName = ChrToStr(CnfgInStr1Prm.DigIN01Str)
            Case 1
                InputName = ChrToStr(CnfgInStr1Prm.DigIN02Str)
            Case 2
                InputName = ChrToStr(CnfgInStr1Prm.DigIN03Str)
            Case 3
                InputName = ChrToStr(CnfgInStr1Prm.DigIN04Str)
            Case 4
                InputName = ChrToStr(CnfgInStr1Prm.DigIN05Str)
            Case 5
                InputName = ChrToStr(CnfgInStr1Prm.DigIN06Str)
            Case 6
                InputName = ChrToStr(CnfgInStr1Prm.DigIN07Str)
            Case 7
                InputName = ChrToStr(CnfgInStr1Prm.DigIN08Str)
            Case 8
                InputName = ChrToStr(CnfgInStr1Prm.DigIN09Str)
            Case 9
                InputName = ChrToStr(CnfgInStr1Prm.DigIN10Str)
            Case 10
                InputName = ChrToStr(CnfgInStr1Prm.DigIN11Str)
            Case 11
                InputName = ChrToStr(CnfgInStr1Prm.DigIN12Str)
            Case 12
                InputName = ChrToStr(CnfgInStr2Prm.DigIN13Str)
            Case 13
                InputName = ChrToStr(CnfgInStr2Prm.DigIN14Str)
            Case 14
                InputName = ChrToStr(CnfgInStr2Prm.DigIN15Str)
            Case 15
                InputName = ChrToStr(CnfgInStr2Prm.DigIN16Str)
            Case 16
                InputName = ChrToStr(CnfgInStr2Prm.DigIN17Str)
            Case 17
                InputName = ChrToStr(CnfgInStr2Prm.DigIN18Str)
            Case 18
                InputName = ChrToStr(CnfgInStr2Prm.DigIN19Str)
            Case 19
                InputName = ChrToStr(CnfgInStr2Prm.DigIN20Str)
            Case 20
                InputName = ChrToStr(CnfgInStr2Prm.DigIN21Str)
            Case 21
                InputName = ChrToStr(CnfgInStr2Prm.DigIN22Str)
            Case 22
                InputName = ChrToStr(CnfgInStr2Prm.DigIN23Str)
            Case 23
                InputName = ChrToStr(CnfgInStr2Prm.DigIN24Str)
            Case 24
                InputName = ChrToStr(CnfgInStr3Prm.DigIN25Str)
            Case 25
                InputName = ChrToStr(CnfgInStr3Prm.DigIN26Str)
            Case 26
                InputName = ChrToStr(CnfgInStr3Prm.DigIN27Str)
            Case 27
                InputName = ChrToStr(CnfgInStr3Prm.DigIN28Str)
            Case 28
                InputName = ChrToStr(CnfgInStr3Prm.DigIN29Str)
            Case 29
                InputName = ChrToStr(CnfgInStr3Prm.DigIN30Str)
            Case 30
                InputName = ChrToStr(CnfgInStr3Prm.DigIN31Str)
            Case 31
                InputName = ChrToStr(CnfgInStr3Prm.DigIN32Str)
            Case 32
                InputName = ChrToStr(CnfgInStr3Prm.DigIN33Str)
            Case 33
                InputName = ChrToStr(CnfgInStr3Prm.DigIN34Str)
            Case 34
                InputName = ChrToStr(CnfgInStr3Prm.DigIN35Str)
            Case 35
                InputName = ChrToStr(CnfgInStr3Prm.DigIN36Str)
            Case 36
                InputName = ChrToStr(CnfgInStr4Prm.DigIN37Str)
            Case 37
                InputName = ChrToStr(CnfgInStr4Prm.DigIN38Str)
            Case 38
                InputName = ChrToStr(CnfgInStr4Prm.DigIN39Str)
            Case 39
                InputName = ChrToStr(CnfgInStr4Prm.DigIN40Str)
            Case 40
                InputName = ChrToStr(CnfgInStr4Prm.DigIN41Str)
            Case 41
                InputName = ChrToStr(CnfgInStr4Prm.DigIN42Str)
            Case 42
                InputName = ChrToStr(CnfgInStr4Prm.DigIN43Str)
            Case 43
                InputName = ChrToStr(CnfgInStr4Prm.DigIN44Str)

        End Select
        Return InputName
    End Function


    ''' <summary>
    ''' Configures a track bar and numeric up-down that share one raw integer range. The track bar
    ''' always works in raw units, and the up-down shows them scaled by DisplayType. defVal must lie
    ''' between minVal and maxVal, or the Value assignments throw.
    ''' </summary>
    Private Sub Set_SynchronizationParamatersGUI_Object(ByRef trcBar As TrackBar, ByRef nmUpDown As NumericUpDown, ByVal minVal As Integer, ByVal maxVal As Integer, ByVal defVal As Integer, ByVal DisplayType As ModBusRam.D700SynchronizationDisplayType)
        trcBar.Minimum = minVal
        trcBar.Maximum = maxVal
        trcBar.Value = defVal
        ' For example, BX01 with minVal 0, maxVal 500 and defVal 250 gives the up-down a range of
        ' 0.0 to 50.0, showing 25.0 in steps of 0.1. BX001 with the same numbers shows 2.50 within
        ' 0.00 to 5.00.
        Select Case DisplayType
            Case ModBusRam.D700SynchronizationDisplayType.BX1
                nmUpDown.DecimalPlaces = 0
                nmUpDown.Minimum = minVal
                nmUpDown.Maximum = maxVal
                nmUpDown.Value = defVal
                nmUpDown.Increment = 1
            Case ModBusRam.D700SynchronizationDisplayType.BX01
                nmUpDown.DecimalPlaces = 1
                nmUpDown.Minimum = CDec(minVal) / 10
                nmUpDown.Maximum = CDec(maxVal) / 10
                nmUpDown.Value = CDec(defVal) / 10
                nmUpDown.Increment = 0.1D
            Case ModBusRam.D700SynchronizationDisplayType.BX001
                nmUpDown.DecimalPlaces = 2
                nmUpDown.Minimum = CDec(minVal) / 100
                nmUpDown.Maximum = CDec(maxVal) / 100
                nmUpDown.Value = CDec(defVal) / 100
                nmUpDown.Increment = 0.01D
            Case ModBusRam.D700SynchronizationDisplayType.BX0001
                nmUpDown.DecimalPlaces = 3
                nmUpDown.Minimum = CDec(minVal) / 1000
                nmUpDown.Maximum = CDec(maxVal) / 1000
                nmUpDown.Value = CDec(defVal) / 1000
                nmUpDown.Increment = 0.001D
            ' BX10 scales up rather than down: defVal 25 shows 250, in steps of 10. Its up-down
            ' keeps zero decimals.
            Case ModBusRam.D700SynchronizationDisplayType.BX10 ' Sequenced Mili Second
                nmUpDown.DecimalPlaces = 0
                nmUpDown.Minimum = CDec(minVal) * 10
                nmUpDown.Maximum = CDec(maxVal) * 10
                nmUpDown.Value = CDec(defVal) * 10
                nmUpDown.Increment = 10
        End Select

    End Sub

    ''' <summary>
    ''' Converts a raw integer into the up-down's display scale, chosen by its DecimalPlaces. For
    ''' example, raw 1234 on a two-decimal control shows 12.34. A three-decimal control matches no
    ''' case and keeps its old value, and any zero-decimal control, BX10 included, receives val
    ''' unscaled.
    ''' </summary>
    Private Sub SetNumUpDown_SynchronizationValue(ByRef numUpDown As NumericUpDown, ByVal val As Integer)
        Select Case numUpDown.DecimalPlaces
            Case 0
                numUpDown.Value = CDec(val)
            Case 1
                numUpDown.Value = CDec(val) / 10
            Case 2
                numUpDown.Value = CDec(val) / 100
        End Select
    End Sub

    ''' <summary>
    ''' Scales a displayed value back to raw track bar units. For example, 12.34 with two decimals
    ''' gives 1234. CInt rounds to the nearest whole number, with halves going to even, and a
    ''' decimalSpaces above 2 leaves the track bar unchanged.
    ''' </summary>
    Private Sub SetTrackBar_SynchronizationValue(ByRef trcBar As TrackBar, ByVal val As Double, ByVal decimalSpaces As Integer)
        Select Case decimalSpaces
            Case 0
                trcBar.Value = CInt(val)
            Case 1
                trcBar.Value = CInt(10 * val)
            Case 2
                trcBar.Value = CInt(100 * val)
        End Select
    End Sub

    ''' <summary>
    ''' Fuel volume per pulse uses the same unscaled number in both controls.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Eng_FuelVolumePerInputPulses_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_FuelVolumePerInputPulses.Scroll
        If MBVariable.AllEvntEnb Then nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses.Value = CDec(TrckBr_Cnfg_Eng_FuelVolumePerInputPulses.Value)
    End Sub

    Private Sub nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses.ValueChanged
        If MBVariable.AllEvntEnb Then TrckBr_Cnfg_Eng_FuelVolumePerInputPulses.Value = CInt(nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses.Value)
    End Sub

    Private Sub TrckBr_Cnfg_GnNomVlt3_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnNomVlt3.Scroll
        If MBVariable.AllEvntEnb Then
            ' The track bar holds volts times ten, so position 2300 shows 230.0. The generator and
            ' mains limit labels are then rebuilt with argument 255, and the displayed values
            ' refreshed, so they follow the new nominal voltage.
            NumUpDwn_Cnfg_GnNomVlt3.Value = CDec(TrckBr_Cnfg_GnNomVlt3.Value) / 10
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_GnNomVlt3_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomVlt3.ValueChanged

        If MBVariable.AllEvntEnb Then
            ' Setting the track bar's Value from code does not raise its Scroll event, so this
            ' write does not loop back into the Scroll handler.
            TrckBr_Cnfg_GnNomVlt3.Value = CInt(NumUpDwn_Cnfg_GnNomVlt3.Value * 10)
            ' The phase-to-phase box is derived by multiplying by CoefPhNTPhPh. The reverse
            ' handler below divides by the literal 1.732 instead.
            NumUpDwn_Cnfg_GnNomVltPhPh3.Value = CDec(NumUpDwn_Cnfg_GnNomVlt3.Value * CoefPhNTPhPh)
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If

    End Sub

    ''' <summary>
    ''' This handler has no Handles clause, so it runs only when attached with AddHandler or called
    ''' directly. Its track bar also holds volts times ten.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomVltPhPh3_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        If MBVariable.AllEvntEnb Then
            TrckBr_Cnfg_GnNomVltPhPh3.Value = CInt(NumUpDwn_Cnfg_GnNomVltPhPh3.Value * 10)
            ' Converts phase-to-phase to phase-to-neutral, so 400.0 gives about 230.95. The result
            ' is clamped to the phase-neutral box's range so that the assignment cannot throw.
            Dim TempNumUpDwn As Decimal = NumUpDwn_Cnfg_GnNomVltPhPh3.Value / 1.732D
            If TempNumUpDwn < NumUpDwn_Cnfg_GnNomVlt3.Minimum Then TempNumUpDwn = NumUpDwn_Cnfg_GnNomVlt3.Minimum
            If TempNumUpDwn > NumUpDwn_Cnfg_GnNomVlt3.Maximum Then TempNumUpDwn = NumUpDwn_Cnfg_GnNomVlt3.Maximum
            ' If this changes the value, it raises NumUpDwn_Cnfg_GnNomVlt3_ValueChanged, which
            ' writes this box again using CoefPhNTPhPh.
            NumUpDwn_Cnfg_GnNomVlt3.Value = TempNumUpDwn

        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnNomVltPhPh3_Scroll(ByVal sender As Object, ByVal e As System.EventArgs)
        If MBVariable.AllEvntEnb Then
            NumUpDwn_Cnfg_GnNomVltPhPh3.Value = CDec(TrckBr_Cnfg_GnNomVltPhPh3.Value) / 10
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnNomFrq3_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnNomFrq3.Scroll
        If MBVariable.AllEvntEnb Then
            ' Frequency is also stored times ten, so track bar position 500 shows 50.0. The
            ' generator and mains frequency limit labels are rebuilt with argument 255.
            NumUpDwn_Cnfg_GnNomFrq3.Value = CDec(TrckBr_Cnfg_GnNomFrq3.Value) / 10
            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_GnNomFrq3_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomFrq3.ValueChanged
        If MBVariable.AllEvntEnb Then
            TrckBr_Cnfg_GnNomFrq3.Value = CInt(NumUpDwn_Cnfg_GnNomFrq3.Value * 10)
            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If
    End Sub

    ''' <summary>
    ''' Over-current uses the same unscaled integer in both controls.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnOvrCur3_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrCur3.Scroll
        If MBVariable.AllEvntEnb Then NumUpDwn_Cnfg_GnOvrCur3.Value = CDec(TrckBr_Cnfg_GnOvrCur3.Value)
    End Sub
    Private Sub NumUpDwn_Cnfg_GnOvrCur3_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrCur3.ValueChanged
        If MBVariable.AllEvntEnb Then TrckBr_Cnfg_GnOvrCur3.Value = CInt(NumUpDwn_Cnfg_GnOvrCur3.Value)
    End Sub


    ''' <summary>
    ''' This handler has no Handles clause. A checked box selects 1 and a cleared box selects 5 for
    ''' the CT secondary, and any exception from SetNumUpDwnValue is ignored.
    ''' </summary>
    Private Sub ChckBx_Cnfg_CTSec_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If ChckBx_Cnfg_CTSec.Checked Then
                SetNumUpDwnValue(NumUpDwn_Cnfg_GnCTSec, 1)
            Else
                SetNumUpDwnValue(NumUpDwn_Cnfg_GnCTSec, 5)
            End If

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' The idle-speed stop timer uses unscaled values in both controls, and this handler also has
    ''' no Handles clause.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_IdlSpdStop_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        If MBVariable.AllEvntEnb Then
            TrckBr_Cnfg_IdlSpdStop_Tmr.Value = CInt(NumUpDwn_Cnfg_IdlSpdStop_Tmr.Value)
            TrckBr_Cnfg_IdlSpdStop_Tmr.Value = CInt(NumUpDwn_Cnfg_IdlSpdStop_Tmr.Value)
        End If

    End Sub
    ''' <summary>
    ''' Unlike the other Scroll handlers, this one does not check AllEvntEnb, so the up-down always
    ''' follows the track bar. The up-down's ValueChanged then writes the same value back only while
    ''' AllEvntEnb is set.
    ''' </summary>
    Private Sub TrckBr_Cnfg_IdlSpdStop_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs)

        NumUpDwn_Cnfg_IdlSpdStop_Tmr.Value = CDec(TrckBr_Cnfg_IdlSpdStop_Tmr.Value)
    End Sub
    ''' <summary>
    ''' Dispatches on ConnectionType: 1 calls Remote_TCP_Connect, 2 Remote_Scada_Connect, 3
    ''' Remote_USB_Connect and 4 Remote_Serial_Connect. Any other value attempts no connection and
    ''' goes straight to the status checks.
    ''' </summary>
    Public Sub Remote_Connect()
        Select Case MBVariable.ConnectionDataPack.ConnectionType
            Case 1
                Remote_TCP_Connect()
            Case 3
                Remote_USB_Connect()
            Case 2
                Remote_Scada_Connect()
            Case 4
                Remote_Serial_Connect()
        End Select
        ' ConnectStatus, set by the attempt, decides what starts. With CancelMonitoring set,
        ' ScadaStart runs, and Btn_RdFrmDev and Btn_RdFrmFile are disabled if FirstTimeDataReady
        ' is true.
        If (MBVariable.ConnectStatus = True And MBVariable.ConnectionDataPack.CancelMonitoring = True) Then
            If FirstTimeDataReady Then
                Btn_RdFrmDev.Enabled = False
                Btn_RdFrmFile.Enabled = False
            End If
            ScadaStart()

        ElseIf MBVariable.ConnectStatus = True And MBVariable.ConnectionDataPack.CancelMonitoring = False Then
            ' Without CancelMonitoring, polling starts instead of SCADA. If the connection failed,
            ' neither starts.
            PollingTimer.Enabled = True
        End If


    End Sub

End Class
End Namespace
