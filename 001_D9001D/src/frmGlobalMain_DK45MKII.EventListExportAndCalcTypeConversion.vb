' Exports the event grid to a semicolon-separated file or a fixed-width text file, turns raw
' integer readings into scaled strings with unit suffixes, and starts an LCD picture read. Both
' exporters write the same four info lines from MBVariable and FileSaveTime, then the column
' titles, then one line per grid row except the last, and repeat the title block after every 25
' rows. The text exporter asks EvntWrFormatter for each column's width, keyed by the column Name,
' for both the titles and the data. The two converters share one scheme: a unit and two codes are
' chosen from the measurement type and a ratio field, then low bits are cleared and the value is
' divided by a power of ten. Read_LcdPic sets read parameters, reads holding registers, and draws
' only when the read returns 1.
Imports System.IO
Imports System.Text
Imports System.IO.Ports
Imports System.Math

Namespace D9001D
Partial Public Class frmGlobalMain_DK45MKII
    Inherits System.Windows.Forms.Form

    ' EVENT LIST DB/FILE CONVERT VARS 


    ''' <summary>
    ''' Writes the event grid as semicolon-separated text and returns True only when the whole write
    ''' completes. The file is opened for overwriting, so saving to an existing name replaces its
    ''' old content.
    ''' </summary>
    Public Function EventListSaveToCSV(ByVal filename As String, ByVal Dgv As DataGridView) As Boolean

        ' Update 04-02-16
        ' ---------------------
        Dim valstr As String = ""
        ' Every field, including the last one on a line, is followed by this separator, so each
        ' written line ends with a trailing semicolon.
        Dim sepStr As String = ";"
        ' Val1 collects the quoted column titles once and is kept, so the same header line can be
        ' written again after every 25 rows.
        Dim Val1 As String = ""
        ' Val2 holds one cell's text after its line breaks are flattened, and Cnt holds the
        ' position of the line break being removed.
        Dim Val2 As String = ""
        Dim ColName As String = ""
        Dim SubLine As String = ""
        Dim Cnt As Integer = 0
        Dim sw As StreamWriter

        Try

            ' The file is written as UTF-8, and the False argument overwrites rather than appends.
            sw = New StreamWriter(filename, False, Encoding.UTF8)

            'Writing headers and info texts
            valstr = "" & """Device Type : """ & sepStr & """" & MBVariable.DevTypInfo(0).ToString("X4") & """" & sepStr
            ' Label and value are each wrapped in double quotes; the Device Type value is
            ' DevTypInfo(0) as four uppercase hex digits, so 255 is written as "00FF".
            sw.WriteLine(valstr)
            valstr = "" & """Device Address : """ & sepStr & """" & MBVariable.MBSlvAddrVar.ToString() & """" & sepStr
            sw.WriteLine(valstr)
            ' The date and time lines both format the same FileSaveTime field, one as two-digit
            ' day, month and year and one as 24-hour hours, minutes and seconds, so the two always
            ' describe one moment.
            valstr = "" & """File Save Date : """ & sepStr & """" & String.Format("{0:dd.MM.yy}", FileSaveTime) + """" & sepStr
            sw.WriteLine(valstr)
            valstr = "" & """File Save Time : """ & sepStr & """" & String.Format("{0:HH.mm.ss}", FileSaveTime) + """" & sepStr
            sw.WriteLine(valstr)
            ' The blank line separates the info block from the table.
            sw.WriteLine()

            'Writing column header
            valstr = ""
            ' Titles are taken in Columns collection order, not on-screen DisplayIndex order, and
            ' Visible is not checked, so hidden columns are exported too.
            For i As Integer = 0 To Dgv.Columns.Count - 1
                ' DtGrd_Col_EventNo, DtGrd_Col_Event, DtGrd_Col_Date, DtGrd_Col_Mode, DtGrd_Col_State, DtGrd_Col_GVolt, DtGrd_Col_GCur
                ' DtGrd_Col_GFrq, DtGrd_Col_GWatt, DtGrd_Col_GPf, DtGrd_Col_OilPrs, DtGrd_Col_EngTemp, DtGrd_Col_FlLvl, DtGrd_Col_OilTemp
                ' DtGrd_Col_CnpyTemp, DtGrd_Col_AmbTemp, DtGrd_Col_EngSpd, DtGrd_Col_BatVolt, DtGrd_Col_AirDifPrs, DtGrd_Col_AmbAirTemp, DtGrd_Col_ExGasTemp, DtGrd_Col_EngRunHours DtGrd_Col_SPN,DtGrd_Col_FMI
                Val1 = Val1 & """" & String.Format("{0}", Dgv.Columns(i).HeaderText) & """" & sepStr
            Next
            sw.WriteLine(Val1)


            Cnt = 0
            ' Rows 0 to RowCount - 2 are written, so the grid's last row is never exported; with
            ' zero or one row only the info lines and the header are written.
            For j = 0 To Dgv.RowCount - 2
                SubLine = ""
                For i As Integer = 0 To Dgv.Columns.Count - 1
                    Try

                        ' The value is turned into text by Convert.ToString with the current
                        ' culture, not by the grid's cell formatting, so a format set on a column
                        ' does not reach the file.
                        valstr = Convert.ToString(Dgv.Rows(j).Cells(i).Value)
                        Val2 = valstr

                        ' InStr is 1-based, so Cnt is the 1-based position of the CR, which is
                        ' also the 0-based index of the LF; the second Substring starts just after
                        ' the LF. For "ab" & vbCrLf & "cd" (length 6), Cnt is 3 and the result is
                        ' "ab cd". A lone CR or LF is not replaced, since only the pair is
                        ' searched for.
                        Do While Val2.Contains(vbCrLf)
                            Cnt = InStr(Val2, vbCrLf)
                            Val2 = Val2.Substring(0, Cnt - 1) & " " & Val2.Substring(Cnt + 1, Val2.Length - (Cnt) - 1)
                        Loop

                        ' A row with the values a, b and c becomes "a";"b";"c"; on one line.
                        SubLine = SubLine & """" & String.Format("{0}", Val2) & """" & sepStr
                    Catch ex As Exception
                        ' A cell with no value is written as an empty field. A cell that throws
                        ' shows a message and adds no field.
                        MsgBox(ex.Message, MsgBoxStyle.Exclamation)
                    End Try
                Next
                sw.WriteLine(SubLine)

                ' After each 25th data row (j = 24, 49, ...) a blank line and the header line are
                ' written again; if the row count is an exact multiple of 25, the file ends with
                ' such a block.
                If (j + 1) Mod 25 = 0 Then
                    sw.WriteLine()
                    sw.WriteLine(Val1)
                End If
            Next
            ' Close flushes the buffered text, so the file is only complete on disk after this
            ' call.
            sw.Close()

        Catch ex As Exception
            ' Any failure outside a single cell, such as opening the file, lands here; the message
            ' box uses EvntSvFileTitle as its caption.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, EvntSvFileTitle)
            Return False
        End Try

        Return True
    End Function


    ''' <summary>
    ''' Writes the same grid as fixed-width columns and overwrites the file. Column widths come from
    ''' EvntWrFormatter, keyed by the column's Name, not its HeaderText.
    ''' </summary>
    Public Function EventListSaveToText(ByVal filename As String, ByVal Dgv As DataGridView) As Boolean

        ' Starting at Nothing lets the Catch tell whether the file was opened before it closes it.
        Dim sw As StreamWriter = Nothing
        ' ln holds the titles line and ln2 the underline line; both are built once and reused for
        ' the block repeated every 25 rows, while ln3 is rebuilt for each data row.
        Dim ln As String = ""
        Dim ln2 As String = ""
        Dim ln3 As String = ""
        Dim valstr As String = ""
        ' valstr_Old holds the raw cell text before line breaks are removed.
        Dim valstr_Old As String = ""
        Dim i As Integer
        Dim cnt As Integer = 0
        ' In the data loop FormatStr holds the flattened cell text; the format string itself comes
        ' back from EvntWrFormatter in TextLine.
        Dim FormatStr As String = ""
        Dim ColName As String = ""
        Dim TextLine As String = ""

        Try

            sw = New StreamWriter(filename, False, Encoding.UTF8)

            ' "{0,20}" right-aligns the label in 20 characters and "{1,-25}" left-aligns the value
            ' padded to 25; "Device Type : " has 14 characters, so 6 spaces come before it.
            ln = String.Format("{0,20}{1,-25}", "Device Type : ", MBVariable.DevTypInfo(0).ToString("X4"))
            sw.WriteLine(ln)
            ln = String.Format("{0,20}{1,-25}", "Device Address : ", MBVariable.MBSlvAddrVar)
            sw.WriteLine(ln)
            ' Alignment and date format are combined in one item, so the date is formatted as
            ' dd.MM.yy and then padded to 25 characters.
            ln = String.Format("{0,20}{1,-25:dd.MM.yy}", "File Save Date : ", FileSaveTime)
            sw.WriteLine(ln)
            ln = String.Format("{0,20}{1,-25:HH.mm.ss}", "File Save Time : ", FileSaveTime)
            sw.WriteLine(ln)
            sw.WriteLine()

            'Writing column header
            ln = ""
            ' TextLine and valstr are filled by EvntWrFormatter through its ByRef parameters on
            ' every call.
            TextLine = "" : valstr = ""
            ColName = ""
            ' Title and underline for a column get the same width and the same trailing space, so
            ' the three header lines line up column by column.
            For i = 0 To Dgv.Columns.Count - 1
                ColName = Dgv.Columns(i).Name
                EvntWrFormatter(ColName, TextLine, valstr)
                ' Right alignment pads but never cuts, so a title longer than its width pushes
                ' every later column to the right on this line only.
                ln = ln + String.Format(TextLine, Dgv.Columns(i).HeaderText) & " "
                ln2 = ln2 + String.Format(TextLine, valstr) & " "
            Next
            ' The header block is underline, titles, underline, then a blank line.
            sw.WriteLine(ln2)
            sw.WriteLine(ln)
            sw.WriteLine(ln2)
            sw.WriteLine()

            'Writing column data linewise
            cnt = 0
            ' As in the CSV writer, the grid's last row is never written.
            For j = 0 To Dgv.RowCount - 2
                ln3 = ""
                For i = 0 To Dgv.Columns.Count - 1
                    ' A cell with no value is written as an empty field. This loop has no per-cell
                    ' Try. A failing cell ends the whole save through the outer Catch, which
                    ' closes the file and returns False.
                    valstr_Old = Convert.ToString(Dgv.Rows(j).Cells(i).Value)
                    FormatStr = valstr_Old

                    ColName = Dgv.Columns(i).Name
                    ' Line breaks are flattened the same way as in the CSV writer, so a multi-line
                    ' cell stays on one text line.
                    Do While FormatStr.Contains(vbCrLf) = True
                        cnt = InStr(FormatStr, vbCrLf)
                        FormatStr = FormatStr.Substring(0, cnt - 1) & " " & FormatStr.Substring(cnt + 1, FormatStr.Length - (cnt) - 1)
                    Loop

                    ' The width is looked up again for each cell from the column Name, so data
                    ' fields get the same width as their title; valstr is overwritten here with
                    ' the underline.
                    EvntWrFormatter(ColName, TextLine, valstr)
                    ' A value longer than its width is not truncated and shifts the later fields
                    ' of that row to the right.
                    ln3 = ln3 + String.Format(TextLine, FormatStr) & " "
                Next
                sw.WriteLine(ln3)


                ' -------------------------------------------------------------------
                ' --- new 30.03.2015 ---
                If (j + 1) Mod 25 = 0 Then
                    ' Every 25 data rows the same blank-underline-titles-underline-blank block as
                    ' at the top is written again.
                    sw.WriteLine()
                    sw.WriteLine(ln2)
                    sw.WriteLine(ln)
                    sw.WriteLine(ln2)
                    sw.WriteLine()
                End If
                ' --- end 30.03.2015 ---
                ' -------------------------------------------------------------------
            Next
            sw.Close()

        Catch ex As Exception
            ' Closing here also flushes what was already written, so a failed save leaves a
            ' partial file on disk while the method returns False.
            If sw IsNot Nothing Then sw.Close()
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, EvntSvFileTitle)
            Return False
        End Try

        Return True
    End Function


    ''' <summary>
    ''' Maps a grid column Name to a field width and returns, through the ByRef arguments, a
    ''' composite format that right-aligns argument 0 to that width and a run of that many "="
    ''' characters. DtGrd_Col_Event, for example, gives "{0,55}" and 55 equals signs. Names not
    ''' listed leave the width at 0, which gives "{0,0}" (no padding) and an empty underline. Any
    ''' exception is swallowed by the empty Catch.
    ''' </summary>
    Public Sub EvntWrFormatter(ByVal DtGrdName As String, ByRef StrFrmt As String, ByRef SubLine As String)

        ' 0 is the width every unlisted column name ends up with.
        Dim totalLgth As Integer = 0
        Dim FormatStr As String = ""
        Dim strB As New System.Text.StringBuilder

        Try

            Select Case DtGrdName
                Case "DtGrd_Col_EventNo"
                    totalLgth = 10
                Case "DtGrd_Col_Event"
                    totalLgth = 55
                Case "DtGrd_Col_Date"
                    totalLgth = 25
                Case "DtGrd_Col_Mode"
                    totalLgth = 25
                Case "DtGrd_Col_State"
                    totalLgth = 30
                Case "DtGrd_Col_GVolt"
                    totalLgth = 50
                Case "DtGrd_Col_GCur"
                    totalLgth = 50
                Case "DtGrd_Col_GFrq"
                    totalLgth = 25
                Case "DtGrd_Col_GWatt"
                    totalLgth = 30
                Case "DtGrd_Col_GPf"
                    totalLgth = 25
                Case "DtGrd_Col_OilPrs"
                    totalLgth = 30
                Case "DtGrd_Col_EngTemp"
                    totalLgth = 30
                Case "DtGrd_Col_FlLvl"
                    totalLgth = 25
                Case "DtGrd_Col_OilTemp"
                    totalLgth = 30
                Case "DtGrd_Col_CnpyTemp"
                    totalLgth = 30
                Case "DtGrd_Col_AmbTemp"
                    totalLgth = 30
                Case "DtGrd_Col_EngSpd"
                    totalLgth = 25
                Case "DtGrd_Col_BatVolt"
                    totalLgth = 25
                Case "DtGrd_Col_AirDifPrs"
                    totalLgth = 50
                Case "DtGrd_Col_AmbAirTemp"
                    totalLgth = 30
                Case "DtGrd_Col_ExGasTemp"
                    totalLgth = 30
                Case "DtGrd_Col_EngRunHours"
                    totalLgth = 30
                Case "DtGrd_Col_SPN"
                    totalLgth = 30
                Case "DtGrd_Col_FMI"
                    totalLgth = 30
                Case "DtGrd_Col_MVolt"
                    totalLgth = 50
                Case "DtGrd_Col_MFrq"
                    totalLgth = 25
                Case "DtGrd_Col_ChrgVlt"
                    totalLgth = 25
            End Select

            ' A width of 30 gives the format "{0,30}".
            FormatStr = "{0," & totalLgth.ToString & "}"
            StrFrmt = FormatStr
            ' Insert with a count adds that many copies of "=" at position 0; strB is new on each
            ' call, so the underline holds only this column's characters.
            SubLine = strB.Insert(0, "=", totalLgth).ToString
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Turns a raw integer reading into text with a unit suffix for the type passed in. The type,
    ''' and for voltage, current and power the matching ratio field, choose AsVal (the unit text),
    ''' AsMltp (divide by 10 to the power AsMltp, where 0 means no division) and AsDp (how many low
    ''' bits to clear first, 1 to 4; any other value clears none).
    ''' </summary>
    Private Function Convert_CalcTypeWithType(ByVal Value As Integer, ByVal tmpType As MB411_CalcTypes) As String

        Dim AsVal As String = ""
        Dim AsMltp As Integer
        Dim AsDp As Integer
        Dim ReturnString As String
        Dim DetVal As Double
        Dim Vblnk As String = ""
        ' cp is the reading after its low bits are cleared and before it is scaled.
        Dim cp As Integer

        Select Case tmpType

            Case MB411_CalcTypes.VOLTt
                AsVal = "V"
                ' When VoltTrfRatio is 100 or less, the value is in tenths of a volt: 2305 gives
                ' "230.5V". From 101 to 1000 it is in whole volts with bit 0 cleared. When it is
                ' above 1000, the value is shown in kV with 2 or 3 low bits
                ' cleared, then divided by 10000. With a ratio of 5000, 110003 gives 110000, which
                ' gives "11kV".
                If VoltTrfRatio < 101 Then
                    AsMltp = 1 : AsDp = 0
                ElseIf VoltTrfRatio < 1001 Then
                    AsMltp = 0 : AsDp = 1
                Else
                    AsVal = "kV"
                    If VoltTrfRatio < 10001 Then
                        AsMltp = 4 : AsDp = 2
                    Else
                        AsMltp = 4 : AsDp = 3
                    End If
                End If

            Case MB411_CalcTypes.CURRNTt
                AsVal = "A"
                ' Current uses the same three ratio bands as voltage but has no fourth band: with
                ' ratio 50, 1234 gives "123.4A"; with 500, 1235 gives "1234A"; with 2000, 12345
                ' becomes 12344 and gives "1.2344kA".
                If CurrTrfRatio < 101 Then
                    AsMltp = 1 : AsDp = 0
                ElseIf CurrTrfRatio < 1001 Then
                    AsMltp = 0 : AsDp = 1
                Else
                    AsVal = "kA"

                    AsMltp = 4 : AsDp = 2

                End If

            ' The k unit set first is replaced by the M unit in the higher ratio bands.
            Case MB411_CalcTypes.kWt, MB411_CalcTypes.kVAt, MB411_CalcTypes.kVArt

                If tmpType = MB411_CalcTypes.kWt Then
                    AsVal = "kW"
                ElseIf tmpType = MB411_CalcTypes.kVArt Then
                    AsVal = "kVAr"
                ElseIf tmpType = MB411_CalcTypes.kVAt Then
                    AsVal = "kVA"
                End If


                ' With ActRatio 100 or less, 12345 becomes 12344 and gives "123.44kW"; from 101 to
                ' 1000 it gives "12344kW". From 1001 to 10000, 3 bits are cleared and the value is
                ' divided by 100000, so 123457 gives "1.23456MW"; up to 50000, 4 bits are cleared.
                ' Above 50000, AsDp 5 matches no mask and AsMltp 0 divides nothing, so the raw
                ' value is shown with an M unit.
                If ActRatio < 101 Then
                    AsMltp = 2 : AsDp = 1
                ElseIf ActRatio < 1001 Then
                    AsMltp = 0 : AsDp = 2
                ElseIf ActRatio < 10001 Then
                    If tmpType = MB411_CalcTypes.kWt Then
                        AsVal = "MW"
                    ElseIf tmpType = MB411_CalcTypes.kVArt Then
                        AsVal = "MVAr"
                    ElseIf tmpType = MB411_CalcTypes.kVAt Then
                        AsVal = "MVA"
                    End If
                    AsMltp = 5 : AsDp = 3
                ElseIf ActRatio < 50001 Then
                    If tmpType = MB411_CalcTypes.kWt Then
                        AsVal = "MW"
                    ElseIf tmpType = MB411_CalcTypes.kVArt Then
                        AsVal = "MVAr"
                    ElseIf tmpType = MB411_CalcTypes.kVAt Then
                        AsVal = "MVA"
                    End If
                    AsMltp = 5 : AsDp = 4
                Else
                    If tmpType = MB411_CalcTypes.kWt Then
                        AsVal = "MW"
                    ElseIf tmpType = MB411_CalcTypes.kVArt Then
                        AsVal = "MVAr"
                    ElseIf tmpType = MB411_CalcTypes.kVAt Then
                        AsVal = "MVA"
                    End If
                    AsMltp = 0 : AsDp = 5
                End If

            ' This group and the next one use the same ratio bands, divisors and prefixes as the
            ' group above; only the enum members they match differ.
            Case MB411_CalcTypes.kWin, MB411_CalcTypes.kVAin, MB411_CalcTypes.kVArin

                If tmpType = MB411_CalcTypes.kWin Then
                    AsVal = "kW"
                ElseIf tmpType = MB411_CalcTypes.kVArin Then
                    AsVal = "kVAr"
                ElseIf tmpType = MB411_CalcTypes.kVAin Then
                    AsVal = "kVA"
                End If

                If ActRatio < 101 Then
                    AsMltp = 2 : AsDp = 1

                ElseIf ActRatio < 1001 Then
                    AsMltp = 0 : AsDp = 2

                ElseIf ActRatio < 10001 Then
                    If tmpType = MB411_CalcTypes.kWin Then
                        AsVal = "MW"
                    ElseIf tmpType = MB411_CalcTypes.kVArin Then
                        AsVal = "MVAr"
                    ElseIf tmpType = MB411_CalcTypes.kVAin Then
                        AsVal = "MVA"
                    End If
                    AsMltp = 5 : AsDp = 3

                ElseIf ActRatio < 50001 Then
                    If tmpType = MB411_CalcTypes.kWin Then
                        AsVal = "MW"
                    ElseIf tmpType = MB411_CalcTypes.kVArin Then
                        AsVal = "MVAr"
                    ElseIf tmpType = MB411_CalcTypes.kVAin Then
                        AsVal = "MVA"
                    End If
                    AsMltp = 5 : AsDp = 4

                Else
                    If tmpType = MB411_CalcTypes.kWin Then
                        AsVal = "MW"
                    ElseIf tmpType = MB411_CalcTypes.kVArin Then
                        AsVal = "MVAr"
                    ElseIf tmpType = MB411_CalcTypes.kVAin Then
                        AsVal = "MVA"
                    End If
                    AsMltp = 0 : AsDp = 5
                End If

            Case MB411_CalcTypes.kWA, MB411_CalcTypes.kVAA, MB411_CalcTypes.kVArA

                If tmpType = MB411_CalcTypes.kWA Then
                    AsVal = "kW"
                ElseIf tmpType = MB411_CalcTypes.kVArA Then
                    AsVal = "kVAr"
                ElseIf tmpType = MB411_CalcTypes.kVAA Then
                    AsVal = "kVA"

                End If


                If ActRatio < 101 Then
                    AsMltp = 2 : AsDp = 1

                ElseIf ActRatio < 1001 Then
                    AsMltp = 0 : AsDp = 2

                ElseIf ActRatio < 10001 Then
                    If tmpType = MB411_CalcTypes.kWA Then
                        AsVal = "MW"
                    ElseIf tmpType = MB411_CalcTypes.kVArA Then
                        AsVal = "MVAr"
                    ElseIf tmpType = MB411_CalcTypes.kVAA Then
                        AsVal = "MVA"
                    End If
                    AsMltp = 5 : AsDp = 3

                ElseIf ActRatio < 50001 Then
                    If tmpType = MB411_CalcTypes.kWA Then
                        AsVal = "MW"
                    ElseIf tmpType = MB411_CalcTypes.kVArA Then
                        AsVal = "MVAr"
                    ElseIf tmpType = MB411_CalcTypes.kVAA Then
                        AsVal = "MVA"
                    End If
                    AsMltp = 5 : AsDp = 4

                Else
                    If tmpType = MB411_CalcTypes.kWA Then
                        AsVal = "MW"
                    ElseIf tmpType = MB411_CalcTypes.kVArA Then
                        AsVal = "MVAr"
                    ElseIf tmpType = MB411_CalcTypes.kVAA Then
                        AsVal = "MVA"
                    End If
                    AsMltp = 0 : AsDp = 5
                End If

            ' Power factor is in thousandths with a blank unit: 950 gives "0.95 ", a string ending
            ' in a space.
            Case MB411_CalcTypes.PF
                AsVal = " "
                AsMltp = 3 : AsDp = 0

            ' Frequency is in hundredths: 5003 gives "50.03Hz".
            Case MB411_CalcTypes.FREQt
                AsVal = "Hz"
                AsMltp = 2 : AsDp = 0

            ' Hours are in tenths: 12345 gives "1234.5Hr".
            Case MB411_CalcTypes.HOURt
                AsVal = "Hr"
                AsMltp = 1 : AsDp = 0

            Case MB411_CalcTypes.TEMPt
                AsVal = "°C"
                ' Only the suffix changes to °F; the number is divided by 10 either way and is not
                ' converted here.
                If UseFahrenheit <> 0 Then
                    AsVal = "°F"

                End If

                AsMltp = 1 : AsDp = 0

            Case MB411_CalcTypes.ONEDOTt
                AsVal = " "
                AsMltp = 1 : AsDp = 0

            ' No scaling; only bit 0 is cleared, so 7 gives "6 ".
            Case MB411_CalcTypes.ONEDWt
                AsVal = " "
                AsMltp = 0 : AsDp = 1

            ' Energy is shown in whole units with bit 0 cleared: 1001 gives "1000kWh".
            Case MB411_CalcTypes.kWht
                AsVal = "kWh"
                AsMltp = 0 : AsDp = 1

            Case MB411_CalcTypes.kVArht
                AsVal = "kVArh"
                AsMltp = 0 : AsDp = 1

            ' These types are shown unscaled with a percent sign.
            Case MB411_CalcTypes.kWhSgn, MB411_CalcTypes.kVArSgn
                AsVal = "%"
                AsMltp = 0 : AsDp = 0

            ' Any other type is shown unscaled, followed by a single space.
            Case Else
                AsVal = " "
                AsMltp = 0 : AsDp = 0


        End Select

        ' Unsuffixed hex literals that fit 32 bits are Integer values here, so &HFFFFFFFE is -2
        ' and the And clears bit 0; a negative reading is rounded down, so -3 becomes -4. AsDp 0
        ' or 5 falls to Case Else and keeps the value as it is.
        Select Case AsDp
            Case 1
                cp = Value And &HFFFFFFFE
            Case 2
                cp = Value And &HFFFFFFFC
            Case 3
                cp = Value And &HFFFFFFF8
            Case 4
                cp = Value And &HFFFFFFF0


            Case Else
                cp = Value

        End Select

        ' The "/" operator gives a Double, so the divided value keeps its fraction; every branch
        ' above sets AsMltp between 0 and 5.
        Select Case AsMltp
            Case 0
                DetVal = cp
            Case 1
                DetVal = cp / 10
            Case 2
                DetVal = cp / 100
            Case 3
                DetVal = cp / 1000
            Case 4
                DetVal = cp / 10000
            Case 5
                DetVal = cp / 100000

        End Select

        ' Double.ToString uses the current culture and no fixed decimals, so 12340 divided by 100
        ' gives "123.4", and the decimal separator follows the system settings.
        ReturnString = DetVal.ToString & AsVal
        Return ReturnString
    End Function

    ''' <summary>
    ''' Same scheme as Convert_CalcTypeWithType, but the type is read from Calc_DisplayTypes at
    ''' indx, so indx must be a valid index there. Voltage ignores VoltTrfRatio, temperature is not
    ''' divided, RMSVolt, RATEt and Press have their own cases, and kWhSgn and kVArSgn fall to Case
    ''' Else.
    ''' </summary>
    Private Function Convert_CalcType(ByVal Value As Integer, ByVal indx As Integer) As String

        Dim AsVal As String = ""
        Dim AsMltp As Integer
        Dim AsDp As Integer
        Dim ReturnString As String
        Dim DetVal As Double
        Dim Vblnk As String = ""
        Dim cp As Integer

        ' Calc_DisplayTypes(indx) is read again inside the power branches to pick the unit text,
        ' always at the same index.
        Select Case Calc_DisplayTypes(indx)

            ' Voltage, including MVolt, is always in tenths here, whatever the ratio: 2305 gives
            ' "230.5V".
            Case MB411_CalcTypes.VOLTt, MB411_CalcTypes.MVolt
                AsVal = "V"
                AsMltp = 1 : AsDp = 0

            '#Change 03 - New code content 2016-01-19 17:49

            Case MB411_CalcTypes.RMSVolt
                ' RMS voltage is in whole volts: 230 gives "230V".
                AsVal = "V"
                AsMltp = 0 : AsDp = 0

            '#Change 03 - End of new code content

            Case MB411_CalcTypes.CURRNTt
                ' Same current bands and examples as in Convert_CalcTypeWithType.
                AsVal = "A"
                If CurrTrfRatio < 101 Then
                    AsMltp = 1 : AsDp = 0
                ElseIf CurrTrfRatio < 1001 Then
                    AsMltp = 0 : AsDp = 1
                Else
                    AsVal = "kA"

                    AsMltp = 4 : AsDp = 2

                End If

            ' The three power groups below follow the same ActRatio bands as in
            ' Convert_CalcTypeWithType.
            Case MB411_CalcTypes.kWt, MB411_CalcTypes.kVAt, MB411_CalcTypes.kVArt

                If Calc_DisplayTypes(indx) = MB411_CalcTypes.kWt Then
                    AsVal = "kW"
                ElseIf Calc_DisplayTypes(indx) = MB411_CalcTypes.kVArt Then
                    AsVal = "kVAr"
                ElseIf Calc_DisplayTypes(indx) = MB411_CalcTypes.kVAt Then
                    AsVal = "kVA"
                End If


                If ActRatio < 101 Then
                    AsMltp = 2 : AsDp = 1
                ElseIf ActRatio < 1001 Then
                    AsMltp = 0 : AsDp = 2
                ElseIf ActRatio < 10001 Then
                    If Calc_DisplayTypes(indx) = MB411_CalcTypes.kWt Then
                        AsVal = "MW"
                    ElseIf Calc_DisplayTypes(indx) = MB411_CalcTypes.kVArt Then
                        AsVal = "MVAr"
                    ElseIf Calc_DisplayTypes(indx) = MB411_CalcTypes.kVAt Then
                        AsVal = "MVA"
                    End If
                    AsMltp = 5 : AsDp = 3
                ElseIf ActRatio < 50001 Then
                    If Calc_DisplayTypes(indx) = MB411_CalcTypes.kWt Then
                        AsVal = "MW"
                    ElseIf Calc_DisplayTypes(indx) = MB411_CalcTypes.kVArt Then
                        AsVal = "MVAr"
                    ElseIf Calc_DisplayTypes(indx) = MB411_CalcTypes.kVAt Then
                        AsVal = "MVA"
                    End If
                    AsMltp = 5 : AsDp = 4
                Else
                    If Calc_DisplayTypes(indx) = MB411_CalcTypes.kWt Then
                        AsVal = "MW"
                    ElseIf Calc_DisplayTypes(indx) = MB411_CalcTypes.kVArt Then
                        AsVal = "MVAr"
                    ElseIf Calc_DisplayTypes(indx) = MB411_CalcTypes.kVAt Then
                        AsVal = "MVA"
                    End If
                    AsMltp = 0 : AsDp = 5
                End If

            Case MB411_CalcTypes.kWin, MB411_CalcTypes.kVAin, MB411_CalcTypes.kVArin

                If Calc_DisplayTypes(indx) = MB411_CalcTypes.kWin Then
                    AsVal = "kW"
                ElseIf Calc_DisplayTypes(indx) = MB411_CalcTypes.kVArin Then
                    AsVal = "kVAr"
                ElseIf Calc_DisplayTypes(indx) = MB411_CalcTypes.kVAin Then
                    AsVal = "kVA"
                End If

                If ActRatio < 101 Then
                    AsMltp = 2 : AsDp = 1

                ElseIf ActRatio < 1001 Then
                    AsMltp = 0 : AsDp = 2

                ElseIf ActRatio < 10001 Then
                    If Calc_DisplayTypes(indx) = MB411_CalcTypes.kWin Then
                        AsVal = "MW"
                    ElseIf Calc_DisplayTypes(indx) = MB411_CalcTypes.kVArin Then
                        AsVal = "MVAr"
                    ElseIf Calc_DisplayTypes(indx) = MB411_CalcTypes.kVAin Then
                        AsVal = "MVA"
                    End If
                    AsMltp = 5 : AsDp = 3

                ElseIf ActRatio < 50001 Then
                    If Calc_DisplayTypes(indx) = MB411_CalcTypes.kWin Then
                        AsVal = "MW"
                    ElseIf Calc_DisplayTypes(indx) = MB411_CalcTypes.kVArin Then
                        AsVal = "MVAr"
                    ElseIf Calc_DisplayTypes(indx) = MB411_CalcTypes.kVAin Then
                        AsVal = "MVA"
                    End If
                    AsMltp = 5 : AsDp = 4

                Else
                    If Calc_DisplayTypes(indx) = MB411_CalcTypes.kWin Then
                        AsVal = "MW"
                    ElseIf Calc_DisplayTypes(indx) = MB411_CalcTypes.kVArin Then
                        AsVal = "MVAr"
                    ElseIf Calc_DisplayTypes(indx) = MB411_CalcTypes.kVAin Then
                        AsVal = "MVA"
                    End If
                    AsMltp = 0 : AsDp = 5
                End If

            Case MB411_CalcTypes.kWA, MB411_CalcTypes.kVAA, MB411_CalcTypes.kVArA

                If Calc_DisplayTypes(indx) = MB411_CalcTypes.kWA Then
                    AsVal = "kW"
                ElseIf Calc_DisplayTypes(indx) = MB411_CalcTypes.kVArA Then
                    AsVal = "kVAr"
                ElseIf Calc_DisplayTypes(indx) = MB411_CalcTypes.kVAA Then
                    AsVal = "kVA"
                End If

                If ActRatio < 101 Then
                    AsMltp = 2 : AsDp = 1
                ElseIf ActRatio < 1001 Then
                    AsMltp = 0 : AsDp = 2
                ElseIf ActRatio < 10001 Then
                    If Calc_DisplayTypes(indx) = MB411_CalcTypes.kWA Then
                        AsVal = "MW"
                    ElseIf Calc_DisplayTypes(indx) = MB411_CalcTypes.kVArA Then
                        AsVal = "MVAr"
                    ElseIf Calc_DisplayTypes(indx) = MB411_CalcTypes.kVAA Then
                        AsVal = "MVA"
                    End If
                    AsMltp = 5 : AsDp = 3
                ElseIf ActRatio < 50001 Then
                    If Calc_DisplayTypes(indx) = MB411_CalcTypes.kWA Then
                        AsVal = "MW"
                    ElseIf Calc_DisplayTypes(indx) = MB411_CalcTypes.kVArA Then
                        AsVal = "MVAr"
                    ElseIf Calc_DisplayTypes(indx) = MB411_CalcTypes.kVAA Then
                        AsVal = "MVA"
                    End If
                    AsMltp = 5 : AsDp = 4
                Else
                    If Calc_DisplayTypes(indx) = MB411_CalcTypes.kWA Then
                        AsVal = "MW"
                    ElseIf Calc_DisplayTypes(indx) = MB411_CalcTypes.kVArA Then
                        AsVal = "MVAr"
                    ElseIf Calc_DisplayTypes(indx) = MB411_CalcTypes.kVAA Then
                        AsVal = "MVA"
                    End If
                    AsMltp = 0 : AsDp = 5
                End If

            Case MB411_CalcTypes.PF
                AsVal = " "
                AsMltp = 3 : AsDp = 0

            Case MB411_CalcTypes.FREQt
                AsVal = "Hz"
                AsMltp = 2 : AsDp = 0

            Case MB411_CalcTypes.HOURt
                AsVal = "Hr"
                AsMltp = 1 : AsDp = 0

            Case MB411_CalcTypes.TEMPt
                AsVal = "°C"
                If UseFahrenheit <> 0 Then
                    AsVal = "°F"
                End If

                ' Temperature is shown in whole degrees here: 85 gives "85°C".
                AsMltp = 0 : AsDp = 0

            Case MB411_CalcTypes.ONEDOTt
                AsVal = " "
                AsMltp = 1 : AsDp = 0

            Case MB411_CalcTypes.ONEDWt
                AsVal = " "
                AsMltp = 0 : AsDp = 1

            Case MB411_CalcTypes.kWht
                AsVal = "kWh"
                AsMltp = 0 : AsDp = 1

            Case MB411_CalcTypes.kVArht
                AsVal = "kVArh"
                AsMltp = 0 : AsDp = 1

            Case MB411_CalcTypes.RATEt
                AsVal = "%"
                ' Rate is in tenths: 755 gives "75.5%".
                AsMltp = 1 : AsDp = 0

            Case MB411_CalcTypes.Press
                AsVal = "Bar"
                ' Pressure is in tenths: 35 gives "3.5Bar".
                AsMltp = 1 : AsDp = 0


            Case Else
                ' Types without a case of their own, kWhSgn and kVArSgn among them, are shown
                ' unscaled with a trailing space.
                AsVal = " "
                AsMltp = 0 : AsDp = 0

        End Select

        ' Same bit clearing as in Convert_CalcTypeWithType: AsDp 1 to 4 clears that many low bits,
        ' and anything else keeps the value.
        Select Case AsDp
            Case 1
                cp = Value And &HFFFFFFFE
            Case 2
                cp = Value And &HFFFFFFFC
            Case 3
                cp = Value And &HFFFFFFF8
            Case 4
                cp = Value And &HFFFFFFF0

            Case Else
                cp = Value
        End Select

        ' The divisor is 10 to the power AsMltp, as in Convert_CalcTypeWithType.
        Select Case AsMltp
            Case 0
                DetVal = cp
            Case 1
                DetVal = cp / 10
            Case 2
                DetVal = cp / 100
            Case 3
                DetVal = cp / 1000
            Case 4
                DetVal = cp / 10000
            Case 5
                DetVal = cp / 100000
        End Select

        ' The number is written with the current culture, followed directly by the unit text.
        ReturnString = DetVal.ToString & AsVal
        Return ReturnString
    End Function

#Region "LcdPic Function"
    ''' <summary>
    ''' Reads the LCD screen registers and draws the picture only if the read reports success. The
    ''' read is made after SetMBVars and takes no arguments of its own here.
    ''' </summary>
    Private Sub Read_LcdPic()
        ' --- init. used parameters ---
        SetMBVars(10393, 64, &H8)   'Read DTC VLT LCD screen
        ' Only a ReadState of 1 leads to DrawLcdPic; with any other value the method returns
        ' without drawing.
        Dim ReadState As Byte = 0

        ' --- read values ---
        ReadState = Glb_ReadHoldingRegister()

        ' --- draw picture element ---
        If ReadState = 1 Then
            ' Drawing runs right after the read, in the same call.
            DrawLcdPic()
        End If
    End Sub
#End Region


End Class

End Namespace
