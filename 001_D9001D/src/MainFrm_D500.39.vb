' Fills the digital-input SCADA panel, resolves the display names of inputs for labels and event
' records, and loads the genset multi-load and synchronization parameters into paired slider and
' up-down controls. An input's name comes from its configured free text when ParseInputData
' reports function code 0 for its DigINParam word, and otherwise from the default text for that
' function. The synchronization pairs are set up from the rows of a limits table. The shared set
' SyncMultiplyBy10Controls records which pairs use x10 scaling, so the two value-conversion
' helpers must run after Set_SynchronizationParamatersGUI_Object has configured a pair.
' InitDigitalInputScadaNames finds its labels by the number at the end of each label's name and
' uses that number as a list index.
Namespace D9001D
Partial Public Class MainFrm_D500
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Binds the input labels on the scanned panels to two index lists, one for function-name
    ''' labels and one for state labels. It then writes each of the 44 inputs' name and live state
    ''' into them. Both lists are indexed by the number at the end of the label's name.
    ''' </summary>
    Private Sub InitDigitalInputScadaNames()

        ' Each list gets 45 placeholder slots (0 through 44), so the later binding by label number
        ' overwrites a slot instead of adding one. The fill is skipped once a list holds 44 or
        ' more entries, so repeated calls do not grow it.
        If ScadaInputControlArry.Count < 44 Then

            For tmpIndex = 0 To 44
                Dim tmpControl1 As New Control
                Dim tmpControl2 As New Control
                ScadaInputControlArry.Add(tmpControl1)
                ScadaInputControlState.Add(tmpControl2)
            Next

        End If

        ' Both prefixes are 14 characters long, so Substring(14) keeps only the trailing number:
        ' "Lbl_Input_stt_13" gives "13" and fills slot 13. The string index is converted to an
        ' integer, so the suffix must be a whole number from 0 to 44. Controls matching neither
        ' prefix are ignored.
        For Each ctr1 As Control In Panel_Input_1.Controls
            If ctr1.Name.Contains("Lbl_Input_fnc_") Then
                Dim InputNumber As String = ctr1.Name.Substring(14, ctr1.Name.Length - 14)
                ScadaInputControlArry(InputNumber) = ctr1
            ElseIf ctr1.Name.Contains("Lbl_Input_stt_") Then
                Dim InputNumber As String = ctr1.Name.Substring(14, ctr1.Name.Length - 14)
                ScadaInputControlState(InputNumber) = ctr1
            End If
        Next

        ' The remaining panels repeat the same binding. When the same label number appears on two
        ' panels, the slot keeps the label from whichever panel is scanned last.
        For Each ctr1 As Control In Panel_Input_3.Controls
            If ctr1.Name.Contains("Lbl_Input_fnc_") Then
                Dim InputNumber As String = ctr1.Name.Substring(14, ctr1.Name.Length - 14)
                ScadaInputControlArry(InputNumber) = ctr1
            ElseIf ctr1.Name.Contains("Lbl_Input_stt_") Then
                Dim InputNumber As String = ctr1.Name.Substring(14, ctr1.Name.Length - 14)
                ScadaInputControlState(InputNumber) = ctr1
            End If
        Next

        For Each ctr1 As Control In Panel_Input_4.Controls
            If ctr1.Name.Contains("Lbl_Input_fnc_") Then
                Dim InputNumber As String = ctr1.Name.Substring(14, ctr1.Name.Length - 14)
                ScadaInputControlArry(InputNumber) = ctr1
            ElseIf ctr1.Name.Contains("Lbl_Input_stt_") Then
                Dim InputNumber As String = ctr1.Name.Substring(14, ctr1.Name.Length - 14)
                ScadaInputControlState(InputNumber) = ctr1
            End If
        Next

        For Each ctr1 As Control In Panel_Input_5.Controls
            If ctr1.Name.Contains("Lbl_Input_fnc_") Then
                Dim InputNumber As String = ctr1.Name.Substring(14, ctr1.Name.Length - 14)
                ScadaInputControlArry(InputNumber) = ctr1
            ElseIf ctr1.Name.Contains("Lbl_Input_stt_") Then
                Dim InputNumber As String = ctr1.Name.Substring(14, ctr1.Name.Length - 14)
                ScadaInputControlState(InputNumber) = ctr1
            End If
        Next

        For Each ctr1 As Control In Panel_Input_6.Controls
            If ctr1.Name.Contains("Lbl_Input_fnc_") Then
                Dim InputNumber As String = ctr1.Name.Substring(14, ctr1.Name.Length - 14)
                ScadaInputControlArry(InputNumber) = ctr1
            ElseIf ctr1.Name.Contains("Lbl_Input_stt_") Then
                Dim InputNumber As String = ctr1.Name.Substring(14, ctr1.Name.Length - 14)
                ScadaInputControlState(InputNumber) = ctr1
            End If
        Next

        ' Input i writes its name to function slot i+1, so the names of inputs 0 to 43 land in
        ' slots 1 to 44.
        For tmpInputNumber = 0 To 43
            ScadaInputControlArry(tmpInputNumber + 1).Text = CheckDigitalInputScadaName(tmpInputNumber)

            ' On device type 1, inputs 0 to 11 use the base state text and colour tables and
            ' inputs 12 to 43 use the extension tables. Each input writes to state slot i+1.
            If DeviceType = 1 Then
                If tmpInputNumber < 12 Then
                    ScadaInputControlState(tmpInputNumber + 1).Text = ModBusRam.DigINStsStr(DigINSts(tmpInputNumber))
                    ScadaInputControlState(tmpInputNumber + 1).BackColor = ModBusRam.DigINStsColor(DigINSts(tmpInputNumber))
                Else
                    ScadaInputControlState(tmpInputNumber + 1).Text = ModBusRam.ExtDigIn_State_String(DigINSts(tmpInputNumber))
                    ScadaInputControlState(tmpInputNumber + 1).BackColor = ModBusRam.ExtDigIn_State_Color(DigINSts(tmpInputNumber))
                End If
            Else
                ' Other device types have 8 base inputs, which go to slots 1 to 8. Inputs 8 to 39
                ' are shifted four slots up, so input 8 lands in slot 13 (the slot input 12 uses
                ' on device type 1) and input 39 lands in slot 44. State slots 9 to 12 and inputs
                ' 40 to 43 get no state here, although those inputs' names were still written
                ' above.
                If tmpInputNumber < 8 Then
                    ScadaInputControlState(tmpInputNumber + 1).Text = ModBusRam.DigINStsStr(DigINSts(tmpInputNumber))
                    ScadaInputControlState(tmpInputNumber + 1).BackColor = ModBusRam.DigINStsColor(DigINSts(tmpInputNumber))
                ElseIf tmpInputNumber < 40 Then
                    ScadaInputControlState(tmpInputNumber + 1 + 4).Text = ModBusRam.ExtDigIn_State_String(DigINSts(tmpInputNumber))
                    ScadaInputControlState(tmpInputNumber + 1 + 4).BackColor = ModBusRam.ExtDigIn_State_Color(DigINSts(tmpInputNumber))
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns the display name of one input (0 to 43). It gives the configured free text when the
    ''' input's function code is 0, and otherwise the default text for that function. Its free-text
    ''' mapping matches DigitalInputNames case for case, so the two must be kept in step.
    ''' </summary>
    Private Function CheckDigitalInputScadaName(ByVal InputNumber As Integer) As String
        Dim tmpString As String = ""
        Dim tmpInputNumber As Integer = 0
        Dim tmpParam As UShort
        Dim tmpPars As MainFrm_D500.INDataPars
        tmpParam = Me.CnfgIOPrm.DigINParam(InputNumber)
        ' ParseInputData splits the raw UShort parameter word, and only its InpFunc field is used
        ' here.
        tmpPars = ParseInputData(tmpParam)

        If tmpPars.InpFunc = 0 Then

            ' The free-text names are spread over four parameter blocks: inputs 0 to 11 in
            ' CnfgInStr1Prm, 12 to 23 in CnfgInStr2Prm, 24 to 35 in CnfgInStr3Prm and 36 to 43 in
            ' CnfgInStr4Prm. A number matching no case leaves the result as an empty string.
            Select Case InputNumber
                Case 0
                    tmpString = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN01Str)
                Case 1
                    tmpString = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN02Str)
                Case 2
                    tmpString = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN03Str)
                Case 3
                    tmpString = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN04Str)

                Case 4
                    tmpString = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN05Str)
                Case 5
                    tmpString = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN06Str)
                Case 6
                    tmpString = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN07Str)
                Case 7
                    tmpString = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN08Str)

                Case 8
                    tmpString = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN09Str)
                Case 9
                    tmpString = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN10Str)
                Case 10
                    tmpString = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN11Str)
                Case 11
                    tmpString = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN12Str)

                Case 12
                    tmpString = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN13Str)
                Case 13
                    tmpString = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN14Str)
                Case 14
                    tmpString = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN15Str)
                Case 15
                    tmpString = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN16Str)

                Case 16
                    tmpString = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN17Str)
                Case 17
                    tmpString = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN18Str)
                Case 18
                    tmpString = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN19Str)
                Case 19
                    tmpString = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN20Str)

                Case 20
                    tmpString = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN21Str)
                Case 21
                    tmpString = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN22Str)
                Case 22
                    tmpString = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN23Str)
                Case 23
                    tmpString = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN24Str)

                Case 24
                    tmpString = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN25Str)
                Case 25
                    tmpString = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN26Str)
                Case 26
                    tmpString = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN27Str)
                Case 27
                    tmpString = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN28Str)

                Case 28
                    tmpString = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN29Str)
                Case 29
                    tmpString = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN30Str)
                Case 30
                    tmpString = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN31Str)
                Case 31
                    tmpString = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN32Str)

                Case 32
                    tmpString = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN33Str)
                Case 33
                    tmpString = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN34Str)
                Case 34
                    tmpString = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN35Str)
                Case 35
                    tmpString = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN36Str)

                Case 36
                    tmpString = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN37Str)
                Case 37
                    tmpString = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN38Str)
                Case 38
                    tmpString = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN39Str)
                Case 39
                    tmpString = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN40Str)

                Case 40
                    tmpString = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN41Str)
                Case 41
                    tmpString = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN42Str)
                Case 42
                    tmpString = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN43Str)
                Case 43
                    tmpString = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN44Str)

            End Select
        Else

            ' Trim removes leading and trailing blanks from the table text. Because tmpString
            ' starts empty, the += acts as a plain assignment.
            tmpString += ModBusRam.DigINDefStr(tmpPars.InpFunc).ToString.Trim

        End If

        Return tmpString
    End Function

    ''' <summary>
    ''' Copies entry 11 of SRegParam into MskdTxtBx_Cnfg_SimCPin as text. The return value is always
    ''' 1 and carries no status.
    ''' </summary>
    Public Function InitGSMPinNumber() As Byte
        MskdTxtBx_Cnfg_SimCPin.Text = CnfgPrgPrm.SRegParam(11).ToString
        Return 1
    End Function

    ''' <summary>
    ''' Pushes multi-load parameters 0, 1, 7, 8, 9 and 10 into their slider and up-down pairs;
    ''' entries 2 to 6 are not touched here. Both control types throw ArgumentOutOfRangeException
    ''' for a value outside Minimum..Maximum, so their ranges must already cover the stored values.
    ''' </summary>
    Private Sub LoadValuesToGUI_GensetMultiLoadParameters()
        'MBVariable.GensetMultiLoadParameters[0]
        trcBrCntrl_MultiLoadSubstraction.Value = MBVariable.GensetMultiLoadParameters(0)
        NumUpDwn_MultiLoadSubstract.Value = MBVariable.GensetMultiLoadParameters(0)
        'MBVariable.GensetMultiLoadParameters[1]
        trcBrCntrl_MultiLoadAdd.Value = MBVariable.GensetMultiLoadParameters(1)
        NumUpDwn_MultiLoadAdd.Value = MBVariable.GensetMultiLoadParameters(1)
        'MBVariable.GensetMultiLoadParameters[7]
        trcBrCntrl_MultiLoadSubstractionStart.Value = MBVariable.GensetMultiLoadParameters(7)
        NumUpDwn_MultiLoadSubstractionStart.Value = MBVariable.GensetMultiLoadParameters(7)
        'MBVariable.GensetMultiLoadParameters[8]
        trcBrCntrl_MultiLoadSubstractionWait.Value = MBVariable.GensetMultiLoadParameters(8)
        NumUpDwn_MultiLoadSubstractionWait.Value = MBVariable.GensetMultiLoadParameters(8)
        'MBVariable.GensetMultiLoadParameters[9]
        trcBrCntrl_MultiLoadAddStart.Value = MBVariable.GensetMultiLoadParameters(9)
        NumUpDwn_MultiLoadAddStart.Value = MBVariable.GensetMultiLoadParameters(9)
        'MBVariable.GensetMultiLoadParameters[10]
        trcBrCntrl_MultiLoadAddWait.Value = MBVariable.GensetMultiLoadParameters(10)
        NumUpDwn_MultiLoadAddWait.Value = MBVariable.GensetMultiLoadParameters(10)

    End Sub

#Region "Event Records Names -->Input's"

    ''' <summary>
    ''' Builds the label text for an event record code. A code in one of the three input ranges
    ''' resolves to that input's free text or function text, by the same rule as
    ''' CheckDigitalInputScadaName. Every other code is looked up as an alarm.
    ''' </summary>
    Private Function EventRecordsInputFunctionTest(ByVal tmpRecordCode As Integer) As String
        Dim tmpInputNo As Integer = 0
        Dim tmpNames As Boolean = False
        Dim tmpString As String = ""

        ' Codes 0..43 name the input directly, 256..299 name input code-256 and 512..555 name
        ' input code-512, e.g. 260 gives input 4 and 530 gives input 18.
        If tmpRecordCode < 44 Then
            tmpNames = True
            tmpInputNo = tmpRecordCode
        ElseIf tmpRecordCode >= 256 And tmpRecordCode < 300 Then
            tmpNames = True
            tmpInputNo = tmpRecordCode - 256
        ElseIf tmpRecordCode >= 512 And tmpRecordCode < 556 Then
            tmpNames = True
            tmpInputNo = tmpRecordCode - 512
        End If

        If tmpNames Then
            Dim tmpParam As UShort
            Dim tmpPars As MainFrm_D500.INDataPars
            tmpParam = Me.CnfgIOPrm.DigINParam(tmpInputNo)
            ' Here InpFunc decides between the input's free-text name and its function's default
            ' text. DigitalInputNames supplies the free-text name.
            tmpPars = ParseInputData(tmpParam)

            If tmpPars.InpFunc = 0 Then
                tmpString += DigitalInputNames(tmpInputNo)
            Else
                tmpString += ModBusRam.DigINDefStr(tmpPars.InpFunc).ToString.Trim
            End If

        Else
            ' Codes outside the input ranges index the alarm table by their low byte. For example,
            ' 300 Mod 256 = 44, so codes 44, 300 and 556 all read alarm entry 44.
            tmpString += ModBusRam.AlarmDefStr(tmpRecordCode Mod &H100).Trim
        End If

        Return tmpString
    End Function

    ''' <summary>
    ''' Returns the display name of input tmpInputNo by the same rule as the other name lookups:
    ''' free text for function code 0, otherwise the function's default text.
    ''' </summary>
    Private Function FindScadaInputAlarm(ByVal tmpInputNo As Integer) As String
        Try

            Dim DoInputNamingAsFunctionType As Boolean = False
            Dim tmpInputNumber As Integer = 0
            Dim tmpString As String = ""
            Dim tmpParam As UShort
            Dim tmpPars As MainFrm_D500.INDataPars

            tmpParam = Me.CnfgIOPrm.DigINParam(tmpInputNo)
            tmpPars = ParseInputData(tmpParam)

            If tmpPars.InpFunc = 0 Then
                tmpString += DigitalInputNames(tmpInputNo)
            Else
                tmpString += ModBusRam.DigINDefStr(tmpPars.InpFunc).ToString.Trim
            End If

            Return tmpString

        Catch ex As Exception
            ' Any exception is swallowed here. A message box appears only when DEBUGGING_ENABLED
            ' is set, and the caller receives Nothing rather than an empty string.
            If DEBUGGING_ENABLED Then MsgBox("FindScadaInputAlarm() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Maps input numbers 0 to 43 to the configured free-text name held in the four string
    ''' parameter blocks, decoded by ComFunc.ChrToStr. Any other number returns an empty string.
    ''' </summary>
    Private Function DigitalInputNames(ByVal InputNo As Integer) As String
        Dim tmpString As String = ""

        Select Case InputNo
            Case 0
                tmpString = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN01Str)
            Case 1
                tmpString = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN02Str)
            Case 2
                tmpString = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN03Str)
            Case 3
                tmpString = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN04Str)

            Case 4
                tmpString = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN05Str)
            Case 5
                tmpString = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN06Str)
            Case 6
                tmpString = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN07Str)
            Case 7
                tmpString = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN08Str)

            Case 8
                tmpString = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN09Str)
            Case 9
                tmpString = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN10Str)
            Case 10
                tmpString = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN11Str)
            Case 11
                tmpString = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN12Str)

            Case 12
                tmpString = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN13Str)
            Case 13
                tmpString = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN14Str)
            Case 14
                tmpString = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN15Str)
            Case 15
                tmpString = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN16Str)

            Case 16
                tmpString = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN17Str)
            Case 17
                tmpString = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN18Str)
            Case 18
                tmpString = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN19Str)
            Case 19
                tmpString = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN20Str)

            Case 20
                tmpString = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN21Str)
            Case 21
                tmpString = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN22Str)
            Case 22
                tmpString = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN23Str)
            Case 23
                tmpString = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN24Str)

            Case 24
                tmpString = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN25Str)
            Case 25
                tmpString = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN26Str)
            Case 26
                tmpString = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN27Str)
            Case 27
                tmpString = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN28Str)

            Case 28
                tmpString = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN29Str)
            Case 29
                tmpString = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN30Str)
            Case 30
                tmpString = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN31Str)
            Case 31
                tmpString = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN32Str)

            Case 32
                tmpString = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN33Str)
            Case 33
                tmpString = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN34Str)
            Case 34
                tmpString = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN35Str)
            Case 35
                tmpString = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN36Str)

            Case 36
                tmpString = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN37Str)
            Case 37
                tmpString = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN38Str)
            Case 38
                tmpString = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN39Str)
            Case 39
                tmpString = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN40Str)

            Case 40
                tmpString = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN41Str)
            Case 41
                tmpString = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN42Str)
            Case 42
                tmpString = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN43Str)
            Case 43
                tmpString = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN44Str)

        End Select

        Return tmpString
    End Function

