' Turns event-log column names into fixed-width layout strings, and turns raw register values into
' display text scaled to the transformer ratios. getTrfRatio reads primary and secondary values
' through the holding-register read and stores them in VoltTrfRatio, CurrTrfRatio and ActRatio.
' Both converters read these shared ratios to pick a unit, a decimal scale (Maxint) and how many
' trailing characters to cut (accep). getTrfRatio must therefore run before conversion, or the
' bands follow stale ratios. funcDontWrite does the cutting, so digits are truncated, not rounded.
Imports System.Text
Imports System.IO.Ports
Namespace D9001D
Partial Public Class frmGlobalMain_DPR400
    Inherits Form

#Region " Local Variables "

#End Region

#Region " Public Function(s) "

#Region " Event Writting "


    ''' <summary>
    ''' Both results come back through the ByRef parameters. A name that is not listed falls to Case
    ''' Else and keeps width 0. StrFrmt then becomes "{0,0}", which adds no padding, and SubLine is
    ''' empty.
    ''' </summary>
    Public Sub EvntWrFormatter(ByVal DtGrdName As String, ByRef StrFrmt As String, ByRef SubLine As String)
        Try
            Dim SubLineSB As New StringBuilder
            Dim tmpLength As Integer = 0
            Dim tmpSpaceTitle As String = ""

            ' Widths are counts of characters. Each one sets both the padded field width and the
            ' length of the "=" underline, so the header and its rule line up.
            Select Case DtGrdName
                Case "DtGrd_Col_EventNo"
                    tmpLength = 10

                Case "DtGrd_Col_Event"
                    tmpLength = 55

                Case "DtGrd_Col_Date"
                    tmpLength = 25

                Case "DtGrd_Col_Mode"
                    tmpLength = 25

                Case "DtGrd_Col_State"
                    tmpLength = 30

                Case "DtGrd_Col_GVolt"
                    tmpLength = 50

                Case "DtGrd_Col_GCur"
                    tmpLength = 50

                Case "DtGrd_Col_GFrq"
                    tmpLength = 25

                Case "DtGrd_Col_GWatt"
                    tmpLength = 30

                Case "DtGrd_Col_GPf"
                    tmpLength = 25

                Case "DtGrd_Col_OilPrs"
                    tmpLength = 30

                Case "DtGrd_Col_EngTemp"
                    tmpLength = 30

                Case "DtGrd_Col_FlLvl"
                    tmpLength = 25

                Case "DtGrd_Col_OilTemp"
                    tmpLength = 30

                Case "DtGrd_Col_CnpyTemp"
                    tmpLength = 30

                Case "DtGrd_Col_AmbTemp"
                    tmpLength = 30

                Case "DtGrd_Col_EngSpd"
                    tmpLength = 25

                Case "DtGrd_Col_BatVolt"
                    tmpLength = 25

                Case "DtGrd_Col_AirDifPrs"
                    tmpLength = 50

                Case "DtGrd_Col_AmbAirTemp"
                    tmpLength = 30

                Case "DtGrd_Col_ExGasTemp"
                    tmpLength = 30

                Case "DtGrd_Col_EngRunHours"
                    tmpLength = 30

                Case "DtGrd_Col_SPN"
                    tmpLength = 30

                Case "DtGrd_Col_FMI"
                    tmpLength = 30

                Case "DtGrd_Col_MVolt"
                    tmpLength = 50

                Case "DtGrd_Col_MFrq"
                    tmpLength = 25

                Case "DtGrd_Col_ChrgVlt"
                    tmpLength = 25

                Case Else
            End Select

            ' A positive width right-aligns the value. For example, String.Format("{0,10}", "7")
            ' gives nine spaces and then 7. Text longer than the width is not cut, so it pushes
            ' later columns out of line.
            StrFrmt = "{0," + tmpLength.ToString + "}"
            ' This Insert overload repeats "=" count times at position 0. Width 25 gives a
            ' 25-character underline that matches the column.
            SubLine = SubLineSB.Insert(0, "=", tmpLength).ToString()
        Catch ex As Exception
            ' Faults are shown only while debugging. The ByRef outputs then keep whatever was
            ' assigned before the fault.
            If MBVariable.Debugging Then MsgBox("EvntWrFormatter() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub


#End Region

#Region " Convert Values For Display "
    ''' <summary>
    ''' Value is first divided by 10 to the power Maxint, except in Case 6. Then accep trailing
    ''' characters of the formatted text are cut. The returned text is the number alone, and the
    ''' unit picked into tmpTypeStr does not enter it.
    ''' </summary>
    Private Function Convert_CalcTypeWithType(ByVal Value As Long, ByVal tmpType As MB411_CalcTypes) As String
        Dim Maxint As Integer
        Dim accep As Integer
        Dim tmpStr As String
        Dim tmpResult As Double
        Dim tmpTypeStr As String = ""
        Dim tmpConvertStr As String = ""

        Select Case tmpType
            Case MB411_CalcTypes.VOLTt
                tmpTypeStr = "V"
                ' VoltTrfRatio is the ratio times 100. Up to 100, one decimal is shown. Up to
                ' 1000, the value is unscaled and its last digit is cut: ratio 500 with Value 2305
                ' gives "2305", cut by 1, so 230.
                If VoltTrfRatio < 101 Then
                    Maxint = 1
                    accep = 0
                    Exit Select
                ElseIf VoltTrfRatio < 1001 Then
                    Maxint = 0
                    accep = 1
                    Exit Select
                Else
                    tmpTypeStr = "kV"
                    ' Above 1000 the value is scaled by 10000 for kV. With ratio 5000, Value
                    ' 123456 becomes "12.3456", which is cut by 2 to 12.34. Above 10000 it is cut
                    ' by 3 to 12.3.
                    If VoltTrfRatio < 10001 Then
                        Maxint = 4
                        accep = 2
                        Exit Select
                    Else
                        Maxint = 4
                        accep = 3
                        Exit Select
                    End If
                End If

            Case MB411_CalcTypes.CURRNTt
                tmpTypeStr = "A"
                ' Current uses the same first two bands as voltage. Above 1000 it switches to kA
                ' with four decimals, cut by 2.
                If CurrTrfRatio < 101 Then
                    Maxint = 1
                    accep = 0
                    Exit Select
                ElseIf CurrTrfRatio < 1001 Then
                    Maxint = 0
                    accep = 1
                    Exit Select
                Else
                    tmpTypeStr = "kA"
                    Maxint = 4
                    accep = 2
                    Exit Select
                End If

            Case MB411_CalcTypes.kWt, MB411_CalcTypes.kVArt, MB411_CalcTypes.kVAt
                If tmpType = MB411_CalcTypes.kWt Then
                    tmpTypeStr = "kW"
                ElseIf tmpType = MB411_CalcTypes.kVArt Then
                    tmpTypeStr = "kVAr"
                ElseIf tmpType = MB411_CalcTypes.kVAt Then
                    tmpTypeStr = "kVA"
                End If

                ' Power bands follow ActRatio. Each higher band trades decimals for range, and the
                ' unit moves from kilo to mega from the third band on.
                If ActRatio < 101 Then
                    Maxint = 2
                    accep = 1
                    Exit Select
                ElseIf ActRatio < 1001 Then
                    Maxint = 0
                    accep = 2
                    Exit Select
                ElseIf ActRatio < 10001 Then
                    If tmpType = MB411_CalcTypes.kWt Then
                        tmpTypeStr = "MW"
                    ElseIf tmpType = MB411_CalcTypes.kVArt Then
                        tmpTypeStr = "MVAr"
                    ElseIf tmpType = MB411_CalcTypes.kVAt Then
                        tmpTypeStr = "MVA"
                    End If
                    Maxint = 5
                    accep = 3
                    Exit Select
                ElseIf ActRatio < 100001 Then
                    If tmpType = MB411_CalcTypes.kWt Then
                        tmpTypeStr = "MW"
                    ElseIf tmpType = MB411_CalcTypes.kVArt Then
                        tmpTypeStr = "MVAr"
                    ElseIf tmpType = MB411_CalcTypes.kVAt Then
                        tmpTypeStr = "MVA"
                    End If
                    Maxint = 5
                    accep = 4
                    Exit Select
                Else
                    If tmpType = MB411_CalcTypes.kWt Then
                        tmpTypeStr = "MW"
                    ElseIf tmpType = MB411_CalcTypes.kVArt Then
                        tmpTypeStr = "MVAr"
                    ElseIf tmpType = MB411_CalcTypes.kVAt Then
                        tmpTypeStr = "MVA"
                    End If
                    ' In the top band there is no scaling and the last five characters are cut.
                    ' Value 1234567 leaves "12", so 12.
                    Maxint = 0
                    accep = 5
                    Exit Select
                End If

            ' Power factor has three decimals and no cut. 850 gives 0.85 after the final
            ' Double.ToString drops the trailing zero.
            Case MB411_CalcTypes.COSt
                tmpTypeStr = " "
                Maxint = 3
                accep = 0

            ' Maxint 6 routes to the truncating branch, which returns early.
            Case MB411_CalcTypes.CnpyToffVolt
                tmpTypeStr = " "
                Maxint = 6
                accep = 0

            Case MB411_CalcTypes.FREQt
                tmpTypeStr = "Hz"
                Maxint = 2
                accep = 0

            Case MB411_CalcTypes.HOURt
                tmpTypeStr = "Hr"
                Maxint = 1
                accep = 0

            Case MB411_CalcTypes.TEMPt
                tmpTypeStr = "°C"
                ' Any nonzero UseFahrenheit switches the label only. The number itself is not
                ' converted here.
                If UseFahrenheit <> 0 Then
                    tmpTypeStr = "°F"
                End If
                Maxint = 1
                accep = 0

            Case MB411_CalcTypes.L1PE '0,1A
                tmpTypeStr = " "
                Maxint = 1
                accep = 0

            Case MB411_CalcTypes.L1GL '0,01%
                tmpTypeStr = " "
                Maxint = 0
                accep = 1

            Case MB411_CalcTypes.kWht
                tmpTypeStr = "kWh"
                Maxint = 1
                accep = 0

            Case MB411_CalcTypes.kVArht
                tmpTypeStr = "kVArh"
                Maxint = 1
                accep = 0

            Case MB411_CalcTypes.ufloat
                tmpTypeStr = "%"
                Maxint = 1
                accep = 0

            Case Else
                tmpTypeStr = " "
                Maxint = 0
                accep = 0
                Exit Select
        End Select

        ' The "#" formats drop a leading zero, so 0.5 becomes ".5" before cutting. When accep is
        ' 0, only the Double is kept, so its ToString drops trailing zeros: 12.50 shows as "12.5".
        Select Case Maxint
            Case 0
                tmpResult = Value
                tmpConvertStr = tmpResult.ToString

            Case 1
                tmpResult = Value / 10
                tmpConvertStr = tmpResult.ToString("#.0")

            Case 2
                tmpResult = Value / 100
                tmpConvertStr = tmpResult.ToString("#.00")

            Case 3
                tmpResult = Value / 1000
                tmpConvertStr = tmpResult.ToString("#.000")

            Case 4
                tmpResult = Value / 10000
                tmpConvertStr = tmpResult.ToString("#.0000")

            Case 5
                tmpResult = Value / 100000
                tmpConvertStr = tmpResult.ToString("#.00000")

            Case 6
                tmpResult = Value / 1000
                ' Case 6 truncates to two decimals. Value 12345 becomes 12.345, then 1234.5, then
                ' 1234, then 12.34. The early return skips the accep step. "{0:0.00}" keeps both
                ' decimals and a leading zero.
                tmpConvertStr = String.Format("{0:0.00}", Math.Truncate(tmpResult * 100) / 100)

                Return tmpConvertStr
            Case Else
        End Select

        ' Only accep 1 to 5 trim digits here. Any other value leaves tmpResult as scaled above.
        Select Case accep
            Case 1
                tmpResult = funcDontWrite(tmpConvertStr, 1)
            Case 2
                tmpResult = funcDontWrite(tmpConvertStr, 2)
            Case 3
                tmpResult = funcDontWrite(tmpConvertStr, 3)
            Case 4
                tmpResult = funcDontWrite(tmpConvertStr, 4)
            Case 5
                tmpResult = funcDontWrite(tmpConvertStr, 5)
            Case Else
        End Select

        tmpStr = tmpResult.ToString

        Return tmpStr

    End Function


    ''' <summary>
    ''' Drops the last caseValue characters of the formatted text and parses the rest, so digits are
    ''' cut off rather than rounded. For example, "12.3456" with 2 gives "12.34", and "2305" with 1
    ''' gives 230. Text shorter than caseValue gives 0.
    ''' </summary>
    Private Function funcDontWrite(ByRef tmpValueString As String, ByVal caseValue As Integer) As Double
        Dim tmpStr As String
        Dim tmpresult As Double
        Dim tmpLength As Integer = tmpValueString.Length

        ' Text exactly caseValue long leaves "" after Substring, which gives 0 below.
        If tmpLength >= caseValue Then
            tmpStr = tmpValueString.Substring(0, tmpLength - caseValue)
            If tmpStr = "" Then
                tmpresult = 0
            ElseIf tmpStr = "-" Then
                tmpresult = 0
            Else
                tmpresult = Convert.ToDouble(tmpStr)
            End If

            Return tmpresult

        Else
            Return 0
        End If

    End Function

    ''' <summary>
    ''' indx picks a display code from Calc_DisplayTypes. Compared with Convert_CalcTypeWithType,
    ''' the formats here keep a leading zero, the unit is appended to the result, and the power
    ''' bands step at 251, 2501, 25001 and 250001.
    ''' </summary>
    Private Function Convert_CalcType(ByVal Value As Integer, ByVal indx As Integer) As String
        Dim Maxint As Integer
        Dim accep As Integer
        Dim tmpStr As String
        Dim tmpDisplay As Integer = Calc_DisplayTypes(indx)
        Dim tmpResult As Double
        Dim tmpTypeStr As String = ""
        Dim tmpConvertStr As String = ""

        ' The display codes stand in for the calculation types. Code 10, and any code not listed,
        ' falls to Case Else and shows the raw integer followed by a space.
        Select Case tmpDisplay
            Case 0
                tmpTypeStr = "V"
                If VoltTrfRatio < 101 Then
                    Maxint = 1
                    accep = 0
                    Exit Select
                ElseIf VoltTrfRatio < 1001 Then
                    Maxint = 0
                    accep = 1
                    Exit Select
                Else
                    tmpTypeStr = "kV"
                    If VoltTrfRatio < 10001 Then
                        Maxint = 4
                        accep = 2
                        Exit Select
                    Else
                        Maxint = 4
                        accep = 3
                        Exit Select
                    End If
                End If

            Case 1
                tmpTypeStr = "A"
                If CurrTrfRatio < 101 Then
                    Maxint = 1
                    accep = 0
                    Exit Select
                ElseIf CurrTrfRatio < 1001 Then
                    Maxint = 0
                    accep = 1
                    Exit Select
                Else
                    tmpTypeStr = "kA"
                    Maxint = 4
                    accep = 2
                    Exit Select
                End If

            Case 2, 3, 4
                If tmpDisplay = 2 Then
                    tmpTypeStr = "kW"
                ElseIf tmpDisplay = 3 Then
                    tmpTypeStr = "kVAr"
                ElseIf tmpDisplay = 4 Then
                    tmpTypeStr = "kVA"
                End If

                ' With ActRatio 2000, Maxint is 0 and accep is 2. Value 12345 becomes "12345",
                ' which is cut to 123, so the result is "123kW".
                If ActRatio < 251 Then
                    Maxint = 2
                    accep = 1
                    Exit Select
                ElseIf ActRatio < 2501 Then
                    Maxint = 0
                    accep = 2
                    Exit Select
                ElseIf ActRatio < 25001 Then
                    If tmpDisplay = 2 Then
                        tmpTypeStr = "MW"
                    ElseIf tmpDisplay = 3 Then
                        tmpTypeStr = "MVAr"
                    ElseIf tmpDisplay = 4 Then
                        tmpTypeStr = "MVA"
                    End If
                    Maxint = 5
                    accep = 3
                    Exit Select
                ElseIf ActRatio < 250001 Then
                    If tmpDisplay = 2 Then
                        tmpTypeStr = "MW"
                    ElseIf tmpDisplay = 3 Then
                        tmpTypeStr = "MVAr"
                    ElseIf tmpDisplay = 4 Then
                        tmpTypeStr = "MVA"
                    End If
                    Maxint = 5
                    accep = 4
                    Exit Select
                Else
                    If tmpDisplay = 2 Then
                        tmpTypeStr = "MW"
                    ElseIf tmpDisplay = 3 Then
                        tmpTypeStr = "MVAr"
                    ElseIf tmpDisplay = 4 Then
                        tmpTypeStr = "MVA"
                    End If
                    Maxint = 0
                    accep = 5
                    Exit Select
                End If

            ' Unlike the typed version, power factor here is cut by 1. Value 987 gives "0.987",
            ' then 0.98, then "0.98 ".
            Case 5
                tmpTypeStr = " "
                Maxint = 3
                accep = 1

            Case 6
                tmpTypeStr = "Hz"
                Maxint = 2
                accep = 0

            Case 7
                tmpTypeStr = "Hr"
                Maxint = 1
                accep = 0

            Case 11
                tmpTypeStr = "°C"
                If UseFahrenheit <> 0 Then
                    tmpTypeStr = "°F"
                End If
                Maxint = 1
                accep = 0

            Case 8
                tmpTypeStr = " "
                Maxint = 1
                accep = 0

            Case 9
                tmpTypeStr = " "
                Maxint = 0
                accep = 1

            ' Energy counters here drop their last digit. Value 12345 gives "1234kWh".
            Case 12
                tmpTypeStr = "kWh"
                Maxint = 0
                accep = 1

            Case 13
                tmpTypeStr = "kVArh"
                Maxint = 0
                accep = 1

            Case 14
                tmpTypeStr = "%"
                Maxint = 1
                accep = 0

            Case Else
                tmpTypeStr = " "
                Maxint = 0
                accep = 0
                Exit Select
        End Select

        ' Maxint here is 0 to 5 only. Any other value would leave tmpConvertStr empty.
        Select Case Maxint
            Case 0
                tmpResult = Value
                tmpConvertStr = tmpResult.ToString

            Case 1
                tmpResult = Value / 10
                tmpConvertStr = tmpResult.ToString("0.0")

            Case 2
                tmpResult = Value / 100
                tmpConvertStr = tmpResult.ToString("0.00")

            Case 3
                tmpResult = Value / 1000
                tmpConvertStr = tmpResult.ToString("0.000")

            Case 4
                tmpResult = Value / 10000
                tmpConvertStr = tmpResult.ToString("0.0000")

            Case 5
                tmpResult = Value / 100000
                tmpConvertStr = tmpResult.ToString("0.00000")

        End Select

        ' After a cut, Double.ToString drops trailing zeros. With accep 1, "123.00" is cut to
        ' "123.0", so the result is "123kW". Without a cut, the padded text stays, as in
        ' "50.00Hz".
        Select Case accep
            Case 1
                tmpResult = funcDontWrite(tmpConvertStr, 1)
                tmpStr = tmpResult.ToString + tmpTypeStr
            Case 2
                tmpResult = funcDontWrite(tmpConvertStr, 2)
                tmpStr = tmpResult.ToString + tmpTypeStr
            Case 3
                tmpResult = funcDontWrite(tmpConvertStr, 3)
                tmpStr = tmpResult.ToString + tmpTypeStr
            Case 4
                tmpResult = funcDontWrite(tmpConvertStr, 4)
                tmpStr = tmpResult.ToString + tmpTypeStr
            Case 5
                tmpResult = funcDontWrite(tmpConvertStr, 5)
                tmpStr = tmpResult.ToString + tmpTypeStr
            Case Else
                tmpStr = tmpConvertStr + tmpTypeStr
        End Select

        Return tmpStr

    End Function

