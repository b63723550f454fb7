' Reads the device's event log with holding-register reads and decodes each fixed-length record
' into a row of DtGrdVw_Event. It can also write any event grid to a column-aligned text report.
' GetAllEvents reads the stored event index and copies every event page into one local word
' buffer. It then walks 400 record slots backwards from that index, copying each record into the
' shared EvntReadBuf, adding a numbered row with SetDataGridRow and filling it with
' SetAllEvntDataGrid. The row must exist before SetAllEvntDataGrid writes to it.
' EventListSaveToText asks EvntWrFormatter for each column's width, using the column name as the
' key.
Imports System.Management
Imports System.IO
Imports System.IO.Ports
Namespace D9001D
Partial Public Class MainFrm_D700MK2
    Inherits Form

#Region " ======= Process Data Acquisition Variables ======= "

    '#######################################################################################################
    '########                             PROCESS DATA ACQUISITION VARIABLES                       #########
    '#######################################################################################################

#End Region

#Region " ========== U17 Card 0-Except Data-Alarms  ========== "

    '#######################################################################################################
    '########                             U17 CARD 0-EXCEPT DATA-ALARMS                            #########
    '#######################################################################################################

#End Region

#Region " ========== U17 Card 1-Generator Phase L1-L2-L3 ========== "

    '#######################################################################################################
    '########                             U17 CARD 1-GENERATOR PHASE L1-L2-L3                      #########
    '#######################################################################################################

#End Region

#Region " ========== U11 Card 1-Generator Phase L1-L2-L3 ========== "

    '#######################################################################################################
    '########                             U11 CARD 1-GENERATOR PHASE L1-L2-L3                      #########
    '#######################################################################################################

#End Region

#Region " ========== U18 Card 2-Generator Control Block ========== "

    '#######################################################################################################
    '########                             U18 CARD 2-GENERATOR CONTROL BLOCK                       #########
    '#######################################################################################################

#End Region

#Region " ========== U11 Card 3-Mains Phase L1-L2-L3 ========== "

    '#######################################################################################################
    '########                             U11 CARD 3-MAINS POWER PHASE L1-L2-L3                    #########
    '#######################################################################################################

#End Region

#Region " ========== U11 Card 4-Battery Voltage-Power-Synchronis. ========== "

    '#######################################################################################################
    '########                             U11 CARD 4-BATTERY VOLTAGE-POWER-SYNCHRONISATION         #########
    '#######################################################################################################

#End Region

#Region " ========== U18 Card 5-Except Data-Alarms ========== "

    '#######################################################################################################
    '########                             U18 CARD 5-EXCEPT DATA-ALARMS                            #########
    '#######################################################################################################

#End Region