#End Region

#Region "Synchronization Parameters"

    ''' <summary>
    ''' Holds the slider and up-down controls last configured with the BX10 display type.
    ''' Set_SynchronizationParamatersGUI_Object keeps the set current as pairs are reconfigured. The
    ''' two value helpers check membership to choose between x10 scaling and plain integers.
    ''' </summary>
    Private ReadOnly SyncMultiplyBy10Controls As New System.Collections.Generic.HashSet(Of Control)


    ''' <summary>
    ''' Walks every row of the limits table, whose column 0 holds the parameter code. Codes 33 to 38
    ''' configure a slider and up-down pair from column 1 (initial value), column 2 (minimum),
    ''' column 3 (maximum) and column 4 (display type). Codes 6, 8, 11, 13, 15, 31 and 99 call their
    ''' own setup routines. Code 14 and any unlisted code leave the form unchanged.
    ''' </summary>
    Private Sub LoadValuesToGUI_GensetSynchronizationParameters()

        ' UBound with dimension 1 gives the last row index, so a table of N rows is walked from 0
        ' to N-1.
        For tmpNumber As Integer = 0 To UBound(ModBusRam.D700SynchronizationParametersLimit, 1)

            Select Case ModBusRam.D700SynchronizationParametersLimit(tmpNumber, 0)

                Case 14
                Case 33
                    Set_SynchronizationParamatersGUI_Object(trcBr_SychronizationTimer, nmUpDown_SynchronizationTimer, _
                    ModBusRam.D700SynchronizationParametersLimit(tmpNumber, 2), _
                    ModBusRam.D700SynchronizationParametersLimit(tmpNumber, 3), _
                    ModBusRam.D700SynchronizationParametersLimit(tmpNumber, 1), _
                    ModBusRam.D700SynchronizationParametersLimit(tmpNumber, 4))
                Case 34
                    Set_SynchronizationParamatersGUI_Object(trcBr_ContactorTimer, nmUpDown_ContactorTimer, _
                        ModBusRam.D700SynchronizationParametersLimit(tmpNumber, 2), _
                        ModBusRam.D700SynchronizationParametersLimit(tmpNumber, 3), _
                        ModBusRam.D700SynchronizationParametersLimit(tmpNumber, 1), _
                        ModBusRam.D700SynchronizationParametersLimit(tmpNumber, 4))
                Case 35
                    Set_SynchronizationParamatersGUI_Object(trcBr_MaxFrequencyDifferenc, nmUpDown_MaxFrequencyDifference, _
                        ModBusRam.D700SynchronizationParametersLimit(tmpNumber, 2), _
                        ModBusRam.D700SynchronizationParametersLimit(tmpNumber, 3), _
                        ModBusRam.D700SynchronizationParametersLimit(tmpNumber, 1), _
                        ModBusRam.D700SynchronizationParametersLimit(tmpNumber, 4))
                Case 36
                    Set_SynchronizationParamatersGUI_Object(trcBr_MaxVoltageDifference, nmUpDown_MaxVoltageDifference, _
                        ModBusRam.D700SynchronizationParametersLimit(tmpNumber, 2), _
                        ModBusRam.D700SynchronizationParametersLimit(tmpNumber, 3), _
                        ModBusRam.D700SynchronizationParametersLimit(tmpNumber, 1), _
                        ModBusRam.D700SynchronizationParametersLimit(tmpNumber, 4))
                Case 37
                    Set_SynchronizationParamatersGUI_Object(trcBr_MaxAngleDifference, nmUpDown_MaxAngleDifference, _
                        ModBusRam.D700SynchronizationParametersLimit(tmpNumber, 2), _
                        ModBusRam.D700SynchronizationParametersLimit(tmpNumber, 3), _
                        ModBusRam.D700SynchronizationParametersLimit(tmpNumber, 1), _
                        ModBusRam.D700SynchronizationParametersLimit(tmpNumber, 4))
                Case 38
                    Set_SynchronizationParamatersGUI_Object(trcBr_PhaseOfset, nmUpDown_PhaseOfset, _
                        ModBusRam.D700SynchronizationParametersLimit(tmpNumber, 2), _
                        ModBusRam.D700SynchronizationParametersLimit(tmpNumber, 3), _
                        ModBusRam.D700SynchronizationParametersLimit(tmpNumber, 1), _
                        ModBusRam.D700SynchronizationParametersLimit(tmpNumber, 4))
                Case 11
                    SetControlBox_MutliGensetStartUpOption()
                Case 31
                    SetControlBox_SynchronizationExcitationAction()
                Case 13
                    SetControlBox_SynchronizationInsufficientStartupPowerAction()
                Case 15
                    SetControlBox_SynchronizationLoadManagmentMethod()
                Case 6
                    SetControlBox_SynchronizationDatalinkBaudRate()
                Case 8
                    SetControlBox_SynchronizationMinimumGensetFailAction()
                Case 99
                    SetControlBox_SynchronizationVoltDiffChck()

            End Select

        Next


    End Sub

    ''' <summary>
    ''' Configures one pair from raw register limits. The slider always takes the raw minVal, maxVal
    ''' and defVal, while the up-down shows the same numbers scaled for the display type. For
    ''' example, BX01 with 0, 500 and 120 gives 0.0 to 50.0, value 12.0 and step 0.1. BX10 with a
    ''' default of 5 shows 50 on the up-down but 5 on the slider. A display type matching no case
    ''' leaves the up-down as it was.
    ''' </summary>
    Private Sub Set_SynchronizationParamatersGUI_Object(ByRef trcBar As TrackBar, ByRef nmUpDown As NumericUpDown, ByVal minVal As Integer, ByVal maxVal As Integer, ByVal defVal As Integer, ByVal DisplayType As ModBusRam.D700SynchronizationDisplayType)

        ' Both controls are removed from the x10 set first, so a pair moved from BX10 to another
        ' type is no longer treated as x10. Only the BX10 branch adds them back.
        SyncMultiplyBy10Controls.Remove(trcBar)
        SyncMultiplyBy10Controls.Remove(nmUpDown)
        ' Value is set after Minimum and Maximum so it is checked against the new range. A defVal
        ' outside minVal..maxVal makes TrackBar throw ArgumentOutOfRangeException.
        trcBar.Minimum = minVal
        trcBar.Maximum = maxVal
        trcBar.Value = defVal
        Select Case DisplayType
            Case ModBusRam.D700SynchronizationDisplayType.BX1
                ' DecimalPlaces records the scale kept on the box.
                ' SetNumUpDown_SynchronizationValue and SetTrackBar_SynchronizationValue read it
                ' back and handle only 0, 1 and 2 places. MULTPLY_BY_10 also sets 0, so those
                ' helpers tell it from INT through SyncMultiplyBy10Controls.
                nmUpDown.DecimalPlaces = 0
                nmUpDown.Minimum = minVal
                nmUpDown.Maximum = maxVal
                nmUpDown.Value = defVal
                nmUpDown.Increment = 1
            Case ModBusRam.D700SynchronizationDisplayType.BX01
                nmUpDown.DecimalPlaces = 1
                ' Dividing as Decimal yields values such as 12.5 for a raw 125, which
                ' NumericUpDown accepts directly.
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
            Case ModBusRam.D700SynchronizationDisplayType.BX10
                nmUpDown.DecimalPlaces = 0
                nmUpDown.Minimum = CDec(minVal) * 10
                nmUpDown.Maximum = CDec(maxVal) * 10
                nmUpDown.Value = CDec(defVal) * 10
                nmUpDown.Increment = 10
                ' Membership marks this pair for the x10 conversions in
                ' SetNumUpDown_SynchronizationValue and SetTrackBar_SynchronizationValue.
                SyncMultiplyBy10Controls.Add(trcBar)
                SyncMultiplyBy10Controls.Add(nmUpDown)
        End Select




    End Sub

    ''' <summary>
    ''' Writes a raw register value into an up-down in its display scale, chosen from DecimalPlaces.
    ''' A raw 123 becomes 123 at 0 places (1230 for a BX10 box), 12.3 at 1 place and 1.23 at 2
    ''' places. The result must lie inside the box's Minimum..Maximum, or NumericUpDown throws.
    ''' </summary>
    Private Sub SetNumUpDown_SynchronizationValue(ByRef numUpDown As NumericUpDown, ByVal val As Integer)

        Select Case numUpDown.DecimalPlaces
            Case 0 'ModBusRam.D700SynchronizationDisplayType.BX1
                If SyncMultiplyBy10Controls.Contains(numUpDown) Then
                    numUpDown.Value = CDec(val) * 10
                Else
                    numUpDown.Value = val
                End If
            Case 1 'ModBusRam.D700SynchronizationDisplayType.BX01
                numUpDown.Value = CDec(val) / 10
            Case 2 'ModBusRam.D700SynchronizationDisplayType.BX001
                numUpDown.Value = CDec(val) / 100
        End Select

    End Sub

    ''' <summary>
    ''' Reverses that scaling to put a displayed value back on a slider: 12.3 at 1 place gives 123,
    ''' 1.23 at 2 places gives 123, and 1230 on a BX10 slider gives 123. CInt rounds to the nearest
    ''' integer with halves going to the even one, so a BX10 value of 25 gives 2.
    ''' </summary>
    Private Sub SetTrackBar_SynchronizationValue(ByRef trcBar As TrackBar, ByVal val As Double, ByVal decimalSpaces As Integer)

        Select Case decimalSpaces
            Case 0 'ModBusRam.D700SynchronizationDisplayType.BX1
                If SyncMultiplyBy10Controls.Contains(trcBar) Then
                    trcBar.Value = CInt(val / 10)
                Else
                    trcBar.Value = CInt(val)
                End If
            Case 1 'ModBusRam.D700SynchronizationDisplayType.BX01
                trcBar.Value = CInt(10 * val)
            Case 2 'ModBusRam.D700SynchronizationDisplayType.BX001
                trcBar.Value = CInt(100 * val)
        End Select

    End Sub

    ''' <summary>
    ''' When TbPg_NoBrakeTransfer becomes the selected tab, the tree selection moves to the first
    ''' child of the ninth top-level node. TrVw_MainConfig must therefore have at least nine
    ''' top-level nodes with a child under the ninth. Any other tab leaves the selection as it is,
    ''' but focus still returns to the tree.
    ''' </summary>
    Private Sub TbCntrl_Synchronization_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs)


        Select Case TbCntrl_Synchronization.SelectedTab.Name
            Case TbPg_NoBrakeTransfer.Name
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(8).Nodes(0)

        End Select

        TrVw_MainConfig.Select()
    End Sub

    Private Sub SetControlBox_SynchronizationInsufficientStartupPowerAction()

    End Sub

#End Region

End Class
End Namespace
