' Turns raw device event data into readable text and writes the event grid out to files. The
' Resolve_ methods map event codes, and the index lists that Convert_BitmapIndexIntArray returns
' for alarm, warning and channel words, onto entries of the string tables, giving one
' CRLF-terminated line per index and skipping &HFF entries. Both save methods walk a DataGridView
' row by row. Each writes a device and date header, then the column titles, then the data rows,
' and repeats the titles after every 25 rows. The text variant asks EvntWrFormatter for each
' column's fixed width. Convert_CalcTypeWithType scales a raw integer reading into a decimal value
' whose precision depends on the measurement type and on the ratio fields VoltTrfRatio,
' CurrTrfRatio and ActRatio.
Imports System.Text
Imports System.IO

Namespace D9001D
Partial Public Class frmGlobalMain_430
    Inherits System.Windows.Forms.Form

#Region "Single-Tripple ControlBox"
#End Region
#Region "String Array Variables"

#End Region
    ''' <summary>
    ''' Fills column 2 (event kind) and column 3 (detail) of an event-list row from an event code
    ''' and its argument. Codes outside 1 to 42 leave the row untouched, and several codes set only
    ''' column 2.
    ''' </summary>
    Private Sub Resolve_EvenAlarmsAndArguments(eventcode As Integer, Arguments As UInteger, ByRef tmpRow As DataRow)

        Select Case eventcode
            ' Alarm codes index str124_Alarms directly by the code, so that table must have
            ' entries up to index 32. For codes 17, 20, 21 and 23 the numeric argument is appended
            ' after a space, so code 20 with argument 3 gives the table text followed by " 3".
            Case 1 To 32
                tmpRow(2) = "Alarm"
                tmpRow(3) = str124_Alarms(eventcode)
                If eventcode = 17 Or eventcode = 20 Or eventcode = 21 Or eventcode = 23 Then
                    tmpRow(3) = tmpRow(3) & " " & Arguments
                End If
            Case 33
                tmpRow(2) = "Enter to PGM"
                ' The argument is the index into the programming-level names, so it must be within
                ' that table's bounds or an exception reaches the caller.
                tmpRow(3) = str411_ProgrammingLevel(Arguments)
            Case 34
                tmpRow(2) = "Reset"
            Case 35
                tmpRow(2) = "Output Change"
                tmpRow(3) = "Output No: " + Arguments.ToString
            Case 36
                tmpRow(2) = "Periodic"
            Case 37
                tmpRow(2) = "Input1 Change"
            Case 38
                tmpRow(2) = "Input2 Change"
            Case 39
                tmpRow(2) = "Input3 Change"
            Case 40
                tmpRow(2) = "Input4 Change"
            Case 41
                tmpRow(2) = "Input5 Change"
            Case 42
                tmpRow(2) = "Warning"
                ' The warning text is looked up with the event code itself, so this reads index 42
                ' of str409Pro_Alarms and does not use the argument.
                tmpRow(3) = str409Pro_Alarms(eventcode)

        End Select

    End Sub
    ''' <summary>
    ''' Builds a multi-line alarm list in which each index other than &amp;HFF selects a
    ''' str430_Alarms entry followed by CRLF. A non-empty result therefore ends with a line break,
    ''' and an input that yields no indexes gives an empty string.
    ''' </summary>
    Private Function Resolve_EventAlarm(AlarmBits As UInteger) As String
        Dim retStr As String = ""

        Try
            Dim AlarmIndexArray() As Integer = Convert_BitmapIndexIntArray(AlarmBits)

            For i = 0 To AlarmIndexArray.Length - 1
                If (AlarmIndexArray(i) <> &HFF) Then
                    retStr += str430_Alarms(AlarmIndexArray(i)) + vbCrLf
                End If
            Next
        Catch ex As Exception
            ' On failure the message is shown only when EXCEPTION_MSG_PERMISSION is set, and the
            ' lines collected before the failure are still returned.
            If EXCEPTION_MSG_PERMISSION Then MessageBox.Show("frmGlobalMain_430/Resolve_EventAlarm()-->" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return retStr
    End Function
    ''' <summary>
    ''' Same walk as Resolve_EventAlarm, but each line is the given channel prefix, an underscore
    ''' and the str430_Channels name. This method has no Try, so a bad index raises to the caller.
    ''' </summary>
    Private Function Resolve_ChannelAlarm(ChannelAlarmBits As UInteger, strAlarmChannel As String) As String
        Dim retStr As String = ""

        Dim AlarmIndexArray() As Integer = Convert_BitmapIndexIntArray(ChannelAlarmBits)

        For i = 0 To AlarmIndexArray.Length - 1
            If (AlarmIndexArray(i) <> &HFF) Then
                retStr += strAlarmChannel + "_" + str430_Channels(AlarmIndexArray(i)) + vbCrLf
            End If
        Next

        Return retStr
    End Function

    ''' <summary>
    ''' Warning counterpart of Resolve_EventAlarm using str430_Warnings. Without a Try, lookup
    ''' failures propagate to the caller.
    ''' </summary>
    Private Function Resolve_EventWarning(WarningBits As UInteger) As String
        Dim retStr As String = ""


        Dim WarningIndexArray() As Integer = Convert_BitmapIndexIntArray(WarningBits)

        For i = 0 To WarningIndexArray.Length - 1
            If (WarningIndexArray(i) <> &HFF) Then
                retStr += str430_Warnings(WarningIndexArray(i)) + vbCrLf
            End If
        Next

        Return retStr
    End Function

    ''' <summary>
    ''' Maps the 16-bit input alarm word to str411_InputAlarms lines in the same way: &amp;HFF
    ''' entries are skipped and each line ends with CRLF.
    ''' </summary>
    Private Function Resolve_EventInputAlarm(InputAlarmBits As UShort) As String
        Dim retStr As String = ""

        Dim InputAlarmIndexArray() As Integer = Convert_BitmapIndexIntArray(InputAlarmBits)

        For i = 0 To InputAlarmIndexArray.Length - 1
            If (InputAlarmIndexArray(i) <> &HFF) Then
                retStr += str411_InputAlarms(InputAlarmIndexArray(i)) + vbCrLf
            End If
        Next

        Return retStr
    End Function

    ''' <summary>
    ''' Writes the grid as semicolon-separated values, with every field in double quotes and a
    ''' trailing delimiter on each line. Returns True after closing the file, or shows the error and
    ''' returns False.
    ''' </summary>
    Public Function EventListSaveToCSV(ByVal filename As String, Dgv As DataGridView) As Boolean
        Dim nCnt As Integer

        Try

            Dim Spr1 As String = ""
            Dim Spr2 As String = ""
            Dim Spr3 As String = ""
            Dim line3 As String = ""
            Dim Spr4 As String = ""
            Dim Delimit As String = ";"

            ' The file is opened for overwriting, so saving to an existing file replaces the old
            ' content.
            Dim file As New System.IO.StreamWriter(filename,
                                        False, System.Text.Encoding.UTF8)

            ' The header lines are label/value pairs. They hold the device type as four uppercase
            ' hex digits (1066 decimal gives "042A"), the slave address, and FileSaveTime split
            ' into "dd.MM.yy" and "HH.mm.ss".
            Spr1 = """Device Type : """ + Delimit + """" + DevTypInfo(0).ToString("X4") + """" + Delimit
            file.WriteLine(Spr1)
            Spr1 = """Device Address : """ + Delimit + """" + MBSlvAddrVar.ToString + """" + Delimit
            file.WriteLine(Spr1)
            Spr1 = """File Save Date : """ + Delimit + """" + String.Format("{0:dd.MM.yy}", FileSaveTime) + """" + Delimit
            file.WriteLine(Spr1)
            Spr1 = """File Save Time : """ + Delimit + """" + String.Format("{0:HH.mm.ss}", FileSaveTime) + """" + Delimit
            file.WriteLine(Spr1)
            file.WriteLine()

            Spr1 = ""
            ' Spr2 keeps the title line so it can be written again at every 25-row break.
            For i As Integer = 0 To Dgv.Columns.Count - 1
                Spr2 += """" + String.Format("{0}", Dgv.Columns(i).HeaderText) + """" + Delimit

            Next
            file.WriteLine(Spr2)

            nCnt = 0
            ' The last grid row is left out. In a DataGridView that allows adding rows, that row
            ' is the empty new-row entry.
            For i As Integer = 0 To Dgv.RowCount - 2
                Spr4 = ""

                For j As Integer = 0 To Dgv.Columns.Count - 1
                    Try
                        ' A Nothing value is written as an empty field. An exception in one cell
                        ' shows a message and adds nothing for that cell. The rest of the row is
                        ' still written.
                        Spr1 = Convert.ToString(Dgv.Rows(i).Cells(j).Value)
                        Spr3 = Spr1
                        ' InStr is 1-based, so the CR sits at 0-based nCnt-1 and the LF at nCnt,
                        ' and the two substrings drop both. Trace: "ab" & vbCrLf & "cd" gives nCnt
                        ' 3, so the result is "ab" + " " + "cd" = "ab cd". Each CRLF becomes one
                        ' space so a record stays on one line.
                        Do While (Spr3.Contains(vbNewLine))
                            nCnt = InStr(Spr3, vbNewLine)

                            Spr3 = Spr3.Substring(0, nCnt - 1) + " " + Spr3.Substring(nCnt + 1, Spr3.Length - nCnt - 1)

                        Loop

                        Spr4 += """" + String.Format("{0}", Spr3) + """" + Delimit

                    Catch ex As Exception
                        MsgBox(ex.Message, MsgBoxStyle.Exclamation)

                    End Try
                Next
                file.WriteLine(Spr4)

                ' After every 25th data row (indexes 24, 49, ...) a blank line and the column
                ' titles are repeated.
                If (((i + 1) Mod 25) = 0) Then
                    file.WriteLine()
                    file.WriteLine(Spr2)
                End If

            Next

            file.Close()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, EvntSvFileTitle)
            Return False
        End Try

        Return True

    End Function
    ''' <summary>
    ''' Writes the grid as a fixed-width text table using the widths from EvntWrFormatter. Unlike
    ''' the CSV writer, this method closes the file in the Catch before returning False.
    ''' </summary>
    Public Function EventListSaveToText(ByVal filename As String, Dgv As DataGridView) As Boolean

        Dim nCnt As Integer
        Dim file As StreamWriter = Nothing

        Try
            Dim Spr1 As String = ""
            Dim Spr2 As String = ""
            Dim Spr3 As String = ""
            Dim Spr4 As String = ""
            Dim SpcSpl As String = ""
            file = New StreamWriter(filename, False, System.Text.Encoding.UTF8)


            ' Labels are right-aligned in 20 characters and values left-aligned in 25, so all
            ' header values start in the same column.
            Spr1 = String.Format("{0,20}{1,-25}", "Device Type : ", DevTypInfo(0).ToString("X4"))
            file.WriteLine(Spr1)
            Spr1 = String.Format("{0,20}{1,-25}", "Device Address : ", MBSlvAddrVar)
            file.WriteLine(Spr1)
            Spr1 = String.Format("{0,20}{1,-25:dd.MM.yy}", "File Save Date : ", FileSaveTime)
            file.WriteLine(Spr1)
            Spr1 = String.Format("{0,20}{1,-25:HH.mm.ss}", "File Save Time : ", FileSaveTime)
            file.WriteLine(Spr1)
            file.WriteLine()

            Spr1 = ""
            Dim ColFrmt As String = ""
            Dim ColLine As String = ""
            Dim StrCnt As String = ""
            ' For each column, the title is formatted to its width and a matching run of '=' is
            ' added to SpcSpl. This gives a ruler line as wide as the title line, with columns
            ' separated by one space.
            For i As Integer = 0 To Dgv.Columns.Count - 1
                StrCnt = Dgv.Columns(i).Name
                EvntWrFormatter(StrCnt, ColFrmt, ColLine)

                Spr1 += String.Format(ColFrmt, Dgv.Columns(i).HeaderText) + " "
                SpcSpl += String.Format(ColFrmt, ColLine) + " "
            Next
            file.WriteLine(SpcSpl)
            file.WriteLine(Spr1)
            file.WriteLine(SpcSpl)
            file.WriteLine()

            nCnt = 0
            ' As in the CSV writer, the last grid row is not written.
            For i As Integer = 0 To Dgv.RowCount - 2
                Spr4 = ""

                For j As Integer = 0 To Dgv.Columns.Count - 1
                    ' A Nothing cell value is written as an empty field. This loop has no per-cell
                    ' Try, so a failing cell aborts the whole save, closes the file and returns
                    ' False.
                    Spr3 = Convert.ToString(Dgv.Rows(i).Cells(j).Value)
                    Spr2 = Spr3
                    StrCnt = Dgv.Columns(j).Name
                    Do While (Spr2.Contains(vbNewLine))
                        nCnt = InStr(Spr2, vbNewLine)
                        Spr2 = Spr2.Substring(0, nCnt - 1) + " " + Spr2.Substring(nCnt + 1, Spr2.Length - nCnt - 1)
                    Loop

                    ' The format is looked up per cell from the column's Name. Alignment only
                    ' pads, so a value longer than the column width is written in full and shifts
                    ' the following columns.
                    EvntWrFormatter(StrCnt, ColFrmt, ColLine)

                    Spr4 += String.Format(ColFrmt, Spr2) + " "

                Next
                file.WriteLine(Spr4)
                ' Every 25 rows the ruler, title line and ruler are repeated, framed by blank
                ' lines.
                If (((i + 1) Mod 25) = 0) Then
                    file.WriteLine()
                    file.WriteLine(SpcSpl)
                    file.WriteLine(Spr1)
                    file.WriteLine(SpcSpl)
                    file.WriteLine()
                End If
            Next
            file.Close()


        Catch ex As Exception
            If file IsNot Nothing Then file.Close()
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, EvntSvFileTitle)
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Returns through ByRef a right-aligning format "{0,N}" and a ruler of N '=' characters for a
    ''' grid column Name. For example, "DtGrd_Col_EventNo" gives "{0,10}" and "==========".
    ''' </summary>
    Public Sub EvntWrFormatter(DtGrdName As String, ByRef StrFrmt As String, ByRef SubLine As String)
        Try
            Dim tmpSumStrBldr As New StringBuilder
            Dim frmtCnt As Integer = 0
            Dim tmpStrFrmt As String = ""
            ' A name not listed leaves frmtCnt at 0, which gives "{0,0}" (no padding) and an empty
            ' ruler.
            Select Case DtGrdName
                Case "DtGrd_Col_EventNo"
                    frmtCnt = 10
                Case "DtGrd_Col_Event"
                    frmtCnt = 55
                Case "DtGrd_Col_Date"
                    frmtCnt = 25
                Case "DtGrd_Col_Mode"
                    frmtCnt = 25
                Case "DtGrd_Col_State"
                    frmtCnt = 30
                Case "DtGrd_Col_GVolt"
                    frmtCnt = 50
                Case "DtGrd_Col_GCur"
                    frmtCnt = 50
                Case "DtGrd_Col_GFrq"
                    frmtCnt = 25
                Case "DtGrd_Col_GWatt"
                    frmtCnt = 30
                Case "DtGrd_Col_GPf"
                    frmtCnt = 25
                Case "DtGrd_Col_OilPrs"
                    frmtCnt = 30
                Case "DtGrd_Col_EngTemp"
                    frmtCnt = 30
                Case "DtGrd_Col_FlLvl"
                    frmtCnt = 25
                Case "DtGrd_Col_OilTemp"
                    frmtCnt = 30
                Case "DtGrd_Col_CnpyTemp"
                    frmtCnt = 30
                Case "DtGrd_Col_AmbTemp"
                    frmtCnt = 30
                Case "DtGrd_Col_EngSpd"
                    frmtCnt = 25
                Case "DtGrd_Col_BatVolt"
                    frmtCnt = 25
                Case "DtGrd_Col_AirDifPrs"
                    frmtCnt = 50
                Case "DtGrd_Col_AmbAirTemp"
                    frmtCnt = 30
                Case "DtGrd_Col_ExGasTemp"
                    frmtCnt = 30
                Case "DtGrd_Col_EngRunHours"
                    frmtCnt = 30
                Case "DtGrd_Col_SPN"
                    frmtCnt = 30
                Case "DtGrd_Col_FMI"
                    frmtCnt = 30
                Case "DtGrd_Col_MVolt"
                    frmtCnt = 50
                Case "DtGrd_Col_MFrq"
                    frmtCnt = 25
                Case "DtGrd_Col_ChrgVlt"
                    frmtCnt = 25
            End Select

            StrFrmt = "{0," + frmtCnt.ToString + "}"
            ' Insert with a count adds that many copies of "=" to the empty builder.
            SubLine = tmpSumStrBldr.Insert(0, "=", frmtCnt).ToString

        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then MsgBox("EvntWrFormatter() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
    ''' <summary>
    ''' Scales a raw integer reading into a decimal number. The number of decimals (DeciPnt) and an
    ''' extra step (multNo) depend on the measurement type and, for voltage, current and power, on
    ''' the ratio fields.
    ''' </summary>
    Private Function Convert_CalcTypeWithType(Value As Integer, tmpType As MB411_CalcTypes) As String
        Dim DeciPnt As Integer
        Dim multNo As Integer
        Dim AftTrfValue As String = ""
        Dim BfrTrfValue As Double
        Dim MnpltData As Double
        Dim unitStr As String = ""

        Select Case tmpType
            Case MB411_CalcTypes.VOLTt
                unitStr = "V"
                ' Voltage: a ratio up to 100 gives 1 decimal, 101 to 1000 gives 0 decimals with
                ' step 1, and larger ratios give 4 decimals with step 2 (up to 10000) or step 3.
                If (VoltTrfRatio < 101) Then
                    DeciPnt = 1
                    multNo = 0
                ElseIf (VoltTrfRatio < 1001) Then
                    DeciPnt = 0

                    multNo = 1
                Else
                    unitStr = "kV"
                    If (VoltTrfRatio < 10001) Then
                        DeciPnt = 4
                        multNo = 2

                    Else
                        DeciPnt = 4
                        multNo = 3

                    End If
                End If
            Case MB411_CalcTypes.CURRNTt
                unitStr = "A"
                ' Current bands end at 500, 5000 and 50000. Ratios above 50000 use 4 decimals and
                ' step 3.
                If (CurrTrfRatio < 501) Then
                    DeciPnt = 2
                    multNo = 0
                ElseIf (CurrTrfRatio < 5001) Then
                    DeciPnt = 2
                    multNo = 1
                ElseIf (CurrTrfRatio < 50001) Then
                    DeciPnt = 0
                    multNo = 2
                Else
                    unitStr = "kA"
                    DeciPnt = 4
                    multNo = 3

                End If
            Case MB411_CalcTypes.kWt, MB411_CalcTypes.kVArt, MB411_CalcTypes.kVAt
                If (tmpType = MB411_CalcTypes.kWt) Then
                    unitStr = "kW"
                ElseIf (tmpType = MB411_CalcTypes.kVArt) Then
                    unitStr = "kVAr"
                ElseIf (tmpType = MB411_CalcTypes.kVAt) Then
                    unitStr = "kVA"
                End If
                ' Power types share ratio bands with limits 1500, 15000, 150000, 1500000 and
                ' 15000000, using steps 0 to 5 in order. The three highest bands switch to the M
                ' units.
                If (ActRatio < 1501) Then
                    DeciPnt = 2
                    multNo = 0
                ElseIf (ActRatio < 15001) Then
                    DeciPnt = 2
                    multNo = 1
                ElseIf (ActRatio < 150001) Then
                    DeciPnt = 0
                    multNo = 2
                ElseIf (ActRatio < 1500001) Then
                    If (tmpType = MB411_CalcTypes.kWt) Then
                        unitStr = "MW"
                    ElseIf (tmpType = MB411_CalcTypes.kVArt) Then
                        unitStr = "MVAr"
                    ElseIf (tmpType = MB411_CalcTypes.kVAt) Then
                        unitStr = "MVA"
                    End If
                    DeciPnt = 5
                    multNo = 3
                ElseIf (ActRatio < 15000001) Then
                    If (tmpType = MB411_CalcTypes.kWt) Then
                        unitStr = "MW"
                    ElseIf (tmpType = MB411_CalcTypes.kVArt) Then
                        unitStr = "MVAr"
                    ElseIf (tmpType = MB411_CalcTypes.kVAt) Then
                        unitStr = "MVA"
                    End If
                    DeciPnt = 5
                    multNo = 4
                Else
                    If (tmpType = MB411_CalcTypes.kWt) Then
                        unitStr = "MW"
                    ElseIf (tmpType = MB411_CalcTypes.kVArt) Then
                        unitStr = "MVAr"
                    ElseIf (tmpType = MB411_CalcTypes.kVAt) Then
                        unitStr = "MVA"
                    End If
                    DeciPnt = 0
                    multNo = 5

                End If
            Case MB411_CalcTypes.COSt
                unitStr = " "
                DeciPnt = 3
                multNo = 0

            Case MB411_CalcTypes.FREQt
                unitStr = "Hz"
                DeciPnt = 2
                multNo = 0

            Case MB411_CalcTypes.HOURt
                unitStr = "Hr"

                DeciPnt = 1
                multNo = 0
            Case MB411_CalcTypes.TEMPt
                unitStr = "°C"
                If (UseFahrenheit) Then unitStr = "°F"
                DeciPnt = 1
                multNo = 0
                'Static Decimal Point Values
            Case MB411_CalcTypes.ONEDOTt
                unitStr = " "
                DeciPnt = 1
                multNo = 0
            Case MB411_CalcTypes.ONEDWt
                unitStr = " "
                DeciPnt = 0
                multNo = 1
            Case MB411_CalcTypes.kWht
                unitStr = "kWh"
                DeciPnt = 1
                multNo = 0
            Case MB411_CalcTypes.kVArht
                unitStr = "kVArh"
                DeciPnt = 1
                multNo = 0
            Case MB411_CalcTypes.RATEt
                unitStr = "%"
                DeciPnt = 1
                multNo = 0
            Case MB411_CalcTypes.ChnkWht
                unitStr = "kWh"
                DeciPnt = 1
                multNo = 0
            Case MB411_CalcTypes.ChnkVArht
                unitStr = "kVArh"
                DeciPnt = 1
                multNo = 0
            Case Else
                unitStr = " "
                DeciPnt = 0
                multNo = 0
        End Select

        ' The "/" operator always divides in floating point, so an Integer reading keeps its
        ' fraction. Trace: Value 2305 with DeciPnt 1 gives 230.5 and the string "230.5", with the
        ' decimal mark following the current culture.
        Select Case DeciPnt
            Case 0
                BfrTrfValue = Value
                AftTrfValue = BfrTrfValue.ToString
            Case 1
                BfrTrfValue = Value / 10
                ' The "#." patterns print no leading zero, so 0.5 becomes ".5". This string only
                ' feeds funcDontWrite.
                AftTrfValue = BfrTrfValue.ToString("#.0")
            Case 2
                BfrTrfValue = Value / 100
                AftTrfValue = BfrTrfValue.ToString("#.00")
            Case 3
                BfrTrfValue = Value / 1000
                AftTrfValue = BfrTrfValue.ToString("#.000")
            Case 4
                BfrTrfValue = Value / 10000
                AftTrfValue = BfrTrfValue.ToString("#.0000")
            Case 5
                BfrTrfValue = Value / 100000
                AftTrfValue = BfrTrfValue.ToString("#.00000")
        End Select

        'Enter Multiplier With Rnd Functions
        Select Case multNo
            ' Steps 1 to 4 pass the formatted string and the step number to funcDontWrite, and its
            ' result becomes the value.
            Case 1
                MnpltData = funcDontWrite(AftTrfValue, 1)
            Case 2
                MnpltData = funcDontWrite(AftTrfValue, 2)
            Case 3
                MnpltData = funcDontWrite(AftTrfValue, 3)
            Case 4
                MnpltData = funcDontWrite(AftTrfValue, 4)
            ' Step 0 and step 5 (the top power band) keep the scaled value unchanged. With DeciPnt
            ' 0 in the top band, that value is the raw reading.
            Case Else
                MnpltData = BfrTrfValue
        End Select

        Dim strRtrn As String

        ' Double.ToString drops trailing zeros, so 230.50 returns as "230.5", and the text follows
        ' the current culture.
        strRtrn = MnpltData.ToString
        Return strRtrn

    End Function

End Class
End Namespace
