' Turns raw integer register values into display numbers, scaled and given a unit according to a
' calculation type and to the voltage, current and power transformer ratios, and also builds
' column formats for the event record grid. getTrfRatio reads those ratios over Modbus into
' VoltTrfRatio, CurrTrfRatio and ActRatio, which both converters read as shared state, so it needs
' to run before conversions that should reflect the device's current ratios. Each converter picks
' a unit, a decimal count and a precision count, divides the raw value by ten to the decimal
' count, then passes the text to funcDontWrite to drop that many trailing characters.
' EvntWrFormatter stands apart and only maps a grid column name to a padded format string and an
' underline.
Namespace D9001D
Partial Public Class frmGlobalMain_OG0201
    Inherits System.Windows.Forms.Form

#Region "Variable Declaration"

    '========================================================================================
    ' Modbus Holding Transformation Ratio Variable
    '========================================================================================

#End Region

#Region "Subs"

    ''' <summary>
    ''' Sets StrFrmt to a composite format whose field is as wide as the named column, and SubLine
    ''' to that many '=' characters. A column name not listed leaves the width at 0, giving "{0,0}"
    ''' and an empty SubLine; any exception is swallowed, leaving the ByRef arguments as the caller
    ''' passed them.
    ''' </summary>
    Public Sub EvntWrFormatter(ByVal DtGrdName As String, ByRef StrFrmt As String, ByRef SubLine As String)
        '================================================================================
        'Define the Grid Precision
        '================================================================================
        Try

            Dim iFrStrWidth As Integer = 0
            Dim TextLine As String = ""
            Dim sb As New Text.StringBuilder

            Select Case DtGrdName
                Case "DtGrd_Col_EventNo"  'Event No Column
                    iFrStrWidth = 10
                Case "DtGrd_Col_Event"   'Event Column
                    iFrStrWidth = 55
                Case "DtGrd_Col_Date"    'Date Column
                    iFrStrWidth = 25
                Case "DtGrd_Col_Mode"    'Mode Column
                    iFrStrWidth = 25
                Case "DtGrd_Col_State"   'State Column
                    iFrStrWidth = 30

                Case "DtGrd_Col_GVolt"   'Voltage Column
                    iFrStrWidth = 50

                Case "DtGrd_Col_GCur"    'Current Column
                    iFrStrWidth = 50

                Case "DtGrd_Col_GFrq"    'Frequence Column
                    iFrStrWidth = 25
                Case "DtGrd_Col_GWatt"   'Active Power Column
                    iFrStrWidth = 30
                Case "DtGrd_Col_GPf"     'Power Factor Column
                    iFrStrWidth = 25
                Case "DtGrd_Col_OilPrs"  'Oil Pressure Column
                    iFrStrWidth = 30
                Case "DtGrd_Col_EngTemp" 'Engine Temperature Column
                    iFrStrWidth = 30
                Case "DtGrd_Col_FlLvl"  'Fuel Level Column
                    iFrStrWidth = 25
                Case "DtGrd_Col_OilTemp"  'Oil Temperature Column
                    iFrStrWidth = 30
                Case "DtGrd_Col_CnpyTemp"  'Canopy Temperature Column
                    iFrStrWidth = 30
                Case "DtGrd_Col_AmbTemp"  'Ambiant Temperature Column
                    iFrStrWidth = 30
                Case "DtGrd_Col_EngSpd"  'Engine Speed Column
                    iFrStrWidth = 25
                Case "DtGrd_Col_BatVolt" 'Battery Voltage Column
                    iFrStrWidth = 25
                Case "DtGrd_Col_AirDifPrs"  'Air Differential Pressure Column
                    iFrStrWidth = 50
                Case "DtGrd_Col_AmbAirTemp" 'Ambient Air Temp Column
                    iFrStrWidth = 30
                Case "DtGrd_Col_ExGasTemp" 'Exhaust Gas Temp Column
                    iFrStrWidth = 30
                Case "DtGrd_Col_EngRunHours" ' Engine Running Hour
                    iFrStrWidth = 30
                Case "DtGrd_Col_SPN" ' SPN
                    iFrStrWidth = 30
                Case "DtGrd_Col_FMI" ' FMI
                    iFrStrWidth = 30

                Case "DtGrd_Col_MVolt"   'Voltage Column
                    iFrStrWidth = 50

                Case "DtGrd_Col_MFrq"   'Frequency Column
                    iFrStrWidth = 25
                Case "DtGrd_Col_ChrgVlt"  'Charge Voltage Column
                    iFrStrWidth = 25

            End Select

            ' A positive alignment pads on the left, so with width 25 a value written through
            ' "{0,25}" is right-aligned in 25 characters.
            StrFrmt = "{0," & iFrStrWidth.ToString & "}" ' to define the string format
            ' Insert with a count repeats "=" that many times, so width 10 yields "==========" and
            ' the underline matches the field width.
            SubLine = sb.Insert(0, "=", iFrStrWidth).ToString() ' to insert the dash line in the evr grid

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Scales a raw integer for the given calculation type and returns the number as text. Unlike
    ''' Convert_CalcType, the returned text carries no unit. Voltage, current and power types read
    ''' VoltTrfRatio, CurrTrfRatio and ActRatio, so those ratios need to be set before calling.
    ''' </summary>
    Private Function Convert_CalcTypeWithType(ByVal Value As Integer, ByVal tmpType As MB411_CalcTypes) As String
        Dim tmpStr As String = ""
        Dim prec As Integer
        Dim decimals As Integer
        Dim Totot As Double
        Dim tmpValue As Double
        Dim retValue As String = Nothing
        Dim retString As String = ""

        ' decimals is the power of ten the raw value is divided by; prec is how many trailing
        ' characters funcDontWrite then cuts from the formatted text.
        Select Case tmpType
            Case MB411_CalcTypes.VOLTt
                tmpStr = "V" : prec = 0 : decimals = 0
                ' Example: VoltTrfRatio 400 lands in the second band, giving decimals 0 and prec
                ' 1, so raw 4157 becomes "4157", loses one character and gives 415.
                If VoltTrfRatio < 101 Then
                    decimals = 1 : prec = 0
                ElseIf VoltTrfRatio < 1001 Then
                    decimals = 0 : prec = 1
                Else
                    tmpStr = "kV" : prec = 0 : decimals = 0
                    If VoltTrfRatio < 10001 Then
                        ' In the kilovolt bands raw 123456 with decimals 4 is 12.3456; prec 2 cuts
                        ' it to 12.34, and prec 3 would give 12.3.
                        decimals = 4 : prec = 2
                    Else
                        decimals = 4 : prec = 3
                    End If
                End If
            Case MB411_CalcTypes.CURRNTt
                tmpStr = "A" : prec = 0 : decimals = 0
                If CurrTrfRatio < 101 Then
                    decimals = 1 : prec = 0
                ElseIf CurrTrfRatio < 1001 Then
                    decimals = 0 : prec = 1
                Else
                    tmpStr = "kA" : prec = 0 : decimals = 0
                    ' Current has one kiloampere band from 1001 up, where voltage splits at 10001.
                    decimals = 4 : prec = 2
                End If
            Case MB411_CalcTypes.kWt, MB411_CalcTypes.kVAt, MB411_CalcTypes.kVArt
                If tmpType = MB411_CalcTypes.kWt Then
                    tmpStr = "kW"
                ElseIf tmpType = MB411_CalcTypes.kVArt Then
                    tmpStr = "kVAr"
                ElseIf tmpType = MB411_CalcTypes.kVAt Then
                    tmpStr = "kVA"
                End If
                prec = 0 : decimals = 0
                If ActRatio < 101 Then
                    decimals = 2 : prec = 1
                ElseIf ActRatio < 1001 Then
                    decimals = 0 : prec = 2
                ElseIf ActRatio < 10001 Then
                    If tmpType = MB411_CalcTypes.kWt Then
                        tmpStr = "MW"
                    ElseIf tmpType = MB411_CalcTypes.kVArt Then
                        tmpStr = "MVAr"
                    ElseIf tmpType = MB411_CalcTypes.kVAt Then
                        tmpStr = "MVA"
                    End If

                    ' Example: ActRatio 5000 gives raw 123456 as "1.23456", and cutting three
                    ' characters gives 1.23.
                    decimals = 5 : prec = 3
                ElseIf ActRatio < 100001 Then
                    If tmpType = MB411_CalcTypes.kWt Then
                        tmpStr = "MW"
                    ElseIf tmpType = MB411_CalcTypes.kVArt Then
                        tmpStr = "MVAr"
                    ElseIf tmpType = MB411_CalcTypes.kVAt Then
                        tmpStr = "MVA"
                    End If

                    decimals = 5 : prec = 4
                Else
                    If tmpType = MB411_CalcTypes.kWt Then
                        tmpStr = "MW"
                    ElseIf tmpType = MB411_CalcTypes.kVArt Then
                        tmpStr = "MVAr"
                    ElseIf tmpType = MB411_CalcTypes.kVAt Then
                        tmpStr = "MVA"
                    End If

                    ' decimals stays 0 from above, so prec 5 removes five digits from the
                    ' whole-number text: raw 1234567 gives 12, and any raw value from -99999 to
                    ' 99999 gives 0.
                    prec = 5
                End If
            Case MB411_CalcTypes.Freq
                tmpStr = " " : prec = 0 : decimals = 3
            Case MB411_CalcTypes.Energy_Consumed_8Digit
                tmpStr = " " : prec = 0 : decimals = 6
            Case MB411_CalcTypes.FREQt
                tmpStr = "Hz" : prec = 0 : decimals = 2
            Case MB411_CalcTypes.HOURt
                tmpStr = "Hr" : prec = 0 : decimals = 1
            Case MB411_CalcTypes.TEMPt
                tmpStr = "°C"
                If UseFahrenheit <> 0 Then tmpStr = "°F"
                prec = 0 : decimals = 1
            Case MB411_CalcTypes.ONEDOTt
                tmpStr = " " : prec = 0 : decimals = 1
            Case MB411_CalcTypes.ONEDWt
                tmpStr = " " : prec = 1 : decimals = 0
            Case MB411_CalcTypes.kWht
                tmpStr = "kWh" : prec = 0 : decimals = 1
            Case MB411_CalcTypes.kVArht
                tmpStr = "kVArh" : prec = 0 : decimals = 1
            Case MB411_CalcTypes.RATEt
                tmpStr = "%" : prec = 0 : decimals = 1
            Case Else
                tmpStr = " " : prec = 0 : decimals = 0
        End Select
        Select Case decimals
            Case 0
                Totot = Value : retString = Totot.ToString()
            Case 1
                ' The "#" patterns print no leading zero, so raw 5 with decimals 1 becomes ".5";
                ' this text only matters when prec is above 0, because otherwise the result is
                ' rebuilt from Totot.
                Totot = CDbl(Value / 10) : retString = Totot.ToString("#.0")
            Case 2
                Totot = CDbl(Value / 100) : retString = Totot.ToString("#.00")
            Case 3
                Totot = CDbl(Value / 1000) : retString = Totot.ToString("#.000")
            Case 4
                Totot = CDbl(Value / 10000) : retString = Totot.ToString("#.0000")
            Case 5
                Totot = CDbl(Value / 100000) : retString = Totot.ToString("#.00000")
            Case 6
                ' Divides by 1000, truncates rather than rounds to two places and returns at once,
                ' skipping the prec step: raw 98765 gives 98.765, then 9876 hundredths, then
                ' "98.76".
                Totot = CDbl(Value / 1000) : Totot = CDbl(Math.Truncate(Totot * 100) / 100) : retString = String.Format("{0:0.00}", Totot)
                retValue = retString : Return retValue
        End Select

        Select Case prec
            Case 1
                tmpValue = funcDontWrite(retString, 1)
            Case 2
                tmpValue = funcDontWrite(retString, 2)
            Case 3
                tmpValue = funcDontWrite(retString, 3)
            Case 4
                tmpValue = funcDontWrite(retString, 4)
            Case 5
                tmpValue = funcDontWrite(retString, 5)
            Case Else
                ' With nothing to cut, the result comes from Totot, and Double.ToString drops
                ' trailing zeros: raw 2300 with decimals 1 gives "230", not "230.0".
                tmpValue = Totot
        End Select

        retValue = tmpValue.ToString()

        Convert_CalcTypeWithType = retValue

    End Function
    ''' <summary>
    ''' Removes the last caseValue characters and parses the rest as a Double, so digits are
    ''' truncated rather than rounded: "12.3456" with 2 gives 12.34. Text no longer than caseValue,
    ''' or a remainder of only "-", gives 0. Parsing uses the current culture, as does the ToString
    ''' that builds the text in both callers.
    ''' </summary>
    Private Function funcDontWrite(ByRef tmpValueString As String, ByVal caseValue As Integer) As Double
        Dim tmplength As Integer
        Dim tmpValue As Double
        Dim tmpstring As String

        tmplength = tmpValueString.Length

        If tmplength >= caseValue Then

            tmpstring = tmpValueString.Substring(0, tmplength - caseValue)

            If (tmpstring = "") Then
                tmpValue = 0
            ElseIf (tmpstring = "-") Then
                tmpValue = 0
            Else
                tmpValue = Convert.ToDouble(tmpstring)
            End If
            Return tmpValue
        Else                      'String shorter than caseValue characters
            Return 0
        End If

    End Function
    ''' <summary>
    ''' Same scaling as Convert_CalcTypeWithType, but the type comes from Calc_DisplayTypes(indx)
    ''' and the unit is appended to the number. Settings differ: the power bands split at
    ''' 251/2501/25001/250001 instead of 101/1001/10001/100001, Freq cuts one character, kWht and
    ''' kVArht cut one character instead of dividing by ten, and there is no decimals 6 case.
    ''' </summary>
    Private Function Convert_CalcType(ByVal Value As Integer, ByVal indx As Integer) As String
        Dim Test As Integer
        Dim tmpstr As String = ""
        Dim prec As Integer
        Dim decimals As Integer
        Dim Totot As Double
        Dim retValue As String = Nothing
        Dim retString As String = ""

        Select Case Calc_DisplayTypes(indx)
            Case MB411_CalcTypes.VOLTt
                tmpstr = "V"
                prec = 0
                decimals = 0

                If VoltTrfRatio < 101 Then
                    decimals = 1
                    prec = 0
                ElseIf VoltTrfRatio < 1001 Then
                    decimals = 0
                    prec = 1
                Else
                    tmpstr = "kV"
                    prec = 0
                    decimals = 0

                    If VoltTrfRatio < 10001 Then
                        decimals = 4
                        prec = 2
                    Else
                        decimals = 4
                        prec = 3
                    End If
                End If

            Case MB411_CalcTypes.CURRNTt
                tmpstr = "A"
                prec = 0
                decimals = 0

                If CurrTrfRatio < 101 Then
                    decimals = 1
                    prec = 0
                ElseIf CurrTrfRatio < 1001 Then
                    decimals = 0
                    prec = 1
                Else
                    tmpstr = "kA"
                    prec = 0
                    decimals = 0

                    decimals = 4
                    prec = 2

                End If

            Case MB411_CalcTypes.kWt, MB411_CalcTypes.kVAt, MB411_CalcTypes.kVArt
                If (Calc_DisplayTypes(indx) = MB411_CalcTypes.kWt) Then
                    tmpstr = "kW"
                ElseIf (Calc_DisplayTypes(indx) = MB411_CalcTypes.kVArt) Then
                    tmpstr = "kVAr"
                ElseIf (Calc_DisplayTypes(indx) = MB411_CalcTypes.kVAt) Then
                    tmpstr = "kVA"
                End If
                ' prec 3 is only a starting value; every ActRatio band below replaces it.
                prec = 3
                decimals = 0
                ' Example: ActRatio 200 gives raw 12345 as "123.45", cut by one character to
                ' 123.4, returned as "123.4kW".
                If ActRatio < 251 Then
                    decimals = 2
                    prec = 1
                ElseIf ActRatio < 2501 Then
                    decimals = 0
                    prec = 2
                ElseIf ActRatio < 25001 Then

                    If Calc_DisplayTypes(indx) = MB411_CalcTypes.kWt Then
                        tmpstr = "MW"
                    ElseIf Calc_DisplayTypes(indx) = MB411_CalcTypes.kVArt Then
                        tmpstr = "MVAr"
                    ElseIf Calc_DisplayTypes(indx) = MB411_CalcTypes.kVAt Then
                        tmpstr = "MVA"
                    End If

                    decimals = 5
                    prec = 3
                ElseIf ActRatio < 250001 Then
                    If Calc_DisplayTypes(indx) = MB411_CalcTypes.kWt Then
                        tmpstr = "MW"
                    ElseIf Calc_DisplayTypes(indx) = MB411_CalcTypes.kVArt Then
                        tmpstr = "MVAr"
                    ElseIf Calc_DisplayTypes(indx) = MB411_CalcTypes.kVAt Then
                        tmpstr = "MVA"
                    End If

                    decimals = 5
                    prec = 4
                Else
                    If Calc_DisplayTypes(indx) = MB411_CalcTypes.kWt Then
                        tmpstr = "MW"
                    ElseIf Calc_DisplayTypes(indx) = MB411_CalcTypes.kVArt Then
                        tmpstr = "MVAr"
                    ElseIf Calc_DisplayTypes(indx) = MB411_CalcTypes.kVAt Then
                        tmpstr = "MVA"
                    End If

                    prec = 5
                End If

            ' Raw 50123 is formatted as "50.123", and cutting one character gives 50.12 followed
            ' by the blank unit.
            Case MB411_CalcTypes.Freq
                tmpstr = " "
                prec = 1
                decimals = 3

            Case MB411_CalcTypes.FREQt
                tmpstr = "Hz"
                prec = 0
                decimals = 2

            Case MB411_CalcTypes.HOURt
                tmpstr = "Hr"
                prec = 0
                decimals = 1

            Case MB411_CalcTypes.TEMPt
                tmpstr = "°C"
                If UseFahrenheit <> 0 Then tmpstr = "°F"

                prec = 0
                decimals = 1

            Case MB411_CalcTypes.ONEDOTt
                tmpstr = " "
                prec = 0
                decimals = 1

            Case MB411_CalcTypes.ONEDWt
                tmpstr = " "
                prec = 1
                decimals = 0

            ' With decimals 0 and prec 1, raw 12345 becomes "1234kWh", a division by ten that
            ' truncates.
            Case MB411_CalcTypes.kWht
                tmpstr = "kWh"
                prec = 1
                decimals = 0

            Case MB411_CalcTypes.kVArht
                tmpstr = "kVArh"
                prec = 1
                decimals = 0

            Case MB411_CalcTypes.RATEt
                tmpstr = "%"
                prec = 0
                decimals = 1

            Case Else
                tmpstr = " "
                prec = 0
                decimals = 0
        End Select
        ' The "0" patterns keep a leading zero, so raw 5 with decimals 1 is "0.5" here.
        Select Case decimals
            Case 0
                Totot = Value : retString = Totot.ToString()
            Case 1
                Totot = CDbl(Value / 10) : retString = Totot.ToString("0.0")
            Case 2
                Totot = CDbl(Value / 100) : retString = Totot.ToString("0.00")
            Case 3
                Totot = CDbl(Value / 1000) : retString = Totot.ToString("0.000")
            Case 4
                Totot = CDbl(Value / 10000) : retString = Totot.ToString("0.0000")
            Case 5
                Totot = CDbl(Value / 100000) : retString = Totot.ToString("0.00000")
        End Select
        ' For prec above 0 the number is reparsed, so trailing zeros vanish: raw 12300 with
        ' decimals 2 and prec 1 is "123.00", cut to 123.0, printed as "123"; with prec 0 the
        ' formatted text keeps its zeros.
        Select Case prec
            Case 1
                Totot = funcDontWrite(retString, 1)
                retValue = Totot.ToString() & tmpstr
            Case 2

                Totot = funcDontWrite(retString, 2)
                retValue = Totot.ToString() & tmpstr
            Case 3

                Totot = funcDontWrite(retString, 3)
                retValue = Totot.ToString() & tmpstr
            Case 4

                Totot = funcDontWrite(retString, 4)
                retValue = Totot.ToString() & tmpstr
            Case 5

                Totot = funcDontWrite(retString, 5)
                retValue = Totot.ToString() & tmpstr
            Case Else
                retValue = retString & tmpstr
        End Select

        Convert_CalcType = retValue

    End Function
    ''' <summary>
    ''' Reads four holding registers into MBRdRegBuf and updates the three ratios the converters
    ''' depend on. In offline mode, or when the read does not return 1, every ratio keeps its
    ''' previous value.
    ''' </summary>
    Private Sub getTrfRatio()
        Dim readTry As Integer
        Dim iCTval1 As Integer
        Dim iCTval2 As Integer

        If workOfflineDKM411 = True Then Exit Sub

        ' Clearing first means any buffer slot the read does not refill is zero rather than left
        ' from an earlier read.
        Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
        SetMBVars(1035, 4, 1)
        ReadSequenceSuccesfullyDone = False
        readTry = Glb_ReadHoldingRegister()
        If readTry <> 1 Then Exit Sub

        iCTval1 = MBRdRegBuf(0)
        iCTval2 = MBRdRegBuf(1)
        ' The ratio is scaled by 100 from the first two registers. Example: 11000 and 100 give
        ' 11000; 400 and 100 give 400. A zero secondary leaves the voltage ratio as it was.
        If iCTval2 <> 0 Then VoltTrfRatio = CInt((iCTval1 * 100) / iCTval2)

        iCTval1 = MBRdRegBuf(2)
        iCTval2 = MBRdRegBuf(3)
        ' MBRdRegBuf(3) only selects the divisor: zero divides MBRdRegBuf(2) by 1, any other value
        ' by 5, so 500 gives 500 or 100.
        If iCTval2 = 0 Then iCTval2 = 1 Else iCTval2 = 5
        ' CInt rounds to the nearest integer, so 502 with divisor 5 (100.4) gives 100.
        CurrTrfRatio = CInt(iCTval1 / iCTval2)
        ' Uses the ratios as just updated, with VoltTrfRatio left unchanged if MBRdRegBuf(1) was
        ' zero. Example: 11000 and 100 give 110000, which is the top power band of
        ' Convert_CalcTypeWithType but the band below 250001 in Convert_CalcType.
        ActRatio = CInt((VoltTrfRatio * CurrTrfRatio) / 10)

    End Sub

#End Region

End Class
End Namespace
