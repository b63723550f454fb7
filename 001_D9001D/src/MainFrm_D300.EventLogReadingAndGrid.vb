' Reads the device's event log over Modbus and shows it in the event grid, and saves that grid to
' a fixed-width text file. GetAllEvents first reads the last-event index register. It then selects
' each of seven pages, reads each one into a local word buffer, and walks 400 records backwards
' from that index. For each record it copies the words into the shared EvntReadBuf, adds a
' numbered row with SetDataGridRow, and fills the row with SetAllEvntDataGrid. EventListSaveToText
' later reads the grid back, using EvntWrFormatter to get a fixed width for each column.
Imports DK_MultiControls
Imports System.IO
Imports System.Text
Imports System.Threading.Thread

Namespace D9001D

    Partial Public Class MainFrm_D300
        Inherits System.Windows.Forms.Form


        ''' <summary>
        ''' Writes the grid as plain text and returns True on success, or False after a message box
        ''' if writing throws. The output has four device and save-time lines, then a column heading
        ''' block, then one line per row. The heading block is the header text framed by two rows of
        ''' '=' runs. Each field is right-aligned to the width EvntWrFormatter gives for that
        ''' column's Name and is followed by one space. A value longer than its width is not cut, so
        ''' it pushes later fields to the right.
        ''' </summary>
        Public Function EventListSaveToText(ByVal filename As String, ByVal Dgv As DataGridView) As Boolean
            Dim SW As System.IO.StreamWriter = Nothing
            Try
                Dim Linestring As String = ""
                Dim Sub_Line As String = ""
                Dim Header_Line As String = ""
                Dim Footer_Line As String = ""
                Dim Row_Line As String = ""

                Dim Curr_String As String = ""
                Dim Cell_String As String = ""

                Dim StrFrmt As String = ""

                ' The file is not opened in append mode, so saving to an existing file replaces it.
                SW = New System.IO.StreamWriter(filename, False, System.Text.Encoding.UTF8)

                ' Header
                Linestring = String.Format("{0,20}{1,-25}", "Device Type : ", DeviceTypNm(DeviceType))
                SW.WriteLine(Linestring)

                Linestring = String.Format("{0,20}{1,-25}", "Device Address : ", MBVariable.MBSlvAddrVar)
                SW.WriteLine(Linestring)

                ' FileSaveTime is written twice, once with a day.month.two-digit-year format and
                ' once with an hour.minute.second format. Each label is right-aligned in 20
                ' characters and each value is left-aligned in 25.
                Linestring = String.Format("{0,20}{1,-25:dd.MM.yy}", "File Save Date : ", FileSaveTime)
                SW.WriteLine(Linestring)

                Linestring = String.Format("{0,20}{1,-25:HH.mm.ss}", "File Save Time : ", FileSaveTime)
                SW.WriteLine(Linestring)

                SW.WriteLine()

                '--------------------------------------
                ' Column Header

                Linestring = ""
                StrFrmt = ""
                Footer_Line = ""
                Curr_String = ""
                ' EvntWrFormatter sets both StrFrmt and Footer_Line for the current column.
                ' Header_Line gets the header text at that width, and Sub_Line gets an '=' run of
                ' the same width, so the rule lines up with the headings.
                For ColIx As Integer = 0 To Dgv.Columns.Count - 1
                    Curr_String = Dgv.Columns(ColIx).Name
                    Call EvntWrFormatter(Curr_String, StrFrmt, Footer_Line)
                    Header_Line = Header_Line + String.Format(StrFrmt, Dgv.Columns(ColIx).HeaderText) + " "
                    Sub_Line = Sub_Line + String.Format(StrFrmt, Footer_Line) + " "
                Next
                ' The rule, heading, rule block is written once here. The row loop writes it again
                ' after every 25 data rows.
                SW.WriteLine(Sub_Line)
                SW.WriteLine(Header_Line)
                SW.WriteLine(Sub_Line)
                SW.WriteLine()

                Dim StrPntr As Integer = 0
                Const SpaceMax As Integer = 25
                ' The loop stops at RowCount - 2, so the grid's final row is never written.
                For RowIx As Integer = 0 To Dgv.RowCount - 2
                    Row_Line = ""
                    For ColIx As Integer = 0 To Dgv.Columns.Count - 1
                        ' A cell whose Value is Nothing is written as an empty field.
                        Linestring = Convert.ToString(Dgv.Rows(RowIx).Cells(ColIx).Value)
                        Cell_String = Linestring
                        Curr_String = Dgv.Columns(ColIx).Name
                        'Remove CR LF
                        While Cell_String.Contains(vbCrLf)
                            ' InStr is 1-based, so StrPntr is one past the CR's 0-based index.
                            ' Each CR LF pair becomes a single space. For example, "ab" + CrLf +
                            ' "cd" gives StrPntr 3, then "ab" + " " + Substring(4, 2), which is
                            ' "ab cd". This keeps each grid row on one text line even though many
                            ' cells hold several lines.
                            StrPntr = InStr(Cell_String, vbCrLf)
                            Cell_String = Cell_String.Substring(0, StrPntr - 1) + " " + Cell_String.Substring(StrPntr + 1, Cell_String.Length - StrPntr - 1)
                        End While

                        Call EvntWrFormatter(Curr_String, StrFrmt, Footer_Line)
                        Row_Line = Row_Line + String.Format(StrFrmt, Cell_String) + " "
                    Next
                    SW.WriteLine(Row_Line)

                    ' (RowIx + 1) Mod 25 is zero after the 25th, 50th and later rows, so a blank
                    ' line and the heading block are repeated every 25 rows.
                    If ((RowIx + 1) Mod SpaceMax) = 0 Then
                        SW.WriteLine()
                        SW.WriteLine(Sub_Line)
                        SW.WriteLine(Header_Line)
                        SW.WriteLine(Sub_Line)
                        SW.WriteLine()

                    End If
                Next

                SW.Close()
            Catch ex As Exception
                ' Finally still closes the writer on this path, so a partly written file is left
                ' behind.
                MsgBox(ex.Message, vbExclamation, languageDict("EventsSaveToFile"))
                Return False
            Finally
                If SW IsNot Nothing Then SW.Close()
            End Try
            Return True
        End Function

        ''' <summary>
        ''' Maps a grid column Name to a field width. It returns the .NET composite format "{0,N}",
        ''' which right-aligns to N characters, and an '=' string of length N. A name not listed
        ''' keeps N at 0, which gives "{0,0}" (no padding) and an empty rule. Both columns that
        ''' share a case, voltage and current, get width 50.
        ''' </summary>
        Public Sub EvntWrFormatter(ByVal DtGrdName As String, ByRef StrFrmt As String, ByRef SubLine As String)
            Try
                Dim SubLinSpcCnt As Integer = 0
                Dim SubLinSb As New StringBuilder()
                Dim ColumName As String = ""

                Select Case (DtGrdName)
                    Case "DtGrd_Col_EventNo"
                        SubLinSpcCnt = 10
                    Case "DtGrd_Col_Event"
                        SubLinSpcCnt = 55
                    Case "DtGrd_Col_Date"
                        SubLinSpcCnt = 25
                    Case "DtGrd_Col_Mode"
                        SubLinSpcCnt = 25
                    Case "DtGrd_Col_State"
                        SubLinSpcCnt = 30
                    Case "DtGrd_Col_GVolt", "DtGrd_Col_GCur"
                        SubLinSpcCnt = 50
                    Case "DtGrd_Col_GFrq"
                        SubLinSpcCnt = 25
                    Case "DtGrd_Col_GWatt"
                        SubLinSpcCnt = 30
                    Case "DtGrd_Col_GPf"
                        SubLinSpcCnt = 25
                    Case "DtGrd_Col_OilPrs"
                        SubLinSpcCnt = 30
                    Case "DtGrd_Col_EngTemp"
                        SubLinSpcCnt = 30
                    Case "DtGrd_Col_FlLvl"
                        SubLinSpcCnt = 25
                    Case "DtGrd_Col_OilTemp"
                        SubLinSpcCnt = 30
                    Case "DtGrd_Col_CnpyTemp"
                        SubLinSpcCnt = 30
                    Case "DtGrd_Col_AmbTemp"
                        SubLinSpcCnt = 30
                    Case "DtGrd_Col_EngSpd"
                        SubLinSpcCnt = 25
                    Case "DtGrd_Col_BatVolt"
                        SubLinSpcCnt = 25
                    Case "DtGrd_Col_AirDifPrs"
                        SubLinSpcCnt = 50
                    Case "DtGrd_Col_AmbAirTemp"
                        SubLinSpcCnt = 30
                    Case "DtGrd_Col_ExGasTemp"
                        SubLinSpcCnt = 30
                    Case "DtGrd_Col_EngRunHours"
                        SubLinSpcCnt = 30
                    Case "DtGrd_Col_SPN"
                        SubLinSpcCnt = 30
                    Case "DtGrd_Col_FMI"
                        SubLinSpcCnt = 30
                    Case "DtGrd_Col_MVolt"
                        SubLinSpcCnt = 50
                    Case "DtGrd_Col_MFrq"
                        SubLinSpcCnt = 25
                    Case "DtGrd_Col_ChrgVlt"
                        SubLinSpcCnt = 25
                End Select


                ' StringBuilder.Insert with a count inserts N copies of "=". For example,
                ' DtGrd_Col_EventNo gives "{0,10}" and ten '=' characters.
                StrFrmt = "{0," + SubLinSpcCnt.ToString() + "}"
                SubLine = SubLinSb.Insert(0, "=", SubLinSpcCnt).ToString()

            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' Returns the Modbus status byte, where 1 means success. It returns the failing status if
        ''' the index read or a page select or read fails, and 0 on an exception. On every failure
        ''' path only the read button is enabled again; the write button is enabled again only after
        ''' a full, successful read.
        ''' </summary>
        Private Function GetAllEvents() As Byte

            Try

                ' The upper bound 14336 gives room for seven pages of 2048 words each, 7 × 2048 =
                ' 14336, filled by the page loop below.
                Dim LclEvntBuf(14336) As UInt16
                Dim Retval As Byte = 0
                Dim RetBuf As Byte = 0
                Dim StrtAdd As Integer = 0
                Dim EvntPageCnt As Byte = 0
                Dim LstEvntIx As Integer = 0
                Dim EvntRdIx As Integer = 0
                Dim LclEvntIx As Integer = 0

                ' Both buttons stay disabled while the device is being read, so a second read or a
                ' write cannot start in the middle.
                Btn_Scd_Evnt_Write.Enabled = False
                Btn_Scd_Evnt_Read.Enabled = False


                ' Read Last Event Index
                MBVariable.SetMBVars(&H2BA1, &H1, 1)
                ' The call before this sets up a read of holding register &H2BA1. The word it
                ' returns is taken as the index just past the newest record.
                RetBuf = MBVariable.Glb_ReadHoldingRegister()
                If (RetBuf = 1) Then
                    LastEventIx = MBVariable.MBRdRegBuf(0)

                    ' An index outside 1 to MaxEventNum, including 0, is treated as 0. The reverse
                    ' walk below then starts at record 399.
                    If ((LastEventIx > 0) And (LastEventIx <= MaxEventNum)) Then
                        LstEvntIx = LastEventIx
                    Else
                        LstEvntIx = 0
                    End If
                Else
                    Btn_Scd_Evnt_Read.Enabled = True
                    Return RetBuf
                End If

                ' Rows are cleared before they are rebuilt, because SetDataGridRow assumes row
                ' RowIx is the one it has just added.
                DtGrdVw_Event.Rows().Clear()

                ' Set Read Event Count
                RdEvntNum = MaxEventPageSize

                Call SetPrgrssBrVal(True, MaxEventPageSize, EvntPerPageSize, 7, 0)

                TlStrp_ReadState.Text = languageDict("EventReadStarted")

                EvntPageCnt = 0
                ' Pages 0 to 6 are processed in order. Each page is first selected on the device
                ' with SelectEvntPage, then read from register block &HC00. The same register
                ' range therefore returns a different page each time.
                Do
                    Retval = SelectEvntPage(EvntPageCnt)

                    ' The wait between selecting a page and reading it gives the device time to
                    ' switch pages before the read.
                    Delay100ms(&H2)

                    If (Retval = 1) Then
                        MBVariable.SetMBVars(&HC00, MaxEventPageSize, EvntPerPageSize)
                        RetBuf = MBVariable.Glb_ReadHoldingRegister

                        If (RetBuf = 1) Then
                            For EvntRdIx = 0 To MBVariable.MBRdRegBufIx - 1
                                ' Each page's words start at its page number × 2048 in the local
                                ' buffer. For example, page 3 starts at word 6144.
                                LclEvntBuf(EvntPageCnt * 2048 + EvntRdIx) = MBVariable.MBRdRegBuf(EvntRdIx)
                            Next
                        Else
                            Btn_Scd_Evnt_Read.Enabled = True

                            Call SetPrgrssBrVal(False, MaxEventPageSize, EvntPerPageSize, &H1, 0)
                            TlStrp_ReadState.Text = languageDict("EventReadFail")

                            Return RetBuf
                        End If
                    Else
                        Btn_Scd_Evnt_Read.Enabled = True

                        Call SetPrgrssBrVal(False, MaxEventPageSize, EvntPerPageSize, &H1, 0)
                        TlStrp_ReadState.Text = languageDict("EventReadFail")

                        Return Retval
                    End If
                    EvntPageCnt = EvntPageCnt + 1
                Loop While (EvntPageCnt <= 6)
                Call SetPrgrssBrVal(False, MaxEventPageSize, EvntPerPageSize, &H1, 0)

                TlStrp_ReadState.Text = languageDict("EventReadFinished")

                ' The pause and DoEvents let the status text and progress bar repaint before the
                ' long grid-filling loop.
                Sleep(20)
                Application.DoEvents()

                '----------------------------------------------------------------------------------------

                Dim RdBufIx As Integer = 0
                ' Grid row 0 gets record LastEventIx − 1, and each later row goes one record
                ' older, wrapping from 0 to 399. For example, with an index of 5 the rows hold
                ' records 4, 3, 2, 1, 0, 399, 398 and so on.
                For LclEvntIx = 0 To 399

                    LstEvntIx = LstEvntIx - 1
                    If (LstEvntIx < 0) Then LstEvntIx = 399
                    ' Records are packed back to back, EvntPageEvntCnt words each, so a record's
                    ' first word is at its index × EvntPageEvntCnt.
                    StrtAdd = LstEvntIx * EvntPageEvntCnt


                    For ArrPntr As Integer = 0 To EvntPageEvntCnt - 1
                        EvntReadBuf(ArrPntr) = LclEvntBuf(StrtAdd + ArrPntr)
                    Next

                    ' The row must exist before SetAllEvntDataGrid writes its cells at row
                    ' LclEvntIx.
                    Call SetDataGridRow(1, LclEvntIx)
                    Call SetAllEvntDataGrid(LclEvntIx)

                    Application.DoEvents()

                Next
                Btn_Scd_Evnt_Read.Enabled = True
                Btn_Scd_Evnt_Write.Enabled = True
                Return 1

            Catch ex As Exception
                ' Any exception during reading or decoding resets the progress bar and returns 0.
                ' Rows already added stay in the grid.
                Call SetPrgrssBrVal(False, MaxEventPageSize, EvntPerPageSize, &H1, 0)
                Btn_Scd_Evnt_Read.Enabled = True
                Return 0
            End Try

        End Function

        ''' <summary>
        ''' Adds RowNum rows and writes a three-digit, 1-based number into the EventNo cell of each.
        ''' For example, RowIx 9 gets "010". It assumes the grid holds exactly RowIx rows before the
        ''' call, so the new rows sit at RowIx onwards.
        ''' </summary>
        Public Sub SetDataGridRow(ByVal RowNum As Integer, ByVal RowIx As Integer)
            Try
                Dim Index As Integer = 0
                For Index = 0 To RowNum - 1
                    DtGrdVw_Event.Rows.Add()
                    DtGrdVw_Event.Rows(RowIx + Index).Cells("DtGrd_Col_EventNo").Value = String.Format("{0:000}", RowIx + 1 + Index)
                Next
            Catch ex As Exception
            End Try
        End Sub


        ''' <summary>
        ''' Decodes the packed words in EvntReadBuf into the cells of row EvntNumOffs onwards, one
        ''' row per record. Many fields are split across word halves, so the order of the reads
        ''' matters. Any exception outside the inner Try blocks leaves the remaining cells unfilled
        ''' without any notice.
        ''' </summary>
        Public Sub SetAllEvntDataGrid(ByVal EvntNumOffs As Integer)
            Try

                Dim EvntData As Integer
                Dim LclStr As String = ""
                Dim LclTmStr As String
                Dim RecCount As Integer = 0
                Dim LclEvntCnt As Integer = 0
                Dim LclColCnt As Integer = 0
                Dim BuffIx As Integer = 0
                Dim LclSByte As SByte = 0
                Dim LclDWord As Long
                Dim LclDouble As Double
                Dim WrongPswNum As Integer

                For LclEvntCnt = 0 To RdEvntNum - 1
                    ' Each record starts EvntPageEvntCnt words apart in EvntReadBuf. The field
                    ' offsets below (0 to 31) are relative to that start.
                    BuffIx = LclEvntCnt * EvntPageEvntCnt
                    LclStr = ""


                    ' A record counts as present only if neither word 0 nor word 1 is &HFFFF.
                    ' Otherwise it goes to the empty-record branch at the end.
                    If ((EvntReadBuf(BuffIx) <> &HFFFFUS) And (EvntReadBuf(BuffIx + 1) <> &HFFFFUS)) Then

                        ' Event Code And Nr
                        EvntData = EvntReadBuf(BuffIx)

                        ' Check for Gens Event
                        Dim LclGESh As String = Nothing
                        ' Bit 15 of the event word marks the event as coming from the other
                        ' device. Its label is added after the event text, and the bit is cleared
                        ' before the code is looked up. For example, &H8102 becomes code &H102
                        ' plus that label.
                        If ((EvntData And &H8000) <> 0) Then
                            LclGESh = EvntGensDevice(1)
                            EvntData = EvntData And &H7FFF
                        End If

                        ' Codes below &H300 use the high byte (0, 1 or 2) to choose an alarm
                        ' group, and the full code gives the detail line. Codes that match no
                        ' branch leave the text empty.
                        If (EvntData < &H300) Then
                            LclStr = EvntAlrmCode(EvntData \ &H100) + vbCrLf
                            LclStr += EventRecordsInputFunctionTest(EvntData)

                        ElseIf (EvntData = &H800) Then
                            LclStr = EvntCode(0)
                        ElseIf (EvntData = &H1000) Then
                            LclStr = EvntCode(1)
                        ElseIf ((EvntData >= &H1001) And (EvntData <= &H1010)) Then
                            ' Codes &H1001 to &H1010 map to password-level entries 0 to 15. For
                            ' example, &H1003 gives entry 2.
                            WrongPswNum = EvntData - &H1001
                            If ((WrongPswNum < 0) Or (WrongPswNum > &HF)) Then WrongPswNum = &HF
                            LclStr = EvntCode(2) + vbCrLf
                            LclStr += EvntPGmPswLvlCode(WrongPswNum)

                        ElseIf (EvntData = &H2000) Then
                            LclStr = EvntCode(3)
                        ElseIf (EvntData = &H2001) Then
                            LclStr = EvntCode(4)
                        ElseIf (EvntData = &H2002) Then
                            LclStr = EvntCode(5)
                        ElseIf (EvntData = &H2003) Then
                            LclStr = EvntCode(6)
                        ElseIf (EvntData = &H2004) Then
                            LclStr = EvntCode(7)
                        ElseIf (EvntData = &H2005) Then
                            LclStr = EvntCode(8)
                        ElseIf (EvntData = &H2006) Then
                            LclStr = EvntCode(9)
                        ElseIf (EvntData = &H2007) Then
                            LclStr = EvntCode(10)
                        End If

                        If (LclGESh IsNot Nothing) Then LclStr = LclStr + vbCrLf + LclGESh


                        Try
                            ' If writing this cell fails, the cell shows the localized "Error"
                            ' text instead. Decoding of the remaining fields then continues.
                            DtGrdVw_Event.Rows(EvntNumOffs + LclEvntCnt).Cells("DtGrd_Col_Event").Value = LclStr
                        Catch ex As Exception
                            DtGrdVw_Event.Rows(EvntNumOffs + LclEvntCnt).Cells("DtGrd_Col_Event").Value = languageDict("Error")
                        End Try



                        EvntData = EvntReadBuf(BuffIx + 1)
                        ' Word 1 holds the time: hours in bits 15–11, minutes in bits 10–5, and
                        ' seconds halved in bits 4–0, so the seconds are doubled. For example,
                        ' &H8A4F decodes as 17.18.30.
                        RecCount = (EvntData >> 11) And &H1F
                        LclStr = String.Format("{0:00}.", RecCount)
                        RecCount = (EvntData >> 5) And &H3F
                        LclStr = LclStr + String.Format("{0:00}.", RecCount)
                        RecCount = (EvntData And &H1F) << 1
                        LclTmStr = LclStr + String.Format("{0:00}", RecCount)

                        EvntData = EvntReadBuf(BuffIx + 2)
                        ' Word 2 holds the date: day in bits 4–0, month in bits 8–5, and the year
                        ' offset from 2000 in bits 15–9. The cell shows the date, then a line
                        ' break, then the time.
                        RecCount = EvntData And &H1F
                        LclStr = String.Format("{0:00}.", RecCount)
                        RecCount = (EvntData >> 5) And &HF
                        LclStr = LclStr + String.Format("{0:00}.", RecCount)
                        RecCount = ((EvntData >> 9) And &H7F) + 2000
                        LclStr = LclStr + String.Format("{0:00}", RecCount)


                        LclStr = LclStr + vbCrLf + LclTmStr
                        DtGrdVw_Event.Rows(EvntNumOffs + LclEvntCnt).Cells("DtGrd_Col_Date").Value = LclStr


                        ' Read MCB Mode & State
                        EvntData = EvntReadBuf(BuffIx + 3)
                        ' The low byte of word 3 is a single-bit mode flag: 1, 2, 4 or 8 select
                        ' entries 0 to 3. Any other value, including a combination of flags, shows
                        ' the unknown-mode text.
                        RecCount = EvntData And &HFF
                        If (RecCount = 1) Then
                            LclStr = ModeStringTbl(0)
                        ElseIf (RecCount = 2) Then
                            LclStr = ModeStringTbl(1)
                        ElseIf (RecCount = 4) Then
                            LclStr = ModeStringTbl(2)
                        ElseIf (RecCount = 8) Then
                            LclStr = ModeStringTbl(3)
                        Else
                            LclStr = languageDict("UnknownMode")
                        End If

                        DtGrdVw_Event.Rows(EvntNumOffs + LclEvntCnt).Cells("DtGrd_Col_Mode").Value = LclStr

                        RecCount = (EvntData >> 8) And &HFF
                        ' The high byte of word 3 is the state index. Values past the end of the
                        ' table show the table's last entry.
                        If (RecCount >= EventStatStringTbl.Length) Then RecCount = EventStatStringTbl.Length - 1
                        LclStr = EventStatStringTbl(RecCount).Trim
                        DtGrdVw_Event.Rows(EvntNumOffs + LclEvntCnt).Cells("DtGrd_Col_State").Value = LclStr


                        EvntData = EvntReadBuf(BuffIx + 4)
                        LclStr = String.Format("L1 : {0:000} V", EvntData) + vbCrLf
                        EvntData = EvntReadBuf(BuffIx + 5)
                        LclStr += String.Format("L2 : {0:000} V", EvntData) + vbCrLf
                        EvntData = EvntReadBuf(BuffIx + 6)
                        LclStr += String.Format("L3 : {0:000} V", EvntData)
                        DtGrdVw_Event.Rows(EvntNumOffs + LclEvntCnt).Cells("DtGrd_Col_GVolt").Value = LclStr


                        EvntData = EvntReadBuf(BuffIx + 7)
                        LclStr = String.Format("L1 : {0:0000} A", EvntData) + vbCrLf
                        EvntData = EvntReadBuf(BuffIx + 8)
                        LclStr += String.Format("L2 : {0:0000} A", EvntData) + vbCrLf
                        EvntData = EvntReadBuf(BuffIx + 9)
                        LclStr += String.Format("L3 : {0:0000} A", EvntData)
                        DtGrdVw_Event.Rows(EvntNumOffs + LclEvntCnt).Cells("DtGrd_Col_GCur").Value = LclStr

                        EvntData = EvntReadBuf(BuffIx + 10)
                        Try
                            ' The low byte of word 10 is a signed power factor in hundredths.
                            ' Bytes 128 to 255 are negative, and anything below −100 is limited to
                            ' −100. For example, 200 gives −56, shown as "-0.56", and 130 shows
                            ' "-1.00". Positive bytes are capped at MBPollTimeMin.
                            Dim LclByteVal As Byte = Convert.ToByte(EvntData Mod 256)
                            If (LclByteVal < 128) Then
                                If (LclByteVal > MBPollTimeMin) Then LclByteVal = MBPollTimeMin
                                LclSByte = LclByteVal
                            Else
                                If ((LclByteVal - 256) < -100) Then LclByteVal = 256 - 100
                                LclSByte = LclByteVal - 256
                            End If

                            LclStr = String.Format("{0:0.00}", LclSByte / 100)
                            DtGrdVw_Event.Rows(EvntNumOffs + LclEvntCnt).Cells("DtGrd_Col_GPf").Value = LclStr
                        Catch nxce As Exception
                            DtGrdVw_Event.Rows(EvntNumOffs + LclEvntCnt).Cells("DtGrd_Col_GPf").Value = "0.00"
                        End Try


                        ' The frequency is 16 bits, taken from the high byte of word 10 (low half)
                        ' and the low byte of word 11 (high half). Integer division by 10 drops
                        ' the last digit. For example, 5012 gives 50.1 Hz.
                        RecCount = (EvntData >> 8) And &HFF
                        EvntData = EvntReadBuf(BuffIx + 11)
                        RecCount = RecCount + ((EvntData << 8) And &HFF00)

                        LclStr = String.Format("{0:00.0} Hz", (RecCount \ 10) / 10)
                        DtGrdVw_Event.Rows(EvntNumOffs + LclEvntCnt).Cells("DtGrd_Col_GFrq").Value = LclStr

                        RecCount = (EvntData >> 8) And &HFF
                        ' The high byte of word 11 is the oil pressure in tenths of a bar, and 255
                        ' means no reading. For example, 45 gives "04.5 Bar" and 45 × 14.503795 /
                        ' 10, shown as "065.3 Psi".
                        If (RecCount = &HFF) Then
                            LclStr = ".... Bar" + vbCrLf + ".... Psi"
                        Else
                            LclStr = String.Format("{0:00.0} Bar", RecCount / 10) + vbCrLf
                            LclStr += String.Format("{0:000.0} Psi", (RecCount * 14.503795) / 10)
                        End If
                        DtGrdVw_Event.Rows(EvntNumOffs + LclEvntCnt).Cells("DtGrd_Col_OilPrs").Value = LclStr


                        EvntData = EvntReadBuf(BuffIx + 12)
                        ' XOR with &H80 and then subtracting &H80 sign-extends the byte. A value
                        ' of 127 means no reading, and other values are in 2 °C steps. The
                        ' Fahrenheit value uses integer math, C × 18 \ 10 + 32. For example, byte
                        ' 45 gives 90 °C and 194 °F, and byte &HF6 gives −20 °C and −4 °F.
                        LclSByte = CType(((EvntData And &HFF) Xor &H80) - &H80, SByte)
                        If (LclSByte = 127) Then
                            LclStr = ".... °C" + vbCrLf + ".... °F"
                        Else
                            RecCount = LclSByte * 2
                            LclStr = String.Format("{0:000} °C", RecCount) + vbCrLf
                            LclStr = LclStr + String.Format("{0:000} °F", ((RecCount * 18) \ 10) + 32)
                        End If
                        DtGrdVw_Event.Rows(EvntNumOffs + LclEvntCnt).Cells("DtGrd_Col_EngTemp").Value = LclStr

                        ' The high byte of word 12 is the fuel level in percent, and 255 shows
                        ' "....".
                        RecCount = (EvntData >> 8) And &HFF
                        If (RecCount = 255) Then
                            LclStr = ".... %"
                        Else
                            LclStr = String.Format("{0:00} %", RecCount)
                        End If
                        DtGrdVw_Event.Rows(EvntNumOffs + LclEvntCnt).Cells("DtGrd_Col_FlLvl").Value = LclStr

                        EvntData = EvntReadBuf(BuffIx + 13)
                        LclSByte = CType(((EvntData And &HFF) Xor &H80) - &H80, SByte)
                        If (LclSByte = 127) Then
                            LclStr = ".... °C" + vbCrLf + ".... °F"
                        Else
                            RecCount = LclSByte * 2
                            LclStr = String.Format("{0:000} °C", RecCount) + vbCrLf
                            LclStr = LclStr + String.Format("{0:000} °F", ((RecCount * 18) \ 10) + 32)
                        End If
                        DtGrdVw_Event.Rows(EvntNumOffs + LclEvntCnt).Cells("DtGrd_Col_OilTemp").Value = LclStr


                        ' The engine speed is built like the frequency: the high byte of word 13
                        ' is the low half and the low byte of word 14 is the high half. It is
                        ' shown unscaled.
                        RecCount = (EvntData >> 8) And &HFF
                        EvntData = EvntReadBuf(BuffIx + 14)
                        RecCount = RecCount + ((EvntData << 8) And &HFF00)
                        LclStr = String.Format("{0:0000} Rpm", RecCount)
                        DtGrdVw_Event.Rows(EvntNumOffs + LclEvntCnt).Cells("DtGrd_Col_EngSpd").Value = LclStr


                        ' The battery voltage joins the high byte of word 14 with the low byte of
                        ' word 15, then scales like the frequency. For example, 2456 gives 24.5
                        ' Vdc.
                        RecCount = (EvntData >> 8) And &HFF
                        EvntData = EvntReadBuf(BuffIx + 15)
                        RecCount = RecCount + ((EvntData << 8) And &HFF00)
                        LclStr = String.Format("{0:00.0} Vdc", (RecCount \ 10) / 10)
                        DtGrdVw_Event.Rows(EvntNumOffs + LclEvntCnt).Cells("DtGrd_Col_BatVolt").Value = LclStr

                        ' Reads Charge Voltage
                        RecCount = (EvntData >> 8) And &HFF
                        ' The high byte of word 15 is shown as whole volts with a fixed ".0". For
                        ' example, 13 shows "13.0 Vdc".
                        LclStr = String.Format("{0:00.0} Vdc", CDbl(RecCount))
                        DtGrdVw_Event.Rows(EvntNumOffs + LclEvntCnt).Cells("DtGrd_Col_ChrgVlt").Value = LclStr

                        EvntData = EvntReadBuf(BuffIx + 16)
                        LclSByte = CType(((EvntData And &HFF) Xor &H80) - &H80, SByte)
                        If (LclSByte = 127) Then
                            LclStr = ".... °C" + vbCrLf + ".... °F"
                        Else
                            RecCount = LclSByte * 2
                            LclStr = String.Format("{0:000} °C", RecCount) + vbCrLf
                            LclStr = LclStr + String.Format("{0:000} °F", ((RecCount * 18) \ 10) + 32)
                        End If
                        DtGrdVw_Event.Rows(EvntNumOffs + LclEvntCnt).Cells("DtGrd_Col_CnpyTemp").Value = LclStr

                        ' The ambient temperature uses the high byte of word 16, with the same
                        ' signed, 2 °C-step encoding as the canopy temperature in the low byte.
                        LclSByte = CType((((EvntData >> 8) And &HFF) Xor &H80) - &H80, SByte)
                        If (LclSByte = 127) Then
                            LclStr = ".... °C" + vbCrLf + ".... °F"
                        Else
                            RecCount = LclSByte * 2
                            LclStr = String.Format("{0:000} °C", RecCount) + vbCrLf
                            LclStr = LclStr + String.Format("{0:000} °F", ((RecCount * 18) \ 10) + 32)
                        End If
                        DtGrdVw_Event.Rows(EvntNumOffs + LclEvntCnt).Cells("DtGrd_Col_AmbTemp").Value = LclStr

                        EvntData = EvntReadBuf(BuffIx + 17)
                        ' Word 17 is a two's-complement 16-bit power value. For example, &HFFF6
                        ' shows −10 kW.
                        If ((EvntData And &H8000) <> 0) Then EvntData = EvntData - &H10000
                        LclStr = String.Format("{0:0000} kW", EvntData)
                        DtGrdVw_Event.Rows(EvntNumOffs + LclEvntCnt).Cells("DtGrd_Col_GWatt").Value = LclStr

                        EvntData = EvntReadBuf(BuffIx + 20)
                        LclStr = String.Format("L1 : {0:000} V", EvntData) + vbCrLf
                        EvntData = EvntReadBuf(BuffIx + 21)
                        LclStr += String.Format("L2 : {0:000} V", EvntData) + vbCrLf
                        EvntData = EvntReadBuf(BuffIx + 22)
                        LclStr += String.Format("L3 : {0:000} V", EvntData)
                        DtGrdVw_Event.Rows(EvntNumOffs + LclEvntCnt).Cells("DtGrd_Col_MVolt").Value = LclStr

                        EvntData = EvntReadBuf(BuffIx + 23)
                        ' The mains frequency is one whole word, scaled like the generator
                        ' frequency.
                        LclStr = String.Format("{0:00.0} Hz", (EvntData \ 10) / 10)
                        DtGrdVw_Event.Rows(EvntNumOffs + LclEvntCnt).Cells("DtGrd_Col_MFrq").Value = LclStr

                        'CAN Error Code
                        EvntData = (((EvntReadBuf(BuffIx + 26) And &HFF) << 8) + ((EvntReadBuf(BuffIx + 25) >> 8) And &HFF))
                        ' The SPN is the low byte of word 26 shifted up by 8, plus the high byte
                        ' of word 25.
                        LclStr = String.Format("{0:00000}", EvntData)
                        DtGrdVw_Event.Rows(EvntNumOffs + LclEvntCnt).Cells("DtGrd_Col_SPN").Value = LclStr

                        ' The FMI is the high byte of word 26, the same word that supplies the
                        ' SPN's upper byte.
                        EvntData = ((EvntReadBuf(BuffIx + 26) >> 8) And &HFF)
                        LclStr = String.Format("{0:000}", EvntData)
                        DtGrdVw_Event.Rows(EvntNumOffs + LclEvntCnt).Cells("DtGrd_Col_FMI").Value = LclStr


                        EvntData = EvntReadBuf(BuffIx + 27)
                        ' Word 27 is in tenths of a kPa. The bar and psi values are derived from
                        ' kPa. For example, 200 gives 20.0 kPa, 0.200 Bar and 2.900 Psi.
                        LclDouble = EvntData / 10
                        LclStr = String.Format("{0:0.000} Bar", LclDouble * 0.01) + vbCrLf
                        LclStr = LclStr + String.Format("{0:0.000} Psi", LclDouble * 0.145) + vbCrLf
                        LclStr = LclStr + String.Format("{0:0.0} kPa", LclDouble)
                        DtGrdVw_Event.Rows(EvntNumOffs + LclEvntCnt).Cells("DtGrd_Col_AirDifPrs").Value = LclStr


                        EvntData = EvntReadBuf(BuffIx + 28)
                        ' Unlike the byte-packed temperatures, words 28 and 29 are whole words in
                        ' plain °C, with no "not available" value and no doubling.
                        LclStr = String.Format("{0:000} °C", EvntData) + vbCrLf
                        LclStr = LclStr + String.Format("{0:000} °F", ((EvntData * 18) \ 10) + 32)
                        DtGrdVw_Event.Rows(EvntNumOffs + LclEvntCnt).Cells("DtGrd_Col_AmbAirTemp").Value = LclStr

                        EvntData = EvntReadBuf(BuffIx + 29)
                        LclStr = String.Format("{0:000} °C", EvntData) + vbCrLf
                        LclStr = LclStr + String.Format("{0:000} °F", ((EvntData * 18) \ 10) + 32)
                        DtGrdVw_Event.Rows(EvntNumOffs + LclEvntCnt).Cells("DtGrd_Col_ExGasTemp").Value = LclStr

                        LclDWord = 0
                        ' Word 31 is the high half and word 30 the low half of a 32-bit count in
                        ' hundredths of an hour. The format rounds it to one decimal. For example,
                        ' 123456 shows "01234.6 hr".
                        LclDWord = (EvntReadBuf(BuffIx + 31) * 65536) + EvntReadBuf(BuffIx + 30)

                        LclStr = String.Format("{0:00000.0} hr", Decimal.Divide(LclDWord, 100))
                        DtGrdVw_Event.Rows(EvntNumOffs + LclEvntCnt).Cells("DtGrd_Col_EngRunHours").Value = LclStr

                    Else
                        LclStr = languageDict("EventRecordEmpty")
                        DtGrdVw_Event.Rows(EvntNumOffs + LclEvntCnt).Cells("DtGrd_Col_Event").Value = LclStr
                        ' For an empty record, every cell from column index 2 onwards is filled
                        ' with "....". Cells 0 and 1 keep the row number and the empty-record
                        ' text.
                        For LclColCnt = 2 To DtGrdVw_Event.ColumnCount - 1
                            DtGrdVw_Event.Rows(EvntNumOffs + LclEvntCnt).Cells(LclColCnt).Value = "...."
                        Next

                    End If
                Next

            Catch ex As Exception

            End Try

        End Sub


    End Class

End Namespace
