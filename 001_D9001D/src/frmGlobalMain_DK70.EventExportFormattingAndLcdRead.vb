' Exports the rows of an event-list DataGridView to a file in one of two layouts: quoted fields
' separated by semicolons, or fixed-width columns. Both layouts start with the device type, the
' device address and the save date and time read from MBVariable and FileSaveTime, and both repeat
' the column heading after every 25 data rows. The fixed-width export asks EvntWrFormatter, by
' column Name, for each column's width and its rule of equals signs. The two conversion functions
' turn a raw integer reading into text with a unit, picking the unit, a low-bit mask and a
' power-of-ten divisor, and applying the mask before the division. Read_LcdPic runs one register
' read and redraws the LCD picture only if that read returns 1.
Imports System
Imports System.IO
Imports System.Text
Imports System.Windows.Forms
Imports Microsoft.VisualBasic
Imports Microsoft.Win32
Imports System.IO.Ports

Namespace D9001D
Partial Public Class frmGlobalMain_DK70
    Inherits System.Windows.Forms.Form

#Region "Historical Info Printouts "

    ''' <summary>
    ''' Writes four quoted "label;value" heading lines, a blank line, the column HeaderText line,
    ''' and then one line per grid row. Every field is wrapped in double quotes and followed by a
    ''' semicolon, so each line ends with a separator. Returns True when the loop finishes. Any
    ''' failure outside the per-cell Try shows a message titled EvntSvFileTitle and returns False.
    ''' </summary>
    Function EventListSaveToCSV(ByVal filename As String, ByVal Dgv As DataGridView) As Boolean
        Dim swf As StreamWriter
        Dim tmpLine As String
        Dim tmpStr As String
        Dim ColCnt As Integer
        Dim RowCnt As Integer
        Dim tmpstring As String
        Dim SepChr As String
        Dim tmpsubline As String
        Dim tmpdatastr As String
        Dim StopIndx As Integer
        Dim RowIndx As Integer
        Dim ColIndx As Integer
        Dim searchtext As String
        '
        Try
            tmpstring = ""
            tmpdatastr = ""
            tmpLine = ""
            tmpsubline = ""
            searchtext = ""
            SepChr = ";"
            ' The False argument opens the file for overwriting. Saving onto an existing file replaces
            ' its old contents.
            swf = New StreamWriter(filename, False, System.Text.Encoding.UTF8)
            '
            ' Heading Part
            '

            tmpstring = """Device Type : """ & SepChr & _
                        """" & MBVariable.DevTypInfo(0).ToString("X4") & """" & SepChr

            ' The device type is written as at least four uppercase hex digits, so a value of 26
            ' becomes "001A".
            swf.WriteLine(tmpstring)

            tmpstring = """Device Address : """ & SepChr & _
                        """" & MBVariable.MBSlvAddrVar.ToString & """" & SepChr

            swf.WriteLine(tmpstring)

            tmpstring = """File Save Date : """ & SepChr & _
                        """" & String.Format("{0:dd.MM.yy}", FileSaveTime) & """" & SepChr

            ' The date line uses day, month and two-digit year separated by dots. The time line
            ' after it uses a 24-hour HH.mm.ss pattern on the same FileSaveTime value.
            swf.WriteLine(tmpstring)

            tmpstring = """File Save Time : """ & SepChr & _
                        """" & String.Format("{0:HH.mm.ss}", FileSaveTime) & """" & SepChr

            swf.WriteLine(tmpstring)

            swf.WriteLine()

            '--------------------------------------------------------------------------
            '
            ' column Heading
            '
            tmpstring = ""
            ' tmpLine collects the heading and is kept after the loop, because it is written again
            ' after every 25 data rows.
            For ColCnt = 0 To Dgv.Columns.Count - 1
                tmpLine = tmpLine & _
                            """" & String.Format("{0}", Dgv.Columns(ColCnt).HeaderText) & """" & SepChr
            Next
            swf.WriteLine(tmpLine)
            '
            ' Data Parts
            '
            StopIndx = 0
            ' The loop stops at RowCount - 2, so the grid's last row is never written. With zero
            ' or one rows, no data lines follow the heading.
            For RowCnt = 0 To Dgv.RowCount - 2
                ' The line is reset for each row so that fields from one row never carry into the
                ' next.
                tmpsubline = ""
                For ColCnt = 0 To Dgv.Columns.Count - 1
                    Try
                        ' A cell whose Value is Nothing is written as an empty field. A cell that
                        ' fails shows a message in the inner Catch and that field is left out.
                        tmpstring = Convert.ToString(Dgv.Rows(RowCnt).Cells(ColCnt).Value)
                        tmpdatastr = tmpstring
                        '
                        Do While tmpdatastr.Contains(vbCrLf) = True
                            StopIndx = InStr(tmpdatastr, vbCrLf)
                            tmpdatastr = tmpdatastr.Substring(0, StopIndx - 1) & " " & tmpdatastr.Substring(StopIndx + 1, tmpdatastr.Length - (StopIndx + 1))
                        Loop
                        '
                        tmpsubline = tmpsubline & """" & String.Format("{0}", tmpdatastr) & """" & SepChr
                    Catch ex As Exception
                        MsgBox(ex.Message, MsgBoxStyle.Exclamation)
                    End Try
                Next ' colm cnt
                ' Each row is written before the 25-row check. The repeated heading therefore
                ' comes after rows 25, 50 and so on, and never before the first block.
                swf.WriteLine(tmpsubline)
                '
                If (((RowCnt + 1) Mod 25) = 0) Then
                    swf.WriteLine()
                    swf.WriteLine(tmpLine)
                End If
            Next ' RowCnt
            swf.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, EvntSvFileTitle)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Writes the same content as the CSV export, laid out as right-aligned, fixed-width columns
    ''' with one space after each. Column widths come from EvntWrFormatter by column Name. The
    ''' heading titles are framed by rule lines of equals signs. Returns True when the loop
    ''' finishes, or False after a message titled EvntSvFileTitle.
    ''' </summary>
    Function EventListSaveToText(ByVal filename As String, ByVal Dgv As DataGridView) As Boolean
        Dim swf As StreamWriter = Nothing
        Dim StrFrmt As String
        Dim tmpLine As String
        Dim tmpStr As String
        Dim tmpHeadStr As String
        Dim ColCnt As Integer
        Dim RowCnt As Integer
        Dim SubLine As String
        Dim tmpstring As String
        Dim tmpsubline As String
        Dim CellNameSTR As String
        Dim HeadCmnt As String
        Dim DataLine As String
        Dim StopIndx As Integer
        Dim RowIndx As Integer
        Dim ColIndx As Integer
        Dim searchtext As String
        '
        Try
            tmpstring = ""
            tmpLine = ""
            HeadCmnt = ""
            DataLine = ""
            tmpHeadStr = ""
            '
            swf = New StreamWriter(filename, False, System.Text.Encoding.UTF8)
            '
            tmpstring = String.Format("{0,20}{1,-25}", "Device Type : ", MBVariable.DevTypInfo(0).ToString("X4"))
            ' {0,20} right-aligns the label in 20 characters and {1,-25} left-aligns the value in
            ' 25. "Device Type : " is 14 characters long, so it gets 6 leading spaces.
            swf.WriteLine(tmpstring)
            '
            tmpstring = String.Format("{0,20}{1,-25}", "Device Address : ", MBVariable.MBSlvAddrVar)
            swf.WriteLine(tmpstring)
            '
            tmpstring = String.Format("{0,20}{1,-25:dd.MM.yy}", "File Save Date : ", FileSaveTime)
            ' Alignment and date pattern share one placeholder, so the date is formatted first and
            ' then padded to 25 characters.
            swf.WriteLine(tmpstring)
            '
            tmpstring = String.Format("{0,20}{1,-25:HH.mm.ss}", "File Save Time : ", FileSaveTime)
            swf.WriteLine(tmpstring)
            swf.WriteLine()
            '

            '--------------------------------------------------------------------------
            '
            tmpstring = ""
            StrFrmt = ""
            SubLine = ""
            CellNameSTR = ""
            ' Builds two strings in step: HeadCmnt holds each HeaderText padded to its column
            ' width, and tmpHeadStr holds the matching run of equals signs. Each column is
            ' followed by one space. The two strings stay aligned only while no header text is
            ' longer than its width.
            For ColCnt = 0 To Dgv.Columns.Count - 1
                CellNameSTR = Dgv.Columns(ColCnt).Name
                ' StrFrmt and SubLine come back ByRef and are overwritten for every column.
                EvntWrFormatter(CellNameSTR, StrFrmt, SubLine)
                HeadCmnt = HeadCmnt & String.Format(StrFrmt, Dgv.Columns(ColCnt).HeaderText) & " "
                tmpHeadStr = tmpHeadStr & String.Format(StrFrmt, SubLine) & " "
            Next
            ' The heading block is rule, titles, rule, blank line. The same block is written again
            ' after every 25th data row.
            swf.WriteLine(tmpHeadStr)
            swf.WriteLine(HeadCmnt)
            swf.WriteLine(tmpHeadStr)
            swf.WriteLine()
            '--------------------------------------------------------------------------
            '
            StopIndx = 0
            ' As in the CSV save, the last grid row is not written.
            For RowCnt = 0 To Dgv.RowCount - 2
                DataLine = ""
                For ColCnt = 0 To Dgv.Columns.Count - 1
                    ' A Nothing cell value is written as an empty field. Unlike the CSV save, there
                    ' is no per-cell Try here. A failing cell ends the whole save through the outer
                    ' Catch, which closes the file with the rows so far in it and returns False.
                    tmpstring = Convert.ToString(Dgv.Rows(RowCnt).Cells(ColCnt).Value)
                    tmpLine = tmpstring
                    CellNameSTR = Dgv.Columns(ColCnt).Name
                    '
                    Do While tmpLine.Contains(vbCrLf) = True
                        StopIndx = InStr(tmpLine, vbCrLf)
                        tmpLine = tmpLine.Substring(0, StopIndx - 1) & " " & tmpLine.Substring(StopIndx + 1, tmpLine.Length - (StopIndx + 1))
                    Loop
                    '
                    EvntWrFormatter(CellNameSTR, StrFrmt, SubLine)
                    DataLine = DataLine & String.Format(StrFrmt, tmpLine) & " "
                    '
                Next ' colm cnt
                swf.WriteLine(DataLine)
                If (((RowCnt + 1) Mod 25) = 0) Then
                    swf.WriteLine()
                    swf.WriteLine(tmpHeadStr)
                    swf.WriteLine(HeadCmnt)
                    swf.WriteLine(tmpHeadStr)
                    swf.WriteLine()
                End If
            Next ' RowCnt
            swf.Close()
        Catch ex As Exception
            ' The writer is closed before the message, so the file holds whatever lines were
            ' written before the failure.
            If swf IsNot Nothing Then swf.Close()
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, EvntSvFileTitle)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Maps a grid column Name to a fixed width and returns, ByRef, a right-align format
    ''' "{0,width}" and a rule of that many "=" characters. For "DtGrd_Col_Event" the results are
    ''' "{0,55}" and 55 equals signs. A name not in the list keeps width 0, which gives "{0,0}" (no
    ''' padding) and an empty rule.
    ''' </summary>
    Sub EvntWrFormatter(ByVal DtGrdName As String, ByRef StrFrmt As String, ByRef SubLine As String)

        ' If anything here throws, the empty Catch leaves both ByRef arguments as the caller
        ' passed them.
        Try
            Dim tmpWidh As Integer
            Dim tmpSubStr As New StringBuilder
            Dim searchtext As String
            Dim StopIndx As Integer
            tmpWidh = 0
            searchtext = ""
            Select Case (DtGrdName)
                Case ("DtGrd_Col_EventNo")
                    tmpWidh = 10
                Case ("DtGrd_Col_Event")
                    tmpWidh = 55
                Case ("DtGrd_Col_Date")
                    tmpWidh = 25
                Case ("DtGrd_Col_Mode")
                    tmpWidh = 25
                Case ("DtGrd_Col_State")
                    tmpWidh = 30
                Case ("DtGrd_Col_GVolt")
                    tmpWidh = 50
                Case ("DtGrd_Col_GCur")
                    tmpWidh = 50
                Case ("DtGrd_Col_GFrq")
                    tmpWidh = 25
                Case ("DtGrd_Col_GWatt")
                    tmpWidh = 30
                Case ("DtGrd_Col_GPf")
                    tmpWidh = 25
                Case ("DtGrd_Col_OilPrs")
                    tmpWidh = 30
                Case ("DtGrd_Col_EngTemp")
                    tmpWidh = 30
                Case ("DtGrd_Col_FlLvl")
                    tmpWidh = 25
                Case ("DtGrd_Col_OilTemp")
                    tmpWidh = 30
                Case ("DtGrd_Col_CnpyTemp")
                    tmpWidh = 30
                Case ("DtGrd_Col_AmbTemp")
                    tmpWidh = 30
                Case ("DtGrd_Col_EngSpd")
                    tmpWidh = 25
                Case ("DtGrd_Col_BatVolt")
                    tmpWidh = 25
                Case ("DtGrd_Col_AirDifPrs")
                    tmpWidh = 50
                Case ("DtGrd_Col_AmbAirTemp")
                    tmpWidh = 30
                Case ("DtGrd_Col_ExGasTemp")
                    tmpWidh = 30
                Case ("DtGrd_Col_EngRunHours")
                    tmpWidh = 30
                Case ("DtGrd_Col_SPN")
                    tmpWidh = 30
                Case ("DtGrd_Col_FMI")
                    tmpWidh = 30
                Case ("DtGrd_Col_MVolt")
                    tmpWidh = 50
                Case ("DtGrd_Col_MFrq")
                    tmpWidh = 25
                Case ("DtGrd_Col_ChrgVlt")
                    tmpWidh = 25
            End Select
            StrFrmt = "{0," & tmpWidh.ToString & "}"
            ' StringBuilder.Insert with a count inserts the string that many times, so a width of
            ' 10 yields "==========".
            SubLine = tmpSubStr.Insert(0, "=", tmpWidh).ToString
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Turns a raw integer reading into text with a unit. The given type decides the unit, the mask
    ''' (DcplSt) and the divisor (MeasureSt). For voltage, current and power, the choice also
    ''' depends on VoltTrfRatio, CurrTrfRatio or ActRatio. The mask is applied before the division,
    ''' so the value shown loses low-order resolution as the ratio grows.
    ''' </summary>
    Private Function Convert_CalcTypeWithType(ByVal Value As Integer, ByVal tmpType As Module_DKM_411.MB411_CalcTypes) As String

        Dim tmpStr As String
        Dim tmpVal1 As Double
        Dim tmpVal As Integer
        Dim UnitStr As String
        Dim DcplSt As Integer
        Dim MeasureSt As Integer
        '
        Dim searchtext As String

        UnitStr = ""

        Select Case tmpType
            '
            Case Module_DKM_411.MB411_CalcTypes.VOLTt
                UnitStr = "V"
                ' Up to ratio 100, the value is tenths of a volt. 101 to 1000 gives whole volts
                ' with bit 0 cleared. Above that it is shown in kV as value / 10000, with the low
                ' 2 bits cleared up to ratio 10000 and 3 bits above.
                If VoltTrfRatio < 101 Then
                    MeasureSt = 1
                    DcplSt = 0
                ElseIf VoltTrfRatio < 1001 Then
                    MeasureSt = 0
                    DcplSt = 1
                Else
                    UnitStr = "kV"
                    If VoltTrfRatio < 10001 Then
                        MeasureSt = 4
                        DcplSt = 2
                    Else
                        MeasureSt = 4
                        DcplSt = 3
                    End If
                End If
            Case Module_DKM_411.MB411_CalcTypes.CURRNTt
                UnitStr = "A"
                ' Current follows the voltage bands: tenths of an amp up to ratio 100, whole amps
                ' with bit 0 cleared up to 1000, and kA above that as value / 10000 with the low 2
                ' bits cleared. At ratio 2000, a value of 12347 becomes 12344 / 10000, shown as
                ' 1.2344kA.
                If CurrTrfRatio < 101 Then
                    MeasureSt = 1
                    DcplSt = 0
                ElseIf CurrTrfRatio < 1001 Then
                    MeasureSt = 0
                    DcplSt = 1
                Else
                    UnitStr = "kA"
                    MeasureSt = 4
                    DcplSt = 2
                End If
            Case Module_DKM_411.MB411_CalcTypes.kWt, _
                Module_DKM_411.MB411_CalcTypes.kVArt, _
                Module_DKM_411.MB411_CalcTypes.kVAt
                ' The unit is first set for the kilo range. The higher ratio bands below replace
                ' it with the mega form.
                If tmpType = Module_DKM_411.MB411_CalcTypes.kWt Then
                    UnitStr = "kW"
                ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVArt Then
                    UnitStr = "kVAr"
                ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVAt Then
                    UnitStr = "kVA"
                End If
                ' Up to ratio 100, the value is shown as value / 100 with bit 0 cleared; for
                ' example, 12345 becomes 12344 / 100 = 123.44kW. Up to 1000, it is shown in whole
                ' units with the low 2 bits cleared. Up to 10000 and up to 50000, it uses the mega
                ' unit as value / 100000, with 3 or 4 low bits cleared. Above 50000, DcplSt 5 and
                ' MeasureSt 0 mean no mask and no division in the steps below.
                If ActRatio < 101 Then
                    MeasureSt = 2
                    DcplSt = 1
                ElseIf ActRatio < 1001 Then
                    MeasureSt = 0
                    DcplSt = 2
                ElseIf ActRatio < 10001 Then
                    If tmpType = Module_DKM_411.MB411_CalcTypes.kWt Then
                        UnitStr = "MW"
                    ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVArt Then
                        UnitStr = "MVAr"
                    ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVAt Then
                        UnitStr = "MVA"
                    End If
                    MeasureSt = 5
                    DcplSt = 3
                ElseIf ActRatio < 50001 Then
                    If tmpType = Module_DKM_411.MB411_CalcTypes.kWt Then
                        UnitStr = "MW"
                    ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVArt Then
                        UnitStr = "MVAr"
                    ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVAt Then
                        UnitStr = "MVA"
                    End If
                    MeasureSt = 5
                    DcplSt = 4
                Else
                    If tmpType = Module_DKM_411.MB411_CalcTypes.kWt Then
                        UnitStr = "MW"
                    ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVArt Then
                        UnitStr = "MVAr"
                    ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVAt Then
                        UnitStr = "MVA"
                    End If
                    MeasureSt = 0
                    DcplSt = 5
                End If
            Case Module_DKM_411.MB411_CalcTypes.COSt
                ' Power factor is in thousandths with a single-space unit, so 985 becomes "0.985
                ' ".
                UnitStr = " "
                MeasureSt = 3
                DcplSt = 0
            Case Module_DKM_411.MB411_CalcTypes.FREQt
                UnitStr = "Hz"
                MeasureSt = 2
                DcplSt = 0
            Case Module_DKM_411.MB411_CalcTypes.HOURt
                UnitStr = "Hr"
                MeasureSt = 1
                DcplSt = 0
            Case Module_DKM_411.MB411_CalcTypes.TEMPt
                UnitStr = "°C"

                ' Only the unit text changes with UseFahrenheit. The number itself is still only
                ' divided by 10 here.
                If UseFahrenheit Then UnitStr = "°F"

                MeasureSt = 1
                DcplSt = 0
            Case Module_DKM_411.MB411_CalcTypes.ONEDOTt
                UnitStr = " "
                MeasureSt = 1
                DcplSt = 0
            Case Module_DKM_411.MB411_CalcTypes.ONEDWt
                UnitStr = " "
                MeasureSt = 0
                DcplSt = 1
            Case Module_DKM_411.MB411_CalcTypes.kWhT
                UnitStr = "kWh"
                MeasureSt = 0
                DcplSt = 1
            Case Module_DKM_411.MB411_CalcTypes.kVArhT
                UnitStr = "kVArh"
                MeasureSt = 0
                DcplSt = 1
            Case Module_DKM_411.MB411_CalcTypes.RATEt
                UnitStr = "%"
                MeasureSt = 0
                DcplSt = 0
            Case Else
                ' An unlisted type shows the raw value unchanged, followed by a single space.
                UnitStr = " "
                MeasureSt = 0
                DcplSt = 0
        End Select
        '
        Select Case DcplSt
            ' The hex masks are Integer literals (&HFFFFFFFE is -2) that clear the lowest 1 to 4
            ' bits. On negative values this rounds toward the more negative step, so -3 And -2
            ' gives -4. DcplSt 0 and 5 both fall to Case Else and keep the value as read.
            Case 1
                tmpVal = Value And &HFFFFFFFE
            Case 2
                tmpVal = Value And &HFFFFFFFC
            Case 3
                tmpVal = Value And &HFFFFFFF8
            Case 4
                tmpVal = Value And &HFFFFFFF0
            Case Else
                tmpVal = Value
        End Select
        '
        Select Case MeasureSt
            ' The value is divided by 10 to the power MeasureSt. The / operator yields a Double,
            ' so fractions are kept.
            Case 0
                tmpVal1 = tmpVal
            Case 1
                tmpVal1 = tmpVal / 10
            Case 2
                tmpVal1 = tmpVal / 100
            Case 3
                tmpVal1 = tmpVal / 1000
            Case 4
                tmpVal1 = tmpVal / 10000
            Case 5
                tmpVal1 = tmpVal / 100000
        End Select
        '
        tmpStr = tmpVal1.ToString & UnitStr
        ' Double.ToString uses the current culture, so the decimal separator follows the PC's
        ' settings. The unit is appended with no space, for example 230.5V.
        Return tmpStr
    End Function

    ''' <summary>
    ''' Works like Convert_CalcTypeWithType, but looks up the type by index in
    ''' Module_DKM_411.Calc_DisplayTypes, and several types scale differently. Voltage ignores the
    ''' ratio and is always tenths of a volt. LLVlt is whole volts, temperature is whole degrees,
    ''' RATEt is tenths of a percent, and Press is tenths of a bar. Current and power use the same
    ''' ratio bands as the other function.
    ''' </summary>
    Private Function Convert_CalcType(ByVal Value As Integer, ByVal indx As Integer) As String

        Dim tmpStr As String
        Dim tmpVal1 As Double
        Dim tmpVal As Integer
        Dim UnitStr As String
        Dim DcplSt As Integer
        Dim MeasureSt As Integer
        Dim tmpType As Integer
        '
        Dim ikx As Integer
        Dim searchtext As String

        UnitStr = ""
        tmpType = Module_DKM_411.Calc_DisplayTypes(indx)
        Select Case tmpType
            '
            Case Module_DKM_411.MB411_CalcTypes.VOLTt
                UnitStr = "V"
                ' A voltage value of 2305 always becomes 230.5V here, whatever VoltTrfRatio holds.
                MeasureSt = 1
                DcplSt = 0
            Case Module_DKM_411.MB411_CalcTypes.LLVlt
                UnitStr = "V"
                MeasureSt = 0
                DcplSt = 0
            Case Module_DKM_411.MB411_CalcTypes.CURRNTt
                UnitStr = "A"
                If CurrTrfRatio < 101 Then
                    MeasureSt = 1
                    DcplSt = 0
                ElseIf CurrTrfRatio < 1001 Then
                    MeasureSt = 0
                    DcplSt = 1
                Else
                    UnitStr = "kA"
                    MeasureSt = 4
                    DcplSt = 2
                End If
            Case Module_DKM_411.MB411_CalcTypes.kWt, _
                Module_DKM_411.MB411_CalcTypes.kVArt, _
                Module_DKM_411.MB411_CalcTypes.kVAt
                If tmpType = Module_DKM_411.MB411_CalcTypes.kWt Then
                    UnitStr = "kW"
                ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVArt Then
                    UnitStr = "kVAr"
                ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVAt Then
                    UnitStr = "kVA"
                End If
                If ActRatio < 101 Then
                    MeasureSt = 2
                    DcplSt = 1
                ElseIf ActRatio < 1001 Then
                    MeasureSt = 0
                    DcplSt = 2
                ElseIf ActRatio < 10001 Then
                    If tmpType = Module_DKM_411.MB411_CalcTypes.kWt Then
                        UnitStr = "MW"
                    ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVArt Then
                        UnitStr = "MVAr"
                    ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVAt Then
                        UnitStr = "MVA"
                    End If
                    MeasureSt = 5
                    DcplSt = 3
                ElseIf ActRatio < 50001 Then
                    If tmpType = Module_DKM_411.MB411_CalcTypes.kWt Then
                        UnitStr = "MW"
                    ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVArt Then
                        UnitStr = "MVAr"
                    ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVAt Then
                        UnitStr = "MVA"
                    End If
                    MeasureSt = 5
                    DcplSt = 4
                Else
                    If tmpType = Module_DKM_411.MB411_CalcTypes.kWt Then
                        UnitStr = "MW"
                    ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVArt Then
                        UnitStr = "MVAr"
                    ElseIf tmpType = Module_DKM_411.MB411_CalcTypes.kVAt Then
                        UnitStr = "MVA"
                    End If
                    MeasureSt = 0
                    DcplSt = 5
                End If
            Case Module_DKM_411.MB411_CalcTypes.COSt
                UnitStr = " "
                MeasureSt = 3
                DcplSt = 0
            Case Module_DKM_411.MB411_CalcTypes.FREQt
                UnitStr = "Hz"
                MeasureSt = 2
                DcplSt = 0
            Case Module_DKM_411.MB411_CalcTypes.HOURt
                UnitStr = "Hr"
                MeasureSt = 1
                DcplSt = 0
            Case Module_DKM_411.MB411_CalcTypes.TEMPt
                UnitStr = "°C"

                If UseFahrenheit Then UnitStr = "°F"

                MeasureSt = 0
                DcplSt = 0
            Case Module_DKM_411.MB411_CalcTypes.ONEDOTt
                UnitStr = " "
                MeasureSt = 1
                DcplSt = 0
            Case Module_DKM_411.MB411_CalcTypes.ONEDWt
                UnitStr = " "
                MeasureSt = 0
                DcplSt = 1
            Case Module_DKM_411.MB411_CalcTypes.kWhT
                UnitStr = "kWh"
                MeasureSt = 0
                DcplSt = 1
            Case Module_DKM_411.MB411_CalcTypes.kVArhT
                UnitStr = "kVArh"
                MeasureSt = 0
                DcplSt = 1
            Case Module_DKM_411.MB411_CalcTypes.RATEt
                UnitStr = "%"
                MeasureSt = 1
                DcplSt = 0
            Case Module_DKM_411.MB411_CalcTypes.Press
                ' Pressure is in tenths of a bar, so 45 becomes 4.5Bar.
                UnitStr = "Bar"
                MeasureSt = 1
                DcplSt = 0
            Case Else
                UnitStr = " "
                MeasureSt = 0
                DcplSt = 0
        End Select
        '
        Select Case DcplSt
            ' Same low-bit masks as in Convert_CalcTypeWithType; DcplSt 0 and 5 leave the value
            ' unmasked.
            Case 1
                tmpVal = Value And &HFFFFFFFE
            Case 2
                tmpVal = Value And &HFFFFFFFC
            Case 3
                tmpVal = Value And &HFFFFFFF8
            Case 4
                tmpVal = Value And &HFFFFFFF0
            Case Else
                tmpVal = Value
        End Select
        '
        Select Case MeasureSt
            ' Same powers-of-ten divisors as in Convert_CalcTypeWithType.
            Case 0
                tmpVal1 = tmpVal
            Case 1
                tmpVal1 = tmpVal / 10
            Case 2
                tmpVal1 = tmpVal / 100
            Case 3
                tmpVal1 = tmpVal / 1000
            Case 4
                tmpVal1 = tmpVal / 10000
            Case 5
                tmpVal1 = tmpVal / 100000
        End Select
        '
        tmpStr = tmpVal1.ToString & UnitStr
        Return tmpStr
    End Function

#End Region

#Region "LCD Picture"

    ''' <summary>
    ''' Passes the three shown arguments to MBVariable.SetMBVars, then calls
    ''' Glb_ReadHoldingRegister. DrawLcdPic runs only when the read returns 1. Any other result
    ''' leaves the picture unchanged, and nothing is reported to the user.
    ''' </summary>
    Private Sub Read_LcdPic()

        Dim tmprtn As Byte
        MBVariable.SetMBVars(&H29D0, 64, 8)

        tmprtn = MBVariable.Glb_ReadHoldingRegister()
        If tmprtn = 1 Then

            DrawLcdPic()

        End If
    End Sub

#End Region

End Class
End Namespace
