' Reads the controller's event log through holding-register reads, lists it in the DtGrdVw_Event
' grid, and saves that grid as a semicolon-separated file or a fixed-width text file. A read first
' fetches a slot index from register &H2BA1. It then selects each log page with SelectEvntPage and
' copies its registers into a local word array. Next it walks 400 slots of 32 words backward from
' that index: each slot is copied into the shared EvntReadBuf, a numbered row is added with
' SetDataGridRow, and the row index is passed to SetAllEvntDataGrid. Saving goes through
' EventWriteToFile, which stamps FileSaveTime, lets the user pick a name and format, and calls one
' of the two writers.
Imports System.IO
Imports System.Threading
Namespace D9001D
Partial Public Class MainFrm_D100
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Slot index read from the device at the start of each event read. Only values 1 to 400 are
    ''' used as the starting point of the backward walk; any other value is kept here but treated as
    ''' 0.
    ''' </summary>
    Public LastEventIx As Integer
    ''' <summary>
    ''' Holds the 32 words of the event currently being placed in the grid, elements 0 to 31. Both
    ''' read functions index it without allocating it, so it must already hold at least 32 elements.
    ''' </summary>
    Public EvntReadBuf() As UInt16
    ''' <summary>
    ''' Set to 1 at the start of each read.
    ''' </summary>
    Public RdEvntNum As UInt16
    ''' <summary>
    ''' Matches the 400 slots (&amp;H190) that the read loops walk, indexes 0 to &amp;H18F.
    ''' </summary>
    Public Const MaxEventNum = 400
    ''' <summary>
    ''' Starting folder of the save dialog. It is replaced by the chosen file's folder, and stored
    ''' in My.Settings.EvntRcrdPath, only after a write succeeds.
    ''' </summary>
    Private EvntRcrdPathStr As String
    ''' <summary>
    ''' Stamped once when the save dialog is prepared, so the suggested file name and the date and
    ''' time header lines of either writer show the same moment.
    ''' </summary>
    Private FileSaveTime As Date
    ''' <summary>
    ''' Indexed by DeviceType for the suggested file name and the "Device Type" header line of both
    ''' writers.
    ''' </summary>
    Private DeviceTypNm() As String

    ''' <summary>
    ''' Both writers walk this grid's columns in order. The text writer also looks up each column's
    ''' Name in EvntWrFormatter to get its width.
    ''' </summary>
    Friend WithEvents DtGrdVw_Event As System.Windows.Forms.DataGridView
    Friend WithEvents DtGrd_Col_EventNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_Event As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_Date As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_Mode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_State As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_MVolt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_MFrq As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_GVolt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_GCur As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_GFrq As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_GWatt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_GPf As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_OilPrs As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_EngTemp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_FlLvl As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_OilTemp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_CnpyTemp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_AmbTemp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_EngSpd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_BatVolt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_ChrgVlt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_EngRunHours As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_AirDifPrs As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_AmbAirTemp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_ExGasTemp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_SPN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_FMI As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' Does not read anything itself. When AllEvntEnb is True it queues request type &amp;H7 by
    ''' setting RequestType, RequestPending and FastRqstRspns; when AllEvntEnb is False the click
    ''' has no effect.
    ''' </summary>
    Private Sub Btn_Scd_Evnt_Read_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Scd_Evnt_Read.Click
        Dim AnswerInt As Integer
        If AllEvntEnb = False Then


        Else
            ' The three assignments together form the request; RequestPending is set after
            ' RequestType so the type is in place when the request is marked pending.
            RequestType = &H7
            RequestPending = True
            FastRqstRspns = True
        End If

    End Sub
    ''' <summary>
    ''' Runs the 25-page read and discards its status byte, so a failure here is seen only through
    ''' the grid, the buttons and the status text.
    ''' </summary>
    Private Sub EventRead()

        GetAllEvents_D100()



    End Sub
    ''' <summary>
    ''' Suggests a file name, asks for a target and format, and dispatches to the CSV or text
    ''' writer. Only a True result from a writer shows the success message and moves the remembered
    ''' folder.
    ''' </summary>
    Private Sub EventWriteToFile()
        Dim ReadOK As Boolean
        Try
            Dim SaveFileDiag As New SaveFileDialog
            Dim FileInfo1 As FileInfo
            Dim FileInfo2 As FileInfo
            Dim EvntLnStr() As String
            ' One element per grid column plus one spare, because ReDim takes the upper bound.
            ReDim EvntLnStr(DtGrdVw_Event.ColumnCount)
            With SaveFileDiag
                .Title = languageDict("EventsSaveToFile")
                .AddExtension = True
                .Filter = "Csv File (*.csv)|*.csv|Text File (*.txt)|*.txt"
                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory = EvntRcrdPathStr
                ' Taken before the dialog opens, so the time in the name and headers is when the
                ' dialog appeared, not when the user confirmed it.
                FileSaveTime = Now
                ' Example: with slave address 5 the name contains "_ID005". The date part is six
                ' digits as day, month and two-digit year, and the time part is six digits as
                ' hours (24-hour), minutes and seconds.
                .FileName = "EventRecord_" & DeviceTypNm(DeviceType) & "_ID" & String.Format("{0:000}", MBSlvAddrVar) & "_" & String.Format("{0:ddMMyy}_{1:HHmmss}", FileSaveTime, FileSaveTime)

                Dim Answer As DialogResult = .ShowDialog()
                If Answer = System.Windows.Forms.DialogResult.OK Then
                    ' FilterIndex 1 is the "*.csv" entry. Any other choice, including the "*.txt"
                    ' entry, uses the fixed-width text writer, whatever extension the typed name
                    ' carries.
                    If .FilterIndex = 1 Then
                        ReadOK = EventListSaveToCSV(.FileName, DtGrdVw_Event)
                        If ReadOK = True Then
                            MsgBox(languageDict("WriteOK"), vbInformation, languageDict("EventsSaveToFile"))
                            FileInfo1 = New FileInfo(.FileName)
                            ' DirectoryName of the saved file becomes the next dialog's start
                            ' folder and is written to the application settings.
                            EvntRcrdPathStr = FileInfo1.DirectoryName
                            My.Settings.EvntRcrdPath = EvntRcrdPathStr
                        End If
                    Else
                        ReadOK = EventListSaveToText(.FileName, DtGrdVw_Event)
                        If ReadOK = True Then
                            MsgBox(languageDict("WriteOK"), vbInformation, languageDict("EventsSaveToFile"))
                            FileInfo2 = New FileInfo(.FileName)
                            EvntRcrdPathStr = FileInfo2.DirectoryName
                            My.Settings.EvntRcrdPath = EvntRcrdPathStr
                        End If

                    End If

                End If
                ' Reached only when no exception occurred before it; the dialog is disposed
                ' whether or not the user confirmed.
                .Dispose()
                SaveFileDiag = Nothing
            End With
        Catch ex As Exception
            ReadOK = False
            If ReadOK = True Then

                MsgBox("EventWriteToFile() : ---> " & ex.Message, vbInformation, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Mirrors the read button. It queues request type &amp;H8 through the same three flags only
    ''' when AllEvntEnb is True.
    ''' </summary>
    Private Sub Btn_Scd_Evnt_Write_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Scd_Evnt_Write.Click
        Dim AnswerInt As Integer
        If AllEvntEnb = False Then

        Else
            RequestType = &H8
            RequestPending = True
            FastRqstRspns = True
        End If

    End Sub
    ''' <summary>
    ''' Writes four quoted "label;value;" header lines, a blank line, and the quoted column headers.
    ''' After that, each data row is written with every field in double quotes and followed by a
    ''' semicolon, so each line ends with a trailing ";". Returns False after showing its own error
    ''' box if anything outside the per-cell handler throws.
    ''' </summary>
    Public Function EventListSaveToCSV(ByVal filename As String, ByVal Dgv As DataGridView) As Boolean
        Dim LineStr As String
        Dim ChrSprtr As String
        Dim ix As Integer
        Dim StrWrtr As StreamWriter
        Dim ColLine As String
        Dim Line As String
        Dim StrVal As String
        Dim StrLine As String
        Dim StrLnTxt As String
        Dim iy As Integer
        Dim ix1 As Integer
        Dim LnTxtLen As Integer


        Try
            ColLine = ""
            StrVal = ""
            LineStr = ""
            Line = ""
            StrLine = ""
            ' Semicolon separator between every field, including after the last one on each line.
            ChrSprtr = ";"

            ' Overwrite mode: picking an existing file replaces its current content with a
            ' complete new block, headers and rows.
            StrWrtr = New StreamWriter(filename, False, System.Text.Encoding.UTF8)
            '-Write header -device type

            StrVal = """Device Type : """ & ChrSprtr & """" & DeviceTypNm(DeviceType) & """" & ChrSprtr
            StrWrtr.WriteLine(StrVal)
            '-Write header -device address
            StrVal = """Device Address : """ & ChrSprtr & """" & MBSlvAddrVar.ToString & """" & ChrSprtr
            StrWrtr.WriteLine(StrVal)
            '-Write header -File save date
            StrVal = """File Save Date : """ & ChrSprtr & """" & String.Format("{0:dd.MM.yy}", FileSaveTime) & """" & ChrSprtr
            StrWrtr.WriteLine(StrVal)
            '-Write header -File save time
            StrVal = """File Save Time : """ & ChrSprtr & """" & String.Format("{0:HH.mm.ss}", FileSaveTime) & """" & ChrSprtr
            StrWrtr.WriteLine(StrVal)
            '-Write Empty line
            StrWrtr.WriteLine()
            StrVal = ""
            ' Builds the column header line once; it is reused for the repeated headers inside the
            ' row loop.
            For ix = 0 To Dgv.Columns.Count - 1
                ColLine = ColLine & """" & String.Format("{0}", Dgv.Columns(ix).HeaderText) & """" & ChrSprtr
            Next
            '-Column header
            StrWrtr.WriteLine(ColLine)


            LnTxtLen = 0
            ' Rows 0 to RowCount - 2 are written, so the grid's last row is never exported; with
            ' RowCount 1 or 0 only the headers appear.
            For iy = 0 To Dgv.RowCount - 2
                Line = ""
                For ix1 = 0 To Dgv.Columns.Count - 1
                    Try
                        ' A cell whose Value is Nothing is written as an empty field. A cell that
                        ' fails shows a message and that field is left out of the line.
                        StrVal = Convert.ToString(Dgv.Rows(iy).Cells(ix1).Value)
                        LineStr = StrVal


                        '-Remove carriage return characters
                        While LineStr.Contains(vbCrLf)
                            ' InStr is 1-based, so LnTxtLen is the position of the CR counted from
                            ' 1.
                            LnTxtLen = InStr(LineStr, vbCrLf)
                            ' Keeps the text before the CR and the text after the LF, joined by
                            ' one space. Example: "ab" CR LF "cd" gives LnTxtLen 3, Substring(0,
                            ' 2) = "ab" and Substring(4, 2) = "cd", so the result is "ab cd". A CR
                            ' or LF standing alone is left as it is.
                            LineStr = LineStr.Substring(0, LnTxtLen - 1) & " " & LineStr.Substring(LnTxtLen + 1, LineStr.Length - LnTxtLen - 1)
                        End While

                        ' The value is wrapped in double quotes as it stands; quote characters
                        ' inside it are not doubled.
                        Line = Line & """" & String.Format("{0}", LineStr) & """" & ChrSprtr

                    Catch ex As Exception
                        MsgBox(ex.Message, MsgBoxStyle.Exclamation)
                    End Try
                Next

                StrWrtr.WriteLine(Line)
                ' After every 25th data row (iy = 24, 49, ...) a blank line and the column header
                ' line are written again, so each block of 25 rows carries its own headings.
                If (iy + 1) Mod 25 = 0 Then
                    StrWrtr.WriteLine()
                    StrWrtr.WriteLine(ColLine)
                End If
            Next
            StrWrtr.Close()
        Catch ex As Exception
            MessageBox.Show("MainFrm_D100/EventListSaveToCSV()" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' The error is shown here. The caller only skips the success message and the folder
            ' update.
            Return False
        End Try
        Return True

    End Function


    ''' <summary>
    ''' Writes right-aligned fixed-width columns separated by one space. Each column's width comes
    ''' from EvntWrFormatter, looked up by the column's Name. Header and data rows are laid out with
    ''' the same widths, so they line up in a monospaced font.
    ''' </summary>
    Public Function EventListSaveToText(ByVal filename As String, ByVal Dgv As DataGridView) As Boolean
        Dim LnStrLn As String
        Const ChrSprtr As String = " "
        Dim ix As Integer
        Dim StrWrtr As StreamWriter = Nothing
        Dim ColLine1 As String
        Dim ColLine2 As String
        Dim Line As String
        Dim StrVal As String
        Dim Mdl As String
        Dim StrFrmt As String
        Dim StrLine As String
        Dim StrLnTxt As String
        Dim iy As Integer
        Dim ix1 As Integer
        Dim LnTxtLen As Integer
        Dim Attribnm As String

        Try
            LnStrLn = ""
            StrLnTxt = ""
            ColLine1 = ""
            Line = ""
            ColLine2 = ""


            ' Overwrite mode, like the CSV writer: picking an existing file replaces its content.
            StrWrtr = New StreamWriter(filename, False, System.Text.Encoding.UTF8)

            '-Write header -device type
            LnStrLn = String.Format("{0,20}{1,-25}", "Device Type : ", DeviceTypNm(DeviceType))
            ' "{0,20}{1,-25}" right-aligns the label in 20 characters and left-aligns the value in
            ' 25. Example: "Device Type : " is 14 characters, so it is preceded by 6 spaces.
            StrWrtr.WriteLine(LnStrLn)

            '-Write header -device address
            LnStrLn = String.Format("{0,20}{1,-25}", "Device Address : ", MBSlvAddrVar)
            StrWrtr.WriteLine(LnStrLn)

            '-Write header -File save date
            LnStrLn = String.Format("{0,20}{1,-25:dd.MM.yy}", "File Save Date : ", FileSaveTime)
            StrWrtr.WriteLine(LnStrLn)
            '-Write header -File save time
            LnStrLn = String.Format("{0,20}{1,-25:HH.mm.ss}", "File Save Time : ", FileSaveTime)
            StrWrtr.WriteLine(LnStrLn)

            '-Write Empty line
            StrWrtr.WriteLine()

            ' The header builders below rely on EvntWrFormatter overwriting StrFrmt and Mdl
            ' through ByRef on each call.
            LnStrLn = ""
            StrFrmt = ""
            Mdl = ""
            Attribnm = ""
            For ix = 0 To Dgv.Columns.Count - 1
                Attribnm = Dgv.Columns(ix).Name
                ' Fills StrFrmt with "{0,N}" and Mdl with N "=" characters for this column.
                ' Example: DtGrd_Col_EventNo gives "{0,10}" and a rule of ten "=".
                EvntWrFormatter(Attribnm, StrFrmt, Mdl)
                ColLine1 = ColLine1 & String.Format(StrFrmt, Dgv.Columns(ix).HeaderText) & ChrSprtr
                ColLine2 = ColLine2 & String.Format(StrFrmt, Mdl) & ChrSprtr
            Next

            '-Column header first Line
            StrWrtr.WriteLine(ColLine2)
            '-Column header second line
            StrWrtr.WriteLine(ColLine1)
            '-Column header first Line
            StrWrtr.WriteLine(ColLine2)
            '-Write Empty line
            StrWrtr.WriteLine()


            LnTxtLen = 0
            ' Like the CSV writer, it stops at RowCount - 2, so the last grid row is not written.
            For iy = 0 To Dgv.RowCount - 2
                Line = ""
                For ix1 = 0 To Dgv.Columns.Count - 1

                    ' A Nothing value is written as an empty field. Unlike the CSV writer there is
                    ' no per-cell handler: a failing cell ends the whole save through the outer
                    ' Catch and returns False.
                    LnStrLn = Convert.ToString(Dgv.Rows(iy).Cells(ix1).Value)
                    StrLnTxt = LnStrLn
                    Attribnm = Dgv.Columns(ix1).Name

                    '-Remove carriage return characters
                    While StrLnTxt.Contains(vbCrLf)
                        ' Same CR LF to single-space replacement as the CSV writer, using the
                        ' 1-based InStr position.
                        LnTxtLen = InStr(StrLnTxt, vbCrLf)
                        StrLnTxt = StrLnTxt.Substring(0, LnTxtLen - 1) & " " & StrLnTxt.Substring(LnTxtLen + 1, StrLnTxt.Length - LnTxtLen - 1)
                    End While

                    EvntWrFormatter(Attribnm, StrFrmt, Mdl)
                    ' String.Format alignment only pads. A value longer than the column width is
                    ' written in full and pushes the rest of the line to the right.
                    Line = Line & String.Format(StrFrmt, StrLnTxt) & ChrSprtr
                Next

                StrWrtr.WriteLine(Line)
                ' After every 25th data row the whole heading block is written again, followed by
                ' a blank line.
                If (iy + 1) Mod 25 = 0 Then
                    StrWrtr.WriteLine()
                    StrWrtr.WriteLine(ColLine2)
                    StrWrtr.WriteLine(ColLine1)
                    StrWrtr.WriteLine(ColLine2)
                    StrWrtr.WriteLine()
                End If
            Next
            StrWrtr.Close()
        Catch ex As Exception
            If StrWrtr IsNot Nothing Then
                Try
                    StrWrtr.Close()
                Catch
                End Try
            End If
            MsgBox(ex.Message, vbExclamation, languageDict("EventsSaveToFile"))
            Return False
        End Try
        Return True

    End Function
    ''' <summary>
    ''' Maps a grid column Name to a width N. It returns, through ByRef, the format "{0,N}"
    ''' (right-aligned in N characters) and a rule of N "=" signs.
    ''' </summary>
    Public Sub EvntWrFormatter(ByVal DtGrdName As String, ByRef StrFrmt As String, ByRef SubLine As String)
        Try
            Dim sb As New System.Text.StringBuilder
            Dim StrLen As Integer = 0
            Dim CellValStr As String = ""
            ' Names are matched exactly and are case-sensitive. A Name not listed leaves StrLen at
            ' 0, which gives "{0,0}" (no padding) and an empty rule.
            Select Case DtGrdName
                Case "DtGrd_Col_EventNo"
                    StrLen = 10
                Case "DtGrd_Col_Event"
                    StrLen = 55
                Case "DtGrd_Col_Date"
                    StrLen = 25
                Case "DtGrd_Col_Mode"
                    StrLen = 25
                Case "DtGrd_Col_State"
                    StrLen = 30
                Case "DtGrd_Col_GVolt"
                    StrLen = 50
                Case "DtGrd_Col_GCur"
                    StrLen = 50
                Case "DtGrd_Col_GFrq"
                    StrLen = 25
                Case "DtGrd_Col_GWatt"
                    StrLen = 30
                Case "DtGrd_Col_GPf"
                    StrLen = 25
                Case "DtGrd_Col_OilPrs"
                    StrLen = 30
                Case "DtGrd_Col_EngTemp"
                    StrLen = 30
                Case "DtGrd_Col_FlLvl"
                    StrLen = 25
                Case "DtGrd_Col_OilTemp"
                    StrLen = 30
                Case "DtGrd_Col_CnpyTemp"
                    StrLen = 30
                Case "DtGrd_Col_AmbTemp"
                    StrLen = 30
                Case "DtGrd_Col_EngSpd"
                    StrLen = 25
                Case "DtGrd_Col_BatVolt"
                    StrLen = 25
                Case "DtGrd_Col_AirDifPrs"
                    StrLen = 50
                Case "DtGrd_Col_AmbAirTemp"
                    StrLen = 30
                Case "DtGrd_Col_ExGasTemp"
                    StrLen = 30
                Case "DtGrd_Col_EngRunHours"
                    StrLen = 30
                Case "DtGrd_Col_SPN"
                    StrLen = 30
                Case "DtGrd_Col_FMI"
                    StrLen = 30
                Case "DtGrd_Col_MVolt"
                    StrLen = 50
                Case "DtGrd_Col_MFrq"
                    StrLen = 25
                Case "DtGrd_Col_ChrgVlt"
                    StrLen = 25
            End Select
            ' A positive alignment right-aligns. Example: width 25 turns "12.5" into 21 spaces
            ' followed by "12.5".
            StrFrmt = "{0," & StrLen.ToString & "}"
            ' StringBuilder.Insert with a count inserts the string that many times, so width 30
            ' yields thirty "=".
            SubLine = sb.Insert(0, "=", StrLen).ToString

        Catch ex As Exception

            If False Then

                MsgBox("EvntWrFormatter() : ---> " & ex.Message, vbInformation, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Variant that reads 7 pages of &amp;H800 words into AllEv and then places 400 events of 32
    ''' words into the grid. It returns 1 on success, the failing ReadState when the index or a page
    ''' read fails, and 0 on an exception. It touches form controls and calls Application.DoEvents,
    ''' so it expects to run on the form's thread.
    ''' </summary>
    Private Function GetAllEvents() As Byte
        Dim ReadState As Byte
        Dim TmpEvNo As Integer
        Dim EvntOfstCount As Integer
        Dim EvntRowCount As Integer
        ' Upper bound 14336 gives 14337 words, enough for 7 pages at page offsets of &H800 (7 ×
        ' 2048 = 14336). The event walk uses at most word 399 × 32 + 31 = 12799.
        Dim AllEv(14336) As UInt16
        Dim RdEvRetryCount As Integer
        Dim PgNo As Byte
        Dim RdRetryCount As Integer
        Dim ix, ix1, ix2 As Integer
        Dim RowIx As Integer
        Dim ColIx As Integer
        Dim CurDateStr As String
        Dim CurDateAbr As String
        Dim CurDateStrPrts() As String
        Dim CurTimeStr As String
        Dim SctStr As String
        Dim EvntTpStr As String
        Dim EvDtStr As Date
        Dim EvDtStrInvCult As Globalization.CultureInfo

        Dim MaxRtryCnt As Integer
        Try
            ReadState = 0
            PgNo = 0
            ix = 0
            EvntRowCount = 0
            EvntOfstCount = 0

            Btn_Scd_Evnt_Write.Enabled = False
            Btn_Scd_Evnt_Read.Enabled = False


            ' Single-register read at &H2BA1 whose first word becomes LastEventIx. A non-1 result
            ' returns at once, before the grid is cleared.
            SetMBVars(&H2BA1US, &H1UI, &H1UI)
            ReadState = Glb_ReadHoldingRegister()
            If ReadState = 1 Then

                ' LastEventIx is Integer, so the UInt16 register value is widened without loss.
                LastEventIx = MBRdRegBuf(0)
                ' Only 1 to 400 (&H190) is accepted as a slot index. Anything else starts the walk
                ' from 0, which the first decrement turns into slot 399.
                If LastEventIx > &H0US And LastEventIx <= &H190I Then
                    EvntRowCount = LastEventIx
                Else
                    EvntRowCount = 0
                End If
            Else
                Btn_Scd_Evnt_Read.Enabled = True
                Return ReadState
            End If

            '-Clear event file grid 
            DtGrdVw_Event.Rows.Clear()

            'Set event number in each page
            RdEvntNum = &H1US

            'Set ProgressBar Config
            SetPrgrssBrVal(True, &H40I, &H20I, &H7I, 0)


            TlStrp_ReadState.Text = languageDict("EventReadStarted")
            '----------- Retry condition could be added for future in case

            PgNo = 0 'Event page counter


            ' Pages 0 to 6. Each page is selected, followed by Delay100ms(2), and then read from
            ' &HC00. Any failure re-enables only the Read button, resets the progress bar, and
            ' returns the failing state; the grid is left cleared.
            Do While (PgNo <= &H6I)

                ReadState = SelectEvntPage(PgNo)
                Delay100ms(2)
                If ReadState = 1 Then 'Page select OK, Start to read page 
                    SetMBVars(&HC00US, &H40UI, &H20UI)
                    ReadState = Glb_ReadHoldingRegister()
                    If ReadState = 1 Then
                        'Fill events to buffer
                        For ix = 0 To MBRdRegBufIx - 1

                            ' Page PgNo starts at word PgNo × 2048. Example: page 3 fills words
                            ' 6144 onward. The count copied is whatever MBRdRegBufIx reports for
                            ' that read.
                            AllEv(PgNo * &H800I + ix) = MBRdRegBuf(ix)
                        Next
                    Else
                        Btn_Scd_Evnt_Read.Enabled = True
                        'Reset progress bar
                        SetPrgrssBrVal(False, &H40I, &H20I, &H1UI, 0)
                        TlStrp_ReadState.Text = languageDict("EventReadFail")
                        Return ReadState
                    End If

                Else
                    Btn_Scd_Evnt_Read.Enabled = True
                    'Reset progress bar
                    SetPrgrssBrVal(False, &H40I, &H20I, &H1UI, 0)
                    TlStrp_ReadState.Text = languageDict("EventReadFail")
                    Return ReadState
                End If

                PgNo += 1
            Loop

            'Reset progress bar
            SetPrgrssBrVal(False, &H40I, &H20I, &H1UI, 0)
            TlStrp_ReadState.Text = languageDict("EventReadFinished")
            Threading.Thread.Sleep(20)
            Application.DoEvents()
            '-----------------------------------------------------

            'sort events and write to datagrid
            ix2 = 0
            ix = 0
            ' Visits exactly 400 slots, ix = 0 to &H18F, and adds one grid row per slot.
            Do While (ix <= &H18FI)

                ' Walks the slot index backward and wraps below 0 to 399. Example with LastEventIx
                ' = 3: slots 2, 1, 0, 399, 398, ... 3, so every slot appears exactly once.
                EvntRowCount -= 1
                If EvntRowCount < 0 Then
                    EvntRowCount = &H18FI
                End If
                ' Each event occupies 32 words. Example: slot 2 starts at word 64 and ends at word
                ' 95.
                EvntOfstCount = EvntRowCount * &H20I
                'Fill individual events to EvntReadBuf
                ix1 = 0
                ' Copies words 0 to 31 of the slot into EvntReadBuf. The buffer is loaded before
                ' SetAllEvntDataGrid is called for this row.
                Do While (ix1 <= &H1FI)
                    EvntReadBuf(ix1) = AllEv(EvntOfstCount + ix1)
                    ix1 += 1
                Loop
                '-----------------------------------------------------
                SetDataGridRow(1, ix)
                '-----------------------------------------------------
                SetAllEvntDataGrid(ix)
                ' Pumps the message loop after each of the 400 rows so the form repaints during
                ' the fill.
                Application.DoEvents()
                ix += 1
            Loop

            ' The Write button is enabled again only here, after a complete fill. Every failure
            ' path re-enables only the Read button.
            Btn_Scd_Evnt_Read.Enabled = True
            Btn_Scd_Evnt_Write.Enabled = True

            Return 1

        Catch ex As Exception
            If False Then

                MsgBox("GetAllEvents() : ---> " & ex.Message, vbInformation, MsgBxPrgTitleStr)
            End If
            'Reset progress bar
            Btn_Scd_Evnt_Read.Enabled = True
            SetPrgrssBrVal(False, &H40I, &H20I, &H1UI, 0)
            Return 0

        End Try

    End Function

    ''' <summary>
    ''' Same flow as GetAllEvents but with 25 pages of &amp;H200 words, and its exception path shows
    ''' the message and sets the fail status text. It is the read EventRead uses. The return value
    ''' is 1 on success, the failing ReadState, or 0 on an exception.
    ''' </summary>
    Private Function GetAllEvents_D100() As Byte
        Dim ReadState As Byte
        Dim TmpEvNo As Integer
        Dim EvntOfstCount As Integer
        Dim EvntRowCount As Integer
        ' Only the first 12800 words are addressed here: 25 pages × 512 words = 400 events × 32
        ' words.
        Dim AllEv(14336) As UInt16
        Dim RdEvRetryCount As Integer
        Dim PgNo As Byte
        Dim RdRetryCount As Integer
        Dim ix, ix1, ix2 As Integer
        Dim RowIx As Integer
        Dim ColIx As Integer
        Dim CurDateStr As String
        Dim CurDateAbr As String
        Dim CurDateStrPrts() As String
        Dim CurTimeStr As String
        Dim SctStr As String
        Dim EvntTpStr As String
        Dim EvDtStr As Date
        Dim EvDtStrInvCult As Globalization.CultureInfo

        Dim MaxRtryCnt As Integer
        Try
            ReadState = 0
            PgNo = 0
            ix = 0
            EvntRowCount = 0
            EvntOfstCount = 0

            Btn_Scd_Evnt_Write.Enabled = False
            Btn_Scd_Evnt_Read.Enabled = False


            ' Reads the slot index first; when that read fails, the grid and progress bar are left
            ' untouched.
            SetMBVars(&H2BA1US, &H1UI, &H1UI)
            ReadState = Glb_ReadHoldingRegister()
            If ReadState = 1 Then

                LastEventIx = MBRdRegBuf(0)
                ' Accepts 1 to 400 as the slot to walk back from; any other value makes the walk
                ' start at slot 399.
                If LastEventIx > &H0US And LastEventIx <= &H190I Then
                    EvntRowCount = LastEventIx
                Else
                    EvntRowCount = 0
                End If
            Else
                Btn_Scd_Evnt_Read.Enabled = True
                Return ReadState
            End If

            '-Clear event file grid 
            DtGrdVw_Event.Rows.Clear()

            'Set event number in each page
            RdEvntNum = &H1US

            'Set ProgressBar Config
            SetPrgrssBrVal(True, &H10I, &H20I, &H19I, 0)


            TlStrp_ReadState.Text = languageDict("EventReadStarted")
            '----------- Retry condition could be added for future in case

            PgNo = 0 'Event page counter


            ' Pages 0 to 24 (&H18). Each must be selected with SelectEvntPage before the block
            ' read at &HC00, and a failure in either step ends the read with that step's
            ' ReadState.
            Do While (PgNo <= &H18I)

                ReadState = SelectEvntPage(PgNo)
                Delay100ms(2)
                If ReadState = 1 Then 'Page select OK, Start to read page 
                    ' Same start register as the seven-page variant but with the arguments &H10
                    ' and &H20.
                    SetMBVars(&HC00US, &H10UI, &H20UI)
                    ReadState = Glb_ReadHoldingRegister()
                    If ReadState = 1 Then
                        'Fill events to buffer
                        For ix = 0 To MBRdRegBufIx - 1

                            ' Page PgNo starts at word PgNo × 512. Example: page 24 begins at word
                            ' 12288, and its 512 words end at 12799, the last word the walk below
                            ' reads.
                            AllEv(PgNo * &H200I + ix) = MBRdRegBuf(ix)
                        Next
                    Else
                        ' Only Read is re-enabled on failure, so saving stays unavailable until a
                        ' later read completes.
                        Btn_Scd_Evnt_Read.Enabled = True
                        'Reset progress bar
                        SetPrgrssBrVal(False, &H40I, &H20I, &H1UI, 0)
                        TlStrp_ReadState.Text = languageDict("EventReadFail")
                        Return ReadState
                    End If

                Else
                    Btn_Scd_Evnt_Read.Enabled = True
                    'Reset progress bar
                    SetPrgrssBrVal(False, &H40I, &H20I, &H1UI, 0)
                    TlStrp_ReadState.Text = languageDict("EventReadFail")
                    Return ReadState
                End If

                PgNo += 1
            Loop

            'Reset progress bar
            SetPrgrssBrVal(False, &H40I, &H20I, &H1UI, 0)
            TlStrp_ReadState.Text = languageDict("EventReadFinished")
            Threading.Thread.Sleep(20)
            Application.DoEvents()
            '-----------------------------------------------------

            'sort events and write to datagrid
            ix2 = 0
            ix = 0
            ' Same backward, wrapping walk over 400 slots as GetAllEvents, so grid row ix holds
            ' slot (LastEventIx - 1 - ix) mod 400 when LastEventIx is 1 to 400.
            Do While (ix <= &H18FI)

                EvntRowCount -= 1
                If EvntRowCount < 0 Then
                    EvntRowCount = &H18FI
                End If
                ' Slot times 32 words gives the slot's first word in AllEv.
                EvntOfstCount = EvntRowCount * &H20I
                'Fill individual events to EvntReadBuf
                ix1 = 0
                Do While (ix1 <= &H1FI)
                    EvntReadBuf(ix1) = AllEv(EvntOfstCount + ix1)
                    ix1 += 1
                Loop
                '-----------------------------------------------------
                SetDataGridRow(1, ix)
                '-----------------------------------------------------
                SetAllEvntDataGrid(ix)
                ' Keeps the form responsive while the 400 rows are filled.
                Application.DoEvents()
                ix += 1
            Loop

            ' Both buttons are enabled only after all 400 rows are filled.
            Btn_Scd_Evnt_Read.Enabled = True
            Btn_Scd_Evnt_Write.Enabled = True

            Return 1

        Catch ex As Exception
            ' Unlike GetAllEvents, the exception text is shown to the user, and the status strip
            ' switches to the fail text.
            MsgBox("GetAllEvents() : ---> " & ex.Message, vbInformation, MsgBxPrgTitleStr)
            'Reset progress bar
            SetPrgrssBrVal(False, &H40I, &H20I, &H1UI, 0)
            Btn_Scd_Evnt_Read.Enabled = True
            TlStrp_ReadState.Text = languageDict("EventReadFail")
            Return 0

        End Try

    End Function
    ''' <summary>
    ''' Appends RowNum rows and writes a three-digit 1-based number into each one's
    ''' DtGrd_Col_EventNo cell. The grid must already contain exactly RowIx rows, because the new
    ''' rows are addressed as RowIx + iy after Rows.Add appends them.
    ''' </summary>
    Public Sub SetDataGridRow(ByVal RowNum As Integer, ByVal RowIx As Integer)
        Dim iy As Integer

        Try

            iy = 0
            ' Runs RowNum times; RowNum 0 or less adds nothing.
            Do While (iy <= RowNum - 1)
                DtGrdVw_Event.Rows.Add()

                ' "{0:000}" pads to three digits. Example: RowIx 0 gives "001" and RowIx 399 gives
                ' "400"; numbers above 999 would simply show more digits.
                DtGrdVw_Event.Rows(RowIx + iy).Cells("DtGrd_Col_EventNo").Value = String.Format("{0:000}", RowIx + 1 + iy)
                iy += 1
            Loop

        Catch ex As Exception
            If False Then

                MsgBox("SetDataGridRow() : ---> " & ex.Message, vbInformation, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
End Class
End Namespace
