' Formats a raw integer reading as display text with a unit, picking the unit and precision from a
' display-type code and, for voltage, current and power, from the matching ratio value
' (VoltTrfRatio, CurrTrfRatio or ActRatio). Convert_CalcType picks a unit label, a decimal count
' and a number of trailing characters to cut. It scales and formats the value, then passes that
' text to funcDontWrite, which cuts the trailing characters and parses the rest back to a Double.
' The result is that Double's default ToString plus a space and the unit.
Namespace D9001D
Partial Public Class frmGlobalMain_430
    Inherits System.Windows.Forms.Form

#Region "Read Calibration parameters from both instruments"
#Region "Convert Value according to %"
    ''' <summary>
    ''' Value is an integer whose decimal point is implied by the display type, and indx selects the
    ''' type through Calc_DisplayTypes_430. numbers_after_comma is the power of ten Value is divided
    ''' by. len_before_zeroes is how many trailing characters of the formatted text are cut, so
    ''' larger ratios show fewer digits. Types that match no Case get a blank unit and are shown
    ''' unscaled.
    ''' </summary>
    Private Function Convert_CalcType(ByVal Value As Integer, ByVal indx As Integer) As String
        Dim numbers_after_comma As Integer
        Dim len_before_zeroes As Integer
        Dim FullText As String
        Dim DisplayType As Integer
        Dim TmpValue As Double
        Dim mystring As String

        Dim str_byte As String
        mystring = ""
        str_byte = ""
        ' Both Select blocks below depend only on this code and the current ratio fields, so the
        ' same Value can print differently if a ratio changes.
        DisplayType = Calc_DisplayTypes_430(indx)
        Select Case DisplayType 'Get Unit and Digits after comma
            Case 0
                mystring = "V"
                ' Ratio bands: up to 100 shows one decimal, 101 to 1000 shows whole volts with the
                ' last digit cut, and above 1000 switches to kV with four decimals and two or
                ' three digits cut.
                If VoltTrfRatio < 101 Then
                    numbers_after_comma = 1
                    len_before_zeroes = 0
                ElseIf VoltTrfRatio < 1001 Then
                    numbers_after_comma = 0
                    len_before_zeroes = 1
                    '-------KVolt--------
                Else
                    ' Example with VoltTrfRatio 5000 and Value 123456: 123456 / 10000 is 12.3456,
                    ' formatted "12.3456", two characters cut to "12.34", giving "12.34 kV".
                    mystring = "kV"
                    If VoltTrfRatio < 10001 Then
                        numbers_after_comma = 4
                        len_before_zeroes = 2
                    Else
                        numbers_after_comma = 4
                        len_before_zeroes = 3
                    End If
                End If
            Case 1
                mystring = "A"
                ' Example with CurrTrfRatio 1000 and Value 12345: 123.45 is formatted "123.45",
                ' one character is cut to "123.4", giving "123.4 A". The digit is dropped, not
                ' rounded.
                If CurrTrfRatio < 501 Then 'number of numbers after comma
                    numbers_after_comma = 2
                    len_before_zeroes = 0
                Else
                    If CurrTrfRatio < 5001 Then 'number of numbers after comma
                        numbers_after_comma = 2
                        len_before_zeroes = 1
                    Else
                        If CurrTrfRatio < 50001 Then 'number of numbers after comma
                            numbers_after_comma = 0
                            len_before_zeroes = 2
                        Else
                            mystring = "kA"
                            numbers_after_comma = 4
                            len_before_zeroes = 3
                        End If
                    End If
                End If

            '-----------------Power KW---------------
            Case 2, 3, 4
                ' Types 2, 3 and 4 share the ActRatio bands and differ only in the label. Above
                ' 150000 the prefix changes from k to M.
                If DisplayType = 2 Then
                    mystring = "kW"
                ElseIf DisplayType = 3 Then
                    mystring = "kVAr"
                ElseIf DisplayType = 4 Then
                    mystring = "kVA"
                End If
                If ActRatio < 1501 Then 'number of numbers after comma
                    numbers_after_comma = 2 'number of numbers after comma
                    len_before_zeroes = 0
                Else
                    If ActRatio < 15001 Then 'number of numbers after comma
                        numbers_after_comma = 2
                        len_before_zeroes = 1
                    Else
                        If ActRatio < 150001 Then 'number of numbers after comma
                            numbers_after_comma = 0
                            len_before_zeroes = 2
                        Else
                            If ActRatio < 1500001 Then 'number of numbers after comma
                                If DisplayType = 2 Then
                                    mystring = "MW"
                                ElseIf DisplayType = 3 Then
                                    mystring = "MVAr"
                                ElseIf DisplayType = 4 Then
                                    mystring = "MVA"
                                End If
                                numbers_after_comma = 5
                                len_before_zeroes = 3
                            Else
                                If ActRatio < 15000001 Then
                                    If DisplayType = 2 Then
                                        mystring = "MW"
                                    ElseIf DisplayType = 3 Then
                                        mystring = "MVAr"
                                    ElseIf DisplayType = 4 Then
                                        mystring = "MVA"
                                    End If
                                    numbers_after_comma = 5
                                    len_before_zeroes = 4
                                Else
                                    If DisplayType = 2 Then
                                        mystring = "MW"
                                    ElseIf DisplayType = 3 Then
                                        mystring = "MVAr"
                                    ElseIf DisplayType = 4 Then
                                        mystring = "MVA"
                                    End If
                                    numbers_after_comma = 0
                                    len_before_zeroes = 5
                                End If
                            End If
                        End If
                    End If
                End If

            Case 5
                mystring = " "
                numbers_after_comma = 3
                len_before_zeroes = 0
            Case 6
                mystring = "Hz"
                numbers_after_comma = 2
                len_before_zeroes = 0

            Case 7 'hour used in op/fail counter
                mystring = "h"
                numbers_after_comma = 1
                len_before_zeroes = 0
                'Temp
            Case 11
                mystring = "°C"
                ' Only the label changes. The number is not converted between scales here.
                If UseFahrenheit <> 0 Then
                    mystring = "°F"
                End If
                numbers_after_comma = 1
                len_before_zeroes = 0

            Case 8
                mystring = " "
                numbers_after_comma = 1
                len_before_zeroes = 0

            Case 9
                mystring = " "
                numbers_after_comma = 0
                len_before_zeroes = 1
            Case 12
                mystring = "kWh"
                numbers_after_comma = 0
                len_before_zeroes = 1
            Case 13
                mystring = "kVArh"
                numbers_after_comma = 0
                len_before_zeroes = 1

            Case 14
                mystring = "%"
                numbers_after_comma = 1
                len_before_zeroes = 0
            Case 15
                mystring = "kWh"
                numbers_after_comma = 1
                len_before_zeroes = 0
            Case 16
                mystring = "kVArh"
                numbers_after_comma = 1
                len_before_zeroes = 0
            Case Else
                'all others
                mystring = " "
                numbers_after_comma = 0
                len_before_zeroes = 0
        End Select

        ' The "#" formats omit a leading zero, so 0.5 with "#.0" becomes ".5". Cutting trailing
        ' characters from such text can leave a string with no digits.
        Select Case numbers_after_comma
            Case 0
                TmpValue = Value 'no format needed
                str_byte = TmpValue.ToString()
            Case 1
                TmpValue = Value / 10
                str_byte = TmpValue.ToString("#.0")
            Case 2
                TmpValue = Value / 100
                str_byte = TmpValue.ToString("#.00")
            Case 3
                TmpValue = Value / 1000
                str_byte = TmpValue.ToString("#.000")
            Case 4
                TmpValue = Value / 10000
                str_byte = TmpValue.ToString("#.0000")
            Case 5
                TmpValue = Value / 100000
                str_byte = TmpValue.ToString("#.00000")
        End Select
        ' Cutting characters shortens the text after scaling. For example, the integer text
        ' "12345" cut by 1 gives 1234.
        Select Case len_before_zeroes
            Case 1
                TmpValue = funcDontWrite(str_byte, 1) '2nd. entry defines how much characters to cut from end
            Case 2
                TmpValue = funcDontWrite(str_byte, 2)
            Case 3
                TmpValue = funcDontWrite(str_byte, 3)
            Case 4
                TmpValue = funcDontWrite(str_byte, 4)
            Case Else
                'no cut
        End Select

        ' The text comes from TmpValue, not str_byte, so trailing zeros kept by the format strings
        ' disappear. For example, 12.30 prints as "12.3".
        FullText = TmpValue.ToString() + " " + mystring
        Return FullText
    End Function
    Private Function funcDontWrite(ByRef tmpValueString As String, ByVal caseValue As Integer) As Double
        Dim lennew As Integer
        Dim newText As String
        Dim str_len As Integer
        str_len = tmpValueString.Length()
        lennew = str_len - caseValue
        ' If the cut would consume the whole string, 0 is returned. For example, "5" with
        ' caseValue 1 gives 0.
        If lennew > 0 Then
            newText = tmpValueString.Substring(0, str_len - caseValue)
            ' An empty remainder or a lone minus sign, as when "-5" loses its last character, is
            ' treated as 0 instead of being parsed.
            If newText = "" Then
                Return 0
            ElseIf newText = "-" Then
                Return 0
            Else
                Return Convert.ToDouble(newText)
            End If
        Else
            Return 0
        End If
    End Function
#End Region

#End Region
End Class
End Namespace
