' Reads the device's event log into the event grid and exports that grid to a fixed-width text
' file. GetAllEvents reads the last-event index, then selects event pages 0 to 6 in turn and reads
' each into one large word buffer. It then walks that buffer backwards from the newest record,
' copying one 32-word record at a time into the shared EvntReadBuf. For each record it calls
' SetDataGridRow to add a numbered row and SetAllEvntDataGrid to decode the record's fields into
' that row's cells. EventListSaveToText later writes the filled grid as text, taking each column's
' width from EvntWrFormatter by column name.
Imports System.Runtime.InteropServices.Marshal
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.IO.Ports
Imports System.Threading
Imports System.Threading.Thread
Imports System.Globalization.CultureInfo

Namespace D9001D
Partial Public Class MainFrm_D500MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes a four-line device header, then the grid as padded columns. Returns True on success;
    ''' on any exception it closes the writer, shows the message under a localized title and returns
    ''' False.
    ''' </summary>
    Public Function EventListSaveToText(ByVal filename As String, ByVal Dgv As DataGridView) As Boolean
        Dim sdirline As String
        Dim formatstr As String
        Dim subLenmStr As String
        Dim IsAle As String
        Dim ConCatString As String
        Dim CellStr As String
        Dim HeaderStr As String
        Dim RowLine As String

        Dim wr As StreamWriter = Nothing
        Try
            sdirline = ""
            CellStr = ""
            HeaderStr = ""
            RowLine = ""
            ConCatString = ""

            ' The file is opened with append set to False, so an existing file is overwritten.
            ' Text is written as UTF-8.
            wr = New StreamWriter(filename, False, System.Text.Encoding.UTF8)

            ' {0,20} right-aligns the label in 20 characters and {1,-25} left-aligns the value in
            ' 25, so the four header values start in the same column.
            sdirline = String.Format("{0,20}{1,-25}", "Device Type : ", DeviceTypNm(DeviceType))
            wr.WriteLine(sdirline)

            sdirline = String.Format("{0,20}{1,-25}", "Device Address : ", MBVariable.MBSlvAddrVar)
            wr.WriteLine(sdirline)

            sdirline = String.Format("{0,20}{1,-25:dd.MM.yy}", "File Save Date : ", FileSaveTime)
            wr.WriteLine(sdirline)

            ' The same FileSaveTime value feeds both lines: the date line uses the dd.MM.yy
            ' pattern and this line uses HH.mm.ss.
            sdirline = String.Format("{0,20}{1,-25:HH.mm.ss}", "File Save Time : ", FileSaveTime)
            wr.WriteLine(sdirline)

            wr.WriteLine()

            sdirline = ""
            formatstr = ""
            subLenmStr = ""
            IsAle = ""

            ' Builds two strings with one field per column, each followed by a space. HeaderStr
            ' holds the header text right-aligned to the column width, and ConCatString holds a
            ' ruler of '=' of the same width. For example, DtGrd_Col_EventNo gives "{0,10}", so
            ' its ruler field is ten '=' signs.
            For k As Integer = 0 To Dgv.Columns.Count - 1
                IsAle = Dgv.Columns(k).Name
                EvntWrFormatter(IsAle, formatstr, subLenmStr)
                HeaderStr &= String.Format(formatstr, Dgv.Columns(k).HeaderText) & " "
                ConCatString &= String.Format(formatstr, subLenmStr) & " "
            Next
            ' The header is framed by a ruler above and below, then a blank line.
            wr.WriteLine(ConCatString)
            wr.WriteLine(HeaderStr)
            wr.WriteLine(ConCatString)
            wr.WriteLine()

            Dim RealCaret As Integer = 0
            ' The loop stops one short of RowCount, so the final grid row is not written.
            For i As Integer = 0 To Dgv.RowCount - 2
                RowLine = ""
                For j As Integer = 0 To Dgv.Columns.Count - 1
                    ' A cell whose Value is Nothing gives an empty field.
                    sdirline = Convert.ToString(Dgv.Rows(i).Cells(j).Value)
                    CellStr = sdirline
                    IsAle = Dgv.Columns(j).Name
                    ' Cells built by SetAllEvntDataGrid hold several lines joined by vbCrLf. Each
                    ' CRLF pair becomes one space so that a row stays on one text line. InStr is
                    ' 1-based: for "AB"+CRLF+"C", InStr gives 3, and the two substrings give "AB"
                    ' and "C", producing "AB C".
                    While CellStr.Contains(vbCrLf)
                        RealCaret = InStr(CellStr, vbCrLf)
                        CellStr = CellStr.Substring(0, RealCaret - 1) & " " & CellStr.Substring(RealCaret + 1, CellStr.Length - RealCaret - 1)
                    End While

                    EvntWrFormatter(IsAle, formatstr, subLenmStr)
                    ' The width in the format pads short values but never cuts long ones, so a
                    ' value wider than its column pushes the later fields to the right.
                    RowLine &= String.Format(formatstr, CellStr) & " "
                Next
                wr.WriteLine(RowLine)
                ' After every 25 data rows (i = 24, 49, …) a blank line and the framed header are
                ' repeated, so each block of rows in the file has its own header.
                If (i + 1) Mod 25 = 0 Then
                    wr.WriteLine()
                    wr.WriteLine(ConCatString)
                    wr.WriteLine(HeaderStr)
                    wr.WriteLine(ConCatString)
                    wr.WriteLine()
                End If
            Next
            wr.Close()
        Catch ex As Exception
            If wr IsNot Nothing Then wr.Close()
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, languageDict("EventsSaveToFile"))
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Returns, through the ByRef arguments, a right-align format string and a ruler of '=' for the
    ''' column name. Any name not listed leaves the width at 0, which gives "{0,0}" (no padding) and
    ''' an empty ruler.
    ''' </summary>
    Public Sub EvntWrFormatter(ByVal DtGrdName As String, ByRef StrFrmt As String, ByRef SubLine As String)
        Try
            Dim sb As New System.Text.StringBuilder()
            Dim ftCrtStr As Integer = 0
            Dim tmpstr As String = ""

            Select Case DtGrdName
                Case "DtGrd_Col_EventNo"
                    ftCrtStr = 10
                Case "DtGrd_Col_Event"
                    ftCrtStr = 55
                Case "DtGrd_Col_Date"
                    ftCrtStr = 25
                Case "DtGrd_Col_Mode"
                    ftCrtStr = 25
                Case "DtGrd_Col_State"
                    ftCrtStr = 30
                Case "DtGrd_Col_GVolt"
                    ftCrtStr = 50
                Case "DtGrd_Col_GCur"
                    ftCrtStr = 50
                Case "DtGrd_Col_GFrq"
                    ftCrtStr = 25
                Case "DtGrd_Col_GWatt"
                    ftCrtStr = 30
                Case "DtGrd_Col_GPf"
                    ftCrtStr = 25
                Case "DtGrd_Col_OilPrs"
                    ftCrtStr = 30
                Case "DtGrd_Col_EngTemp"
                    ftCrtStr = 30
                Case "DtGrd_Col_FlLvl"
                    ftCrtStr = 25
                Case "DtGrd_Col_OilTemp"
                    ftCrtStr = 30
                Case "DtGrd_Col_CnpyTemp"
                    ftCrtStr = 30
                Case "DtGrd_Col_AmbTemp"
                    ftCrtStr = 30
                Case "DtGrd_Col_EngSpd"
                    ftCrtStr = 25
                Case "DtGrd_Col_BatVolt"
                    ftCrtStr = 25
                Case "DtGrd_Col_AirDifPrs"
                    ftCrtStr = 50
                Case "DtGrd_Col_AmbAirTemp"
                    ftCrtStr = 30
                Case "DtGrd_Col_ExGasTemp"
                    ftCrtStr = 30
                Case "DtGrd_Col_EngRunHours"
                    ftCrtStr = 30
                Case "DtGrd_Col_SPN"
                    ftCrtStr = 30
                Case "DtGrd_Col_FMI"
                    ftCrtStr = 30
                Case "DtGrd_Col_MVolt"
                    ftCrtStr = 50
                Case "DtGrd_Col_MFrq"
                    ftCrtStr = 25
                Case "DtGrd_Col_ChrgVlt"
                    ftCrtStr = 25
            End Select

            ' For example, width 55 gives "{0,55}".
            StrFrmt = "{0," & ftCrtStr.ToString & "}"
            ' StringBuilder.Insert with a count inserts "=" that many times, so the ruler length
            ' always equals the column width.
            SubLine = sb.Insert(0, "=", ftCrtStr).ToString

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Butun Event kayitlarini okumak icin calisiyor.
    ''' Event sayfalari sirayla okunup tek bir bufferda toplanir,
    ''' sonra en son kayittan geriye dogru tabloya yazilir.
    ''' </summary>
    Private Function GetAllEvents() As Byte

        ' Returns 1 when all 400 rows are filled. It returns the failing read status if a register
        ' read or page selection fails, and 0 if an exception occurs.
        Dim tmpMBAddr As Integer
        Dim CurrentEventNum As Integer
        Dim ReadStartIx As Integer
        Dim ReadEventNum As Integer
        Dim Glb_Read_WordValue As Byte
        Dim RdIx As Integer
        Dim GlbPage As Byte
        ' Holds seven pages at 2048 words each (offsets 0 to 14335). Only the first 400 records of
        ' 32 words (12800 words) are decoded later.
        Dim TotEvntBuf(14336) As UShort

        Try
            Glb_Read_WordValue = 0 : GlbPage = 0 : RdIx = 0 : CurrentEventNum = 0 : ReadStartIx = 0
            ' Both event buttons stay disabled while reading, so a second read or write cannot
            ' start mid-transfer.
            Btn_Scd_Evnt_Write.Enabled = False : Btn_Scd_Evnt_Read.Enabled = False

            ' A single register is read first, and its first returned word is taken as the index
            ' of the last written event.
            SetMBVars(11169, 1, 1)
            Glb_Read_WordValue = Glb_ReadHoldingRegister()
            If (Glb_Read_WordValue = 1) Then
                LastEventIx = MBRdRegBuf(0)
                ' Only an index in 1..MaxEventNum is kept. Anything else becomes 0, which the
                ' backward walk below turns into 399 on its first step.
                If (LastEventIx > 0 And LastEventIx <= MaxEventNum) Then
                    CurrentEventNum = LastEventIx
                Else
                    CurrentEventNum = 0
                End If
            Else
                ' On this early failure only the read button is re-enabled, and the status from
                ' Glb_ReadHoldingRegister is returned unchanged.
                Btn_Scd_Evnt_Read.Enabled = True
                Return Glb_Read_WordValue
            End If
            ' Rows are cleared because SetDataGridRow appends rows and addresses each new one by
            ' RdIx from 0. The grid must therefore start empty for the indexes to line up.
            DtGrdVw_Event.Rows.Clear()

            ' okunacak event adedi
            RdEvntNum = 1
            SetPrgrssBrVal(True, 64, 32, 7, CInt(0))
            TlStrp_ReadState.Text = languageDict("EventReadStarted")

            GlbPage = 0 ' Bu Sayi Okunan Page in esas sayisini ifade eden Index dir.
            ' Each pass selects page GlbPage on the device, waits through Delay100ms(2), then
            ' reads the page's registers. Pages 0 to 6 are read, seven in all.
            Do
                Glb_Read_WordValue = SelectEvntPage(GlbPage)
                Delay100ms(2)

                ' Holding registerleri page start adresini yaz
                If (Glb_Read_WordValue = 1) Then
                    SetMBVars(3072, 64, 32)
                    Glb_Read_WordValue = Glb_ReadHoldingRegister()

                    'Page Okuma yap
                    If (Glb_Read_WordValue = 1) Then
                        For RdIx = 0 To MBRdRegBufIx - 1
                            ' Page p is stored from word p*2048. For example, page 3 starts at
                            ' TotEvntBuf(6144).
                            TotEvntBuf((GlbPage * 2048) + RdIx) = MBRdRegBuf(RdIx)
                        Next
                    Else
                        ' A failed page read and a failed page selection both end the same way:
                        ' the read button is re-enabled, the progress bar is reset, the fail text
                        ' is shown and the status is returned. The write button stays disabled.
                        Btn_Scd_Evnt_Read.Enabled = True
                        SetPrgrssBrVal(False, 64, 32, 1, CInt(0))
                        TlStrp_ReadState.Text = languageDict("EventReadFail")
                        Return Glb_Read_WordValue
                    End If
                Else
                    Btn_Scd_Evnt_Read.Enabled = True
                    SetPrgrssBrVal(False, 64, 32, 1, CInt(0))
                    TlStrp_ReadState.Text = languageDict("EventReadFail")
                    Return Glb_Read_WordValue
                End If
                GlbPage += 1
            Loop Until GlbPage > 6

            SetPrgrssBrVal(False, 64, 32, 1, CInt(0))
            TlStrp_ReadState.Text = languageDict("EventReadFinished")
            Threading.Thread.Sleep(20)
            ' Lets the status text and progress bar repaint before the 400 grid rows are built.
            Application.DoEvents()

            ReadEventNum = 0 : RdIx = 0
            ' The index is decremented before use, so the first row shows record LastEventIx-1,
            ' the newest one. It wraps from 0 to 399. For example, LastEventIx = 5 gives records
            ' 4, 3, 2, 1, 0, 399, 398, and so on. The loop always runs exactly 400 times.
            Do
                CurrentEventNum -= 1
                If (CurrentEventNum < 0) Then
                    CurrentEventNum = 399
                End If
                ' Record n starts at word n*32. For example, record 399 starts at word 12768.
                ReadStartIx = CurrentEventNum * 32
                tmpMBAddr = 0
                Do
                    ' The record is copied to EvntReadBuf(0..31) because SetAllEvntDataGrid, with
                    ' RdEvntNum set to 1 earlier, decodes only offset 0.
                    EvntReadBuf(tmpMBAddr) = TotEvntBuf(ReadStartIx + tmpMBAddr)
                    tmpMBAddr += 1
                Loop Until tmpMBAddr > 31

                ' Grid row RdIx is created first and numbered RdIx+1 ("001" for row 0), then
                ' filled. This order matters because SetAllEvntDataGrid writes into an existing
                ' row.
                SetDataGridRow(1, RdIx)
                SetAllEvntDataGrid(RdIx)
                ' Processes pending UI messages after each row so the form stays responsive during
                ' the 400 decodes.
                Application.DoEvents()
                RdIx += 1
            Loop Until RdIx > 399

            Btn_Scd_Evnt_Read.Enabled = True : Btn_Scd_Evnt_Write.Enabled = True
            Return 1

        Catch ex As Exception
            ' Any exception re-enables both buttons and returns 0, whatever rows were already
            ' added.
            Btn_Scd_Evnt_Read.Enabled = True : Btn_Scd_Evnt_Write.Enabled = True
            SetPrgrssBrVal(False, 64, 32, 1, CInt(0))
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' GetAllEvents() kullanilacak
    ''' Bu fonk data grid ekranina satir olusturur sadece
    ''' </summary>
    Public Sub SetDataGridRow(ByVal RowNum As Integer, ByVal RowIx As Integer)
        ' Adds RowNum rows and writes a three-digit event number into each. It assumes the grid
        ' holds exactly RowIx rows beforehand, so the first new row lands at index RowIx.
        ' Exceptions are swallowed.
        Dim EvntGridIx As Integer
        Try
            EvntGridIx = 0
            For EvntGridIx = 0 To RowNum - 1
                DtGrdVw_Event.Rows.Add()
                DtGrdVw_Event.Rows(RowIx + EvntGridIx).Cells("DtGrd_Col_EventNo").Value = String.Format("{0:000}", RowIx + 1 + EvntGridIx)
            Next

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Decodes RdEvntNum records from EvntReadBuf. Record k occupies words k*32 to k*32+31 and
    ''' fills grid row EvntNumOffs+k, which must already exist. Most fields pack two bytes per word,
    ''' and several fields take their bytes from adjacent words. An exception anywhere skips the
    ''' remaining fields and records silently.
    ''' </summary>
    Public Sub SetAllEvntDataGrid(ByVal EvntNumOffs As Integer)
        Dim tmpevnt As String
        Dim EvntCodeNum As Integer
        Dim EvntDate As Integer
        Dim EvntPrm_IX As Integer
        Dim EvntPrm_Line As Integer
        Dim EvntBufInxBytNum As Integer
        Dim EvntPMIx As Integer
        Dim Evntdirtext As String
        Dim FltrdStr As String
        Dim Writeline As String
        Dim TestDouble As Double
        Dim TimeInSeconds As Long
        Dim TempByteVar As Byte
        Dim TempSbyteVar As SByte
        Dim PfSbyteVar As SByte
        Dim tmpLine As Integer

        Try
            tmpevnt = "" : EvntDate = 0 : EvntPrm_Line = 0 : EvntPrm_IX = 0 : tmpLine = 0 : TempSbyteVar = 0

            For EvntPrm_IX = 0 To RdEvntNum - 1
                EvntBufInxBytNum = (EvntPrm_IX * 32)
                tmpevnt = ""
                ' A record counts as written only if neither its code word nor its time word is
                ' 0xFFFF. Otherwise the else branch marks the row empty.
                If (EvntReadBuf(EvntBufInxBytNum) <> &HFFFF) And (EvntReadBuf(EvntBufInxBytNum + 1) <> &HFFFF) Then
                    ' Event Kodu
                    ' bit15 jenerator cihaz bayragi
                    '------------------------------------------
                    EvntCodeNum = EvntReadBuf(EvntBufInxBytNum)
                    FltrdStr = Nothing
                    ' Bit 15 marks the event as coming from the generator device. The flag is
                    ' cleared before decoding, and EvntGensDevice(1) is appended on its own line.
                    ' For example, 0x8800 decodes as 0x0800 (EvntCode(0)) plus that line.
                    If (EvntCodeNum And &H8000) <> 0 Then
                        FltrdStr = EvntGensDevice(1)
                        EvntCodeNum = EvntCodeNum And &H7FFF
                    End If
                    ' Below 0x300, the high byte picks the alarm class from EvntAlrmCode, and the
                    ' full code is passed to EventRecordsInputFunctionTest for the second line.
                    ' For example, 0x0215 uses EvntAlrmCode(2).
                    If (EvntCodeNum < &H300) Then
                        tmpevnt = EvntAlrmCode(EvntCodeNum \ &H100) & vbCrLf
                        tmpevnt &= EventRecordsInputFunctionTest(EvntCodeNum)
                    Else
                        If (EvntCodeNum = &H800) Then
                            tmpevnt = EvntCode(0)
                        ElseIf (EvntCodeNum = &H1000) Then
                            tmpevnt = EvntCode(1)
                        ElseIf (EvntCodeNum >= &H1001) And (EvntCodeNum <= &H1010) Then
                            ' Program Mode Parola Seviye Kodu icin
                            EvntPMIx = EvntCodeNum - &H1001
                            If (EvntPMIx < 0) Or (EvntPMIx > 15) Then EvntPMIx = 15
                            tmpevnt = EvntCode(2) & vbCrLf
                            tmpevnt &= EvntPGmPswLvlCode(EvntPMIx)
                        ElseIf (EvntCodeNum = &H2000) Then
                            tmpevnt = EvntCode(3)
                        ElseIf (EvntCodeNum = &H2001) Then
                            tmpevnt = EvntCode(4)
                        ElseIf (EvntCodeNum = &H2002) Then
                            tmpevnt = EvntCode(5)
                        ElseIf (EvntCodeNum = &H2003) Then
                            tmpevnt = EvntCode(6)
                        ElseIf (EvntCodeNum = &H2004) Then
                            tmpevnt = EvntCode(7)
                        ElseIf (EvntCodeNum = &H2005) Then
                            tmpevnt = EvntCode(8)
                        ElseIf (EvntCodeNum = &H2006) Then
                            tmpevnt = EvntCode(9)
                        ElseIf (EvntCodeNum = &H2007) Then
                            tmpevnt = EvntCode(10)
                        End If
                    End If

                    If (Not FltrdStr Is Nothing) Then
                        tmpevnt &= vbCrLf & FltrdStr
                    End If

                    Try
                        ' If this cell assignment throws, the localized "Error" text is written
                        ' instead, and decoding continues.
                        DtGrdVw_Event.Rows(EvntNumOffs + EvntPrm_IX).Cells("DtGrd_Col_Event").Value = tmpevnt
                    Catch ex As Exception
                        DtGrdVw_Event.Rows(EvntNumOffs + EvntPrm_IX).Cells("DtGrd_Col_Event").Value = languageDict("Error")
                    End Try

                    ' Event Date And Time 
                    ' bit15-11 date_hour in 24, bit10-5 date_minute, bit4-0 date_second
                    ' bit4-0 Date_day_in_month, bit8-5 date_month, bit15-9 date_year
                    '-----------------------------------------------------------------
                    EvntDate = EvntReadBuf(EvntBufInxBytNum + 1)
                    EvntPrm_Line = (EvntDate >> 11) And &H1F
                    Evntdirtext = String.Format("{0:00}.", EvntPrm_Line) ' bit15-11 date_hour in 24
                    EvntPrm_Line = (EvntDate >> 5) And &H3F
                    Evntdirtext &= String.Format("{0:00}.", EvntPrm_Line) ' bit10-5 date_minute
                    EvntPrm_Line = (EvntDate And &H1F) << 1
                    Writeline = Evntdirtext & String.Format("{0:00}", EvntPrm_Line) ' bit4-0 date_second

                    ' Example date word 0x3143: day = 3, month = 10, year field 24 + 2000, giving
                    ' "03.10.2024". The date is placed on the first line and the time on the
                    ' second.
                    EvntDate = EvntReadBuf(EvntBufInxBytNum + 2)
                    EvntPrm_Line = EvntDate And &H1F
                    Evntdirtext = String.Format("{0:00}.", EvntPrm_Line) ' bit4-0 Date_day_in_month
                    EvntPrm_Line = (EvntDate >> 5) And &HF
                    Evntdirtext &= String.Format("{0:00}.", EvntPrm_Line) ' bit8-5 date_month
                    EvntPrm_Line = ((EvntDate >> 9) And &H7F) + 2000
                    Evntdirtext &= String.Format("{0:00}", EvntPrm_Line) ' bit15-9 date_year
                    Evntdirtext &= vbCrLf & Writeline
                    DtGrdVw_Event.Rows(EvntNumOffs + EvntPrm_IX).Cells("DtGrd_Col_Date").Value = Evntdirtext

                    ' Device Mode
                    EvntDate = EvntReadBuf(EvntBufInxBytNum + 3)
                    ' The low byte of word 3 holds the mode as a single bit. Values 1, 2, 4 and 8
                    ' select ModeStringTbl entries 0 to 3, and any other value shows the
                    ' unknown-mode text.
                    EvntPrm_Line = (EvntDate) And &HFF
                    If (EvntPrm_Line = 1) Then
                        Evntdirtext = ModeStringTbl(0)
                    ElseIf (EvntPrm_Line = 2) Then
                        Evntdirtext = ModeStringTbl(1)
                    ElseIf (EvntPrm_Line = 4) Then
                        Evntdirtext = ModeStringTbl(2)
                    ElseIf (EvntPrm_Line = 8) Then
                        Evntdirtext = ModeStringTbl(3)
                    Else
                        Evntdirtext = languageDict("UnknownMode")
                    End If
                    DtGrdVw_Event.Rows(EvntNumOffs + EvntPrm_IX).Cells("DtGrd_Col_Mode").Value = Evntdirtext

                    ' Device State
                    '---------------------
                    EvntPrm_Line = (EvntDate >> 8) And &HFF
                    If (EvntPrm_Line >= EventStatStringTbl.Length) Then EvntPrm_Line = EventStatStringTbl.Length - 1
                    Evntdirtext = EventStatStringTbl(EvntPrm_Line).Trim ' EvntDate, bit15-8 stat_code, bit7-0 mode_code
                    DtGrdVw_Event.Rows(EvntNumOffs + EvntPrm_IX).Cells("DtGrd_Col_State").Value = Evntdirtext

                    ' Generator Line Voltages
                    '------------------------
                    EvntDate = EvntReadBuf(EvntBufInxBytNum + 4)
                    Evntdirtext = String.Format("L1 : {0:000} V", EvntDate) & vbCrLf
                    EvntDate = EvntReadBuf(EvntBufInxBytNum + 5)
                    Evntdirtext &= String.Format("L2 : {0:000} V", EvntDate) & vbCrLf
                    EvntDate = EvntReadBuf(EvntBufInxBytNum + 6)
                    Evntdirtext &= String.Format("L3 : {0:000} V", EvntDate)
                    DtGrdVw_Event.Rows(EvntNumOffs + EvntPrm_IX).Cells("DtGrd_Col_GVolt").Value = Evntdirtext

                    ' Generator Line Currents
                    '------------------------
                    EvntDate = EvntReadBuf(EvntBufInxBytNum + 7)
                    Evntdirtext = String.Format("L1 : {0:0000} A", EvntDate) & vbCrLf
                    EvntDate = EvntReadBuf(EvntBufInxBytNum + 8)
                    Evntdirtext &= String.Format("L2 : {0:0000} A", EvntDate) & vbCrLf
                    EvntDate = EvntReadBuf(EvntBufInxBytNum + 9)
                    Evntdirtext &= String.Format("L3 : {0:0000} A", EvntDate)
                    DtGrdVw_Event.Rows(EvntNumOffs + EvntPrm_IX).Cells("DtGrd_Col_GCur").Value = Evntdirtext

                    ' Generator Powers Pf_cos_phi value multiply with 100
                    '-----------------------------------------------------
                    EvntDate = EvntReadBuf(EvntBufInxBytNum + 10)


                    Try
                        ' The low byte of word 10 is the power factor in signed hundredths. A byte
                        ' of 0x80 or more is negative: 0xB0 (176) becomes -80, shown as "-0.80".
                        ' Anything below -100 is replaced by 156, which gives -1.00. A conversion
                        ' failure shows "0.00".
                        TempByteVar = Convert.ToByte(EvntDate Mod 256)

                        If (TempByteVar < &H80) Then
                            If (TempByteVar > MBPollTimeMin) Then
                                TempByteVar = MBPollTimeMin
                            End If
                            PfSbyteVar = CSByte(TempByteVar) ' Byte tipine cevrildikten sonra. Sbyte a cevirebilmek icin
                        Else
                            If ((CInt(TempByteVar) - 256) < -100) Then
                                TempByteVar = 156
                            End If
                            PfSbyteVar = CSByte(TempByteVar - 256) ' Byte tipine cevrildikten sonra. Sbyte a cevirebilmek icin
                        End If
                        TempSbyteVar = PfSbyteVar
                        Evntdirtext = String.Format("{0:0.00}", TempSbyteVar / 100)
                        DtGrdVw_Event.Rows(EvntNumOffs + EvntPrm_IX).Cells("DtGrd_Col_GPf").Value = Evntdirtext

                    Catch ex As Exception
                        DtGrdVw_Event.Rows(EvntNumOffs + EvntPrm_IX).Cells("DtGrd_Col_GPf").Value = "0.00"
                    End Try

                    ' Generator Frekans
                    '--------------------------------------------------------------------------------------------------------------------
                    EvntPrm_Line = (EvntDate >> 8) And &HFF
                    EvntDate = EvntReadBuf(EvntBufInxBytNum + 11)
                    EvntPrm_Line += (EvntDate << 8) And &HFF00
                    Evntdirtext = String.Format("{0:00.0} Hz", (EvntPrm_Line \ 10) / 10)
                    DtGrdVw_Event.Rows(EvntNumOffs + EvntPrm_IX).Cells("DtGrd_Col_GFrq").Value = Evntdirtext

                    ' Mid Oil Pressure
                    '-------------------------------------------------------------------------------------------------------------
                    EvntPrm_Line = (EvntDate >> 8) And &HFF
                    If (EvntPrm_Line = &HFF) Then
                        Evntdirtext = ".... Bar" & vbCrLf & ".... Psi"
                    Else
                        Evntdirtext = String.Format("{0:00.0} Bar", EvntPrm_Line / 10) & vbCrLf
                        Evntdirtext &= String.Format("{0:000.0} Psi", ((EvntPrm_Line * 14.503795) / 10))
                    End If
                    DtGrdVw_Event.Rows(EvntNumOffs + EvntPrm_IX).Cells("DtGrd_Col_OilPrs").Value = Evntdirtext

                    ' Mid Engine Temprature
                    '--------------------------------------------------------------------------------------------------------------------
                    EvntDate = EvntReadBuf(EvntBufInxBytNum + 12)
                    ' Xor 0x80 and then subtracting 0x80 sign-extends the low byte: 0xF6 becomes
                    ' -10. The value 0x7F marks a missing reading. Otherwise the byte is in 2 °C
                    ' steps: 45 gives 90 °C and 90*18\10+32 = 194 °F. The oil, canopy and ambient
                    ' temperatures below use the same scheme.
                    TempSbyteVar = CSByte(((EvntDate And &HFF) Xor &H80) - &H80)
                    If (TempSbyteVar = &H7F) Then
                        Evntdirtext = ".... °C" & vbCrLf & ".... °F"
                    Else
                        EvntPrm_Line = 2 * TempSbyteVar
                        Evntdirtext = String.Format("{0:000} °C", EvntPrm_Line) & vbCrLf
                        Evntdirtext &= String.Format("{0:000} °F", ((EvntPrm_Line * 18 \ 10) + 32))
                    End If
                    DtGrdVw_Event.Rows(EvntNumOffs + EvntPrm_IX).Cells("DtGrd_Col_EngTemp").Value = Evntdirtext

                    ' Fuel Level (0xFF ise sensor yok)
                    '--------------------------------------------------------------------------------------------------------------------
                    EvntPrm_Line = (EvntDate >> 8) And &HFF
                    If (EvntPrm_Line = &HFF) Then
                        Evntdirtext = ".... %"
                    Else
                        Evntdirtext = String.Format("{0:00} %", EvntPrm_Line)
                    End If
                    DtGrdVw_Event.Rows(EvntNumOffs + EvntPrm_IX).Cells("DtGrd_Col_FlLvl").Value = Evntdirtext

                    'Mid Oil Temperature
                    '---------------------------------------------------------------------
                    ' bit7-0 mid_oiltemp
                    EvntDate = EvntReadBuf(EvntBufInxBytNum + 13)
                    TempSbyteVar = CSByte(((EvntDate And &HFF) Xor &H80) - &H80)
                    If (TempSbyteVar = &H7F) Then
                        Evntdirtext = ".... °C" & vbCrLf & ".... °F"
                    Else
                        EvntPrm_Line = 2 * TempSbyteVar
                        Evntdirtext = String.Format("{0:000} °C", EvntPrm_Line) & vbCrLf
                        Evntdirtext &= String.Format("{0:000} °F", ((EvntPrm_Line * 18 \ 10) + 32))
                    End If
                    DtGrdVw_Event.Rows(EvntNumOffs + EvntPrm_IX).Cells("DtGrd_Col_OilTemp").Value = Evntdirtext

                    ' Engine Speed in Rpm
                    '----------------------------------------------
                    EvntPrm_Line = (EvntDate >> 8) And &HFF
                    EvntDate = EvntReadBuf(EvntBufInxBytNum + 14)
                    EvntPrm_Line += (EvntDate << 8) And &HFF00
                    Evntdirtext = String.Format("{0:0000} Rpm", EvntPrm_Line)
                    DtGrdVw_Event.Rows(EvntNumOffs + EvntPrm_IX).Cells("DtGrd_Col_EngSpd").Value = Evntdirtext


                    ' Battery Voltage
                    '---------------------------------------
                    EvntPrm_Line = (EvntDate >> 8) And &HFF
                    EvntDate = EvntReadBuf(EvntBufInxBytNum + 15)
                    EvntPrm_Line += (EvntDate << 8) And &HFF00
                    Evntdirtext = String.Format("{0:00.0} Vdc", (EvntPrm_Line \ 10) / 10)
                    DtGrdVw_Event.Rows(EvntNumOffs + EvntPrm_IX).Cells("DtGrd_Col_BatVolt").Value = Evntdirtext

                    ' Battery Charge Voltage
                    '------------------------------------------------------------------------------------------------------------
                    EvntPrm_Line = (EvntDate >> 8) And &HFF
                    Evntdirtext = String.Format("{0:00.0} Vdc", CDbl(EvntPrm_Line))
                    DtGrdVw_Event.Rows(EvntNumOffs + EvntPrm_IX).Cells("DtGrd_Col_ChrgVlt").Value = Evntdirtext

                    ' Mid Canopy temp
                    '--------------------------------------------------------------------------------------------------------------------
                    EvntDate = EvntReadBuf(EvntBufInxBytNum + 16)
                    TempSbyteVar = CSByte(((EvntDate And &HFF) Xor &H80) - &H80)
                    If (TempSbyteVar = &H7F) Then
                        Evntdirtext = ".... °C" & vbCrLf & ".... °F"
                    Else
                        EvntPrm_Line = 2 * TempSbyteVar
                        Evntdirtext = String.Format("{0:000} °C", EvntPrm_Line) & vbCrLf
                        Evntdirtext &= String.Format("{0:000} °F", ((EvntPrm_Line * 18 \ 10) + 32))
                    End If
                    DtGrdVw_Event.Rows(EvntNumOffs + EvntPrm_IX).Cells("DtGrd_Col_CnpyTemp").Value = Evntdirtext

                    ' Mid Ambient temp
                    '----------------------------------------------------------------------------------
                    TempSbyteVar = CSByte((((EvntDate >> 8) And &HFF) Xor &H80) - &H80)
                    If (TempSbyteVar = &H7F) Then
                        Evntdirtext = ".... °C" & vbCrLf & ".... °F"
                    Else
                        EvntPrm_Line = 2 * TempSbyteVar
                        Evntdirtext = String.Format("{0:000} °C", EvntPrm_Line) & vbCrLf
                        Evntdirtext &= String.Format("{0:000} °F", ((EvntPrm_Line * 18 \ 10) + 32))
                    End If
                    DtGrdVw_Event.Rows(EvntNumOffs + EvntPrm_IX).Cells("DtGrd_Col_AmbTemp").Value = Evntdirtext

                    ' Active Power
                    '----------------------------------------------------------------------------------
                    EvntDate = EvntReadBuf(EvntBufInxBytNum + 17)
                    ' Word 17 is read as a signed 16-bit value. For example, 0xFFF6 becomes -10,
                    ' shown as "-010 kW".
                    If (EvntDate And &H8000) Then EvntDate = EvntDate - &H10000
                    Evntdirtext = String.Format("{0:0000} kW", (EvntDate))
                    DtGrdVw_Event.Rows(EvntNumOffs + EvntPrm_IX).Cells("DtGrd_Col_GWatt").Value = Evntdirtext

                    ' Mains Line Voltages
                    '-----------------------------------------------------
                    EvntDate = EvntReadBuf(EvntBufInxBytNum + 20)
                    Evntdirtext = String.Format("L1 : {0:000} V", EvntDate) & vbCrLf
                    EvntDate = EvntReadBuf(EvntBufInxBytNum + 21)
                    Evntdirtext &= String.Format("L2 : {0:000} V", EvntDate) & vbCrLf
                    EvntDate = EvntReadBuf(EvntBufInxBytNum + 22)
                    Evntdirtext &= String.Format("L3 : {0:000} V", EvntDate)
                    DtGrdVw_Event.Rows(EvntNumOffs + EvntPrm_IX).Cells("DtGrd_Col_MVolt").Value = Evntdirtext

                    ' Mains Frequency
                    '----------------------------------------
                    EvntDate = EvntReadBuf(EvntBufInxBytNum + 23)
                    ' Mains frequency is a single word scaled like the generator frequency, so
                    ' 5000 shows "50.0 Hz".
                    Evntdirtext = String.Format("{0:00.0} Hz", (EvntDate \ 10) / 10)
                    DtGrdVw_Event.Rows(EvntNumOffs + EvntPrm_IX).Cells("DtGrd_Col_MFrq").Value = Evntdirtext

                    ' SPN (Suspect Parameter Number) Value
                    '----------------------------------------
                    EvntDate = ((EvntReadBuf(EvntBufInxBytNum + 26) And &HFF) << 8) + (CUShort(EvntReadBuf(EvntBufInxBytNum + 25) >> 8) And &HFF)
                    Evntdirtext = String.Format("{0:00000}", EvntDate)
                    DtGrdVw_Event.Rows(EvntNumOffs + EvntPrm_IX).Cells("DtGrd_Col_SPN").Value = Evntdirtext

                    ' FMI (Failure Mode Identifier) Value
                    '----------------------------------------
                    EvntDate = (CUShort(EvntReadBuf(EvntBufInxBytNum + 26) >> 8) And &HFF)
                    Evntdirtext = String.Format("{0:000}", EvntDate)
                    DtGrdVw_Event.Rows(EvntNumOffs + EvntPrm_IX).Cells("DtGrd_Col_FMI").Value = Evntdirtext

                    'Air_diff_prs
                    '------------------------
                    EvntDate = EvntReadBuf(EvntBufInxBytNum + 27)
                    ' Word 27 is in tenths of a kPa. For example, 200 gives "20.0 kPa", "0.200
                    ' Bar" (×0.01) and "2.900 Psi" (×0.145).
                    TestDouble = EvntDate / 10
                    Evntdirtext = String.Format("{0:0.000} Bar", (TestDouble) * 0.01) & vbCrLf
                    Evntdirtext &= String.Format("{0:0.000} Psi", (TestDouble) * 0.145) & vbCrLf
                    Evntdirtext &= String.Format("{0:0.0} kPa", (TestDouble))
                    DtGrdVw_Event.Rows(EvntNumOffs + EvntPrm_IX).Cells("DtGrd_Col_AirDifPrs").Value = Evntdirtext

                    '  Ambient_air_temp //Inlet Air Temp
                    '------------------------------------------------
                    EvntDate = EvntReadBuf(EvntBufInxBytNum + 28)
                    ' Words 28 and 29 are whole unsigned degrees Celsius, with no missing-sensor
                    ' marker and no sign extension.
                    Evntdirtext = String.Format("{0:000} °C", EvntDate) & vbCrLf
                    Evntdirtext &= String.Format("{0:000} °F", ((EvntDate * 18 \ 10) + 32))
                    DtGrdVw_Event.Rows(EvntNumOffs + EvntPrm_IX).Cells("DtGrd_Col_AmbAirTemp").Value = Evntdirtext

                    'Exhaust_gas_temp 
                    '---------------------------------
                    EvntDate = EvntReadBuf(EvntBufInxBytNum + 29)
                    Evntdirtext = String.Format("{0:000} °C", EvntDate) & vbCrLf
                    Evntdirtext &= String.Format("{0:000} °F", ((EvntDate * 18 \ 10) + 32))
                    DtGrdVw_Event.Rows(EvntNumOffs + EvntPrm_IX).Cells("DtGrd_Col_ExGasTemp").Value = Evntdirtext

                    ' Total run hours of the gen set
                    '-------------------------------
                    TimeInSeconds = 0
                    ' The run-hour count is 32 bits, with word 31 as the high half, in hundredths
                    ' of an hour. For example, word 31 = 1 and word 30 = 34464 give 100000, shown
                    ' as "01000.0 hr".
                    TimeInSeconds = (EvntReadBuf(EvntBufInxBytNum + 31) * 65536) + EvntReadBuf(EvntBufInxBytNum + 30)
                    Evntdirtext = String.Format("{0:00000.0} hr", Decimal.Divide(New Decimal(TimeInSeconds), New Decimal(100L)))
                    DtGrdVw_Event.Rows(EvntNumOffs + EvntPrm_IX).Cells("DtGrd_Col_EngRunHours").Value = Evntdirtext

                Else
                    ' For an empty record, the Event cell gets the localized empty text and every
                    ' cell from column index 2 onward gets "....". Column index 0 keeps the number
                    ' set by SetDataGridRow.
                    tmpevnt = languageDict("EventRecordEmpty")
                    DtGrdVw_Event.Rows(EvntNumOffs + EvntPrm_IX).Cells("DtGrd_Col_Event").Value = tmpevnt
                    For tmpLine = 2 To DtGrdVw_Event.ColumnCount - 1
                        DtGrdVw_Event.Rows(EvntNumOffs + EvntPrm_IX).Cells(tmpLine).Value = "...."
                    Next
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

End Class
End Namespace
