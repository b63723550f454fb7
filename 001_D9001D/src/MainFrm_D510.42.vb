' Fills the digital input and output status panels and works out the display names for inputs,
' event records and the multi-load settings. It reads configuration and status arrays held
' elsewhere in the form. Each Init...ScadaNames routine works in three steps: it pads its shared
' control lists with placeholders, stores each panel label at the list index taken from the
' label's name, then writes the name, state text and color for every channel. Three functions name
' an input by the same rule: an input function of 0 picks that input's custom string, and any
' other function picks the default function text. WriteEngineRunHours stages a register value in
' shared variables and then does one register write.
Namespace D9001D
Partial Public Class MainFrm_D510
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Per-output selector, indexed by output number 0 to 39. Each value is used as an index into
    ''' AlarmsStringForOutPuts to choose that output's label text.
    ''' </summary>
    Public OutCnfgPar() As UShort
    ''' <summary>
    ''' Input function-name labels stored by number. Input n sits at index n + 1, so index 0 and any
    ''' number with no matching label keep a placeholder control that is not on the form.
    ''' </summary>
    Public ScadaInputControlArry As IList(Of Control)
    Public ScadaOutputControlArry As IList(Of Control)
    ''' <summary>
    ''' Input state labels, indexed like ScadaInputControlArry. For devices other than type 1,
    ''' inputs from 8 on are stored four places further along.
    ''' </summary>
    Public ScadaInputControlState As IList(Of Control)
    Public ScadaOutputControlState As IList(Of Control)
    ''' <summary>
    ''' Text table read through OutCnfgPar. It must already hold an entry for every value found in
    ''' OutCnfgPar(0) to OutCnfgPar(39), or the label loop throws.
    ''' </summary>
    Public AlarmsStringForOutPuts As New List(Of String)

    Private Function WriteEngineRunHours(ByVal Hours As UShort) As Boolean
        Try
            ' The value travels through the shared MBRegisterDataVar, not through an argument. It
            ' is set before SetMBVars and the write so that the write sends this value.
            MBRegisterDataVar = Hours
            SetMBVars(8197, 1, 1)

            ' Only a result of 1 counts as written. Any other result or any exception gives False.
            If (Glb_WriteSingleRegister() = 1) Then
                Return True
            Else
                Return False
            End If


        Catch ex As Exception

            Return False

        End Try
    End Function

    Private Sub InitDigitalOutputScadaNames()

        Dim CntI As Integer
        ' The indexed assignments below only replace slots that already exist. The lists are
        ' therefore padded with 41 unparented controls, giving indices 0 to 40, whenever they hold
        ' fewer than 40 entries.
        If ScadaOutputControlArry.Count < 40 Then
            For CntI = 0 To 40

                Dim tmpCopyControlForScadaOutputControlArry = New Control
                Dim tmpCopyControlForScadaOutputControlState = New Control

                ScadaOutputControlArry.Add(tmpCopyControlForScadaOutputControlArry)
                ScadaOutputControlState.Add(tmpCopyControlForScadaOutputControlState)

            Next

        End If

        For Each ScadaCntrl As Control In Panel_Output_1.Controls

            ' The text after the 15-character prefix becomes the list index, implicitly converted
            ' from string to integer. Lbl_Output_fnc_7 therefore lands at index 7, and a suffix
            ' that is not a number throws here.
            If ScadaCntrl.Name.Contains("Lbl_Output_fnc_") Then
                Dim tmpStr As String
                tmpStr = ScadaCntrl.Name.Substring(15, ScadaCntrl.Name.Length - 15)
                ScadaOutputControlArry(tmpStr) = ScadaCntrl
            ElseIf ScadaCntrl.Name.Contains("Lbl_Output_stt_") Then
                Dim tmpStr As String
                tmpStr = ScadaCntrl.Name.Substring(15, ScadaCntrl.Name.Length - 15)
                ScadaOutputControlState(tmpStr) = ScadaCntrl
            End If
        Next
        ' Same label matching as the first panel. Labels from all three panels share one index
        ' space, so a later panel's label with a repeated number replaces an earlier one.
        For Each ScadaCntrl As Control In Panel_Output_2.Controls

            If ScadaCntrl.Name.Contains("Lbl_Output_fnc_") Then
                Dim tmpStr As String
                tmpStr = ScadaCntrl.Name.Substring(15, ScadaCntrl.Name.Length - 15)
                ScadaOutputControlArry(tmpStr) = ScadaCntrl
            ElseIf ScadaCntrl.Name.Contains("Lbl_Output_stt_") Then
                Dim tmpStr As String
                tmpStr = ScadaCntrl.Name.Substring(15, ScadaCntrl.Name.Length - 15)
                ScadaOutputControlState(tmpStr) = ScadaCntrl
            End If
        Next

        For Each ScadaCntrl As Control In Panel_Output_3.Controls

            If ScadaCntrl.Name.Contains("Lbl_Output_fnc_") Then
                Dim tmpStr As String
                tmpStr = ScadaCntrl.Name.Substring(15, ScadaCntrl.Name.Length - 15)
                ScadaOutputControlArry(tmpStr) = ScadaCntrl
            ElseIf ScadaCntrl.Name.Contains("Lbl_Output_stt_") Then
                Dim tmpStr As String
                tmpStr = ScadaCntrl.Name.Substring(15, ScadaCntrl.Name.Length - 15)
                ScadaOutputControlState(tmpStr) = ScadaCntrl
            End If
        Next

        ' Output CntI is shown at slot CntI + 1. Output 0 therefore drives the labels numbered 1,
        ' and output 39 drives those numbered 40.
        For CntI = 0 To 39

            ' The label text is looked up in two steps. For example, if OutCnfgPar(3) is 5, slot 4
            ' shows AlarmsStringForOutPuts(5).
            ScadaOutputControlArry(CntI + 1).Text = AlarmsStringForOutPuts.Item(OutCnfgPar(CntI))
            ScadaOutputControlState(CntI + 1).Text = ExtDigOut_State_String(DigOUTSts(CntI))
            ScadaOutputControlState(CntI + 1).BackColor = ExtDigOut_State_Color(DigOUTSts(CntI))

        Next

    End Sub
    Private Sub InitDigitalInputScadaNames()
        Dim CntI As Integer
        ' Same padding rule as for outputs, but with 45 placeholders (indices 0 to 44). These
        ' cover input slots 1 to 44 and the shifted state slots up to 44.
        If ScadaInputControlArry.Count < 44 Then
            For CntI = 0 To 44

                Dim tmpCopyControlForScadaInputControlArry = New Control
                Dim tmpCopyControlForScadaInputControlState = New Control
                ScadaInputControlArry.Add(tmpCopyControlForScadaInputControlArry)
                ScadaInputControlState.Add(tmpCopyControlForScadaInputControlState)
            Next
        End If

        For Each ScadaCntrl As Control In Panel_Input_1.Controls

            If ScadaCntrl.Name.Contains("Lbl_Input_fnc_") Then
                Dim tmpStr As String
                ' The prefix Lbl_Input_fnc_ is 14 characters long, so Lbl_Input_fnc_12 stores its
                ' label at index 12.
                tmpStr = ScadaCntrl.Name.Substring(14, ScadaCntrl.Name.Length - 14)
                ScadaInputControlArry(tmpStr) = ScadaCntrl

            ElseIf ScadaCntrl.Name.Contains("Lbl_Input_stt_") Then
                Dim tmpStr As String
                tmpStr = ScadaCntrl.Name.Substring(14, ScadaCntrl.Name.Length - 14)
                ScadaInputControlState(tmpStr) = ScadaCntrl
            End If

        Next
        For Each ScadaCntrl As Control In Panel_Input_2.Controls

            If ScadaCntrl.Name.Contains("Lbl_Input_fnc_") Then
                Dim tmpStr As String
                tmpStr = ScadaCntrl.Name.Substring(14, ScadaCntrl.Name.Length - 14)
                ScadaInputControlArry(tmpStr) = ScadaCntrl

            ElseIf ScadaCntrl.Name.Contains("Lbl_Input_stt_") Then
                Dim tmpStr As String
                tmpStr = ScadaCntrl.Name.Substring(14, ScadaCntrl.Name.Length - 14)
                ScadaInputControlState(tmpStr) = ScadaCntrl
            End If

        Next

        For Each ScadaCntrl As Control In Panel_Input_3.Controls

            If ScadaCntrl.Name.Contains("Lbl_Input_fnc_") Then
                Dim tmpStr As String
                tmpStr = ScadaCntrl.Name.Substring(14, ScadaCntrl.Name.Length - 14)
                ScadaInputControlArry(tmpStr) = ScadaCntrl

            ElseIf ScadaCntrl.Name.Contains("Lbl_Input_stt_") Then
                Dim tmpStr As String
                tmpStr = ScadaCntrl.Name.Substring(14, ScadaCntrl.Name.Length - 14)
                ScadaInputControlState(tmpStr) = ScadaCntrl
            End If

        Next
        For Each ScadaCntrl As Control In Panel_Input_4.Controls

            If ScadaCntrl.Name.Contains("Lbl_Input_fnc_") Then
                Dim tmpStr As String
                tmpStr = ScadaCntrl.Name.Substring(14, ScadaCntrl.Name.Length - 14)
                ScadaInputControlArry(tmpStr) = ScadaCntrl

            ElseIf ScadaCntrl.Name.Contains("Lbl_Input_stt_") Then
                Dim tmpStr As String
                tmpStr = ScadaCntrl.Name.Substring(14, ScadaCntrl.Name.Length - 14)
                ScadaInputControlState(tmpStr) = ScadaCntrl
            End If

        Next

        For Each ScadaCntrl As Control In Panel_Input_5.Controls

            If ScadaCntrl.Name.Contains("Lbl_Input_fnc_") Then
                Dim tmpStr As String
                tmpStr = ScadaCntrl.Name.Substring(14, ScadaCntrl.Name.Length - 14)
                ScadaInputControlArry(tmpStr) = ScadaCntrl

            ElseIf ScadaCntrl.Name.Contains("Lbl_Input_stt_") Then
                Dim tmpStr As String
                tmpStr = ScadaCntrl.Name.Substring(14, ScadaCntrl.Name.Length - 14)
                ScadaInputControlState(tmpStr) = ScadaCntrl
            End If

        Next

        For Each ScadaCntrl As Control In Panel_Input_6.Controls

            If ScadaCntrl.Name.Contains("Lbl_Input_fnc_") Then
                Dim tmpStr As String
                tmpStr = ScadaCntrl.Name.Substring(14, ScadaCntrl.Name.Length - 14)
                ScadaInputControlArry(tmpStr) = ScadaCntrl

            ElseIf ScadaCntrl.Name.Contains("Lbl_Input_stt_") Then
                Dim tmpStr As String
                tmpStr = ScadaCntrl.Name.Substring(14, ScadaCntrl.Name.Length - 14)
                ScadaInputControlState(tmpStr) = ScadaCntrl
            End If

        Next

        ' Only device type 2 disables the second input panel. Every other type leaves it enabled.
        If (DeviceType = 2) Then
            Panel_Input_2.Enabled = False

        Else
            Panel_Input_2.Enabled = True

        End If


        ' Names always go to slot CntI + 1. Only the state slot depends on the device type.
        For CntI = 0 To 43
            ScadaInputControlArry(CntI + 1).Text = CheckDigitalInputScadaName(CntI)

            ' Type 1 shows its first 12 inputs with the DigINSts text and color tables and the
            ' rest with the external-input tables.
            If (DeviceType = 1) Then
                If (CntI < 12) Then
                    ScadaInputControlState(CntI + 1).Text = DigINStsStr(DigINSts(CntI))
                    ScadaInputControlState(CntI + 1).BackColor = DigINStsColor(DigINSts(CntI))
                Else
                    ScadaInputControlState(CntI + 1).Text = ExtDigIn_State_String(DigINSts(CntI))
                    ScadaInputControlState(CntI + 1).BackColor = ExtDigIn_State_Color(DigINSts(CntI))
                End If

            Else
                ' Other device types use the DigINSts tables for inputs 0 to 7 only.
                If (CntI < 8) Then
                    ScadaInputControlState(CntI + 1).Text = DigINStsStr(DigINSts(CntI))
                    ScadaInputControlState(CntI + 1).BackColor = DigINStsColor(DigINSts(CntI))
                Else

                    ' Inputs 8 to 39 write their state four slots further on, so input 8 goes to
                    ' slot 13 and input 39 to slot 44. Inputs 40 to 43 get no state update here,
                    ' and state slots 9 to 12 are not written by this loop.
                    If (CntI < 40) Then
                        ScadaInputControlState(CntI + 1 + 4).Text = ExtDigIn_State_String(DigINSts(CntI))
                        ScadaInputControlState(CntI + 1 + 4).BackColor = ExtDigIn_State_Color(DigINSts(CntI))
                    End If
                End If
            End If
        Next

    End Sub

    ' FIND NAME OF DIGITAL INPUT
    Private Function CheckDigitalInputScadaName(ByVal InputNumber As Integer) As String
        Dim DigInputPtr As UShort
        Dim InpFuncPars As INDataPars
        Dim InpNameStr As String = ""
        Dim ByteCount As Integer = 0

        ' The input's configuration word is decoded by ParseInputData. Only its InpFunc field
        ' decides which name source is used.
        DigInputPtr = CnfgIOPrm.DigINParam(InputNumber)
        InpFuncPars = ParseInputData(DigInputPtr)

        ' The custom strings come in blocks of 12 per configuration structure: inputs 0 to 11, 12
        ' to 23, 24 to 35, then 36 to 43. Field numbers are one-based, so input 30 reads
        ' CnfgInStr3Prm.DigIN31Str. This branch returns the same text as DigitalInputNames. An
        ' input number outside 0 to 43 matches no case and yields an empty string.
        If (InpFuncPars.InpFunc = 0) Then
            ' CUSTOMIZED INPUT - THEN GET CUSTOM NAME
            Select Case InputNumber
                Case 0
                    InpNameStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN01Str)
                Case 1
                    InpNameStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN02Str)
                Case 2
                    InpNameStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN03Str)
                Case 3
                    InpNameStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN04Str)
                Case 4
                    InpNameStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN05Str)
                Case 5
                    InpNameStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN06Str)
                Case 6
                    InpNameStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN07Str)
                Case 7
                    InpNameStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN08Str)
                Case 8
                    InpNameStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN09Str)
                Case 9
                    InpNameStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN10Str)
                Case 10
                    InpNameStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN11Str)
                Case 11
                    InpNameStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN12Str)
                Case 12
                    InpNameStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN13Str)
                Case 13
                    InpNameStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN14Str)
                Case 14
                    InpNameStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN15Str)
                Case 15
                    InpNameStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN16Str)
                Case 16
                    InpNameStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN17Str)
                Case 17
                    InpNameStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN18Str)
                Case 18
                    InpNameStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN19Str)
                Case 19
                    InpNameStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN20Str)
                Case 20
                    InpNameStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN21Str)
                Case 21
                    InpNameStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN22Str)
                Case 22
                    InpNameStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN23Str)
                Case 23
                    InpNameStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN24Str)
                Case 24
                    InpNameStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN25Str)
                Case 25
                    InpNameStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN26Str)
                Case 26
                    InpNameStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN27Str)
                Case 27
                    InpNameStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN28Str)
                Case 28
                    InpNameStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN29Str)
                Case 29
                    InpNameStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN30Str)
                Case 30
                    InpNameStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN31Str)
                Case 31
                    InpNameStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN32Str)
                Case 32
                    InpNameStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN33Str)
                Case 33
                    InpNameStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN34Str)
                Case 34
                    InpNameStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN35Str)
                Case 35
                    InpNameStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN36Str)
                Case 36
                    InpNameStr = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN37Str)
                Case 37
                    InpNameStr = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN38Str)
                Case 38
                    InpNameStr = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN39Str)
                Case 39
                    InpNameStr = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN40Str)
                Case 40
                    InpNameStr = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN41Str)
                Case 41
                    InpNameStr = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN42Str)
                Case 42
                    InpNameStr = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN43Str)
                Case 43
                    InpNameStr = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN44Str)
            End Select
        Else

            ' InpNameStr is still empty here, so the result is just the trimmed default text for
            ' the function number.
            InpNameStr = InpNameStr + DigINDefStr(InpFuncPars.InpFunc).ToString().Trim()

        End If

        CheckDigitalInputScadaName = InpNameStr

    End Function

    Public Function InitGSMPinNumber() As Byte
        ' Shows entry 11 of CnfgPrgPrm.SRegParam as text in the masked box. The function returns 1
        ' every time.
        MskdTxtBx_Cnfg_SimCPin.Text = CnfgPrgPrm.SRegParam(11).ToString
        Return 1
    End Function
    Private Sub LoadValuesToGUI_GensetMultiLoadParameters()

        ' Each parameter drives a track bar and a numeric box in turn. Only entries 0, 1, 7, 8, 9
        ' and 10 are used. If a value lies outside a control's range, the assignment throws, and
        ' the remaining pairs are left unset.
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
    ''' Turns an event record code into display text. Input codes are named by the input-function
    ''' rule, and all other codes are looked up in the alarm text table.
    ''' </summary>
    Private Function EventRecordsInputFunctionTest(ByVal tmpRecordCode As Integer) As String

        Dim tmpBoolVar As Boolean = False
        Dim DigInputPtr As UShort
        Dim InpFuncPars As INDataPars
        Dim InpNumber As Integer = 0
        Dim tmpRetStr As String = ""

        ' Record codes map to an input in three bands. Below 44 the code is the input number. From
        ' 256 to 299 subtract 256, and from 512 to 555 subtract 512, so 258 and 514 both give
        ' input 2.
        If (tmpRecordCode < 44) Then
            tmpBoolVar = True
            InpNumber = tmpRecordCode


        ElseIf (tmpRecordCode >= 256 And tmpRecordCode < 300) Then
            tmpBoolVar = True
            InpNumber = tmpRecordCode - 256

        ElseIf (tmpRecordCode >= 512 And tmpRecordCode < 556) Then

            tmpBoolVar = True
            InpNumber = tmpRecordCode - 512

        End If

        If (tmpBoolVar) Then

            ' Same rule as CheckDigitalInputScadaName: function 0 picks the custom string for the
            ' input, and any other function picks the trimmed default text.
            DigInputPtr = CnfgIOPrm.DigINParam(InpNumber)
            InpFuncPars = ParseInputData(DigInputPtr)

            If (InpFuncPars.InpFunc = 0) Then
                ' CUSTOMIZED INPUT - THEN GET CUSTOM NAME

                tmpRetStr = tmpRetStr + DigitalInputNames(InpNumber)

            Else

                tmpRetStr = tmpRetStr + DigINDefStr(InpFuncPars.InpFunc).ToString().Trim()

            End If


        Else

            ' Any other code is shown as an alarm text picked by the code Mod 256, so 300 uses
            ' entry 44.
            tmpRetStr = tmpRetStr + AlarmDefStr(tmpRecordCode Mod 256).Trim()

        End If

        Return tmpRetStr

    End Function

    ''' <summary>
    ''' Returns the display name of one input number using the input-function rule. Any exception,
    ''' such as an input number outside the configuration array, returns Nothing rather than an
    ''' empty string, so callers must check for Nothing.
    ''' </summary>
    Private Function FindScadaInputAlarm(ByVal tmpInputNo As Integer) As String
        Try
            Dim tmpFoundAlarm As Boolean = False
            Dim tmpAlarmNo As Integer = 0
            Dim tmpRetStr = ""


            Dim DigInputPtr As UShort
            Dim InpFuncPars As INDataPars

            DigInputPtr = CnfgIOPrm.DigINParam(tmpInputNo)
            InpFuncPars = ParseInputData(DigInputPtr)

            If (InpFuncPars.InpFunc = 0) Then
                ' CUSTOMIZED INPUT - THEN GET CUSTOM NAME

                tmpRetStr = tmpRetStr + DigitalInputNames(tmpInputNo)

            Else

                tmpRetStr = tmpRetStr + DigINDefStr(InpFuncPars.InpFunc).ToString().Trim()

            End If
            Return tmpRetStr


        Catch ex As Exception

            Return Nothing

        End Try
    End Function
    ''' <summary>
    ''' Maps an input number to its custom name. Inputs 0 to 11 come from CnfgInStr1Prm and each
    ''' later block of 12 from the next structure, so input 12 reads DigIN13Str. Numbers outside 0
    ''' to 43 return an empty string.
    ''' </summary>
    Private Function DigitalInputNames(ByVal InputNo As Integer) As String

        Dim INputNameStr As String = ""

        Select Case (InputNo)
            Case 0
                INputNameStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN01Str)
            Case 1
                INputNameStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN02Str)
            Case 2
                INputNameStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN03Str)
            Case 3
                INputNameStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN04Str)
            Case 4
                INputNameStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN05Str)
            Case 5
                INputNameStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN06Str)
            Case 6
                INputNameStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN07Str)
            Case 7
                INputNameStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN08Str)
            Case 8
                INputNameStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN09Str)
            Case 9
                INputNameStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN10Str)
            Case 10
                INputNameStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN11Str)
            Case 11
                INputNameStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN12Str)
            Case 12
                INputNameStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN13Str)
            Case 13
                INputNameStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN14Str)
            Case 14
                INputNameStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN15Str)
            Case 15
                INputNameStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN16Str)
            Case 16
                INputNameStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN17Str)
            Case 17
                INputNameStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN18Str)
            Case 18
                INputNameStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN19Str)
            Case 19
                INputNameStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN20Str)
            Case 20
                INputNameStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN21Str)
            Case 21
                INputNameStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN22Str)
            Case 22
                INputNameStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN23Str)
            Case 23
                INputNameStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN24Str)
            Case 24
                INputNameStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN25Str)
            Case 25
                INputNameStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN26Str)
            Case 26
                INputNameStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN27Str)
            Case 27
                INputNameStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN28Str)
            Case 28
                INputNameStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN29Str)
            Case 29
                INputNameStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN30Str)
            Case 30
                INputNameStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN31Str)
            Case 31
                INputNameStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN32Str)
            Case 32
                INputNameStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN33Str)
            Case 33
                INputNameStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN34Str)
            Case 34
                INputNameStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN35Str)
            Case 35
                INputNameStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN36Str)
            Case 36
                INputNameStr = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN37Str)
            Case 37
                INputNameStr = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN38Str)
            Case 38
                INputNameStr = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN39Str)
            Case 39
                INputNameStr = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN40Str)
            Case 40
                INputNameStr = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN41Str)
            Case 41
                INputNameStr = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN42Str)
            Case 42
                INputNameStr = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN43Str)
            Case 43
                INputNameStr = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN44Str)

        End Select

        Return INputNameStr

    End Function

End Class
End Namespace
