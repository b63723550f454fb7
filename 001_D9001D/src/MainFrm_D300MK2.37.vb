' Refreshes the limit labels for senders 2 and 3, and handles the device event log: its read and
' write buttons, the fetch of the stored events into DtGrdVw_Event, and export of that grid to a
' file. GetAllEvents reads the last-event index, then seven register pages into a local buffer. It
' copies each 32-word record into the shared EvntReadBuf before SetAllEvntDataGrid fills that row.
' EventWriteToFile sets FileSaveTime before calling either exporter, so the file name and the file
' header show the same moment. DeviceType indexes DeviceTypNm for both the file name and the
' header lines.
Imports System.IO
Imports System.IO.Ports
Imports System.Threading
Imports Microsoft.VisualBasic.DateAndTime
Imports AquaGaugeClass
Imports System.Windows.Forms.DataVisualization.Charting
Imports Microsoft.Win32
Imports System.Math
Imports System.Drawing.Drawing2D

Namespace D9001D
Partial Public Class MainFrm_D300MK2
    Inherits System.Windows.Forms.Form

#Region "Mode Enable"

    ''' <summary>
    ''' SenderChart_Glb class içinden değişkenlere ulaşmak için oluşturulan pointer
    ''' </summary>
    Dim objSenderChart_Glb As New SenderChart_Glb

    ''' <summary>
    ''' Takes the type index from slot 1 of SndTypIx, so slots are zero-based and sender 2 maps to
    ''' 1. That one index picks both unit captions and the conversion applied to each of the four
    ''' limit spinners.
    ''' </summary>
    Private Sub Rfrsh_Snd2_ValLbl()
        Dim Sender2TypeIx As Integer = objSenderChart_Glb.SndTypIx(1)
        Lbl_AlrmUnit1_Snd2.Text = SetUnitLblStr(Sender2TypeIx)(0)
        Lbl_AlrmUnit2_Snd2.Text = SetUnitLblStr(Sender2TypeIx)(1)

        Lbl_Val_LowAlrm_Snd2.Text = CnvrtUnitToUnitStr(NumUpDwn_LowAlrm_Snd2.Value, Sender2TypeIx)
        Lbl_Val_LowWarn_Snd2.Text = CnvrtUnitToUnitStr(NumUpDwn_LowWarn_Snd2.Value, Sender2TypeIx)
        Lbl_Val_HighWarn_Snd2.Text = CnvrtUnitToUnitStr(NumUpDwn_HighWarn_Snd2.Value, Sender2TypeIx)
        Lbl_Val_HighAlrm_Snd2.Text = CnvrtUnitToUnitStr(NumUpDwn_HighAlrm_Snd2.Value, Sender2TypeIx)
    End Sub

    ''' <summary>
    ''' Same as the sender 2 refresh, but reads slot 2 of SndTypIx and updates the sender 3
    ''' controls.
    ''' </summary>
    Private Sub Rfrsh_Snd3_ValLbl()
        Dim Sender3TypeIx As Integer = objSenderChart_Glb.SndTypIx(2)
        Lbl_AlrmUnit1_Snd3.Text = SetUnitLblStr(Sender3TypeIx)(0)
        Lbl_AlrmUnit2_Snd3.Text = SetUnitLblStr(Sender3TypeIx)(1)

        Lbl_Val_LowAlrm_Snd3.Text = CnvrtUnitToUnitStr(NumUpDwn_LowAlrm_Snd3.Value, Sender3TypeIx)
        Lbl_Val_LowWarn_Snd3.Text = CnvrtUnitToUnitStr(NumUpDwn_LowWarn_Snd3.Value, Sender3TypeIx)
        Lbl_Val_HighWarn_Snd3.Text = CnvrtUnitToUnitStr(NumUpDwn_HighWarn_Snd3.Value, Sender3TypeIx)
        Lbl_Val_HighAlrm_Snd3.Text = CnvrtUnitToUnitStr(NumUpDwn_HighAlrm_Snd3.Value, Sender3TypeIx)
    End Sub

#End Region

