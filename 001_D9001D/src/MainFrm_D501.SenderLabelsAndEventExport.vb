' Refreshes the alarm and warning labels for three senders, queues device read and write requests,
' loads the device's event log into DtGrdVw_Event and exports that grid to a file. GetAllEvents
' reads the last-event index first. It then selects and reads seven register pages into one buffer
' and walks 400 records of 32 registers, newest first. For each record it fills EvntReadBuf and
' adds one grid row. EventWriteToFile stamps FileSaveTime, which both export writers print in
' their headers, and then sends the chosen file to the CSV or the fixed-width text writer. The
' text writer gets each column's width from EvntWrFormatter.
Imports System.IO

Namespace D9001D
Partial Public Class MainFrm_D501
    Inherits System.Windows.Forms.Form

#Region "Senders Sub Regs"

    ''' <summary>
    ''' Looks up the first sender's type index in the sender chart and uses it to pick two unit
    ''' label strings. Each of the four threshold spinner values is then converted to a display
    ''' string in that unit.
    ''' </summary>
    Private Sub Rfrsh_Snd1_ValLbl()
        Dim Index As Integer
        Index = objSenderChart_Glb.SndTypIx(0)
        Lbl_AlrmUnit1_Snd1.Text = SetUnitLblStr(Index)(0)
        Lbl_AlrmUnit2_Snd1.Text = SetUnitLblStr(Index)(1)
        Lbl_Val_LowAlrm_Snd1.Text = CnvrtUnitToUnitStr(NumUpDwn_LowAlrm_Snd1.Value, Index)
        Lbl_Val_LowWarn_Snd1.Text = CnvrtUnitToUnitStr(NumUpDwn_LowWarn_Snd1.Value, Index)
        Lbl_Val_HighWarn_Snd1.Text = CnvrtUnitToUnitStr(NumUpDwn_HighWarn_Snd1.Value, Index)
        Lbl_Val_HighAlrm_Snd1.Text = CnvrtUnitToUnitStr(NumUpDwn_HighAlrm_Snd1.Value, Index)
    End Sub

    ''' <summary>
    ''' Same steps as the first sender, using sender type index 1 and the second sender's controls.
    ''' </summary>
    Private Sub Rfrsh_Snd2_ValLbl()
        Dim Index As Integer
        Index = objSenderChart_Glb.SndTypIx(1)
        Lbl_AlrmUnit1_Snd2.Text = SetUnitLblStr(Index)(0)
        Lbl_AlrmUnit2_Snd2.Text = SetUnitLblStr(Index)(1)
        Lbl_Val_LowAlrm_Snd2.Text = CnvrtUnitToUnitStr(NumUpDwn_LowAlrm_Snd2.Value, Index)
        Lbl_Val_LowWarn_Snd2.Text = CnvrtUnitToUnitStr(NumUpDwn_LowWarn_Snd2.Value, Index)
        Lbl_Val_HighWarn_Snd2.Text = CnvrtUnitToUnitStr(NumUpDwn_HighWarn_Snd2.Value, Index)
        Lbl_Val_HighAlrm_Snd2.Text = CnvrtUnitToUnitStr(NumUpDwn_HighAlrm_Snd2.Value, Index)
    End Sub

    ''' <summary>
    ''' Same steps as the first sender, using sender type index 2 and the third sender's controls.
    ''' </summary>
    Private Sub Rfrsh_Snd3_ValLbl()
        Dim Index As Integer
        Index = objSenderChart_Glb.SndTypIx(2)
        Lbl_AlrmUnit1_Snd3.Text = SetUnitLblStr(Index)(0)
        Lbl_AlrmUnit2_Snd3.Text = SetUnitLblStr(Index)(1)
        Lbl_Val_LowAlrm_Snd3.Text = CnvrtUnitToUnitStr(NumUpDwn_LowAlrm_Snd3.Value, Index)
        Lbl_Val_LowWarn_Snd3.Text = CnvrtUnitToUnitStr(NumUpDwn_LowWarn_Snd3.Value, Index)
        Lbl_Val_HighWarn_Snd3.Text = CnvrtUnitToUnitStr(NumUpDwn_HighWarn_Snd3.Value, Index)
        Lbl_Val_HighAlrm_Snd3.Text = CnvrtUnitToUnitStr(NumUpDwn_HighAlrm_Snd3.Value, Index)
    End Sub

#End Region

#Region "Event Read Sub Reg"

    ''' <summary>
    ''' The click does no I/O itself. When AllEvntEnb is True it records request type 7 as pending
    ''' and sets the fast request-response flag; otherwise it does nothing.
    ''' </summary>
    Private Sub Btn_Scd_Evnt_Read_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Scd_Evnt_Read.Click
        If (AllEvntEnb = True) Then
            RequestType = 7
            RequestPending = True
            MBVariable.FastRqstRspns = True
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' The status byte returned by GetAllEvents is discarded here.
    ''' </summary>
    Private Sub EventRead()
        GetAllEvents()
    End Sub

    Private Sub EventWriteToFile()

        Dim SaveCsvVariable() As String
        Dim FileOpen As Boolean
        Dim FileSaveDialog As SaveFileDialog
        Dim FileFolderInfo As FileInfo

        Try
            FileSaveDialog = New SaveFileDialog
            ReDim SaveCsvVariable(DtGrdVw_Event.ColumnCount)

            With FileSaveDialog
                .Title = languageDict("EventsSaveToFile")
                .AddExtension = True
                .Filter = "Csv File (*.csv)|*.csv|Text File (*.txt)|*.txt"
                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory = EvntRcrdPathStr

                ' FileSaveTime is stamped before the dialog opens, so the default file name and
                ' the header lines both writers print carry the same moment. Slave address 7 gives
                ' the file name part "_ID007_", followed by the six-digit date and the six-digit
                ' time.
                FileSaveTime = Now
                .FileName = "EventRecord_" & DeviceTypNm(DeviceType) & "_ID" _
                            & String.Format("{0:000}", MBVariable.MBSlvAddrVar) & "_" _
                            & String.Format("{0:ddMMyy}_{1:HHmmss}", FileSaveTime, FileSaveTime)

                If (.ShowDialog() = DialogResult.OK) Then

                    ' FilterIndex is 1-based, so 1 is the CSV entry of the filter and any other
                    ' choice goes to the text writer.
                    If .FilterIndex = 1 Then

                        FileOpen = False
                        FileOpen = EventListSaveToCSV(.FileName, DtGrdVw_Event)

                        If (FileOpen = True) Then

                            MsgBox(languageDict("WriteOK"), MsgBoxStyle.Information, languageDict("EventsSaveToFile"))

                            ' Save Path Settings
                            ' ------------------
                            FileFolderInfo = New FileInfo(.FileName)
                            ' The folder is remembered only after a successful write, and it is
                            ' copied into the user setting so the next save dialog opens there.
                            EvntRcrdPathStr = FileFolderInfo.DirectoryName
                            My.Settings.EvntRcrdPath = EvntRcrdPathStr

                        End If

                    Else

                        FileOpen = False
                        FileOpen = EventListSaveToText(.FileName, DtGrdVw_Event)

                        If (FileOpen = True) Then

                            MsgBox(languageDict("WriteOK"), MsgBoxStyle.Information, languageDict("EventsSaveToFile"))

                            ' Save Path Settings
                            ' ------------------
                            FileFolderInfo = New FileInfo(.FileName)
                            EvntRcrdPathStr = FileFolderInfo.DirectoryName
                            My.Settings.EvntRcrdPath = EvntRcrdPathStr

                        End If

                    End If

                End If
            End With
            ' Disposal is reached only when nothing above has thrown.
            FileSaveDialog.Dispose()
            FileSaveDialog = Nothing

        Catch ex As Exception

            FileOpen = False
            If (FileOpen = True) Then
                MsgBox("EventWriteToFile() : ---> " & ex.Message, vbInformation, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' When AllEvntEnb is True, marks request type 8 as pending with the fast request-response
    ''' flag; otherwise it does nothing.
    ''' </summary>
    Private Sub Btn_Scd_Evnt_Write_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Scd_Evnt_Write.Click
        If (AllEvntEnb = True) Then
            RequestType = 8
            RequestPending = True
            MBVariable.FastRqstRspns = True
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Writes semicolon-separated text in which every field is double-quoted and followed by a
    ''' semicolon. The file starts with four device and time lines and a blank line, then the header
    ''' line, then one line per grid row. Returns True on success; on any failure it shows a message
    ''' and returns False.
    ''' </summary>
    Public Function EventListSaveToCSV(ByVal filename As String, ByVal Dgv As DataGridView) As Boolean

        Dim S As String
        Dim writer As StreamWriter
        Dim S1, S2, S3, S4, S5 As String
        Dim i, j, s16 As Integer

        Try

            S2 = ""
            S3 = ""
            S1 = ""
            S4 = ""
            S5 = ""
            S = ";"

            ' The file is opened for overwriting, so choosing an existing file replaces it.
            writer = New StreamWriter(filename, False, System.Text.Encoding.UTF8)

            ' Produces a line such as "Device Type : ";"name"; with both the label and the value
            ' quoted.
            S2 = """Device Type : """ & S & """" & DeviceTypNm(DeviceType) & """" & S
            writer.WriteLine(S2)
            S2 = """Device Address : """ & S & """" & MBVariable.MBSlvAddrVar.ToString & """" & S
            writer.WriteLine(S2)
            S2 = """File Save Date : """ & S & """" & String.Format("{0:dd.MM.yy}", FileSaveTime) & """" & S
            writer.WriteLine(S2)
            S2 = """File Save Time : """ & S & """" & String.Format("{0:HH.mm.ss}", FileSaveTime) & """" & S
            writer.WriteLine(S2)
            writer.WriteLine()

            ' adding the header text of each column we have in our GridView using a For Next loop
            S2 = ""
            ' S3 collects the quoted header texts and is kept so the header can be repeated
            ' further down.
            For i = 0 To Dgv.Columns.Count - 1
                S1 = S3 & """" & String.Format("{0}", Dgv.Columns(i).HeaderText) & """" & S
                S3 = S1
            Next i
            writer.WriteLine(S3)

            s16 = 0
            ' Stops one short of RowCount, so the grid's last row is left out; this is the new-row
            ' placeholder when the grid allows user-added rows. A grid with zero or one row writes
            ' no data lines.
            For j = 0 To Dgv.RowCount - 2
                ' write every row after each other as usual by using a nested For Next Loop
                S4 = ""
                For i = 0 To Dgv.Columns.Count - 1
                    ' A cell that throws shows a message and adds no field, and the rest of the
                    ' row is still written.
                    Try

                        ' A cell whose Value is Nothing gives an empty field, so the row keeps its
                        ' columns.
                        S2 = Convert.ToString(Dgv.Rows(j).Cells(i).Value)
                        S5 = S2
                        ' Replaces each CR-LF with one space. InStr is 1-based: for "A" CR LF "B",
                        ' s16 is 2, the part before is Substring(0, 1) = "A" and the part after is
                        ' Substring(3, 1) = "B", which gives "A B".
                        While S5.Contains(vbCrLf)
                            s16 = InStr(S5, vbCrLf, CompareMethod.Binary)
                            S5 = S5.Substring(0, s16 - 1) & " " & S5.Substring(s16 + 1, S5.Length - s16 - 1)
                        End While

                        S1 = S4 & """" & String.Format("{0}", S5) & """" & S
                        S4 = S1

                    Catch ex As Exception

                        MsgBox(ex.Message, MsgBoxStyle.Exclamation)

                    End Try

                Next i

                writer.WriteLine(S4)

                ' After every 25th data row (j = 24, 49, ...) a blank line and the header line S3
                ' are written again.
                If ((j + 1) Mod 25 = 0) Then
                    writer.WriteLine()
                    writer.WriteLine(S3)
                End If

            Next
            writer.Close()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, languageDict("EventsSaveToFile"))

            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Writes the same data as fixed-width text. The header block is framed by lines of '='
    ''' characters, and each column's width comes from EvntWrFormatter. Returns True on success; on
    ''' any failure it shows a message and returns False.
    ''' </summary>
    Public Function EventListSaveToText(ByVal filename As String, ByVal Dgv As DataGridView) As Boolean

        Dim S As String
        Dim writer As StreamWriter
        Dim S1, S2, S3, S4, S5, S6, S7 As String
        Dim i, j, s16 As Integer

        Try

            S2 = ""
            S3 = ""
            S1 = ""
            S4 = ""
            S5 = ""
            S6 = ""
            S7 = ""
            S = ""

            writer = New StreamWriter(filename, False, System.Text.Encoding.UTF8)
            ' {0,20} right-aligns the label in 20 characters and {1,-25} left-aligns the value in
            ' 25.
            S1 = String.Format("{0,20}{1,-25}", "Device Type : ", DeviceTypNm(DeviceType))
            writer.WriteLine(S1)
            S1 = String.Format("{0,20}{1,-25}", "Device Address : ", MBVariable.MBSlvAddrVar)
            writer.WriteLine(S1)
            S1 = String.Format("{0,20}{1,-25:dd.MM.yy}", "File Save Date : ", FileSaveTime)
            writer.WriteLine(S1)
            S1 = String.Format("{0,20}{1,-25:HH.mm.ss}", "File Save Time : ", FileSaveTime)
            writer.WriteLine(S1)
            writer.WriteLine()

            S1 = ""
            S2 = ""
            S4 = ""
            ' adding the header text of each column we have in our GridView using a For Next loop
            S5 = ""
            For i = 0 To Dgv.Columns.Count - 1
                S5 = Dgv.Columns(i).Name
                ' Through its ByRef arguments, EvntWrFormatter sets S2 to a format string such as
                ' "{0,55}" and S4 to a rule of '=' characters of the same width.
                EvntWrFormatter(S5, S2, S4)
                ' S6 builds the header text line and S7 the matching rule line, each column
                ' followed by one space.
                S6 = S6 & String.Format(S2, Dgv.Columns(i).HeaderText) & " "
                S7 = S7 & String.Format(S2, S4) & " "
            Next i
            writer.WriteLine(S7)
            writer.WriteLine(S6)
            writer.WriteLine(S7)
            writer.WriteLine()

            s16 = 0
            For j = 0 To Dgv.RowCount - 2
                ' write every row after each other as usual by using a nested For Next Loop
                S3 = ""
                For i = 0 To Dgv.Columns.Count - 1

                    ' A cell whose Value is Nothing gives an empty field, as in the CSV export.
                    S1 = Convert.ToString(Dgv.Rows(j).Cells(i).Value)
                    S = S1
                    S5 = Dgv.Columns(i).Name
                    While S.Contains(vbCrLf)
                        s16 = InStr(S, vbCrLf, CompareMethod.Binary)
                        S = S.Substring(0, s16 - 1) & " " & S.Substring(s16 + 1, S.Length - s16 - 1)
                    End While
                    ' The width is worked out again for each cell from its column's Name, so data
                    ' lines up with the header above it.
                    EvntWrFormatter(S5, S2, S4)

                    ' Values are right-aligned to the column width. A value longer than the width
                    ' is not cut, so the columns after it move right.
                    S3 = S3 & String.Format(S2, S) & " "

                Next i

                writer.WriteLine(S3)

                ' After every 25th data row, the rule, header and rule lines are written again
                ' between blank lines.
                If ((j + 1) Mod 25 = 0) Then
                    writer.WriteLine()
                    writer.WriteLine(S7)
                    writer.WriteLine(S6)
                    writer.WriteLine(S7)
                    writer.WriteLine()
                End If

            Next
            writer.Close()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, languageDict("EventsSaveToFile"))

            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Maps a grid column's Name to a fixed width and returns, through ByRef, a right-align format
    ''' string plus a rule line of '=' characters of that width. "DtGrd_Col_Event", for example,
    ''' gives "{0,55}" and 55 '=' characters. A name not listed leaves the width at 0, which gives
    ''' "{0,0}" (no padding) and an empty rule.
    ''' </summary>
    Public Sub EvntWrFormatter(ByVal DtGrdName As String, ByRef StrFrmt As String, ByRef SubLine As String)
        Dim FrmtLen As Integer
        Dim S1 As System.Text.StringBuilder
        Dim SubStr As String
        Dim CFlag As Boolean
        Try
            S1 = New System.Text.StringBuilder
            FrmtLen = 0
            SubStr = ""

            Select Case DtGrdName

                Case "DtGrd_Col_EventNo"

                    FrmtLen = 10

                Case "DtGrd_Col_Event"

                    FrmtLen = 55

                Case "DtGrd_Col_Date"

                    FrmtLen = 25

                Case "DtGrd_Col_Mode"

                    FrmtLen = 25

                Case "DtGrd_Col_State"

                    FrmtLen = 30

                Case "DtGrd_Col_GVolt"

                    FrmtLen = 50

                Case "DtGrd_Col_GCur"

                    FrmtLen = 50

                Case "DtGrd_Col_GFrq"

                    FrmtLen = 25

                Case "DtGrd_Col_GWatt"

                    FrmtLen = 30

                Case "DtGrd_Col_GPf"

                    FrmtLen = 25

                Case "DtGrd_Col_OilPrs"

                    FrmtLen = 30

                Case "DtGrd_Col_EngTemp"

                    FrmtLen = 30

                Case "DtGrd_Col_FlLvl"

                    FrmtLen = 25

                Case "DtGrd_Col_OilTemp"

                    FrmtLen = 30

                Case "DtGrd_Col_CnpyTemp"

                    FrmtLen = 30

                Case "DtGrd_Col_AmbTemp"

                    FrmtLen = 30

                Case "DtGrd_Col_EngSpd"

                    FrmtLen = 25

                Case "DtGrd_Col_BatVolt"

                    FrmtLen = 25

                Case "DtGrd_Col_AirDifPrs"

                    FrmtLen = 50

                Case "DtGrd_Col_AmbAirTemp"

                    FrmtLen = 30

                Case "DtGrd_Col_ExGasTemp"

                    FrmtLen = 30

                Case "DtGrd_Col_EngRunHours"

                    FrmtLen = 30

                Case "DtGrd_Col_SPN"

                    FrmtLen = 30

                Case "DtGrd_Col_FMI"

                    FrmtLen = 30

                Case "DtGrd_Col_MVolt"

                    FrmtLen = 50

                Case "DtGrd_Col_MFrq"

                    FrmtLen = 25

                Case "DtGrd_Col_ChrgVlt"

                    FrmtLen = 25

            End Select

            StrFrmt = "{0," & FrmtLen.ToString & "}"
            ' StringBuilder.Insert with a count inserts "=" FrmtLen times. The builder is new on
            ' each call, so the rule holds exactly FrmtLen characters.
            SubLine = S1.Insert(0, "=", FrmtLen).ToString

        Catch ex As Exception

            CFlag = False
            If (CFlag = True) Then
                MsgBox("EvntWrFormatter() : ---> " & ex.Message, vbInformation, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Returns &amp;H1 on success, the failing status of a register read when a read fails, and 0
    ''' on an exception. Both event buttons are disabled while it runs. The read button comes back
    ''' on every exit, but the write button only after a full read.
    ''' </summary>
    Private Function GetAllEvents() As Byte

        Dim LstEvntNumRd As Integer
        Dim EvntNumRd As Integer
        ' Holds 14337 values, enough for seven pages placed at offsets that are multiples of &H800
        ' (2048): page 6 starts at 12288.
        Dim TempBuff(14336) As UInt16
        Dim RdEvntPageIx As Byte
        Dim Status As Byte
        Dim EvntStAdx As Integer
        Dim PgPntIx As Integer
        Dim PgRegPntIx As Integer
        Dim RowCntr As Integer
        Dim CFlag As Boolean

        Try
            PgPntIx = 0     ' Page Index, First Page Num = 0 (0-6)
            RowCntr = 0     ' Datagridview row counter
            Btn_Scd_Evnt_Write.Enabled = False
            Btn_Scd_Evnt_Read.Enabled = False
            LstEvntNumRd = 0
            EvntNumRd = 0   ' Number of events to read
            EvntStAdx = 0

            ' After this request, the first register in MBRdRegBuf is taken as the index of the
            ' last event written.
            SetMBVars(&H2BA1US, &H1US, &H1US)
            Status = MBVariable.Glb_ReadHoldingRegister
            If (Status = &H1US) Then

                ' indexOf Last Event
                LastEventIx = MBVariable.MBRdRegBuf(0)

                ' A zero or out-of-range index sets EvntNumRd to 0. The first decrement in the
                ' walk below then wraps it to 399, so the walk starts at record 399.
                If (LastEventIx > 0 And LastEventIx <= MaxEventNum) Then

                    EvntNumRd = LastEventIx

                Else

                    EvntNumRd = 0

                End If

            Else

                Btn_Scd_Evnt_Read.Enabled = True
                GetAllEvents = Status
                Exit Function

            End If

            ' The grid is cleared only once the index read has succeeded, so a failure there
            ' leaves the old rows in place.
            DtGrdVw_Event.Rows.Clear()
            RdEvntNum = 1

            SetPrgrssBrVal(True, 64, 32, 7, 0)
            TlStrp_ReadState.Text = languageDict("EventReadStarted")

            ' Each of the seven pages must be selected with SelectEvntPage and given a
            ' Delay100ms(2) pause before its registers are read.
            For RdEvntPageIx = 0 To 6

                Status = SelectEvntPage(RdEvntPageIx)
                Delay100ms(2)

                If (Status = &H1US) Then

                    SetMBVars(&HC00US, &H40US, &H20US)
                    Status = MBVariable.Glb_ReadHoldingRegister

                    If (Status = &H1US) Then

                        ' Copies as many registers as the read reported in MBRdRegBufIx, placing
                        ' page p at offset p * 2048 in TempBuff.
                        For PgRegPntIx = 0 To MBVariable.MBRdRegBufIx - 1

                            TempBuff((RdEvntPageIx * &H800) + PgRegPntIx) = MBVariable.MBRdRegBuf(PgRegPntIx)

                        Next

                    Else

                        ' On a failed page read the grid stays cleared, the progress bar is reset,
                        ' and the status is returned with the write button still disabled.
                        Btn_Scd_Evnt_Read.Enabled = True
                        SetPrgrssBrVal(False, 64, 32, 1, 0)
                        TlStrp_ReadState.Text = languageDict("EventReadFail")
                        GetAllEvents = Status
                        Exit Function

                    End If

                Else

                    Btn_Scd_Evnt_Read.Enabled = True
                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                    TlStrp_ReadState.Text = languageDict("EventReadFail")
                    GetAllEvents = Status
                    Exit Function

                End If


            Next RdEvntPageIx

            SetPrgrssBrVal(False, 64, 32, 1, 0)
            TlStrp_ReadState.Text = languageDict("EventReadFinished")
            Threading.Thread.Sleep(20)
            Application.DoEvents()

            EvntStAdx = 0
            RowCntr = 0

            ' Walks 400 records of 32 registers backwards from LastEventIx - 1, wrapping from 0 to
            ' 399, so the newest event comes first. With LastEventIx = 5 the order is 4, 3, 2, 1,
            ' 0, 399 … 5, and record 4 starts at offset 4 * 32 = 128.
            For PgPntIx = 0 To 399

                EvntNumRd = EvntNumRd - 1
                If (EvntNumRd < 0) Then
                    EvntNumRd = 399
                End If

                EvntStAdx = EvntNumRd * 32

                For PgRegPntIx = 0 To 31

                    EvntReadBuf(PgRegPntIx) = TempBuff(EvntStAdx + PgRegPntIx)

                Next PgRegPntIx
                ' SetDataGridRow appends one row numbered RowCntr + 1, and SetAllEvntDataGrid then
                ' fills that row from EvntReadBuf.
                SetDataGridRow(1, RowCntr)
                SetAllEvntDataGrid(RowCntr)
                ' Letting the message loop run after each of the 400 rows keeps the form
                ' repainting during the fill.
                Application.DoEvents()
                RowCntr = RowCntr + 1

            Next

            Btn_Scd_Evnt_Read.Enabled = True
            Btn_Scd_Evnt_Write.Enabled = True

            GetAllEvents = &H1US

        Catch ex As Exception
            CFlag = False
            If (CFlag = True) Then

                MsgBox("GetAllEvents() : ---> " & ex.Message, vbInformation, MsgBxPrgTitleStr)

            End If

            Btn_Scd_Evnt_Read.Enabled = True
            SetPrgrssBrVal(False, 64, 32, 1, 0)
            GetAllEvents = 0
        End Try

    End Function

    ''' <summary>
    ''' Appends RowNum rows and writes a three-digit, 1-based event number into each one. This
    ''' relies on RowIx matching the grid's current row count: when the count is 10, RowIx 10 labels
    ''' the new row "011".
    ''' </summary>
    Public Sub SetDataGridRow(ByVal RowNum As Integer, ByVal RowIx As Integer)

        Dim i As Integer

        Try

            i = 0

            For i = 0 To RowNum - 1

                DtGrdVw_Event.Rows.Add()

                DtGrdVw_Event.Rows(RowIx + i).Cells("DtGrd_Col_EventNo").Value = String.Format("{0:000}", (RowIx + 1 + i)) ' Event Number

            Next

        Catch ex As Exception

        End Try

    End Sub

#End Region

End Class
End Namespace
