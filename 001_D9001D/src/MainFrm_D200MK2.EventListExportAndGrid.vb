' Exports the event grid to a fixed-width text file, and fills that grid from the device's event
' log read over Modbus registers. GetAllEvents reads the pointer register and seven event pages,
' then walks 400 32-word records from newest to oldest. For each record it loads EvntReadBuf, adds
' a numbered row with SetDataGridRow and decodes the record into that row's cells with
' SetAllEvntDataGrid. EventListSaveToText later writes the same grid back out, using
' EvntWrFormatter to turn each column's Name into a padded width. The three grid routines share
' DtGrdVw_Event, EvntReadBuf and RdEvntNum, so rows must exist before SetAllEvntDataGrid writes
' into them.
Namespace D9001D
Partial Public Class MainFrm_D200MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes a header block, a column title block and then one line per grid row. It returns True
    ''' on success; on any exception it shows the message in a box and returns False.
    ''' </summary>
    Public Function EventListSaveToText(ByVal filename As String, ByVal Dgv As DataGridView) As Boolean
        Dim CelStr As String
        Dim i, k As Integer
        Dim rds As IO.StreamWriter = Nothing
        Dim MyStr As String
        Dim MyFrmt As String
        Dim MyLn As String
        Dim SrcStr As String
        Dim ResStr As String
        Dim HdrLine As String
        Dim HdrSepLine As String
        Try
            SrcStr = ""
            CelStr = ""
            HdrLine = ""
            ResStr = ""
            HdrSepLine = ""
            ' False replaces the content of an existing file.
            rds = New IO.StreamWriter(filename, False, System.Text.Encoding.UTF8)

            ' Labels are right-aligned in 20 characters and values left-aligned in 25. The save
            ' date and the save time both come from FileSaveTime, using the formats dd.MM.yy and
            ' HH.mm.ss.
            SrcStr = String.Format("{0,20}{1,-25}", "Device Type : ", DeviceTypNm(DeviceType))
            rds.WriteLine(SrcStr)
            SrcStr = String.Format("{0,20}{1,-25}", "Device Address : ", MBVariable.MBSlvAddrVar)
            rds.WriteLine(SrcStr)
            SrcStr = String.Format("{0,20}{1,-25:dd.MM.yy}", "File Save Date : ", FileSaveTime)
            rds.WriteLine(SrcStr)
            SrcStr = String.Format("{0,20}{1,-25:HH.mm.ss}", "File Save Time : ", FileSaveTime)
            rds.WriteLine(SrcStr)
            rds.WriteLine()

            SrcStr = ""
            MyStr = ""
            MyLn = ""
            MyFrmt = ""

            ' Builds the title line and the separator line from each column's width. A column 55
            ' wide gives its header text right-aligned in 55 characters and a run of 55 '=' under
            ' it, and every column is followed by one space.
            For k = 0 To Dgv.Columns.Count - 1
                MyFrmt = Dgv.Columns(k).Name
                Call EvntWrFormatter(MyFrmt, MyStr, MyLn)
                HdrLine = HdrLine & String.Format(MyStr, Dgv.Columns(k).HeaderText) & " "
                HdrSepLine = HdrSepLine & String.Format(MyStr, MyLn) & " "
            Next

            ' The title block is a separator, the titles, another separator and a blank line. The
            ' same block is repeated further down the file.
            rds.WriteLine(HdrSepLine)
            rds.WriteLine(HdrLine)
            rds.WriteLine(HdrSepLine)
            rds.WriteLine()

            i = 0
            ' The upper bound RowCount - 2 leaves the grid's last row out of the file.
            For j As Integer = 0 To Dgv.RowCount - 2
                ResStr = ""
                For k = 0 To Dgv.Columns.Count - 1
                    SrcStr = Convert.ToString(Dgv.Rows(j).Cells(k).Value)
                    CelStr = SrcStr
                    MyFrmt = Dgv.Columns(k).Name
                    ' Multi-line cells are flattened so each grid row stays on one file line. For
                    ' "ab" & vbCrLf & "cd", InStr returns 3 (1-based), Substring(0, 2) gives "ab"
                    ' and Substring(4, 2) gives "cd", which yields "ab cd".
                    While CelStr.Contains(vbCrLf)
                        i = InStr(CelStr, vbCrLf)
                        CelStr = CelStr.Substring(0, i - 1) & " " & CelStr.Substring(i + 1, CelStr.Length - i - 1)
                    End While

                    Call EvntWrFormatter(MyFrmt, MyStr, MyLn)
                    ' The format only pads. A value longer than its column width is written in
                    ' full and pushes the later columns to the right.
                    ResStr = ResStr & String.Format(MyStr, CelStr) & " "

                Next
                rds.WriteLine(ResStr)

                ' After every 25th data row (j = 24, 49, ...), a blank line and the title block
                ' are repeated so each page of the file has headings.
                If (j + 1) Mod 25 = 0 Then
                    rds.WriteLine()
                    rds.WriteLine(HdrSepLine)
                    rds.WriteLine(HdrLine)
                    rds.WriteLine(HdrSepLine)
                    rds.WriteLine()
                End If

            Next

            rds.Close()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, languageDict("EventsSaveToFile"))
            Return False
        Finally
            ' The writer is also closed on the exception path, where the earlier Close was never
            ' reached.
            If rds IsNot Nothing Then rds.Close()
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Maps a grid column Name to a fixed width W. It returns the composite format "{0,W}", which
    ''' right-aligns, and a run of W '=' characters for the separator line. A name that matches no
    ''' case leaves W at 0, which gives "{0,0}" (no padding) and an empty separator.
    ''' </summary>
    Public Sub EvntWrFormatter(ByVal DtGrdName As String, ByRef StrFrmt As String, ByRef SubLine As String)
        Dim ColWd As Integer
        Dim Tstr As System.Text.StringBuilder
        Dim Endstr As String
        Try
            Tstr = New System.Text.StringBuilder
            ColWd = 0
            Endstr = ""
            Select Case DtGrdName
                Case "DtGrd_Col_EventNo"
                    ColWd = 10
                Case "DtGrd_Col_Event"
                    ColWd = 55
                Case "DtGrd_Col_Date"
                    ColWd = 25
                Case "DtGrd_Col_Mode"
                    ColWd = 25
                Case "DtGrd_Col_State"
                    ColWd = 30

                Case "DtGrd_Col_GVolt"
                    ColWd = 50
                Case "DtGrd_Col_GCur"
                    ColWd = 50
                Case "DtGrd_Col_GFrq"
                    ColWd = 25
                Case "DtGrd_Col_GWatt"
                    ColWd = 30
                Case "DtGrd_Col_GPf"
                    ColWd = 25
                Case "DtGrd_Col_OilPrs"
                    ColWd = 30
                Case "DtGrd_Col_EngTemp"
                    ColWd = 30
                Case "DtGrd_Col_FlLvl"
                    ColWd = 25
                Case "DtGrd_Col_OilTemp"
                    ColWd = 30
                Case "DtGrd_Col_CnpyTemp"
                    ColWd = 30
                Case "DtGrd_Col_AmbTemp"
                    ColWd = 30
                Case "DtGrd_Col_EngSpd"
                    ColWd = 25
                Case "DtGrd_Col_BatVolt"
                    ColWd = 25
                Case "DtGrd_Col_AirDifPrs"
                    ColWd = 50
                Case "DtGrd_Col_AmbAirTemp"
                    ColWd = 30
                Case "DtGrd_Col_ExGasTemp"
                    ColWd = 30
                Case "DtGrd_Col_EngRunHours"
                    ColWd = 30

                Case "DtGrd_Col_SPN"
                    ColWd = 30
                Case "DtGrd_Col_FMI"
                    ColWd = 30

                Case "DtGrd_Col_MVolt"
                    ColWd = 50
                Case "DtGrd_Col_MFrq"
                    ColWd = 25
                Case "DtGrd_Col_ChrgVlt"
                    ColWd = 25

            End Select
            StrFrmt = "{0," + ColWd.ToString + "}"
            ' StringBuilder.Insert with a count inserts "=" ColWd times, so a width of 10 gives
            ' "==========".
            SubLine = Tstr.Insert(0, "=", ColWd).ToString
        Catch ex As Exception
        End Try
    End Sub

#Region "Event Data String Mapping Function"

    ''' <summary>
    ''' Reads the whole event log from the device and fills DtGrdVw_Event with 400 rows. It returns
    ''' 1 on success, the failing read's result code if the pointer read or a page read fails, and 0
    ''' on an exception.
    ''' </summary>
    Private Function GetAllEvents() As Byte
        Dim evntIx As Integer
        Dim evntCtrl As UShort()
        Dim FnRetVal As Byte
        Dim lngt As Integer
        Dim lngv, RdIx As Integer
        Dim PageIx As Byte
        Dim Frmtd As Integer
        Try
            ' Init local variables...
            FnRetVal = 0
            PageIx = 0
            lngv = 0
            evntIx = 0
            lngt = 0
            ' The buffer holds 14337 words, enough for seven pages at a 2048-word stride. Parsing
            ' touches at most the first 400 * 32 = 12800 words.
            evntCtrl = New UShort(14336) {}

            ' Both buttons stay disabled while reading. The failure paths re-enable only the read
            ' button, and the write button comes back only after a complete read.
            Btn_Scd_Evnt_Write.Enabled = False
            Btn_Scd_Evnt_Read.Enabled = False
            ' Step1. Event File Offset Read
            Call SetMBVars(11169, 1, 1)      ' Event Pointer Register Reading
            FnRetVal = Glb_ReadHoldingRegister()

            If FnRetVal = 1 Then
                LastEventIx = MBRdRegBuf(0)
                ' The pointer is kept only when it lies in 1..MaxEventNum. Otherwise it becomes 0,
                ' and the decrement below then starts the walk at record 399.
                If (LastEventIx > 0) And (LastEventIx <= MaxEventNum) Then
                    evntIx = LastEventIx
                Else
                    evntIx = 0
                End If
            Else
                Btn_Scd_Evnt_Read.Enabled = True
                Return FnRetVal
            End If

            ' The grid is emptied before any page is read, so a failed page read leaves an empty
            ' grid.
            DtGrdVw_Event.Rows.Clear()

            ' Step2. Event Page Read.
            RdEvntNum = 1
            ' 1 Page(2048Byte) : 64Count
            Call SetPrgrssBrVal(True, 64, 32, 7, 0)
            TlStrp_ReadState.Text = languageDict("EventReadStarted")

            ' Pages 0 to 6 are selected and read in turn. Any failed select or read stops the
            ' whole operation and returns that result code.
            For PageIx = 0 To 6
                FnRetVal = SelectEvntPage(PageIx)
                ' The pause comes after selecting a page and before reading the page's registers.
                Delay100ms(2)
                If FnRetVal = 1 Then
                    Call SetMBVars(3072, 64, 32)                        ' Addr, Length
                    FnRetVal = Glb_ReadHoldingRegister()
                    If FnRetVal = 1 Then
                        For lngv = 0 To (MBRdRegBufIx - 1)
                            ' Copies every word the last read returned (MBRdRegBufIx of them),
                            ' placing page p at offset p * 2048.
                            evntCtrl(PageIx * 2048 + lngv) = MBRdRegBuf(lngv)
                        Next
                    Else
                        Btn_Scd_Evnt_Read.Enabled = True
                        Call SetPrgrssBrVal(False, 64, 32, 1, 0)
                        TlStrp_ReadState.Text = languageDict("EventReadFail")
                        Return FnRetVal
                    End If

                Else
                    Btn_Scd_Evnt_Read.Enabled = True
                    Call SetPrgrssBrVal(False, 64, 32, 1, 0)
                    TlStrp_ReadState.Text = languageDict("EventReadFail")
                    Return FnRetVal
                End If
            Next
            Call SetPrgrssBrVal(False, 64, 32, 1, 0)

            ' Step3. Event Data Parsing and Display..
            TlStrp_ReadState.Text = languageDict("EventReadFinished")
            ' The short sleep and DoEvents let the status strip show the finished text before the
            ' long parse loop starts.
            System.Threading.Thread.Sleep(20)
            System.Windows.Forms.Application.DoEvents()

            Frmtd = 0

            ' Walks backwards from the pointer, wrapping at 0, so the newest record comes first.
            ' With a pointer of 5 the order is records 4, 3, 2, 1, 0, 399, 398 and so on, 400 in
            ' all.
            For lngv = 0 To 399
                evntIx = evntIx - 1
                If evntIx < 0 Then evntIx = 399
                ' Each record is 32 words, so record 399 starts at word 12768 of the page buffer.
                lngt = evntIx * 32
                For RdIx = 0 To 31
                    EvntReadBuf(RdIx) = evntCtrl(lngt + RdIx)
                Next

                ' Since the grid was cleared, lngv always equals the number of rows already added.
                ' The new row therefore lands at index lngv, which is where SetAllEvntDataGrid
                ' writes.
                Call SetDataGridRow(1, lngv)  ' Create Row

                ' Event Added package
                Call SetAllEvntDataGrid(lngv)

                ' Lets the form repaint and process input between records during the 400-record
                ' loop.
                System.Windows.Forms.Application.DoEvents()
            Next

            Btn_Scd_Evnt_Read.Enabled = True
            Btn_Scd_Evnt_Write.Enabled = True

            Return (1)
        Catch ex As Exception
            Btn_Scd_Evnt_Read.Enabled = True
            Call SetPrgrssBrVal(False, 64, 32, 1, 0)
            Return (0)
        End Try
    End Function
