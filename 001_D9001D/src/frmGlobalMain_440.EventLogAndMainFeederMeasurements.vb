' Turns raw device data into display text and measurement objects for the main form. Each
' event-log record becomes one DataTable row. A packed timestamp becomes a date/time string, the
' event code and argument pick label text from the str411_ string arrays, and raw readings are
' scaled by the shared VoltTrfRatio, CurrTrfRatio and ActRatio. Convert_CalcTypeWithType then
' masks and divides each value and adds a unit suffix, and Convert_CalcType does the same for an
' integer display code looked up in Calc_DisplayTypes. The polling path reads two blocks of
' holding registers through the shared MBVariable buffer. Only when both reads return 1 does it
' hand copies of them to per-feeder readers, chosen by activeFiderCount, which decode register
' pairs into the measurement and feeder-state objects.
Imports System.Threading.Thread
Imports DK_MultiControls

Namespace D9001D
Partial Public Class frmGlobalMain_440
    Inherits Form

#Region " Event Log Operations "

    ''' <summary>
    ''' Appends one row to tmpTable per call and writes indices 0 to 14, so the table must already
    ''' have at least 15 columns. indx is stored unchanged in column 0. Columns 2 and 3 are filled
    ''' only when the event code and argument are recognised; otherwise they stay unset.
    ''' </summary>
    Private Sub Resolve_EventLogData(ByRef tmpTable As DataTable, ByRef logValues As EventLog, indx As Integer)
        Dim tmpRow As DataRow = tmpTable.NewRow()
        tmpRow(0) = indx
        ' Column 1 gets a two-line string, with the date on the first line and the time on the
        ' second.
        tmpRow(1) = Resolve_EventDate(logValues.RecordTime)
        Resolve_EvenAlarmsAndArguments(logValues.Evnt, logValues.Arg, tmpRow)
        'Measurement Values
        tmpRow(4) = "V1 :" & Convert_CalcTypeWithType(logValues.R_V1 * VoltTrfRatio, MB411_CalcTypes.VOLTt) & _
                             vbNewLine & "V2 :" & Convert_CalcTypeWithType(logValues.R_V2 * VoltTrfRatio, MB411_CalcTypes.VOLTt) & _
                             vbNewLine & "V3 :" & Convert_CalcTypeWithType(logValues.R_V3 * VoltTrfRatio, MB411_CalcTypes.VOLTt)

        ' Line voltages get the same VoltTrfRatio scaling and VOLTt formatting as the phase
        ' voltages above.
        tmpRow(5) = "U12 :" & Convert_CalcTypeWithType(logValues.R_U12 * VoltTrfRatio, MB411_CalcTypes.VOLTt) & _
                             vbNewLine & "U23 :" & Convert_CalcTypeWithType(logValues.R_U23 * VoltTrfRatio, MB411_CalcTypes.VOLTt) & _
                             vbNewLine & "U31 :" & Convert_CalcTypeWithType(logValues.R_U31 * VoltTrfRatio, MB411_CalcTypes.VOLTt)

        ' Currents are multiplied by CurrTrfRatio and then divided by 100. In VB the / operator
        ' yields a Double, which is rounded to an Integer when passed to Convert_CalcTypeWithType,
        ' so any fraction is lost before that method applies its own divisor.
        tmpRow(6) = "I1 :" & Convert_CalcTypeWithType(logValues.R_I1 * CurrTrfRatio / 100, MB411_CalcTypes.CURRNTt) & _
                              vbNewLine & "I2 :" & Convert_CalcTypeWithType(logValues.R_I2 * CurrTrfRatio / 100, MB411_CalcTypes.CURRNTt) & _
                              vbNewLine & "I3 :" & Convert_CalcTypeWithType((logValues.R_I3 * CurrTrfRatio / 100) _
                                , MB411_CalcTypes.CURRNTt)

        ' Frequency is not scaled by any ratio. FREQt divides by 100, so a raw 5002 shows as
        ' 50.02Hz.
        tmpRow(7) = Convert_CalcTypeWithType(logValues.R_Freq, MB411_CalcTypes.FREQt)

        ' Power totals pass through Convert_Uint16ToInt16 before being scaled by ActRatio / 100.
        ' The three power columns share this scaling and differ only in the type passed, which
        ' selects the kW, kVAr or kVA unit, or the M-prefixed unit for larger ActRatio.
        tmpRow(8) = Convert_CalcTypeWithType((Convert_Uint16ToInt16(logValues.R_TotP) * ActRatio) / 100 _
                                , MB411_CalcTypes.kWt)
        tmpRow(9) = Convert_CalcTypeWithType((Convert_Uint16ToInt16(logValues.R_TotQ) * ActRatio) / 100 _
                                , MB411_CalcTypes.kVArt)
        tmpRow(10) = Convert_CalcTypeWithType((Convert_Uint16ToInt16(logValues.R_TotS) * ActRatio) / 100 _
                                , MB411_CalcTypes.kVAt)
        ' Power factor gets no ratio. COSt divides by 1000 and appends a space, so a raw 985 shows
        ' as 0.985 followed by a blank.
        tmpRow(11) = Convert_CalcTypeWithType(Convert_Uint16ToInt16(logValues.R_Cos), MB411_CalcTypes.COSt)

        ' R_THD must hold at least nine entries: 0 to 2 for phase voltages, 3 to 5 for line
        ' voltages and 6 to 8 for currents. RATEt neither masks nor divides, so each value prints
        ' as the raw integer followed by %.
        tmpRow(12) = "THD-V1 :" & Convert_CalcTypeWithType(logValues.R_THD(0), MB411_CalcTypes.RATEt) & _
                             vbNewLine & "THD-V2 :" & Convert_CalcTypeWithType(logValues.R_THD(1), MB411_CalcTypes.RATEt) & _
                             vbNewLine & "THD-V3 :" & Convert_CalcTypeWithType(logValues.R_THD(2), MB411_CalcTypes.RATEt)

        tmpRow(13) = "THD-U12 :" & Convert_CalcTypeWithType(logValues.R_THD(3), MB411_CalcTypes.RATEt) & _
                             vbNewLine & "THD-U23 :" & Convert_CalcTypeWithType(logValues.R_THD(4), MB411_CalcTypes.RATEt) & _
                             vbNewLine & "THD-U31 :" & Convert_CalcTypeWithType(logValues.R_THD(5), MB411_CalcTypes.RATEt)

        tmpRow(14) = "THD-I1 :" & Convert_CalcTypeWithType(logValues.R_THD(6), MB411_CalcTypes.RATEt) & _
                             vbNewLine & "THD-I2 :" & Convert_CalcTypeWithType(logValues.R_THD(7), MB411_CalcTypes.RATEt) & _
                             vbNewLine & "THD-I3 :" & Convert_CalcTypeWithType(logValues.R_THD(8), MB411_CalcTypes.RATEt)

        ' The row is added only after every column is set, so an exception in any conversion or
        ' lookup above leaves the table unchanged.
        tmpTable.Rows.Add(tmpRow)
    End Sub

    ''' <summary>
    ''' Unpacks a 32-bit packed timestamp. The Get_MaskedValue calls take (start, width) pairs 0+5,
    ''' 5+6, 11+5, 16+5, 21+4 and 25+7, which tile all 32 bits with no gaps. No field is zero-padded
    ''' and dots separate every part, so a single-digit minute prints as one digit.
    ''' </summary>
    Private Function Resolve_EventDate(tmpDate As UInteger) As String
        Dim tmpStr As String = ""
        Dim tmpDay, tmpHour, tmpMinute, tmpMonth As Integer
        ' The seconds field has only 5 bits (0 to 31) and is doubled, so only even seconds from 0
        ' to 62 can appear. A stored 17 shows as 34.
        Dim tmpSecond As Integer = Get_MaskedValue(tmpDate, 0, 5) << 1
        tmpMinute = Get_MaskedValue(tmpDate, 5, 6)
        tmpHour = Get_MaskedValue(tmpDate, 11, 5)
        tmpDay = Get_MaskedValue(tmpDate, 16, 5)
        tmpMonth = Get_MaskedValue(tmpDate, 21, 4)

        ' The 7-bit year field is an offset from 2000, which covers years 2000 to 2127.
        Dim tmpYear As Integer = Get_MaskedValue(tmpDate, 25, 7) + 2000
        tmpStr = tmpDay.ToString & "." & tmpMonth.ToString & "." & tmpYear.ToString _
                    & vbNewLine & _
                 tmpHour.ToString & "." & tmpMinute.ToString & "." & tmpSecond.ToString

        Return tmpStr
    End Function


    ''' <summary>
    ''' Fills column 2 with the event kind and column 3 with its detail text. Arguments is UInteger
    ''' and cannot be negative, so the upper bound in each test decides whether the array lookup
    ''' runs. An argument at or above that bound leaves both columns unset, as does an event code
    ''' outside 1 to 8.
    ''' </summary>
    Private Sub Resolve_EvenAlarmsAndArguments(ByVal eventcode As Integer, Arguments As UInteger, ByRef tmpRow As DataRow)

        Select Case eventcode
            Case 1
                If Arguments > -1 And Arguments < 32 Then
                    tmpRow(2) = "Alarm"
                    tmpRow(3) = str411_Alarms(Arguments)
                End If
            Case 2
                If Arguments > -1 And Arguments < 8 Then
                    tmpRow(2) = "Input Alarm"
                    tmpRow(3) = str411_InputAlarms(Arguments)
                End If

            Case 3
                If Arguments > -1 And Arguments < 32 Then
                    tmpRow(2) = "Warning"
                    tmpRow(3) = str411_Warnings(Arguments)
                End If
            Case 4
                ' Periodic and Power On events carry no detail, so column 3 stays unset for codes
                ' 4 and 5.
                tmpRow(2) = "Periodic"
            Case 5
                tmpRow(2) = "Power On"
            Case 6
                If Arguments > -1 And Arguments < 3 Then
                    tmpRow(2) = "Programming Entry"
                    tmpRow(3) = str411_ProgrammingLevel(Arguments)
                End If

            Case 7
                If Arguments > -1 And Arguments < 8 Then
                    tmpRow(2) = "Output Change"
                    tmpRow(3) = str411_OutputAlarms(Arguments)
                End If

            ' Input changes reuse the same str411_InputAlarms table as code 2 input alarms; only
            ' the column 2 label differs.
            Case 8
                If Arguments > -1 And Arguments < 8 Then
                    tmpRow(2) = "Input Change"
                    tmpRow(3) = str411_InputAlarms(Arguments)
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Builds one line per kept index. Convert_BitmapIndexIntArray yields index entries, entries
    ''' equal to &amp;HFF are skipped, and each remaining index selects a name from str411_Alarms.
    ''' The result ends with a trailing newline, or is an empty string when nothing is kept.
    ''' </summary>
    Private Function Resolve_EventAlarm(ByVal AlarmBits As UInteger) As String
        Dim tmpStr As String = ""
        Dim tmpIndexArr() As Integer = Convert_BitmapIndexIntArray(AlarmBits)
        For i As Integer = 0 To tmpIndexArr.Length - 1
            If Not (tmpIndexArr(i) = &HFF) Then
                tmpStr = tmpStr & str411_Alarms(tmpIndexArr(i)) & vbNewLine
            End If
        Next
        Return tmpStr

    End Function

    ''' <summary>
    ''' Same scheme as Resolve_EventAlarm, but the names come from str411_Warnings.
    ''' </summary>
    Private Function Resolve_EventWarning(ByVal WarningBits As UInteger) As String
        Dim tmpStr As String = ""
        Dim tmpIndexArr() As Integer = Convert_BitmapIndexIntArray(WarningBits)
        For i As Integer = 0 To tmpIndexArr.Length - 1
            If Not (tmpIndexArr(i) = &HFF) Then
                tmpStr = tmpStr & str411_Warnings(tmpIndexArr(i)) & vbNewLine
            End If
        Next
        Return tmpStr
    End Function

    ''' <summary>
    ''' Same scheme again, taking a UShort bitmap and names from str411_InputAlarms.
    ''' </summary>
    Private Function Resolve_EventInputAlarm(ByVal InputAlarmBits As UShort) As String
        Dim tmpStr As String = ""

        Dim tmpIndexArr() As Integer = Convert_BitmapIndexIntArray(InputAlarmBits)
        For i As Integer = 0 To tmpIndexArr.Length - 1
            If Not (tmpIndexArr(i) = &HFF) Then
                tmpStr = tmpStr & str411_InputAlarms(tmpIndexArr(i)) & vbNewLine
            End If
        Next
        Return tmpStr
    End Function

    ''' <summary>
    ''' Formats an already scaled integer in three steps. First, the type and the relevant ratio
    ''' choose a unit suffix, a divisor exponent power10 and a mask width DecCnt. Next, DecCnt
    ''' clears that many low binary bits. Finally, the masked value is divided by 10^power10 and
    ''' printed with Double.ToString, so the decimal separator follows the current culture and
    ''' trailing zeros are dropped.
    ''' </summary>
    Private Function Convert_CalcTypeWithType(ByVal Value As Integer, ByVal tmpType As MB411_CalcTypes) As String
        Dim DecCnt As Integer
        Dim power10 As Integer
        Dim retStr As String
        Dim ResDiv As Double
        Dim ResMod As Integer
        Dim tmpValueStr As String = ""

        Select Case tmpType
            Case MB411_CalcTypes.VOLTt
                tmpValueStr = "V"
                ' Voltage with VoltTrfRatio up to 100 is shown in tenths of a volt, so 2305 prints
                ' as 230.5V. A higher ratio switches to kV with divisor 10000 and clears 2 bits
                ' (ratio up to 10000) or 3 bits. Example: 123457 at ratio 500 becomes 123456 and
                ' then 12.3456kV.
                Select Case VoltTrfRatio
                    Case Is < 101
                        power10 = 1 : DecCnt = 0
                    Case Is < 100
                        power10 = 0 : DecCnt = 1
                    Case Else
                        tmpValueStr = "kV"
                        Select Case VoltTrfRatio
                            Case Is < 10001
                                power10 = 4 : DecCnt = 2
                            Case Else
                                power10 = 4 : DecCnt = 3
                        End Select
                End Select
            ' Current with ratio up to 100 is divided by 10. Up to 1000, the integer is kept but
            ' bit 0 is cleared, so 1235 shows as 1234A. Above 1000, the value is shown in kA with
            ' divisor 10000 and 2 bits cleared.
            Case MB411_CalcTypes.CURRNTt
                tmpValueStr = "A"
                Select Case CurrTrfRatio
                    Case Is < 101
                        power10 = 1 : DecCnt = 0
                    Case Is < 1001
                        power10 = 0 : DecCnt = 1
                    Case Else
                        tmpValueStr = "kA"
                        power10 = 4 : DecCnt = 2
                End Select
            ' The three power types share one ActRatio table, and the If chain in each branch only
            ' picks the unit name for the type that reached it. Up to 100: divide by 100 with bit
            ' 0 cleared, so 12345 becomes 12344 and then 123.44kW. Up to 1000: no division and 2
            ' bits cleared. Up to 50000: M prefix, divisor 100000, and 3 or 4 bits cleared.
            Case MB411_CalcTypes.kVAt
                If tmpType = MB411_CalcTypes.kWt Then
                    tmpValueStr = "kW"
                ElseIf tmpType = MB411_CalcTypes.kVArt Then
                    tmpValueStr = "kVAr"
                ElseIf tmpType = MB411_CalcTypes.kVAt Then
                    tmpValueStr = "kVA"
                End If
                Select Case ActRatio
                    Case Is < 101
                        power10 = 2 : DecCnt = 1
                    Case Is < 1001
                        power10 = 0 : DecCnt = 2
                    Case Is < 10001
                        If tmpType = MB411_CalcTypes.kWt Then
                            tmpValueStr = "MW"
                        ElseIf tmpType = MB411_CalcTypes.kVArt Then
                            tmpValueStr = "MVAr"
                        ElseIf tmpType = MB411_CalcTypes.kVAt Then
                            tmpValueStr = "MVA"
                        End If
                        power10 = 5 : DecCnt = 3
                    Case Is < 50001
                        If tmpType = MB411_CalcTypes.kWt Then
                            tmpValueStr = "MW"
                        ElseIf tmpType = MB411_CalcTypes.kVArt Then
                            tmpValueStr = "MVAr"
                        ElseIf tmpType = MB411_CalcTypes.kVAt Then
                            tmpValueStr = "MVA"
                        End If
                        power10 = 5 : DecCnt = 4
                    ' Above 50000, DecCnt 5 matches no mask case and power10 is 0, so the raw
                    ' integer is printed with the M-prefixed unit.
                    Case Else
                        If tmpType = MB411_CalcTypes.kWt Then
                            tmpValueStr = "MW"
                        ElseIf tmpType = MB411_CalcTypes.kVArt Then
                            tmpValueStr = "MVAr"
                        ElseIf tmpType = MB411_CalcTypes.kVAt Then
                            tmpValueStr = "MVA"
                        End If
                        power10 = 0 : DecCnt = 5
                End Select
            ' Same ActRatio table as the kVAt branch above.
            Case MB411_CalcTypes.kVArt
                If tmpType = MB411_CalcTypes.kWt Then
                    tmpValueStr = "kW"
                ElseIf tmpType = MB411_CalcTypes.kVArt Then
                    tmpValueStr = "kVAr"
                ElseIf tmpType = MB411_CalcTypes.kVAt Then
                    tmpValueStr = "kVA"
                End If
                Select Case ActRatio
                    Case Is < 101
                        power10 = 2 : DecCnt = 1
                    Case Is < 1001
                        power10 = 0 : DecCnt = 2
                    Case Is < 10001
                        If tmpType = MB411_CalcTypes.kWt Then
                            tmpValueStr = "MW"
                        ElseIf tmpType = MB411_CalcTypes.kVArt Then
                            tmpValueStr = "MVAr"
                        ElseIf tmpType = MB411_CalcTypes.kVAt Then
                            tmpValueStr = "MVA"
                        End If
                        power10 = 5 : DecCnt = 3
                    Case Is < 50001
                        If tmpType = MB411_CalcTypes.kWt Then
                            tmpValueStr = "MW"
                        ElseIf tmpType = MB411_CalcTypes.kVArt Then
                            tmpValueStr = "MVAr"
                        ElseIf tmpType = MB411_CalcTypes.kVAt Then
                            tmpValueStr = "MVA"
                        End If
                        power10 = 5 : DecCnt = 4
                    Case Else
                        If tmpType = MB411_CalcTypes.kWt Then
                            tmpValueStr = "MW"
                        ElseIf tmpType = MB411_CalcTypes.kVArt Then
                            tmpValueStr = "MVAr"
                        ElseIf tmpType = MB411_CalcTypes.kVAt Then
                            tmpValueStr = "MVA"
                        End If
                        power10 = 0 : DecCnt = 5
                End Select

            ' Same ActRatio table as the kVAt branch above.
            Case MB411_CalcTypes.kWt
                If tmpType = MB411_CalcTypes.kWt Then
                    tmpValueStr = "kW"
                ElseIf tmpType = MB411_CalcTypes.kVArt Then
                    tmpValueStr = "kVAr"
                ElseIf tmpType = MB411_CalcTypes.kVAt Then
                    tmpValueStr = "kVA"
                End If
                Select Case ActRatio
                    Case Is < 101
                        power10 = 2 : DecCnt = 1
                    Case Is < 1001
                        power10 = 0 : DecCnt = 2
                    Case Is < 10001
                        If tmpType = MB411_CalcTypes.kWt Then
                            tmpValueStr = "MW"
                        ElseIf tmpType = MB411_CalcTypes.kVArt Then
                            tmpValueStr = "MVAr"
                        ElseIf tmpType = MB411_CalcTypes.kVAt Then
                            tmpValueStr = "MVA"
                        End If
                        power10 = 5 : DecCnt = 3
                    Case Is < 50001
                        If tmpType = MB411_CalcTypes.kWt Then
                            tmpValueStr = "MW"
                        ElseIf tmpType = MB411_CalcTypes.kVArt Then
                            tmpValueStr = "MVAr"
                        ElseIf tmpType = MB411_CalcTypes.kVAt Then
                            tmpValueStr = "MVA"
                        End If
                        power10 = 5 : DecCnt = 4
                    Case Else
                        If tmpType = MB411_CalcTypes.kWt Then
                            tmpValueStr = "MW"
                        ElseIf tmpType = MB411_CalcTypes.kVArt Then
                            tmpValueStr = "MVAr"
                        ElseIf tmpType = MB411_CalcTypes.kVAt Then
                            tmpValueStr = "MVA"
                        End If
                        power10 = 0 : DecCnt = 5
                End Select


            ' Power factor is shown in thousandths with a blank suffix.
            Case MB411_CalcTypes.COSt
                tmpValueStr = " "
                power10 = 3 : DecCnt = 0
            Case MB411_CalcTypes.FREQt
                tmpValueStr = "Hz"
                power10 = 2
                DecCnt = 0
            Case MB411_CalcTypes.HOURt
                tmpValueStr = "Hr"
                power10 = 1
                DecCnt = 0
            ' Temperature is shown in tenths. UseFahrenheit changes only the suffix; the number
            ' itself is not converted.
            Case MB411_CalcTypes.TEMPt
                tmpValueStr = "°C"
                If UseFahrenheit <> 0 Then tmpValueStr = "°F"
                power10 = 1
                DecCnt = 0
            Case MB411_CalcTypes.ONEDOTt
                tmpValueStr = " "
                power10 = 1
                DecCnt = 0
            ' ONEDWt, kWht and kVArht print the integer itself after clearing bit 0, so an odd
            ' value loses one: 101 shows as 100.
            Case MB411_CalcTypes.ONEDWt
                tmpValueStr = " "
                power10 = 0
                DecCnt = 1
            Case MB411_CalcTypes.kWht
                tmpValueStr = "kWh"
                power10 = 0
                DecCnt = 1
            Case MB411_CalcTypes.kVArht
                tmpValueStr = "kVArh"
                power10 = 0
                DecCnt = 1
            ' Percentages are printed exactly as passed in, with no masking or division.
            Case MB411_CalcTypes.RATEt
                tmpValueStr = "%"
                power10 = 0
                DecCnt = 0
            ' Types not listed above print the raw value with a blank suffix.
            Case Else
                tmpValueStr = " "
                power10 = 0
                DecCnt = 0
        End Select

        ' DecCnt 1 to 4 clears the lowest 1 to 4 binary bits, rounding the value down to a
        ' multiple of 2, 4, 8 or 16. A DecCnt of 0 or 5 leaves the value unchanged.
        Select Case DecCnt
            Case 1
                ResMod = Value And &HFFFFFFFE
            Case 2
                ResMod = Value And &HFFFFFFFC
            Case 3
                ResMod = Value And &HFFFFFFF8
            Case 4
                ResMod = Value And &HFFFFFFF0
            Case Else
                ResMod = Value
        End Select

        ' Only power10 values 0 to 5 divide here. Any other value leaves ResDiv at its default of
        ' 0.
        Select Case power10
            Case 0
                ResDiv = ResMod
            Case 1
                ResDiv = ResMod / 10
            Case 2
                ResDiv = ResMod / 100
            Case 3
                ResDiv = ResMod / 1000
            Case 4
                ResDiv = ResMod / 10000
            Case 5
                ResDiv = ResMod / 100000
        End Select
        ' With no fixed decimal count, a whole result such as 230.0 prints as 230.
        retStr = ResDiv.ToString & tmpValueStr

        Return retStr

    End Function

    ''' <summary>
    ''' Uses the same mask-and-divide scheme as Convert_CalcTypeWithType, but the kind comes from
    ''' the integer code in Calc_DisplayTypes(indx), which must be a valid index. Current and most
    ''' power ranges return early through String.Format with "{0:0.00}", which always shows exactly
    ''' two decimals.
    ''' </summary>
    Private Function Convert_CalcType(ByVal Value As Integer, indx As Integer) As String
        Dim DecCnt As Integer
        Dim power10 As Integer
        Dim retStr As String
        Dim tmpType As Integer = Calc_DisplayTypes(indx)
        Dim ResDiv As Double
        Dim ResMod As Integer
        Dim tmpValueStr As String = ""

        Select Case tmpType
            Case 0
                tmpValueStr = "V"
                Select Case VoltTrfRatio
                    Case Is < 101
                        power10 = 1 : DecCnt = 0
                    Case Is < 100
                        power10 = 0 : DecCnt = 1
                    Case Else
                        tmpValueStr = "kV"
                        Select Case VoltTrfRatio
                            Case Is < 10001
                                power10 = 4 : DecCnt = 2
                            Case Else
                                power10 = 4 : DecCnt = 3
                        End Select
                End Select
            Case 1
                tmpValueStr = "A"
                ' Current codes never mask. A ratio below 1000 divides by 10, so 1235 shows as
                ' 123.50A; otherwise the value is divided by 10000 and shown in kA.
                Select Case CurrTrfRatio
                    Case Is < 101
                        ResDiv = Value / 10
                        Return String.Format("{0:0.00}", ResDiv) & tmpValueStr
                    Case Is < 1000
                        ResDiv = Value / 10
                        Return String.Format("{0:0.00}", ResDiv) & tmpValueStr
                    Case Else
                        tmpValueStr = "kA"
                        ResDiv = Value / 10000
                        Return String.Format("{0:0.00}", ResDiv) & tmpValueStr
                End Select
            Case 2, 3, 4
                If tmpType = 2 Then
                    tmpValueStr = "kW"
                ElseIf tmpType = 3 Then
                    tmpValueStr = "kVAr"
                ElseIf tmpType = 4 Then
                    tmpValueStr = "kVA"
                End If
                ' Power with ActRatio up to 1000 divides by 100, so 12345 shows as 123.45kW. Up to
                ' 10000 it divides by 100000 with the M prefix. Only larger ratios fall through to
                ' the shared path below with DecCnt 5, which prints the raw integer.
                Select Case ActRatio
                    Case Is < 1001
                        ResDiv = Value / 100
                        Return String.Format("{0:0.00}", ResDiv) & tmpValueStr
                    Case Is < 10001
                        If tmpType = 2 Then
                            tmpValueStr = "MW"
                        ElseIf tmpType = 3 Then
                            tmpValueStr = "MVAr"
                        ElseIf tmpType = 4 Then
                            tmpValueStr = "MVA"
                        End If
                        ResDiv = Value / 100000
                        Return String.Format("{0:0.00}", ResDiv) & tmpValueStr
                    Case Else
                        If tmpType = 2 Then
                            tmpValueStr = "MW"
                        ElseIf tmpType = 3 Then
                            tmpValueStr = "MVAr"
                        ElseIf tmpType = 4 Then
                            tmpValueStr = "MVA"
                        End If
                        power10 = 0 : DecCnt = 5
                End Select
            Case 5
                tmpValueStr = " "
                power10 = 3 : DecCnt = 0
            Case 6
                tmpValueStr = "Hz"
                power10 = 2
                DecCnt = 0
            Case 7
                tmpValueStr = "Hr"
                power10 = 1
                DecCnt = 0
            Case 11
                tmpValueStr = "°C"
                If UseFahrenheit <> 0 Then tmpValueStr = "°F"
                power10 = 1
                DecCnt = 0
            Case 8, 10
                tmpValueStr = " "
                power10 = 1
                DecCnt = 0
            Case 9
                tmpValueStr = " "
                power10 = 0
                DecCnt = 1
            Case 12
                tmpValueStr = "kWh"
                power10 = 0
                DecCnt = 1
            Case 13
                tmpValueStr = "kVArh"
                power10 = 0
                DecCnt = 1
            ' Code 14 divides by 10 here, so a raw 125 shows as 12.5%, whereas RATEt in
            ' Convert_CalcTypeWithType does not divide.
            Case 14
                tmpValueStr = "%"
                power10 = 1
                DecCnt = 0
            Case Else
                tmpValueStr = " "
                power10 = 0
                DecCnt = 0
        End Select

        Select Case DecCnt
            Case 1
                ResMod = Value And &HFFFFFFFE
            Case 2
                ResMod = Value And &HFFFFFFFC
            Case 3
                ResMod = Value And &HFFFFFFF8
            Case 4
                ResMod = Value And &HFFFFFFF0
            Case Else
                ResMod = Value
        End Select

        ' Every power10 assigned in this function is between 0 and 4, so one of these cases always
        ' runs.
        Select Case power10
            Case 0
                ResDiv = ResMod
            Case 1
                ResDiv = ResMod / 10
            Case 2
                ResDiv = ResMod / 100
            Case 3
                ResDiv = ResMod / 1000
            Case 4
                ResDiv = ResMod / 10000
        End Select
        retStr = ResDiv.ToString & tmpValueStr

        Return retStr

    End Function

