' Reads a device's stored event log through holding-register reads, shows it in the event grid,
' and exports that grid to a semicolon CSV or a fixed-width text file. The read and write buttons
' only set request flags; GetAllEvents does the actual read, through EventRead, by loading seven
' register pages into one buffer. It then replays 400 fixed-size records, newest first, into grid
' rows. EventWriteToFile stamps FileSaveTime and picks the export format, and both exporters use
' that time and DeviceTypNm(DeviceType) for their header lines. The text exporter gets its column
' widths from EvntWrFormatter.
Imports System.IO
Imports System.Threading
Imports System.Text

Namespace D9001D
Partial Public Class MainFrm_GB500
    Inherits System.Windows.Forms.Form

    Private objSenderChart_Glb As New SenderChart_Glb

    ''' <summary>
    ''' Index reported by the device at register 0x2BA1. GetAllEvents counts backwards from it to
    ''' list events newest first.
    ''' </summary>
    Public LastEventIx As Integer
    ''' <summary>
    ''' Holds one 32-word event record at a time. GetAllEvents writes indexes 0 to 31, so it must
    ''' already be allocated with at least 32 elements.
    ''' </summary>
    Public EvntReadBuf() As UInt16
    Public RdEvntNum As UInt16

    ''' <summary>
    ''' Size of the device's circular event store. Values of LastEventIx outside 1 to 400 are
    ''' treated as 0.
    ''' </summary>
    Public Const MaxEventNum As Integer = 400

    Public RequestPending As Boolean   ' Request pending Fast Sampling 
    Public RequestType As Integer      'Request Type Fast Sampling
    ' Request Type = 7 ' 010 Read  All Events             : 0x0000  -  0x37FF (14335)  -  14.336 bytes
    ' Request Type = 8 ' 010 Write All Events             

    Public DeviceType As Integer

    Private EvntRcrdPathStr As String
    ''' <summary>
    ''' Set just before the save dialog opens, so the proposed file name and the date and time lines
    ''' inside the file share one timestamp, even if the user leaves the dialog open.
    ''' </summary>
    Private FileSaveTime As DateTime
    ''' <summary>
    ''' Indexed by DeviceType when building file names and file headers, so DeviceType must be a
    ''' valid index into this array.
    ''' </summary>
    Private DeviceTypNm() As String

    ''' <summary>
    ''' Updates sender 2's unit and threshold labels. Sender 2 uses SndTypIx(1), so the index is one
    ''' lower than the sender number. Elements 0 and 1 of SetUnitLblStr's result are the two unit
    ''' captions.
    ''' </summary>
    Private Sub Rfrsh_Snd2_ValLbl()
        Dim ChTypIx As Integer ' Channel Type Index  
        ChTypIx = objSenderChart_Glb.SndTypIx(1)

        Lbl_AlrmUnit1_Snd2.Text = SetUnitLblStr(ChTypIx)(0)
        Lbl_AlrmUnit2_Snd2.Text = SetUnitLblStr(ChTypIx)(1)

        ' Each up-down value is converted to Double and formatted for the sender's channel type.
        ' The labels therefore follow the unit of the selected channel type, not the raw control
        ' value.
        Lbl_Val_LowAlrm_Snd2.Text = CnvrtUnitToUnitStr(Convert.ToDouble(Me.NumUpDwn_LowAlrm_Snd2.Value), ChTypIx)
        Lbl_Val_LowWarn_Snd2.Text = CnvrtUnitToUnitStr(Convert.ToDouble(Me.NumUpDwn_LowWarn_Snd2.Value), ChTypIx)
        Lbl_Val_HighWarn_Snd2.Text = CnvrtUnitToUnitStr(Convert.ToDouble(Me.NumUpDwn_HighWarn_Snd2.Value), ChTypIx)
        Lbl_Val_HighAlrm_Snd2.Text = CnvrtUnitToUnitStr(Convert.ToDouble(Me.NumUpDwn_HighAlrm_Snd2.Value), ChTypIx)
    End Sub

    ''' <summary>
    ''' Same as the sender 2 routine, but for sender 3, which uses SndTypIx(2).
    ''' </summary>
    Private Sub Rfrsh_Snd3_ValLbl()
        Dim ChTypIx As Integer ' Channel Type Index  
        ChTypIx = objSenderChart_Glb.SndTypIx(2)

        Lbl_AlrmUnit1_Snd3.Text = SetUnitLblStr(ChTypIx)(0)
        Lbl_AlrmUnit2_Snd3.Text = SetUnitLblStr(ChTypIx)(1)

        Lbl_Val_LowAlrm_Snd3.Text = CnvrtUnitToUnitStr(Convert.ToDouble(Me.NumUpDwn_LowAlrm_Snd3.Value), ChTypIx)
        Lbl_Val_LowWarn_Snd3.Text = CnvrtUnitToUnitStr(Convert.ToDouble(Me.NumUpDwn_LowWarn_Snd3.Value), ChTypIx)
        Lbl_Val_HighWarn_Snd3.Text = CnvrtUnitToUnitStr(Convert.ToDouble(Me.NumUpDwn_HighWarn_Snd3.Value), ChTypIx)
        Lbl_Val_HighAlrm_Snd3.Text = CnvrtUnitToUnitStr(Convert.ToDouble(Me.NumUpDwn_HighAlrm_Snd3.Value), ChTypIx)
    End Sub

    ''' <summary>
    ''' Reads nothing by itself. When AllEvntEnb is set, it queues request type 7 and raises the
    ''' pending and fast-response flags for code elsewhere to act on. When AllEvntEnb is clear, the
    ''' click is ignored.
    ''' </summary>
    Private Sub Btn_Scd_Evnt_Read_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_Scd_Evnt_Read.Click
        If AllEvntEnb = True Then
            RequestType = 7
            RequestPending = True
            FastRqstRspns = True
        End If

    End Sub
    Private Sub EventRead()

        GetAllEvents()

    End Sub

    ''' <summary>
    ''' Asks for a target file and exports the event grid. Filter index 1 writes CSV; any other
    ''' choice writes fixed-width text. After a successful write, the chosen folder is kept in
    ''' EvntRcrdPathStr and My.Settings, so the next dialog opens there.
    ''' </summary>
    Private Sub EventWriteToFile()

        Dim WriteFileResult As Boolean
        Dim CnvrtEvntLog() As String

        Try
            Dim dlgSave As New SaveFileDialog
            ReDim CnvrtEvntLog(Me.DtGrdVw_Event.ColumnCount)

            With dlgSave

                .Title = languageDict.Item("EventsSaveToFile")
                .AddExtension = True
                .Filter = "Csv File (*.csv)|*.csv|Text File (*.txt)|*.txt"
                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory = EvntRcrdPathStr
                FileSaveTime = Now()
                ' The proposed name is EventRecord_, the device type name, _ID with the slave
                ' address padded to three digits, then ddMMyy_HHmmss. For example, address 7 gives
                ' ID007.
                .FileName = "EventRecord_" & DeviceTypNm(DeviceType) & "_ID" & String.Format("{0:000}", MBSlvAddrVar) & "_" & String.Format("{0:ddMMyy}_{1:HHmmss}", FileSaveTime, FileSaveTime)


                If .ShowDialog = Windows.Forms.DialogResult.OK Then

                    If .FilterIndex = 1 Then

                        WriteFileResult = EventListSaveToCSV(.FileName, Me.DtGrdVw_Event)

                        If WriteFileResult = True Then
                            MsgBox(languageDict.Item("WriteOK"), MsgBoxStyle.Information, languageDict.Item("EventsSaveToFile"))

                            Dim NewPath_FileInfo As New FileInfo(.FileName)
                            EvntRcrdPathStr = NewPath_FileInfo.DirectoryName
                            My.Settings.EvntRcrdPath = EvntRcrdPathStr
                        End If

                    Else
                        WriteFileResult = EventListSaveToText(.FileName, Me.DtGrdVw_Event)

                        If WriteFileResult = True Then
                            MsgBox(languageDict.Item("WriteOK"), MsgBoxStyle.Information, languageDict.Item("EventsSaveToFile"))
                            Dim NewPath_FileInfo As New FileInfo(.FileName)
                            EvntRcrdPathStr = NewPath_FileInfo.DirectoryName
                            My.Settings.EvntRcrdPath = EvntRcrdPathStr
                        End If

                    End If

                End If

                ' The dialog is disposed only when no exception occurs. A failure is shown only
                ' when MsgBxOnOff is set.
                .Dispose()


            End With

        Catch ex As Exception
            WriteFileResult = False
            If MsgBxOnOff = True Then MsgBox("EventWriteToFile() : " + "---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

        End Try

    End Sub

    ''' <summary>
    ''' Mirrors the read button with request type 8, so it too only raises flags when AllEvntEnb is
    ''' set.
    ''' </summary>
    Private Sub Btn_Scd_Evnt_Write_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_Scd_Evnt_Write.Click
        If AllEvntEnb = True Then
            RequestType = 8
            RequestPending = True
            FastRqstRspns = True
        End If
    End Sub


    ''' <summary>
    ''' Writes four quoted metadata lines, a blank line, and the quoted column headers, then one
    ''' line per grid row. Every field is wrapped in double quotes and followed by a semicolon, so
    ''' each line ends with a separator. Returns True unless opening or writing the file throws.
    ''' </summary>
    Public Function EventListSaveToCSV(ByVal filename As String, ByVal Dgv As DataGridView) As Boolean

        Dim ColumnSeparator As String
        Dim StreamFile As StreamWriter
        Dim strComn_Line As String
        Dim strDate_Line As String
        Dim strDgvLine As String
        Dim strSub_Line As String
        Dim strDgvCol As String

        Dim dgvRowIx As Integer  '  DataGridView Row Index
        Dim dgvColIx As Integer  '  DataGridView Col Index

        Dim chkstr As Integer

        Try

            strComn_Line = ""
            strSub_Line = ""
            strDgvLine = ""
            strDgvCol = ""
            strDate_Line = ""
            ColumnSeparator = ";"
            ' The second argument is False (overwrite), so saving over an existing file replaces
            ' its old content.
            StreamFile = New StreamWriter(filename, False, System.Text.Encoding.UTF8)

            ' Chr(34) is the double-quote character. Labels and values sit in separate quoted
            ' fields.
            strComn_Line = "" & Chr(34) & "Device Type : " & Chr(34) & ColumnSeparator & Chr(34) & DeviceTypNm(DeviceType) & Chr(34) & ColumnSeparator
            StreamFile.WriteLine(strComn_Line)

            strComn_Line = "" & Chr(34) & "Device Address : " & Chr(34) & ColumnSeparator & Chr(34) & MBSlvAddrVar.ToString & Chr(34) & ColumnSeparator
            StreamFile.WriteLine(strComn_Line)

            strComn_Line = "" & Chr(34) & "File Save Date : " & Chr(34) & ColumnSeparator & Chr(34) & String.Format("{0:dd.MM.yy}", FileSaveTime) & Chr(34) & ColumnSeparator
            StreamFile.WriteLine(strComn_Line)

            strComn_Line = "" & Chr(34) & "File Save Time : " & Chr(34) & ColumnSeparator & Chr(34) & String.Format("{0:HH.mm.ss}", FileSaveTime) & Chr(34) & ColumnSeparator
            StreamFile.WriteLine(strComn_Line)

            StreamFile.WriteLine()

            strComn_Line = ""

            For dgvColIx = 0 To Dgv.Columns.Count - 1
                strDgvLine = strDgvLine & Chr(34) & String.Format("{0}", Dgv.Columns(dgvColIx).HeaderText) & Chr(34) & ColumnSeparator
            Next

            StreamFile.WriteLine(strDgvLine)

            chkstr = 0

            ' The upper bound is RowCount minus 2, so the grid's last row is never written.
            For dgvRowIx = 0 To Dgv.RowCount - 1 - 1
                strDgvCol = ""
                For dgvColIx = 0 To Dgv.Columns.Count - 1

                    ' An empty Value is written as an empty field. A cell that fails is reported
                    ' and left out of the line. The rest of the row and file still write, and the
                    ' function still returns True.
                    Try
                        strComn_Line = Convert.ToString(Dgv.Rows(dgvRowIx).Cells(dgvColIx).Value)

                        strSub_Line = strComn_Line

                        ' InStr is 1-based, so chkstr - 1 is the 0-based start of the CR. Skipping
                        ' two characters drops the CR LF pair. Example: "AB", CR LF, "C" gives
                        ' chkstr 3, then Substring(0, 2) = "AB" and Substring(4, 1) = "C", so the
                        ' result is "AB C". A lone CR or LF is kept.
                        While strSub_Line.Contains(Chr(13) & Chr(10))
                            chkstr = InStr(strSub_Line, Chr(13) & Chr(10))
                            strSub_Line = strSub_Line.Substring(0, chkstr - 1) & " " & strSub_Line.Substring(chkstr + 1, strSub_Line.Length - chkstr - 1)
                        End While

                        strDgvCol = strDgvCol & Chr(34) & String.Format("{0}", strSub_Line) & Chr(34) & ColumnSeparator

                    Catch ex As Exception

                        MsgBox(ex.Message, MsgBoxStyle.Exclamation)

                    End Try

                Next

                StreamFile.WriteLine(strDgvCol)

                ' After every 25th data row, such as row indexes 24 and 49, a blank line and the
                ' header line are repeated. Each block of 25 rows can then be read on its own.
                If ((dgvRowIx + 1) Mod 25) = 0 Then
                    StreamFile.WriteLine()
                    StreamFile.WriteLine(strDgvLine)
                End If

            Next


            StreamFile.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, languageDict.Item("EventsSaveToFile"))
            EventListSaveToCSV = False
            Exit Function
        End Try

        EventListSaveToCSV = True
    End Function

    ''' <summary>
    ''' Same layout as the CSV export, but as fixed-width text. The label is right-aligned in 20
    ''' characters and the value left-aligned in 25. Each column is right-aligned to the width
    ''' chosen by EvntWrFormatter and followed by one space.
    ''' </summary>
    Public Function EventListSaveToText(ByVal filename As String, ByVal Dgv As DataGridView) As Boolean

        Dim StreamFile As StreamWriter = Nothing
        Dim strComn_Line As String
        Dim strHeadLine As String
        Dim strDgvLine As String
        Dim strSub_Line As String
        Dim strDgvCol As String
        Dim strSubColLine As String
        Dim strDgvColLine As String

        Dim dgvRowIx As Integer  '  DataGridView Row Index
        Dim dgvColIx As Integer  '  DataGridView Col Index
        Dim chkstr As Integer
        Dim strFormat As String

        Try
            strComn_Line = ""
            strSub_Line = ""
            strHeadLine = ""
            strDgvLine = ""
            strSubColLine = ""

            StreamFile = New StreamWriter(filename, False, System.Text.Encoding.UTF8)
            strComn_Line = String.Format("{0,20}{1,-25}", "Device Type : ", DeviceTypNm(DeviceType))
            StreamFile.WriteLine(strComn_Line)

            strComn_Line = String.Format("{0,20}{1,-25}", "Device Address : ", MBSlvAddrVar)
            StreamFile.WriteLine(strComn_Line)

            strComn_Line = String.Format("{0,20}{1,-25:dd.MM.yy}", "File Save Date : ", FileSaveTime)
            StreamFile.WriteLine(strComn_Line)

            strComn_Line = String.Format("{0,20}{1,-25:HH.mm.ss}", "File Save Time : ", FileSaveTime)
            StreamFile.WriteLine(strComn_Line)

            StreamFile.WriteLine()

            strComn_Line = ""
            strFormat = ""
            strDgvColLine = ""
            strDgvCol = ""

            ' Builds the header block once: an "=" underline per column, the header texts, and the
            ' underline again. Each part is padded to the column's width, so the columns line up
            ' with the data rows.
            For dgvColIx = 0 To Dgv.Columns.Count - 1
                strDgvCol = Dgv.Columns(dgvColIx).Name
                EvntWrFormatter(strDgvCol, strFormat, strDgvColLine)
                strHeadLine = strHeadLine + String.Format(strFormat, Dgv.Columns(dgvColIx).HeaderText) + " "
                ' strDgvColLine is a run of "=" as long as the column width. Formatting it with
                ' strFormat keeps it aligned with the header text.
                strSubColLine = strSubColLine + String.Format(strFormat, strDgvColLine) + " "
            Next

            StreamFile.WriteLine(strSubColLine)
            StreamFile.WriteLine(strHeadLine)
            StreamFile.WriteLine(strSubColLine)
            StreamFile.WriteLine()


            chkstr = 0

            ' Here there is no per-cell Try: an empty Value is written as an empty field, and any
            ' other failing cell ends the whole export, which closes the file and returns False.
            For dgvRowIx = 0 To Dgv.RowCount - 1 - 1
                strDgvLine = ""
                For dgvColIx = 0 To Dgv.Columns.Count - 1

                    strComn_Line = Convert.ToString(Dgv.Rows(dgvRowIx).Cells(dgvColIx).Value)
                    strSub_Line = strComn_Line
                    strDgvCol = Dgv.Columns(dgvColIx).Name

                    While strSub_Line.Contains(Chr(13) & Chr(10))
                        chkstr = InStr(strSub_Line, Chr(13) & Chr(10))
                        strSub_Line = strSub_Line.Substring(0, chkstr - 1) & " " & strSub_Line.Substring(chkstr + 1, strSub_Line.Length - chkstr - 1)
                    End While
                    ' The width lookup is repeated for every cell, because strFormat is shared and
                    ' was last set for the final column. String.Format pads but never truncates,
                    ' so a longer value pushes the rest of its line to the right.
                    EvntWrFormatter(strDgvCol, strFormat, strDgvColLine)
                    strDgvLine = strDgvLine + String.Format(strFormat, strSub_Line) + " "

                Next

                StreamFile.WriteLine(strDgvLine)

                ' Every 25 rows, the full header block and a blank line are repeated, matching the
                ' CSV export's paging.
                If ((dgvRowIx + 1) Mod 25) = 0 Then
                    StreamFile.WriteLine()
                    StreamFile.WriteLine(strSubColLine)
                    StreamFile.WriteLine(strHeadLine)
                    StreamFile.WriteLine(strSubColLine)
                    StreamFile.WriteLine()
                End If

            Next


            StreamFile.Close()
        Catch ex As Exception
            If StreamFile IsNot Nothing Then StreamFile.Close()
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, languageDict.Item("EventsSaveToFile"))
            EventListSaveToText = False
            Exit Function
        End Try

        EventListSaveToText = True
    End Function

    ''' <summary>
    ''' Maps a grid column name to a fixed text width. It returns through ByRef a right-aligned
    ''' format "{0,n}" and a string of n "=" characters. For example, DtGrd_Col_EventNo gives
    ''' "{0,10}" and ten "=". An unknown name leaves the width at 0, which gives "{0,0}" (no
    ''' padding) and an empty underline.
    ''' </summary>
    Public Sub EvntWrFormatter(ByVal DtGrdName As String, ByRef StrFrmt As String, ByRef SubLine As String)

        Dim tmpLine As New StringBuilder
        Dim ColLength As Integer
        Dim tmpStr As String
        Dim strTemp As String

        Try

            ColLength = 0
            tmpStr = ""

            Select Case DtGrdName

                Case "DtGrd_Col_EventNo"
                    ColLength = 10

                Case "DtGrd_Col_Event"
                    ColLength = 55

                Case "DtGrd_Col_Date"
                    ColLength = 25

                Case "DtGrd_Col_Mode"
                    ColLength = 25

                Case "DtGrd_Col_State"
                    ColLength = 30

                Case "DtGrd_Col_GVolt"
                    ColLength = 50

                Case "DtGrd_Col_GCur"
                    ColLength = 50

                Case "DtGrd_Col_GFrq"
                    ColLength = 25

                Case "DtGrd_Col_GWatt"
                    ColLength = 30

                Case "DtGrd_Col_GPf"
                    ColLength = 25

                Case "DtGrd_Col_OilPrs"
                    ColLength = 30

                Case "DtGrd_Col_EngTemp"
                    ColLength = 30

                Case "DtGrd_Col_FlLvl"
                    ColLength = 25

                Case "DtGrd_Col_OilTemp"
                    ColLength = 30

                Case "DtGrd_Col_CnpyTemp"
                    ColLength = 30

                Case "DtGrd_Col_AmbTemp"
                    ColLength = 30

                Case "DtGrd_Col_EngSpd"
                    ColLength = 25

                Case "DtGrd_Col_BatVolt"
                    ColLength = 25

                Case "DtGrd_Col_AirDifPrs"
                    ColLength = 50

                Case "DtGrd_Col_AmbAirTemp"
                    ColLength = 30

                Case "DtGrd_Col_ExGasTemp"
                    ColLength = 30

                Case "DtGrd_Col_EngRunHours"
                    ColLength = 30

                Case "DtGrd_Col_SPN"
                    ColLength = 30

                Case "DtGrd_Col_FMI"
                    ColLength = 30

                Case "DtGrd_Col_MVolt"
                    ColLength = 50

                Case "DtGrd_Col_MFrq"
                    ColLength = 25

                Case "DtGrd_Col_ChrgVlt"
                    ColLength = 25

            End Select


            strTemp = ColLength.ToString
            StrFrmt = "{0," + strTemp + "}"
            ' StringBuilder.Insert with a count inserts that many copies of "=" into the empty
            ' builder.
            SubLine = tmpLine.Insert(0, "=", ColLength).ToString

        Catch ex As Exception
            If MsgBxOnOff = True Then MsgBox("EvntWrFormatter() : " + "---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub

    ''' <summary>
    ''' Reads the whole event area and fills the grid with 400 rows, newest event first. Returns 1
    ''' on success, the failing read's result on a Modbus or page error, and 0 on an exception. Both
    ''' buttons are disabled while it runs. Every failure path re-enables only the read button, so
    ''' writing stays possible only after a complete read.
    ''' </summary>
    Private Function GetAllEvents() As Byte

        Dim EvntPos As Integer       ' Event position in buffer
        Dim AllEvntBuf() As UInt16
        Dim BufOfst As Integer
        Dim PageIx As Byte
        Dim EvntIx As Integer
        Dim WordIx As Integer
        Dim RdResult As Byte

        Try
            RdResult = 0
            PageIx = 0
            EvntIx = 0
            EvntPos = 0
            BufOfst = 0
            ' 14337 words (indexes 0 to 14336). This covers the seven pages of 2048 words copied
            ' below.
            ReDim AllEvntBuf(14336)

            Btn_Scd_Evnt_Write.Enabled = False
            Btn_Scd_Evnt_Read.Enabled = False

            ' Reads the single register at 0x2BA1. A value from 1 to 400 becomes the starting
            ' position. Anything else starts from 0, which the backward walk wraps to record 399.
            SetMBVars(&H2BA1, 1, 1)
            RdResult = Glb_ReadHoldingRegister()

            If RdResult = 1 Then
                LastEventIx = MBRdRegBuf(0)
                If LastEventIx > 0 And LastEventIx <= MaxEventNum Then
                    EvntPos = LastEventIx
                Else
                    EvntPos = 0
                End If
            Else
                Btn_Scd_Evnt_Read.Enabled = True
                GetAllEvents = RdResult
                Exit Function
            End If

            Me.DtGrdVw_Event.Rows.Clear()
            RdEvntNum = 1
            SetPrgrssBrVal(True, 64, 32, 7, 0)
            TlStrp_ReadState.Text = languageDict.Item("EventReadStarted")

            ' Selects each of the seven pages, waits, and then reads from register 0xC00. The read
            ' words are copied to PageIx * 2048, so page 3 lands at word 6144. Any page failure
            ' aborts with the grid already cleared.
            For PageIx = 0 To 6
                RdResult = SelectEvntPage(PageIx)
                Delay100ms(2)

                If RdResult = 1 Then
                    SetMBVars(&HC00, 64, 32)
                    RdResult = Glb_ReadHoldingRegister()

                    If RdResult = 1 Then
                        ' MBRdRegBufIx is the number of words actually read. A short read leaves
                        ' the rest of that page's slice at zero.
                        For EvntIx = 0 To MBRdRegBufIx - 1
                            AllEvntBuf(PageIx * 2048 + EvntIx) = MBRdRegBuf(EvntIx)
                        Next
                    Else
                        Btn_Scd_Evnt_Read.Enabled = True
                        SetPrgrssBrVal(False, 64, 32, 1, 0)
                        TlStrp_ReadState.Text = languageDict.Item("EventReadFail")
                        GetAllEvents = RdResult
                        Exit Function
                    End If
                Else
                    Btn_Scd_Evnt_Read.Enabled = True
                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                    TlStrp_ReadState.Text = languageDict.Item("EventReadFail")
                    GetAllEvents = RdResult
                    Exit Function
                End If
            Next

            SetPrgrssBrVal(False, 64, 32, 1, 0)
            TlStrp_ReadState.Text = languageDict.Item("EventReadFinished")
            Thread.Sleep(20)
            Application.DoEvents()

            ' Walks the circular store backwards, decrementing before use and wrapping -1 to 399.
            ' For example, with LastEventIx = 5, grid rows 0 to 4 show records 4 down to 0, and
            ' row 5 shows record 399. Each record is 32 words, so record 4 starts at word 128.
            For EvntIx = 0 To 399
                EvntPos = EvntPos - 1
                If EvntPos < 0 Then EvntPos = 399

                BufOfst = EvntPos * 32
                For WordIx = 0 To 31
                    EvntReadBuf(WordIx) = AllEvntBuf(BufOfst + WordIx)
                Next

                ' EvntReadBuf is loaded first. Then a numbered row is added at EvntIx and filled
                ' for that same index, so these steps must keep this order.
                SetDataGridRow(1, EvntIx)
                SetAllEvntDataGrid(EvntIx)
                ' Lets the form repaint between rows during the 400-row fill.
                Application.DoEvents()
            Next

            Btn_Scd_Evnt_Read.Enabled = True
            Btn_Scd_Evnt_Write.Enabled = True
            GetAllEvents = 1

        Catch ex As Exception
            If MsgBxOnOff = True Then MsgBox("GetAllEvents() : " + "---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Btn_Scd_Evnt_Read.Enabled = True
            SetPrgrssBrVal(False, 64, 32, 1, 0)
            GetAllEvents = 0
        End Try

    End Function

    ''' <summary>
    ''' Appends RowNum rows and numbers them with three digits from RowIx + 1, so RowIx 0 gives
    ''' "001". Rows.Add appends at the end, so RowIx must equal the current row count, as it does
    ''' after GetAllEvents clears the grid and adds rows in order.
    ''' </summary>
    Public Sub SetDataGridRow(ByVal RowNum As Integer, ByVal RowIx As Integer)
        Dim RowCntIx As Integer

        Try
            RowCntIx = 0
            For RowCntIx = 0 To RowNum - 1
                Call Me.DtGrdVw_Event.Rows.Add()
                Me.DtGrdVw_Event.Rows(RowIx + RowCntIx).Cells("DtGrd_Col_EventNo").Value = String.Format("{0:000}", RowIx + 1 + RowCntIx)
            Next

        Catch ex As Exception
            If MsgBxOnOff = True Then MsgBox("SetDataGridRow() : " + "---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
End Class
End Namespace
