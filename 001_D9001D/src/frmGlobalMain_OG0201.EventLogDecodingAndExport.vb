' Turns the device's stored event records into rows of the Dgv_Events grid and saves that grid as
' semicolon-separated or fixed-width text. LoadEvents walks the Records ring starting from
' EventIndexPointer. For each record, Resolve_EventLogData fills one DataTable row using the date,
' event-code and bit-state decoders and the form's transformer and power ratios. Write_EventToFile
' stamps FileSaveTime, runs the save dialog and passes the grid to one of the two writers. The
' writers read the grid, not Records, so they save whatever LoadEvents last bound to it.
Imports System
Imports System.IO
Imports System.Text
Imports Microsoft.VisualBasic.FileIO
Imports System.Security.Permissions
Imports System.Windows.Forms
Imports System.Data

Namespace D9001D
Partial Public Class frmGlobalMain_OG0201
    Inherits System.Windows.Forms.Form

#Region "411 Variables"

#End Region

#Region " Variables "

#End Region

#Region " DPR 400 Strings "

#End Region

#Region " 411 Strings "

#End Region

#Region " Event Log File Save Variables "

#End Region

#Region " Read Write Buttons "

#End Region

#Region " Resolve Event Date"

    ''' <summary>
    ''' Rebuilds the event grid from scratch. Rows are numbered from 1 in walk order, and the table
    ''' is bound to Dgv_Events only after every record has been added.
    ''' </summary>
    Private Sub LoadEvents()
        Try
            Dim ind As Integer = 0
            ' Both collections are emptied first, so reloading never duplicates rows.
            RecordsSorted.Clear()
            EventsDataSet.Tables(0).Clear()

            ' Records is read as a ring, going backward from the slot just before
            ' EventIndexPointer down to 0. Example: with maxRecordNum 5 and EventIndexPointer 2,
            ' the order is 1, 0, 4, 3, 2.
            For i As Integer = EventIndexPointer - 1 To 0 Step -1

                Dim tmp As EventLog = Records(i)
                RecordsSorted.Add(tmp)

            Next

            ' Wraps around to the top of the ring and continues down to EventIndexPointer itself.
            ' With EventIndexPointer 0, the first loop adds nothing and this loop covers the whole
            ' array.
            For i As Integer = maxRecordNum - 1 To EventIndexPointer Step -1

                Dim tmp As EventLog = Records(i)
                RecordsSorted.Add(tmp)

            Next

            ' The row number is the position in this backward walk, not the record's slot in
            ' Records.
            ind = 1

            For Each rec As EventLog In RecordsSorted

                Resolve_EventLogData(EventsDataSet.Tables(0), rec, ind)
                ind += 1

            Next
            ' If any record fails to convert, control jumps to the catch before this line, so the
            ' grid keeps its previous binding.
            Dgv_Events.DataSource = EventsDataSet.Tables(0)

        Catch ex As Exception
            ' With EXCEPTION_MSG_PERMISSION off, any failure ends the load with no message.
            If EXCEPTION_MSG_PERMISSION = True Then

                MessageBox.Show("frmGlobalMain_OG0201/LoadEvents()" & vbCrLf & ex.Message, _
                                MsgBxPrgTitleStr, _
                                MessageBoxButtons.OK, MessageBoxIcon.Error)

            End If

        End Try

    End Sub
    ''' <summary>
    ''' Builds one 17-column row. Column 0 is the number, 1 the date, 2 and 3 the event type and
    ''' detail, 4–15 the measurements and 16 the bit states. Multi-value cells are joined with
    ''' vbCrLf, which the file writers later flatten. Any exception here goes up to LoadEvents and
    ''' stops the whole load.
    ''' </summary>
    Private Sub Resolve_EventLogData(ByRef tmpTable As DataTable, ByRef logValues As EventLog, ByVal indx As Integer)

        ' The row is only appended at the end, so a failure part-way leaves the table without this
        ' row.
        Dim tmpRow As DataRow = tmpTable.NewRow

        tmpRow(0) = CInt(indx)
        tmpRow(1) = Resolve_EventDate(logValues.RecordTime)
        ' Columns 2 and 3 are left unset when the event code's argument is out of range.
        Resolve_EvenAlarmsAndArguments(logValues.Evnt, logValues.Arg, tmpRow)
        ' Phase and line voltages are multiplied by VoltTrfRatio before formatting, so raw
        ' readings become primary-side values.
        tmpRow(4) = "V1 :" & Convert_CalcTypeWithType((logValues.R_VR * VoltTrfRatio), MB411_CalcTypes.VOLTt) & vbCrLf & _
                    "V2 :" & Convert_CalcTypeWithType((logValues.R_VS * VoltTrfRatio), MB411_CalcTypes.VOLTt) & vbCrLf & _
                    "V3 :" & Convert_CalcTypeWithType((logValues.R_VT * VoltTrfRatio), MB411_CalcTypes.VOLTt)

        tmpRow(5) = "U12 :" & Convert_CalcTypeWithType((logValues.R_URS * VoltTrfRatio), MB411_CalcTypes.VOLTt) & vbCrLf & _
                    "U23 :" & Convert_CalcTypeWithType((logValues.R_UST * VoltTrfRatio), MB411_CalcTypes.VOLTt) & vbCrLf & _
                    "U31 :" & Convert_CalcTypeWithType((logValues.R_UTR * VoltTrfRatio), MB411_CalcTypes.VOLTt)

        ' Currents are scaled by CurrTrfRatio, and the formatted value is then divided by 10.
        tmpRow(6) = "I1 :" & (Convert_CalcTypeWithType(logValues.R_IR * CurrTrfRatio, MB411_CalcTypes.CURRNTt) / 10) & vbCrLf & _
                    "I2 :" & (Convert_CalcTypeWithType(logValues.R_IS * CurrTrfRatio, MB411_CalcTypes.CURRNTt) / 10) & vbCrLf & _
                    "I3 :" & (Convert_CalcTypeWithType(logValues.R_IT * CurrTrfRatio, MB411_CalcTypes.CURRNTt) / 10)

        ' Frequency uses no transformer ratio.
        tmpRow(7) = Convert_CalcTypeWithType(logValues.R_FRQ, MB411_CalcTypes.FREQt)

        tmpRow(8) = "P1 :" & Convert_CalcTypeWithType((logValues.R_PR * ActRatio), MB411_CalcTypes.kWt) & vbCrLf & _
                    "P2 :" & Convert_CalcTypeWithType((logValues.R_PS * ActRatio), MB411_CalcTypes.kWt) & vbCrLf & _
                    "P3 :" & Convert_CalcTypeWithType((logValues.R_PT * ActRatio), MB411_CalcTypes.kWt) & vbCrLf & _
                    "Tot P :" & Convert_CalcTypeWithType((logValues.R_TOTP * ActRatio), MB411_CalcTypes.kWt)

        tmpRow(9) = "Q1 :" & Convert_CalcTypeWithType((logValues.R_QR * ActRatio), MB411_CalcTypes.kVArt) & vbCrLf & _
                    "Q2 :" & Convert_CalcTypeWithType((logValues.R_QS * ActRatio), MB411_CalcTypes.kVArt) & vbCrLf & _
                    "Q3 :" & Convert_CalcTypeWithType((logValues.R_QT * ActRatio), MB411_CalcTypes.kVArt) & vbCrLf & _
                    "Tot Q :" & Convert_CalcTypeWithType((logValues.R_TOTQ * ActRatio), MB411_CalcTypes.kVArt)

        tmpRow(10) = "S1 :" & Convert_CalcTypeWithType((logValues.R_SR * ActRatio), MB411_CalcTypes.kVAt) & vbCrLf & _
                     "S2 :" & Convert_CalcTypeWithType((logValues.R_SS * ActRatio), MB411_CalcTypes.kVAt) & vbCrLf & _
                     "S3 :" & Convert_CalcTypeWithType((logValues.R_ST * ActRatio), MB411_CalcTypes.kVAt) & vbCrLf & _
                     "Tot S :" & Convert_CalcTypeWithType((logValues.R_TOTS * ActRatio), MB411_CalcTypes.kVAt)

        tmpRow(11) = "Pf1 :" & Convert_CalcTypeWithType(logValues.R_COSR, MB411_CalcTypes.Pf) & vbCrLf & _
                     "Pf2 :" & Convert_CalcTypeWithType(logValues.R_COSS, MB411_CalcTypes.Pf) & vbCrLf & _
                     "Pf3 :" & Convert_CalcTypeWithType(logValues.R_COST, MB411_CalcTypes.Pf) & vbCrLf & _
                     "Pf :" & Convert_CalcTypeWithType(logValues.R_COS, MB411_CalcTypes.Pf)

        ' T32Q and the Ig/iG values skip Convert_CalcTypeWithType and are simply scaled and
        ' divided by 100.
        tmpRow(12) = "T32Q :" & logValues.R_T32Q * ActRatio / 100
        tmpRow(13) = "Ig :" & logValues.R_IN * CurrTrfRatio / 100 & vbCrLf & _
                     "iG :" & logValues.R_INs * CurrTrfRatio / 100
        tmpRow(14) = "i1 :" & (Convert_CalcTypeWithType(logValues.R_IRs * CurrTrfRatio, MB411_CalcTypes.CURRNTt) / 10) & vbCrLf & _
                     "i2 :" & (Convert_CalcTypeWithType(logValues.R_ISs * CurrTrfRatio, MB411_CalcTypes.CURRNTt) / 10) & vbCrLf & _
                     "i3 :" & (Convert_CalcTypeWithType(logValues.R_ITs * CurrTrfRatio, MB411_CalcTypes.CURRNTt) / 10)
        tmpRow(15) = "v1 :" & Convert_CalcTypeWithType((logValues.R_V1 * VoltTrfRatio), MB411_CalcTypes.VOLTt) & vbCrLf & _
                     "v2 :" & Convert_CalcTypeWithType((logValues.R_V2 * VoltTrfRatio), MB411_CalcTypes.VOLTt)

        ' Input and output widths come from inputCount and outputCount, while the LED field is
        ' always 11 bits wide.
        tmpRow(16) = "Input :" & Resolve_States(logValues.InputStates, inputCount) & vbCrLf & _
                     "Output :" & Resolve_States(logValues.OutStates, outputCount) & vbCrLf & _
                     "Led :" & Resolve_States(logValues.Led, 11)

        tmpTable.Rows.Add(tmpRow)

    End Sub
    ''' <summary>
    ''' Renders the lowest stateCount bits of a little-endian byte array as a 0/1 string, highest
    ''' bit first. Example with stateCount 11 and bytes {5, 4}: the result is "10000000101".
    ''' </summary>
    Private Function Resolve_States(ByVal stateArr() As Byte, ByVal stateCount As Integer) As String

        Dim it As Byte
        Dim Sts1 As String
        Dim Sts As String

        Sts1 = ""
        Sts = ""

        ' Each byte becomes its eight binary digits, reversed so the lowest bit comes first.
        For it = 0 To stateArr.Length - 1

            ' Convert.ToString(value, 2) drops leading zeros, so PadLeft restores all eight bits
            ' before the reversal.
            Sts1 = Convert.ToString(stateArr(it), 2).PadLeft(8, "0"c)

            Dim ch As Char() = Sts1.ToCharArray()
            Array.Reverse(ch)  ' Invert the order of our char array
            Sts1 = New String(ch)

            If Sts1 <> "0" Then

                Sts += Sts1

            End If

            ' The loop stops only after appending the byte where it*8 reaches stateCount, so one
            ' extra byte may be read. The Substring below trims it away. With stateCount 8, bytes
            ' 0 and 1 are read.
            If stateCount <= it * 8 Then

                Exit For

            End If

        Next

        ' Only the lowest stateCount bits are kept, highest first: a byte 6 with stateCount 4
        ' gives "0110".
        If Sts.Length > stateCount Then Sts = Sts.Substring(0, stateCount)
        ' Sts is lowest bit first, so reversing it puts the highest bit on the left.
        Dim tmpch As Char() = Sts.ToCharArray()
        Array.Reverse(tmpch)  ' Invert the order of our char array
        Sts = New String(tmpch)

        ' If the array holds fewer than stateCount bits, the missing high bits are shown as zeros
        ' on the left.
        Return Sts.PadLeft(stateCount, "0"c)


    End Function
    ''' <summary>
    ''' Unpacks a 32-bit timestamp whose fields sit back to back. Seconds/2 take bits 0–4, minutes
    ''' 5–10, hour 11–15, day 16–20, month 21–4 bits from 21, and years after 2000 take bits 25–31.
    ''' </summary>
    Private Function Resolve_EventDate(ByVal tmpDate As UInt32) As String

        Dim tmpevdate As String = ""

        ' The five-bit field holds seconds halved, so shifting it left by one gives even seconds
        ' only, from 0 to 62. A field of 7 yields 14.
        Dim rsSec As Integer = CInt(Get_MaskedValue(tmpDate, 0, 5) << 1)
        Dim rsMin As Integer = CInt(Get_MaskedValue(tmpDate, 5, 6))
        Dim rsHour As Integer = CInt(Get_MaskedValue(tmpDate, 11, 5))
        Dim rsDay As Integer = CInt(Get_MaskedValue(tmpDate, 16, 5))
        Dim rsMon As Integer = CInt(Get_MaskedValue(tmpDate, 21, 4))
        ' The seven-bit field is an offset from 2000, so years from 2000 through 2127 can be
        ' encoded.
        Dim rsYear As Integer = CInt(Get_MaskedValue(tmpDate, 25, 7) + 2000)

        ' Parts are not zero-padded. Hour 9, minute 5 and a seconds field of 7 print as "9.5.14"
        ' on the second line.
        tmpevdate = rsDay.ToString & "." & rsMon.ToString & "." & rsYear.ToString & vbCrLf & _
                    rsHour.ToString & "." & rsMin.ToString & "." & rsSec.ToString
        Return tmpevdate

    End Function
    ''' <summary>
    ''' Maps codes 1–8 to their type names. Any other code returns an empty string.
    ''' </summary>
    Private Function Resolve_EventCode(ByVal code As Integer) As String

        Dim resultst As String = ""

        Select Case code

            Case &H1 : resultst = "Alarm"
            Case &H2 : resultst = "Input Alarm"
            Case &H3 : resultst = "Warning"
            Case &H4 : resultst = "Periodic"
            Case &H5 : resultst = "Power On"
            Case &H6 : resultst = "Programming Entry"
            Case &H7 : resultst = "Output Change"
            Case &H8 : resultst = "Input Change"

        End Select

        Return resultst

    End Function
    ''' <summary>
    ''' Writes the event type into column 2 and, where the code takes an argument, the matching
    ''' table text into column 3.
    ''' </summary>
    Private Sub Resolve_EvenAlarmsAndArguments(ByVal eventcode As Integer, ByVal Arguments As UInt32, ByRef tmpRow As DataRow)

        ' Codes 1 through 9 go through the Select. Any other value, including 0, is labelled
        ' "ReClose" and leaves column 3 unset.
        If eventcode = &H1 _
        Or eventcode = &H2 _
        Or eventcode = &H3 _
        Or eventcode = &H4 _
        Or eventcode = &H5 _
        Or eventcode = &H6 _
        Or eventcode = &H7 _
        Or eventcode = &H8 _
        Or eventcode = &H9 Then

            Select Case eventcode

                Case &H1

                    ' Arguments is unsigned, so the > -1 test always holds and only the upper
                    ' bound limits the index. An out-of-range argument writes neither column, so
                    ' the row shows no event type.
                    If Arguments > -1 And Arguments < 32 Then

                        tmpRow(2) = "Alarm"
                        tmpRow(3) = strDPR400_Alarms(Arguments)

                    End If

                Case &H2

                    If Arguments > -1 And Arguments < 8 Then

                        tmpRow(2) = "Input Alarm"
                        tmpRow(3) = str411_InputAlarms(Arguments)

                    End If

                Case &H3

                    If Arguments > -1 And Arguments < 32 Then

                        tmpRow(2) = "Warning"
                        tmpRow(3) = str411_Warnings(Arguments)

                    End If

                Case &H4

                    tmpRow(2) = "Periodic"

                Case &H5

                    tmpRow(2) = "Power On"

                Case &H6

                    If Arguments > -1 And Arguments < 3 Then

                        tmpRow(2) = "Programming Entry"
                        tmpRow(3) = str411_ProgrammingLevel(Arguments)

                    End If

                Case &H7

                    If Arguments > -1 And Arguments < 8 Then

                        tmpRow(2) = "Output Change"
                        tmpRow(3) = str411_OutputAlarms(Arguments)

                    End If

                Case &H8

                    If Arguments > -1 And Arguments < 8 Then

                        tmpRow(2) = "Input Change"
                        tmpRow(3) = str411_InputAlarms(Arguments)

                    End If

                ' Code 9 is labelled "Trip" and uses the trip table rather than the alarm table.
                Case &H9

                    If Arguments > -1 And Arguments < 32 Then

                        tmpRow(2) = "Trip"
                        tmpRow(3) = strDPR400_Trips(Arguments)

                    End If

            End Select

        Else

            tmpRow(2) = "ReClose"

        End If

    End Sub
    ''' <summary>
    ''' Lists the alarm text for each index returned by Convert_BitmapIndexIntArray. Each entry ends
    ''' with vbCrLf, so a non-empty result ends with a line break.
    ''' </summary>
    Private Function Resolve_EventAlarm(ByVal AlarmBits As UInt32) As String

        Dim alarms As String = ""
        Dim arr1() As Integer = Convert_BitmapIndexIntArray(AlarmBits)

        For i1 As Integer = 0 To arr1.Length - 1

            ' Entries equal to &HFF are skipped. Every other entry indexes the table directly.
            If arr1(i1) <> &HFF Then

                alarms += strDPR400_Alarms(arr1(i1)) & vbCrLf

            End If

        Next

        Return alarms

    End Function
    ''' <summary>
    ''' Works the same way as Resolve_EventAlarm, but reads the warning table.
    ''' </summary>
    Private Function Resolve_EventWarning(ByVal WarningBits As UInt32) As String

        Dim warnings As String = ""
        Dim arr1() As Integer = Convert_BitmapIndexIntArray(WarningBits)

        For i1 As Integer = 0 To arr1.Length - 1

            If arr1(i1) <> &HFF Then

                warnings += str411_Warnings(arr1(i1)) & vbCrLf

            End If

        Next

        Return warnings

    End Function
    ''' <summary>
    ''' Works the same way as Resolve_EventAlarm, but takes a 16-bit value and reads the input alarm
    ''' table.
    ''' </summary>
    Private Function Resolve_EventInputAlarm(ByVal InputAlarmBits As UInt16) As String

        Dim InputAlarms As String = ""
        Dim arr1() As Integer = Convert_BitmapIndexIntArray(InputAlarmBits)

        For i1 As Integer = 0 To arr1.Length - 1

            If arr1(i1) <> &HFF Then

                InputAlarms += str411_InputAlarms(arr1(i1)) & vbCrLf

            End If

        Next

        Return InputAlarms

    End Function