#End Region

    ''' <summary>
    ''' Refreshes the three shared ratios from the device. When working offline, or when the read
    ''' does not return 1, all three keep their previous values.
    ''' </summary>
    Private Sub getTrfRatio()
        Dim tmpCnt As Integer
        Dim CT1_Pri, CT1_Sec As Integer
        Dim VT1_Pri, VT1_Sec As Integer

        If MBVariable.workOfflineDKM411 = False Then

            ' Clearing the buffer first means no earlier register contents are left in slots 0 to
            ' 3 when they are read.
            Array.Clear(MBVariable.MBRdRegBuf, 0, MBVariable.MBRdRegBuf.Length)
            ' The call is given 1035, 4 and 1 ahead of the read. Slots 0 to 3 of MBRdRegBuf are
            ' used below.
            MBVariable.SetMBVars(1035, 4, 1)
            ' The flag is reset before the read. What follows here depends only on the returned
            ' count.
            ReadSequenceSuccesfullyDone = False
            tmpCnt = MBVariable.Glb_ReadHoldingRegister()

            ' Only a return of 1 is treated as a completed read.
            If tmpCnt = 1 Then

                'Calculate Voltage TrfRatio
                VT1_Pri = MBVariable.MBRdRegBuf(0)
                VT1_Sec = MBVariable.MBRdRegBuf(1)
                ' The ratio is kept times 100, so 11000/110 gives 10000. VB "/" divides as Double
                ' and the Integer store rounds. A zero secondary leaves the voltage ratio as it was.
                If VT1_Sec <> 0 Then VoltTrfRatio = (VT1_Pri * 100 / VT1_Sec)

                'Calculate Current Transformer Ratio
                CT1_Pri = MBVariable.MBRdRegBuf(2)
                CT1_Sec = MBVariable.MBRdRegBuf(3)

                ' The secondary register acts only as a selector. Zero means a divisor of 1, and
                ' any other value means 5. A primary of 1000 with a nonzero register gives a
                ' current ratio of 200.
                If CT1_Sec = 0 Then
                    CT1_Sec = 1
                Else
                    CT1_Sec = 5
                End If
                ' ActRatio, computed next, multiplies the voltage and current ratios and divides
                ' by 10. It uses the voltage ratio that was kept if the secondary was zero. Ratios
                ' 10000 and 200 give 200000, which Convert_CalcType places in the five-decimal,
                ' cut-by-4 MW band.
                CurrTrfRatio = (CT1_Pri / CT1_Sec)

                'Calculate Active Traffo Ratio
                ActRatio = (VoltTrfRatio * CurrTrfRatio) / 10

            End If
        End If

    End Sub


#End Region


End Class
End Namespace