#Region " ========== Common Events between U17 and U18 WorkingSet====== "

    '#######################################################################################################
    '########              COMMON EVENTS BETWEEN U17 AND U18 WORKING SET                          #########
    '#######################################################################################################

    Public Function EventListSaveToText(ByVal filename As String, ByVal Dgv As DataGridView) As Boolean
        ' Builds the report in memory one line at a time: four device and save-time lines, a
        ' ruler/header/ruler block, then one line per grid row. Every cell is padded to its
        ' column's width and followed by a space. Returns True only when every line was written
        ' and the file was closed without an exception.
        Dim Line As String = ""
        Dim PrevLine As String = ""
        Dim StrFrmt As String = ""
        Dim SubLine As String = ""
        Dim HdrLine As String = ""
        Dim TblLine As String = ""
        Dim RowLine As String = ""
        Dim DrawLine As String = ""
        Dim CrLfPos As Integer = 0
        Dim Ix As Integer = 0
        Dim Jx As Integer = 0
        Dim sw As StreamWriter = Nothing

        Try
            'Eventtble dosyalarını rapor klasörüne oluşturmak için kullanılır.
            Line = ""
            PrevLine = ""
            HdrLine = ""
            RowLine = ""
            TblLine = ""

            ' The file is opened in overwrite mode, so saving to an existing file replaces the old
            ' contents.
            sw = New StreamWriter(filename, False, System.Text.Encoding.UTF8)

            'Cihaz tipi,
            Line = String.Format("{0,20}{1,-25}", "Device Type : ", DeviceTypNm(DeviceType))
            ' "{0,20}{1,-25}" right-aligns the label in 20 characters and left-aligns the value in
            ' 25, so the four info lines line up on the colon.
            sw.WriteLine(Line)

            'Cihaz Adresi.
            Line = String.Format("{0,20}{1,-25}", "Device Address : ", MBVariable.MBSlvAddrVar)
            sw.WriteLine(Line)

            'Dosya Kayıt Tarihi.
            Line = String.Format("{0,20}{1,-25:dd.MM.yy}", "File Save Date : ", FileSaveTime)
            ' The date line and the time line both format the same FileSaveTime value, one with a
            ' day-month-year pattern and one with an hour-minute-second pattern.
            sw.WriteLine(Line)

            'Dosya Kayıt zamanı.
            Line = String.Format("{0,20}{1,-25:HH.mm.ss}", "File Save Time : ", FileSaveTime)
            sw.WriteLine(Line)

            'BAŞLIK SATIR SATIRLARI OLUŞTURULUYOR.
            sw.WriteLine()

            Line = ""
            StrFrmt = ""
            DrawLine = ""
            SubLine = ""

            '////////////////////////////////////////////////////////////////////////

            For Ix = 0 To Dgv.Columns.Count - 1 Step 1

                'Her Datagrid başlığının formatı tespit ediliyor.
                SubLine = Dgv.Columns(Ix).Name
                ' StrFrmt and DrawLine come back by reference and are overwritten for each column,
                ' so the header cell and the ruler cell of column Ix share one width.
                EvntWrFormatter(SubLine, StrFrmt, DrawLine)

                '-------------------HEADER-----------------------------------------
                'Başlık satırına eklenen her bir column title formata çevrilerek eklenmektedir.
                HdrLine = HdrLine + String.Format(StrFrmt, Dgv.Columns(Ix).HeaderText) + " "

                '-------------------LOWER or UPPER TABLE LINE----------------------
                'Başlık satırı aşağısına eklenen her bir column formata çevrilerek eklenmektedir.
                TblLine = TblLine + String.Format(StrFrmt, DrawLine) + " "

            Next

            'HEADER YAZIYORUM
            sw.WriteLine(TblLine)
            ' The header text is framed by the "=" ruler line above and below; the same three
            ' lines are repeated later inside the row loop.
            sw.WriteLine(HdrLine)

            '----------UPPER LINER
            sw.WriteLine(TblLine)

            sw.WriteLine()

            '////////////////////////////////////////////////////////////////////////

            CrLfPos = 0

            ' The loop stops at RowCount - 2, so the grid's last row is never written to the file.
            For Jx = 0 To Dgv.RowCount - 2
                RowLine = ""
                For Ix = 0 To Dgv.Columns.Count - 1 Step 1

                    'Bir satırın bir hücresindeki deger string'e çevriliyor ve push ediliyor.
                    ' A cell whose Value is Nothing is written as an empty field.
                    Line = Convert.ToString(Dgv.Rows(Jx).Cells(Ix).Value)

                    'bu satırların içindeki \r \n karakterleri, tek satıra dönüştürülerek, yeni bir satıra geçilmemesi sağlanıyor, daha sonra rapor dosyasına yazılıyor.
                    PrevLine = Line

                    'Binary = [Büyük Küçük duyarlı,  Text = (Büyük küçük duyarsız.)]
                    SubLine = Dgv.Columns(Ix).Name
                    ' Cells decoded from events hold several lines. Each CR LF pair is replaced by
                    ' one space so a grid row stays on one text line. InStr is 1-based, so CrLfPos
                    ' points at the CR in 0-based terms plus one. Example: "AB" & vbCrLf & "C" has
                    ' length 5 and InStr gives 3. Substring(0, 2) is "AB", Substring(4, 1) is "C",
                    ' and the result is "AB C".
                    Do While PrevLine.Contains(vbCrLf) = True
                        CrLfPos = InStr(PrevLine, vbCrLf, CompareMethod.Binary)
                        PrevLine = PrevLine.Substring(0, CrLfPos - 1) & " " & PrevLine.Substring(CrLfPos + 1, PrevLine.Length - CrLfPos - 1)
                    Loop

                    'Ix' inci columnun String Formatı alınıyor. 
                    EvntWrFormatter(SubLine, StrFrmt, DrawLine)
                    ' A width format pads short values but never cuts long ones, so a value longer
                    ' than its column width pushes the later columns of that line to the right.
                    RowLine = RowLine + String.Format(StrFrmt, PrevLine) + " "

                Next

                sw.WriteLine(RowLine)
                ' After every 25th data row (Jx = 24, 49, ...), a blank line and the
                ' ruler/header/ruler block are written again, so each block of 25 rows has its own
                ' column titles.
                If (Jx + 1) Mod 25 = 0 Then
                    sw.WriteLine()
                    sw.WriteLine(TblLine)
                    sw.WriteLine(HdrLine)
                    sw.WriteLine(TblLine)
                    sw.WriteLine()
                End If
            Next

            ' The writer is closed only here on success. Until it is closed, buffered text may not
            ' have reached the file.
            sw.Close()

        Catch ex As Exception
            ' Errors close the file and are shown in a message box, and the caller only sees False.
            If sw IsNot Nothing Then sw.Close()
            ' The exception text is shown under the localized "EventsSaveToFile" title, then the
            ' function reports failure through its return value.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, languageDict("EventsSaveToFile"))
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Gives the column width for a grid column name. It returns a right-aligning format string
    ''' such as "{0,55}" through StrFrmt, and a ruler of that many "=" characters through the third
    ''' argument. EventListSaveToText uses these for the header, ruler and cell text.
    ''' </summary>
    Public Sub EvntWrFormatter(ByVal DtGrdName As String, ByRef StrFrmt As String, ByRef SubLine As String)
        Dim OptimizeLen As Integer = 0

        Dim SbLineBuilder As New System.Text.StringBuilder
        Dim ColTagName As String = ""
        Try

            ' A name not listed keeps OptimizeLen at 0. The format then becomes "{0,0}", which
            ' adds no padding, and the ruler is empty, so that column is written at its natural
            ' width with no underline.
            Select Case DtGrdName
                Case "DtGrd_Col_EventNo"
                    OptimizeLen = 10
                Case "DtGrd_Col_Event"
                    OptimizeLen = 55
                Case "DtGrd_Col_Date"
                    OptimizeLen = 25
                Case "DtGrd_Col_Mode"
                    OptimizeLen = 25
                Case "DtGrd_Col_State"
                    OptimizeLen = 30
                Case "DtGrd_Col_GVolt"
                    OptimizeLen = 50
                Case "DtGrd_Col_GCur"
                    OptimizeLen = 50
                Case "DtGrd_Col_GFrq"
                    OptimizeLen = 25
                Case "DtGrd_Col_GWatt"
                    OptimizeLen = 30
                Case "DtGrd_Col_GPf"
                    OptimizeLen = 25
                Case "DtGrd_Col_OilPrs"
                    OptimizeLen = 30
                Case "DtGrd_Col_EngTemp"
                    OptimizeLen = 30
                Case "DtGrd_Col_FlLvl"
                    OptimizeLen = 25
                Case "DtGrd_Col_OilTemp"
                    OptimizeLen = 30
                Case "DtGrd_Col_CnpyTemp"
                    OptimizeLen = 30
                Case "DtGrd_Col_AmbTemp"
                    OptimizeLen = 30
                Case "DtGrd_Col_EngSpd"
                    OptimizeLen = 25
                Case "DtGrd_Col_BatVolt"
                    OptimizeLen = 25
                Case "DtGrd_Col_AirDifPrs"
                    OptimizeLen = 50
                Case "DtGrd_Col_AmbAirTemp"
                    OptimizeLen = 30
                Case "DtGrd_Col_ExGasTemp"
                    OptimizeLen = 30
                Case "DtGrd_Col_EngRunHours"
                    OptimizeLen = 30
                Case "DtGrd_Col_SPN"
                    OptimizeLen = 30
                Case "DtGrd_Col_FMI"
                    OptimizeLen = 30
                Case "DtGrd_Col_MVolt"
                    OptimizeLen = 50
                Case "DtGrd_Col_MFrq"
                    OptimizeLen = 25
                Case "DtGrd_Col_ChrgVlt"
                    OptimizeLen = 25

            End Select


            'Burasıda başlıklara formatı tespit ediyor.
            'String Formatter oluşturuluyor.
            StrFrmt = "{0," + OptimizeLen.ToString + "}"
            'Üst ve alt çizgiler oluşturulup stringbuilder a push ediliyor.
            SubLine = SbLineBuilder.Insert(0, "=", OptimizeLen).ToString

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Reads the whole event log and rebuilds DtGrdVw_Event, newest record first. Returns 1 on
    ''' success. On a failed register read it returns that read status, and it returns 0 if an
    ''' exception occurs. Both buttons are disabled while it runs, so a second read or a write
    ''' cannot start over it.
    ''' </summary>
    Private Function GetAllEvents() As Byte
        'This subroutine returns eventrecord buffers..

        Dim EvntStAdr As Integer = 0

        Dim RdStat As Byte = 0
        Dim EvntPgNo As Byte = 0

        Dim EvntCntr As Integer = 0
        Dim EvntIx As Integer = 0
        Dim EvntRdPntr As Integer = 0

        ' Declared with upper bound 14336, so the buffer holds 14337 words. Each event page is
        ' stored at offset EvntPgNo * 2048, so every page is given a 2048-word slice.
        Dim EvntBufAll(14336) As UShort

        Try

            Btn_Scd_Evnt_Write.Enabled = False            'we do not need write event from dgrdview!...

            Btn_Scd_Evnt_Read.Enabled = False             'we do not need read event until finished!...

            ' A single register is read first. Its value is taken as the index of the last stored
            ' event and decides where the backward walk through the slots starts.
            SetMBVars(11169, 1, 1)

            RdStat = Glb_ReadHoldingRegister()

            If RdStat = 1 Then                          'read state = true
                LastEventIx = MBRdRegBuf(0)           'HB = LB = EvntNum
                ' An index outside 1..MaxEventNum is treated as 0. The first decrement in the walk
                ' below then wraps to slot 399.
                If (LastEventIx > 0) And (LastEventIx <= MaxEventNum) Then
                    EvntCntr = LastEventIx
                Else
                    EvntCntr = 0
                End If
            Else
                ' If this first read fails, the grid is left untouched and the read status goes
                ' back to the caller.
                Btn_Scd_Evnt_Read.Enabled = True
                Return RdStat
            End If

            ' The grid is emptied before decoding, because SetDataGridRow appends rows and expects
            ' the grid to hold exactly EvntIx rows when row EvntIx is added.
            DtGrdVw_Event.Rows.Clear()                                  'Clear event dgridvw!

            ' Setting this to 1 makes each SetAllEvntDataGrid call decode only the single record
            ' copied into the start of EvntReadBuf.
            RdEvntNum = 1

            SetPrgrssBrVal(True, 64, LenOf.EvntBlcng, 7, 0)

            TlStrp_ReadState.Text = languageDict("EventReadStarted")

            EvntPgNo = 0

            ' Each page must be selected on the device and then read. Any failure in either step
            ' stops the whole read with the progress bar reset and a failure text shown.
            Do While (EvntPgNo < LenOf.EvntPgNo)                            'LenOf_EvntPgNo=7

                RdStat = SelectEvntPage(EvntPgNo)                           'We read here eventpage for data read.

                ' Gives the device 200 ms to switch pages before the page data is read.
                Delay100ms(2)                                               '1 unit means 100ms


                If RdStat = 1 Then                                          'read state = true

                    ' Each selected page is read from the same register window starting at 3072,
                    ' so only the selected page number tells the pages apart.
                    SetMBVars(3072, 64, LenOf.EvntBlcng)

                    RdStat = Glb_ReadHoldingRegister()                      'Data of event page is read...
                    If RdStat = 1 Then                                      'read state = true
                        ' MBRdRegBufIx holds how many words the last read returned, so only those
                        ' words are copied into this page's slice.
                        For MBBufRdIx As Integer = 0 To MBRdRegBufIx - 1    'Bir eventPage okunduğunda
                            'yapılacak işlemler...
                            EvntBufAll((EvntPgNo * 2048) + MBBufRdIx) = MBRdRegBuf(MBBufRdIx)
                        Next
                    Else
                        Btn_Scd_Evnt_Read.Enabled = True
                        SetPrgrssBrVal(False, 64, LenOf.EvntBlcng, 1, 0)         'aborted...

                        TlStrp_ReadState.Text = languageDict("EventReadFail")
                        Return RdStat
                    End If

                Else                                                        'Read is not finished...
                    Btn_Scd_Evnt_Read.Enabled = True
                    SetPrgrssBrVal(False, 64, LenOf.EvntBlcng, 1, 0)             'Pattern 1-Aborted

                    TlStrp_ReadState.Text = languageDict("EventReadFail")
                    Return RdStat
                End If
                EvntPgNo += 1
            Loop

            SetPrgrssBrVal(False, 64, LenOf.EvntBlcng, 1, 0)                 'Event read finished..
            TlStrp_ReadState.Text = languageDict("EventReadFinished")

            Threading.Thread.Sleep(20)
            Application.DoEvents()

            EvntIx = 0
            EvntRdPntr = 0
            ' Walks 400 slots, newest first. EvntCntr is decremented before use and wraps from -1
            ' to 399. Example: with a last index of 3, rows 0, 1, 2, 3, 4 take slots 2, 1, 0, 399,
            ' 398.
            Do While (EvntIx <= 399)
                EvntCntr -= 1
                If EvntCntr < 0 Then EvntCntr = 399       'we build event pointers in reverse.

                ' Records are packed back to back, each LenOf.EvntBlcng words long, so slot n
                ' starts at word n * EvntBlcng of the combined buffer.
                EvntStAdr = (EvntCntr * LenOf.EvntBlcng)

                For Ix As Integer = 0 To LenOf.EvntBlcng - 1
                    EvntReadBuf(Ix) = EvntBufAll(EvntStAdr + Ix)
                Next

                ' The row is added and numbered first, because SetAllEvntDataGrid writes into row
                ' EvntIx by index and fails if that row does not exist yet.
                SetDataGridRow(1, EvntIx)   'SubRoutine

                SetAllEvntDataGrid(EvntIx)  'Subroutine reads EvntBuf and set EventRec!...

                ' Lets the form repaint between records so the grid fills visibly during the
                ' 400-record loop.
                Application.DoEvents()

                EvntIx += 1
            Loop

            '////////////////////////////
            Btn_Scd_Evnt_Read.Enabled = True
            Btn_Scd_Evnt_Write.Enabled = True

            ' The write button is enabled again only on this path, after every slot has been
            ' decoded.
            Return 1
        Catch ex As Exception
            ' On an exception, the read button and the progress bar are reset, and 0 tells the
            ' caller that the read did not finish.
            Btn_Scd_Evnt_Read.Enabled = True
            SetPrgrssBrVal(False, 64, LenOf.EvntBlcng, 1, 0)
            Return 0
        End Try
    End Function

    ''' <param name="RowNum">         the DtGrdVw how many row request will be added </param>
    ''' <param name="RowIx">     the existing old DtGrdVw last ix will be incremented </param>
    Public Sub SetDataGridRow(ByVal RowNum As Integer, ByVal RowIx As Integer)
        ' Appends RowNum rows and writes a three-digit, 1-based number into each row's event
        ' number cell. Indexing RowIx + Cx assumes the grid held exactly RowIx rows before the
        ' call. Any exception is ignored and leaves the rows that were already added.
        Dim Cx As Integer = 0
        Try

            Cx = 0
            Do While (Cx <= (RowNum - 1))

                DtGrdVw_Event.Rows.Add()
                ' Example: RowIx = 4 with one row adds row index 4 and labels it "005".
                DtGrdVw_Event.Rows(RowIx + Cx).Cells("DtGrd_Col_EventNo").Value = String.Format("{0:000}", RowIx + 1 + Cx)
                Cx += 1

            Loop

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' This subroutine sets EventDataGrid from existing eventbuffer..
    ''' </summary>
    ''' <param name="EvntNumOffs">starting row num into EventDataGrid !..</param> 
    Public Sub SetAllEvntDataGrid(ByVal EvntNumOffs As Integer)

        ' Decodes RdEvntNum records from EvntReadBuf into the grid rows that start at EvntNumOffs,
        ' one word offset per field. Record layout by word: 0 event code, 1 time, 2 date, 3 mode
        ' and state, then the analogue values. Words 18, 19 and 24 are not read. An exception ends
        ' decoding, leaving the remaining cells of that row as they were.
        Dim Str As String = ""
        Dim EvntWord As Integer = 0
        Dim EvntNum As Integer = 0
        Dim RxIx As Integer = 0
        Dim EvntCnt As Integer = 0
        Dim RxSByte As SByte = 0

        Dim RxByte As Byte = 0

        Try
            For Ix As Integer = 0 To RdEvntNum - 1

                ' Record Ix starts Ix * EvntBlcng words into EvntReadBuf. With RdEvntNum = 1, as
                ' GetAllEvents sets it, this is always 0.
                RxIx = Ix * LenOf.EvntBlcng
                Str = ""

                ' An erased slot reads as 65535. If either the code word or the time word is
                ' 65535, the record is shown as empty and not decoded.
                If (EvntReadBuf(RxIx) <> 65535) And (EvntReadBuf(RxIx + 1) <> 65535) Then       'not empty eventtrec...

                    EvntWord = EvntReadBuf(RxIx)

                    Dim evntGens As String = Nothing
                    ' Bit 15 of the code word marks the event as coming from a device. The bit is
                    ' cleared before the code is looked up, and the EvntGensDevice(1) text is
                    ' added as the last line of the event cell.
                    If (EvntWord And &H8000) <> 0 Then
                        evntGens = EvntGensDevice(1)
                        EvntWord = EvntWord And &H7FFF
                    End If

                    ' Codes below 0x300 are alarms. The high byte picks the alarm header, so
                    ' 0x0205 uses EvntAlrmCode(2), and the whole code selects the detail text. Any
                    ' code that no branch matches leaves the event text empty.
                    If EvntWord < CInt(&H300) Then
                        'get alarm text header
                        Str = EvntAlrmCode(EvntWord \ &H100) & vbCrLf
                        'cat details text if exists
                        Str &= EventRecordsInputFunctionTest(EvntWord)
                    ElseIf EvntWord = &H800 Then
                        Str = EvntCode(&H0)
                    ElseIf EvntWord = &H1000 Then
                        Str = EvntCode(&H1)
                    ElseIf EvntWord >= &H1001 And EvntWord <= &H1010 Then
                        ' Codes 0x1001 to 0x1010 map to password levels 0 to 15. For example,
                        ' 0x1003 gives EvntPGmPswLvlCode(2).
                        EvntCnt = EvntWord - &H1001
                        If (EvntCnt < &H0) Or (EvntCnt > &HF) Then EvntCnt = &HF
                        Str = EvntCode(&H2) & vbCrLf
                        Str &= EvntPGmPswLvlCode(EvntCnt)
                    ElseIf EvntWord = &H2000 Then
                        Str = EvntCode(&H3)
                    ElseIf EvntWord = &H2001 Then
                        Str = EvntCode(&H4)
                    ElseIf EvntWord = &H2002 Then
                        Str = EvntCode(&H5)
                    ElseIf EvntWord = &H2003 Then
                        Str = EvntCode(&H6)
                    ElseIf EvntWord = &H2004 Then
                        Str = EvntCode(&H7)
                    ElseIf EvntWord = &H2005 Then
                        Str = EvntCode(&H8)
                    ElseIf EvntWord = &H2006 Then
                        Str = EvntCode(&H9)
                    ElseIf EvntWord = &H2007 Then
                        Str = EvntCode(&HA)
                    End If

                    'Added text of which device is giving its input
                    If evntGens IsNot Nothing Then
                        Str &= vbCrLf & evntGens
                    End If

                    ' If building or storing the event text fails, the localized "Error" text is
                    ' written and decoding of the other fields continues.
                    Try
                        DtGrdVw_Event.Rows(EvntNumOffs + Ix).Cells("DtGrd_Col_Event").Value = Str
                    Catch ex As Exception
                        DtGrdVw_Event.Rows(EvntNumOffs + Ix).Cells("DtGrd_Col_Event").Value = languageDict("Error")
                    End Try

                    '--------------------------EvntDateTime.. 
                    EvntWord = EvntReadBuf(RxIx + 1)

                    ' The time word packs hours in bits 15-11, minutes in bits 10-5 and seconds
                    ' divided by 2 in bits 4-0, so seconds are always even. Example: 0x5A6F gives
                    ' 11, 19 and 15 * 2, shown as "11.19.30".
                    EvntCnt = (EvntWord >> 11) And &H1F
                    Str = String.Format("{0:00}.", EvntCnt)
                    EvntCnt = (EvntWord >> 5) And &H3F
                    Str &= String.Format("{0:00}.", EvntCnt)

                    EvntCnt = (EvntWord And &H1F) << 1
                    Dim Str1 As String = Str & String.Format("{0:00}", EvntCnt)

                    EvntWord = EvntReadBuf(RxIx + 2)

                    ' The date word packs the day in bits 4-0, the month in bits 8-5 and the year
                    ' offset in bits 15-9, with 2000 added to the offset. The cell shows the date
                    ' line above the time line.
                    EvntCnt = EvntWord And &H1F
                    Str = String.Format("{0:00}.", EvntCnt)
                    EvntCnt = (EvntWord >> 5) And &HF
                    Str &= String.Format("{0:00}.", EvntCnt)
                    EvntCnt = ((EvntWord >> 9) And &H7F) + 2000
                    Str &= String.Format("{0:00}", EvntCnt)

                    Str &= vbCrLf & Str1
                    DtGrdVw_Event.Rows(EvntNumOffs + Ix).Cells("DtGrd_Col_Date").Value = Str

                    '--------------------------EvntMode..
                    EvntWord = EvntReadBuf(RxIx + 3)
                    ' The low byte of word 3 is a single mode bit. Only the values 1, 2, 4 and 8
                    ' map to a mode text; anything else, including 0 or two bits together, shows
                    ' as unknown.
                    EvntCnt = EvntWord And &HFF

                    If EvntCnt = 1 Then
                        Str = ModeStringTbl(0)                          'Auto Mode
                    ElseIf EvntCnt = 2 Then
                        Str = ModeStringTbl(1)                          'Manual Mode
                    ElseIf EvntCnt = 4 Then
                        Str = ModeStringTbl(2)                          'Stop Mode
                    ElseIf EvntCnt = 8 Then
                        Str = ModeStringTbl(3)                          'Test Mode
                    Else
                        Str = languageDict("UnknownMode")
                    End If

                    DtGrdVw_Event.Rows(EvntNumOffs + Ix).Cells("DtGrd_Col_Mode").Value = Str

                    '--------------------------EvntState..
                    EvntCnt = (EvntWord >> 8) And &HFF
                    ' The high byte of word 3 indexes the state table. Values past the end are
                    ' clamped to the last entry instead of throwing.
                    If EvntCnt >= EventStatStringTbl.Length Then EvntCnt = EventStatStringTbl.Length - 1
                    Str = EventStatStringTbl(EvntCnt).Trim

                    DtGrdVw_Event.Rows(EvntNumOffs + Ix).Cells("DtGrd_Col_State").Value = Str

                    '--------------------------EvntGeneratorVoltage L1 L2 L3..
                    EvntWord = EvntReadBuf(RxIx + 4)
                    ' Words 4-6 are the generator phase voltages, shown as whole volts with three
                    ' digits, one phase per line.
                    Str = String.Format("L1 : {0:000} V", EvntWord) & vbCrLf

                    EvntWord = EvntReadBuf(RxIx + 5)
                    Str &= String.Format("L2 : {0:000} V", EvntWord) & vbCrLf
                    EvntWord = EvntReadBuf(RxIx + 6)
                    Str &= String.Format("L3 : {0:000} V", EvntWord)

                    DtGrdVw_Event.Rows(EvntNumOffs + Ix).Cells("DtGrd_Col_GVolt").Value = Str

                    '--------------------------EvntGeneratorCurrent L1 L2 L3..
                    EvntWord = EvntReadBuf(RxIx + 7)
                    Str = String.Format("L1 : {0:0000} A", EvntWord) & vbCrLf
                    EvntWord = EvntReadBuf(RxIx + 8)
                    Str &= String.Format("L2 : {0:0000} A", EvntWord) & vbCrLf
                    EvntWord = EvntReadBuf(RxIx + 9)
                    Str &= String.Format("L3 : {0:0000} A", EvntWord)
                    DtGrdVw_Event.Rows(EvntNumOffs + Ix).Cells("DtGrd_Col_GCur").Value = Str

                    '--------------------------EvntGeneratorCos L1-L2-L3..
                    EvntWord = EvntReadBuf(RxIx + 10)
                    Try
                        ' The power factor is a signed byte in hundredths. Bytes up to 0x7F are
                        ' positive and capped at MBPollTimeMin. Example: 0xE2 gives 226 - 256 =
                        ' -30, shown as "-0.30".
                        RxByte = Convert.ToByte(EvntWord Mod 256)

                        If RxByte < (&H7F + 1) Then
                            If RxByte > MBPollTimeMin Then RxByte = MBPollTimeMin                   'We set limits..
                            RxSByte = CSByte(RxByte)
                        Else
                            ' Negative bytes below -100 (raw 0x80 to 0x9B) are set to 0x9C, so the
                            ' negative range stops at -1.00.
                            If (RxByte - &H100) < -&H64 Then RxByte = &H64 + &H38
                            RxSByte = CSByte(RxByte - &H100)
                        End If

                        Str = String.Format("{0:0.00}", RxSByte / 100)
                        DtGrdVw_Event.Rows(EvntNumOffs + Ix).Cells("DtGrd_Col_GPf").Value = Str
                    Catch ex As Exception
                        DtGrdVw_Event.Rows(EvntNumOffs + Ix).Cells("DtGrd_Col_GPf").Value = "0.00"
                    End Try

                    '--------------------------EvntGeneratorFrequency..
                    EvntCnt = (EvntWord >> 8) And &HFF
                    ' Frequency is 16 bits split across words: the high byte of word 10 is the low
                    ' byte and the low byte of word 11 is the high byte. Shifting happens before
                    ' And in Visual Basic, so the mask keeps bits 15-8.
                    EvntWord = EvntReadBuf(RxIx + 11)
                    EvntCnt += EvntWord << 8 And &HFF00
                    ' The raw value is in hundredths of a hertz. Integer division by 10 drops the
                    ' last digit. Example: 5003 gives 500, then 50.0 Hz.
                    Str = String.Format("{0:00.0} Hz", EvntCnt \ 10 / 10)
                    DtGrdVw_Event.Rows(EvntNumOffs + Ix).Cells("DtGrd_Col_GFrq").Value = Str

                    '--------------------------EvntEngineOilPressure
                    EvntCnt = (EvntWord >> 8) And &HFF
                    ' The high byte of word 11 is the oil pressure in tenths of a bar, and 0xFF
                    ' marks no reading. Example: 35 shows as "03.5 Bar" and 35 * 14.503795 / 10,
                    ' shown as "050.8 Psi".
                    If EvntCnt = &HFF Then
                        Str = ".... Bar" & vbCrLf & ".... Psi"
                    Else
                        Str = String.Format("{0:00.0} Bar", EvntCnt / 10) & vbCrLf
                        Str &= String.Format("{0:000.0} Psi", EvntCnt * 14.503795 / 10)
                    End If

                    DtGrdVw_Event.Rows(EvntNumOffs + Ix).Cells("DtGrd_Col_OilPrs").Value = Str

                    '----------------------------------------------------------------------ROW6

                    '--------------------------EvntEngineTemperature
                    EvntWord = EvntReadBuf(RxIx + 12)
                    ' Xor 0x80 followed by - 0x80 sign-extends the low byte, so 0xF6 becomes -10.
                    ' A value of 0x7F (127) marks no reading.
                    RxSByte = CSByte(((EvntWord And &HFF) Xor &H80) - &H80)
                    If RxSByte = &H7F Then
                        Str = ".... °C" & vbCrLf & ".... °F"
                    Else
                        ' Temperatures are stored in 2-degree steps. Fahrenheit uses integer
                        ' maths. Example: raw 45 gives 90 °C and 90 * 18 \ 10 + 32 = 194 °F, and
                        ' raw -10 gives -20 °C and -4 °F.
                        EvntCnt = 2 * RxSByte
                        Str = String.Format("{0:000} °C", EvntCnt) & vbCrLf
                        Str &= String.Format("{0:000} °F", EvntCnt * 18 \ 10 + 32)
                    End If

                    DtGrdVw_Event.Rows(EvntNumOffs + Ix).Cells("DtGrd_Col_EngTemp").Value = Str

                    '--------------------------EvntEngineFuelLevel
                    EvntCnt = (EvntWord >> 8) And &HFF
                    ' The high byte of word 12 is the fuel level in whole percent, with 0xFF
                    ' meaning no reading.
                    If EvntCnt = &HFF Then
                        Str = ".... %"
                    Else
                        Str = String.Format("{0:00} %", EvntCnt)
                    End If
                    DtGrdVw_Event.Rows(EvntNumOffs + Ix).Cells("DtGrd_Col_FlLvl").Value = Str

                    '--------------------------EvntEngineOilTemperature
                    EvntWord = EvntReadBuf(RxIx + 13)
                    ' Oil temperature uses the same signed, 2-degree coding as engine temperature,
                    ' taken from the low byte of word 13.
                    RxSByte = CSByte(((EvntWord And &HFF) Xor &H80) - &H80)
                    If RxSByte = &H7F Then
                        Str = ".... °C" & vbCrLf & ".... °F"
                    Else
                        EvntCnt = 2 * RxSByte
                        Str = String.Format("{0:000} °C", EvntCnt) & vbCrLf
                        Str &= String.Format("{0:000} °F", EvntCnt * 18 \ 10 + 32)
                    End If

                    DtGrdVw_Event.Rows(EvntNumOffs + Ix).Cells("DtGrd_Col_OilTemp").Value = Str

                    '--------------------------EvntEngineSpeed
                    EvntCnt = (EvntWord >> 8) And &HFF
                    EvntWord = EvntReadBuf(RxIx + 14)

                    ' Engine speed is split the same way as frequency: the high byte of word 13 is
                    ' the low byte and the low byte of word 14 is the high byte. The result is
                    ' shown in whole rpm.
                    EvntCnt += EvntWord << 8 And &HFF00
                    Str = String.Format("{0:0000} Rpm", EvntCnt)
                    DtGrdVw_Event.Rows(EvntNumOffs + Ix).Cells("DtGrd_Col_EngSpd").Value = Str

                    '----------------------------------------------------------------------ROW7
                    '--------------------------EvntBatteryVoltage
                    EvntCnt = (EvntWord >> 8) And &HFF
                    EvntWord = EvntReadBuf(RxIx + 15)

                    EvntCnt += EvntWord << 8 And &HFF00
                    ' Battery voltage is built from the high byte of word 14 and the low byte of
                    ' word 15. It is in hundredths of a volt and shown in tenths. Example: 1275
                    ' gives 127, then 12.7 Vdc.
                    Str = String.Format("{0:00.0} Vdc", EvntCnt \ 10 / 10)
                    DtGrdVw_Event.Rows(EvntNumOffs + Ix).Cells("DtGrd_Col_BatVolt").Value = Str

                    '--------------------------EvntChargingVoltage
                    EvntCnt = (EvntWord >> 8) And &HFF
                    ' The high byte of word 15 is shown as whole volts, so the decimal place in
                    ' "00.0" is always 0.
                    Str = String.Format("{0:00.0} Vdc", CDbl(EvntCnt))
                    DtGrdVw_Event.Rows(EvntNumOffs + Ix).Cells("DtGrd_Col_ChrgVlt").Value = Str

                    '--------------------------EvntEngineHousingTemperature
                    EvntWord = EvntReadBuf(RxIx + 16)
                    ' The low byte of word 16 uses the same signed, 2-degree coding, with 0x7F
                    ' meaning no reading.
                    RxSByte = CSByte(((EvntWord And &HFF) Xor &H80) - &H80)
                    If RxSByte = &H7F Then
                        Str = ".... °C" & vbCrLf & ".... °F"
                    Else
                        EvntCnt = 2 * RxSByte
                        Str = String.Format("{0:000} °C", EvntCnt) & vbCrLf
                        Str &= String.Format("{0:000} °F", EvntCnt * 18 \ 10 + 32)
                    End If

                    DtGrdVw_Event.Rows(EvntNumOffs + Ix).Cells("DtGrd_Col_CnpyTemp").Value = Str

                    '--------------------------EvntAmbientTemperature..
                    RxSByte = CSByte((((EvntWord >> 8) And &HFF) Xor &H80) - &H80)
                    ' Ambient temperature takes the high byte of word 16 and decodes it the same
                    ' way as the low byte.
                    If RxSByte = &H7F Then
                        Str = ".... °C" & vbCrLf & ".... °F"
                    Else
                        EvntCnt = 2 * RxSByte
                        Str = String.Format("{0:000} °C", EvntCnt) & vbCrLf
                        Str &= String.Format("{0:000} °F", EvntCnt * 18 \ 10 + 32)
                    End If

                    DtGrdVw_Event.Rows(EvntNumOffs + Ix).Cells("DtGrd_Col_AmbTemp").Value = Str

                    '----------------------------------------------------------------------ROW5
                    '--------------------------EvntMainTotalActivePower
                    EvntWord = EvntReadBuf(RxIx + 17)
                    ' Word 17 is read as a signed 16-bit value. Example: 0xFFF6 becomes -10, shown
                    ' as "-0010 kW".
                    If (EvntWord And &H8000) <> 0 Then EvntWord = EvntWord - 65536
                    Str = String.Format("{0:0000} kW", EvntWord)

                    DtGrdVw_Event.Rows(EvntNumOffs + Ix).Cells("DtGrd_Col_GWatt").Value = Str

                    '----------------------------------------------------------------------ROW7
                    '--------------------------EvntMainVoltage L1 L2 L3..
                    EvntWord = EvntReadBuf(RxIx + 20)
                    ' Words 20-22 are the mains phase voltages. Words 18 and 19 are skipped.
                    Str = String.Format("L1 : {0:000} V", EvntWord) & vbCrLf

                    EvntWord = EvntReadBuf(RxIx + 21)
                    Str &= String.Format("L2 : {0:000} V", EvntWord) & vbCrLf

                    EvntWord = EvntReadBuf(RxIx + 22)
                    Str &= String.Format("L3 : {0:000} V", EvntWord)

                    DtGrdVw_Event.Rows(EvntNumOffs + Ix).Cells("DtGrd_Col_MVolt").Value = Str

                    '--------------------------EvntMainFrequency..
                    EvntWord = EvntReadBuf(RxIx + 23)
                    ' Mains frequency is one whole word in hundredths of a hertz, shown in tenths,
                    ' as for the generator.
                    Str = String.Format("{0:00.0} Hz", EvntWord \ 10 / 10)
                    DtGrdVw_Event.Rows(EvntNumOffs + Ix).Cells("DtGrd_Col_MFrq").Value = Str

                    '----------------------------------------------------------------------ROW6
                    '--------------------------EvntSPN..
                    EvntWord = ((EvntReadBuf(RxIx + 26) And &HFF) << 8) + ((EvntReadBuf(RxIx + 25) >> 8) And &HFF)
                    ' SPN is built from the low byte of word 26 as its high byte and the high byte
                    ' of word 25 as its low byte.
                    Str = String.Format("{0:00000}", EvntWord)
                    DtGrdVw_Event.Rows(EvntNumOffs + Ix).Cells("DtGrd_Col_SPN").Value = Str

                    '--------------------------EvntFMI..
                    EvntWord = EvntReadBuf(RxIx + 26)

                    ' FMI is the high byte of word 26, the same word whose low byte feeds the SPN
                    ' above.
                    EvntWord = (EvntWord >> 8) And &HFF
                    Str = String.Format("{0:000}", EvntWord)
                    DtGrdVw_Event.Rows(EvntNumOffs + Ix).Cells("DtGrd_Col_FMI").Value = Str

                    '----------------------------------------------------------------------ROW7
                    '--------------------------EvntAirDifferantialPressureSensor..
                    EvntWord = EvntReadBuf(RxIx + 27)

                    ' The raw word is in tenths of a kPa. Example: 253 gives 25.3 kPa, 0.253 Bar
                    ' and 3.669 Psi.
                    Dim AirDiffPs As Double = CDbl(EvntWord / 10)          'we need mirror because Original KPa real value is kPa*10 

                    Str = String.Format("{0:0.000} Bar", AirDiffPs * 0.01) & vbCrLf    'kPa to bar
                    Str &= String.Format("{0:0.000} Psi", AirDiffPs * 0.145) & vbCrLf    'kPa to psi
                    Str &= String.Format("{0:0.0} kPa", AirDiffPs)

                    DtGrdVw_Event.Rows(EvntNumOffs + Ix).Cells("DtGrd_Col_AirDifPrs").Value = Str

                    '--------------------------EvntAmbientAirTemperature..
                    EvntWord = EvntReadBuf(RxIx + 28)
                    ' Words 28 and 29 are whole degrees Celsius and are not sign-extended, unlike
                    ' the byte-coded temperatures above.
                    Str = String.Format("{0:000} °C", EvntWord) & vbCrLf

                    Str &= String.Format("{0:000} °F", EvntWord * 18 \ 10 + 32)

                    DtGrdVw_Event.Rows(EvntNumOffs + Ix).Cells("DtGrd_Col_AmbAirTemp").Value = Str

                    '--------------------------EvntExcaustGasTemperature..
                    EvntWord = EvntReadBuf(RxIx + 29)
                    Str = String.Format("{0:000} °C", EvntWord) & vbCrLf
                    Str &= String.Format("{0:000} °F", EvntWord * 18 \ 10 + 32)
                    DtGrdVw_Event.Rows(EvntNumOffs + Ix).Cells("DtGrd_Col_ExGasTemp").Value = Str

                    '----------------------------------------------------------------------ROW8
                    '--------------------------EvntEngineRunningHours..
                    Dim TotalRnHours As Long = 0L

                    ' Run hours are 32 bits: word 31 is the high half and word 30 the low half, in
                    ' hundredths of an hour.
                    TotalRnHours = EvntReadBuf(RxIx + 31) * 65536 + EvntReadBuf(RxIx + 30)

                    ' Example: a raw value of 123456 is 1234.56 hours, shown with one decimal as
                    ' "01234.6 hr".
                    Str = String.Format("{0:00000.0} hr", Decimal.Divide(TotalRnHours, 100))

                    DtGrdVw_Event.Rows(EvntNumOffs + Ix).Cells("DtGrd_Col_EngRunHours").Value = Str

                    '------------------------------------------------------------------------------
                    '_________________________EMPTY EVENT---------------------------
                Else
                    ' An empty slot still gets its row. The event cell holds the localized empty
                    ' text.
                    Str = languageDict("EventRecordEmpty")
                    DtGrdVw_Event.Rows(EvntNumOffs + Ix).Cells("DtGrd_Col_Event").Value = Str
                    ' Every cell from column index 2 onward is set to "....", and the first two
                    ' columns keep their values.
                    For ix1 As Integer = 2 To DtGrdVw_Event.ColumnCount - 1
                        DtGrdVw_Event.Rows(EvntNumOffs + Ix).Cells(ix1).Value = "...."
                    Next
                End If
            Next
        Catch ex As Exception
        End Try

    End Sub


#End Region

End Class
End Namespace