#End Region

#Region "Data GridView Control Function"

    ''' <summary>
    ''' Appends RowNum rows and fills each new row's event number cell with a three-digit, 1-based
    ''' number. Any exception is swallowed, so rows added before a failure remain.
    ''' </summary>
    Public Sub SetDataGridRow(ByVal RowNum As Integer, ByVal RowIx As Integer)
        Dim i As Integer
        Try
            i = 0
            ' Add the Row
            For i = 0 To RowNum - 1
                DtGrdVw_Event.Rows.Add()
                ' Indexing by RowIx + i assumes RowIx equals the row count before this call. RowIx
                ' 0 gives "001", and 399 gives "400".
                DtGrdVw_Event.Rows(RowIx + i).Cells("DtGrd_Col_EventNo").Value = String.Format("{0:000}", RowIx + 1 + i)
            Next
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "Event Data DataGrid Mapping Function"

    ' D200MK2
    Public Sub SetAllEvntDataGrid(ByVal EvntNumOffs As Integer)
        ' Decodes RdEvntNum 32-word records from EvntReadBuf into grid rows starting at
        ' EvntNumOffs. Any exception after the event cell is written ends the routine silently and
        ' leaves that row's remaining cells unset.
        Dim ErrStr As String
        Dim MyBgRead As Integer
        Dim EvCode, mytQ As Integer
        Dim EvSgCode As SByte
        Dim DDpa As Integer
        Dim DDpaf As Double
        Dim numstr As Integer
        Dim rowcode, i, j, j1 As Integer
        Dim sAddCWord As String
        Dim HexMAC As Long
        Dim Frmtd As Integer
        Try

            ErrStr = ""
            MyBgRead = 0
            EvCode = 0
            rowcode = 0
            j = 0
            EvSgCode = 0

            ' Event Offset Mapping - Ver3.38
            ' Event Signed / Unsigned processing

            ' Event Offset Mapping
            For j = 0 To RdEvntNum - 1

                ' i is the record's first word. GetAllEvents sets RdEvntNum to 1, so there only j
                ' = 0 and i = 0 occur.
                i = j * 32
                ErrStr = ""
                ' Store Event Data FirstWord
                If ((EvntReadBuf(i) <> &HFFFF) And (EvntReadBuf(i + 1) <> &HFFFF)) Then
                    ' A record is decoded only when neither word 0 nor word 1 is 0xFFFF. Otherwise
                    ' it is shown as empty.
                    MyBgRead = EvntReadBuf(i)
                    sAddCWord = Nothing
                    ' Bit 15 of word 0 is a flag that adds an extra EvntGensDevice(1) line. It is
                    ' cleared before the code is classified.
                    If (MyBgRead And &H8000) Then
                        sAddCWord = EvntGensDevice(1)
                        MyBgRead = MyBgRead And &H7FFF
                    End If

                    ' Codes below 0x300 select the alarm group from their high byte. For example,
                    ' 0x0105 uses EvntAlrmCode(1) and passes the full code to
                    ' EventRecordsInputFunctionTest for the second line.
                    If (MyBgRead < &H300) Then
                        ErrStr = EvntAlrmCode(MyBgRead \ &H100) & vbCrLf
                        ErrStr += EventRecordsInputFunctionTest(MyBgRead)
                    ElseIf (MyBgRead = &H800) Then
                        ErrStr = EvntCode(0)
                    ElseIf (MyBgRead = &H1000) Then
                        ErrStr = EvntCode(1)
                    ElseIf ((MyBgRead >= &H1001) And (MyBgRead <= &H1010)) Then
                        mytQ = MyBgRead - &H1001
                        If (mytQ < 0 Or mytQ > &HF) Then
                            mytQ = &HF
                        End If
                        ErrStr = EvntCode(2) & vbCrLf
                        ErrStr += EvntPGmPswLvlCode(mytQ)
                    ElseIf (MyBgRead = &H2000) Then
                        ErrStr = EvntCode(3)
                    ElseIf (MyBgRead = &H2001) Then
                        ErrStr = EvntCode(4)
                    ElseIf (MyBgRead = &H2002) Then
                        ErrStr = EvntCode(5)
                    ElseIf (MyBgRead = &H2003) Then
                        ErrStr = EvntCode(6)
                    ElseIf (MyBgRead = &H2004) Then
                        ErrStr = EvntCode(7)
                    ElseIf (MyBgRead = &H2005) Then
                        ErrStr = EvntCode(8)
                    ElseIf (MyBgRead = &H2006) Then
                        ErrStr = EvntCode(9)
                    ElseIf (MyBgRead = &H2007) Then
                        ErrStr = EvntCode(10)
                    End If
                    ' A code that matches no branch leaves the event text empty, apart from the
                    ' flag line when bit 15 was set.
                    If (Not (sAddCWord Is Nothing)) Then ErrStr += vbCrLf & sAddCWord

                    ' data setting for each row, column
                    Try
                        ' If building or storing the text throws, the cell shows the localized
                        ' "Error" text and decoding goes on.
                        DtGrdVw_Event.Rows(EvntNumOffs + j).Cells("DtGrd_Col_Event").Value = ErrStr
                    Catch ex As Exception
                        DtGrdVw_Event.Rows(EvntNumOffs + j).Cells("DtGrd_Col_Event").Value = languageDict("Error")
                    End Try


                    ' Event Date
                    MyBgRead = EvntReadBuf(i + 1)

                    ' Word 1 packs the time as hours in bits 15-11, minutes in bits 10-5 and
                    ' seconds/2 in bits 4-0. For example, 0x6A2F gives 13, 17 and 15 * 2, which is
                    ' "13.17.30".
                    numstr = MyBgRead >> 11 And &H1F
                    ErrStr = String.Format("{0:00}.", numstr)

                    numstr = MyBgRead >> 5 And &H3F
                    ErrStr += String.Format("{0:00}.", numstr)

                    numstr = (MyBgRead And &H1F) << 1
                    sAddCWord = ErrStr + String.Format("{0:00}", numstr)

                    ' Word 2 packs the day in bits 4-0, the month in bits 8-5 and the year since
                    ' 2000 in bits 15-9. It is shown as day.month.four-digit year.
                    MyBgRead = EvntReadBuf(i + 2)
                    numstr = MyBgRead And &H1F
                    ErrStr = String.Format("{0:00}.", numstr)
                    numstr = MyBgRead >> 5 And &HF
                    ErrStr += String.Format("{0:00}.", numstr)
                    numstr = (MyBgRead >> 9 And &H7F) + 2000
                    ErrStr += String.Format("{0:00}", numstr)

                    ' The cell shows the date line first and the time line below it.
                    ErrStr += vbCrLf & sAddCWord

                    DtGrdVw_Event.Rows(EvntNumOffs + j).Cells("DtGrd_Col_Date").Value = ErrStr


                    ' Event Mode
                    MyBgRead = EvntReadBuf(i + 3)
                    ' The low byte of word 3 holds the mode. The values 1, 2, 4 and 8 pick entries
                    ' 0 to 3 of ModeStringTbl, and any other value gives the unknown-mode text.
                    EvCode = MyBgRead And &HFF
                    If (EvCode = 1) Then
                        ErrStr = ModeStringTbl(0)
                    ElseIf (EvCode = 2) Then
                        ErrStr = ModeStringTbl(1)
                    ElseIf (EvCode = 4) Then
                        ErrStr = ModeStringTbl(2)
                    ElseIf (EvCode = 8) Then
                        ErrStr = ModeStringTbl(3)
                    Else
                        ErrStr = languageDict("UnknownMode")
                    End If

                    DtGrdVw_Event.Rows(EvntNumOffs + j).Cells("DtGrd_Col_Mode").Value = ErrStr

                    ' Event Status
                    rowcode = MyBgRead >> 8 And &HFF
                    ' The status index is the high byte of word 3, so it can reach 255. Indexes
                    ' past the table are clamped to its last entry.
                    If (rowcode >= EventStatStringTbl.Length) Then
                        rowcode = EventStatStringTbl.Length - 1
                    End If
                    ErrStr = EventStatStringTbl(rowcode).Trim

                    DtGrdVw_Event.Rows(EvntNumOffs + j).Cells("DtGrd_Col_State").Value = ErrStr


                    ' Generator Voltage
                    MyBgRead = EvntReadBuf(i + 4)
                    ' Words 4 to 6 are the phase voltages, zero-padded to three digits. Larger
                    ' values print with all their digits.
                    ErrStr = String.Format("L1 : {0:000} V", MyBgRead) & vbCrLf

                    MyBgRead = EvntReadBuf(i + 5)
                    ErrStr += String.Format("L2 : {0:000} V", MyBgRead) & vbCrLf

                    MyBgRead = EvntReadBuf(i + 6)
                    ErrStr += String.Format("L3 : {0:000} V", MyBgRead)

                    DtGrdVw_Event.Rows(EvntNumOffs + j).Cells("DtGrd_Col_GVolt").Value = ErrStr


                    ' Generator Current
                    MyBgRead = EvntReadBuf(i + 7)
                    ErrStr = String.Format("L1 : {0:0000} A", MyBgRead) & vbCrLf

                    MyBgRead = EvntReadBuf(i + 8)
                    ErrStr += String.Format("L2 : {0:0000} A", MyBgRead) & vbCrLf

                    MyBgRead = EvntReadBuf(i + 9)
                    ErrStr += String.Format("L3 : {0:0000} A", MyBgRead)

                    DtGrdVw_Event.Rows(EvntNumOffs + j).Cells("DtGrd_Col_GCur").Value = ErrStr


                    ' Generator Power Factor
                    MyBgRead = EvntReadBuf(i + 10)

                    ' The power factor is the low byte of word 10 as a signed hundredth. Positive
                    ' values are capped at MBPollTimeMin, and negative values are limited to -100.
                    ' If the conversion throws, the cell gets "0.00".
                    Try
                        ' Convert to byte with wrap-around logic
                        Dim byteValue As Byte = Convert.ToByte(MyBgRead Mod 256)

                        ' Determine sign and assign to SByte with sign handling
                        Dim EvSbCode1 As SByte
                        If byteValue < 128 Then
                            ' Positive value
                            If byteValue > MBPollTimeMin Then
                                byteValue = MBPollTimeMin
                            End If
                            EvSbCode1 = CType(byteValue, SByte)
                        Else
                            ' Negative value, limited to -100
                            If byteValue - 256 < -100 Then
                                byteValue = 156
                            End If
                            EvSbCode1 = CType(byteValue - 256, SByte)
                        End If
                        EvSgCode = EvSbCode1
                        ' For example, a byte of 0xA6 (166) becomes -90, which is shown as
                        ' "-0.90".
                        ErrStr = String.Format("{0:0.00}", EvSgCode / 100)
                        DtGrdVw_Event.Rows(EvntNumOffs + j).Cells("DtGrd_Col_GPf").Value = ErrStr
                    Catch ex As Exception
                        ' Fallback to a default value if conversion fails
                        DtGrdVw_Event.Rows(EvntNumOffs + j).Cells("DtGrd_Col_GPf").Value = "0.00"
                    End Try

                    ' Generator Frequency
                    numstr = MyBgRead >> 8 And &HFF
                    ' The frequency spans two words: the high byte of word 10 is its low byte, and
                    ' the low byte of word 11 is its high byte.
                    MyBgRead = EvntReadBuf(i + 11)
                    numstr = numstr + (MyBgRead << 8 And &HFF00)

                    ' Integer division drops the last digit before dividing by 10, so a raw value
                    ' of 5003 gives 500 and then "50.0 Hz".
                    ErrStr = String.Format("{0:00.0} Hz", (numstr \ 10) / 10)

                    DtGrdVw_Event.Rows(EvntNumOffs + j).Cells("DtGrd_Col_GFrq").Value = ErrStr


                    ' Generator Oil Pressure
                    numstr = MyBgRead >> 8 And &HFF
                    ' The oil pressure is the high byte of word 11 in tenths of a bar. 0xFF marks
                    ' a missing reading.
                    If (numstr = &HFF) Then
                        ErrStr = ".... Bar" & vbCrLf & ".... Psi"
                    Else
                        ErrStr = String.Format("{0:00.0} Bar", numstr / 10) & vbCrLf

                        ' For example, a raw value of 45 gives "04.5 Bar" and 45 * 14.503795 / 10,
                        ' which is "065.3 Psi".
                        ErrStr += String.Format("{0:000.0} Psi", (numstr * 14.503795) / 10)
                    End If

                    DtGrdVw_Event.Rows(EvntNumOffs + j).Cells("DtGrd_Col_OilPrs").Value = ErrStr

                    ' Engine Temp
                    MyBgRead = EvntReadBuf(i + 12)
                    ' The low byte is sign-extended: 0xF6 XOR 0x80 = 0x76, and 0x76 - 0x80 = -10.
                    ' A value of 0x7F (127) marks a missing reading.
                    EvSgCode = CSByte(((MyBgRead And &HFF) Xor &H80) - &H80)
                    If (EvSgCode = &H7F) Then
                        ErrStr = ".... °C" & vbCrLf & ".... °F"
                    Else
                        ' Each temperature step is 2 °C, so a raw value of -10 means -20 °C.
                        DDpa = (EvSgCode * 2)

                        ErrStr = String.Format("{0:000} °C", DDpa) & vbCrLf

                        ' The °F value uses integer math: 90 °C gives 90 * 18 \ 10 + 32 = 194 °F.
                        ErrStr += String.Format("{0:000} °F", (DDpa * 18 \ 10) + 32)
                    End If

                    DtGrdVw_Event.Rows(EvntNumOffs + j).Cells("DtGrd_Col_EngTemp").Value = ErrStr


                    ' Fuel Level
                    numstr = MyBgRead >> 8 And &HFF
                    ' The fuel level is the high byte of word 12 in percent. 0xFF marks a missing
                    ' reading.
                    If (numstr = &HFF) Then
                        ErrStr = ".... %"
                    Else
                        ErrStr = String.Format("{0:00} %", numstr)
                    End If
                    DtGrdVw_Event.Rows(EvntNumOffs + j).Cells("DtGrd_Col_FlLvl").Value = ErrStr


                    ' Oil Temp
                    MyBgRead = EvntReadBuf(i + 13)
                    ' The oil temperature uses the same signed 2-degree encoding as the engine
                    ' temperature, taken from the low byte of word 13.
                    EvSgCode = CSByte(((MyBgRead And &HFF) Xor &H80) - &H80)
                    If (EvSgCode = &H7F) Then
                        ErrStr = ".... °C" & vbCrLf & ".... °F"
                    Else
                        DDpa = (EvSgCode * 2)

                        ErrStr = String.Format("{0:000} °C", DDpa) & vbCrLf

                        ErrStr += String.Format("{0:000} °F", (DDpa * 18 \ 10) + 32)

                    End If
                    DtGrdVw_Event.Rows(EvntNumOffs + j).Cells("DtGrd_Col_OilTemp").Value = ErrStr

                    ' Engine Speed
                    numstr = MyBgRead >> 8 And &HFF
                    MyBgRead = EvntReadBuf(i + 14)
                    ' The engine speed spans two words: the high byte of word 13 is its low byte,
                    ' and the low byte of word 14 is its high byte.
                    numstr = numstr + (MyBgRead << 8 And &HFF00)

                    ErrStr = String.Format("{0:0000} Rpm", numstr)

                    DtGrdVw_Event.Rows(EvntNumOffs + j).Cells("DtGrd_Col_EngSpd").Value = ErrStr

                    ' Battery Voltage
                    numstr = MyBgRead >> 8 And &HFF
                    MyBgRead = EvntReadBuf(i + 15)
                    ' The battery voltage is built the same way, from the high byte of word 14 and
                    ' the low byte of word 15.
                    numstr = numstr + (MyBgRead << 8 And &HFF00)

                    ' For example, a raw value of 2785 gives 2785 \ 10 = 278 and then "27.8 Vdc".
                    ErrStr = String.Format("{0:00.0} Vdc", (numstr \ 10) / 10)

                    DtGrdVw_Event.Rows(EvntNumOffs + j).Cells("DtGrd_Col_BatVolt").Value = ErrStr

                    ' Charge Voltage
                    numstr = MyBgRead >> 8 And &HFF

                    ' The charge voltage is the high byte of word 15, shown as a whole number
                    ' followed by ".0".
                    ErrStr = String.Format("{0:00.0} Vdc", CDbl(numstr))
                    DtGrdVw_Event.Rows(EvntNumOffs + j).Cells("DtGrd_Col_ChrgVlt").Value = ErrStr


                    ' Canopy Temp
                    MyBgRead = EvntReadBuf(i + 16)
                    ' The canopy temperature (low byte) and the ambient temperature (high byte)
                    ' share word 16 and use the same signed 2-degree encoding.
                    EvSgCode = CSByte(((MyBgRead And &HFF) Xor &H80) - &H80)
                    If (EvSgCode = &H7F) Then
                        ErrStr = ".... °C" & vbCrLf & ".... °F"
                    Else
                        DDpa = (EvSgCode * 2)
                        ErrStr = String.Format("{0:000} °C", DDpa) & vbCrLf

                        ErrStr += String.Format("{0:000} °F", (DDpa * 18 \ 10) + 32)

                    End If
                    DtGrdVw_Event.Rows(EvntNumOffs + j).Cells("DtGrd_Col_CnpyTemp").Value = ErrStr

                    ' Ambient Temp
                    EvSgCode = CSByte((((MyBgRead >> 8) And &HFF) Xor &H80) - &H80)
                    If (EvSgCode = &H7F) Then
                        ErrStr = ".... °C" & vbCrLf & ".... °F"
                    Else
                        DDpa = (EvSgCode * 2)
                        ErrStr = String.Format("{0:000} °C", DDpa) & vbCrLf

                        ErrStr += String.Format("{0:000} °F", (DDpa * 18 \ 10) + 32)

                    End If
                    DtGrdVw_Event.Rows(EvntNumOffs + j).Cells("DtGrd_Col_AmbTemp").Value = ErrStr


                    ' GPowerKw
                    MyBgRead = EvntReadBuf(i + 17)
                    ' Word 17 is read as a signed 16-bit value, so 0xFFF6 becomes 65526 - 65536 =
                    ' -10, which is "-0010 kW".
                    If ((MyBgRead And &H8000) <> 0) Then
                        MyBgRead = MyBgRead - 65536
                    End If

                    ErrStr = String.Format("{0:0000} kW", MyBgRead)
                    DtGrdVw_Event.Rows(EvntNumOffs + j).Cells("DtGrd_Col_GWatt").Value = ErrStr


                    ' Mains Voltage
                    MyBgRead = EvntReadBuf(i + 20)
                    ' Words 20 to 22 hold the mains phase voltages, in the same form as the
                    ' generator voltages.
                    ErrStr = String.Format("L1 : {0:000} V", MyBgRead) & vbCrLf

                    MyBgRead = EvntReadBuf(i + 21)
                    ErrStr += String.Format("L2 : {0:000} V", MyBgRead) & vbCrLf

                    MyBgRead = EvntReadBuf(i + 22)
                    ErrStr += String.Format("L3 : {0:000} V", MyBgRead)
                    DtGrdVw_Event.Rows(EvntNumOffs + j).Cells("DtGrd_Col_MVolt").Value = ErrStr


                    ' Mains Frequency
                    MyBgRead = EvntReadBuf(i + 23)
                    ' The mains frequency in word 23 uses the same truncate-then-divide scaling as
                    ' the generator frequency.
                    ErrStr = String.Format("{0:00.0} Hz", (MyBgRead \ 10) / 10)
                    DtGrdVw_Event.Rows(EvntNumOffs + j).Cells("DtGrd_Col_MFrq").Value = ErrStr

                    ' J1939
                    MyBgRead = ((EvntReadBuf(i + 26) And &HFF) << 8) + ((EvntReadBuf(i + 25) >> 8) And &HFF)
                    ' The SPN combines the low byte of word 26, as its high byte, with the high
                    ' byte of word 25.
                    ErrStr = String.Format("{0:00000}", MyBgRead)
                    DtGrdVw_Event.Rows(EvntNumOffs + j).Cells("DtGrd_Col_SPN").Value = ErrStr

                    ' The FMI is the high byte of word 26.
                    MyBgRead = (EvntReadBuf(i + 26) >> 8) And &HFF
                    ErrStr = String.Format("{0:000}", MyBgRead)
                    DtGrdVw_Event.Rows(EvntNumOffs + j).Cells("DtGrd_Col_FMI").Value = ErrStr

                    ' Air Differential Pressure
                    MyBgRead = EvntReadBuf(i + 27)
                    ' Word 27 is in tenths of a kPa. For example, 250 gives 25.0 kPa, 0.250 Bar
                    ' and 3.625 Psi.
                    DDpaf = MyBgRead / 10

                    ErrStr = String.Format("{0:0.000} Bar", DDpaf * 0.01) & vbCrLf
                    ErrStr = ErrStr + String.Format("{0:0.000} Psi", DDpaf * 0.145) & vbCrLf
                    ErrStr += String.Format("{0:0.0} kPa", DDpaf)

                    DtGrdVw_Event.Rows(EvntNumOffs + j).Cells("DtGrd_Col_AirDifPrs").Value = ErrStr

                    ' Ambient Air Temperature
                    MyBgRead = EvntReadBuf(i + 28)
                    ' The ambient air and exhaust gas temperatures in words 28 and 29 are whole
                    ' degrees Celsius, with no sign or missing-value handling.
                    ErrStr = String.Format("{0:000} °C", MyBgRead) & vbCrLf
                    ErrStr += String.Format("{0:000} °F", (MyBgRead * 18 \ 10) + 32)

                    DtGrdVw_Event.Rows(EvntNumOffs + j).Cells("DtGrd_Col_AmbAirTemp").Value = ErrStr

                    ' Exhaust Gas Temperature
                    MyBgRead = EvntReadBuf(i + 29)
                    ErrStr = String.Format("{0:000} °C", MyBgRead) & vbCrLf
                    ErrStr += String.Format("{0:000} °F", (MyBgRead * 18 \ 10) + 32)

                    DtGrdVw_Event.Rows(EvntNumOffs + j).Cells("DtGrd_Col_ExGasTemp").Value = ErrStr

                    ' Engine Run Hours
                    HexMAC = 0
                    ' The run hours form a 32-bit value in hundredths of an hour, with word 31 as
                    ' the high half. For example, word 31 = 1 and word 30 = 34464 give 100000,
                    ' which is "01000.0 hr".
                    HexMAC = EvntReadBuf(i + 31) * 65536 + EvntReadBuf(i + 30)

                    ErrStr = String.Format("{0:00000.0} hr", Decimal.Divide(HexMAC, 100))
                    DtGrdVw_Event.Rows(EvntNumOffs + j).Cells("DtGrd_Col_EngRunHours").Value = ErrStr

                Else
                    ' Event None
                    ErrStr = languageDict("EventRecordEmpty")
                    ' For an empty record, the event cell gets the localized empty text.
                    DtGrdVw_Event.Rows(EvntNumOffs + j).Cells("DtGrd_Col_Event").Value = ErrStr

                    ' Every column from index 2 onward shows "....". Columns 0 and 1 keep their
                    ' values.
                    For j1 = 2 To DtGrdVw_Event.ColumnCount - 1
                        DtGrdVw_Event.Rows(EvntNumOffs + j).Cells(j1).Value = "...."
                    Next

                    If (j = 2) Then
                        Frmtd = 3
                    End If
                End If

            Next

        Catch ex As Exception
        End Try
    End Sub

#End Region

End Class
End Namespace
