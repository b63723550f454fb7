' Formats raw integer readings into display strings with a unit suffix, and turns an input-alarm
' bitmask into a list of alarm texts, one per line. Both value converters follow the same
' pipeline. First a Select Case on the reading type chooses a unit, a rounding code and a divisor
' code. Then the rounding code clears low bits of the integer, the divisor code divides it by a
' power of ten, and the unit is appended. Some types also look at the form's VoltTrfRatio,
' CurrTrfRatio, ActRatio and UseFahrenheit fields, so the same raw value can format differently
' depending on those fields at call time. Convert_CalcTypeWithType takes the type directly, while
' Convert_CalcType looks it up by index in Module_DKM_411.Calc_DisplayTypes.
Imports System.IO.Ports
Imports System.Math



Namespace D9001D
Partial Public Class frmGlobalMain_D650
    Inherits System.Windows.Forms.Form



#Region ""
    ''' <summary>
    ''' Builds a multi-line text of alarm names from a 16-bit alarm word by mapping its bits to
    ''' indices and looking each index up in str411_InputAlarms.
    ''' </summary>
    Private Function Resolve_EventInputAlarm(ByVal InputAlarmBits As UShort) As String
        Dim StrTmp As String = ""
        Dim IndxTmp() As Integer
        ' Convert_BitmapIndexIntArray supplies the indices; the loop only walks the returned
        ' array, so its length and order decide how many lines appear and in which order.
        IndxTmp = Convert_BitmapIndexIntArray(InputAlarmBits)
        For i As Integer = 0 To IndxTmp.Length - 1
            ' Entries equal to 255 are skipped and add no line; every other entry is used directly
            ' as an index into str411_InputAlarms, so it must lie within that array's bounds.
            If IndxTmp(i) <> 255 Then
                ' Each alarm text is followed by vbCrLf, so a non-empty result always ends with a
                ' line break, and two alarms give two lines.
                StrTmp = StrTmp + str411_InputAlarms(IndxTmp(i)) + vbCrLf
            End If
        Next
        ' Returns an empty string when no entry passes the 255 check, for example when the array
        ' is empty.
        Return StrTmp
    End Function


#End Region

