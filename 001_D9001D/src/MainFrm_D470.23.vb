' Reads the device's stored event log, decodes each record into a row of the event grid, and
' exports that grid as a semicolon-separated file or a fixed-width text file. GetAllEvents reads
' the last-event index, then seven register pages into one buffer. For each of 400 record slots,
' newest first, it copies one record into EvntReadBuf and calls SetDataGridRow, then
' SetAllEvntDataGrid. Both exports walk the finished grid and write a header built from
' DeviceTypNm(DeviceType), MBSlvAddrVar and FileSaveTime. The text export asks EvntWrFormatter for
' each column's width and rule line.
Imports System.IO
Imports System.IO.Ports
Imports System.Text
Imports System.Threading.Thread
Imports System.Xml
Imports Dt_Logo.Dt_Logo_Cls

Imports DK_MultiControls.AdvUsrCntrls

Namespace D9001D
Partial Public Class MainFrm_D470
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Grid columns whose names SetAllEvntDataGrid uses as string keys when filling cells, so a
    ''' renamed column makes those cell lookups fail.
    ''' </summary>
    Friend WithEvents DtGrd_Col_EventNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_Event As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_Date As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_SenTemp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_OutVolt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_OutCurrent As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_Freq As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_OutTotAcPow As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_OutTotPF As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_InVolatage As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_RegMode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_WorkHour As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' Last-event index reported by the device. Only a value from 1 to MaxEventNum sets where
    ''' GetAllEvents starts its newest-first display; any other value starts it at slot 399.
    ''' </summary>
    Public LastEventIx As Integer

    ''' <summary>
    ''' Words of the record being decoded. GetAllEvents fills elements 0 to 31 before each
    ''' SetAllEvntDataGrid call, which reads offsets 0 to 28 of each record, so it must hold at
    ''' least 32 elements.
    ''' </summary>
    Public EvntReadBuf() As UShort
    ''' <summary>
    ''' Number of consecutive records SetAllEvntDataGrid decodes from EvntReadBuf per call.
    ''' GetAllEvents sets it to 1, so each call decodes the record at offset 0.
    ''' </summary>
    Public RdEvntNum As UShort

    ''' <summary>
    ''' Timestamp written as the save date and time in the header of both exports.
    ''' </summary>
    Private FileSaveTime As DateTime

    ''' <summary>
    ''' Device type names, indexed by DeviceType for the first header line of both exports.
    ''' </summary>
    Private DeviceTypNm() As String

#Region "                Event Save To CSV"
    '/////////////////////////////////////////////////////////////////////////////////////
    Public Function EventListSaveToCSV(ByVal filename As String, ByVal Dgv As DataGridView) As Boolean
        ' Writes four quoted label/value header pairs, a blank line, the quoted column headers,
        ' then one line per grid row. Every field is wrapped in double quotes and followed by ";",
        ' including the last one. Returns True when done and False after showing the error.
        Try
            Dim strSubLine As String = ""
            Dim strLine As String = ""
            Dim strSprtLine As String = ""
            Dim strData As String = ""
            Dim buffer As String = ""
            Dim DelimeterSign As String = ";"
            Dim intStrInd As Integer

            ' The False argument overwrites, so saving to an existing file replaces its content.
            Dim RTF_File As New StreamWriter(filename, False, System.Text.Encoding.UTF8)

            ' Produces a line like "Device Type : ";"name"; so a spreadsheet puts the label and
            ' value in adjacent cells.
            strLine = """Device Type : """ + DelimeterSign + """" + DeviceTypNm(DeviceType) + """" + DelimeterSign
            RTF_File.WriteLine(strLine)

            strLine = """Device Address : """ + DelimeterSign + """" + MBSlvAddrVar.ToString() + """" + DelimeterSign
            RTF_File.WriteLine(strLine)

            ' Date is day.month.two-digit year, e.g. 07.03.24. The next header uses
            ' hours.minutes.seconds in 24-hour form.
            strLine = """File Save Date : """ + DelimeterSign + """" + String.Format("{0:dd.MM.yy}", FileSaveTime) + """" + DelimeterSign
            RTF_File.WriteLine(strLine)

            strLine = """File Save Time : """ + DelimeterSign + """" + String.Format("{0:HH.mm.ss}", FileSaveTime) + """" + DelimeterSign
            RTF_File.WriteLine(strLine)

            RTF_File.WriteLine()

            strLine = ""

            For I As Integer = 0 To Dgv.Columns.Count - 1
                strSubLine = strSubLine + """" + String.Format("{0}", Dgv.Columns(I).HeaderText) + """" + DelimeterSign
            Next
            RTF_File.WriteLine(strSubLine)

            intStrInd = 0

            ' The loop stops at RowCount - 2, so the grid's last row is never written.
            For i As Integer = 0 To Dgv.RowCount - 2
                strLine = ""
                For J As Integer = 0 To Dgv.Columns.Count - 1
                    ' A cell whose value is Nothing is written as an empty field. A cell that
                    ' fails shows a message and the line goes on without that field.
                    Try
                        strData = Convert.ToString(Dgv.Rows(i).Cells(J).Value)
                        buffer = strData
                        ' Multi-line cells become one line. For "A" CR LF "B", InStr gives 2
                        ' (1-based position of CR), Substring(0, 1) keeps "A", and Substring(3, 1)
                        ' keeps "B" past the LF, giving "A B".
                        While buffer.Contains(vbCrLf)
                            intStrInd = InStr(buffer, vbCrLf)
                            buffer = buffer.Substring(0, intStrInd - 1) + " " + buffer.Substring(intStrInd + 1, buffer.Length - intStrInd - 1)
                        End While

                        strLine = strLine + """" + String.Format("{0}", buffer) + """" + DelimeterSign

                    Catch ex As Exception
                        MsgBox(ex.Message, MsgBoxStyle.Exclamation)
                    End Try
                Next
                RTF_File.WriteLine(strLine)
                ' After every 25th data row (i = 24, 49, ...), a blank line and the header line
                ' are repeated so long files stay readable.
                If (i + 1) Mod 25 = 0 Then
                    RTF_File.WriteLine()
                    RTF_File.WriteLine(strSubLine)
                End If
            Next
            RTF_File.Close()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, languageDict("EventsSaveToFile"))
            Return False
        End Try

        Return True

    End Function

    '//////////////////////////////////////////////////////////////////////////////////////////////////////
#End Region

#Region "       Daily Event Save To Text File String Input"

    '****************************************************************************************************
    Public Function EventListSaveToText(ByVal filename As String, ByVal Dgv As DataGridView) As Boolean
        ' Declared outside the Try so the handler can close a file that was opened before the
        ' failure.
        Dim RTF_File As StreamWriter = Nothing
        Try
            Dim strHdrLine As String = ""
            Dim strDatLine As String = ""
            Dim strSprtLine As String = ""
            Dim strCellDatLine As String = ""
            Dim strData As String = ""
            Dim StrFormat As String
            Dim DtGrdName As String

            Dim intStrInd As Integer

            RTF_File = New StreamWriter(filename, False, System.Text.Encoding.UTF8)

            ' The label is right-aligned in 20 characters and the value left-aligned in 25, so all
            ' four header values start in the same column.
            strHdrLine = String.Format("{0,20}{1,-25}", "Device Type : ", DeviceTypNm(DeviceType))
            RTF_File.WriteLine(strHdrLine)

            strHdrLine = String.Format("{0,20}{1,-25}", "Device Address : ", MBSlvAddrVar)
            RTF_File.WriteLine(strHdrLine)

            strHdrLine = String.Format("{0,20}{1,-25:dd.MM.yy}", "File Save Date : ", FileSaveTime)
            RTF_File.WriteLine(strHdrLine)

            strHdrLine = String.Format("{0,20}{1,-25:HH.mm.ss}", "File Save Time : ", FileSaveTime)
            RTF_File.WriteLine(strHdrLine)

            RTF_File.WriteLine()

            strHdrLine = "" : StrFormat = "" : strData = "" : DtGrdName = ""

            ' For each column, EvntWrFormatter returns a width format and a row of "=" of that
            ' width through its ByRef arguments. This builds the header line and a matching rule
            ' line.
            For I As Integer = 0 To Dgv.Columns.Count - 1
                DtGrdName = Dgv.Columns(I).Name
                EvntWrFormatter(DtGrdName, StrFormat, strData)
                strSprtLine = strSprtLine + String.Format(StrFormat, Dgv.Columns.Item(I).HeaderText) + " "
                strCellDatLine = strCellDatLine + String.Format(StrFormat, strData) + " "
            Next

            ' Each header block is a rule line, the header line, and another rule line.
            RTF_File.WriteLine(strCellDatLine)
            RTF_File.WriteLine(strSprtLine)
            RTF_File.WriteLine(strCellDatLine)
            RTF_File.WriteLine()

            intStrInd = 0

            For i As Integer = 0 To Dgv.RowCount - 2
                strDatLine = ""
                For J As Integer = 0 To Dgv.Columns.Count - 1
                    ' A cell whose value is Nothing is written as an empty field. There is no
                    ' per-cell handler here: any failing cell ends the whole export through the
                    ' outer handler, which closes the file and returns False.
                    strData = Convert.ToString(Dgv.Rows(i).Cells(J).Value)
                    ' The cell text is copied here because the later EvntWrFormatter call
                    ' overwrites strData through its ByRef argument.
                    strHdrLine = strData
                    DtGrdName = Dgv.Columns(J).Name

                    While strHdrLine.Contains(vbCrLf)
                        intStrInd = InStr(strHdrLine, vbCrLf)
                        strHdrLine = strHdrLine.Substring(0, intStrInd - 1) + " " + strHdrLine.Substring(intStrInd + 1, strHdrLine.Length - intStrInd - 1)
                    End While


                    ' Re-fetches the column's width for this cell. Text longer than the width is
                    ' not cut, so that row's later columns shift right.
                    EvntWrFormatter(DtGrdName, StrFormat, strData)
                    strDatLine = strDatLine + String.Format(StrFormat, strHdrLine) + " "
                Next
                RTF_File.WriteLine(strDatLine)
                ' Repeats the full header block after every 25th data row, as the CSV export does.
                If (i + 1) Mod 25 = 0 Then
                    RTF_File.WriteLine()
                    RTF_File.WriteLine(strCellDatLine)
                    RTF_File.WriteLine(strSprtLine)
                    RTF_File.WriteLine(strCellDatLine)
                    RTF_File.WriteLine()
                End If
            Next

            RTF_File.Close()

        Catch ex As Exception
            ' On failure the partly written file is closed and left as is.
            If RTF_File IsNot Nothing Then RTF_File.Close()
            MsgBox(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, languageDict("EventsSaveToFile"))
            Return False
        End Try

        Return True
    End Function

    '//////////////////////////////////////////////////////////////////////////////////////////////////////
#End Region

#Region "           Daily Event Save To Text File String Formatter"

    '******************************************************************************************************
    Public Sub EvntWrFormatter(ByVal DtGrdName As String, ByRef StrFrmt As String, ByRef SubLine As String)
        ' Maps a grid column name to a fixed field width. It returns the composite format in
        ' StrFrmt and a run of "=" of the same width in SubLine, both by reference. Any name not
        ' listed in the Select Case keeps width 0, which gives "{0,0}" (no padding) and an empty
        ' rule.
        Try
            Const MaxEvntLinLngth As Integer = 120

            Dim EvntSrtLine As New StringBuilder

            Dim Slct_Col_Lngth As Integer = 0
            Dim Utp_Line As String = ""


            Select Case DtGrdName

                Case "DtGrd_Col_EventNo"
                    Slct_Col_Lngth = 10

                Case "DtGrd_Col_Event"
                    Slct_Col_Lngth = 55

                Case "DtGrd_Col_Date"
                    Slct_Col_Lngth = 25

                Case "DtGrd_Col_Mode"
                    Slct_Col_Lngth = 25

                Case "DtGrd_Col_State"
                    Slct_Col_Lngth = 30

                Case "DtGrd_Col_GVolt"
                    Slct_Col_Lngth = 50

                Case "DtGrd_Col_GCur"
                    Slct_Col_Lngth = 50

                Case "DtGrd_Col_GFrq"
                    Slct_Col_Lngth = 25

                Case "DtGrd_Col_GWatt"
                    Slct_Col_Lngth = 30

                Case "DtGrd_Col_GPf"
                    Slct_Col_Lngth = 25

                Case "DtGrd_Col_OilPrs"
                    Slct_Col_Lngth = 30

                Case "DtGrd_Col_EngTemp"
                    Slct_Col_Lngth = 30

                Case "DtGrd_Col_FlLvl"
                    Slct_Col_Lngth = 25

                Case "DtGrd_Col_OilTemp"
                    Slct_Col_Lngth = 30

                Case "DtGrd_Col_CnpyTemp"
                    Slct_Col_Lngth = 30

                Case "DtGrd_Col_AmbTemp"
                    Slct_Col_Lngth = 30

                Case "DtGrd_Col_EngSpd"
                    Slct_Col_Lngth = 25

                Case "DtGrd_Col_BatVolt"
                    Slct_Col_Lngth = 25

                Case "DtGrd_Col_AirDifPrs"
                    Slct_Col_Lngth = 50

                Case "DtGrd_Col_AmbAirTemp"
                    Slct_Col_Lngth = 30

                Case "DtGrd_Col_ExGasTemp"
                    Slct_Col_Lngth = 30

                Case "DtGrd_Col_EngRunHours"
                    Slct_Col_Lngth = 30

                Case "DtGrd_Col_SPN"
                    Slct_Col_Lngth = 30

                Case "DtGrd_Col_FMI"
                    Slct_Col_Lngth = 30

                Case "DtGrd_Col_MVolt"
                    Slct_Col_Lngth = 50

                Case "DtGrd_Col_MFrq"
                    Slct_Col_Lngth = 25

                Case "DtGrd_Col_ChrgVlt"
                    Slct_Col_Lngth = 25

            End Select

            ' For DtGrd_Col_EventNo this gives "{0,10}". A positive width right-aligns the text,
            ' e.g. "001" becomes seven spaces followed by 001.
            StrFrmt = "{0," + Slct_Col_Lngth.ToString + "}"

            ' Inserting into the empty builder with a count of 10 repeats "=" ten times, giving
            ' "==========".
            SubLine = EvntSrtLine.Insert(0, "=", Slct_Col_Lngth).ToString


        Catch ex As Exception
            ' The flag is fixed at False, so errors are swallowed and the ByRef outputs keep
            ' whatever they held before.
            Dim ShowErrMsg As Boolean = False
            If ShowErrMsg Then
                MsgBox("EvntWrFormatter() : ---> " + ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    '########################################################################################################
#End Region

#Region "            Get All Events in Device"

    '/////////////////////////////////////////////////////////////////////
    Private Function GetAllEvents() As Byte
        ' Returns 1 when all pages are read and displayed. On a failed register read it returns
        ' that read's status, and on any exception it returns 0. Both read and write buttons stay
        ' disabled for the whole read. Only the read button is re-enabled on failure paths.
        Try
            Dim ReadState As Byte = 0
            Dim EvntPgIx As Byte = 0

            Dim EvntIx As Integer = 0
            Dim EvntNumCntr As Integer = 0
            Dim EvntPtr As Integer = 0

            ' 14337 elements cover seven pages of 2048 words, placed at page index times 2048.
            Dim EvntTmpBuf(14336) As UShort

            Btn_Scd_Evnt_Write.Enabled = False
            Btn_Scd_Evnt_Read.Enabled = False

            'reading all events parameters
            SetMBVars(10487, 1, 1)
            ' A status of 1 means the read succeeded and MBRdRegBuf holds the value. Any other
            ' status is passed back to the caller unchanged.
            ReadState = Glb_ReadHoldingRegister()

            If ReadState = 1 Then
                LastEventIx = CInt(MBRdRegBuf(0))
                ' A value out of range resets the start counter to 0. The first decrement in the
                ' display loop then wraps it to slot 399.
                If (LastEventIx > 0) And (LastEventIx <= MaxEventNum) Then
                    EvntNumCntr = LastEventIx
                Else
                    EvntNumCntr = 0
                End If
            Else
                Btn_Scd_Evnt_Read.Enabled = True
                Return ReadState
            End If

            'reading all events records
            DtGrdVw_Event.Rows.Clear()

            RdEvntNum = 1
            SetPrgrssBrVal(True, 64, GnrlSer2TimeCntrRst, 7, 0)

            TlStrp_ReadState.Text = languageDict("EventReadStarted")

            ' Each page is selected first, and its words are read only if the selection succeeded.
            ' Any failure stops the read with the grid left empty.
            For EvntPgIx = 0 To 6
                ReadState = SelectEvntPage(EvntPgIx)
                ' Pauses for the time given by Delay100ms(2) between selecting a page and reading
                ' it.
                Delay100ms(2)

                If ReadState = 1 Then
                    SetMBVars(3072, 64, GnrlSer2TimeCntrRst)
                    ReadState = Glb_ReadHoldingRegister()
                    If ReadState = 1 Then
                        ' Copies as many words as the read reported into this page's slice. For
                        ' example, page 3 starts at index 6144.
                        For i As Integer = 0 To MBRdRegBufIx - 1
                            EvntTmpBuf(EvntPgIx * 2048 + i) = MBRdRegBuf(i)
                        Next
                    Else
                        Btn_Scd_Evnt_Read.Enabled = True
                        SetPrgrssBrVal(False, 64, GnrlSer2TimeCntrRst, 1, 0)
                        TlStrp_ReadState.Text = languageDict("EventReadFail")
                        Return ReadState
                    End If
                Else
                    Btn_Scd_Evnt_Read.Enabled = True
                    SetPrgrssBrVal(False, 64, GnrlSer2TimeCntrRst, 1, 0)
                    TlStrp_ReadState.Text = languageDict("EventReadFail")
                    Return ReadState
                End If
            Next

            SetPrgrssBrVal(False, 64, GnrlSer2TimeCntrRst, 1, 0)
            TlStrp_ReadState.Text = languageDict("EventReadFinished")

            ' The short sleep and DoEvents let the finished status text repaint before the long
            ' display loop.
            Sleep(20) : Application.DoEvents()

            'displaying recorded events
            For EvntIx = 0 To 399
                ' Decrementing before use shows records newest first. With LastEventIx = 5, slots
                ' 4, 3, 2, 1, 0 come first, then the counter wraps to 399 and counts down to slot
                ' 5.
                EvntNumCntr = EvntNumCntr - 1
                If EvntNumCntr < 0 Then EvntNumCntr = 399
                ' Records are GnrlSer2TimeCntrRst words apart in the buffer, and only the first 32
                ' words of each are copied for decoding.
                EvntPtr = EvntNumCntr * GnrlSer2TimeCntrRst
                For r As Integer = 0 To 31
                    EvntReadBuf(r) = EvntTmpBuf(EvntPtr + r)
                Next

                ' Adds row EvntIx, numbered EvntIx + 1, then fills it from EvntReadBuf. The order
                ' matters, because the fill writes to an existing row index.
                SetDataGridRow(1, EvntIx)
                SetAllEvntDataGrid(EvntIx)
                Application.DoEvents()
            Next

            ' The write button is re-enabled only on this success path.
            Btn_Scd_Evnt_Read.Enabled = True
            Btn_Scd_Evnt_Write.Enabled = True

            Return 1
        Catch ex As Exception
            ' The flag is always False, so no message is shown. The read button and progress bar
            ' are still reset.
            Dim ShowErrMsg As Boolean = False
            If ShowErrMsg Then
                MsgBox("GetAllEvents() : ---> " + ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Btn_Scd_Evnt_Read.Enabled = True
            SetPrgrssBrVal(False, 64, GnrlSer2TimeCntrRst, 1, 0)
            Return 0
        End Try
    End Function

    '///////////////////////////////////////////////////////////////////////
#End Region

#Region "      Setting DataGridRow for Rows howmuch including One Rows"
    '***********************************************************************
    '*       Setting DataGridRow for Rows howmuch including One Rows       *
    '***********************************************************************

    Public Sub SetDataGridRow(ByVal RowNum As Integer, ByVal RowIx As Integer)
        ' Appends RowNum rows starting at index RowIx and writes a 1-based, zero-padded number
        ' into each row's event-number cell. The indices only match when the grid holds exactly
        ' RowIx rows beforehand.
        Try
            Dim indx As Integer = 0

            For indx = 0 To RowNum - 1
                DtGrdVw_Event.Rows.Add()
                ' "{0:000}" pads to three digits, so RowIx 0 shows "001" and RowIx 41 shows "042".
                DtGrdVw_Event.Rows(RowIx + indx).Cells("DtGrd_Col_EventNo").Value = String.Format("{0:000}", RowIx + 1 + indx)
            Next

        Catch ex As Exception
            Const ShowErrMsg As Boolean = False

            If ShowErrMsg Then
                MsgBox("SetDataGridRow() : ---> " + ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
#End Region

#Region "         Setting Date and Values of Data in Event in DataGrid "

    '**************************************************************************
    '*  Setting Date and Values of Data in Event in DataGrid                  *
    '**************************************************************************

    Public Sub SetAllEvntDataGrid(ByVal EvntNumOffs As Integer)
        ' Decodes RdEvntNum records from EvntReadBuf into consecutive grid rows starting at
        ' EvntNumOffs. Each record is GnrlSer2TimeCntrRst words long. Word 0 holds the time, word
        ' 1 the date, word 2 the event code, and later words hold the measurements.
        Try
            Dim EvntDtgrdInide As Integer
            Dim par As String = ""
            Dim EvntCode As Integer = 0
            Dim EvntTime As String
            Dim EvntPblkLvl As Integer = 0
            Dim k As Integer = 0
            Dim DgColIx As Integer = 0
            Dim EvntInside As Integer
            Dim SetDataSign As SByte = 0
            Dim EndlineInx As Integer
            Dim WrkHrHiWrd As Integer
            Dim PrmsEvntPblkLvl As Integer


            For k = 0 To RdEvntNum - 1
                EvntInside = k * GnrlSer2TimeCntrRst
                par = ""

                ' A record counts as empty when its date word or its code word is 65535. Only
                ' records with both words set are decoded.
                If (Not EvntReadBuf(EvntInside + 1) = 65535 And Not EvntReadBuf(EvntInside + 2) = 65535) Then

                    EvntCode = EvntReadBuf(EvntInside + 2)

                    ' Codes up to 63 index the alarm table directly. Codes 65 to 71 and 129 to 135
                    ' map to user input entries 1 to 7, labelled alarm or warning. Any code not
                    ' matched leaves par empty.
                    If (EvntCode <= 63) Then
                        par = AlarmDefStrDKM470(EvntCode)
                    ElseIf (EvntCode > 64 And EvntCode < 72) Then
                        par = "Alarm : " + vbCrLf + UserINStrDKM470(EvntCode - 64)
                    ElseIf (EvntCode > 127 And EvntCode < 136) Then
                        par = "Warning : " + vbCrLf + UserINStrDKM470(EvntCode - 128)
                    ElseIf (EvntCode = 2048) Then
                        par = EvntCodeDkm470(0)
                    ElseIf (EvntCode >= 4097 And EvntCode <= 4112) Then
                        ' Codes 4097 to 4112 give levels 0 to 15. For example, code 4100 selects
                        ' EvntPGmPswLvlCode(3), shown under EvntCodeDkm470(2).
                        PrmsEvntPblkLvl = EvntCode - 4097
                        If ((PrmsEvntPblkLvl < 0) Or (PrmsEvntPblkLvl > 15)) Then
                            PrmsEvntPblkLvl = 15
                        End If
                        par = EvntCodeDkm470(2) + vbCrLf
                        par = par + EvntPGmPswLvlCode(PrmsEvntPblkLvl)
                    ElseIf (EvntCode = 8198) Then
                        par = EvntCodeDkm470(9)
                    End If

                    ' The trailing line break is added even for unmatched codes, so their event
                    ' cell holds only a line break.
                    par = par + vbCrLf

                    ' If the table lookup text cannot be stored, the cell shows the localized
                    ' error text instead and decoding goes on.
                    Try
                        DtGrdVw_Event.Rows(EvntNumOffs + k).Cells("DtGrd_Col_Event").Value = par
                    Catch ex As Exception
                        DtGrdVw_Event.Rows(EvntNumOffs + k).Cells("DtGrd_Col_Event").Value = languageDict("Error")
                    End Try

                    ' Time word bits are hours 15-11, minutes 10-5, and seconds/2 in 4-0. For
                    ' example, 35439 = (17<<11) + (19<<5) + 15 decodes to 17.19.30.
                    EvntCode = EvntReadBuf(EvntInside + 0)
                    EvntPblkLvl = ((EvntCode >> 11) And 31)              'hours
                    par = String.Format("{0:00}.", EvntPblkLvl)
                    EvntPblkLvl = ((EvntCode >> 5) And 63)                  'minutes
                    par = par + String.Format("{0:00}.", EvntPblkLvl)
                    EvntPblkLvl = (EvntCode And 31) << 1                   'seconds
                    EvntTime = par + String.Format("{0:00}", EvntPblkLvl)
                    ' Date word bits are year-2000 in 15-9, month 8-5, and day 4-0. For example,
                    ' 12391 = (24<<9) + (3<<5) + 7 decodes to 07.03.2024. The cell shows the date
                    ' above the time.
                    EvntCode = EvntReadBuf(EvntInside + 1)
                    EvntPblkLvl = (EvntCode) And 31                 'day
                    par = String.Format("{0:00}.", EvntPblkLvl)
                    EvntPblkLvl = ((EvntCode >> 5) And 15)                  'month
                    par = par + String.Format("{0:00}.", EvntPblkLvl)
                    EvntPblkLvl = ((EvntCode >> 9) And 127) + 2000          'year
                    par = par + String.Format("{0:00}", EvntPblkLvl)
                    par = par + vbCrLf + EvntTime
                    DtGrdVw_Event.Rows(EvntNumOffs + k).Cells("DtGrd_Col_Date").Value = par

                    '///////////////////////////////////////////
                    'sensor Temperature
                    EvntCode = EvntReadBuf(EvntInside + 10)
                    ' Temperature words above 65000 are treated as negative, e.g. 65531 becomes -5
                    ' °C. Values from 32768 to 65000 stay positive.
                    If (EvntCode > 65000) Then
                        EvntCode -= 65536
                    End If
                    par = String.Format("Sns-1 Temp: {0}°C", EvntCode) + vbCrLf
                    EvntCode = EvntReadBuf(EvntInside + 11)
                    If (EvntCode > 65000) Then
                        EvntCode -= 65536
                    End If
                    par = par + String.Format("Sns-2 Temp: {0}°C", EvntCode) + vbCrLf
                    EvntCode = EvntReadBuf(EvntInside + 12)
                    If (EvntCode > 65000) Then
                        EvntCode -= 65536
                    End If
                    par = par + String.Format("Sns-3 Temp: {0}°C", EvntCode)
                    DtGrdVw_Event.Rows(EvntNumOffs + k).Cells("DtGrd_Col_SenTemp").Value = par
                    '/////////////////////////////////////////////////
                    'Monitoring Output Voltage L1-L2-L3
                    EvntCode = EvntReadBuf(EvntInside + 15)
                    par = String.Format("L1 : {0:000} V", CDbl(EvntCode)) + vbCrLf
                    EvntCode = EvntReadBuf(EvntInside + 16)
                    par = par + String.Format("L2 : {0:000} V", CDbl(EvntCode)) + vbCrLf
                    EvntCode = EvntReadBuf(EvntInside + 17)
                    par = par + String.Format("L3 : {0:000} V", CDbl(EvntCode))
                    DtGrdVw_Event.Rows(EvntNumOffs + k).Cells("DtGrd_Col_OutVolt").Value = par
                    'Monitoring Output Current L1-L2-L3
                    EvntCode = EvntReadBuf(EvntInside + 18)
                    par = String.Format("L1 : {0:0000} A", CDbl(EvntCode)) + vbCrLf
                    EvntCode = EvntReadBuf(EvntInside + 19)
                    par = par + String.Format("L2 : {0:0000} A", CDbl(EvntCode)) + vbCrLf
                    EvntCode = EvntReadBuf(EvntInside + 20)
                    par = par + String.Format("L3 : {0:0000} A", CDbl(EvntCode))
                    DtGrdVw_Event.Rows(EvntNumOffs + k).Cells("DtGrd_Col_OutCurrent").Value = par
                    'Monitoring Frequency
                    EvntCode = EvntReadBuf(EvntInside + 21)
                    ' The frequency word is in hundredths. For example, 5012 gives 50.12, shown as
                    ' "50.1 Hz".
                    par = String.Format("{0:00.0} Hz", CDbl(EvntCode / 100))
                    DtGrdVw_Event.Rows(EvntNumOffs + k).Cells("DtGrd_Col_Freq").Value = par
                    'Monitoring Total Power L1-L2-L3
                    EvntCode = EvntReadBuf(EvntInside + 24)
                    ' The power word is read as a signed 16-bit value. For example, 65436 has the
                    ' top bit set, becomes -100, and shows as "-0100 kW".
                    If ((EvntCode And &H8000) <> 0) Then
                        EvntCode -= 65536
                    End If
                    par = String.Format("{0:0000} kW", EvntCode)
                    DtGrdVw_Event.Rows(EvntNumOffs + k).Cells("DtGrd_Col_OutTotAcPow").Value = par
                    'Monitoring Total PF L1-L2-L3
                    EvntCode = EvntReadBuf(EvntInside + 28)
                    ' Word 28 is shared: its low byte is the power factor in hundredths (0x62 = 98
                    ' gives "0.98") and its high byte is the regulator mode.
                    EvntCode = EvntCode And &HFF
                    par = String.Format("{0:0.00}", CDbl(EvntCode / 100))
                    DtGrdVw_Event.Rows(EvntNumOffs + k).Cells("DtGrd_Col_OutTotPF").Value = par
                    'Monitoring Input Voltage L1-L2-L3
                    EvntCode = EvntReadBuf(EvntInside + 25)
                    par = String.Format("L1 : {0:000} V", CDbl(EvntCode)) + vbCrLf
                    EvntCode = EvntReadBuf(EvntInside + 26)
                    par = par + String.Format("L2 : {0:000} V", CDbl(EvntCode)) + vbCrLf
                    EvntCode = EvntReadBuf(EvntInside + 27)
                    par = par + String.Format("L3 : {0:000} V", CDbl(EvntCode))
                    DtGrdVw_Event.Rows(EvntNumOffs + k).Cells("DtGrd_Col_InVolatage").Value = par
                    'Monitoring of RegulatorMode
                    EvntCode = EvntReadBuf(EvntInside + 28)
                    ' The regulator shows ON only when the high byte of word 28 equals 1. Any
                    ' other value shows OFF.
                    EvntCode >>= 8
                    If EvntCode = 1 Then
                        par = String.Format(" ON ") + vbCrLf
                    Else
                        par = String.Format(" OFF ") + vbCrLf
                    End If
                    DtGrdVw_Event.Rows(EvntNumOffs + k).Cells("DtGrd_Col_RegMode").Value = par
                    'Monitoring of Work Hours
                    EndlineInx = EvntReadBuf(EvntInside + 13)
                    WrkHrHiWrd = EvntReadBuf(EvntInside + 14)
                    WrkHrHiWrd <<= 16
                    EvntCode = WrkHrHiWrd Or EndlineInx

                    par = String.Format(" {0:0.0} ", CDbl(EvntCode / 10)) + vbCrLf
                    DtGrdVw_Event.Rows(EvntNumOffs + k).Cells("DtGrd_Col_WorkHour").Value = par
                Else
                    ' An empty record keeps its number and shows the empty-record text. Every cell
                    ' from the third column on is set to "....".
                    par = languageDict("EventRecordEmpty")
                    DtGrdVw_Event.Rows(EvntNumOffs + k).Cells("DtGrd_Col_Event").Value = par

                    For DgColIx = 2 To DtGrdVw_Event.ColumnCount - 1
                        DtGrdVw_Event.Rows(EvntNumOffs + k).Cells(DgColIx).Value = "...."
                    Next

                    If k = 2 Then
                        EvntDtgrdInide = 3
                    End If
                End If

            Next

        Catch ex As Exception
            ' The flag is False and the branch is empty, so any failure silently stops decoding
            ' the remaining records.
            Dim ShowErrMsg As Boolean = False

            If ShowErrMsg Then
            End If
        End Try
    End Sub


#End Region

End Class
End Namespace
