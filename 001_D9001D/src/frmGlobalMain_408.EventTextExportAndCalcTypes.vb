' Writes an event grid to a fixed-width text report and turns raw register integers into scaled
' measurement text. EventListSaveToText walks the grid's columns and rows. For each column it asks
' EvntWrFormatter for a right-aligned width format and a matching "=" underline, so the header and
' the data line up. Convert_CalcTypeWithType and Convert_CalcType pick a unit and two counts from
' the measurement type and the form's ratio fields (VoltTrfRatio, CurrTrfRatio, ActRatio). They
' divide the value by a power of ten, format it, then have funcDontWrite cut trailing characters
' to reduce precision. Both converters read those form fields each time they run, so a result
' follows whatever ratios are set at that moment.
Imports System.IO
Namespace D9001D
Partial Public Class frmGlobalMain_408
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True when the whole report is written. Returns False after any exception, and shows
    ''' the exception's message in a message box titled EvntSvFileTitle. The report has four header
    ''' lines, a blank line, a title block and then the data rows, with the title block repeated
    ''' after every 25th row.
    ''' </summary>
    Public Function EventListSaveToText(ByVal filename As String, ByVal Dgv As DataGridView) As Boolean
        ' Declared outside the Try so the Catch can close a file opened before the failure; it
        ' stays Nothing if the StreamWriter constructor itself throws.
        Dim Fs As StreamWriter = Nothing
        Try
            Dim FrmStrPart As String = ""
            Dim StrLinePart As String = ""
            Dim ColName As String = ""
            Dim SubLine As String = ""
            Dim SubLineFormat As String = ""
            Dim StrLine As String = ""
            Dim RowLine As String = ""
            ' Holds the 1-based InStr position of a CR LF pair while line breaks inside a cell are
            ' being replaced.
            Dim CrLf_Handler As Integer = 0
            Dim StrLine_foCrLf As String = ""
            ' The second argument False overwrites an existing file, so exporting twice to the same
            ' name keeps only the second report.
            Fs = New StreamWriter(filename, False, System.Text.Encoding.UTF8)

            ' Header labels are right-aligned in 20 characters and values left-aligned in 25; the
            ' device type is shown as four hexadecimal digits, so 26 becomes "001A".
            StrLine = String.Format("{0,20}{1,-25}", "Device Type : ", DevTypInfo(0).ToString("X4"))
            Fs.WriteLine(StrLine)
            StrLine = String.Format("{0,20}{1,-25}", "Device Address : ", MBSlvAddrVar)
            Fs.WriteLine(StrLine)
            ' Date and time come from the same FileSaveTime value, split across two lines by the
            ' custom formats dd.MM.yy and HH.mm.ss.
            StrLine = String.Format("{0,20}{1,-25:dd.MM.yy}", "File Save Date : ", FileSaveTime)
            Fs.WriteLine(StrLine)
            StrLine = String.Format("{0,20}{1,-25:HH.mm.ss}", "File Save Time : ", FileSaveTime)
            Fs.WriteLine(StrLine)
            Fs.WriteLine()

            StrLine = ""
            FrmStrPart = ""
            SubLineFormat = ""
            ColName = ""

            ' Builds the title line and the underline in one pass so both use the same widths.
            ' Every field, the last one included, is followed by one space, which keeps columns
            ' apart even when a text fills its whole width.
            For i As Integer = 0 To Dgv.Columns.Count - 1
                ColName = Dgv.Columns(i).Name         'Get Column Name
                EvntWrFormatter(ColName, FrmStrPart, SubLineFormat)   'Get Entry Format and Underline Format
                ' The alignment in "{0,n}" only pads on the left; a header longer than n
                ' characters is written whole and shifts every column after it.
                StrLinePart = StrLinePart & String.Format(FrmStrPart, Dgv.Columns(i).HeaderText) & " "
                ' The underline is itself formatted into the same width, so it is exactly as long
                ' as the padded header field above it.
                SubLine = SubLine & String.Format(FrmStrPart, SubLineFormat) & " "
            Next i
            ' The title block is underline, titles, underline, blank line; the same writes are
            ' repeated inside the row loop.
            Fs.WriteLine(SubLine)
            Fs.WriteLine(StrLinePart)      'Write 1.Line of "TextFile" --> Title Lines
            Fs.WriteLine(SubLine)
            Fs.WriteLine()

            CrLf_Handler = 0
            ' Stops at RowCount - 2, so the last row of the grid is never written; a grid with
            ' zero or one row gives a report with headers only.
            For x As Integer = 0 To Dgv.RowCount - 2

                RowLine = ""

                For y As Integer = 0 To Dgv.Columns.Count - 1   'TextFile
                    ' A cell whose Value is Nothing is written as an empty field. A cell that fails
                    ' ends the save in the Catch, which closes the file and returns False.
                    StrLine = Convert.ToString(Dgv.Rows(x).Cells(y).Value)   'Take data from RowCell and write to StrLine.
                    StrLine_foCrLf = StrLine
                    ColName = Dgv.Columns(y).Name         'Get Column Name

                    ' Each CR LF pair becomes one space so a multi-line cell stays on a single
                    ' report line. Example: "Low" CR LF "Oil" has its CR at InStr position 4, and
                    ' the text before it and the text after the LF join as "Low Oil". A lone CR or
                    ' LF is not matched and is written as it is.
                    Do While (StrLine_foCrLf.Contains(ControlChars.CrLf))
                        CrLf_Handler = InStr(StrLine_foCrLf, vbCrLf)
                        ' InStr is 1-based, so CrLf_Handler - 1 characters come before the CR and
                        ' the 0-based index CrLf_Handler is the LF. The second Substring starts
                        ' just after the LF and takes the rest of the string.
                        StrLine_foCrLf = StrLine_foCrLf.Substring(0, CrLf_Handler - 1) & " " & StrLine_foCrLf.Substring(CrLf_Handler + 1, StrLine_foCrLf.Length - CrLf_Handler - 1)
                    Loop
                    ' The format is looked up again for each cell by column name, so each data
                    ' field gets the width of its header column.
                    EvntWrFormatter(ColName, FrmStrPart, SubLineFormat)   'Get Entry Format and Underline Format
                    ' Each data field is padded to its column width and followed by one space,
                    ' matching the layout of the title line.
                    RowLine = RowLine & String.Format(FrmStrPart, StrLine_foCrLf) & " "
                Next y
                Fs.WriteLine(RowLine)

                ' After every 25th data row (x = 24, 49, ...) a blank line and the title block are
                ' written again, so long reports keep their headings in view.
                If (x + 1) Mod 25 = 0 Then
                    Fs.WriteLine()
                    Fs.WriteLine(SubLine)    'Write Titles
                    Fs.WriteLine(StrLinePart)
                    Fs.WriteLine(SubLine)
                    Fs.WriteLine()
                End If
            Next x

            ' Close flushes the buffered text; the report is complete on disk only after this
            ' call.
            Fs.Close()
            Return True
        Catch ex As Exception
            ' Close flushes whatever was written before the failure, so a partial report stays in
            ' the file.
            If Fs IsNot Nothing Then Fs.Close()
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, EvntSvFileTitle)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Passes back, through the two ByRef arguments, a composite format "{0,width}" and an
    ''' underline of width "=" characters for the named grid column. For example,
    ''' "DtGrd_Col_EventNo" gives "{0,10}" and ten "=" characters. A name not listed leaves the
    ''' width at 0, which gives "{0,0}" (no padding) and an empty underline. The empty Catch leaves
    ''' both arguments as the caller passed them if anything throws.
    ''' </summary>
    Public Sub EvntWrFormatter(ByVal DtGrdName As String, ByRef StrFrmt As String, ByRef SubLine As String)

        Try
            Dim sb As New System.Text.StringBuilder()
            Dim DataGrid_Width As Integer = 0
            Dim ValGet As String = ""
            ' Widths are matched on the column's Name, not its HeaderText, so a column whose Name
            ' is not in this list is written unpadded.
            Select Case DtGrdName
                Case "DtGrd_Col_EventNo"
                    DataGrid_Width = 10
                Case "DtGrd_Col_Event"
                    DataGrid_Width = 55
                Case "DtGrd_Col_Date"
                    DataGrid_Width = 25
                Case "DtGrd_Col_Mode"
                    DataGrid_Width = 25
                Case "DtGrd_Col_State"
                    DataGrid_Width = 30
                Case "DtGrd_Col_GVolt"
                    DataGrid_Width = 50
                Case "DtGrd_Col_GCur"
                    DataGrid_Width = 50
                Case "DtGrd_Col_GFrq"
                    DataGrid_Width = 25
                Case "DtGrd_Col_GWatt"
                    DataGrid_Width = 30
                Case "DtGrd_Col_GPf"
                    DataGrid_Width = 25
                Case "DtGrd_Col_OilPrs"
                    DataGrid_Width = 30
                Case "DtGrd_Col_EngTemp"
                    DataGrid_Width = 30
                Case "DtGrd_Col_FlLvl"
                    DataGrid_Width = 25
                Case "DtGrd_Col_OilTemp"
                    DataGrid_Width = 30
                Case "DtGrd_Col_CnpyTemp"
                    DataGrid_Width = 30
                Case "DtGrd_Col_AmbTemp"
                    DataGrid_Width = 30
                Case "DtGrd_Col_EngSpd"
                    DataGrid_Width = 25
                Case "DtGrd_Col_BatVolt"
                    DataGrid_Width = 25
                Case "DtGrd_Col_AirDifPrs"
                    DataGrid_Width = 50
                Case "DtGrd_Col_AmbAirTemp"
                    DataGrid_Width = 30
                Case "DtGrd_Col_ExGasTemp"
                    DataGrid_Width = 30
                Case "DtGrd_Col_EngRunHours"
                    DataGrid_Width = 30
                Case "DtGrd_Col_SPN"
                    DataGrid_Width = 30
                Case "DtGrd_Col_FMI"
                    DataGrid_Width = 30
                Case "DtGrd_Col_MVolt"
                    DataGrid_Width = 50
                Case "DtGrd_Col_MFrq"
                    DataGrid_Width = 25
                Case "DtGrd_Col_ChrgVlt"
                    DataGrid_Width = 25
            End Select

            ' A positive alignment right-aligns the text, so every report column is
            ' right-justified within its width.
            StrFrmt = "{0," & DataGrid_Width.ToString & "}"
            ' StringBuilder.Insert with a count inserts "=" that many times at position 0; for
            ' width 0 the result is empty.
            SubLine = sb.Insert(0, "=", DataGrid_Width).ToString()

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Uses the same scaling as Convert_CalcType, but takes a Long and the type directly instead of
    ''' reading Calc_DisplayTypes, and returns the number text without a unit. NumDec is both the
    ''' power of ten the raw value is divided by and the number of decimals shown. NumDigits is how
    ''' many trailing characters funcDontWrite then cuts from that text.
    ''' </summary>
    Private Function Convert_CalcTypeWithType(ByVal Value As Long, ByVal tmpType As MB411_CalcTypes) As String

        '**********************************************************
        ' Function    : Converts calculated register value to its real value.
        ' Explanation: Register value divided by 10 to the power of NumDec
        '  gives the real value of the measurand.
        '**********************************************************

        Dim OutputValue As String = ""
        Dim UnitString As String = ""
        Dim NumDec As Integer = 0
        Dim NumDigits As Integer = 0
        Dim tmpValue As Double
        Dim tmpString As String = ""
        Dim tmpVal As Double

        Select Case tmpType
            Case MB411_CalcTypes.VOLTt

                UnitString = "V"
                ' For voltage, a ratio up to 100 shows one decimal, and 101 to 1000 drops the last
                ' digit (2345 gives 234). Above 1000, 123456 reads as 12.3456, which is cut to
                ' 12.34 for a ratio up to 10000 and to 12.3 beyond that.
                If (VoltTrfRatio < 101) Then
                    NumDec = 1 : NumDigits = 0
                ElseIf (VoltTrfRatio < 1001) Then
                    NumDec = 0 : NumDigits = 1
                Else
                    UnitString = "kV"
                    If (VoltTrfRatio < 10001) Then
                        NumDec = 4 : NumDigits = 2
                    Else
                        NumDec = 4 : NumDigits = 3
                    End If
                End If

            Case MB411_CalcTypes.CURRNTt

                UnitString = "A"
                ' For current, a CurrTrfRatio up to 10 turns 1234 into "1.234". Up to 100 that is
                ' cut to 1.23, and up to 1000 to 1.2. Up to 10000 the raw integer loses its last
                ' three digits (12345 gives 12). Above that the value gets six decimals and is cut
                ' by four, so 1234567 gives 1.23.
                If (CurrTrfRatio < 11) Then
                    NumDec = 3 : NumDigits = 0
                ElseIf (CurrTrfRatio < 101) Then
                    NumDec = 3 : NumDigits = 1
                ElseIf (CurrTrfRatio < 1001) Then
                    NumDec = 3 : NumDigits = 2
                ElseIf (CurrTrfRatio < 10001) Then
                    NumDec = 0 : NumDigits = 3
                Else
                    UnitString = "kA"
                    NumDec = 6 : NumDigits = 4
                End If

                'القدره
            Case MB411_CalcTypes.kVAt, MB411_CalcTypes.kVArt, MB411_CalcTypes.kWt
                ' The three power types share one scaling table; only the unit text differs, and
                ' it takes the M prefix once ActRatio exceeds 1000.
                If (tmpType = MB411_CalcTypes.kWt) Then
                    UnitString = "kW"
                ElseIf (tmpType = MB411_CalcTypes.kVArt) Then
                    UnitString = "kVAr"
                ElseIf (tmpType = MB411_CalcTypes.kVAt) Then
                    UnitString = "kVA"
                End If


                ' With ActRatio 50, 12345 becomes 123.45 and is cut to 123.4; with ActRatio 500 it
                ' becomes 123. With 5000, 123456 becomes 1.23456 and is cut to 1.23; with 50000 it
                ' is cut to 1.2. Above 100000 the raw integer loses five digits, so 1234567 gives
                ' 12.
                If (ActRatio < 101) Then
                    NumDec = 2 : NumDigits = 1
                ElseIf (ActRatio < 1001) Then
                    NumDec = 0 : NumDigits = 2
                ElseIf (ActRatio < 10001) Then
                    If (tmpType = MB411_CalcTypes.kWt) Then
                        UnitString = "MW"
                    ElseIf (tmpType = MB411_CalcTypes.kVArt) Then
                        UnitString = "MVAr"
                    ElseIf (tmpType = MB411_CalcTypes.kVAt) Then
                        UnitString = "MVA"
                    End If
                    NumDec = 5 : NumDigits = 3
                ElseIf (ActRatio < 100001) Then
                    If (tmpType = MB411_CalcTypes.kWt) Then
                        UnitString = "MW"
                    ElseIf (tmpType = MB411_CalcTypes.kVArt) Then
                        UnitString = "MVAr"
                    ElseIf (tmpType = MB411_CalcTypes.kVAt) Then
                        UnitString = "MVA"
                    End If
                    NumDec = 5 : NumDigits = 4
                Else
                    If (tmpType = MB411_CalcTypes.kWt) Then
                        UnitString = "MW"
                    ElseIf (tmpType = MB411_CalcTypes.kVArt) Then
                        UnitString = "MVAr"
                    ElseIf (tmpType = MB411_CalcTypes.kVAt) Then
                        UnitString = "MVA"
                    End If
                    NumDec = 0 : NumDigits = 5
                End If

            Case MB411_CalcTypes.COSt
                UnitString = " "
                NumDec = 3 : NumDigits = 0
            Case MB411_CalcTypes.FREQt
                UnitString = "Hz"
                NumDec = 2 : NumDigits = 0
            Case MB411_CalcTypes.HOURt
                UnitString = "Hr"
                NumDec = 1 : NumDigits = 0
            Case MB411_CalcTypes.TEMPt
                UnitString = "°C"
                If UseFahrenheit Then
                    UnitString = "°F"
                End If
                NumDec = 1 : NumDigits = 0
            Case MB411_CalcTypes.ONEDOTt
                UnitString = " "
                NumDec = 1 : NumDigits = 0
            Case MB411_CalcTypes.ONEDWt
                UnitString = " "
                NumDec = 0 : NumDigits = 1
            Case MB411_CalcTypes.kWht
                UnitString = "kWh"
                NumDec = 1 : NumDigits = 0
            Case MB411_CalcTypes.kVArht
                UnitString = "kVArh"
                NumDec = 1 : NumDigits = 0
            Case MB411_CalcTypes.RATEt
                UnitString = "%"
                NumDec = 1 : NumDigits = 0
            Case Else
                UnitString = " "
                NumDec = 0 : NumDigits = 0
        End Select
        ' The division by 10 ^ NumDec is done in Double, and the fixed format pads to exactly
        ' NumDec decimals, so 5 with NumDec 2 becomes "0.05". The decimal separator comes from the
        ' current culture.
        Select Case NumDec
            Case 0
                tmpValue = Value
                tmpString = tmpValue.ToString
            Case 1
                tmpValue = Value / (10 ^ 1)
                tmpString = tmpValue.ToString("0.0")
            Case 2
                tmpValue = Value / (10 ^ 2)
                tmpString = tmpValue.ToString("0.00")
            Case 3
                tmpValue = Value / (10 ^ 3)
                tmpString = tmpValue.ToString("0.000")
            Case 4
                tmpValue = Value / (10 ^ 4)
                tmpString = tmpValue.ToString("0.0000")
            Case 5
                tmpValue = Value / (10 ^ 5)
                tmpString = tmpValue.ToString("0.00000")
            Case 6
                tmpValue = Value / (10 ^ 6)
                tmpString = tmpValue.ToString("0.000000")
        End Select
        ' With NumDigits 0 the formatted text is returned unchanged, trailing zeros included (such
        ' as "1.500"). Otherwise the cut text is parsed back to a Double and formatted again,
        ' which drops trailing zeros, so "1.50" becomes "1.5".
        Select Case NumDigits
            Case 1
                tmpVal = funcDontWrite(tmpString, 1)
                OutputValue = tmpVal.ToString
            Case 2
                tmpVal = funcDontWrite(tmpString, 2)
                OutputValue = tmpVal.ToString
            Case 3
                tmpVal = funcDontWrite(tmpString, 3)
                OutputValue = tmpVal.ToString
            Case 4
                tmpVal = funcDontWrite(tmpString, 4)
                OutputValue = tmpVal.ToString
            Case 5
                tmpVal = funcDontWrite(tmpString, 5)
                OutputValue = tmpVal.ToString
            Case Else
                OutputValue = tmpString
        End Select
        Return OutputValue


    End Function

    ''' <summary>
    ''' Reads the measurement type for slot indx from Calc_DisplayTypes and appends the unit
    ''' directly to the number, as in "12.34kV". For COSt, ONEDOTt, ONEDWt and any other type the
    ''' unit is a single space, so the text ends in a space. Hours use "h" here.
    ''' </summary>
    Private Function Convert_CalcType(ByVal Value As Integer, ByVal indx As Integer) As String

        '**********************************************************
        ' Function    : Converts calculated register value to its real value,
        '  including the unit.
        ' Explanation: Register value divided by 10 to the power of NumDec
        '  gives the real value of the measurand.
        '**********************************************************

        Dim OutputValue As String = ""
        Dim UnitString As String = ""
        Dim NumDec As Integer = 0
        Dim NumDigits As Integer = 0
        Dim tmpValue As Double
        Dim tmpString As String = ""
        Dim tmpVal As Double

        ' Calc_DisplayTypes(indx) is read again in each comparison of the power branch below, not
        ' held in a local variable.
        Select Case Calc_DisplayTypes(indx)
            Case MB411_CalcTypes.VOLTt

                UnitString = "V"
                If (VoltTrfRatio < 101) Then
                    NumDec = 1 : NumDigits = 0
                ElseIf (VoltTrfRatio < 1001) Then
                    NumDec = 0 : NumDigits = 1
                Else
                    UnitString = "kV"
                    If (VoltTrfRatio < 10001) Then
                        NumDec = 4 : NumDigits = 2
                    Else
                        NumDec = 4 : NumDigits = 3
                    End If
                End If

            Case MB411_CalcTypes.CURRNTt

                UnitString = "A"
                If (CurrTrfRatio < 11) Then
                    NumDec = 3 : NumDigits = 0
                ElseIf (CurrTrfRatio < 101) Then
                    NumDec = 3 : NumDigits = 1
                ElseIf (CurrTrfRatio < 1001) Then
                    NumDec = 3 : NumDigits = 2
                ElseIf (CurrTrfRatio < 10001) Then
                    NumDec = 0 : NumDigits = 3
                Else
                    UnitString = "kA"
                    NumDec = 6 : NumDigits = 4
                End If

                'القدره
            Case MB411_CalcTypes.kVAt, MB411_CalcTypes.kVArt, MB411_CalcTypes.kWt
                If (Calc_DisplayTypes(indx) = MB411_CalcTypes.kWt) Then
                    UnitString = "kW"
                ElseIf (Calc_DisplayTypes(indx) = MB411_CalcTypes.kVArt) Then
                    UnitString = "kVAr"
                ElseIf (Calc_DisplayTypes(indx) = MB411_CalcTypes.kVAt) Then
                    UnitString = "kVA"
                End If


                If (ActRatio < 101) Then
                    NumDec = 2 : NumDigits = 1
                ElseIf (ActRatio < 1001) Then
                    NumDec = 0 : NumDigits = 2
                ElseIf (ActRatio < 10001) Then
                    If (Calc_DisplayTypes(indx) = MB411_CalcTypes.kWt) Then
                        UnitString = "MW"
                    ElseIf (Calc_DisplayTypes(indx) = MB411_CalcTypes.kVArt) Then
                        UnitString = "MVAr"
                    ElseIf (Calc_DisplayTypes(indx) = MB411_CalcTypes.kVAt) Then
                        UnitString = "MVA"
                    End If
                    NumDec = 5 : NumDigits = 3
                ElseIf (ActRatio < 100001) Then
                    If (Calc_DisplayTypes(indx) = MB411_CalcTypes.kWt) Then
                        UnitString = "MW"
                    ElseIf (Calc_DisplayTypes(indx) = MB411_CalcTypes.kVArt) Then
                        UnitString = "MVAr"
                    ElseIf (Calc_DisplayTypes(indx) = MB411_CalcTypes.kVAt) Then
                        UnitString = "MVA"
                    End If
                    NumDec = 5 : NumDigits = 4
                Else
                    If (Calc_DisplayTypes(indx) = MB411_CalcTypes.kWt) Then
                        UnitString = "MW"
                    ElseIf (Calc_DisplayTypes(indx) = MB411_CalcTypes.kVArt) Then
                        UnitString = "MVAr"
                    ElseIf (Calc_DisplayTypes(indx) = MB411_CalcTypes.kVAt) Then
                        UnitString = "MVA"
                    End If
                    NumDec = 0 : NumDigits = 5
                End If

            Case MB411_CalcTypes.COSt
                UnitString = " "
                NumDec = 3 : NumDigits = 0
            Case MB411_CalcTypes.FREQt
                UnitString = "Hz"
                NumDec = 2 : NumDigits = 0
            Case MB411_CalcTypes.HOURt
                UnitString = "h"
                NumDec = 1 : NumDigits = 0
            Case MB411_CalcTypes.TEMPt
                UnitString = "°C"
                ' Only the unit text follows UseFahrenheit; the value gets the same one-decimal
                ' scaling either way, and no conversion is done here.
                If UseFahrenheit Then
                    UnitString = "°F"
                End If
                NumDec = 1 : NumDigits = 0
            Case MB411_CalcTypes.ONEDOTt
                UnitString = " "
                NumDec = 1 : NumDigits = 0
            Case MB411_CalcTypes.ONEDWt
                UnitString = " "
                NumDec = 0 : NumDigits = 1
            Case MB411_CalcTypes.kWht
                UnitString = "kWh"
                NumDec = 1 : NumDigits = 0
            Case MB411_CalcTypes.kVArht
                UnitString = "kVArh"
                NumDec = 1 : NumDigits = 0
            Case MB411_CalcTypes.RATEt
                UnitString = "%"
                NumDec = 1 : NumDigits = 0
            Case Else
                UnitString = " "
                NumDec = 0 : NumDigits = 0
        End Select
        Select Case NumDec
            Case 0
                tmpValue = Value
                tmpString = tmpValue.ToString
            Case 1
                tmpValue = Value / (10 ^ 1)
                tmpString = tmpValue.ToString("0.0")
            Case 2
                tmpValue = Value / (10 ^ 2)
                tmpString = tmpValue.ToString("0.00")
            Case 3
                tmpValue = Value / (10 ^ 3)
                tmpString = tmpValue.ToString("0.000")
            Case 4
                tmpValue = Value / (10 ^ 4)
                tmpString = tmpValue.ToString("0.0000")
            Case 5
                tmpValue = Value / (10 ^ 5)
                tmpString = tmpValue.ToString("0.00000")
            Case 6
                tmpValue = Value / (10 ^ 6)
                tmpString = tmpValue.ToString("0.000000")
        End Select
        ' A negative value can be cut down to its sign. For example, -5 with NumDec 0 and
        ' NumDigits 1 leaves "-", which funcDontWrite turns into 0, so the output is "0" plus the
        ' unit.
        Select Case NumDigits
            Case 1
                tmpVal = funcDontWrite(tmpString, 1)
                OutputValue = tmpVal.ToString & UnitString
            Case 2
                tmpVal = funcDontWrite(tmpString, 2)
                OutputValue = tmpVal.ToString & UnitString
            Case 3
                tmpVal = funcDontWrite(tmpString, 3)
                OutputValue = tmpVal.ToString & UnitString
            Case 4
                tmpVal = funcDontWrite(tmpString, 4)
                OutputValue = tmpVal.ToString & UnitString
            Case 5
                tmpVal = funcDontWrite(tmpString, 5)
                OutputValue = tmpVal.ToString & UnitString
            Case Else
                OutputValue = tmpString & UnitString
        End Select
        Return OutputValue

    End Function

    ''' <summary>
    ''' Takes its text ByRef but never changes it. Returns the cut text as a Double, parsed with the
    ''' current culture to match the formatting above.
    ''' </summary>
    Private Function funcDontWrite(ByRef tmpValueString As String, ByVal caseValue As Integer) As Double

        Dim tmpLen As Integer = tmpValueString.Length
        ' Drops the last caseValue characters of the formatted text, which cuts off digits without
        ' rounding. Example: "12.3456" with caseValue 2 gives "12.34". A string shorter than
        ' caseValue characters is trimmed entirely.
        Dim tmpSubString As String = tmpValueString.Substring(0, Math.Max(tmpLen - caseValue, 0))

        ' An empty result or a lone minus sign is returned as 0 instead of being parsed: "7" cut
        ' by 1 gives "" and "-7" cut by 1 gives "-".
        If tmpSubString = "" Then
            Return 0
        ElseIf tmpSubString = "-" Then
            Return 0
        Else : Return Convert.ToDouble(tmpSubString)
        End If

    End Function

End Class
End Namespace
