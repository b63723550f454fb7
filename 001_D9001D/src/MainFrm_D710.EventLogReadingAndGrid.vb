' Reads the engine's event log over Modbus, decodes each 32-word record into a row of the event
' DataGridView, and writes that grid out as a fixed-width text report. GetAllEvents first reads
' the index of the last stored event and then reads seven register pages into a local array. It
' then walks 400 records newest first, copying each into the shared EvntReadBuf, adding a numbered
' row with SetDataGridRow and filling that row with SetAllEvntDataGrid, so the row index and the
' buffer contents must stay in step. EventListSaveToText reads the filled grid back and asks
' EvntWrFormatter for each column's width and underline by column name.
Imports System.IO
Imports System.IO.Ports

Namespace D9001D
Partial Public Class MainFrm_D710
    Inherits System.Windows.Forms.Form

#Region "Event Access Functions - Saves the event data into a file"

    ''' <summary>
    ''' Writes a heading block and then the grid as right-aligned fixed-width columns, with widths
    ''' from EvntWrFormatter, and returns True once the whole file is written. A cell value longer
    ''' than its column width is written in full, so that row runs wider than the header.
    ''' </summary>
    Public Function EventListSaveToText(ByVal filename As String, ByVal Dgv As System.Windows.Forms.DataGridView) As Boolean
        Dim FmtStr As String = ""
        Dim SubLine As String = ""
        Dim ColName As String = ""
        Dim FrmtDummy As String = ""
        Dim SubLineDummy As String = ""
        Dim ClmInd As Integer, RowInd As Integer, CellStr As String
        Dim wf As StreamWriter = Nothing

        Try
            ' Opened in overwrite mode, so saving to an existing file replaces the old content.
            ' UTF-8 keeps the ° signs of the temperature cells.
            wf = New StreamWriter(filename, False, System.Text.Encoding.UTF8)
            ' Labels are right-aligned in 20 characters and values left-aligned in 25, so the
            ' colons line up. Date and time both come from FileSaveTime, formatted as dd.MM.yy and
            ' HH.mm.ss.
            FmtStr = String.Format("{0,20}{1,-25}", "Device Type : ", DeviceTypNm(DeviceType))
            wf.WriteLine(FmtStr)
            FmtStr = String.Format("{0,20}{1,-25}", "Device Address : ", MBVariable.MBSlvAddrVar)
            wf.WriteLine(FmtStr)
            FmtStr = String.Format("{0,20}{1,-25:dd.MM.yy}", "File Save Date : ", FileSaveTime)
            wf.WriteLine(FmtStr)
            FmtStr = String.Format("{0,20}{1,-25:HH.mm.ss}", "File Save Time : ", FileSaveTime)
            wf.WriteLine(FmtStr)
            wf.WriteLine()
            FmtStr = ""
            CellStr = ""
            ColName = ""

            ''Extract the header strings and formats..
            For ClmInd = 0 To Dgv.Columns.Count - 1
                ' The names are crossed: SubLine collects the header texts and FmtStr collects the
                ' "=" underlines. Each column is padded to its width and followed by one space.
                ColName = Dgv.Columns(ClmInd).Name
                EvntWrFormatter(ColName, FrmtDummy, SubLineDummy)
                SubLine += String.Format(FrmtDummy, Dgv.Columns(ClmInd).HeaderText) + " "
                FmtStr += String.Format(FrmtDummy, SubLineDummy) + " "
            Next

            ' The header block is underline, header texts, underline and a blank line, and the
            ' same block is repeated after every 25 data rows.
            wf.WriteLine(FmtStr)
            wf.WriteLine(SubLine)
            wf.WriteLine(FmtStr)
            wf.WriteLine()

            ''Extract the event informations to the file .
            ''-------------------------------------------------------------------------------------------------------
            Dim PageLevelCnt As Integer = 0
            Dim EvntDataLine As String

            ' The loop stops at RowCount - 2, so the grid's last row is not written.
            For RowInd = 0 To Dgv.RowCount - 2
                EvntDataLine = ""
                For ClmInd = 0 To Dgv.Columns.Count - 1
                    ' A cell with no Value is written as an empty field.
                    CellStr = Convert.ToString(Dgv.Rows(RowInd).Cells(ClmInd).Value)
                    Dim TestStr As String = CellStr
                    ColName = Dgv.Columns(ClmInd).Name

                    ''Replace the new line characters with a seperator
                    Do While TestStr.Contains(vbCrLf)
                        ' Cells hold multi-line text, such as the three phase voltages, so each CR
                        ' LF pair becomes one space to keep a record on one line. InStr is
                        ' 1-based: for "AB"+CRLF+"C" it returns 3, Substring(0, 2) keeps "AB" and
                        ' Substring(4, 1) keeps "C", giving "AB C".
                        PageLevelCnt = InStr(TestStr, vbCrLf)
                        TestStr = TestStr.Substring(0, PageLevelCnt - 1) + " " + TestStr.Substring(PageLevelCnt + 1, TestStr.Length - PageLevelCnt - 1)
                    Loop

                    EvntWrFormatter(ColName, FrmtDummy, SubLineDummy)
                    EvntDataLine += String.Format(FrmtDummy, TestStr) + " "
                Next
                wf.WriteLine(EvntDataLine)
                ' (RowInd + 1) Mod 25 = 0 after rows 24, 49 and so on, so each page of 25 rows
                ' gets its own header block.
                If (((RowInd + 1) Mod 25) = 0) Then
                    wf.WriteLine()
                    wf.WriteLine(FmtStr)
                    wf.WriteLine(SubLine)
                    wf.WriteLine(FmtStr)
                    wf.WriteLine()
                End If
            Next
            ''----------------------------------------------------------------------------------------------------------

            wf.Close()
        Catch ex As Exception
            ' Any failure closes the file, shows the message and returns False; True means every row
            ' was written.
            If wf IsNot Nothing Then wf.Close()
            MsgBox(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, MainControlModule.languageDict("EventsSaveToFile"))
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Returns two values through its ByRef arguments, both sized by a width W picked from the
    ''' column name. The first is a composite format "{0,W}" that right-aligns to W characters, and
    ''' the second is a string of W "=" characters. Example: "DtGrd_Col_EventNo" gives "{0,10}" and
    ''' ten "=". An unknown name leaves W at 0, giving "{0,0}", which adds no padding, and an empty
    ''' underline.
    ''' </summary>
    Public Sub EvntWrFormatter(ByVal DtGrdName As String, ByRef StrFrmt As String, ByRef SubLine As String)

        Dim ClmWidth As Integer
        Try
            Dim sb As New System.Text.StringBuilder()
            '''Load the column contents with 0 , If later we add new collumn without adding the format then program will work without crash.
            '''Load the writing formats or each column
            '''
            ClmWidth = 0
            Select Case DtGrdName
                Case "DtGrd_Col_EventNo"
                    ClmWidth = 10
                Case "DtGrd_Col_Event"
                    ClmWidth = 55
                Case "DtGrd_Col_Date"
                    ClmWidth = 25
                Case "DtGrd_Col_Mode"
                    ClmWidth = 25
                Case "DtGrd_Col_State"
                    ClmWidth = 30
                Case "DtGrd_Col_GVolt"
                    ClmWidth = 50
                Case "DtGrd_Col_GCur"
                    ClmWidth = 50
                Case "DtGrd_Col_GFrq"
                    ClmWidth = 25
                Case "DtGrd_Col_GWatt"
                    ClmWidth = 30
                Case "DtGrd_Col_GPf"
                    ClmWidth = 25
                Case "DtGrd_Col_OilPrs"
                    ClmWidth = 30
                Case "DtGrd_Col_EngTemp"
                    ClmWidth = 30
                Case "DtGrd_Col_FlLvl"
                    ClmWidth = 25
                Case "DtGrd_Col_OilTemp"
                    ClmWidth = 30
                Case "DtGrd_Col_CnpyTemp"
                    ClmWidth = 30
                Case "DtGrd_Col_AmbTemp"
                    ClmWidth = 30
                Case "DtGrd_Col_EngSpd"
                    ClmWidth = 25
                Case "DtGrd_Col_BatVolt"
                    ClmWidth = 25
                Case "DtGrd_Col_AirDifPrs"
                    ClmWidth = 50
                Case "DtGrd_Col_AmbAirTemp"
                    ClmWidth = 30
                Case "DtGrd_Col_ExGasTemp"
                    ClmWidth = 30
                Case "DtGrd_Col_EngRunHours"
                    ClmWidth = 30
                Case "DtGrd_Col_SPN"
                    ClmWidth = 30
                Case "DtGrd_Col_FMI"
                    ClmWidth = 30
                Case "DtGrd_Col_MVolt"
                    ClmWidth = 50
                Case "DtGrd_Col_MFrq"
                    ClmWidth = 25
                Case "DtGrd_Col_ChrgVlt"
                    ClmWidth = 25
            End Select
            StrFrmt = "{0," + ClmWidth.ToString + "}"
            ' StringBuilder.Insert with a count inserts "=" ClmWidth times into the empty builder.
            SubLine = sb.Insert(0, "=", ClmWidth).ToString
        Catch ex As Exception
            Dim TestMode As Boolean = False
            If TestMode Then MsgBox("EvntWrFormatter() : ---> " & ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

#End Region

#Region "READ ALL EVENTS FROM ENGINE"

    ''' <summary>
    ''' Returns 1 when all seven pages were read and 400 rows shown. A failed register or page read
    ''' returns that call's non-1 status, and an exception returns 0. On each of these failure paths
    ''' only the Read button is enabled again, while Write stays disabled.
    ''' </summary>
    Private Function GetAllEvents() As Byte
        Dim ReadState As Byte = 0
        Dim PageReadState As Byte = 0
        Dim PageLevelCnt As Integer = 0
        Dim ReadDataLevel As Integer = 0
        Dim ReadOKInd As Integer = 0, EvntRdCnt As Integer = 0
        Dim EventData(14336) As UShort
        Dim EvntReadGrpStart As Integer = 0

        Try
            Btn_Scd_Evnt_Write.Enabled = False
            Btn_Scd_Evnt_Read.Enabled = False

            ' The first value of this one-register read is taken as the index of the last stored
            ' event. Only 1 to MaxEventNum is accepted; anything else starts the walk at 0, which
            ' the wrap below turns into record 399.
            MBVariable.SetMBVars(11169, 1, 1)
            ReadState = MBVariable.Glb_ReadHoldingRegister()
            If ReadState = 1 Then
                LastEventIx = MBVariable.MBRdRegBuf(0)
                If ((LastEventIx > 0) And (LastEventIx <= MaxEventNum)) Then
                    EvntRdCnt = LastEventIx
                Else
                    EvntRdCnt = 0
                End If
            Else
                Btn_Scd_Evnt_Read.Enabled = True
                Return ReadState
            End If

            ' Setting RdEvntNum = 1 makes each SetAllEvntDataGrid call decode exactly one 32-word
            ' record from EvntReadBuf.
            DtGrdVw_Event.Rows.Clear()
            RdEvntNum = 1
            SetPrgrssBrVal(True, 64, 32, 7, 0)
            TlStrp_ReadState.Text = MainControlModule.languageDict("EventReadStarted")

            ' Seven pages are selected in turn, and each page's registers land at PageLevelCnt *
            ' 2048 in EventData, so page 3 starts at word 6144. The array holds 14337 words, which
            ' is seven 2048-word slots plus one.
            For PageLevelCnt = 0 To 6
                PageReadState = SelectEvntPage(PageLevelCnt)

                Delay100ms(2)

                If PageReadState = 1 Then
                    MBVariable.SetMBVars(3072, 64, 32)
                    ReadState = MBVariable.Glb_ReadHoldingRegister()
                    If ReadState = 1 Then
                        ' Copies only as many words as the read returned (MBRdRegBufIx).
                        For ReadOKInd = 0 To MBVariable.MBRdRegBufIx - 1
                            EventData(PageLevelCnt * 2048 + ReadOKInd) = MBVariable.MBRdRegBuf(ReadOKInd)
                        Next
                    Else
                        Btn_Scd_Evnt_Read.Enabled = True
                        SetPrgrssBrVal(False, 64, 32, 1, 0)
                        TlStrp_ReadState.Text = MainControlModule.languageDict("EventReadFail")
                        Return ReadState
                    End If

                Else
                    Btn_Scd_Evnt_Read.Enabled = True
                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                    TlStrp_ReadState.Text = MainControlModule.languageDict("EventReadFail")
                    Return PageReadState
                End If
            Next
            SetPrgrssBrVal(False, 64, 32, 1, 0)
            TlStrp_ReadState.Text = MainControlModule.languageDict("EventReadFinished")

            ' The short sleep plus DoEvents lets the status text and progress bar repaint before
            ' the long fill loop.
            System.Threading.Thread.Sleep(20)
            System.Windows.Forms.Application.DoEvents()

            ' Walks the 400 records as a ring, newest first: the index is decremented before use
            ' and wraps from -1 to 399. With LastEventIx = 5, grid rows 0 to 4 show records 4, 3,
            ' 2, 1 and 0, and row 5 shows record 399. Each record occupies words index*32 to
            ' index*32+31 of EventData.
            ReadOKInd = 0
            For ReadDataLevel = 0 To 399
                EvntRdCnt -= 1
                If EvntRdCnt < 0 Then EvntRdCnt = 399
                EvntReadGrpStart = EvntRdCnt * 32
                For PageLevelCnt = 0 To 31
                    EvntReadBuf(PageLevelCnt) = EventData(EvntReadGrpStart + PageLevelCnt)
                Next
                ' The row is added before it is filled, because SetAllEvntDataGrid writes into row
                ' ReadDataLevel by index.
                SetDataGridRow(1, ReadDataLevel)
                SetAllEvntDataGrid(ReadDataLevel)
                ' DoEvents after each row keeps the form responsive during the 400-row fill.
                System.Windows.Forms.Application.DoEvents()
            Next

            Btn_Scd_Evnt_Read.Enabled = True
            Btn_Scd_Evnt_Write.Enabled = True
            Return 1
        Catch ex As Exception
            Dim TestMode As Boolean = False
            If TestMode Then MsgBox("GetAllEvents() : ---> " & ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MBVariable.MsgBxPrgTitleStr)
            SetPrgrssBrVal(False, 64, 32, 1, 0)
            Btn_Scd_Evnt_Read.Enabled = True
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Appends RowNum rows and numbers them with three digits starting at RowIx + 1, so row index 0
    ''' shows "001". The new rows are addressed as RowIx + k, so the grid must hold exactly RowIx
    ''' rows before the call. Any exception is swallowed.
    ''' </summary>
    Public Sub SetDataGridRow(ByVal RowNum As Integer, ByVal RowIx As Integer)
        Dim RowLevelCnt As Integer = 0

        Try
            For RowLevelCnt = 0 To RowNum - 1
                DtGrdVw_Event.Rows.Add()
                DtGrdVw_Event.Rows(RowIx + RowLevelCnt).Cells("DtGrd_Col_EventNo").Value = String.Format("{0:000}", RowIx + 1 + RowLevelCnt)
            Next
        Catch ex As Exception
            Dim TestMode As Boolean = False
            If TestMode Then MsgBox("SetDataGridRow() : ---> " & ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Decodes RdEvntNum records from EvntReadBuf, 32 words each, into grid rows starting at
    ''' EvntNumOffs, and those rows must already exist. Many fields are packed byte halves, and
    ''' EvntVal carries over from one field to the next, so the order of the reads below matters. An
    ''' exception outside the inner Try blocks ends the call with no message, leaving the remaining
    ''' cells of that row as they were.
    ''' </summary>
    Public Sub SetAllEvntDataGrid(ByVal EvntNumOffs As Integer)
        Dim EvntString As String = ""
        Dim EvntVal As Integer = 0, EvntTimeVal As Integer = 0
        Dim RowLevelCnt As Integer = 0, ClmLevelCnt As Integer = 0, DataBufInd As Integer = 0
        Dim VltString As String = ""

        Try
            Dim temp_sbyte As SByte = 0
            Dim RunHrsLng As Long
            Dim PrsrTemp As Double
            Dim EvntCodeIx As Integer
            Dim GenDevNr As String
            For RowLevelCnt = 0 To RdEvntNum - 1

                DataBufInd = RowLevelCnt * 32
                EvntString = ""
                ' A record whose first or second word is &HFFFF counts as empty. Its Event cell
                ' gets the empty-record text and every column from index 2 on gets "....".
                If (EvntReadBuf(DataBufInd) <> &HFFFF) And (EvntReadBuf(DataBufInd + 1) <> &HFFFF) Then
                    ''Event data READ
                    EvntVal = EvntReadBuf(DataBufInd)
                    GenDevNr = Nothing
                    ' Bit 15 of the code word is a flag. When it is set, the EvntGensDevice(1)
                    ' text is appended as an extra line, and the bit is cleared before matching,
                    ' so &H8102 is matched as &H102.
                    If (EvntVal And &H8000) <> 0 Then
                        GenDevNr = ModBusRam.EvntGensDevice(1)
                        EvntVal = EvntVal And &H7FFF
                    End If

                    ' Codes below &H300 use their high byte (0, 1 or 2) to pick the EvntAlrmCode
                    ' heading, and EventRecordsInputFunctionTest adds the detail line. Codes
                    ' &H2000 to &H2007 map to EvntCode(3) to EvntCode(10). A code that matches no
                    ' branch leaves the Event text empty apart from any device line.
                    If (EvntVal < &H300) Then
                        EvntString = ModBusRam.EvntAlrmCode((EvntVal \ 256)) + vbNewLine
                        EvntString += EventRecordsInputFunctionTest(EvntVal)

                    ElseIf (EvntVal = &H800) Then
                        EvntString = ModBusRam.EvntCode(0)

                    ElseIf (EvntVal = &H1000) Then
                        EvntString = ModBusRam.EvntCode(1)
                    ElseIf ((EvntVal >= &H1001) And (EvntVal <= &H1010)) Then
                        ' &H1001 to &H1010 give password-level indexes 0 to 15, so &H1003 gives 2,
                        ' and the clamp keeps the table index in range.
                        EvntCodeIx = EvntVal - &H1001
                        If ((EvntCodeIx < 0) Or (EvntCodeIx > 15)) Then EvntCodeIx = 15
                        EvntString = ModBusRam.EvntCode(2) + vbNewLine
                        EvntString += ModBusRam.EvntPGmPswLvlCode(EvntCodeIx)

                    ElseIf (EvntVal = &H2000) Then
                        EvntString = ModBusRam.EvntCode(3)
                    ElseIf (EvntVal = &H2001) Then
                        EvntString = ModBusRam.EvntCode(4)
                    ElseIf (EvntVal = &H2002) Then
                        EvntString = ModBusRam.EvntCode(5)
                    ElseIf (EvntVal = &H2003) Then
                        EvntString = ModBusRam.EvntCode(6)
                        ''--------------------------------------------------------
                    ElseIf (EvntVal = &H2004) Then
                        EvntString = ModBusRam.EvntCode(7)
                    ElseIf (EvntVal = &H2005) Then
                        EvntString = ModBusRam.EvntCode(8)
                    ElseIf (EvntVal = &H2006) Then
                        EvntString = ModBusRam.EvntCode(9)
                    ElseIf (EvntVal = &H2007) Then
                        EvntString = ModBusRam.EvntCode(10)

                    End If
                    If Not (GenDevNr Is Nothing) Then
                        EvntString += vbNewLine + GenDevNr
                    End If
                    Try
                        ' If setting the event text fails, the cell gets the localised error text
                        ' instead.
                        DtGrdVw_Event.Rows(EvntNumOffs + RowLevelCnt).Cells("DtGrd_Col_Event").Value = EvntString
                    Catch ex As Exception
                        DtGrdVw_Event.Rows(EvntNumOffs + RowLevelCnt).Cells("DtGrd_Col_Event").Value = MainControlModule.languageDict("Error")
                    End Try

                    ''-------------------------
                    EvntVal = EvntReadBuf(DataBufInd + 1)
                    ' Word 1 is the time, packed as 5 bits of hour, 6 bits of minute and 5 bits of
                    ' seconds in 2-second steps, so seconds are always even. Example: &H6B2F =
                    ' 27439 gives hour 13, minute 25 and 15 * 2 = 30 seconds, shown as "13.25.30".
                    EvntTimeVal = (EvntVal >> 11) And &H1F
                    EvntString = String.Format("{0:00}.", EvntTimeVal)

                    EvntTimeVal = (EvntVal >> 5) And &H3F
                    EvntString += String.Format("{0:00}.", EvntTimeVal)

                    EvntTimeVal = (EvntVal And &H1F) << 1
                    VltString = EvntString + String.Format("{0:00}", EvntTimeVal)

                    ' Word 2 is the date: bits 0-4 are the day, bits 5-8 the month, and bits 9-15
                    ' years added to 2000 (&H7D0). Example: (29 << 9) + (3 << 5) + 15 = 14959
                    ' gives "15.03.2029". The cell shows the date line above the time line.
                    EvntVal = EvntReadBuf(DataBufInd + 2)
                    EvntTimeVal = EvntVal And &H1F
                    EvntString = String.Format("{0:00}.", EvntTimeVal)

                    EvntTimeVal = (EvntVal >> 5) And &HF
                    EvntString += String.Format("{0:00}.", EvntTimeVal)

                    EvntTimeVal = ((EvntVal >> 9) And &H7F) + &H7D0
                    EvntString += String.Format("{0:00}", EvntTimeVal)

                    EvntString += vbNewLine + VltString
                    DtGrdVw_Event.Rows(EvntNumOffs + RowLevelCnt).Cells("DtGrd_Col_Date").Value = EvntString
                    ''------------------------------
                    EvntVal = EvntReadBuf(DataBufInd + 3)
                    ' The low byte of word 3 is a one-hot mode, where 1, 2, 4 and 8 map to
                    ' ModeStringTbl(0) to (3). Any other value, including 0 or two bits set, shows
                    ' the unknown-mode text.
                    EvntTimeVal = EvntVal And &HFF
                    If EvntTimeVal = &H1 Then
                        EvntString = ModBusRam.ModeStringTbl(0)
                    ElseIf EvntTimeVal = &H2 Then
                        EvntString = ModBusRam.ModeStringTbl(1)
                    ElseIf EvntTimeVal = &H4 Then
                        EvntString = ModBusRam.ModeStringTbl(2)
                    ElseIf EvntTimeVal = &H8 Then
                        EvntString = ModBusRam.ModeStringTbl(3)
                    Else
                        EvntString = MainControlModule.languageDict("UnknownMode")
                    End If
                    DtGrdVw_Event.Rows(EvntNumOffs + RowLevelCnt).Cells("DtGrd_Col_Mode").Value = EvntString
                    ''----------------------------------
                    EvntTimeVal = (EvntVal >> 8) And &HFF
                    ' The high byte of word 3 indexes EventStatStringTbl, and values past its end
                    ' are clamped to the last entry.
                    If EvntTimeVal >= ModBusRam.EventStatStringTbl.Length Then
                        EvntTimeVal = ModBusRam.EventStatStringTbl.Length - 1
                    End If
                    EvntString = ModBusRam.EventStatStringTbl(EvntTimeVal).Trim()
                    DtGrdVw_Event.Rows(EvntNumOffs + RowLevelCnt).Cells("DtGrd_Col_State").Value = EvntString

                    ''----------------------------------------------------------------------------------------------------------------------------------

                    EvntVal = EvntReadBuf(DataBufInd + 4)
                    ' Words 4 to 6 are the three generator phase voltages and words 7 to 9 the
                    ' currents. Each is shown as a whole number, one phase per line.
                    EvntString = String.Format("L1 : {0:000} V", EvntVal) + vbNewLine

                    EvntVal = EvntReadBuf(DataBufInd + 5)
                    EvntString += String.Format("L2 : {0:000} V", EvntVal) + vbNewLine

                    EvntVal = EvntReadBuf(DataBufInd + 6)
                    EvntString += String.Format("L3 : {0:000} V", EvntVal)
                    DtGrdVw_Event.Rows(EvntNumOffs + RowLevelCnt).Cells("DtGrd_Col_GVolt").Value = EvntString
                    ''----------------------------------
                    EvntVal = EvntReadBuf(DataBufInd + 7)
                    EvntString = String.Format("L1 : {0:0000} A", EvntVal) + vbNewLine

                    EvntVal = EvntReadBuf(DataBufInd + 8)
                    EvntString += String.Format("L2 : {0:0000} A", EvntVal) + vbNewLine

                    EvntVal = EvntReadBuf(DataBufInd + 9)
                    EvntString += String.Format("L3 : {0:0000} A", EvntVal)
                    DtGrdVw_Event.Rows(EvntNumOffs + RowLevelCnt).Cells("DtGrd_Col_GCur").Value = EvntString
                    ''-----------------------------------
                    EvntVal = EvntReadBuf(DataBufInd + 10)
                    ' The low byte of word 10 is the power factor in hundredths, read as a signed
                    ' byte. Bytes of 128 and up count as negative and are clamped at -100 (byte
                    ' 156). Example: &HB0 = 176 gives -80, shown as "-0.80". A conversion error
                    ' shows "0.00".
                    Try
                        Dim tmpTest As Byte = Convert.ToByte(EvntVal Mod 256)
                        Dim tmpSbyte As SByte
                        If tmpTest < 128 Then
                            If tmpTest > MBPollTimeMin Then tmpTest = MBPollTimeMin
                            tmpSbyte = tmpTest
                        Else
                            If tmpTest - 256 < -100 Then tmpTest = 156
                            tmpSbyte = tmpTest - 256
                        End If
                        temp_sbyte = tmpSbyte
                        EvntString = String.Format("{0:0.00}", (temp_sbyte / 100))
                        DtGrdVw_Event.Rows(EvntNumOffs + RowLevelCnt).Cells("DtGrd_Col_GPf").Value = EvntString
                    Catch ex As Exception
                        Dim dummy As Boolean = False
                        If dummy Then MessageBox.Show(ex.ToString(), "RAINBOW", MessageBoxButtons.OK)
                        DtGrdVw_Event.Rows(EvntNumOffs + RowLevelCnt).Cells("DtGrd_Col_GPf").Value = "0.00"
                    End Try
                    ' Frequency spans two words: the high byte of word 10 is its low byte and the
                    ' low byte of word 11 is its high byte. The value is in hundredths of a hertz,
                    ' and \ 10 drops the last digit, so 5003 shows "50.0 Hz".
                    EvntTimeVal = (EvntVal >> 8) And &HFF
                    EvntVal = EvntReadBuf(DataBufInd + 11)
                    EvntTimeVal += (EvntVal << 8) And &HFF00
                    EvntString = String.Format("{0:00.0} Hz", EvntTimeVal \ 10 / 10)
                    DtGrdVw_Event.Rows(EvntNumOffs + RowLevelCnt).Cells("DtGrd_Col_GFrq").Value = EvntString
                    ''-----------------------------------

                    EvntTimeVal = (EvntVal >> 8) And &HFF
                    ' EvntVal now holds word 11, whose high byte is oil pressure in tenths of a
                    ' bar, with &HFF meaning no reading. Example: 45 gives "04.5 Bar", and 45 *
                    ' 14.503795 / 10 = 65.27 shows as "065.3 Psi".
                    If EvntTimeVal = &HFF Then
                        EvntString = ".... Bar" + vbNewLine + ".... Psi"
                    Else
                        EvntString = String.Format("{0:00.0} Bar", EvntTimeVal / 10) + vbNewLine
                        EvntString += String.Format("{0:000.0} Psi", CDbl(EvntTimeVal * 14.503795) / 10.0)
                    End If
                    DtGrdVw_Event.Rows(EvntNumOffs + RowLevelCnt).Cells("DtGrd_Col_OilPrs").Value = EvntString
                    ''-----------------------------------
                    EvntVal = EvntReadBuf(DataBufInd + 12)
                    ' These temperatures are signed bytes in 2 °C steps. (b Xor &H80) - &H80
                    ' sign-extends the byte, and &H7F means no reading. Example: &H2D = 45 gives
                    ' 90 °C and 90 * 18 \ 10 + 32 = 194 °F, while &HF6 gives -20 °C and -4 °F.
                    ' Oil, canopy and ambient temperatures below use the same scheme.
                    temp_sbyte = CSByte(((EvntVal And &HFF) Xor &H80) - &H80)
                    If temp_sbyte = &H7F Then
                        EvntString = ".... °C" + vbNewLine + ".... °F"
                    Else
                        EvntTimeVal = 2 * temp_sbyte
                        EvntString = String.Format("{0:000} °C", EvntTimeVal) + vbNewLine
                        EvntString += String.Format("{0:000} °F", (EvntTimeVal * 18 \ 10 + 32))
                    End If
                    DtGrdVw_Event.Rows(EvntNumOffs + RowLevelCnt).Cells("DtGrd_Col_EngTemp").Value = EvntString
                    ''-----------------------------------
                    EvntTimeVal = (EvntVal >> 8) And &HFF
                    ' EvntVal still holds word 12 here, and its high byte is the fuel level in
                    ' percent, with &HFF meaning no reading.
                    If EvntTimeVal = &HFF Then
                        EvntString = ".... %"
                    Else
                        EvntString = String.Format("{0:00} %", EvntTimeVal)
                    End If
                    DtGrdVw_Event.Rows(EvntNumOffs + RowLevelCnt).Cells("DtGrd_Col_FlLvl").Value = EvntString
                    ''-----------------------------------
                    EvntVal = EvntReadBuf(DataBufInd + 13)
                    temp_sbyte = CSByte(((EvntVal And &HFF) Xor &H80) - &H80)
                    If temp_sbyte = &H7F Then
                        EvntString = ".... °C" + vbNewLine + ".... °F"
                    Else
                        EvntTimeVal = 2 * temp_sbyte
                        EvntString = String.Format("{0:000} °C", EvntTimeVal) + vbNewLine
                        EvntString += String.Format("{0:000} °F", (EvntTimeVal * 18 \ 10 + 32))
                    End If
                    DtGrdVw_Event.Rows(EvntNumOffs + RowLevelCnt).Cells("DtGrd_Col_OilTemp").Value = EvntString
                    ''-----------------------------------
                    EvntTimeVal = (EvntVal >> 8) And &HFF
                    ' Engine speed joins the high byte of word 13 (low part) with the low byte of
                    ' word 14 (high part), in whole rpm.
                    EvntVal = EvntReadBuf(DataBufInd + 14)
                    EvntTimeVal += (EvntVal << 8) And &HFF00
                    EvntString = String.Format("{0:0000} Rpm", EvntTimeVal)
                    DtGrdVw_Event.Rows(EvntNumOffs + RowLevelCnt).Cells("DtGrd_Col_EngSpd").Value = EvntString
                    ''-----------------------------------
                    EvntTimeVal = (EvntVal >> 8) And &HFF
                    ' Battery voltage joins the high byte of word 14 with the low byte of word 15,
                    ' in hundredths of a volt truncated to tenths, so 1375 shows "13.7 Vdc".
                    EvntVal = EvntReadBuf(DataBufInd + 15)
                    EvntTimeVal += (EvntVal << 8) And &HFF00
                    EvntString = String.Format("{0:00.0} Vdc", (EvntTimeVal \ 10 / 10))
                    DtGrdVw_Event.Rows(EvntNumOffs + RowLevelCnt).Cells("DtGrd_Col_BatVolt").Value = EvntString

                    ' The high byte of word 15 is the charge voltage in whole volts, shown with
                    ' ".0".
                    EvntTimeVal = (EvntVal >> 8) And &HFF
                    EvntString = String.Format("{0:00.0} Vdc", CDbl(EvntTimeVal))
                    DtGrdVw_Event.Rows(EvntNumOffs + RowLevelCnt).Cells("DtGrd_Col_ChrgVlt").Value = EvntString
                    ''-----------------------------------
                    EvntVal = EvntReadBuf(DataBufInd + 16)
                    temp_sbyte = CSByte(((EvntVal And &HFF) Xor &H80) - &H80)
                    If temp_sbyte = &H7F Then
                        EvntString = ".... °C" + vbNewLine + ".... °F"
                    Else
                        EvntTimeVal = 2 * temp_sbyte
                        EvntString = String.Format("{0:000} °C", EvntTimeVal) + vbNewLine
                        EvntString += String.Format("{0:000} °F", (EvntTimeVal * 18 \ 10 + 32))
                    End If
                    DtGrdVw_Event.Rows(EvntNumOffs + RowLevelCnt).Cells("DtGrd_Col_CnpyTemp").Value = EvntString

                    ' The high byte of word 16 is the ambient temperature, decoded like the canopy
                    ' value in its low byte.
                    temp_sbyte = CSByte((((EvntVal >> 8) And &HFF) Xor &H80) - &H80)
                    If temp_sbyte = &H7F Then
                        EvntString = ".... °C" + vbNewLine + ".... °F"
                    Else
                        EvntTimeVal = 2 * temp_sbyte
                        EvntString = String.Format("{0:000} °C", EvntTimeVal) + vbNewLine
                        EvntString += String.Format("{0:000} °F", (EvntTimeVal * 18 \ 10 + 32))
                    End If
                    DtGrdVw_Event.Rows(EvntNumOffs + RowLevelCnt).Cells("DtGrd_Col_AmbTemp").Value = EvntString

                    ''-----------------------------------
                    EvntVal = EvntReadBuf(DataBufInd + 17)
                    ' Word 17 is active power in kW as a signed 16-bit value, so &HFFF6 = 65526
                    ' becomes -10 and shows "-0010 kW". Words 18 and 19 are not read.
                    If (EvntVal And &H8000) <> 0 Then EvntVal = EvntVal - &H10000
                    EvntString = String.Format("{0:0000} kW", EvntVal)
                    DtGrdVw_Event.Rows(EvntNumOffs + RowLevelCnt).Cells("DtGrd_Col_GWatt").Value = EvntString

                    ''-----------------------------------
                    EvntVal = EvntReadBuf(DataBufInd + 20)
                    ' Words 20 to 22 are the mains phase voltages, laid out like the generator
                    ' voltages.
                    EvntString = String.Format("L1 : {0:000} V", EvntVal) + vbNewLine

                    EvntVal = EvntReadBuf(DataBufInd + 21)
                    EvntString += String.Format("L2 : {0:000} V", EvntVal) + vbNewLine

                    EvntVal = EvntReadBuf(DataBufInd + 22)
                    EvntString += String.Format("L3 : {0:000} V", EvntVal)
                    DtGrdVw_Event.Rows(EvntNumOffs + RowLevelCnt).Cells("DtGrd_Col_MVolt").Value = EvntString

                    ''------------------------------------

                    EvntVal = EvntReadBuf(DataBufInd + 23)
                    ' Word 23 is the mains frequency in hundredths of a hertz, truncated to tenths
                    ' as for the generator. Word 24 is not read.
                    EvntString = String.Format("{0:00.0} Hz", EvntVal \ 10 / 10)
                    DtGrdVw_Event.Rows(EvntNumOffs + RowLevelCnt).Cells("DtGrd_Col_MFrq").Value = EvntString

                    ' SPN joins the low byte of word 26 (high part) with the high byte of word 25
                    ' (low part), and the high byte of word 26 then gives the FMI. Example: word
                    ' 26 = &H0305 and word 25 = &H6E00 give SPN &H056E = 1390 and FMI 3.
                    EvntVal = ((((EvntReadBuf(DataBufInd + 26)) And &HFF) << 8) + ((EvntReadBuf(DataBufInd + 25) >> 8) And &HFF))

                    EvntString = String.Format("{0:00000}", EvntVal)
                    DtGrdVw_Event.Rows(EvntNumOffs + RowLevelCnt).Cells("DtGrd_Col_SPN").Value = EvntString

                    EvntVal = ((EvntReadBuf(DataBufInd + 26) >> 8) And &HFF)
                    EvntString = String.Format("{0:000}", EvntVal)
                    DtGrdVw_Event.Rows(EvntNumOffs + RowLevelCnt).Cells("DtGrd_Col_FMI").Value = EvntString

                    ' Word 27 is in tenths of a kPa, so 1234 gives 123.4 kPa, 1.234 Bar and 17.893
                    ' Psi.
                    EvntVal = EvntReadBuf(DataBufInd + 27)
                    PrsrTemp = EvntVal / 10.0
                    EvntString = String.Format("{0:0.000} Bar", (PrsrTemp * 0.01)) + vbNewLine
                    EvntString += String.Format("{0:0.000} Psi", (PrsrTemp * 0.145)) + vbNewLine
                    EvntString += String.Format("{0:0.0} kPa", (PrsrTemp))
                    DtGrdVw_Event.Rows(EvntNumOffs + RowLevelCnt).Cells("DtGrd_Col_AirDifPrs").Value = EvntString

                    ''-------------------------
                    EvntVal = EvntReadBuf(DataBufInd + 28)
                    ' Words 28 and 29 are read as plain unsigned whole degrees, with no sign
                    ' extension, scaling or no-reading marker, unlike the byte temperatures above.
                    EvntString = String.Format("{0:000} °C", EvntVal) + vbNewLine
                    EvntString += String.Format("{0:000} °F", (EvntVal * 18 \ 10 + 32))
                    DtGrdVw_Event.Rows(EvntNumOffs + RowLevelCnt).Cells("DtGrd_Col_AmbAirTemp").Value = EvntString

                    ''------------------------
                    EvntVal = EvntReadBuf(DataBufInd + 29)
                    EvntString = String.Format("{0:000} °C", EvntVal) + vbNewLine
                    EvntString += String.Format("{0:000} °F", (EvntVal * 18 \ 10 + 32))
                    DtGrdVw_Event.Rows(EvntNumOffs + RowLevelCnt).Cells("DtGrd_Col_ExGasTemp").Value = EvntString

                    ''-----------------------------------
                    RunHrsLng = &H0&
                    ' Run hours are a 32-bit count in hundredths of an hour, with word 31 high and
                    ' word 30 low. Word 31 = 1 and word 30 = 0 give 65536, which is 655.36 h,
                    ' shown rounded as "00655.4 hr".
                    RunHrsLng = EvntReadBuf(DataBufInd + 31) * 65536 + EvntReadBuf(DataBufInd + 30)

                    EvntString = String.Format("{0:00000.0} hr", CDec(RunHrsLng) / 100)
                    DtGrdVw_Event.Rows(EvntNumOffs + RowLevelCnt).Cells("DtGrd_Col_EngRunHours").Value = EvntString
                    ''-----------------------------------
                Else
                    EvntString = MainControlModule.languageDict("EventRecordEmpty")
                    DtGrdVw_Event.Rows(EvntNumOffs + RowLevelCnt).Cells("DtGrd_Col_Event").Value = EvntString

                    For ClmLevelCnt = 2 To DtGrdVw_Event.ColumnCount - 1
                        DtGrdVw_Event.Rows(EvntNumOffs + RowLevelCnt).Cells(ClmLevelCnt).Value = "...."
                    Next
                End If
                ''-----------------------------------
            Next
        Catch ex As Exception
        End Try
    End Sub

#End Region


End Class
End Namespace