#Region "Event"

    ''' <summary>
    ''' Newest-event index read from the device. GetAllEvents starts its backward walk from it only
    ''' when it is between 1 and MaxEventNum.
    ''' </summary>
    Public LastEventIx As Integer
    ''' <summary>
    ''' Holds the current 32-word event record. GetAllEvents writes indexes 0 to 31 without
    ''' allocating it, so it must already have at least 32 elements.
    ''' </summary>
    Public EvntReadBuf() As UInt16
    ''' <summary>
    ''' Set to 1 at the start of each full read.
    ''' </summary>
    Public RdEvntNum As UInt16

    ''' <summary>
    ''' Number of slots in the device's event ring. It is both the upper bound for LastEventIx and
    ''' the number of grid rows a full read produces.
    ''' </summary>
    Public Const MaxEventNum As Integer = 400

    ''' <summary>
    ''' The button handlers raise this flag together with RequestType (7 for read, 8 for write) and
    ''' FastRqstRspns. They do no device I/O themselves.
    ''' </summary>
    Public RequestPending As Boolean
    Public RequestType As Integer

    ''' <summary>
    ''' Index into DeviceTypNm for the export file name and the file headers.
    ''' </summary>
    Public DeviceType As Integer

    ''' <summary>
    ''' Starting folder for the save dialog. It is updated, and copied to My.Settings.EvntRcrdPath,
    ''' after each successful export.
    ''' </summary>
    Private EvntRcrdPathStr As String

    ''' <summary>
    ''' Captured once per export so the file name and the header date and time agree.
    ''' </summary>
    Private FileSaveTime As DateTime

    Private DeviceTypNm() As String

    ''' <summary>
    ''' Queues request type 7 only while AllEvntEnb is set. A click at any other time does nothing.
    ''' </summary>
    Private Sub Btn_Scd_Evnt_Read_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Scd_Evnt_Read.Click
        If AllEvntEnb Then
            RequestType = 7
            RequestPending = True

            FastRqstRspns = True
        End If
    End Sub

    ''' <summary>
    ''' Thin wrapper that discards the status byte returned by GetAllEvents.
    ''' </summary>
    Private Sub EventRead()
        GetAllEvents()
    End Sub

    ''' <summary>
    ''' Open a save file dialog, then save all events to a csv or text file
    ''' </summary>
    Private Sub EventWriteToFile()
        Dim TestArray() As String
        Try
            Dim MyDialog As New SaveFileDialog
            Dim FileNamInfo As FileInfo

            TestArray = New String(DtGrdVw_Event.ColumnCount) {}

            With MyDialog
                .Title = languageDict("EventsSaveToFile")
                .AddExtension = True
                .Filter = "Csv File (*.csv)|*.csv|Text File (*.txt)|*.txt"
                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory = EvntRcrdPathStr

                ' Taken before the file name is built, because both exporters print this same
                ' value in their header lines.
                FileSaveTime = Now

                ' Example: device address 7 becomes "_ID007", followed by the date as ddMMyy and
                ' the time as HHmmss.
                .FileName = "EventRecord_" & DeviceTypNm(DeviceType) & "_ID" & _
                    String.Format("{0:000}", MBSlvAddrVar) & "_" & _
                    String.Format("{0:ddMMyy}_{1:HHmmss}", FileSaveTime, FileSaveTime)

                If .ShowDialog() = DialogResult.OK Then
                    ' FilterIndex 1 is the first filter entry (CSV). Any other choice falls
                    ' through to the fixed-width text export.
                    If .FilterIndex = 1 Then
                        Dim DoneFlag As Boolean

                        DoneFlag = EventListSaveToCSV(.FileName, DtGrdVw_Event)
                        If DoneFlag Then
                            MsgBox(languageDict("WriteOK"), MsgBoxStyle.Information, languageDict("EventsSaveToFile"))

                            FileNamInfo = New FileInfo(.FileName)
                            ' Only the folder is remembered, so the next dialog opens where the
                            ' last file was saved.
                            EvntRcrdPathStr = FileNamInfo.DirectoryName
                            My.Settings.EvntRcrdPath = EvntRcrdPathStr
                        End If
                    Else
                        Dim DoneFlag As Boolean

                        DoneFlag = EventListSaveToText(.FileName, DtGrdVw_Event)
                        If DoneFlag Then
                            MsgBox(languageDict("WriteOK"), MsgBoxStyle.Information, languageDict("EventsSaveToFile"))

                            FileNamInfo = New FileInfo(.FileName)
                            EvntRcrdPathStr = FileNamInfo.DirectoryName
                            My.Settings.EvntRcrdPath = EvntRcrdPathStr
                        End If
                    End If
                End If

                .Dispose()
            End With
        Catch ex As Exception
            ' DbgModFlag is always False here, so any exception, including one from the dialog, is
            ' silently dropped.
            Dim DbgModFlag As Boolean

            DbgModFlag = False

            If DbgModFlag Then
                MsgBox("EventWriteToFile() : ---> " & ex.Message, _
                       MsgBoxStyle.Information, _
                       MsgBxPrgTitleStr)
            Else
                ' Do Nothing !!!
            End If
        End Try
    End Sub

    Private Sub Btn_Scd_Evnt_Write_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Scd_Evnt_Write.Click
        If AllEvntEnb Then
            RequestType = 8
            RequestPending = True

            FastRqstRspns = True
        End If
    End Sub

    ''' <summary>
    ''' Writes a semicolon-separated file with every field in double quotes. The file starts with
    ''' four header lines and a blank line, then the column captions, then one line per grid row.
    ''' Each line ends with a trailing separator. Returns False only when the outer try fails.
    ''' </summary>
    Public Function EventListSaveToCSV(ByVal filename As String, ByVal Dgv As DataGridView) As Boolean
        Dim InputLine As String
        Dim InputSubLine As String
        Dim SubLine As String
        Dim DataLine As String
        Dim Comma As String
        Dim Loc As Integer
        Dim MyWriter As IO.StreamWriter

        Try
            ' clear data row
            InputLine = ""
            DataLine = ""
            SubLine = ""
            InputSubLine = ""
            ' The separator is a semicolon despite the variable's name.
            Comma = ";"

            ' Append is False, so choosing an existing file replaces it.
            MyWriter = New System.IO.StreamWriter(filename, False, System.Text.Encoding.UTF8)

            ' Each header line is a quoted label and a quoted value, both followed by the
            ' separator.
            InputLine = "" & Chr(34) & "Device Type : " & Chr(34) + Comma & Chr(34) + DeviceTypNm(DeviceType) + Chr(34) + Comma
            MyWriter.WriteLine(InputLine)
            InputLine = "" & Chr(34) & "Device Address : " & Chr(34) + Comma & Chr(34) + MBSlvAddrVar.ToString + Chr(34) + Comma
            MyWriter.WriteLine(InputLine)
            InputLine = "" & Chr(34) & "File Save Date : " & Chr(34) + Comma & Chr(34) + String.Format("{0:dd.MM.yy}", FileSaveTime) + Chr(34) + Comma
            MyWriter.WriteLine(InputLine)
            InputLine = "" & Chr(34) & "File Save Time : " & Chr(34) + Comma & Chr(34) + String.Format("{0:HH.mm.ss}", FileSaveTime) + Chr(34) + Comma
            MyWriter.WriteLine(InputLine)
            MyWriter.WriteLine()

            ' reset input line
            InputLine = ""

            ' SubLine keeps the caption line so it can be repeated later in the file.
            For ind = 0 To Dgv.Columns.Count - 1
                SubLine = SubLine + Chr(34) & String.Format("{0}", Dgv.Columns(ind).HeaderText) & Chr(34) & Comma
            Next

            MyWriter.WriteLine(SubLine)

            Loc = 0

            ' Stops at RowCount - 2, so the grid's last row is never written. An empty grid writes
            ' only the headers.
            For i = 0 To Dgv.RowCount - 2
                InputSubLine = ""

                For j = 0 To Dgv.Columns.Count - 1
                    Try
                        ' A cell whose Value is Nothing is written as an empty field.
                        InputLine = System.Convert.ToString(Dgv.Rows(i).Cells(j).Value)
                        DataLine = InputLine

                        ' InStr is 1-based. For "ab" & vbCrLf & "cd", Loc is 3, Substring(0, 2)
                        ' gives "ab" and Substring(4, 2) gives "cd", so the result is "ab cd" and
                        ' each field stays on one line.
                        While DataLine.Contains(vbCrLf)
                            Loc = InStr(DataLine, vbCrLf)
                            DataLine = DataLine.Substring(0, Loc - 1) + " " + DataLine.Substring(Loc + 1, DataLine.Length - Loc - 1)
                        End While

                        InputSubLine = InputSubLine + Chr(34) & String.Format("{0}", DataLine) & Chr(34) + Comma

                    Catch ex As Exception
                        ' Only the message is shown. The row continues, but it lacks the field
                        ' that failed, so its columns shift left.
                        MsgBox(ex.Message, MsgBoxStyle.Exclamation, Nothing)
                    End Try
                Next

                MyWriter.WriteLine(InputSubLine)

                ' After every 25th data row (i = 24, 49, ...), a blank line and the caption line
                ' are repeated.
                If (i + 1) Mod 25 = 0 Then
                    MyWriter.WriteLine()
                    MyWriter.WriteLine(SubLine)
                End If

            Next i

            MyWriter.Close()

        Catch exi As Exception
            ' The failure is reported here and the caller only sees False, so it shows no success
            ' message and keeps the old folder.
            MsgBox(exi.Message, MsgBoxStyle.Exclamation, languageDict("EventsSaveToFile"))
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Writes the same grid as fixed-width text. Each column's width comes from EvntWrFormatter,
    ''' keyed by the column Name rather than its caption. Values are right-aligned, and a value
    ''' longer than its width pushes later columns over, because String.Format pads but never
    ''' truncates.
    ''' </summary>
    Public Function EventListSaveToText(ByVal filename As String, ByVal Dgv As DataGridView) As Boolean
        Dim InputLine As String
        Dim InputSubLine As String
        Dim SubLine As String
        Dim RowLine As String
        Dim DataLine As String
        Dim SepLine As String
        Dim DataString As String
        Dim FormatCode As String
        Dim Loc As Integer
        Dim MyWriter As IO.StreamWriter

        Try
            InputLine = ""
            InputSubLine = ""
            SubLine = ""
            RowLine = ""
            DataLine = ""

            ' The file is overwritten, as in the CSV export.
            MyWriter = New System.IO.StreamWriter(filename, False, System.Text.Encoding.UTF8)

            ' The label is right-aligned in 20 characters and the value left-aligned in 25, so the
            ' colons line up.
            InputLine = String.Format("{0,20}{1,-25}", "Device Type : ", DeviceTypNm(DeviceType))
            MyWriter.WriteLine(InputLine)
            InputLine = String.Format("{0,20}{1,-25}", "Device Address : ", MBSlvAddrVar)
            MyWriter.WriteLine(InputLine)
            InputLine = String.Format("{0,20}{1,-25:dd.MM.yy}", "File Save Date : ", FileSaveTime)
            MyWriter.WriteLine(InputLine)
            InputLine = String.Format("{0,20}{1,-25:HH.mm.ss}", "File Save Time : ", FileSaveTime)
            MyWriter.WriteLine(InputLine)
            MyWriter.WriteLine()

            ' reset input line
            InputLine = ""
            FormatCode = ""
            SepLine = ""
            DataString = ""

            ' DataLine is built here as a rule of "=" runs, one per column at that column's width.
            ' SubLine is built as the matching caption line.
            For Ix = 0 To Dgv.Columns.Count - 1
                DataString = Dgv.Columns(Ix).Name
                EvntWrFormatter(DataString, FormatCode, SepLine)

                SubLine = SubLine + String.Format(FormatCode, Dgv.Columns(Ix).HeaderText) & " "
                DataLine = DataLine + String.Format(FormatCode, SepLine) & " "
            Next

            ' Header block: rule, captions, rule, then a blank line.
            MyWriter.WriteLine(DataLine)
            MyWriter.WriteLine(SubLine)
            MyWriter.WriteLine(DataLine)
            MyWriter.WriteLine()

            Loc = 0

            ' Same range as the CSV export: the last grid row is left out.
            For Iy = 0 To Dgv.RowCount - 2
                RowLine = ""

                For Ix = 0 To Dgv.Columns.Count - 1
                    ' There is no per-cell catch here. A cell that is Nothing is written as empty.
                    InputLine = System.Convert.ToString(Dgv.Rows(Iy).Cells(Ix).Value)
                    ' Line breaks inside a value become single spaces by the same InStr and
                    ' Substring steps as the CSV export.
                    InputSubLine = InputLine

                    DataString = Dgv.Columns(Ix).Name

                    While InputSubLine.Contains(vbCrLf)
                        Loc = InStr(InputSubLine, vbCrLf)
                        InputSubLine = InputSubLine.Substring(0, Loc - 1) + " " + InputSubLine.Substring(Loc + 1, InputSubLine.Length - Loc - 1)
                    End While

                    ' Called again for each cell so FormatCode matches this column's width.
                    EvntWrFormatter(DataString, FormatCode, SepLine)

                    RowLine = RowLine + String.Format(FormatCode, InputSubLine) & " "
                Next

                MyWriter.WriteLine(RowLine)

                ' The full header block is repeated after every 25th row.
                If (Iy + 1) Mod 25 = 0 Then
                    MyWriter.WriteLine()
                    MyWriter.WriteLine(DataLine)
                    MyWriter.WriteLine(SubLine)
                    MyWriter.WriteLine(DataLine)
                    MyWriter.WriteLine()
                End If

            Next

            MyWriter.Close()

        Catch exi As Exception
            ' Unlike the CSV export, this path closes the writer before reporting the failure.
            If MyWriter IsNot Nothing Then MyWriter.Close()
            MsgBox(exi.Message, MsgBoxStyle.Exclamation, languageDict("EventsSaveToFile"))
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Returns, through its ByRef arguments, a composite format with a fixed width and a matching
    ''' run of "=". Example: "DtGrd_Col_EventNo" gives "{0,10}" and ten "=" characters. A positive
    ''' width right-aligns the value.
    ''' </summary>
    Sub EvntWrFormatter(ByVal DtGrdName As String, ByRef StrFrmt As String, ByRef SubLine As String)
        Try
            Dim Builder As New System.Text.StringBuilder()
            Dim Charnum As Integer = 0
            Dim TxtString As String = ""

            ' Matching is on the exact column Name and is case-sensitive.
            Select Case DtGrdName
                Case "DtGrd_Col_EventNo"
                    Charnum = 10

                Case "DtGrd_Col_Event"
                    Charnum = 55

                Case "DtGrd_Col_Date"
                    Charnum = 25

                Case "DtGrd_Col_Mode"
                    Charnum = 25

                Case "DtGrd_Col_State"
                    Charnum = 30

                Case "DtGrd_Col_GVolt"
                    Charnum = 50

                Case "DtGrd_Col_GCur"
                    Charnum = 50

                Case "DtGrd_Col_GFrq"
                    Charnum = 25

                Case "DtGrd_Col_GWatt"
                    Charnum = 30

                Case "DtGrd_Col_GPf"
                    Charnum = 25

                Case "DtGrd_Col_OilPrs"
                    Charnum = 30

                Case "DtGrd_Col_EngTemp"
                    Charnum = 30

                Case "DtGrd_Col_FlLvl"
                    Charnum = 25

                Case "DtGrd_Col_OilTemp"
                    Charnum = 30

                Case "DtGrd_Col_CnpyTemp"
                    Charnum = 30

                Case "DtGrd_Col_AmbTemp"
                    Charnum = 30

                Case "DtGrd_Col_EngSpd"
                    Charnum = 25

                Case "DtGrd_Col_BatVolt"
                    Charnum = 25

                Case "DtGrd_Col_AirDifPrs"
                    Charnum = 50

                Case "DtGrd_Col_AmbAirTemp"
                    Charnum = 30

                Case "DtGrd_Col_ExGasTemp"
                    Charnum = 30

                Case "DtGrd_Col_EngRunHours"
                    Charnum = 30

                Case "DtGrd_Col_SPN"
                    Charnum = 30

                Case "DtGrd_Col_FMI"
                    Charnum = 30

                Case "DtGrd_Col_MVolt"
                    Charnum = 50

                Case "DtGrd_Col_MFrq"
                    Charnum = 25

                Case "DtGrd_Col_ChrgVlt"
                    Charnum = 25

                ' An unknown name leaves Charnum at 0, which gives "{0,0}" (no padding) and an
                ' empty rule.
                Case Else

            End Select

            StrFrmt = "{0," + Charnum.ToString + "}"
            ' Insert with a count of Charnum puts that many copies of "=" into the empty builder.
            SubLine = Builder.Insert(0, "=", Charnum).ToString

        Catch ex As Exception
            Dim DbgModFlag As Boolean

            DbgModFlag = False

            If DbgModFlag Then
                MsgBox("EvntWrFormatter() : ---> " & ex.Message, _
                       MsgBoxStyle.Information, _
                       MBVariable.MsgBxPrgTitleStr)
            Else
                ' Do Nothing !!!
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Returns 1 when all seven pages were read and the grid was filled. Otherwise it returns the
    ''' failing read's status, or 0 if an exception occurred. Both buttons are disabled for the
    ''' duration. Every failure path re-enables only the read button, so the write button stays
    ''' disabled until a full read succeeds.
    ''' </summary>
    Private Function GetAllEvents() As Byte
        Dim readSize As Integer
        Dim TryCnt2 As Integer
        Dim TryRead1 As Byte
        Dim TryIx As Integer, TryIx2 As Integer
        Dim TryRsltFlag As Byte
        Dim TmpReadBuf() As UInt16
        Dim TmpEvntAddr As Integer

        Try
            TryRsltFlag = 0
            TryRead1 = 0
            TryIx = 0
            TmpEvntAddr = 0
            readSize = 0

            ' Upper bound 14336 gives 7 × 2048 words for the pages, plus one. The 400 × 32 = 12800
            ' words of event records fit within this.
            ReDim TmpReadBuf(14336)

            Btn_Scd_Evnt_Write.Enabled = False
            Btn_Scd_Evnt_Read.Enabled = False

            'Lastevent is read
            SetMBVars(&H2BA1, 1, 1)
            ' A failure here returns before the grid is cleared, so the previous list stays on
            ' screen.
            TryRsltFlag = Glb_ReadHoldingRegister()
            If TryRsltFlag = 1 Then
                LastEventIx = MBRdRegBuf(0)
                ' A value outside 1 to 400 starts the walk at 0, which wraps at once to slot 399.
                If (LastEventIx > 0) And (LastEventIx <= MaxEventNum) Then
                    TmpEvntAddr = LastEventIx
                Else
                    TmpEvntAddr = 0
                End If
            Else
                Btn_Scd_Evnt_Read.Enabled = True
                Return TryRsltFlag
            End If

            ' Must run before any SetDataGridRow call, because that method assumes the grid
            ' already holds exactly RowIx rows.
            DtGrdVw_Event.Rows.Clear()

            RdEvntNum = 1

            SetPrgrssBrVal(True, 64, 32, 7, 0)
            TlStrp_ReadState.Text = MainControlModule.languageDict("EventReadStarted")

            'Read all alarms to buffer
            For TryRead1 = 0 To 6
                ' Each page must be selected before the fixed block is read. The delay that
                ' follows gives the page change time before the read.
                TryRsltFlag = SelectEvntPage(TryRead1)
                Delay100ms(2)
                If TryRsltFlag = 1 Then
                    SetMBVars(3072, 64, 32)
                    TryRsltFlag = Glb_ReadHoldingRegister()

                    If TryRsltFlag = 1 Then
                        ' Page n is stored at offset n × 2048. MBRdRegBufIx words are copied from
                        ' each read.
                        For TryIx = 0 To MBRdRegBufIx - 1
                            TmpReadBuf(TryRead1 * 2048 + TryIx) = MBRdRegBuf(TryIx)
                        Next TryIx
                    Else
                        Btn_Scd_Evnt_Read.Enabled = True

                        SetPrgrssBrVal(False, 64, 32, 1, 0)
                        TlStrp_ReadState.Text = MainControlModule.languageDict("EventReadFail")

                        Return TryRsltFlag
                    End If
                Else
                    Btn_Scd_Evnt_Read.Enabled = True

                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                    TlStrp_ReadState.Text = MainControlModule.languageDict("EventReadFail")

                    Return TryRsltFlag
                End If
            Next

            SetPrgrssBrVal(False, 64, 32, 1, 0)
            TlStrp_ReadState.Text = MainControlModule.languageDict("EventReadFinished")

            ' The short sleep and DoEvents let the status text and the progress bar repaint before
            ' the long fill loop.
            System.Threading.Thread.Sleep(20)
            System.Windows.Forms.Application.DoEvents()

            TryCnt2 = 0

            ' Walks the ring backwards from the slot just before LastEventIx. Example: LastEventIx
            ' = 5 visits slots 4, 3, 2, 1, 0, 399, 398, and so on. Every one of the 400 slots
            ' becomes a row, whether it holds an event or not.
            For TryIx = 0 To MaxEventNum - 1
                TmpEvntAddr = TmpEvntAddr - 1
                If TmpEvntAddr < 0 Then
                    TmpEvntAddr = MaxEventNum - 1
                End If
                ' Each record is 32 words, so slot 4 starts at word 128 of TmpReadBuf.
                readSize = TmpEvntAddr * 32
                For TryIx2 = 0 To 31
                    EvntReadBuf(TryIx2) = TmpReadBuf(readSize + TryIx2)
                Next TryIx2

                ' The row must exist, and EvntReadBuf must hold this record, before
                ' SetAllEvntDataGrid fills row TryIx.
                SetDataGridRow(1, TryIx)
                SetAllEvntDataGrid(TryIx)

                System.Windows.Forms.Application.DoEvents()

            Next TryIx

            Btn_Scd_Evnt_Read.Enabled = True
            Btn_Scd_Evnt_Write.Enabled = True

            Return 1

        Catch ex As Exception
            ' The exception text is never shown. The caller gets 0 and only the read button comes
            ' back.
            Dim DbgModFlag As Boolean

            DbgModFlag = False

            If DbgModFlag Then
                MsgBox("GetAllEvents() : ---> " & ex.Message, _
                       MsgBoxStyle.Information, _
                       MBVariable.MsgBxPrgTitleStr)
            Else
                ' Do Nothing !!!
            End If

            SetPrgrssBrVal(False, 64, 32, 1, 0)
            Btn_Scd_Evnt_Read.Enabled = True
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Appends RowNum rows and numbers them from RowIx + 1. The indexing matches the new rows only
    ''' when the grid held exactly RowIx rows before the call. Any exception is swallowed.
    ''' </summary>
    Sub SetDataGridRow(ByVal RowNum As Integer, ByVal RowIx As Integer)
        Try
            Dim RowInsCnt As Integer = 0

            For RowInsCnt = 0 To RowNum - 1
                DtGrdVw_Event.Rows.Add()

                ' Numbers are three digits with leading zeros: row index 0 gets "001" and index
                ' 399 gets "400".
                DtGrdVw_Event.Rows(RowIx + RowInsCnt).Cells("DtGrd_Col_EventNo").Value = String.Format("{0:000}", RowIx + 1 + RowInsCnt)
            Next
        Catch ex As Exception
            Const DbgModFlag As Boolean = False

            If DbgModFlag Then
                MsgBox("SetDataGridRow() : ---> " & ex.Message, _
                       MsgBoxStyle.Information, _
                       MBVariable.MsgBxPrgTitleStr)
            Else
                ' Do Nothing !!!
            End If
        End Try
    End Sub

#End Region

End Class
End Namespace
