' Exports the rows of the event-log or data-log grid to a CSV or fixed-width text file chosen by
' the user, and turns raw device readings into scaled number strings. Write_EventToFile and
' Write_FlashDataLogToFile both go through Write_ListToFile. It locks the read/write buttons,
' stamps FileSaveTime, shows a save dialog and passes the grid to EventListSaveToCSV or
' EventListSaveToText according to the chosen filter. Both exporters open with a four-line header
' built from DevTypInfo(0), MBSlvAddrVar and FileSaveTime, so FileSaveTime must be set before
' either runs. The text exporter asks EvntWrFormatter for each column's width and rule line.
' Convert_CalcTypeWithType picks a divisor and a decimal count from the value type and the
' transformer ratio fields.
Imports System.IO
Imports System.Text

Namespace D9001D
Partial Public Class frmGlobalMain_409Pro
    Inherits System.Windows.Forms.Form

#Region "=== EVENTS ======================================================================================="

    ''' <summary>
    ''' Exports the event grid, using EvntSvFileTitle as the dialog and message title and
    ''' "EventRecord_" as the start of the default file name.
    ''' </summary>
    Private Sub Write_EventToFile()
        Write_ListToFile(EvntSvFileTitle, "EventRecord_", Me.Dgv_Events)
    End Sub

    ''' <summary>
    ''' Exports the data-log grid the same way, with DtLgSvFileTitle and "DataLogRecord_".
    ''' </summary>
    Private Sub Write_FlashDataLogToFile()
        Write_ListToFile(DtLgSvFileTitle, "DataLogRecord_", Me.Dgv_DataLog)
    End Sub

    ' Saves the rows of Dgv (the event log or the data log) to the file the user picks.
    Private Sub Write_ListToFile(ByVal title As String, ByVal namePrefix As String, ByVal Dgv As DataGridView)
        ' Each button's enabled state is captured here so the end of the method can put it back.
        ' The Try below swallows every exception, so that restore runs after a success, a cancel
        ' or a failure alike.
        Dim tmpRdFrmFileBtnSts As Boolean = Btn_RdFrmFile.Enabled
        Dim tmpRdFrmDevBtnSts As Boolean = Btn_RdFrmDev.Enabled
        Dim tmpWrToDevBtnSts As Boolean = Btn_WrToDev.Enabled
        Dim tmpWrToFileBtnSts As Boolean = Btn_WrToFile.Enabled
        Dim tmpWrVLDBtnSts As Boolean = Btn_WriteDataLogToFile.Enabled

        ' Read/write actions stay disabled while the dialog and the export run, so no device or
        ' file operation can start in the middle of a save.
        Call Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)

        Dim tmpRdVLDBtnSts As Boolean = Btn_ReadDataLogFromDevice.Enabled
        Btn_ReadDataLogFromDevice.Enabled = False
        Btn_WriteDataLogToFile.Enabled = False

        ' BtMdTlStrpMnItmSts is a form field, not a local, so its saved value is shared with any
        ' other code on the form that uses it.
        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        Btn_ReadEventLogFromDevice.Enabled = False
        Btn_WriteEventsToFile.Enabled = False

        Try
            Dim saveFileDialog1 As New SaveFileDialog()
            Dim FiInfo As FileInfo

            With saveFileDialog1
                .Title = title
                .AddExtension = True
                .Filter = _
                    "Csv File (*.csv)|*.csv|" & _
                    "Text File (*.txt)|*.txt"
                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory = My.Settings.CnfgPrmPath
                ' FileSaveTime is stamped once, before the dialog opens. The same instant then
                ' appears in the default file name and in the date and time header lines, even if
                ' the user leaves the dialog open for a while.
                FileSaveTime = Now()
                ' Example: with DevTypInfo(0) = 255 and MBSlvAddrVar = 7, the name starts
                ' "EventRecord_00FF_ID007_", followed by the date as ddMMyy, "_", and the time as
                ' HHmmss. X4 gives four upper-case hex digits and {0:000} pads the address to
                ' three digits.
                .FileName = namePrefix & DevTypInfo(0).ToString("X4") & "_ID" & _
                    String.Format("{0:000}", MBSlvAddrVar) & _
                    "_" & _
                    String.Format("{0:ddMMyy}_{1:HHmmss}", FileSaveTime, FileSaveTime)

                ' On Cancel nothing is written and the saved directory setting is left unchanged.
                If .ShowDialog() = DialogResult.OK Then
                    ' FilterIndex is 1-based, and 1 is the CSV entry. Any other index writes the
                    ' text layout, so the format follows the selected filter, not an extension the
                    ' user types.
                    If .FilterIndex = 1 Then
                        If EventListSaveToCSV(.FileName, Dgv) Then
                            MsgBox("Write OK!", MsgBoxStyle.Information, title)
                            FiInfo = New FileInfo(.FileName)
                            ' The directory is remembered only after a successful write, and the
                            ' next dialog opens there through InitialDirectory.
                            My.Settings.CnfgPrmPath = FiInfo.DirectoryName
                        End If
                    Else
                        If EventListSaveToText(.FileName, Dgv) Then
                            MsgBox("Write OK!", MsgBoxStyle.Information, title)
                            FiInfo = New FileInfo(.FileName)
                            My.Settings.CnfgPrmPath = FiInfo.DirectoryName
                        End If
                    End If
                End If
                .Dispose()
            End With
        Catch ex As Exception
        End Try

        ' These two buttons are set to enabled on every exit; unlike the others, their earlier
        ' states are not captured.
        Btn_ReadEventLogFromDevice.Enabled = True
        Btn_WriteEventsToFile.Enabled = True

        ' Puts back the states captured at the top, undoing the disabling done for the dialog.
        Btn_RdFrmFile.Enabled = tmpRdFrmFileBtnSts
        Btn_RdFrmDev.Enabled = tmpRdFrmDevBtnSts
        Btn_WrToDev.Enabled = tmpWrToDevBtnSts
        Btn_WrToFile.Enabled = tmpWrToFileBtnSts

        Btn_ReadDataLogFromDevice.Enabled = tmpRdVLDBtnSts
        Btn_WriteDataLogToFile.Enabled = tmpWrVLDBtnSts
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
    End Sub '''/*Write_ListToFile*/

    ''' <summary>
    ''' Datagridview -> CSV file
    ''' </summary>
    ''' <param name="filename"></param>
    ''' <param name="Dgv"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function EventListSaveToCSV(ByVal filename As String, ByVal Dgv As DataGridView) As Boolean
        ' Writes a semicolon-separated file with every field in double quotes, and returns True
        ' only if every step up to closing the writer succeeds.
        Dim NLstr As String
        Dim sw As StreamWriter = Nothing
        Dim TmpHdrLine_01, TmpHdrLine_02 As String
        Dim SubLine, TmpLine, TmpVal As String
        Dim RowCount, ColCount As Integer

        Try
            TmpHdrLine_01 = "" : TmpHdrLine_02 = "" : SubLine = "" : TmpLine = "" : TmpVal = ""
            ' NLstr is the field separator. Every field, including the last on a line, is followed
            ' by it, so each line ends in ";".
            NLstr = ";"
            ' The second argument False opens the file for overwriting. If the chosen file already
            ' exists, the new records replace its old contents.
            sw = New StreamWriter(filename, False, System.Text.Encoding.UTF8)

            ' Each header line has the form "Device Type : ";"00FF"; (quoted label, separator,
            ' quoted value, separator).
            TmpHdrLine_01 = """Device Type : """ & NLstr & """" & DevTypInfo(0).ToString("X4") & """" & NLstr
            sw.WriteLine(TmpHdrLine_01)
            TmpHdrLine_01 = """Device Address : """ & NLstr & """" & MBSlvAddrVar.ToString() & """" & NLstr
            sw.WriteLine(TmpHdrLine_01)
            ' The date is written as dd.MM.yy and the time as HH.mm.ss, both taken from the
            ' FileSaveTime set by Write_ListToFile.
            TmpHdrLine_01 = """File Save Date : """ & NLstr & """" & String.Format("{0:dd.MM.yy}", FileSaveTime) & """" & NLstr
            sw.WriteLine(TmpHdrLine_01)
            TmpHdrLine_01 = """File Save Time : """ & NLstr & """" & String.Format("{0:HH.mm.ss}", FileSaveTime) & """" & NLstr
            sw.WriteLine(TmpHdrLine_01) : sw.WriteLine()

            '=== Write Datagridview column Header ========================================================
            TmpHdrLine_01 = ""
            ' The loop variable RowCount walks the columns here. SubLine collects the quoted
            ' header texts once and is written again every 25 data rows.
            For RowCount = 0 To Dgv.Columns.Count - 1
                SubLine = SubLine & _
                    """" & String.Format("{0}", Dgv.Columns(RowCount).HeaderText) & """" & NLstr
            Next RowCount
            sw.WriteLine(SubLine)

            '--- Datagridview Row Occurance --------------------------------------------------------------
            Dim nip As Integer = 0
            '--- Rows Loop -------------------------------------------------------------------------------
            For RowCount = 0 To Dgv.RowCount - 2 '-2 : cause of Last add new row (RowCount = 0 )
                ' The row loop covers rows 0 to Dgv.RowCount - 2, so the grid's last row is never
                ' exported. With a grid of 0 or 1 rows the loop does not run, and only the header
                ' lines are written.
                TmpLine = ""
                '--- Columns Loop ------------------------------------------------------------------------
                For ColCount = 0 To Dgv.Columns.Count - 1
                    Try
                        ' A cell whose value is Nothing is written as an empty field. A cell that
                        ' fails shows a message and is left out of this row, and the export goes on.
                        TmpHdrLine_01 = Convert.ToString(Dgv.Rows(RowCount).Cells(ColCount).Value)
                        TmpHdrLine_02 = TmpHdrLine_01
                        ' Each CR LF pair in a cell becomes one space, so a multi-line cell stays
                        ' on one CSV line. A lone CR or LF is not changed.
                        While TmpHdrLine_02.Contains(vbCrLf)
                            nip = InStr(TmpHdrLine_02, vbCrLf)
                            ' InStr is 1-based, so nip is the 1-based position of the CR.
                            ' Substring(0, nip - 1) keeps the text before it, and Substring(nip +
                            ' 1, ...) starts after the LF. Example "ab" CR LF "cd": nip = 3,
                            ' giving "ab" & " " & "cd" = "ab cd".
                            TmpHdrLine_02 = TmpHdrLine_02.Substring(0, nip - 1) & " " & TmpHdrLine_02.Substring(nip + 1, TmpHdrLine_02.Length - nip - 1)
                        End While

                        TmpLine = TmpLine & _
                            """" & String.Format("{0}", TmpHdrLine_02) & """" & NLstr
                    Catch tmpex As Exception
                        MsgBox(tmpex.Message, MsgBoxStyle.Exclamation)
                    End Try
                Next ColCount

                sw.WriteLine(TmpLine)
                ' After every 25th data row (indexes 24, 49, 74 …) a blank line and the column
                ' header line are repeated.
                If (RowCount + 1) Mod 25 = 0 Then ''Gridview(25 row) ayracı
                    sw.WriteLine() '''One Empty line 
                    sw.WriteLine(SubLine)
                End If
            Next RowCount

            ' Closing flushes the buffered text to disk. Before this call, the file may hold only
            ' part of the data.
            sw.Close()
        Catch ex As Exception
            ' Close has its own Try so that a failure while closing cannot hide the original error
            ' message. The caption is EvntSvFileTitle even for a data-log export.
            If sw IsNot Nothing Then
                Try
                    sw.Close()
                Catch
                End Try
            End If
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, EvntSvFileTitle)
            ' False makes Write_ListToFile skip the "Write OK!" message and keep the previous
            ' directory setting.
            Return False
        End Try
        Return True
    End Function '''/*EventListSaveToCSV*/

    ''' <summary>
    ''' Datagridview -> Text file
    ''' </summary>
    ''' <param name="filename"></param>
    ''' <param name="Dgv"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function EventListSaveToText(ByVal filename As String, ByVal Dgv As DataGridView) As Boolean
        ' Writes a fixed-width text layout whose column widths come from EvntWrFormatter, keyed by
        ' each column's Name. Returns True only if the whole file is written and closed.
        Dim sw As StreamWriter = Nothing
        Dim TmpHdrLine_01, TmpHdrLine_02, TmpHdrLine_03, TmpSepStr As String
        Dim SubLine, TmpLine, TmpVal, ColName As String
        Dim RowCount, ColCount As Integer

        Try
            TmpHdrLine_01 = "" : TmpHdrLine_02 = "" : SubLine = "" : TmpLine = "" : TmpVal = ""
            ' Opened for overwriting, as in the CSV export. An existing file's old contents are
            ' replaced by these records.
            sw = New StreamWriter(filename, False, System.Text.Encoding.UTF8)

            ' {0,20} right-aligns the label in 20 characters, and {1,-25} left-aligns the value in
            ' 25 with trailing spaces. "Device Type : " is 14 characters, so it gets 6 leading
            ' spaces.
            TmpHdrLine_01 = String.Format("{0,20}{1,-25}", "Device Type : ", DevTypInfo(0).ToString("X4"))
            sw.WriteLine(TmpHdrLine_01)
            ' The address uses its default ToString here, with no zero padding, unlike the default
            ' file name.
            TmpHdrLine_01 = String.Format("{0,20}{1,-25}", "Device Address : ", MBSlvAddrVar)
            sw.WriteLine(TmpHdrLine_01)
            TmpHdrLine_01 = String.Format("{0,20}{1,-25:dd.MM.yy}", "File Save Date : ", FileSaveTime)
            sw.WriteLine(TmpHdrLine_01)
            TmpHdrLine_01 = String.Format("{0,20}{1,-25:HH.mm.ss}", "File Save Time : ", FileSaveTime)
            sw.WriteLine(TmpHdrLine_01) : sw.WriteLine()

            '--- Datagridview Row Occurance --------------------------------------------------------------
            '--- Column Title Formatter ------------------------------------------------------------------
            '--- Header Strings --------------------------------------------------------------------------
            TmpHdrLine_01 = "" : TmpHdrLine_03 = "" : TmpSepStr = "" : ColName = ""
            ' The roles differ from the CSV export: SubLine collects the right-aligned column
            ' titles and TmpVal the "=" rule under each one. For DtGrd_Col_EventNo (width 10)
            ' these are "  Event No" and "==========", each followed by a space.
            For ColCount = 0 To Dgv.Columns.Count - 1
                ColName = Dgv.Columns(ColCount).Name
                ' TmpHdrLine_03 and TmpSepStr are ByRef outputs: the format "{0,width}" and a rule
                ' of that many "=" characters.
                EvntWrFormatter(ColName, TmpHdrLine_03, TmpSepStr)
                SubLine = SubLine & _
                    String.Format(TmpHdrLine_03, Dgv.Columns(ColCount).HeaderText) & " "
                TmpVal = TmpVal & String.Format(TmpHdrLine_03, TmpSepStr) & " "
            Next ColCount
            ' The column block is rule, titles, rule, then a blank line. The same block is
            ' repeated every 25 rows below.
            sw.WriteLine(TmpVal) : sw.WriteLine(SubLine) : sw.WriteLine(TmpVal) : sw.WriteLine()

            '--- Datagridview Row Occurance --------------------------------------------------------------
            Dim nip As Integer = 0
            '--- Rows Loop -------------------------------------------------------------------------------
            For RowCount = 0 To Dgv.RowCount - 2 '-2 : cause of Last add new row (RowCount = 0 )
                ' The row range and the last-row skip are the same as in the CSV export.
                TmpLine = ""
                '--- Columns Loop ------------------------------------------------------------------------
                For ColCount = 0 To Dgv.Columns.Count - 1
                    ' A cell whose value is Nothing is written as an empty field. There is no
                    ' per-cell Try here. One failing cell ends the whole text export through the
                    ' outer Catch, which closes the file and returns False.
                    TmpHdrLine_01 = Convert.ToString(Dgv.Rows(RowCount).Cells(ColCount).Value)
                    TmpHdrLine_02 = TmpHdrLine_01
                    ColName = Dgv.Columns(ColCount).Name

                    While TmpHdrLine_02.Contains(vbCrLf)
                        nip = InStr(TmpHdrLine_02, vbCrLf)
                        ' Same CR LF to space replacement as in the CSV export, so every record
                        ' stays on one text line.
                        TmpHdrLine_02 = TmpHdrLine_02.Substring(0, nip - 1) & " " & TmpHdrLine_02.Substring(nip + 1, TmpHdrLine_02.Length - nip - 1)
                    End While

                    ' The width is looked up again for each cell. String.Format alignment only
                    ' pads, so a value longer than its width is not cut and pushes the later
                    ' columns on that line to the right.
                    EvntWrFormatter(ColName, TmpHdrLine_03, TmpSepStr)
                    TmpLine = TmpLine & _
                        String.Format(TmpHdrLine_03, TmpHdrLine_02) & " "
                Next ColCount
                sw.WriteLine(TmpLine)

                ' After every 25th data row a blank line, rule, titles, rule and another blank
                ' line are inserted, so each page of 25 records carries its own header.
                If (RowCount + 1) Mod 25 = 0 Then ''Gridview(25 row) ayracı
                    sw.WriteLine() '''One Empty line
                    sw.WriteLine(TmpVal)
                    sw.WriteLine(SubLine)
                    sw.WriteLine(TmpVal)
                    sw.WriteLine() '''One Empty line
                End If
            Next RowCount

            sw.Close()
        Catch ex As Exception
            ' The writer is closed so the file handle is released before the error is reported and
            ' False is returned.
            If sw IsNot Nothing Then sw.Close()
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, EvntSvFileTitle)
            Return False
        End Try
        Return True
    End Function '''/*EventListSaveToText*/

    ''' <summary>
    ''' Datagridview Columns data formatter
    ''' </summary>
    ''' <param name="DtGrdName">Coulmn Name</param>
    ''' <param name="StrFrmt">Str.Formatter text or digit control</param>
    ''' <param name="SubLine">Text Line</param>
    ''' <remarks></remarks>
    Public Sub EvntWrFormatter(ByVal DtGrdName As String, ByRef StrFrmt As String, ByRef SubLine As String)
        ' cLen stays 0 for any column name not listed below. That gives the format "{0,0}", which
        ' adds no padding, and an empty rule string.
        Dim cLen As Integer = 0
        Dim NlnStr As String = ""
        Dim TmpNmStr As String = ""
        '--- Name Formatter --------------------------
        Try
            ' The match is on the column's Name, not its HeaderText, so renaming a column in the
            ' designer drops it to width 0 in the text export.
            TmpNmStr = DtGrdName
            Dim tmpStrBldr As New StringBuilder
            Select Case TmpNmStr
                Case "DtGrd_Col_EventNo"
                    ' Len("Event No") is 8, so the width is 10.
                    cLen = Len("Event No") + 2
                Case "DtGrd_Col_Event"
                    cLen = 55
                Case "DtGrd_Col_Date"
                    cLen = 25
                Case "DtGrd_Col_Mode"
                    cLen = 25
                Case "DtGrd_Col_State"
                    cLen = 30
                Case "DtGrd_Col_GVolt"
                    cLen = 50
                Case "DtGrd_Col_GCur"
                    cLen = 50
                Case "DtGrd_Col_GFrq"
                    ' "Generator Frequency[Hz]" has 23 characters, so the width is 25.
                    cLen = Len("Generator Frequency[Hz]") + 2
                Case "DtGrd_Col_GWatt"
                    cLen = 30
                Case "DtGrd_Col_GPf"
                    cLen = 25
                Case "DtGrd_Col_OilPrs"
                    cLen = 30
                Case "DtGrd_Col_EngTemp"
                    cLen = 30
                Case "DtGrd_Col_FlLvl"
                    cLen = 25
                Case "DtGrd_Col_OilTemp"
                    cLen = 30
                Case "DtGrd_Col_CnpyTemp"
                    cLen = 30
                Case "DtGrd_Col_AmbTemp"
                    cLen = 30
                Case "DtGrd_Col_EngSpd"
                    cLen = 25
                Case "DtGrd_Col_BatVolt"
                    cLen = 25
                Case "DtGrd_Col_AirDifPrs"
                    cLen = 50
                Case "DtGrd_Col_AmbAirTemp"
                    cLen = 30
                Case "DtGrd_Col_ExGasTemp"
                    cLen = 30
                Case "DtGrd_Col_EngRunHours"
                    cLen = 30
                Case "DtGrd_Col_SPN"
                    cLen = 30
                Case "DtGrd_Col_FMI"
                    cLen = 30
                Case "DtGrd_Col_MVolt"
                    cLen = 50
                Case "DtGrd_Col_MFrq"
                    cLen = 25
                Case "DtGrd_Col_ChrgVlt"
                    cLen = 25
            End Select

            ' A positive width right-aligns the value. With cLen = 30, "{0,30}" pads "12.5" with
            ' 26 leading spaces.
            StrFrmt = "{0," & cLen.ToString & "}"
            ' Insert(0, "=", cLen) on an empty builder produces cLen "=" characters; with a count
            ' of 0 it yields "".
            SubLine = tmpStrBldr.Insert(0, "=", cLen).ToString
        Catch ex As Exception
        End Try
    End Sub '''/*EvntWrFormatter*/

#End Region '''/*EVENTS*/