#End Region

#Region " Event Log To File "

    ''' <summary>
    ''' Saves the event grid to a file the user picks. The four button states and the menu item
    ''' state are captured first and restored after the try, whether the save succeeds, is cancelled
    ''' or fails.
    ''' </summary>
    Private Sub Write_EventToFile()

        Dim bFileReadEnb As Boolean = Btn_RdFrmFile.Enabled
        Dim bDevReadEnb As Boolean = Btn_RdFrmDev.Enabled
        Dim bDevWriteEnb As Boolean = Btn_WrToDev.Enabled
        Dim bFileWriteEnb As Boolean = Btn_WrToFile.Enabled

        ' Controls are disabled while the modal dialog and the write run, so no read or write can
        ' start in the middle.
        Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)

        ' The menu state is kept in a form field rather than a local, and is read back at the end
        ' of this method.
        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled

        BtMdTlStrpMnItm.Enabled = False

        Try

            Dim SetPrmDialog As New SaveFileDialog

            With SetPrmDialog

                .Title = EvntSvFileTitle
                .AddExtension = True
                .Filter = "Csv File (*.csv)|*.csv|Text File (*.txt)|*.txt"
                .RestoreDirectory = True
                .InitialDirectory = My.Settings.CnfgPrmPath

                ' FileSaveTime is set once, here, so the file name and the date and time lines
                ' written inside the file match.
                FileSaveTime = Now
                ' The slave address is padded to three digits, so address 7 gives "_ID007". The
                ' time is appended in ddMMyy_HHmmss form.
                .FileName = "EventRecord_DPR400" & "_ID" & String.Format("{0:000}", MBSlvAddrVar) & "_" & String.Format("{0:ddMMyy}_{1:HHmmss}", FileSaveTime, FileSaveTime)

                If .ShowDialog() = DialogResult.OK Then

                    ' The csv choice writes semicolon-separated content, the text choice the
                    ' formatted text layout.
                    Dim reslt As Boolean
                    If .FilterIndex = 1 Then
                        reslt = EventListSaveToCSV(.FileName, Dgv_Events)
                    Else
                        reslt = EventListSaveToText(.FileName, Dgv_Events)
                    End If

                    ' Success is reported and the folder remembered only when the writer returns
                    ' True. A writer that fails shows its own message.
                    If reslt = True Then

                        MsgBox("Write OK!", MsgBoxStyle.Information, EvntSvFileTitle)

                        Dim fl As New FileInfo(.FileName)
                        ' The chosen folder becomes the next dialog's InitialDirectory.
                        My.Settings.CnfgPrmPath = fl.DirectoryName

                    End If

                End If

                .Dispose()


            End With

        Catch ex As Exception

            If EXCEPTION_MSG_PERMISSION = True Then

                MsgBox("Write_EventToFile() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

            End If

        End Try

        Btn_RdFrmFile.Enabled = bFileReadEnb
        Btn_RdFrmDev.Enabled = bDevReadEnb
        Btn_WrToDev.Enabled = bDevWriteEnb
        Btn_WrToFile.Enabled = bFileWriteEnb

        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts

    End Sub
    ''' <summary>
    ''' Writes four quoted header lines, a blank line and a header row, then one line per grid row.
    ''' Every field is quoted and followed by ";", including the last one. Returns False after
    ''' showing a message if opening or writing fails.
    ''' </summary>
    Public Function EventListSaveToCSV(ByVal filename As String, ByVal Dgv As DataGridView) As Boolean

        Try

            Dim resultstr As String = ""
            Dim tmpstr As String = ""
            Dim valuestr As String = ""
            Dim resultstring As String = ""
            Dim deger As String = ""
            Dim deli As String = ";"
            Dim strwrt As StreamWriter
            ' Overwrite mode: choosing an existing file replaces its old contents.
            strwrt = New StreamWriter(filename, False, System.Text.Encoding.UTF8)

            ' Encoding.UTF8 makes StreamWriter begin the file with a byte-order mark.
            resultstr = """Device Type : """ + deli + """DPR400""" + deli
            strwrt.WriteLine(resultstr)
            resultstr = """Device Address : """ + deli + """" + MBSlvAddrVar.ToString + """" + deli
            strwrt.WriteLine(resultstr)

            resultstr = """File Save Date : """ + deli + """" + String.Format("{0:dd.MM.yy}", FileSaveTime) + """" + deli
            strwrt.WriteLine(resultstr)
            resultstr = """File Save Time : """ + deli + """" + String.Format("{0:HH.mm.ss}", FileSaveTime) + """" + deli
            strwrt.WriteLine(resultstr)

            strwrt.WriteLine()

            resultstr = ""

            ' valuestr holds the header row and is reused for the repeats every 25 rows.
            For j As Integer = 0 To Dgv.Columns.Count - 1

                valuestr = valuestr + """" + String.Format("{0}", Dgv.Columns(j).HeaderText) + """" + deli

            Next

            strwrt.WriteLine(valuestr)

            Dim rowcount As Integer = 0

            ' Rows go up to RowCount - 2, so the grid's final row is never written.
            For i As Integer = 0 To Dgv.RowCount - 2

                resultstring = ""

                For j As Integer = 0 To Dgv.Columns.Count - 1

                    ' A cell whose value is Nothing is written as an empty field. A failing cell is
                    ' reported and left out of the line. The rest of the row is still written.
                    Try

                        resultstr = Convert.ToString(Dgv.Rows(i).Cells(j).Value)
                        tmpstr = resultstr

                        ' InStr is 1-based, so rowcount points at the CR, and the text after
                        ' rowcount + 1 starts past the LF. "V1 :230" & vbCrLf & "V2 :231" becomes
                        ' "V1 :230 V2 :231".
                        While tmpstr.Contains(vbCrLf) = True

                            rowcount = InStr(tmpstr, vbCrLf)
                            tmpstr = tmpstr.Substring(0, rowcount - 1) + " " + tmpstr.Substring(rowcount + 1, tmpstr.Length - rowcount - 1)

                        End While

                        resultstring = resultstring + """" + String.Format("{0}", tmpstr) + """" + deli

                    Catch ex As Exception

                        MsgBox(ex.Message, MsgBoxStyle.Exclamation)

                    End Try

                Next

                strwrt.WriteLine(resultstring)

                ' After every 25th data row, a blank line and the header row are repeated. With 60
                ' rows, this happens after rows 25 and 50.
                If (i + 1) Mod 25 = 0 Then

                    strwrt.WriteLine()
                    strwrt.WriteLine(valuestr)

                End If

            Next

            strwrt.Close()


        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Exclamation, EvntSvFileTitle)

            Return False

        End Try

        Return True

    End Function

    ''' <summary>
    ''' Writes the same content as a fixed-width text table. Column widths come from
    ''' EvntWrFormatter, keyed by the grid column's Name rather than its header text.
    ''' </summary>
    Public Function EventListSaveToText(ByVal filename As String, ByVal Dgv As DataGridView) As Boolean
        Dim wroptr As StreamWriter = Nothing
        Try

            Dim resultstr As String = ""
            Dim tmpstr As String = ""
            Dim headstr As String = ""
            Dim resultstring As String = ""
            Dim writestr As String = ""
            Dim formatstr As String
            Dim formathstr As String

            Dim colname As String

            wroptr = New StreamWriter(filename, False, System.Text.Encoding.UTF8)

            ' Labels are right-aligned in 20 characters and values left-aligned in 25, so the four
            ' header lines line up.
            resultstr = String.Format("{0,20}{1,-25}", "Device Type : ", "DPR400")
            wroptr.WriteLine(resultstr)
            resultstr = String.Format("{0,20}{1,-25}", "Device Address : ", MBSlvAddrVar)
            wroptr.WriteLine(resultstr)
            resultstr = String.Format("{0,20}{1,-25:dd.MM.yy}", "File Save Date : ", FileSaveTime)
            wroptr.WriteLine(resultstr)
            resultstr = String.Format("{0,20}{1,-25:HH.mm.ss}", "File Save Time : ", FileSaveTime)
            wroptr.WriteLine(resultstr)

            wroptr.WriteLine()

            resultstr = ""
            formatstr = ""
            formathstr = ""
            colname = ""

            ' For each column, formatstr pads the header text, and formathstr formatted through it
            ' builds the ruling line writestr.
            For j As Integer = 0 To Dgv.Columns.Count - 1

                colname = Dgv.Columns(j).Name
                EvntWrFormatter(colname, formatstr, formathstr)

                headstr = headstr + String.Format(formatstr, Dgv.Columns(j).HeaderText) + " "
                writestr = writestr + String.Format(formatstr, formathstr) + " "

            Next

            ' The column heading block is a rule line, the headers, another rule line and a blank
            ' line.
            wroptr.WriteLine(writestr)
            wroptr.WriteLine(headstr)
            wroptr.WriteLine(writestr)
            wroptr.WriteLine()

            Dim rowcount As Integer = 0

            ' As in the CSV writer, the grid's final row is left out.
            For i As Integer = 0 To Dgv.RowCount - 2

                resultstring = ""

                For j As Integer = 0 To Dgv.Columns.Count - 1

                    ' A cell whose value is Nothing is written as an empty field. There is no
                    ' per-cell catch here, so one failing cell ends the whole save, which closes
                    ' the file and returns False.
                    resultstr = Convert.ToString(Dgv.Rows(i).Cells(j).Value)

                    tmpstr = resultstr
                    colname = Dgv.Columns(j).Name

                    ' Cell line breaks are flattened the same way as in the CSV writer, so each
                    ' record stays on one line.
                    While tmpstr.Contains(vbCrLf) = True

                        rowcount = InStr(tmpstr, vbCrLf)
                        tmpstr = tmpstr.Substring(0, rowcount - 1) + " " + tmpstr.Substring(rowcount + 1, tmpstr.Length - rowcount - 1)

                    End While

                    ' The formatter is called again for each cell, because formatstr still holds
                    ' the last column's format from the header loop.
                    EvntWrFormatter(colname, formatstr, formathstr)
                    resultstring = resultstring + String.Format(formatstr, tmpstr) + " "

                Next

                wroptr.WriteLine(resultstring)

                ' The full heading block is repeated every 25 rows, framed by blank lines.
                If (i + 1) Mod 25 = 0 Then

                    wroptr.WriteLine()
                    wroptr.WriteLine(writestr)
                    wroptr.WriteLine(headstr)
                    wroptr.WriteLine(writestr)
                    wroptr.WriteLine()

                End If

            Next

            ' The writer is closed here on success, and by the catch on failure.
            wroptr.Close()

        Catch ex As Exception
            If wroptr IsNot Nothing Then wroptr.Close()

            MsgBox(ex.Message, MsgBoxStyle.Exclamation, EvntSvFileTitle)

            Return False

        End Try

        Return True

    End Function

#End Region

End Class
End Namespace