#End Region

#Region " Read in Loop"

    ''' <summary>
    ''' Runs one polling pass: it pauses, reads two register blocks through the shared MBVariable
    ''' buffer, and decodes them only if both reads return 1. A failed read leaves every measurement
    ''' object as it was.
    ''' </summary>
    Private Sub Read_Measurments()
        ' Sleep comes from the System.Threading.Thread import, so the calling thread blocks for 50
        ' ms before the first request.
        Sleep(50)
        ' Upper bounds of 327 and 311 give arrays of 328 and 312 elements, which cover the highest
        ' indices read below (255 and 215). Array.Copy throws if MBRdRegBuf is shorter than either
        ' array.
        Dim measurementsArray(327) As UInt16
        Dim measurementsPowerArr(311) As UInt16

        ' The shared buffer is zeroed before each request, so any register the read does not fill
        ' shows as 0 rather than a value left over from the previous request.
        Array.Clear(MBVariable.MBRdRegBuf, 0, MBVariable.MBRdRegBuf.Length)
        MBVariable.SetMBVars(&H64, &H40, 6)
        ' Only a return of 1 counts as success here; any other value skips the rest of the pass.
        Dim errorCheck As Integer = MBVariable.Glb_ReadHoldingRegister()
        If errorCheck = 1 Then
            Array.Copy(MBVariable.MBRdRegBuf, 0, measurementsArray, 0, measurementsArray.Length)
            Array.Clear(MBVariable.MBRdRegBuf, 0, MBVariable.MBRdRegBuf.Length)
            ' The second request reuses the same shared buffer, so it must come after the first
            ' block has been copied out.
            MBVariable.SetMBVars(&H4224, &H40, 5)
            errorCheck = MBVariable.Glb_ReadHoldingRegister()
            If errorCheck = 1 Then
                Array.Copy(MBVariable.MBRdRegBuf, 0, measurementsPowerArr, 0, measurementsPowerArr.Length)
                ' activeFiderCount minus 4 picks how many feeder groups to decode: 4 gives main
                ' plus F1 to F4, 8 adds F5 to F8, and 12 adds F9 to F12. Any other count decodes
                ' nothing, even though both reads succeeded.
                Select Case activeFiderCount - CByte(4)
                    Case 0
                        Read_MainF1F2F3F4_Measurements(measurementsArray, measurementsPowerArr)
                    Case 4
                        Read_MainF1F2F3F4_Measurements(measurementsArray, measurementsPowerArr)
                        Read_F5F6F7F8_Measurements(measurementsArray, measurementsPowerArr)
                    Case 8
                        Read_MainF1F2F3F4_Measurements(measurementsArray, measurementsPowerArr)
                        Read_F5F6F7F8_Measurements(measurementsArray, measurementsPowerArr)
                        Read_F9F10F11F12_Measurements(measurementsArray, measurementsPowerArr)
                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' Main is always decoded first and then feeders in order, all from the same two arrays.
    ''' </summary>
    Private Sub Read_MainF1F2F3F4_Measurements(measurementsArray() As UInt16, measurementsPowerArr() As UInt16)
        Read_Main_DkMeasurement440(measurementsArray, measurementsPowerArr)
        Read_F1_DkMeasurement440(measurementsArray, measurementsPowerArr)
        Read_F2_DkMeasurement440(measurementsArray, measurementsPowerArr)
        Read_F3_DkMeasurement440(measurementsArray, measurementsPowerArr)
        Read_F4_DkMeasurement440(measurementsArray, measurementsPowerArr)
    End Sub

    Private Sub Read_F5F6F7F8_Measurements(measurementsArray() As UInt16, measurementsPowerArr() As UInt16)
        Read_F5_DkMeasurement440(measurementsArray, measurementsPowerArr)
        Read_F6_DkMeasurement440(measurementsArray, measurementsPowerArr)
        Read_F7_DkMeasurement440(measurementsArray, measurementsPowerArr)
        Read_F8_DkMeasurement440(measurementsArray, measurementsPowerArr)
    End Sub
    Private Sub Read_F9F10F11F12_Measurements(measurementsArray() As UInt16, measurementsPowerArr() As UInt16)
        Read_F9_DkMeasurement440(measurementsArray, measurementsPowerArr)
        Read_F10_DkMeasurement440(measurementsArray, measurementsPowerArr)
        Read_F11_DkMeasurement440(measurementsArray, measurementsPowerArr)
        Read_F12_DkMeasurement440(measurementsArray, measurementsPowerArr)
    End Sub

    ''' <summary>
    ''' Each value is a pair of 16-bit registers combined by Convert_MBUint32FloatBigEndian. In
    ''' measurementsArray, phase voltages start at 0, currents at 80, tan values at 172 and CL values at 250. In
    ''' measurementsPowerArr, P, Q and S blocks start at 0, 104 and 208, each with the total first
    ''' and then L1 to L3.
    ''' </summary>
    Private Sub Read_Main_DkMeasurement440(measurementsArray() As UInt16, measurementsPowerArr() As UInt16)

        MainDkMeasurement440.VL_1 = Convert_MBUint32FloatBigEndian(measurementsArray(0), measurementsArray(1))
        MainDkMeasurement440.VL_2 = Convert_MBUint32FloatBigEndian(measurementsArray(2), measurementsArray(3))
        MainDkMeasurement440.VL_3 = Convert_MBUint32FloatBigEndian(measurementsArray(4), measurementsArray(5))
        MainDkMeasurement440.IL_1 = Convert_MBUint32FloatBigEndian(measurementsArray(80), measurementsArray(81))
        MainDkMeasurement440.IL_2 = Convert_MBUint32FloatBigEndian(measurementsArray(82), measurementsArray(83))
        MainDkMeasurement440.IL_3 = Convert_MBUint32FloatBigEndian(measurementsArray(84), measurementsArray(85))
        MainDkMeasurement440.CL_1 = Convert_MBUint32FloatBigEndian(measurementsArray(250), measurementsArray(251))
        MainDkMeasurement440.CL_2 = Convert_MBUint32FloatBigEndian(measurementsArray(252), measurementsArray(253))
        MainDkMeasurement440.CL_3 = Convert_MBUint32FloatBigEndian(measurementsArray(254), measurementsArray(255))
        MainDkMeasurement440.PA_T = Convert_MBUint32FloatBigEndian(measurementsPowerArr(0), measurementsPowerArr(1))
        MainDkMeasurement440.PL_1 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(2), measurementsPowerArr(3))
        MainDkMeasurement440.PL_2 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(4), measurementsPowerArr(5))
        MainDkMeasurement440.PL_3 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(6), measurementsPowerArr(7))
        MainDkMeasurement440.QA_T = Convert_MBUint32FloatBigEndian(measurementsPowerArr(104), measurementsPowerArr(105))
        MainDkMeasurement440.QL_1 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(106), measurementsPowerArr(107))
        MainDkMeasurement440.QL_2 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(108), measurementsPowerArr(109))
        MainDkMeasurement440.QL_3 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(110), measurementsPowerArr(111))
        MainDkMeasurement440.SA_T = Convert_MBUint32FloatBigEndian(measurementsPowerArr(208), measurementsPowerArr(209))
        MainDkMeasurement440.SL_1 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(210), measurementsPowerArr(211))
        MainDkMeasurement440.SL_2 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(212), measurementsPowerArr(213))
        MainDkMeasurement440.SL_3 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(214), measurementsPowerArr(215))
        ' UpdateValues runs only after all nine line values and twelve power values are assigned,
        ' so it sees a complete set. The feeder-state copies and the M_DkMeasurement440 values
        ' below are written after it.
        MainDkMeasurement440.UpdateValues()

        ' Write to DK_FIDER class
        MainDkFiderState440.L1_State = MainDkMeasurement440.VL_1
        MainDkFiderState440.L2_State = MainDkMeasurement440.VL_2
        MainDkFiderState440.L3_State = MainDkMeasurement440.VL_3
        MainDkFiderState440.I1_State = MainDkMeasurement440.IL_1
        MainDkFiderState440.I2_State = MainDkMeasurement440.IL_2
        MainDkFiderState440.I3_State = MainDkMeasurement440.IL_3

        ' Per-phase frequencies at 166 to 171 and the supply and battery readings at 160 to 165
        ' lie between the current block and the tan block. They go to M_DkMeasurement440, which is
        ' a separate object from MainDkMeasurement440.
        M_DkMeasurement440.FreqL1Val = Convert_MBUint32FloatBigEndian(measurementsArray(166), measurementsArray(167))
        M_DkMeasurement440.FreqL2Val = Convert_MBUint32FloatBigEndian(measurementsArray(168), measurementsArray(169))
        M_DkMeasurement440.FreqL3Val = Convert_MBUint32FloatBigEndian(measurementsArray(170), measurementsArray(171))
        M_DkMeasurement440.TanL1Val = Convert_MBUint32FloatBigEndian(measurementsArray(172), measurementsArray(173))
        M_DkMeasurement440.TanL2Val = Convert_MBUint32FloatBigEndian(measurementsArray(174), measurementsArray(175))
        M_DkMeasurement440.TanL3Val = Convert_MBUint32FloatBigEndian(measurementsArray(176), measurementsArray(177))
        M_DkMeasurement440.SupplyVal = Convert_MBUint32FloatBigEndian(measurementsArray(160), measurementsArray(161))
        M_DkMeasurement440.BattVVal = Convert_MBUint32FloatBigEndian(measurementsArray(162), measurementsArray(163))
        M_DkMeasurement440.BattIVal = Convert_MBUint32FloatBigEndian(measurementsArray(164), measurementsArray(165))
        ' Each neutral value directly follows its phase block: VN at 6 to 7 after the three
        ' voltages, and IN at 86 to 87 after the three currents.
        M_DkMeasurement440.VNVal = Convert_MBUint32FloatBigEndian(measurementsArray(6), measurementsArray(7))
        M_DkMeasurement440.INVal = Convert_MBUint32FloatBigEndian(measurementsArray(86), measurementsArray(87))

    End Sub

#End Region

End Class
End Namespace
