' Turns raw event-log records from the device into table rows and exports the event grid to a
' file. Resolve_EventLogData decodes one record into a DataTable row. It calls Resolve_EventDate
' for the packed timestamp and Resolve_EvenAlarmsAndArguments for the event type and detail text.
' The bitmap helpers turn alarm, warning and input masks into lists of names, one per line.
' Write_EventToFile locks the read/write buttons, asks for a target, sets FileSaveTime and passes
' Dgv_Events to the semicolon CSV writer or the fixed-width text writer, which gets its widths
' from EvntWrFormatter. Both writers read FileSaveTime, so it must be set before they run.
Imports System.IO
Imports System.Text

Namespace D9001D
Partial Public Class frmGlobalMain_411
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds one display row from a decoded log record and appends it to tmpTable. Column 0 holds
    ''' indx, column 1 the date text, and columns 2 and 3 the event name and detail. Columns 4 to 14
    ''' hold measurements. Values grouped by phase share one cell, separated by vbNewLine.
    ''' </summary>
    Private Sub Resolve_EventLogData(ByRef tmpTable As DataTable, ByRef logValues As EventLog, ByVal indx As Integer)
        Dim tmpRow As DataRow = tmpTable.NewRow
        tmpRow(0) = indx
        ' The date cell is two lines, date then time. The exporters later flatten it to one line.
        tmpRow(1) = Resolve_EventDate(logValues.RecordTime)
        ' Fills columns 2 and 3 in place. For an unknown code or an out-of-range argument they
        ' keep the new row's default.
        Resolve_EvenAlarmsAndArguments(logValues.Evnt, logValues.Arg, tmpRow)
        ' Raw voltages are multiplied by VoltTrfRatio before formatting, so the displayed values
        ' are on the primary side of the transformer.
        tmpRow(4) = "V1 :" & Convert_CalcTypeWithType(logValues.R_V1 * VoltTrfRatio, MB411_CalcTypes.VOLTt) & vbNewLine _
                & "V2 :" & Convert_CalcTypeWithType(logValues.R_V2 * VoltTrfRatio, MB411_CalcTypes.VOLTt) & vbNewLine _
                & "V3 :" & Convert_CalcTypeWithType(logValues.R_V3 * VoltTrfRatio, MB411_CalcTypes.VOLTt)

        tmpRow(5) = "U12 :" & Convert_CalcTypeWithType(logValues.R_U12 * VoltTrfRatio, MB411_CalcTypes.VOLTt) & vbNewLine _
                & "U23 :" & Convert_CalcTypeWithType(logValues.R_U23 * VoltTrfRatio, MB411_CalcTypes.VOLTt) & vbNewLine _
                & "U31 :" & Convert_CalcTypeWithType(logValues.R_U31 * VoltTrfRatio, MB411_CalcTypes.VOLTt)

        ' Currents are scaled by CurrTrfRatio / 100. VB "/" yields a Double, so nothing is
        ' truncated. For example, a raw value of 500 with a ratio of 20 gives 500 * 20 / 100 = 100
        ' before formatting.
        tmpRow(6) = "I1 :" & Convert_CalcTypeWithType(logValues.R_I1 * CurrTrfRatio / 100, MB411_CalcTypes.CURRNTt) & vbNewLine _
                & "I2 :" & Convert_CalcTypeWithType(logValues.R_I2 * CurrTrfRatio / 100, MB411_CalcTypes.CURRNTt) & vbNewLine _
                & "I3 :" & Convert_CalcTypeWithType(logValues.R_I3 * CurrTrfRatio / 100, MB411_CalcTypes.CURRNTt)

        tmpRow(7) = Convert_CalcTypeWithType(logValues.R_Freq, MB411_CalcTypes.FREQt)
        ' P, Q and S go through Convert_Uint16ToInt16 before scaling, so each 16-bit register is
        ' treated as a signed value. They are then scaled by ActRatio / 100, like the currents.
        tmpRow(8) = Convert_CalcTypeWithType(Convert_Uint16ToInt16(logValues.R_TotP) * ActRatio / 100, MB411_CalcTypes.kWt)
        tmpRow(9) = Convert_CalcTypeWithType(Convert_Uint16ToInt16(logValues.R_TotQ) * ActRatio / 100, MB411_CalcTypes.kVArt)
        tmpRow(10) = Convert_CalcTypeWithType(Convert_Uint16ToInt16(logValues.R_TotS) * ActRatio / 100, MB411_CalcTypes.kVAt)
        tmpRow(11) = Convert_CalcTypeWithType(Convert_Uint16ToInt16(logValues.R_Cos), MB411_CalcTypes.COSt)
        ' R_THD holds nine entries in this order: indices 0-2 for phase voltages, 3-5 for line
        ' voltages and 6-8 for currents. Each group of three fills one cell.
        tmpRow(12) = "THD-V1 :" & Convert_CalcTypeWithType(logValues.R_THD(0), MB411_CalcTypes.RATEt) & vbNewLine _
                & "THD-V2 :" & Convert_CalcTypeWithType(logValues.R_THD(1), MB411_CalcTypes.RATEt) & vbNewLine _
                & "THD-V3 :" & Convert_CalcTypeWithType(logValues.R_THD(2), MB411_CalcTypes.RATEt)
        tmpRow(13) = "THD-U12 :" & Convert_CalcTypeWithType(logValues.R_THD(3), MB411_CalcTypes.RATEt) & vbNewLine _
                & "THD-U23 :" & Convert_CalcTypeWithType(logValues.R_THD(4), MB411_CalcTypes.RATEt) & vbNewLine _
                & "THD-U31 :" & Convert_CalcTypeWithType(logValues.R_THD(5), MB411_CalcTypes.RATEt)
        tmpRow(14) = "THD-I1 :" & Convert_CalcTypeWithType(logValues.R_THD(6), MB411_CalcTypes.RATEt) & vbNewLine _
                & "THD-I2 :" & Convert_CalcTypeWithType(logValues.R_THD(7), MB411_CalcTypes.RATEt) & vbNewLine _
                & "THD-I3 :" & Convert_CalcTypeWithType(logValues.R_THD(8), MB411_CalcTypes.RATEt)
        tmpTable.Rows.Add(tmpRow)
    End Sub

    ''' <summary>
    ''' Unpacks a 32-bit timestamp into fixed bit fields. The (start, width) pairs 0/5, 5/6, 11/5,
    ''' 16/5, 21/4 and 25/7 cover all 32 bits without overlap.
    ''' </summary>
    Private Function Resolve_EventDate(ByVal tmpDate As UInt32) As String
        Dim sc As Integer
        Dim mn As Integer
        Dim hr As Integer
        Dim dn As Integer
        Dim mo As Integer
        Dim yr As Integer

        Dim tmpStr As String = ""
        ' The seconds field holds only 5 bits, so it is shifted left once. This gives even seconds
        ' from 0 to 62. A stored 29 shows as 58.
        sc = CInt(Get_MaskedValue(tmpDate, 0, 5) << 1)
        mn = CInt(Get_MaskedValue(tmpDate, 5, 6))
        hr = CInt(Get_MaskedValue(tmpDate, 11, 5))
        dn = CInt(Get_MaskedValue(tmpDate, 16, 5))
        mo = CInt(Get_MaskedValue(tmpDate, 21, 4))
        ' The 7-bit year is an offset from 2000, which allows 2000 to 2127.
        yr = CInt(Get_MaskedValue(tmpDate, 25, 7) + 2000)


        ' Fields are not zero-padded and "." separates both lines. For example, 5 March 2021 at
        ' 09:07:04 reads "5.3.2021" on one line and "9.7.4" on the next.
        tmpStr = dn.ToString & "." & mo.ToString & "." & yr.ToString _
                & vbNewLine _
                & hr.ToString & "." & mn.ToString & "." & sc.ToString
        Return tmpStr
    End Function

    ''' <summary>
    ''' Maps an event code from 1 to 8 to its name. Any other code returns the empty string.
    ''' </summary>
    Private Function Resolve_EventCode(ByVal code As Integer) As String
        Dim tmpStr As String = ""
        Select Case (code)
            Case 1
                tmpStr = "Alarm"
            Case 2
                tmpStr = "Input Alarm"
            Case 3
                tmpStr = "Warning"
            Case 4
                tmpStr = "Periodic"
            Case 5
                tmpStr = "Power On"
            Case 6
                tmpStr = "Programming Entry"
            Case 7
                tmpStr = "Output Change"
            Case 8
                tmpStr = "Input Change"
        End Select

        Return tmpStr
    End Function


    ''' <summary>
    ''' Writes the event name to column 2 and the detail text to column 3. The detail is looked up
    ''' by index in a string table. Each argument bound is the table size the code allows: 32
    ''' entries for alarms and warnings, 8 for inputs and outputs, 3 for programming levels. If the
    ''' argument is out of range, both columns are left untouched, not only the detail.
    ''' </summary>
    Private Sub Resolve_EvenAlarmsAndArguments(ByVal eventcode As Integer, ByVal Arguments As UInt32, ByRef tmpRow As DataRow)
        Select Case (eventcode)
            Case 1
                If (Arguments < &H20) Then
                    tmpRow(2) = "Alarm"
                    tmpRow(3) = str411_Alarms(Arguments)
                End If
                Exit Select
            Case 2
                If (Arguments < &H8) Then
                    tmpRow(2) = "Input Alarm"
                    tmpRow(3) = str411_InputAlarms(Arguments)
                End If
                Exit Select
            Case 3
                If (Arguments < &H20) Then
                    tmpRow(2) = "Warning"
                    tmpRow(3) = str411_Warnings(Arguments)
                End If
                Exit Select
            ' Periodic and Power On events carry no detail, so only column 2 is set.
            Case 4
                tmpRow(2) = "Periodic"
                Exit Select
            Case 5
                tmpRow(2) = "Power On"
                Exit Select
            Case 6
                If (Arguments < &H3) Then
                    tmpRow(2) = "Programming Entry"
                    tmpRow(3) = str411_ProgrammingLevel(Arguments)
                End If
                Exit Select
            Case 7
                If (Arguments < &H8) Then
                    tmpRow(2) = "Output Change"
                    tmpRow(3) = str411_OutputAlarms(Arguments)
                End If
                Exit Select
            ' Input Change uses the same name table as Input Alarm (code 2).
            Case 8
                If (Arguments < &H8) Then
                    tmpRow(2) = "Input Change"
                    tmpRow(3) = str411_InputAlarms(Arguments)
                End If
                Exit Select
        End Select

    End Sub

    ''' <summary>
    ''' Lists the names of the alarm bits set in AlarmBits. Each name is followed by vbNewLine, so a
    ''' non-empty result ends with a line break, and a mask with no usable index gives "".
    ''' </summary>
    Private Function Resolve_EventAlarm(ByVal AlarmBits As UInt32) As String
        Dim TmpStr As String = ""
        Dim bit_indx() As Integer

        bit_indx = Convert_BitmapIndexIntArray(AlarmBits)

        For i As Integer = 0 To bit_indx.Length - 1
            ' Convert_BitmapIndexIntArray can return &HFF entries. These are skipped and never
            ' used as an index into str411_Alarms.
            If bit_indx(i) <> &HFF Then
                TmpStr += str411_Alarms(bit_indx(i)) & vbNewLine
            End If
        Next

        Return TmpStr
    End Function


    ''' <summary>
    ''' Works like Resolve_EventAlarm but reads the warning name table.
    ''' </summary>
    Private Function Resolve_EventWarning(ByVal WarningBits As UInt32) As String
        Dim TmpStr As String = ""
        Dim bit_indx() As Integer

        bit_indx = Convert_BitmapIndexIntArray(WarningBits)
        For i As Integer = 0 To bit_indx.Length - 1
            If bit_indx(i) <> &HFF Then
                TmpStr += str411_Warnings(bit_indx(i)) & vbNewLine
            End If
        Next

        Return TmpStr
    End Function

    ''' <summary>
    ''' Works like Resolve_EventAlarm but takes a 16-bit mask and reads the input-alarm name table.
    ''' </summary>
    Private Function Resolve_EventInputAlarm(ByVal InputAlarmBits As UInt16) As String
        Dim TmpStr As String = ""
        Dim bit_indx() As Integer

        bit_indx = Convert_BitmapIndexIntArray(InputAlarmBits)
        For i As Integer = 0 To bit_indx.Length - 1
            If bit_indx(i) <> &HFF Then
                TmpStr += str411_InputAlarms(bit_indx(i)) & vbNewLine
            End If
        Next

        Return TmpStr
    End Function

    ''' <summary>
    ''' Runs the save dialog and export for the event grid. It disables the read/write controls for
    ''' the whole operation and then puts them back.
    ''' </summary>
    Private Sub Write_EventToFile()
        Dim BtRdFrmFileSts As Boolean
        Dim BtRdFrmDevSts As Boolean
        Dim BtWrToDevSts As Boolean
        Dim BtWrToFileSts As Boolean
        Dim flnmdlg As SaveFileDialog
        Dim FileCnt As FileInfo
        Dim TxtFcnt As FileInfo

        Dim ex As Exception
        Dim retbool As Boolean = False

        '################### TABPAGE OF BUTTONS ################
        BtRdFrmFileSts = Btn_RdFrmFile.Enabled
        ' The enabled state of each global button is saved first so it can be restored exactly,
        ' not simply switched on.
        BtRdFrmDevSts = Btn_RdFrmDev.Enabled
        BtWrToDevSts = Btn_WrToDev.Enabled
        BtWrToFileSts = Btn_WrToFile.Enabled

        Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)
        'disable global buttons for reading and writing

        '############# TABPAGE OF BUTTONS FOR EVENT VIRIABLE ########
        'disable EVENTS tabpage button for reading and writing
        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        ' BtMdTlStrpMnItmSts is a field, not a local. Its saved value is read back at the end of
        ' this method.
        BtMdTlStrpMnItm.Enabled = False

        Btn_ReadEventLogFromDevice.Enabled = False
        Btn_WriteEventsToFile.Enabled = False
        Try
            flnmdlg = New SaveFileDialog
            With flnmdlg
                .Title = EvntSvFileTitle
                .AddExtension = True
                .Filter = "Csv File (*.csv)|*.csv|Text File (*.txt)|*.txt"
                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory = My.Settings.CnfgPrmPath

                ' FileSaveTime is set here and used both in the suggested file name and in the
                ' header lines the export functions write. Each save therefore shows one
                ' consistent time.
                FileSaveTime = Now
                ' The suggested name holds DevTypInfo(0) as four hex digits, the slave address
                ' padded to three digits (7 gives "ID007") and the save time as ddMMyy_HHmmss.
                .FileName = "EventRecord_" & DevTypInfo(0).ToString("X4") & "_ID" & String.Format("{0:000}", MBSlvAddrVar) _
                     & "_" & String.Format("{0:ddMMyy}_{1:HHmmss}", FileSaveTime, FileSaveTime)

                If (.ShowDialog() = Windows.Forms.DialogResult.OK) Then

                    ' FilterIndex 1 is the CSV entry in the filter list. Any other choice, which
                    ' here means the .txt entry, goes to the fixed-width writer.
                    If (.FilterIndex = 1) Then
                        retbool = EventListSaveToCSV(.FileName, Dgv_Events)
                        If (retbool = True) Then
                            MsgBox("Write OK!", MsgBoxStyle.Information, EvntSvFileTitle)
                            FileCnt = New FileInfo(.FileName)
                            ' The folder of a successful save is stored in CnfgPrmPath. The next
                            ' dialog then opens there as its InitialDirectory.
                            My.Settings.CnfgPrmPath = FileCnt.DirectoryName
                        End If
                    Else
                        retbool = EventListSaveToText(.FileName, Dgv_Events)
                        If (retbool = True) Then
                            MsgBox("Write OK!", MsgBoxStyle.Information, EvntSvFileTitle)
                            TxtFcnt = New FileInfo(.FileName)
                            My.Settings.CnfgPrmPath = TxtFcnt.DirectoryName
                        End If
                    End If
                End If
                .Dispose()
                flnmdlg = Nothing
            End With

        Catch ex
            ' Errors from the dialog or export are absorbed here, so the button restore below
            ' still runs.
            retbool = False
            If (retbool = True) Then
                MsgBox("Write_EventToFile() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

        ' The two event-tab buttons are always re-enabled, whatever state they had before.
        Btn_ReadEventLogFromDevice.Enabled = True
        Btn_WriteEventsToFile.Enabled = True

        ' #################### ENABLE TABPAGE OF BUTTONS ################
        Btn_RdFrmFile.Enabled = BtRdFrmFileSts
        Btn_RdFrmDev.Enabled = BtRdFrmDevSts
        Btn_WrToDev.Enabled = BtWrToDevSts
        Btn_WrToFile.Enabled = BtWrToFileSts

        '############### ENABLE EVENTS TABPAGE OF BUTTONS ############
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts

    End Sub


    ''' <summary>
    ''' Writes the grid as semicolon-separated fields, each in double quotes. Four header lines give
    ''' the device type, address, save date and save time, followed by a blank line and the column
    ''' header line. Returns True on success. On failure it shows the error, closes the writer and
    ''' returns False.
    ''' </summary>
    Public Function EventListSaveToCSV(ByVal filename As String,
                                        ByVal Dgv As DataGridView) As Boolean
        Dim myStreamWriter As StreamWriter
        Dim ObjString As String
        Dim Delimeter As String

        Dim tmpline As String
        Dim struser As String
        Dim strpass As String
        Dim strcmnt As String
        Dim tmpstr As String

        Dim cIndx As Integer
        Dim rIndx As Integer
        Dim [cstr] As String
        Dim nIndex As Integer
        Dim ex As Exception

        Try

            tmpline = ""
            struser = ""
            tmpstr = ""
            strpass = ""
            strcmnt = ""
            Delimeter = ";"

            ' The writer opens in overwrite mode, so saving onto an existing file replaces its old
            ' contents.
            myStreamWriter = New StreamWriter(filename, False, System.Text.Encoding.UTF8)
            'create StreamWriter
            tmpline = """Device Type : """ & Delimeter & """" & DevTypInfo(0).ToString("X4") & """" & Delimeter
            ' Each header line is a quoted label and a quoted value, both followed by the
            ' delimiter, so every line ends with ";".
            myStreamWriter.WriteLine(tmpline)

            tmpline = """Device Address : """ & Delimeter & """" & MBSlvAddrVar.ToString & """" & Delimeter
            myStreamWriter.WriteLine(tmpline)

            tmpline = """File Save Date : """ & Delimeter & """" & String.Format("{0:dd.MM.yy}", FileSaveTime) & """" & Delimeter
            myStreamWriter.WriteLine(tmpline)

            tmpline = """File Save Time : """ & Delimeter & """" & String.Format("{0:HH.mm.ss}", FileSaveTime) & """" & Delimeter
            myStreamWriter.WriteLine(tmpline)

            myStreamWriter.WriteLine()
            tmpline = ""

            ' tmpline becomes the quoted column-header line. It is kept so it can be repeated
            ' every 25 rows.
            For j As Integer = 0 To (Dgv.Columns.Count - 1)

                tmpline &= """" & String.Format("{0}", Dgv.Columns(j).HeaderText) & """" & Delimeter
            Next

            myStreamWriter.WriteLine(tmpline)
            nIndex = 0
            ' The loop stops at RowCount - 2, so the grid's last row is not written.
            For i As Integer = 0 To (Dgv.RowCount - 2)
                strcmnt = ""
                For j As Integer = 0 To (Dgv.Columns.Count - 1)
                    Try
                        ' A cell whose Value is Nothing is written as an empty field. A cell that
                        ' fails is reported by the catch, which drops only that field.
                        tmpstr = Convert.ToString(Dgv.Rows(i).Cells(j).Value)
                        [cstr] = tmpstr
                        ' CRLF pairs from multi-line cells become single spaces, so each grid row
                        ' stays on one CSV line. InStr is 1-based, so nIndex - 1 is the zero-based
                        ' CR position and nIndex + 1 is just past the LF. For "V1 :230" CRLF "V2
                        ' :231", nIndex is 8 and the result is "V1 :230 V2 :231".
                        While [cstr].Contains(Chr(13) & Chr(10))
                            nIndex = InStr([cstr], Chr(13) & Chr(10))
                            [cstr] = [cstr].Substring(0, nIndex - 1) & " " & [cstr].Substring(nIndex + 1, ([cstr].Length - nIndex - 1))
                        End While

                        strcmnt &= """" & String.Format("{0}", [cstr]) & """" & Delimeter
                    Catch ex
                        MsgBox(ex.Message, vbExclamation)
                    End Try
                Next

                myStreamWriter.WriteLine(strcmnt)
                ' After every 25th data row, a blank line and the header line are written again.
                ' Each block of 25 rows can then be read on its own.
                If (((i + 1) Mod 25) = 0) Then
                    myStreamWriter.WriteLine()
                    myStreamWriter.WriteLine(tmpline)
                End If
            Next

            myStreamWriter.Close()

        Catch ex
            If myStreamWriter IsNot Nothing Then myStreamWriter.Close()
            MsgBox(ex.Message, vbExclamation, EvntSvFileTitle)
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Writes the grid as fixed-width text. The device header lines use a right-aligned label of
    ''' width 20 and a left-aligned value of width 25. Column widths come from EvntWrFormatter by
    ''' grid column Name. Returns True on success and False after closing the writer and showing the
    ''' error.
    ''' </summary>
    Public Function EventListSaveToText(ByVal filename As String,
                                            ByVal Dgv As DataGridView) As Boolean

        Dim myStreamWriter As StreamWriter = Nothing
        Dim ObjString As String

        Dim tmpline As String
        Dim struser As String
        Dim strpass As String
        Dim strcmnt As String
        Dim tmpstr As String

        Dim FrmtStr As String
        Dim SubLine As String
        Dim hdrline As String
        Dim stritem As String

        Dim [cstr] As String
        Dim nIndex As Integer
        Dim ex As Exception

        Try
            tmpline = ""
            struser = ""
            strpass = ""
            strcmnt = ""
            tmpstr = ""

            ' Overwrite mode here too, so an existing file is replaced.
            myStreamWriter = New StreamWriter(filename, False, System.Text.Encoding.UTF8)
            'create StreamWriter

            tmpline = String.Format("{0,20}{1,-25}", "Device Type : ", DevTypInfo(0).ToString("X4"))
            myStreamWriter.WriteLine(tmpline)

            myStreamWriter.WriteLine(String.Format("{0,20}{1,-25}", "Device Address : ", MBSlvAddrVar))
            myStreamWriter.WriteLine(String.Format("{0,20}{1,-25:dd.MM.yy}", "File Save Date : ", FileSaveTime))
            myStreamWriter.WriteLine(String.Format("{0,20}{1,-25:HH.mm.ss}", "File Save Time : ", FileSaveTime))
            myStreamWriter.WriteLine()
            tmpline = ""
            FrmtStr = ""
            SubLine = ""
            hdrline = ""
            stritem = ""

            ' For each column, FrmtStr becomes "{0,width}", which right-aligns in that width, and
            ' SubLine a row of "=" the same width. hdrline collects the padded header texts and
            ' tmpline the matching rule line. Each column is followed by one space.
            For j As Integer = 0 To (Dgv.Columns.Count - 1)
                stritem = Dgv.Columns(j).Name
                EvntWrFormatter(stritem, FrmtStr, SubLine)
                hdrline &= String.Format(FrmtStr, Dgv.Columns(j).HeaderText) & " "
                tmpline &= String.Format(FrmtStr, SubLine) & " "
            Next

            ' The header block is the rule line, the header texts, the rule line again and a blank
            ' line.
            myStreamWriter.WriteLine(tmpline)
            myStreamWriter.WriteLine(hdrline)
            myStreamWriter.WriteLine(tmpline)
            myStreamWriter.WriteLine()
            nIndex = 0

            For i As Integer = 0 To (Dgv.RowCount - 2)
                strcmnt = ""
                For j As Integer = 0 To (Dgv.Columns.Count - 1)
                    ' A Nothing cell is written as an empty field. A failing cell is not caught per
                    ' cell here. It ends the whole export through the outer catch, which closes the
                    ' file and returns False.
                    tmpstr = Convert.ToString(Dgv.Rows(i).Cells(j).Value)
                    [cstr] = tmpstr
                    stritem = Dgv.Columns(j).Name
                    ' Same CRLF-to-space flattening as the CSV writer. It keeps multi-line cells
                    ' such as voltages and THD on one text line.
                    While [cstr].Contains(Chr(13) & Chr(10))
                        nIndex = InStr([cstr], Chr(13) & Chr(10))
                        [cstr] = [cstr].Substring(0, nIndex - 1) & " " & [cstr].Substring(nIndex + 1, ([cstr].Length - nIndex - 1))
                    End While

                    ' The width is looked up again for each cell by column Name, so each value is
                    ' padded to its header's width. Padding never shortens a longer value.
                    EvntWrFormatter(stritem, FrmtStr, SubLine)
                    strcmnt &= String.Format(FrmtStr, [cstr]) & " "

                Next

                myStreamWriter.WriteLine(strcmnt)
                ' After every 25 data rows, the full header block is written again.
                If (((i + 1) Mod 25) = 0) Then
                    myStreamWriter.WriteLine()
                    myStreamWriter.WriteLine(tmpline)
                    myStreamWriter.WriteLine(hdrline)
                    myStreamWriter.WriteLine(tmpline)
                    myStreamWriter.WriteLine()
                End If
            Next

            myStreamWriter.Close()

        Catch ex
            If myStreamWriter IsNot Nothing Then myStreamWriter.Close()
            MsgBox(ex.Message, vbExclamation, EvntSvFileTitle)
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Maps a grid column Name to a display width. It returns a right-aligning format string and a
    ''' rule of "=" of that width through the ByRef parameters. For example, "DtGrd_Col_Event" gives
    ''' "{0,55}" and 55 "=" characters.
    ''' </summary>
    Public Sub EvntWrFormatter(ByVal DtGrdName As String, ByRef StrFrmt As String, ByRef SubLine As String)
        Dim length As Integer
        Dim hdrsln As StringBuilder

        Dim cntStr As String
        Dim ex As Exception
        Dim retbool As Boolean

        Try
            hdrsln = New StringBuilder
            length = 0
            cntStr = ""
            Select Case (DtGrdName)
                Case "DtGrd_Col_EventNo"
                    length = 10
                Case "DtGrd_Col_Event"
                    length = 55
                Case "DtGrd_Col_Date"
                    length = 25
                Case "DtGrd_Col_Mode"
                    length = 25
                Case "DtGrd_Col_State"
                    length = 30
                Case "DtGrd_Col_GVolt"
                    length = 50
                Case "DtGrd_Col_GCur"
                    length = 50
                Case "DtGrd_Col_GFrq"
                    length = 25
                Case "DtGrd_Col_GWatt"
                    length = 30
                Case "DtGrd_Col_GPf"
                    length = 25
                Case "DtGrd_Col_OilPrs"
                    length = 30
                Case "DtGrd_Col_EngTemp"
                    length = 30
                Case "DtGrd_Col_FlLvl"
                    length = 25
                Case "DtGrd_Col_OilTemp"
                    length = 30
                Case "DtGrd_Col_CnpyTemp"
                    length = 30
                Case "DtGrd_Col_AmbTemp"
                    length = 30
                Case "DtGrd_Col_EngSpd"
                    length = 25
                Case "DtGrd_Col_BatVolt"
                    length = 25
                Case "DtGrd_Col_AirDifPrs"
                    length = 50
                Case "DtGrd_Col_AmbAirTemp"
                    length = 30
                Case "DtGrd_Col_ExGasTemp"
                    length = 30
                Case "DtGrd_Col_EngRunHours"
                    length = 30
                Case "DtGrd_Col_SPN"
                    length = 30
                Case "DtGrd_Col_FMI"
                    length = 30
                Case "DtGrd_Col_MVolt"
                    length = 50
                Case "DtGrd_Col_MFrq"
                    length = 25
                Case "DtGrd_Col_ChrgVlt"
                    length = 25

            End Select
            ' A Name not in the list keeps length 0. This gives "{0,0}", which adds no padding,
            ' and an empty rule.
            StrFrmt = "{0," & length.ToString & "}"
            ' Insert with a count of length places that many copies of "=" into the empty builder.
            SubLine = hdrsln.Insert(0, "=", length).ToString

        Catch ex
            retbool = False
            If (retbool = True) Then
                MsgBox("EvntWrFormatter() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

End Class
End Namespace
