' Fills the SCADA digital input and output panels with a name and a state for each channel,
' resolves input names and event-record texts from the configuration registers, and keeps each
' track bar and its number box in step on the configuration pages. The panel routines first pad a
' control list with blank placeholders, then put each real label into the slot given by the number
' at the end of its name, and then write text and colours from the configuration and state arrays.
' An input's name is its stored user string when its parsed function is 0, and otherwise the text
' for that function. In most pairs the track bar holds a raw integer and the number box shows it
' scaled. The handlers for each pair act only while AllEvntEnb is true.
Option Strict Off
Option Explicit On
Imports System
Imports System.IO.Ports
Imports System.Byte
Imports System.UInt16
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization.Charting

Imports D9001D.ModBusRam
Imports D9001D.EvLogRecords
Imports D9001D.CommunicationFunctions
Imports D9001D.SQLCommands
Imports D9001D.LanguageSupport
Imports D9001D.MBVariable
Imports D9001D.CustomControls
Imports D9001D.CustomControls.DKSimpleProtBtn

Namespace D9001D
Partial Public Class MainFrm_D200MK2
    Inherits System.Windows.Forms.Form

#Region " D200MK2"

    ''' <summary>
    ''' Fills the 40 output function labels and state labels of Panel_Output_1. The lists must
    ''' already hold the real labels before any text is written, so the padding and slotting steps
    ''' have to run first.
    ''' </summary>
    Private Sub InitDigitalOutputScadaNames()

        Dim tmpindx As Integer = 0
        Dim tmpstr As String
        ' When the lists hold fewer than 40 entries, 41 blank controls are appended to each one (0
        ' To 40 is inclusive). A fresh list therefore gets slots 0 through 40, so CInt suffixes up
        ' to 40 can be indexed.
        If ScadaOutputControlArry.Count < 40 Then
            For tmpindx = 0 To 40
                Dim tmpcont As New Windows.Forms.Control
                Dim tmpstContr As New Windows.Forms.Control
                ScadaOutputControlArry.Add(tmpcont)
                ScadaOutputControlState.Add(tmpstContr)
            Next
        End If
        For Each tmpControl As Control In Panel_Output_1.Controls
            'Set ScadaOutputControlArry table
            If tmpControl.Name.Contains("Lbl_Output_fnc_") Then
                ' Both prefixes are 15 characters long, so Substring(15) keeps only the numeric
                ' suffix. For example, "Lbl_Output_fnc_12" gives "12" and fills slot 12. CInt
                ' throws if the rest of the name is not a number.
                tmpstr = tmpControl.Name.Substring(15, tmpControl.Name.Length - 15)
                ' The placeholder in that slot is replaced. A slot with no matching label keeps
                ' its blank control, so text written to it is never shown.
                ScadaOutputControlArry.Item(CInt(tmpstr)) = tmpControl
                'Set ScadaOutputControlState table
            ElseIf tmpControl.Name.Contains("Lbl_Output_stt_") Then
                tmpstr = tmpControl.Name.Substring(15, tmpControl.Name.Length - 15)
                ScadaOutputControlState.Item(CInt(tmpstr)) = tmpControl
            End If
        Next
        ' Under the index shift described below, label 40 reads entry 41, so OutCnfgPar and
        ' DigOUTSts must hold at least 42 entries.
        For Oindx As Integer = 0 To 39
            ' Label slots are 1-based, so label Oindx+1 shows output Oindx for the first six.
            ' From the seventh label on, the data index is two ahead: label 7 reads entry 8 of
            ' OutCnfgPar and DigOUTSts.
            If Oindx < 4 Then
                ' The label text comes from the configuration word. The state text and the state
                ' colour both come from the same DigOUTSts entry, so they always agree.
                ScadaOutputControlArry(Oindx + 1).Text = AlarmsStringForOutPuts(OutCnfgPar(Oindx))
                ScadaOutputControlState(Oindx + 1).Text = ExtDigOut_State_String(DigOUTSts(Oindx))
                ScadaOutputControlState(Oindx + 1).BackColor = ExtDigOut_State_Color(DigOUTSts(Oindx))
            ElseIf Oindx < 6 Then
                ScadaOutputControlArry(Oindx + 1).Text = AlarmsStringForOutPuts(OutCnfgPar(Oindx))
                ScadaOutputControlState(Oindx + 1).Text = ExtDigOut_State_String(DigOUTSts(Oindx))
                ScadaOutputControlState(Oindx + 1).BackColor = ExtDigOut_State_Color(DigOUTSts(Oindx))
            Else
                ScadaOutputControlArry(Oindx + 1).Text = AlarmsStringForOutPuts(OutCnfgPar(Oindx + 2))
                ScadaOutputControlState(Oindx + 1).Text = ExtDigOut_State_String(DigOUTSts(Oindx + 2))
                ScadaOutputControlState(Oindx + 1).BackColor = ExtDigOut_State_Color(DigOUTSts(Oindx + 2))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Fills Panel_Input_1 in the same three steps as the outputs, but with 44 inputs, 45
    ''' placeholder slots and 14-character prefixes. For example, "Lbl_Input_stt_9" fills state slot
    ''' 9.
    ''' </summary>
    Private Sub InitDigitalInputScadaNames()
        Dim tmpindx As Integer = 0
        Dim tmpstr As String
        If ScadaInputControlArry.Count < 44 Then
            For tmpindx = 0 To 44
                Dim tmpcont As New Windows.Forms.Control
                Dim tmpstContr As New Windows.Forms.Control
                ScadaInputControlArry.Add(tmpcont)
                ScadaInputControlState.Add(tmpstContr)
            Next
        End If
        For Each tmpControl As Control In Panel_Input_1.Controls
            'Set ScadaInputControlArry table
            If tmpControl.Name.Contains("Lbl_Input_fnc_") Then
                tmpstr = tmpControl.Name.Substring(14, tmpControl.Name.Length - 14)
                ScadaInputControlArry.Item(CInt(tmpstr)) = tmpControl
                'Set ScadaInputControlState table
            ElseIf tmpControl.Name.Contains("Lbl_Input_stt_") Then
                tmpstr = tmpControl.Name.Substring(14, tmpControl.Name.Length - 14)
                ScadaInputControlState.Item(CInt(tmpstr)) = tmpControl
            End If
        Next
        ' Every input gets its name label from CheckDigitalInputScadaName. Which state table is
        ' used, and which label gets the state, depends on DeviceType.
        For Oindx As Integer = 0 To 43
            ScadaInputControlArry(Oindx + 1).Text = CheckDigitalInputScadaName(Oindx)
            ' When DeviceType is 1, inputs 0 to 11 use the DigINSts string and colour tables and
            ' inputs 12 to 43 use the ExtDigIn tables. Each state goes to label Oindx+1.
            If DeviceType = 1 Then
                If Oindx < 12 Then
                    ScadaInputControlState(Oindx + 1).Text = DigINStsStr(DigINSts(Oindx))
                    ScadaInputControlState(Oindx + 1).BackColor = DigINStsColor(DigINSts(Oindx))
                Else
                    ScadaInputControlState(Oindx + 1).Text = ExtDigIn_State_String(DigINSts(Oindx))
                    ScadaInputControlState(Oindx + 1).BackColor = ExtDigIn_State_Color(DigINSts(Oindx))
                End If
            Else
                ' For any other DeviceType, only inputs 0 to 7 use the DigINSts tables. State
                ' labels 9 to 12 are not written here, and inputs 40 to 43 get a name but no
                ' state.
                If Oindx < 8 Then
                    ScadaInputControlState(Oindx + 1).Text = DigINStsStr(DigINSts(Oindx))
                    ScadaInputControlState(Oindx + 1).BackColor = DigINStsColor(DigINSts(Oindx))
                ElseIf Oindx < 40 Then
                    ' Inputs 8 to 39 are moved four state labels along. For example, input 8 goes
                    ' to label 13 and input 39 goes to label 44.
                    ScadaInputControlState(Oindx + 1 + 4).Text = ExtDigIn_State_String(DigINSts(Oindx))
                    ScadaInputControlState(Oindx + 1 + 4).BackColor = ExtDigIn_State_Color(DigINSts(Oindx))
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Reads the input's configuration word and parses it. Function 0 returns the user string
    ''' stored for that input, and any other function returns the trimmed function text from
    ''' DigINDefStr. The user strings sit in four blocks: CnfgInStr1Prm holds inputs 0 to 11, Str2
    ''' holds 12 to 23, Str3 holds 24 to 35, and Str4 holds 36 to 43.
    ''' </summary>
    Private Function CheckDigitalInputScadaName(ByVal InputNumber As Integer) As String
        Dim tmpstr As String = ""
        Dim tempread As UInt16 = CnfgIOPrm.DigINParam(InputNumber)
        Dim Indata As INDataPars = ParseInputData(tempread)
        ' With function 0, an InputNumber outside 0 to 43 matches no Case, so the result is an
        ' empty string.
        If Indata.InpFunc = 0 Then
            Select Case InputNumber
                Case 0
                    tmpstr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN01Str)
                Case 1
                    tmpstr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN02Str)
                Case 2
                    tmpstr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN03Str)
                Case 3
                    tmpstr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN04Str)
                Case 4
                    tmpstr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN05Str)
                Case 5
                    tmpstr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN06Str)
                Case 6
                    tmpstr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN07Str)
                Case 7
                    tmpstr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN08Str)
                Case 8
                    tmpstr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN09Str)
                Case 9
                    tmpstr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN10Str)
                Case 10
                    tmpstr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN11Str)
                Case 11
                    tmpstr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN12Str)
                Case 12
                    tmpstr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN13Str)
                Case 13
                    tmpstr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN14Str)
                Case 14
                    tmpstr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN15Str)
                Case 15
                    tmpstr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN16Str)
                Case 16
                    tmpstr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN17Str)
                Case 17
                    tmpstr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN18Str)
                Case 18
                    tmpstr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN19Str)
                Case 19
                    tmpstr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN20Str)
                Case 20
                    tmpstr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN21Str)
                Case 21
                    tmpstr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN22Str)
                Case 22
                    tmpstr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN23Str)
                Case 23
                    tmpstr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN24Str)
                Case 24
                    tmpstr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN25Str)
                Case 25
                    tmpstr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN26Str)
                Case 26
                    tmpstr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN27Str)
                Case 27
                    tmpstr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN28Str)
                Case 28
                    tmpstr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN29Str)
                Case 29
                    tmpstr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN30Str)
                Case 30
                    tmpstr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN31Str)
                Case 31
                    tmpstr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN32Str)
                Case 32
                    tmpstr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN33Str)
                Case 33
                    tmpstr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN34Str)
                Case 34
                    tmpstr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN35Str)
                Case 35
                    tmpstr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN36Str)

                Case 36
                    tmpstr = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN37Str)
                Case 37
                    tmpstr = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN38Str)
                Case 38
                    tmpstr = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN39Str)
                Case 39
                    tmpstr = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN40Str)
                Case 40
                    tmpstr = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN41Str)
                Case 41
                    tmpstr = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN42Str)
                Case 42
                    tmpstr = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN43Str)
                Case 43
                    tmpstr = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN44Str)
            End Select
        Else
            ' tmpstr is still empty at this point, so the result is just the trimmed table text.
            tmpstr = tmpstr & DigINDefStr(Indata.InpFunc).ToString.Trim
        End If
        Return tmpstr
    End Function

    ''' <summary>
    ''' Shows entry 11 of SRegParam in the SIM PIN box. The return value is always 1.
    ''' </summary>
    Public Function InitGSMPinNumber() As Byte
        Dim PinNumberRegister As Integer = 11

        MskdTxtBx_Cnfg_SimCPin.Text = CnfgPrgPrm.SRegParam(PinNumberRegister).ToString

        Return 1
    End Function


#End Region ' D200MK2
    'Support Function

    Private Sub LoadValuesToGUI_GensetMultiLoadParameters()

        ' Copies entries 0, 1, 7, 8, 9 and 10 of GensetMultiLoadParameters into the bar and box
        ' pairs, without scaling. Entries 2 to 6 are not used here. Each value must lie within
        ' both controls' ranges, or setting Value throws.
        trcBrCntrl_MultiLoadSubstraction.Value = CInt(GensetMultiLoadParameters(0))
        NumUpDwn_MultiLoadSubstract.Value = CInt(GensetMultiLoadParameters(0))

        trcBrCntrl_MultiLoadAdd.Value = CInt(GensetMultiLoadParameters(1))
        NumUpDwn_MultiLoadAdd.Value = CInt(GensetMultiLoadParameters(1))

        trcBrCntrl_MultiLoadSubstractionStart.Value = CInt(GensetMultiLoadParameters(7))
        NumUpDwn_MultiLoadSubstractionStart.Value = CInt(GensetMultiLoadParameters(7))

        trcBrCntrl_MultiLoadSubstractionWait.Value = CInt(GensetMultiLoadParameters(8))
        NumUpDwn_MultiLoadSubstractionWait.Value = CInt(GensetMultiLoadParameters(8))

        trcBrCntrl_MultiLoadAddStart.Value = CInt(GensetMultiLoadParameters(9))
        NumUpDwn_MultiLoadAddStart.Value = CInt(GensetMultiLoadParameters(9))


        trcBrCntrl_MultiLoadAddWait.Value = CInt(GensetMultiLoadParameters(10))
        NumUpDwn_MultiLoadAddWait.Value = CInt(GensetMultiLoadParameters(10))

    End Sub

    ''' <summary>
    ''' Turns an event record code into display text. Codes 0 to 43, 256 to 299 and 512 to 555 stand
    ''' for digital inputs 0 to 43, so code 260 means input 4 and code 515 means input 3. Any other
    ''' code is looked up in AlarmDefStr after Mod 256. For example, code 300 gives entry 44 and
    ''' code 100 gives entry 100.
    ''' </summary>
    Private Function EventRecordsInputFunctionTest(ByVal tmpRecordCode As Integer) As String
        Dim tmpDecision As Boolean = False
        Dim tmpInputNumber As Integer = 0
        Dim tmpstring As String = ""
        If tmpRecordCode < 44 Then
            tmpDecision = True
            tmpInputNumber = tmpRecordCode
        ElseIf tmpRecordCode >= 256 And tmpRecordCode < 300 Then
            tmpDecision = True
            tmpInputNumber = tmpRecordCode - 256
        ElseIf tmpRecordCode >= 512 And tmpRecordCode < 556 Then
            tmpDecision = True
            tmpInputNumber = tmpRecordCode - 512
        End If

        ' For an input, the result follows the same rule as CheckDigitalInputScadaName: the stored
        ' name when the function is 0, otherwise the function text.
        If tmpDecision Then
            Dim tempread As UInt16 = CnfgIOPrm.DigINParam(tmpInputNumber)
            Dim Indata As INDataPars = ParseInputData(tempread)
            If Indata.InpFunc = 0 Then
                tmpstring = tmpstring & DigitalInputNames(tmpInputNumber)
            Else
                tmpstring = tmpstring & DigINDefStr(Indata.InpFunc).ToString.Trim
            End If
        Else
            tmpstring = tmpstring & AlarmDefStr(tmpRecordCode Mod 256).Trim
        End If

        Return tmpstring
    End Function

    ''' <summary>
    ''' Gives the same input text as the input branch of EventRecordsInputFunctionTest, but takes
    ''' the input number directly. Any exception, such as an index outside the DigINParam range,
    ''' returns Nothing instead of a string.
    ''' </summary>
    Private Function FindScadaInputAlarm(ByVal tmpInputNo As Int32) As String
        Try
            Dim tmpDecision As Boolean = False
            Dim tmpInputNumber As Int32 = 0
            Dim tmpstring As String = ""

            Dim tempread As UInt16 = CnfgIOPrm.DigINParam(tmpInputNo)
            Dim Indata As INDataPars = ParseInputData(tempread)
            If Indata.InpFunc = 0 Then
                tmpstring = tmpstring & DigitalInputNames(tmpInputNo)
            Else
                tmpstring = tmpstring & DigINDefStr(Indata.InpFunc).ToString.Trim
            End If
            Return tmpstring
        Catch ex As Exception
            If False Then MsgBox("FindScadaInputAlarm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Maps inputs 0 to 43 to their stored user strings, using the same four blocks of twelve as
    ''' CheckDigitalInputScadaName. Any other number returns an empty string.
    ''' </summary>
    Private Function DigitalInputNames(ByVal InputNo As Integer) As String
        Dim tmpstring As String = ""
        Select Case InputNo
            Case 0
                tmpstring = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN01Str)
            Case 1
                tmpstring = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN02Str)
            Case 2
                tmpstring = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN03Str)
            Case 3
                tmpstring = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN04Str)
            Case 4
                tmpstring = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN05Str)
            Case 5
                tmpstring = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN06Str)
            Case 6
                tmpstring = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN07Str)
            Case 7
                tmpstring = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN08Str)
            Case 8
                tmpstring = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN09Str)
            Case 9
                tmpstring = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN10Str)
            Case 10
                tmpstring = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN11Str)
            Case 11
                tmpstring = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN12Str)

            Case 12
                tmpstring = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN13Str)
            Case 13
                tmpstring = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN14Str)
            Case 14
                tmpstring = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN15Str)
            Case 15
                tmpstring = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN16Str)
            Case 16
                tmpstring = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN17Str)
            Case 17
                tmpstring = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN18Str)
            Case 18
                tmpstring = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN19Str)
            Case 19
                tmpstring = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN20Str)
            Case 20
                tmpstring = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN21Str)
            Case 21
                tmpstring = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN22Str)
            Case 22
                tmpstring = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN23Str)
            Case 23
                tmpstring = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN24Str)

            Case 24
                tmpstring = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN25Str)
            Case 25
                tmpstring = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN26Str)
            Case 26
                tmpstring = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN27Str)
            Case 27
                tmpstring = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN28Str)
            Case 28
                tmpstring = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN29Str)
            Case 29
                tmpstring = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN30Str)
            Case 30
                tmpstring = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN31Str)
            Case 31
                tmpstring = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN32Str)
            Case 32
                tmpstring = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN33Str)
            Case 33
                tmpstring = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN34Str)
            Case 34
                tmpstring = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN35Str)
            Case 35
                tmpstring = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN36Str)

            Case 36
                tmpstring = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN37Str)
            Case 37
                tmpstring = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN38Str)
            Case 38
                tmpstring = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN39Str)
            Case 39
                tmpstring = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN40Str)
            Case 40
                tmpstring = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN41Str)
            Case 41
                tmpstring = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN42Str)
            Case 42
                tmpstring = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN43Str)
            Case 43
                tmpstring = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN44Str)
        End Select
        Return tmpstring
    End Function


    ''' <summary>
    ''' The track bar always holds the raw integer, and the number box shows it scaled by
    ''' DisplayType. Raw 505 appears as 50.5 with BX01, and raw 12 appears as 120 with
    ''' BX10. defVal must lie in minVal..maxVal or setting Value throws. An unlisted
    ''' DisplayType changes the bar but leaves the number box untouched.
    ''' </summary>
    Private Sub Set_SynchronizationParamatersGUI_Object(ByRef trcBar As TrackBar, ByRef nmUpDown As NumericUpDown, ByVal minVal As Integer, ByVal maxVal As Integer, ByVal defVal As Integer, ByVal DisplayType As D700SynchronizationDisplayType)
        ' The track bar always gets the unscaled range and value, whatever the display type.
        trcBar.Minimum = minVal
        trcBar.Maximum = maxVal
        trcBar.Value = defVal
        Select Case DisplayType
            Case D700SynchronizationDisplayType.BX1
                nmUpDown.DecimalPlaces = 0
                nmUpDown.Minimum = minVal
                nmUpDown.Maximum = maxVal
                nmUpDown.Value = defVal
                nmUpDown.Increment = 1

            Case D700SynchronizationDisplayType.BX01
                nmUpDown.DecimalPlaces = 1
                ' Converting to Decimal before dividing keeps the result exact. For example, 505
                ' gives 50.5D, not a Double that may not be exact when it is stored in the box.
                nmUpDown.Minimum = CDec(minVal) / 10
                nmUpDown.Maximum = CDec(maxVal) / 10
                nmUpDown.Value = CDec(defVal) / 10
                nmUpDown.Increment = 0.1D

            Case D700SynchronizationDisplayType.BX001
                nmUpDown.DecimalPlaces = 2
                nmUpDown.Minimum = CDec(minVal) / 100
                nmUpDown.Maximum = CDec(maxVal) / 100
                nmUpDown.Value = CDec(defVal) / 100
                nmUpDown.Increment = 0.01D

            Case D700SynchronizationDisplayType.BX0001
                nmUpDown.DecimalPlaces = 3
                nmUpDown.Minimum = CDec(minVal) / 1000
                nmUpDown.Maximum = CDec(maxVal) / 1000
                nmUpDown.Value = CDec(defVal) / 1000
                nmUpDown.Increment = 0.001D

            ' With BX10 the increment is 10, so one arrow step in the box equals one raw unit on
            ' the track bar.
            Case D700SynchronizationDisplayType.BX10
                nmUpDown.DecimalPlaces = 0
                nmUpDown.Minimum = CDec(minVal) * 10
                nmUpDown.Maximum = CDec(maxVal) * 10
                nmUpDown.Value = CDec(defVal) * 10
                nmUpDown.Increment = 10

        End Select
    End Sub

    ''' <summary>
    ''' Chooses the scale from the box's current DecimalPlaces, so the box must first be set up by
    ''' Set_SynchronizationParamatersGUI_Object. A box set up as BX10 has 0 decimal places, so raw
    ''' 12 shows as 12, not 120. A box with 3 decimal places is not matched by any Case and keeps
    ''' its old value.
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
    ''' Does the reverse of SetNumUpDown_SynchronizationValue: it multiplies a displayed value back
    ''' to the raw integer. For example, 50.5 with 1 decimal place gives 505. CInt rounds halves to
    ''' even, and any other decimalSpaces leaves the bar unchanged.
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
    ''' The fuel-volume pair uses a 1:1 scale. Setting Value in code does not raise Scroll, and
    ''' setting the same value again does not raise ValueChanged. So a move on either control
    ''' updates the other only once.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Eng_FuelVolumePerInputPulses_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_FuelVolumePerInputPulses.Scroll
        If AllEvntEnb Then nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses.Value = CDec(TrckBr_Cnfg_Eng_FuelVolumePerInputPulses.Value)
    End Sub

    Private Sub nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_Eng_FuelVolumePerInputPulses.Value = Convert.ToInt32(nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses.Value)
    End Sub

    ''' <summary>
    ''' The bar holds tenths of a volt: bar 2300 shows as 230.0. After the box changes, the
    ''' generator and mains voltage limit labels and the displayed values are refreshed.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnNomVlt3_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnNomVlt3.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnNomVlt3.Value = CDec(TrckBr_Cnfg_GnNomVlt3.Value) / 10
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub

    ''' <summary>
    ''' Writing the phase-to-phase box here raises its ValueChanged handler before the label refresh
    ''' below runs. That handler writes a value back into this box. The result of the multiplication
    ''' is not clamped, so it must lie within the phase-to-phase box's range, or setting Value
    ''' throws.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomVlt3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomVlt3.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnNomVlt3.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnNomVlt3.Value * 10)
            NumUpDwn_Cnfg_GnNomVltPhPh3.Value = CDec(Convert.ToDouble(NumUpDwn_Cnfg_GnNomVlt3.Value) * CoefPhNTPhPh)
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnNomVltPhPh3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomVltPhPh3.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnNomVltPhPh3.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnNomVltPhPh3.Value * 10)
            ' The phase-to-phase value is divided by 1.732; for example, 400.0 gives about 230.95.
            ' The result is clamped to the phase-neutral box's range, so setting its Value cannot
            ' throw.
            Dim tmpval As Decimal = NumUpDwn_Cnfg_GnNomVltPhPh3.Value / 1.732D
            If tmpval < NumUpDwn_Cnfg_GnNomVlt3.Minimum Then tmpval = NumUpDwn_Cnfg_GnNomVlt3.Minimum
            If tmpval > NumUpDwn_Cnfg_GnNomVlt3.Maximum Then tmpval = NumUpDwn_Cnfg_GnNomVlt3.Maximum
            NumUpDwn_Cnfg_GnNomVlt3.Value = tmpval
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnNomVltPhPh3_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnNomVltPhPh3.Scroll
        ' The phase-to-phase bar also holds tenths: bar 4000 shows as 400.0.
        If AllEvntEnb Then NumUpDwn_Cnfg_GnNomVltPhPh3.Value = CDec(TrckBr_Cnfg_GnNomVltPhPh3.Value) / 10
    End Sub

    ''' <summary>
    ''' The frequency bar holds tenths: bar 500 shows as 50.0. Both the generator and mains
    ''' frequency limit labels are refreshed from the new value.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnNomFrq3_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnNomFrq3.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnNomFrq3.Value = CDec(TrckBr_Cnfg_GnNomFrq3.Value) / 10
            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If
    End Sub

    ''' <summary>
    ''' The box value is multiplied by 10 and rounded to set the bar. For example, 50.0 gives 500.
    ''' The frequency limit labels are then refreshed, in the same way as for a bar move.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomFrq3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomFrq3.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnNomFrq3.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnNomFrq3.Value * 10)
            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If
    End Sub

    ''' <summary>
    ''' The over-current bar and box use a 1:1 scale.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnOvrCur3_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrCur3.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_GnOvrCur3.Value = CDec(TrckBr_Cnfg_GnOvrCur3.Value)
    End Sub

    Private Sub NumUpDwn_Cnfg_GnOvrCur3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrCur3.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_GnOvrCur3.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnOvrCur3.Value)
    End Sub


    ''' <summary>
    ''' Checked sets the CT secondary box to 1 and unchecked sets it to 5. This handler is not gated
    ''' by AllEvntEnb, so it also runs when the check box is set from code. Any exception is caught
    ''' and no message is shown.
    ''' </summary>
    Private Sub ChckBx_Cnfg_CTSec_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChckBx_Cnfg_CTSec.CheckedChanged
        Try
            If (ChckBx_Cnfg_CTSec.Checked = True) Then
                SetNumUpDwnValue(NumUpDwn_Cnfg_GnCTSec, 1)
            Else
                SetNumUpDwnValue(NumUpDwn_Cnfg_GnCTSec, 5)
            End If
        Catch ex As Exception
            If (False) Then System.Windows.Forms.MessageBox.Show("MainFrm_D500/ChckBx_Cnfg_CTSec_CheckedChanged()-->" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' The box value is rounded to the nearest integer for the bar, so the box must stay within the
    ''' bar's range.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_IdlSpdStop_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_IdlSpdStop_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_IdlSpdStop_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_IdlSpdStop_Tmr.Value)
            TrckBr_Cnfg_IdlSpdStop_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_IdlSpdStop_Tmr.Value)
        End If
    End Sub

    ''' <summary>
    ''' Unlike the other Scroll handlers, this one runs even when AllEvntEnb is false. The bar value
    ''' is copied into the box without scaling.
    ''' </summary>
    Private Sub TrckBr_Cnfg_IdlSpdStop_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_IdlSpdStop_Tmr.Scroll
        NumUpDwn_Cnfg_IdlSpdStop_Tmr.Value = TrckBr_Cnfg_IdlSpdStop_Tmr.Value
    End Sub

End Class
End Namespace