#Region "D411 Message / Messen / Tabelle / Anzeigewerte"


    ''' <summary>
    ''' Formats Value for the given type, choosing the scale from the current ratio fields. Example:
    ''' a voltage with VoltTrfRatio 50 and Value 2305 gives "230.5V", while with VoltTrfRatio 500
    ''' the same value gives "2304V".
    ''' </summary>
    Private Function Convert_CalcTypeWithType(ByVal Value As Integer, ByVal tmpType As Module_DKM_411.MB411_CalcTypes) As String

        Dim TmpDevider, TmpRound As Integer
        Dim Tmpretvalue As String
        Dim TmpValue As Double
        Dim tmpInt As Integer
        Dim tmpunit As String = ""

        ' Every branch sets tmpunit, TmpDevider and TmpRound. The two steps after this Select Case
        ' rely only on those two codes, so adding a type means choosing a pair from the codes
        ' those steps handle (rounding 1 to 4, divisor 0 to 5).
        Select Case tmpType
            Case Module_DKM_411.MB411_CalcTypes.VOLTt
                tmpunit = "V"
                ' A ratio up to 100 shows volts in tenths, e.g. 2305 -> "230.5V". Up to 1000 the
                ' value is shown unscaled with bit 0 cleared. Anything larger is shown in kV, with
                ' two low bits cleared up to ratio 10000 and three above it.
                If VoltTrfRatio < 101 Then
                    TmpDevider = 1
                    TmpRound = 0
                ElseIf VoltTrfRatio < 1001 Then
                    TmpDevider = 0
                    TmpRound = 1
                Else
                    tmpunit = "kV"
                    If VoltTrfRatio < 10001 Then
                        TmpDevider = 4
                        TmpRound = 2
                    Else
                        TmpDevider = 4
                        TmpRound = 3
                    End If
                End If
            ' Current follows the same thresholds on CurrTrfRatio. Example with ratio 500: 1235
            ' has bit 0 cleared to 1234 and gives "1234A".
            Case Module_DKM_411.MB411_CalcTypes.CURRNTt
                tmpunit = "A"
                If CurrTrfRatio < 101 Then
                    TmpDevider = 1
                    TmpRound = 0
                ElseIf CurrTrfRatio < 1001 Then
                    TmpDevider = 0
                    TmpRound = 1
                Else
                    tmpunit = "kA"
                    TmpDevider = 4
                    TmpRound = 2
                End If
            ' Inside this case tmpType is kVAt, so only the kVA test matches and the unit ends up
            ' as kVA or MVA; the kW and kVAr tests have no effect here.
            Case Module_DKM_411.MB411_CalcTypes.kVAt
                If tmpType = Module_DKM_411.MB411_CalcTypes.kWt Then
                    tmpunit = "kW"
                ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVArt Then
                    tmpunit = "kVAr"
                ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVAt Then
                    tmpunit = "kVA"
                End If
                ' A small ActRatio shows hundredths with bit 0 cleared. Example: 12345 becomes
                ' 12344 and gives "123.44kVA".
                If ActRatio < 101 Then
                    TmpDevider = 2
                    TmpRound = 1
                ElseIf ActRatio < 1001 Then
                    TmpDevider = 0
                    TmpRound = 2
                ElseIf ActRatio < 10001 Then
                    If tmpType = Module_DKM_411.MB411_CalcTypes.kWt Then
                        tmpunit = "MW"
                    ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVArt Then
                        tmpunit = "MVAr"
                    ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVAt Then
                        tmpunit = "MVA"
                    End If
                    TmpDevider = 5
                    TmpRound = 3
                ElseIf ActRatio < 50001 Then
                    If tmpType = Module_DKM_411.MB411_CalcTypes.kWt Then
                        tmpunit = "MW"
                    ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVArt Then
                        tmpunit = "MVAr"
                    ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVAt Then
                        tmpunit = "MVA"
                    End If
                    TmpDevider = 5
                    TmpRound = 4
                Else
                    If tmpType = Module_DKM_411.MB411_CalcTypes.kWt Then
                        tmpunit = "MW"
                    ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVArt Then
                        tmpunit = "MVAr"
                    ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVAt Then
                        tmpunit = "MVA"
                    End If
                    TmpDevider = 0
                    TmpRound = 5
                End If
            ' Uses the same ActRatio bands and codes as the kVA case; only the kVAr test matches
            ' here, so the unit is kVAr or MVAr.
            Case Module_DKM_411.MB411_CalcTypes.kVArt
                If tmpType = Module_DKM_411.MB411_CalcTypes.kWt Then
                    tmpunit = "kW"
                ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVArt Then
                    tmpunit = "kVAr"
                ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVAt Then
                    tmpunit = "kVA"
                End If
                If ActRatio < 101 Then
                    TmpDevider = 2
                    TmpRound = 1
                ElseIf ActRatio < 1001 Then
                    TmpDevider = 0
                    TmpRound = 2
                ElseIf ActRatio < 10001 Then
                    If tmpType = Module_DKM_411.MB411_CalcTypes.kWt Then
                        tmpunit = "MW"
                    ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVArt Then
                        tmpunit = "MVAr"
                    ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVAt Then
                        tmpunit = "MVA"
                    End If
                    TmpDevider = 5
                    TmpRound = 3
                ElseIf ActRatio < 50001 Then
                    If tmpType = Module_DKM_411.MB411_CalcTypes.kWt Then
                        tmpunit = "MW"
                    ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVArt Then
                        tmpunit = "MVAr"
                    ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVAt Then
                        tmpunit = "MVA"
                    End If
                    TmpDevider = 5
                    TmpRound = 4
                Else
                    If tmpType = Module_DKM_411.MB411_CalcTypes.kWt Then
                        tmpunit = "MW"
                    ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVArt Then
                        tmpunit = "MVAr"
                    ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVAt Then
                        tmpunit = "MVA"
                    End If
                    TmpDevider = 0
                    TmpRound = 5
                End If
            ' Uses the same ActRatio bands as the kVA case; only the kW test matches here, so the
            ' unit is kW or MW.
            Case Module_DKM_411.MB411_CalcTypes.kWt
                If tmpType = Module_DKM_411.MB411_CalcTypes.kWt Then
                    tmpunit = "kW"
                ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVArt Then
                    tmpunit = "kVAr"
                ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVAt Then
                    tmpunit = "kVA"
                End If
                If ActRatio < 101 Then
                    TmpDevider = 2
                    TmpRound = 1
                ElseIf ActRatio < 1001 Then
                    TmpDevider = 0
                    TmpRound = 2
                ElseIf ActRatio < 10001 Then
                    If tmpType = Module_DKM_411.MB411_CalcTypes.kWt Then
                        tmpunit = "MW"
                    ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVArt Then
                        tmpunit = "MVAr"
                    ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVAt Then
                        tmpunit = "MVA"
                    End If
                    TmpDevider = 5
                    TmpRound = 3
                ElseIf ActRatio < 50001 Then
                    If tmpType = Module_DKM_411.MB411_CalcTypes.kWt Then
                        tmpunit = "MW"
                    ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVArt Then
                        tmpunit = "MVAr"
                    ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVAt Then
                        tmpunit = "MVA"
                    End If
                    TmpDevider = 5
                    TmpRound = 4
                Else
                    If tmpType = Module_DKM_411.MB411_CalcTypes.kWt Then
                        tmpunit = "MW"
                    ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVArt Then
                        tmpunit = "MVAr"
                    ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVAt Then
                        tmpunit = "MVA"
                    End If
                    TmpDevider = 0
                    TmpRound = 5
                End If
            ' Shown in thousandths with a space as unit. Example: 987 gives "0.987 " with a
            ' trailing space.
            Case Module_DKM_411.MB411_CalcTypes.COSt
                tmpunit = " "
                TmpDevider = 3
                TmpRound = 0
            ' Shown in hundredths. Example: 5000 divides to 50.0, and Double.ToString drops the
            ' zero fraction, giving "50Hz".
            Case Module_DKM_411.MB411_CalcTypes.FREQt
                tmpunit = "Hz"
                TmpDevider = 2
                TmpRound = 0
            ' Shown in tenths. Example: 1234 gives "123.4Hr".
            Case Module_DKM_411.MB411_CalcTypes.HOURt
                tmpunit = "Hr"
                TmpDevider = 1
                TmpRound = 0
            ' Shown in tenths. UseFahrenheit only swaps the suffix; the number itself is not
            ' converted between scales.
            Case Module_DKM_411.MB411_CalcTypes.TEMPt
                tmpunit = "°C"
                If UseFahrenheit <> 0 Then
                    tmpunit = "°F"
                End If
                TmpDevider = 1
                TmpRound = 0
            ' ONEDOTt shows tenths; the next case, ONEDWt, shows the value unscaled with bit 0
            ' cleared, so 7 gives "6 ".
            Case Module_DKM_411.MB411_CalcTypes.ONEDOTt
                tmpunit = " "
                TmpDevider = 1
                TmpRound = 0
            Case Module_DKM_411.MB411_CalcTypes.ONEDWt
                tmpunit = " "
                TmpDevider = 0
                TmpRound = 1
            ' Energy counters are shown unscaled with bit 0 cleared. Example: 12345 gives
            ' "12344kWh", and the same holds for kVArh.
            Case Module_DKM_411.MB411_CalcTypes.kWht
                tmpunit = "kWh"
                TmpDevider = 0
                TmpRound = 1
            Case Module_DKM_411.MB411_CalcTypes.kVArht
                tmpunit = "kVArh"
                TmpDevider = 0
                TmpRound = 1
            ' Chr(37) is the percent sign. In this function the rate is shown unscaled, so 125
            ' gives "125%".
            Case Module_DKM_411.MB411_CalcTypes.RATEt
                tmpunit = Chr(37)
                TmpDevider = 0
                TmpRound = 0
            ' Types not listed above are shown as the raw integer followed by a space.
            Case Else
                tmpunit = " "
                TmpDevider = 0
                TmpRound = 0
        End Select

        ' Clears the low 1 to 4 bits with And Not masks. Codes 0 and 5 fall through to Case Else
        ' and leave the value unchanged. Because of two's complement, negative values move toward
        ' minus infinity: -5 becomes -6 under code 1.
        Select Case TmpRound
            Case 1
                tmpInt = Value And Not 1
            Case 2
                tmpInt = Value And Not 3
            Case 3
                tmpInt = Value And Not 7
            Case 4
                tmpInt = Value And Not 15
            Case Else
                tmpInt = Value
        End Select

        ' Every branch above sets TmpDevider to a value from 0 to 5, so TmpValue is always
        ' assigned here. The "/" operator yields a Double, which is what makes fractional display
        ' possible.
        Select Case TmpDevider
            Case 0
                TmpValue = tmpInt
            Case 1
                TmpValue = tmpInt / 10
            Case 2
                TmpValue = tmpInt / 100
            Case 3
                TmpValue = tmpInt / 1000
            Case 4
                TmpValue = tmpInt / 10000
            Case 5
                TmpValue = tmpInt / 100000
        End Select

        ' Double.ToString uses the current culture, so the decimal separator can be a comma. The
        ' unit is appended with no space between it and the number.
        Tmpretvalue = TmpValue.ToString + tmpunit


        Return Tmpretvalue

    End Function

    ''' <summary>
    ''' Formats Value like Convert_CalcTypeWithType, but gets the type from position indx of
    ''' Module_DKM_411.Calc_DisplayTypes. Voltage has fixed variants here instead of depending on
    ''' VoltTrfRatio, and temperature, rate and pressure use their own scaling.
    ''' </summary>
    Private Function Convert_CalcType(ByVal Value As Integer, ByVal indx As Integer) As String

        Dim TmpDevider, TmpRound As Integer
        Dim Tmpretvalue As String
        Dim TmpValue As Double
        Dim tmpInt As Integer
        Dim tmpunit As String = ""
        Dim tmpType As Integer

        ' The type comes from the display table at indx, so indx must be a valid position in that
        ' table; the rest of the method only reads the resulting type.
        tmpType = Module_DKM_411.Calc_DisplayTypes(indx)

        Select Case tmpType
            ' The three voltage types use fixed scales with no bit clearing. For 12345, VOLTt
            ' gives "1234.5V", VOLTt1 gives "12345V" and VOLTt2 gives "1.2345V".
            Case Module_DKM_411.MB411_CalcTypes.VOLTt
                tmpunit = "V"
                TmpDevider = 1
                TmpRound = 0
            Case Module_DKM_411.MB411_CalcTypes.VOLTt1
                tmpunit = "V"
                TmpDevider = 0
                TmpRound = 0
            Case Module_DKM_411.MB411_CalcTypes.VOLTt2
                tmpunit = "V"
                TmpDevider = 4
                TmpRound = 0
            ' Current uses the same CurrTrfRatio bands and codes as in Convert_CalcTypeWithType.
            Case Module_DKM_411.MB411_CalcTypes.CURRNTt
                tmpunit = "A"
                If CurrTrfRatio < 101 Then
                    TmpDevider = 1
                    TmpRound = 0
                ElseIf CurrTrfRatio < 1001 Then
                    TmpDevider = 0
                    TmpRound = 1
                Else
                    tmpunit = "kA"
                    TmpDevider = 4
                    TmpRound = 2
                End If
            ' The three power types repeat the ActRatio bands of Convert_CalcTypeWithType. Within
            ' each case only the test matching that case's own type sets the unit.
            Case Module_DKM_411.MB411_CalcTypes.kVAt
                If tmpType = Module_DKM_411.MB411_CalcTypes.kWt Then
                    tmpunit = "kW"
                ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVArt Then
                    tmpunit = "kVAr"
                ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVAt Then
                    tmpunit = "kVA"
                End If
                If ActRatio < 101 Then
                    TmpDevider = 2
                    TmpRound = 1
                ElseIf ActRatio < 1001 Then
                    TmpDevider = 0
                    TmpRound = 2
                ElseIf ActRatio < 10001 Then
                    If tmpType = Module_DKM_411.MB411_CalcTypes.kWt Then
                        tmpunit = "MW"
                    ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVArt Then
                        tmpunit = "MVAr"
                    ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVAt Then
                        tmpunit = "MVA"
                    End If
                    TmpDevider = 5
                    TmpRound = 3
                ElseIf ActRatio < 50001 Then
                    If tmpType = Module_DKM_411.MB411_CalcTypes.kWt Then
                        tmpunit = "MW"
                    ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVArt Then
                        tmpunit = "MVAr"
                    ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVAt Then
                        tmpunit = "MVA"
                    End If
                    TmpDevider = 5
                    TmpRound = 4
                Else
                    If tmpType = Module_DKM_411.MB411_CalcTypes.kWt Then
                        tmpunit = "MW"
                    ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVArt Then
                        tmpunit = "MVAr"
                    ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVAt Then
                        tmpunit = "MVA"
                    End If
                    TmpDevider = 0
                    TmpRound = 5
                End If
            Case Module_DKM_411.MB411_CalcTypes.kVArt
                If tmpType = Module_DKM_411.MB411_CalcTypes.kWt Then
                    tmpunit = "kW"
                ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVArt Then
                    tmpunit = "kVAr"
                ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVAt Then
                    tmpunit = "kVA"
                End If
                If ActRatio < 101 Then
                    TmpDevider = 2
                    TmpRound = 1
                ElseIf ActRatio < 1001 Then
                    TmpDevider = 0
                    TmpRound = 2
                ElseIf ActRatio < 10001 Then
                    If tmpType = Module_DKM_411.MB411_CalcTypes.kWt Then
                        tmpunit = "MW"
                    ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVArt Then
                        tmpunit = "MVAr"
                    ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVAt Then
                        tmpunit = "MVA"
                    End If
                    TmpDevider = 5
                    TmpRound = 3
                ElseIf ActRatio < 50001 Then
                    If tmpType = Module_DKM_411.MB411_CalcTypes.kWt Then
                        tmpunit = "MW"
                    ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVArt Then
                        tmpunit = "MVAr"
                    ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVAt Then
                        tmpunit = "MVA"
                    End If
                    TmpDevider = 5
                    TmpRound = 4
                Else
                    If tmpType = Module_DKM_411.MB411_CalcTypes.kWt Then
                        tmpunit = "MW"
                    ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVArt Then
                        tmpunit = "MVAr"
                    ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVAt Then
                        tmpunit = "MVA"
                    End If
                    TmpDevider = 0
                    TmpRound = 5
                End If
            Case Module_DKM_411.MB411_CalcTypes.kWt
                If tmpType = Module_DKM_411.MB411_CalcTypes.kWt Then
                    tmpunit = "kW"
                ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVArt Then
                    tmpunit = "kVAr"
                ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVAt Then
                    tmpunit = "kVA"
                End If
                If ActRatio < 101 Then
                    TmpDevider = 2
                    TmpRound = 1
                ElseIf ActRatio < 1001 Then
                    TmpDevider = 0
                    TmpRound = 2
                ElseIf ActRatio < 10001 Then
                    If tmpType = Module_DKM_411.MB411_CalcTypes.kWt Then
                        tmpunit = "MW"
                    ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVArt Then
                        tmpunit = "MVAr"
                    ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVAt Then
                        tmpunit = "MVA"
                    End If
                    TmpDevider = 5
                    TmpRound = 3
                ElseIf ActRatio < 50001 Then
                    If tmpType = Module_DKM_411.MB411_CalcTypes.kWt Then
                        tmpunit = "MW"
                    ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVArt Then
                        tmpunit = "MVAr"
                    ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVAt Then
                        tmpunit = "MVA"
                    End If
                    TmpDevider = 5
                    TmpRound = 4
                Else
                    If tmpType = Module_DKM_411.MB411_CalcTypes.kWt Then
                        tmpunit = "MW"
                    ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVArt Then
                        tmpunit = "MVAr"
                    ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVAt Then
                        tmpunit = "MVA"
                    End If
                    TmpDevider = 0
                    TmpRound = 5
                End If
            Case Module_DKM_411.MB411_CalcTypes.COSt
                tmpunit = " "
                TmpDevider = 3
                TmpRound = 0
            Case Module_DKM_411.MB411_CalcTypes.FREQt
                tmpunit = "Hz"
                TmpDevider = 2
                TmpRound = 0
            Case Module_DKM_411.MB411_CalcTypes.HOURt
                tmpunit = "Hr"
                TmpDevider = 1
                TmpRound = 0
            ' Here temperature is shown unscaled, unlike the tenths used in
            ' Convert_CalcTypeWithType. Example: 235 gives "235°C" here but "23.5°C" there.
            Case Module_DKM_411.MB411_CalcTypes.TEMPt
                tmpunit = "°C"
                If UseFahrenheit <> 0 Then
                    tmpunit = "°F"
                End If
                TmpDevider = 0
                TmpRound = 0
            Case Module_DKM_411.MB411_CalcTypes.ONEDOTt
                tmpunit = " "
                TmpDevider = 1
                TmpRound = 0
            Case Module_DKM_411.MB411_CalcTypes.ONEDWt
                tmpunit = " "
                TmpDevider = 0
                TmpRound = 1
            Case Module_DKM_411.MB411_CalcTypes.kWht
                tmpunit = "kWh"
                TmpDevider = 0
                TmpRound = 1
            Case Module_DKM_411.MB411_CalcTypes.kVArht
                tmpunit = "kVArh"
                TmpDevider = 0
                TmpRound = 1
            ' Here the rate is shown in tenths, unlike the unscaled rate in
            ' Convert_CalcTypeWithType. Example: 125 gives "12.5%".
            Case Module_DKM_411.MB411_CalcTypes.RATEt
                tmpunit = Chr(37)
                TmpDevider = 1
                TmpRound = 0
            ' Pressure is shown in tenths. Example: 25 gives "2.5Bar".
            Case Module_DKM_411.MB411_CalcTypes.Press
                tmpunit = "Bar"
                TmpDevider = 1
                TmpRound = 0
            Case Else
                tmpunit = " "
                TmpDevider = 0
                TmpRound = 0
        End Select

        ' Same bit clearing as in Convert_CalcTypeWithType; codes 0 and 5 leave the value
        ' untouched.
        Select Case TmpRound
            Case 1
                tmpInt = Value And Not 1
            Case 2
                tmpInt = Value And Not 3
            Case 3
                tmpInt = Value And Not 7
            Case 4
                tmpInt = Value And Not 15
            Case Else
                tmpInt = Value
        End Select

        Select Case TmpDevider
            Case 0
                TmpValue = tmpInt
            Case 1
                TmpValue = tmpInt / 10
            Case 2
                TmpValue = tmpInt / 100
            Case 3
                TmpValue = tmpInt / 1000
            Case 4
                TmpValue = tmpInt / 10000
            Case 5
                TmpValue = tmpInt / 100000
        End Select

        ' No space separates the number and the unit, and the number uses the current culture's
        ' format.
        Tmpretvalue = TmpValue.ToString + tmpunit

        Return Tmpretvalue

    End Function

#End Region

End Class
End Namespace
