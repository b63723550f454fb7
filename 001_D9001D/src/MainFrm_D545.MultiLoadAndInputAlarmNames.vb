' Loads the multi-loadsharing parameters from MBVariable into paired trackbar and numeric
' controls, and turns digital input numbers or event record codes into display names. Both name
' lookups follow the same path. The input's word from CnfgIOPrm.DigINParam goes through
' ParseInputData. An InpFunc of zero selects the input's own configured name from
' DigitalInputNames, and any other value selects the predefined text in ModBusRam.DigINDefStr.
' Event codes outside the input ranges use ModBusRam.AlarmDefStr instead. Input numbers run from 0
' to 43, covering 44 inputs.
Namespace D9001D
Partial Public Class MainFrm_D545
    Inherits System.Windows.Forms.Form

#Region "Input Parameters ForDG-D62-130 Machine"

#End Region

    ''' <summary>
    ''' Funcn() : Multi Loadsharing
    ''' 
    ''' Load values of Genset Multi Loadsharing parameters
    ''' From IO Board
    ''' </summary>
    Private Sub LoadValuesToGUI_GensetMultiLoadParameters()

        ' Each parameter is written to both its trackbar and its numeric control so the pair shows
        ' the same value. Only indices 0, 1 and 7 to 10 are used here. A value outside a control's
        ' Minimum to Maximum range makes the Value setter throw ArgumentOutOfRangeException, and
        ' this method does not catch it.
        trcBrCntrl_MultiLoadSubstraction.Value = MBVariable.GensetMultiLoadParameters(0)
        NumUpDwn_MultiLoadSubstract.Value = MBVariable.GensetMultiLoadParameters(0)

        trcBrCntrl_MultiLoadAdd.Value = MBVariable.GensetMultiLoadParameters(1)
        NumUpDwn_MultiLoadAdd.Value = MBVariable.GensetMultiLoadParameters(1)

        trcBrCntrl_MultiLoadSubstractionStart.Value = MBVariable.GensetMultiLoadParameters(7)
        NumUpDwn_MultiLoadSubstractionStart.Value = MBVariable.GensetMultiLoadParameters(7)

        trcBrCntrl_MultiLoadSubstractionWait.Value = MBVariable.GensetMultiLoadParameters(8)
        NumUpDwn_MultiLoadSubstractionWait.Value = MBVariable.GensetMultiLoadParameters(8)

        trcBrCntrl_MultiLoadAddStart.Value = MBVariable.GensetMultiLoadParameters(9)
        NumUpDwn_MultiLoadAddStart.Value = MBVariable.GensetMultiLoadParameters(9)

        trcBrCntrl_MultiLoadAddWait.Value = MBVariable.GensetMultiLoadParameters(10)
        NumUpDwn_MultiLoadAddWait.Value = MBVariable.GensetMultiLoadParameters(10)

    End Sub

    ''' <summary>
    ''' Funcn(): To Generate the Event Logging String
    ''' </summary>
    ''' <param name="tmpRecordCode">Input Records Code</param>
    ''' <returns>String to be logged</returns>
    Private Function EventRecordsInputFunctionTest(ByVal tmpRecordCode As Integer) As String
        ' Set only when the record code falls in one of the three input ranges below. It decides
        ' between an input name and an alarm definition string.
        Dim ActivateFlg As Boolean = False

        Dim inputConstant As Integer = 0
        Dim outString As String
        outString = ""

        ' The record code range picks the input index. Codes below 44 use the code itself. Codes
        ' 256 to 299 subtract 256 and codes 512 to 555 subtract 512, so 260 and 516 both give
        ' input 4.
        If tmpRecordCode < 44 Then          'Input Alarm
            ActivateFlg = True
            inputConstant = tmpRecordCode
        ElseIf (tmpRecordCode >= (256) And tmpRecordCode < (256 + 44)) Then
            'Input Active
            ActivateFlg = True
            inputConstant = tmpRecordCode - 256
        ElseIf (tmpRecordCode >= (512) And tmpRecordCode < (512 + 44)) Then
            'Input Deactive
            ActivateFlg = True
            inputConstant = tmpRecordCode - 512
        End If

        ' Any code outside all three input ranges takes the alarm path. For example, 300 gives
        ' AlarmDefStr(300 Mod 256 = 44) and 100 gives AlarmDefStr(100).
        If ActivateFlg = True Then
            ' Reads the configuration word for the input found above. Its parsed function code
            ' chooses which name table is used.
            Dim CnfgIOPrmTempBuffer As UInt16 = CnfgIOPrm.DigINParam(inputConstant)
            Dim tmpInputParsedData As INDataPars = ParseInputData(CnfgIOPrmTempBuffer)

            ' Function 0 uses the name configured for this input. Any other function uses the
            ' shared predefined string for that function, trimmed of padding.
            If tmpInputParsedData.InpFunc = 0 Then          'Normal Input Setting String
                outString = outString & DigitalInputNames(inputConstant)
            Else
                outString = outString & (ModBusRam.DigINDefStr(tmpInputParsedData.InpFunc)).ToString.Trim
            End If
        Else
            ' Mod 256 folds codes from higher blocks back into the 0 to 255 range. For example,
            ' 600 gives AlarmDefStr(88).
            outString = outString & (ModBusRam.AlarmDefStr(tmpRecordCode Mod 256)).Trim
        End If

        ' Assigning to the function name sets the return value. The result is the empty string
        ' only if the chosen source text is empty.
        EventRecordsInputFunctionTest = outString

    End Function

    ''' <summary>
    ''' Funcn(): Find String Name of the Scada Input Alarm
    ''' </summary>
    ''' <param name="tmpInputNo">Input Number for which string has to be returned </param>
    ''' <returns>Return the Alarm String</returns>
    Private Function FindScadaInputAlarm(ByVal tmpInputNo As Integer) As String

        ' Unlike EventRecordsInputFunctionTest, this takes an input number directly, with no
        ' record-code range mapping. Any exception, such as an index outside DigINParam or
        ' DigINDefStr, returns Nothing rather than a string, so callers need to handle Nothing.
        Try

            Dim ActivateFlg As Boolean = False      'To Check whether particular input is Setting to any Particular config instruction set

            Dim inputConstant As Integer = 0
            Dim outString As String
            outString = ""

            ' The same parse-and-choose steps as the record path. The configuration word decides
            ' between the configured name and the predefined function text.
            Dim CnfgIOPrmTempBuffer As UInt16 = CnfgIOPrm.DigINParam(tmpInputNo)

            Dim tmpInputParsedData As INDataPars = ParseInputData(CnfgIOPrmTempBuffer)

            ' For example, if input 5 has InpFunc 0, its name comes from DigitalInputNames(5),
            ' which is the DigIN06Str field.
            If tmpInputParsedData.InpFunc = 0 Then          'Normal Input Setting String

                outString = outString & DigitalInputNames(tmpInputNo)

            Else

                outString = outString & (ModBusRam.DigINDefStr(tmpInputParsedData.InpFunc)).ToString.Trim

            End If

            Return outString

        Catch ex As Exception

            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Funcn(): Digital Input Names 
    ''' </summary>
    ''' <param name="InputNo">Input Number for which output string is required</param>
    Private Function DigitalInputNames(ByVal InputNo As Integer) As String

        ' Input numbers outside 0 to 43 match no case, so the empty string is returned.
        Dim OutputString As String = ""

        ' Each input number maps to the field numbered one higher, so input 0 gives DigIN01Str and
        ' input 43 gives DigIN44Str. The names are spread over four structures: inputs 0 to 11 in
        ' CnfgInStr1Prm, 12 to 23 in CnfgInStr2Prm, 24 to 35 in CnfgInStr3Prm, and 36 to 43 in
        ' CnfgInStr4Prm. Every field goes through ComFunc.ChrToStr.
        Select Case InputNo
            Case 0
                OutputString = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN01Str)
            Case 1
                OutputString = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN02Str)
            Case 2
                OutputString = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN03Str)
            Case 3
                OutputString = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN04Str)
            Case 4
                OutputString = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN05Str)
            Case 5
                OutputString = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN06Str)
            Case 6
                OutputString = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN07Str)
            Case 7
                OutputString = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN08Str)
            Case 8
                OutputString = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN09Str)
            Case 9
                OutputString = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN10Str)
            Case 10
                OutputString = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN11Str)
            Case 11
                OutputString = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN12Str)
            Case 12
                ' From input 12 onward the names are read from the second structure.
                OutputString = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN13Str)
            Case 13
                OutputString = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN14Str)
            Case 14
                OutputString = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN15Str)
            Case 15
                OutputString = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN16Str)
            Case 16
                OutputString = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN17Str)
            Case 17
                OutputString = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN18Str)
            Case 18
                OutputString = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN19Str)
            Case 19
                OutputString = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN20Str)
            Case 20
                OutputString = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN21Str)
            Case 21
                OutputString = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN22Str)
            Case 22
                OutputString = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN23Str)
            Case 23
                OutputString = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN24Str)
            Case 24
                ' From input 24 onward the names are read from the third structure.
                OutputString = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN25Str)
            Case 25
                OutputString = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN26Str)
            Case 26
                OutputString = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN27Str)
            Case 27
                OutputString = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN28Str)
            Case 28
                OutputString = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN29Str)
            Case 29
                OutputString = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN30Str)
            Case 30
                OutputString = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN31Str)
            Case 31
                OutputString = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN32Str)
            Case 32
                OutputString = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN33Str)
            Case 33
                OutputString = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN34Str)
            Case 34
                OutputString = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN35Str)
            Case 35
                OutputString = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN36Str)
            Case 36
                ' The last structure holds only eight names, for inputs 36 to 43.
                OutputString = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN37Str)
            Case 37
                OutputString = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN38Str)
            Case 38
                OutputString = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN39Str)
            Case 39
                OutputString = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN40Str)
            Case 40
                OutputString = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN41Str)
            Case 41
                OutputString = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN42Str)
            Case 42
                OutputString = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN43Str)
            Case 43
                OutputString = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN44Str)

        End Select

        ' Unlike the DigINDefStr path in the callers, this result is not trimmed here.
        Return OutputString

    End Function

End Class
End Namespace
