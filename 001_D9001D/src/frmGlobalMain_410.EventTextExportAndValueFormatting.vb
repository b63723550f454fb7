' Writes the rows of an event-log DataGridView to a fixed-width UTF-8 text report, and turns raw
' Int32 readings into display strings. EventListSaveToText writes a device header first. It then
' calls EvntWrFormatter once per column to get a right-aligned width and a matching '=' rule, and
' reuses them for the header block and for every cell. Convert_CalcTypeWithType and
' Convert_CalcType read a calculation type and the shared VoltTrfRatio, CurrTrfRatio and ActRatio
' values to decide how far to scale a value and how many trailing characters to cut, and both pass
' the cut to funcDontWrite. Convert_CalcTypeWithType takes the type directly and returns the
' number alone, while Convert_CalcType looks the type up through Calc_DisplayTypes and appends a
' unit.
Imports System.Text
Imports System.IO
Imports System.Math

Namespace D9001D
Partial Public Class frmGlobalMain_410
    Inherits System.Windows.Forms.Form


#Region " USER Decleration Area "

#End Region


#Region " User Fonctions Area "

    ''' <summary>
    ''' Returns True once every line is written and the file is closed, and False after any
    ''' exception. Of the grid it reads only the column order, header texts, column names and cell
    ''' values. The column names set the widths through EvntWrFormatter, so a column whose name is
    ''' not in that list is written with no padding.
    ''' </summary>
    Public Function EventListSaveToText(ByVal filename As String, ByVal Dgv As System.Windows.Forms.DataGridView) As Boolean
        Dim stm As StreamWriter = Nothing
        Try
            Dim BackSpcPstn As Integer
            ' Underline ends up holding the row of column header texts, and ASubLine the matching
            ' row of '=' rules. Both are built once and then rewritten around the rows every 25
            ' data rows.
            Dim LineString, tmpString, Underline, SubLine, ASubLine As String
            Dim ColName, FrmtString, EqLine As String
            Dim SubIdxPos, y, x As Integer

            LineString = ""
            tmpString = ""
            Underline = ""
            SubLine = ""
            ASubLine = ""

            ' The file is opened for overwriting, so saving onto an existing file replaces the old
            ' content. UTF-8 keeps non-ASCII text such as "°" intact.
            stm = New StreamWriter(filename, False, Encoding.UTF8)

            '___________________________ STEP 1 : FILE HEADER CREATING ______________________

            LineString = String.Format("{0,20}{1,-25}", "Device Type : ", MBVariable.DevTypInfo(0).ToString("X4"))
            stm.WriteLine(LineString)

            ' {0,20} right-aligns each label in 20 characters and {1,-25} left-aligns the value in
            ' 25, so the colons of all four header lines end in the same column.
            LineString = String.Format("{0,20}{1,-25}", "Device Address : ", MBVariable.MBSlvAddrVar)
            stm.WriteLine(LineString)

            ' FileSaveTime is only read here. The date line (day.month.two-digit year) and the
            ' time line (24-hour clock) both show the value it holds when the method runs.
            LineString = String.Format("{0,20}{1,-25:dd.MM.yy}", "File Save Date : ", FileSaveTime)
            stm.WriteLine(LineString)

            LineString = String.Format("{0,20}{1,-25:HH.mm.ss}", "File Save Time : ", FileSaveTime)
            stm.WriteLine(LineString)

            stm.WriteLine()

            '_________________________________ STEP 2 : FILE BODY CREATING __________________________________

            LineString = ""
            FrmtString = ""
            EqLine = ""
            ColName = ""

            ' Each column gets a width N from EvntWrFormatter. Its header text and a run of N '='
            ' are both right-aligned to N and followed by one space, so the rule sits exactly
            ' under its header. String.Format pads but never truncates, so a header longer than N
            ' pushes the later columns to the right.
            For x = 0 To Dgv.Columns.Count - 1

                ColName = Dgv.Columns(x).Name

                EvntWrFormatter(ColName, FrmtString, EqLine)

                Underline &= String.Format(FrmtString, Dgv.Columns(x).HeaderText) & " "

                ASubLine &= String.Format(FrmtString, EqLine) & " "

            Next

            ' Header block: rule, header texts, rule, blank line.
            stm.WriteLine(ASubLine)

            stm.WriteLine(Underline)  ' Write column headers

            stm.WriteLine(ASubLine)

            stm.WriteLine()

            BackSpcPstn = 0

            ' RowCount - 2 leaves out the last row of the grid. With zero or one row the loop body
            ' never runs, and only the header block is written.
            For y = 0 To Dgv.RowCount - 2

                SubLine = ""

                For x = 0 To Dgv.Columns.Count - 1

                    ' A cell with no value is written as an empty field. A cell that fails ends
                    ' the whole save in the Catch, which closes the file, shows the message box
                    ' and returns False.
                    LineString = Convert.ToString(Dgv.Rows(y).Cells(x).Value)
                    tmpString = LineString
                    ColName = Dgv.Columns(x).Name

                    ' Replaces each CR LF pair with one space so a multi-line cell stays on one
                    ' text line. InStr is 1-based, so SubIdxPos is the CR's 1-based position and
                    ' the LF's 0-based index. For "ab" CR LF "cd" (length 6), InStr gives 3,
                    ' Substring(0, 2) is "ab" and Substring(4, 2) is "cd", giving "ab cd". A lone
                    ' CR or LF is left in place.
                    While tmpString.Contains(vbCrLf)
                        SubIdxPos = InStr(tmpString, vbCrLf)
                        tmpString = tmpString.Substring(0, SubIdxPos - 1) & " " & tmpString.Substring(SubIdxPos + 1, tmpString.Length - SubIdxPos - 1)
                    End While

                    ' The width is looked up again for every cell and gives the same format as the
                    ' header pass for this column. A value longer than that width is written whole
                    ' and shifts the rest of the row.
                    EvntWrFormatter(ColName, FrmtString, EqLine)

                    SubLine &= String.Format(FrmtString, tmpString) & " "

                Next

                stm.WriteLine(SubLine)    ' Write One Row Data

                ' After every 25th data row (y = 24, 49, ...) the header block is written again
                ' with a blank line before it, so each group of 25 rows has its own column titles.
                If (y + 1) Mod 25 = 0 Then
                    stm.WriteLine()
                    stm.WriteLine(ASubLine)
                    stm.WriteLine(Underline)
                    stm.WriteLine(ASubLine)
                    stm.WriteLine()
                End If

            Next

            ' On success the writer is closed here, which flushes the buffered text to the file.
            stm.Close()

        Catch ex As Exception
            ' stm is Nothing only when opening the file threw, and then there is nothing to close.
            ' Otherwise closing flushes whatever was already written, so a partial report stays in
            ' the file.
            If stm IsNot Nothing Then stm.Close()
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, EvntSvFileTitle)
            Return 0
        End Try

        ' The Integer 1 converts to True for the Boolean return, as 0 converts to False in the
        ' Catch.
        Return 1
    End Function

    ''' <summary>
    ''' Maps a grid column name to a fixed field width and returns it through the ByRef parameters.
    ''' StrFrmt becomes a right-align format such as "{0,55}", and SubLine a string of that many '='
    ''' characters. A name that is not listed leaves the width at 0, giving "{0,0}", which adds no
    ''' padding, and an empty rule.
    ''' </summary>
    Public Sub EvntWrFormatter(ByVal DtGrdName As String, ByRef StrFrmt As String, ByRef SubLine As String)

        Try

            Dim tmpSB As New StringBuilder()
            Dim CrtrLength As Integer = 0
            Dim UndrLine As String = ""

            ' Each listed name sets a fixed character count, for example 10 for the event number
            ' column and 55 for the event text column.
            Select Case (DtGrdName)

                Case "DtGrd_Col_EventNo"

                    CrtrLength = 10

                Case "DtGrd_Col_Event"

                    CrtrLength = 55

                Case "DtGrd_Col_Date"

                    CrtrLength = 25

                Case "DtGrd_Col_Mode"

                    CrtrLength = 25

                Case "DtGrd_Col_State"

                    CrtrLength = 30

                Case "DtGrd_Col_GVolt"

                    CrtrLength = 50

                Case "DtGrd_Col_GCur"

                    CrtrLength = 50

                Case "DtGrd_Col_GFrq"

                    CrtrLength = 25

                Case "DtGrd_Col_GWatt"

                    CrtrLength = 30

                Case "DtGrd_Col_GPf"

                    CrtrLength = 25

                Case "DtGrd_Col_OilPrs"

                    CrtrLength = 30

                Case "DtGrd_Col_EngTemp"

                    CrtrLength = 30

                Case "DtGrd_Col_FlLvl"

                    CrtrLength = 25

                Case "DtGrd_Col_OilTemp"

                    CrtrLength = 30

                Case "DtGrd_Col_CnpyTemp"

                    CrtrLength = 30

                Case "DtGrd_Col_AmbTemp"

                    CrtrLength = 30

                Case "DtGrd_Col_EngSpd"

                    CrtrLength = 25

                Case "DtGrd_Col_BatVolt"

                    CrtrLength = 25

                Case "DtGrd_Col_AirDifPrs"

                    CrtrLength = 50

                Case "DtGrd_Col_AmbAirTemp"

                    CrtrLength = 30

                Case "DtGrd_Col_ExGasTemp"

                    CrtrLength = 30

                Case "DtGrd_Col_EngRunHours"

                    CrtrLength = 30

                Case "DtGrd_Col_SPN"

                    CrtrLength = 30

                Case "DtGrd_Col_FMI"

                    CrtrLength = 30

                Case "DtGrd_Col_MVolt"

                    CrtrLength = 50

                Case "DtGrd_Col_MFrq"

                    CrtrLength = 25

                Case "DtGrd_Col_ChrgVlt"

                    CrtrLength = 25

            End Select


            ' With CrtrLength 25 this gives "{0,25}", so "abc" is written as 22 spaces followed by
            ' "abc".
            StrFrmt = "{0," & CrtrLength.ToString & "}"
            ' StringBuilder.Insert(0, "=", count) inserts the text count times, so the rule is
            ' exactly CrtrLength characters long. With 0 it is empty.
            SubLine = tmpSB.Insert(0, "=", CrtrLength).ToString

        Catch ex As Exception

            ' ShowExcptn is set to False just before the test, so the message box is never shown
            ' and any exception here is swallowed. Whichever ByRef output was not yet assigned
            ' keeps the caller's value.
            Dim ShowExcptn As Boolean = False
            If ShowExcptn = True Then
                MsgBox("EvntWrFormatter() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Turns a raw Int32 reading into text for the given calculation type. DispNum picks the
    ''' divisor 10^DispNum and the number of decimals, and DispPoint picks how many trailing
    ''' characters funcDontWrite then cuts. Only the number is returned. For VOLTt with VoltTrfRatio
    ''' 5000, DispNum is 4 and DispPoint is 2, so 123456 becomes "12.3456" and then "12.34".
    ''' </summary>
    Private Function Convert_CalcTypeWithType(ByVal Value As Int32, ByVal tmpType As Module_DKM_411.MB411_CalcTypes) As String
        Dim DispNum As Integer = 0
        Dim DispPoint As Integer = 0
        Dim tmpString As String = "0"
        Dim doubleValue As Double = 0
        Dim EndString As String = ""

        Dim strDataString As String = ""
        Dim strUnitString As String = ""

        Select Case tmpType

            Case Module_DKM_411.MB411_CalcTypes.VOLTt

                strUnitString = "V"

                ' The ratio band sets the scale. Up to 100, one decimal is kept. Up to 1000, the
                ' value is shown whole with its last digit cut (2305 gives 230). Above that, the
                ' value is divided by 10000 and cut by 2 or 3 characters.
                If VoltTrfRatio < 101 Then
                    DispNum = 1
                    DispPoint = 0
                ElseIf VoltTrfRatio < 1001 Then
                    DispNum = 0
                    DispPoint = 1
                Else
                    strUnitString = "kV"
                    If VoltTrfRatio < 10001 Then
                        DispNum = 4
                        DispPoint = 2
                    Else
                        DispNum = 4
                        DispPoint = 3
                    End If

                End If

            Case Module_DKM_411.MB411_CalcTypes.CURRNTt

                strUnitString = "A"
                ' For CurrTrfRatio 500 (DispNum 3, DispPoint 2), 12345 gives "12.345", which is
                ' cut to "12.3". Above 10000 the value is divided by a million and cut by 4
                ' characters, so 12345678 gives "12.345678" and then "12.34".
                If CurrTrfRatio < 11 Then
                    DispNum = 3
                    DispPoint = 0
                ElseIf CurrTrfRatio < 101 Then
                    DispNum = 3
                    DispPoint = 1
                ElseIf CurrTrfRatio < 1001 Then
                    DispNum = 3
                    DispPoint = 2
                ElseIf CurrTrfRatio < 10001 Then
                    DispNum = 0
                    DispPoint = 3
                Else
                    strUnitString = "kA"
                    DispNum = 6
                    DispPoint = 4
                End If

            Case Module_DKM_411.MB411_CalcTypes.kWt, Module_DKM_411.MB411_CalcTypes.kVArt, Module_DKM_411.MB411_CalcTypes.kVAt

                If tmpType = Module_DKM_411.MB411_CalcTypes.kWt Then
                    strUnitString = "kW"
                ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVArt Then
                    strUnitString = "kVAr"
                ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVAt Then
                    strUnitString = "kVA"
                End If
                ' ActRatio alone sets the scale for kW, kVAr and kVA. Up to 100, 12345 gives
                ' "123.45", which is cut to "123.4". From 1001 on, the unit moves to the M form.
                ' Above 100000, 1234567 is shown whole with five characters cut, leaving "12".
                If ActRatio < 101 Then
                    DispNum = 2
                    DispPoint = 1
                ElseIf ActRatio < 1001 Then
                    DispNum = 0
                    DispPoint = 2
                ElseIf ActRatio < 10001 Then
                    If tmpType = Module_DKM_411.MB411_CalcTypes.kWt Then
                        strUnitString = "MW"
                    ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVArt Then
                        strUnitString = "MVAr"
                    ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVAt Then
                        strUnitString = "MVA"
                    End If
                    DispNum = 5
                    DispPoint = 3
                ElseIf ActRatio < 100001 Then
                    If tmpType = Module_DKM_411.MB411_CalcTypes.kWt Then
                        strUnitString = "MW"
                    ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVArt Then
                        strUnitString = "MVAr"
                    ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVAt Then
                        strUnitString = "MVA"
                    End If
                    DispNum = 5
                    DispPoint = 4
                Else
                    If tmpType = Module_DKM_411.MB411_CalcTypes.kWt Then
                        strUnitString = "MW"
                    ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVArt Then
                        strUnitString = "MVAr"
                    ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVAt Then
                        strUnitString = "MVA"
                    End If
                    DispNum = 0
                    DispPoint = 5
                End If

            Case Module_DKM_411.MB411_CalcTypes.NONEt

                strUnitString = " "
                DispNum = 3
                DispPoint = 0

            Case Module_DKM_411.MB411_CalcTypes.FREQt

                strUnitString = "Hz"
                DispNum = 2
                DispPoint = 0

            Case Module_DKM_411.MB411_CalcTypes.HOURt

                strUnitString = "Hr"
                DispNum = 1
                DispPoint = 0

            Case Module_DKM_411.MB411_CalcTypes.TEMPt

                strUnitString = "°C"
                If UseFahrenheit <> 0 Then strUnitString = "°F"
                DispNum = 1
                DispPoint = 0

            Case Module_DKM_411.MB411_CalcTypes.ONEDOTt

                strUnitString = " "
                DispNum = 1
                DispPoint = 0

            Case Module_DKM_411.MB411_CalcTypes.ONEDWt

                strUnitString = " "
                DispNum = 0
                DispPoint = 1


            Case Module_DKM_411.MB411_CalcTypes.kWht

                strUnitString = "kWh"
                DispNum = 1
                DispPoint = 0

            Case Module_DKM_411.MB411_CalcTypes.kVArht

                strUnitString = "kVArh"
                DispNum = 1
                DispPoint = 0

            ' RATEt is shown whole here, so 456 stays "456", while Convert_CalcType divides it by
            ' 10.
            Case Module_DKM_411.MB411_CalcTypes.RATEt

                strUnitString = "%"
                DispNum = 0
                DispPoint = 0

            ' Any other type leaves the value unscaled and uncut.
            Case Else

                strUnitString = " "
                DispNum = 0
                DispPoint = 0

        End Select

        ' Formats such as "0.000" always give exactly DispNum decimals, padding with zeros (1500
        ' with DispNum 3 gives "1.500"), so the later character cut removes a fixed number of
        ' digits. The decimal separator follows the current culture.
        Select Case DispNum

            Case 0

                doubleValue = Value
                strDataString = doubleValue.ToString

            Case 1

                doubleValue = Value / 10
                strDataString = doubleValue.ToString("0.0")

            Case 2

                doubleValue = Value / 100
                strDataString = doubleValue.ToString("0.00")

            Case 3

                doubleValue = Value / 1000
                strDataString = doubleValue.ToString("0.000")

            Case 4

                doubleValue = Value / 10000
                strDataString = doubleValue.ToString("0.0000")

            Case 5

                doubleValue = Value / 100000
                strDataString = doubleValue.ToString("0.00000")

            Case 6

                doubleValue = Value / 1000000
                strDataString = doubleValue.ToString("0.000000")

        End Select

        ' DispPoint is the number of characters then cut off by funcDontWrite. For example,
        ' "12.3456" with 2 cut gives 12.34. Only 1 to 5 are handled; any other DispPoint falls to
        ' Case Else and the value stays uncut.
        Select Case DispPoint

            Case 1

                tmpString = funcDontWrite(strDataString, 1).ToString
                EndString = tmpString

            Case 2

                tmpString = funcDontWrite(strDataString, 2).ToString
                EndString = tmpString

            Case 3

                tmpString = funcDontWrite(strDataString, 3).ToString
                EndString = tmpString

            Case 4

                tmpString = funcDontWrite(strDataString, 4).ToString
                EndString = tmpString

            Case 5

                tmpString = funcDontWrite(strDataString, 5).ToString
                EndString = tmpString

            Case Else

                EndString = strDataString

        End Select

        Return EndString

    End Function

    ''' <summary>
    ''' Scales and cuts in the same way as Convert_CalcTypeWithType, but gets the type from
    ''' Calc_DisplayTypes(indx) and appends the unit text directly after the number, with no space.
    ''' The two tables differ in two places: HOURt uses "h", and RATEt keeps one decimal.
    ''' </summary>
    Private Function Convert_CalcType(ByVal Value As Int32, ByVal indx As Integer) As String

        Dim DispNum As Integer = 0
        Dim DispPoint As Integer = 0
        Dim tmpString As String = "0"
        Dim doubleValue As Double = 0
        Dim EndString As String = ""
        ' tmpType is an Integer compared against the MB411_CalcTypes members. A value that matches
        ' none of them falls to Case Else, which returns the plain value with a single space as
        ' the unit.
        Dim tmpType As Integer = Calc_DisplayTypes(indx)

        Dim strDataString As String = ""
        Dim strUnitString As String = ""

        Select Case tmpType

            Case MB411_CalcTypes.VOLTt

                strUnitString = "V"

                If VoltTrfRatio < 101 Then
                    DispNum = 1
                    DispPoint = 0
                ElseIf VoltTrfRatio < 1001 Then
                    DispNum = 0
                    DispPoint = 1
                Else
                    strUnitString = "kV"
                    If VoltTrfRatio < 10001 Then
                        DispNum = 4
                        DispPoint = 2
                    Else
                        DispNum = 4
                        DispPoint = 3
                    End If

                End If

            Case MB411_CalcTypes.CURRNTt

                strUnitString = "A"
                If CurrTrfRatio < 11 Then
                    DispNum = 3
                    DispPoint = 0
                ElseIf CurrTrfRatio < 101 Then
                    DispNum = 3
                    DispPoint = 1
                ElseIf CurrTrfRatio < 1001 Then
                    DispNum = 3
                    DispPoint = 2
                ElseIf CurrTrfRatio < 10001 Then
                    DispNum = 0
                    DispPoint = 3
                Else
                    strUnitString = "kA"
                    DispNum = 6
                    DispPoint = 4
                End If

            Case MB411_CalcTypes.kWt, MB411_CalcTypes.kVArt, MB411_CalcTypes.kVAt

                If tmpType = MB411_CalcTypes.kWt Then
                    strUnitString = "kW"
                ElseIf tmpType = MB411_CalcTypes.kVArt Then
                    strUnitString = "kVAr"
                ElseIf tmpType = MB411_CalcTypes.kVAt Then
                    strUnitString = "kVA"
                End If
                If ActRatio < 101 Then
                    DispNum = 2
                    DispPoint = 1
                ElseIf ActRatio < 1001 Then
                    DispNum = 0
                    DispPoint = 2
                ElseIf ActRatio < 10001 Then
                    If tmpType = MB411_CalcTypes.kWt Then
                        strUnitString = "MW"
                    ElseIf tmpType = MB411_CalcTypes.kVArt Then
                        strUnitString = "MVAr"
                    ElseIf tmpType = MB411_CalcTypes.kVAt Then
                        strUnitString = "MVA"
                    End If
                    DispNum = 5
                    DispPoint = 3
                ElseIf ActRatio < 100001 Then
                    If tmpType = MB411_CalcTypes.kWt Then
                        strUnitString = "MW"
                    ElseIf tmpType = MB411_CalcTypes.kVArt Then
                        strUnitString = "MVAr"
                    ElseIf tmpType = MB411_CalcTypes.kVAt Then
                        strUnitString = "MVA"
                    End If
                    DispNum = 5
                    DispPoint = 4
                Else
                    If tmpType = MB411_CalcTypes.kWt Then
                        strUnitString = "MW"
                    ElseIf tmpType = MB411_CalcTypes.kVArt Then
                        strUnitString = "MVAr"
                    ElseIf tmpType = MB411_CalcTypes.kVAt Then
                        strUnitString = "MVA"
                    End If
                    DispNum = 0
                    DispPoint = 5
                End If

            Case MB411_CalcTypes.NONEt

                strUnitString = " "
                DispNum = 3
                DispPoint = 0

            Case MB411_CalcTypes.FREQt

                strUnitString = "Hz"
                DispNum = 2
                DispPoint = 0

            Case MB411_CalcTypes.HOURt

                strUnitString = "h"
                DispNum = 1
                DispPoint = 0

            Case MB411_CalcTypes.TEMPt

                strUnitString = "°C"
                ' Only the unit label follows UseFahrenheit; the number itself is not converted
                ' between scales here.
                If UseFahrenheit <> 0 Then strUnitString = "°F"
                DispNum = 1
                DispPoint = 0

            Case MB411_CalcTypes.ONEDOTt

                strUnitString = " "
                DispNum = 1
                DispPoint = 0

            Case MB411_CalcTypes.ONEDWt

                strUnitString = " "
                DispNum = 0
                DispPoint = 1


            Case MB411_CalcTypes.kWht

                strUnitString = "kWh"
                DispNum = 1
                DispPoint = 0

            Case MB411_CalcTypes.kVArht

                strUnitString = "kVArh"
                DispNum = 1
                DispPoint = 0

            ' Unlike Convert_CalcTypeWithType, RATEt divides by 10 here, so 456 gives "45.6%".
            Case MB411_CalcTypes.RATEt

                strUnitString = "%"
                DispNum = 1
                DispPoint = 0

            Case Else

                strUnitString = " "
                DispNum = 0
                DispPoint = 0


        End Select

        Select Case DispNum

            Case 0

                doubleValue = Value
                strDataString = doubleValue.ToString

            Case 1

                doubleValue = Value / 10
                strDataString = doubleValue.ToString("0.0")

            Case 2

                doubleValue = Value / 100
                strDataString = doubleValue.ToString("0.00")

            Case 3

                doubleValue = Value / 1000
                strDataString = doubleValue.ToString("0.000")

            Case 4

                doubleValue = Value / 10000
                strDataString = doubleValue.ToString("0.0000")

            Case 5

                doubleValue = Value / 100000
                strDataString = doubleValue.ToString("0.00000")

            Case 6

                doubleValue = Value / 1000000
                strDataString = doubleValue.ToString("0.000000")

        End Select

        ' Each branch appends the unit to the cut number; for example, VOLTt with ratio 5000 and
        ' the value 123456 gives "12.34kV". With DispPoint 0 the formatted text is used uncut, so
        ' 2305 for TEMPt gives "230.5°C".
        Select Case DispPoint

            Case 1

                tmpString = funcDontWrite(strDataString, 1).ToString
                EndString = tmpString & strUnitString

            Case 2

                tmpString = funcDontWrite(strDataString, 2).ToString
                EndString = tmpString & strUnitString

            Case 3

                tmpString = funcDontWrite(strDataString, 3).ToString
                EndString = tmpString & strUnitString

            Case 4

                tmpString = funcDontWrite(strDataString, 4).ToString
                EndString = tmpString & strUnitString

            Case 5

                tmpString = funcDontWrite(strDataString, 5).ToString
                EndString = tmpString & strUnitString

            Case Else

                EndString = strDataString & strUnitString

        End Select

        Return EndString

    End Function

    ''' <summary>
    ''' Cuts the last caseValue characters off the formatted number and parses what is left with the
    ''' current culture. This truncates rather than rounds, and the result comes back as a Double,
    ''' so trailing zeros are lost: "12.3000" with 2 cut becomes "12.30", which parses to 12.3. If
    ''' only "-" is left, as with "-5" and 1 cut, or nothing, as with "5" and 1 cut, the result
    ''' is 0.
    ''' </summary>
    Private Function funcDontWrite(ByRef tmpValueString As String, ByVal caseValue As Integer) As Double

        Try

            Dim ValueLength As Integer = 0
            Dim ValueString As String = ""
            Dim DoubleTemp As Double = 0

            ValueLength = tmpValueString.Length
            ' Max(0, ...) keeps the Substring length from going negative when caseValue is longer
            ' than the text, so "5" with 3 cut yields an empty string instead of an exception.
            ValueString = tmpValueString.Substring(0, Max(0, ValueLength - caseValue))

            If ValueString = "" Then
                DoubleTemp = 0
            ElseIf ValueString = "-" Then
                DoubleTemp = 0
            Else
                DoubleTemp = Convert.ToDouble(ValueString)
            End If

            Return DoubleTemp

        Catch ex As Exception

            ' When cutting or parsing fails, the whole uncut value is returned instead.
            Return Convert.ToDouble(tmpValueString)

        End Try

    End Function

#End Region

End Class
End Namespace