#Region "=== WORK MODE CONTROL ========================================================================"
    ''' <summary>
    ''' Convert Voltage, Current, Power Value
    ''' </summary>
    ''' <param name="Value">
    ''' signed 64 bit integer
    ''' </param>
    ''' <param name="tmpType"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Convert_CalcTypeWithType(ByVal Value As Long, ByVal tmpType As MB411_CalcTypes) As String
        ' Three Select blocks run in turn. The first sets iUnitType (the power of ten to divide
        ' by) and iRounded (the decimal count passed to funcDontWrite) from the type and the ratio
        ' fields. The second divides and formats. The third chooses what is returned.
        Dim iRounded, iUnitType As Integer
        Dim tmpVal As Double
        Dim tmpRounded As String = ""
        Dim tmpReturn As Double
        Dim unitstr As String = ""
        Dim rtntValue As String
        Select Case tmpType
            Case MB411_CalcTypes.VOLTt
                '''scale Value with PT ratio
                unitstr = "V"
                ' VoltTrfRatio bands: up to 100 divides by 10 with no rounding call; 101 to 1000
                ' keeps the raw value and rounds to 1; 1001 to 10000 divides by 10000 and rounds
                ' to 2; anything larger rounds to 3. Example: ratio 50 and Value 2305 give 230.5,
                ' returned as "230.5".
                If VoltTrfRatio < 101 Then
                    iUnitType = 1 : iRounded = 0
                ElseIf VoltTrfRatio < 1001 Then
                    iUnitType = 0 : iRounded = 1
                Else
                    unitstr = "kV"
                    If VoltTrfRatio < 10001 Then
                        iUnitType = 4 : iRounded = 2
                    Else
                        iUnitType = 4 : iRounded = 3
                    End If
                End If

            Case MB411_CalcTypes.CURRNTt
                '''scale Value with CT ratio
                unitstr = "A"
                ' CurrTrfRatio uses the same first two bands as voltage. Anything above 1000
                ' divides by 10000 with 2 places.
                If CurrTrfRatio < 101 Then
                    iUnitType = 1 : iRounded = 0
                ElseIf CurrTrfRatio < 1001 Then
                    iUnitType = 0 : iRounded = 1
                Else
                    unitstr = "kA"
                    iUnitType = 4 : iRounded = 2
                End If

            Case MB411_CalcTypes.kWt
                ' Inside this Case tmpType is always kWt, so only the first branch of each If
                ' chain here can run. The kVArt and kVAt cases below repeat the same ActRatio
                ' bands for their own types.
                If tmpType = MB411_CalcTypes.kWt Then
                    unitstr = "kW"
                ElseIf tmpType = MB411_CalcTypes.kVArt Then
                    unitstr = "kVAr"
                ElseIf tmpType = MB411_CalcTypes.kVAt Then
                    unitstr = "kVA"
                End If
                '''scale Value with PT and CT ratio
                If ActRatio < 101 Then
                    ' ActRatio bands: up to 100 divides by 100 with 1 place; 101 to 1000 is
                    ' unscaled with 2; 1001 to 10000 divides by 100000 with 3; 10001 to 100000
                    ' divides by 100000 with 4; anything larger is unscaled with 5.
                    iUnitType = 2 : iRounded = 1
                ElseIf ActRatio < 1001 Then
                    iUnitType = 0 : iRounded = 2
                ElseIf ActRatio < 10001 Then
                    If tmpType = MB411_CalcTypes.kWt Then
                        unitstr = "MW"
                    ElseIf tmpType = MB411_CalcTypes.kVArt Then
                        unitstr = "MVAr"
                    ElseIf tmpType = MB411_CalcTypes.kVAt Then
                        unitstr = "MVA"
                    End If
                    iUnitType = 5 : iRounded = 3
                ElseIf ActRatio < 100001 Then
                    If tmpType = MB411_CalcTypes.kWt Then
                        unitstr = "MW"
                    ElseIf tmpType = MB411_CalcTypes.kVArt Then
                        unitstr = "MVAr"
                    ElseIf tmpType = MB411_CalcTypes.kVAt Then
                        unitstr = "MVA"
                    End If
                    iUnitType = 5 : iRounded = 4
                Else
                    If tmpType = MB411_CalcTypes.kWt Then
                        unitstr = "MW"
                    ElseIf tmpType = MB411_CalcTypes.kVArt Then
                        unitstr = "MVAr"
                    ElseIf tmpType = MB411_CalcTypes.kVAt Then
                        unitstr = "MVA"
                    End If
                    iUnitType = 0 : iRounded = 5
                End If

            Case MB411_CalcTypes.kVArt
                If tmpType = MB411_CalcTypes.kWt Then
                    unitstr = "kW"
                ElseIf tmpType = MB411_CalcTypes.kVArt Then
                    unitstr = "kVAr"
                ElseIf tmpType = MB411_CalcTypes.kVAt Then
                    unitstr = "kVA"
                End If
                '''scale Value with PT and CT ratio
                If ActRatio < 101 Then
                    iUnitType = 2 : iRounded = 1
                ElseIf ActRatio < 1001 Then
                    iUnitType = 0 : iRounded = 2
                ElseIf ActRatio < 10001 Then
                    If tmpType = MB411_CalcTypes.kWt Then
                        unitstr = "MW"
                    ElseIf tmpType = MB411_CalcTypes.kVArt Then
                        unitstr = "MVAr"
                    ElseIf tmpType = MB411_CalcTypes.kVAt Then
                        unitstr = "MVA"
                    End If
                    iUnitType = 5 : iRounded = 3
                ElseIf ActRatio < 100001 Then
                    If tmpType = MB411_CalcTypes.kWt Then
                        unitstr = "MW"
                    ElseIf tmpType = MB411_CalcTypes.kVArt Then
                        unitstr = "MVAr"
                    ElseIf tmpType = MB411_CalcTypes.kVAt Then
                        unitstr = "MVA"
                    End If
                    iUnitType = 5 : iRounded = 4
                Else
                    If tmpType = MB411_CalcTypes.kWt Then
                        unitstr = "MW"
                    ElseIf tmpType = MB411_CalcTypes.kVArt Then
                        unitstr = "MVAr"
                    ElseIf tmpType = MB411_CalcTypes.kVAt Then
                        unitstr = "MVA"
                    End If
                    iUnitType = 0 : iRounded = 5
                End If

            Case MB411_CalcTypes.kVAt
                If tmpType = MB411_CalcTypes.kWt Then
                    unitstr = "kW"
                ElseIf tmpType = MB411_CalcTypes.kVArt Then
                    unitstr = "kVAr"
                ElseIf tmpType = MB411_CalcTypes.kVAt Then
                    unitstr = "kVA"
                End If
                '''scale Value with PT and CT ratio
                If ActRatio < 101 Then
                    iUnitType = 2 : iRounded = 1
                ElseIf ActRatio < 1001 Then
                    iUnitType = 0 : iRounded = 2
                ElseIf ActRatio < 10001 Then
                    If tmpType = MB411_CalcTypes.kWt Then
                        unitstr = "MW"
                    ElseIf tmpType = MB411_CalcTypes.kVArt Then
                        unitstr = "MVAr"
                    ElseIf tmpType = MB411_CalcTypes.kVAt Then
                        unitstr = "MVA"
                    End If
                    iUnitType = 5 : iRounded = 3
                ElseIf ActRatio < 100001 Then
                    If tmpType = MB411_CalcTypes.kWt Then
                        unitstr = "MW"
                    ElseIf tmpType = MB411_CalcTypes.kVArt Then
                        unitstr = "MVAr"
                    ElseIf tmpType = MB411_CalcTypes.kVAt Then
                        unitstr = "MVA"
                    End If
                    iUnitType = 5 : iRounded = 4
                Else
                    If tmpType = MB411_CalcTypes.kWt Then
                        unitstr = "MW"
                    ElseIf tmpType = MB411_CalcTypes.kVArt Then
                        unitstr = "MVAr"
                    ElseIf tmpType = MB411_CalcTypes.kVAt Then
                        unitstr = "MVA"
                    End If
                    iUnitType = 0 : iRounded = 5
                End If

            Case MB411_CalcTypes.COSt
                ' Divides by 1000 with no rounding call, so Value 985 returns "0.985".
                unitstr = " " : iUnitType = 3 : iRounded = 0

            Case MB411_CalcTypes.FREQt
                ' Divides by 100, so Value 5000 gives 50 and returns "50".
                unitstr = "Hz" : iUnitType = 2 : iRounded = 0

            Case MB411_CalcTypes.HOURt
                unitstr = "Hr" : iUnitType = 1 : iRounded = 0

            Case MB411_CalcTypes.TEMPt
                unitstr = "°C" '''Grad C
                ' UseFahrenheit only changes unitstr. The number is still Value / 10, with no
                ' conversion in this method.
                If UseFahrenheit Then '''Else Use Default Grad C
                    unitstr = "°F" '''Grad F
                End If : iUnitType = 1 : iRounded = 0

            Case MB411_CalcTypes.ONEDOTt
                unitstr = " " : iUnitType = 1 : iRounded = 0

            Case MB411_CalcTypes.ONEDWt
                unitstr = " " : iUnitType = 0 : iRounded = 1

            Case MB411_CalcTypes.kWht
                unitstr = "kWh" : iUnitType = 1 : iRounded = 0

            Case MB411_CalcTypes.kVArht
                unitstr = "kVArh" : iUnitType = 1 : iRounded = 0

            Case MB411_CalcTypes.RATEt
                unitstr = "%" : iUnitType = 1 : iRounded = 0

            Case Else
                unitstr = " " : iUnitType = 0 : iRounded = 0
        End Select

        ' Value is a Long, and dividing by a Double literal gives a Double. For example, Value
        ' -123 with iUnitType 1 gives -12.3.
        Select Case iUnitType
            Case 0 '''no scale
                tmpVal = Value : tmpRounded = tmpVal.ToString()
            Case 1 '''1/10 scale
                ' The "#.0"-style strings matter only when iRounded is not 0, because only then
                ' are they passed to funcDontWrite. "#" drops a leading zero, so 0.5 formats as
                ' ".5".
                tmpVal = Value / 10.0 : tmpRounded = tmpVal.ToString("#.0")
            Case 2 '''1/100 scale
                tmpVal = Value / 100.0 : tmpRounded = tmpVal.ToString("#.00")
            Case 3 '''1/1000 scale
                tmpVal = Value / 1000.0 : tmpRounded = tmpVal.ToString("#.000")
            Case 4 '''1/10000 scale
                tmpVal = Value / 10000.0 : tmpRounded = tmpVal.ToString("#.0000")
            Case 5 '''1/100000 scale
                tmpVal = Value / 100000.0 : tmpRounded = tmpVal.ToString("#.00000")
        End Select
        Select Case iRounded
            Case 1
                tmpReturn = funcDontWrite(tmpRounded, 1)
            Case 2
                tmpReturn = funcDontWrite(tmpRounded, 2)
            Case 3
                tmpReturn = funcDontWrite(tmpRounded, 3)
            Case 4
                tmpReturn = funcDontWrite(tmpRounded, 4)
            Case 5
                tmpReturn = funcDontWrite(tmpRounded, 5)
            Case Else
                ' When iRounded is 0 the scaled Double itself is returned, not tmpRounded, so the
                ' fixed decimals are lost. TEMPt with Value 250 gives "25", and with 253 gives
                ' "25.3".
                tmpReturn = tmpVal
        End Select
        ' Double.ToString follows the current culture, so the decimal separator in the result can
        ' be "." or ",".
        rtntValue = tmpReturn.ToString()
        Return rtntValue
    End Function '''/*Convert_CalcTypeWithType*/

#End Region '''/*WORK MODE CONTROL*/


End Class '''/*frmGlobalMain_409Pro*/
End Namespace '''/*D9001D*/
