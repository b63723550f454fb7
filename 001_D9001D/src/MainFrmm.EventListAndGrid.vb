' Reads the device's 400-record event log into the DtGrdVw_Event grid and saves any filled grid as
' a fixed-width text report. GetAllEvents first reads the last-event pointer. It then pulls seven
' 2048-register pages into a local buffer and walks the records backwards from that pointer. For
' each record it copies the words into the shared EvntReadBuf, has SetDataGridRow add and number a
' row, and has SetAllEvntDataGrid decode the packed words into that row's cells. RdEvntNum must be
' set before SetAllEvntDataGrid runs, because it decides how many records that method reads from
' EvntReadBuf. EventListSaveToText asks EvntWrFormatter for each column's width and '=' underline,
' so header and data text line up.
Imports System.IO
Imports System.Threading
Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Imports System.Resources

Namespace D9001D
Partial Public Class MainFrmm
    Inherits Form

#Region "EventRecords Save to Text file"
    ''   &      SAVE EVENTS START ...    &
    '' ########################################
    ''
    Function EventListSaveToText(ByVal filename As String, ByVal Dgv As DataGridView) As Boolean
        Dim HeadlineStr, EmptyHedLnTxt, HeadlineBrpt, RowStdHLnPrt, SubLineStr As String
        Dim Str_Out, EmptyOutTxt As String
        Dim EvntColNmStr As String
        Dim EvntLineNumLF, ii, jj As Integer
        Dim EvntsLiFiss As StreamWriter = Nothing

        Try
            ''Default string
            HeadlineStr = ""
            EmptyHedLnTxt = ""

            ''Prepare headlines
            HeadlineBrpt = ""
            Str_Out = ""
            EmptyOutTxt = ""

            ' The file is opened in overwrite mode, so saving twice to the same name keeps only the
            ' second report.
            EvntsLiFiss = New StreamWriter(filename, False, System.Text.Encoding.UTF8)

            'Write device info
            '------------------------
            'Device Type 
            '
            HeadlineStr = String.Format("{0,20}{1,-25}", "Device Type : ", DeviceTypNm(DeviceType))
            ' {0,20} right-aligns the label in 20 characters and {1,-25} left-aligns the value in
            ' 25, so the four device lines share one colon column.
            EvntsLiFiss.WriteLine(HeadlineStr)

            'Device Address
            '
            HeadlineStr = String.Format("{0,20}{1,-25}", "Device Address : ", MBSlvAddrVar)
            EvntsLiFiss.WriteLine(HeadlineStr)

            'File save date
            '
            HeadlineStr = String.Format("{0,20}{1,-25:dd.MM.yy}", "File Save Date : ", FileSaveTime)
            ' Date and time come from the same FileSaveTime value, split only by the two format
            ' strings.
            EvntsLiFiss.WriteLine(HeadlineStr)

            'File save time
            '
            HeadlineStr = String.Format("{0,20}{1,-25:HH.mm.ss}", "File Save Time : ", FileSaveTime)
            EvntsLiFiss.WriteLine(HeadlineStr)

            EvntsLiFiss.WriteLine()

            'Prepare file Headline
            '------------
            HeadlineStr = ""
            RowStdHLnPrt = ""
            SubLineStr = ""
            EvntColNmStr = ""

            ' The headline pass runs over the columns in grid order, so the text columns follow
            ' the grid's column order.
            For ii = 0 To Dgv.Columns.Count - 1
                EvntColNmStr = Dgv.Columns(ii).Name

                'Format List String and Column width
                ''+++++++++++++++++++++++++++++
                EvntWrFormatter(EvntColNmStr, RowStdHLnPrt, SubLineStr)

                ' Headline Rows parameters
                '' +++++++++++++++++++++++++++++
                HeadlineBrpt = HeadlineBrpt & String.Format(RowStdHLnPrt, Dgv.Columns(ii).HeaderText) & " "
                EmptyOutTxt = EmptyOutTxt & String.Format(RowStdHLnPrt, SubLineStr) & " "
            Next

            ' The headline is framed by the underline: separator, header text, separator, then a
            ' blank line.
            EvntsLiFiss.WriteLine(EmptyOutTxt)
            EvntsLiFiss.WriteLine(HeadlineBrpt)
            EvntsLiFiss.WriteLine(EmptyOutTxt)

            EvntsLiFiss.WriteLine()

            '' FIll with ALL Events  
            '' $$
            EvntLineNumLF = 0
            ' The loop stops at RowCount - 2, so the grid's final row is never written.
            For jj = 0 To Dgv.RowCount - 2 ''RowCount = 400+1
                Str_Out = ""

                For ii = 0 To Dgv.Columns.Count - 1
                    'Previous string transfer
                    '' ############
                    ' A cell whose Value is Nothing is written as an empty field.
                    HeadlineStr = Convert.ToString(Dgv.Rows(jj).Cells(ii).Value)
                    EmptyHedLnTxt = HeadlineStr

                    EvntColNmStr = Dgv.Columns(ii).Name

                    ''Replace Line Feed
                    '' ++++++++++++++++
                    While EmptyHedLnTxt.Contains(vbCrLf)
                        EvntLineNumLF = InStr(EmptyHedLnTxt, vbCrLf)
                        EmptyHedLnTxt = EmptyHedLnTxt.Substring(0, EvntLineNumLF - 1) & " " & EmptyHedLnTxt.Substring(EvntLineNumLF + 1, EmptyHedLnTxt.Length - EvntLineNumLF - 1)

                    End While

                    'Format List String and Column width
                    '' ++++++++++++++++++++++++++++++++++++
                    EvntWrFormatter(EvntColNmStr, RowStdHLnPrt, SubLineStr)

                    'DATA  Rows parameters
                    ''++++++++++++++++++
                    Str_Out = Str_Out & String.Format(RowStdHLnPrt, EmptyHedLnTxt) & " "

                Next

                EvntsLiFiss.WriteLine(Str_Out)

                'Repeat headline every 25 rows
                If (jj + 1) Mod 25 = 0 Then
                    EvntsLiFiss.WriteLine()
                    EvntsLiFiss.WriteLine(EmptyOutTxt)
                    EvntsLiFiss.WriteLine(HeadlineBrpt)
                    EvntsLiFiss.WriteLine(EmptyOutTxt)
                    EvntsLiFiss.WriteLine()
                End If
            Next

            ' Closing the writer flushes the buffered text to the file. Only this normal path
            ' reaches Return True.
            EvntsLiFiss.Close()

        Catch ex As Exception
            ' Any failure ends the save here, closes the file and returns False.
            If EvntsLiFiss IsNot Nothing Then EvntsLiFiss.Close()
            ' The message box title comes from languageDict, so it follows the selected language.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, languageDict("EventsSaveToFile"))
            Return False
        End Try

        Return True
    End Function   ''EVENTS File write

    '' #Define @ Prepare Event List String per Column
    ''
    Sub EvntWrFormatter(ByVal DtGrdName As String, ByRef StrFrmt As String, ByRef SubLine As String)

        ' Maps a grid column Name to a text width and fills both ByRef outputs: the format string
        ' and an underline of the same length.
        Try
            Dim StrLnBuild As New System.Text.StringBuilder
            Dim ListLen As Integer = 0
            Dim Result As String = ""

            ' A column name not listed here leaves ListLen at 0, which yields "{0,0}" (no padding)
            ' and an empty underline.
            Select Case DtGrdName

                Case "DtGrd_Col_EventNo"
                    ListLen = 10
                Case "DtGrd_Col_Event"
                    ListLen = 55
                Case "DtGrd_Col_Date"
                    ListLen = 25
                Case "DtGrd_Col_Mode"
                    ListLen = 25
                Case "DtGrd_Col_State"
                    ListLen = 30

                Case "DtGrd_Col_GVolt"
                    ListLen = 50
                Case "DtGrd_Col_GCur"
                    ListLen = 50
                Case "DtGrd_Col_GFrq"
                    ListLen = 25
                Case "DtGrd_Col_GWatt"
                    ListLen = 30
                Case "DtGrd_Col_GPf"
                    ListLen = 25
                Case "DtGrd_Col_OilPrs"
                    ListLen = 30
                Case "DtGrd_Col_EngTemp"
                    ListLen = 30
                Case "DtGrd_Col_FlLvl"
                    ListLen = 25
                Case "DtGrd_Col_OilTemp"
                    ListLen = 30
                Case "DtGrd_Col_CnpyTemp"
                    ListLen = 30
                Case "DtGrd_Col_AmbTemp"
                    ListLen = 30
                Case "DtGrd_Col_EngSpd"
                    ListLen = 25
                Case "DtGrd_Col_BatVolt"
                    ListLen = 25
                Case "DtGrd_Col_AirDifPrs"
                    ListLen = 50
                Case "DtGrd_Col_AmbAirTemp"
                    ListLen = 30
                Case "DtGrd_Col_ExGasTemp"
                    ListLen = 30
                Case "DtGrd_Col_EngRunHours"
                    ListLen = 30
                Case "DtGrd_Col_SPN"
                    ListLen = 30
                Case "DtGrd_Col_FMI"
                    ListLen = 30
                Case "DtGrd_Col_MVolt"
                    ListLen = 50
                Case "DtGrd_Col_MFrq"
                    ListLen = 25
                Case "DtGrd_Col_ChrgVlt"
                    ListLen = 25
            End Select

            ' For ListLen 30 this builds "{0,30}", which String.Format uses to right-align the
            ' value in 30 characters.
            StrFrmt = "{0," & ListLen.ToString & "}"
            ' StringBuilder.Insert with a count inserts "=" ListLen times into the empty builder,
            ' e.g. 10 for the event number column.
            SubLine = StrLnBuild.Insert(0, "=", ListLen).ToString

        Catch ex As Exception
            ' On an exception the ByRef arguments keep whatever the caller passed in, which in the
            ' save loops is the previous column's format.
            If MBerrMsgFlg Then MsgBox("EvntWrFormatter() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub   ''EvntWrFormatter

#End Region   '' Events Write

#Region "Get All Events"

    ''' <summary>
    ''' Returns 1 once all 400 records are in the grid. A failed register read returns that read's
    ''' result code, and an exception returns 0.
    ''' </summary>
    Private Function GetAllEvents() As Byte
        Dim EvntReadCount As Integer
        Dim EvntNumAddr As Integer
        Dim EvntReadPrgr As Byte
        Dim Result As Byte = 0
        Dim EvntIx As Integer = 0
        Dim RegBufBase As Integer
        ' 14337 entries are allocated: seven pages of &H800 words fill indexes 0 to 14335.
        Dim RAMBuf(14336) As UShort

        Try

            ' Both buttons stay disabled while the log is read, so no second read or write can
            ' start against the same buffers.
            Btn_Scd_Evnt_Write.Enabled = False
            Btn_Scd_Evnt_Read.Enabled = False

            ''Read last event pointer
            SetMBVars(&H2BA1, 1, 1)
            ' Only MBRdRegBuf(0) of this one-register read is used, as the pointer to the latest
            ' event.
            Result = Glb_ReadHoldingRegister()

            If Result = 1 Then

                LastEventIx = MBRdRegBuf(0)   ''Event are stored into Buffer from 0

                ' The pointer is accepted only in 1..MaxEventNum. A value of 0 or one out of range
                ' makes the walk start from 0, which wraps to record 399 first.
                If LastEventIx > 0 And LastEventIx <= MaxEventNum Then ''0.. to 399 max
                    EvntNumAddr = LastEventIx ''point to latest Event
                Else
                    EvntNumAddr = 0               ''point to First Event
                End If

            Else
                ' On a failed pointer read only the read button is turned back on, and Exit Try
                ' goes to Return Result with the failing code.
                Btn_Scd_Evnt_Read.Enabled = True       ''activate Read Button
                Exit Try
            End If

            ''Set all parameters to start reading
            ''
            DtGrdVw_Event.Rows.Clear()

            ' RdEvntNum sets how many records SetAllEvntDataGrid walks in EvntReadBuf per call:
            ' the one record loaded before each call.
            RdEvntNum = 1
            SetPrgrssBrVal(True, 64, 32, 7, 0)   ''At start event Form 
            TlStrp_ReadState.Text = languageDict("EventReadStarted")

            ' Pages 0 to 6 are read in turn; SelectEvntPage must report 1 before each page's
            ' registers are read.
            For EvntReadPrgr = 0 To 6   ''Read all Event Buffer from MB
                ''Set Gen Events Adrs Page
                Result = SelectEvntPage(EvntReadPrgr)

                ' A pause between selecting the page and reading it.
                Delay100ms(2)

                If Result = 1 Then
                    ' The same register window is read for every page, so the page selected just
                    ' before decides which part of the log arrives.
                    SetMBVars(&HC00, 64, 32)

                    Result = Glb_ReadHoldingRegister()

                    If Result = 1 Then
                        ' Page p fills RAMBuf from p * &H800, e.g. page 3 starts at index 6144;
                        ' MBRdRegBufIx gives how many registers the read returned.
                        For EvntReadCount = 0 To MBRdRegBufIx - 1
                            ''read Gen Event values from MB ... 64x32 = 2048 registers
                            RAMBuf((EvntReadPrgr * &H800) + EvntReadCount) = MBRdRegBuf(EvntReadCount)
                        Next

                    Else
                        Btn_Scd_Evnt_Read.Enabled = True       ''activate Read Button
                        SetPrgrssBrVal(False, 64, 32, 1, 0)

                        TlStrp_ReadState.Text = languageDict("EventReadFail")
                        Exit Try
                    End If
                Else

                    Btn_Scd_Evnt_Read.Enabled = True       ''activate Read Button
                    SetPrgrssBrVal(False, 64, 32, 1, 0)

                    TlStrp_ReadState.Text = languageDict("EventReadFail")
                    Exit Try
                End If
            Next

            SetPrgrssBrVal(False, 64, 32, 1, 0)    ''At close event Form 
            TlStrp_ReadState.Text = languageDict("EventReadFinished")

            ' The short sleep and DoEvents let the form repaint the progress bar and status text
            ' before the long decoding loop.
            System.Threading.Thread.Sleep(20)
            Application.DoEvents()

            ' set all Gens Events for Data Grid
            For EvntReadCount = 0 To 399   ''fetching Latest to Youngest Event
                ' The address is decremented before use, so the newest shown is the record just
                ' below the pointer. With LastEventIx = 5 the order is 4, 3, 2, 1, 0, 399, 398 and
                ' so on.
                EvntNumAddr -= 1                            ''Latest to Youngest
                If EvntNumAddr < 0 Then EvntNumAddr = 399 ''If Youngest then go to latest

                ' Each record takes &H20 = 32 registers, so record 399 starts at 12768 and only
                ' the first 12800 words of RAMBuf are decoded.
                RegBufBase = EvntNumAddr * &H20

                For EvntIx = 0 To LastEventLen - 1
                    ' Copies LastEventLen words of the record into EvntReadBuf, the buffer
                    ' SetAllEvntDataGrid decodes.
                    EvntReadBuf(EvntIx) = RAMBuf(RegBufBase + EvntIx)
                Next
                ''add Gens Events to Grid
                SetDataGridRow(1, EvntReadCount)

                ' The row must be added first: SetAllEvntDataGrid writes cells of row
                ' EvntReadCount and does not create it.
                SetAllEvntDataGrid(EvntReadCount)
                ''
                Application.DoEvents()

            Next

            Btn_Scd_Evnt_Read.Enabled = True       ''activate Read Button
            Btn_Scd_Evnt_Write.Enabled = True       ''activate Write Button

            ' Result is set to 1 only here, after every record has been placed in the grid.
            Result = 1

            ''end of event reading .....

        Catch ex As Exception
            ' The error text is shown only when MBerrMsgFlg is set. The progress bar is still
            ' reset and 0 is returned.
            If MBerrMsgFlg Then MsgBox("GetAllEvents() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

            SetPrgrssBrVal(False, 64, 32, 1, 0)
            Return 0
        End Try

        Return Result

    End Function

    '' #Define @ Add new row in ALL Events Grid
    ''
    Sub SetDataGridRow(ByVal RowNum As Integer, ByVal RowIx As Integer)
        ' Adds RowNum rows and numbers them from RowIx + 1. It assumes the grid holds exactly
        ' RowIx rows, so that Rows(RowIx + jj) is the row just added.
        Dim jj As Integer

        Try
            jj = 0
            While jj < RowNum
                DtGrdVw_Event.Rows.Add()

                ' "{0:000}" pads to three digits: RowIx 0 gives "001" and RowIx 399 gives "400".
                DtGrdVw_Event.Rows(RowIx + jj).Cells("DtGrd_Col_EventNo").Value = String.Format("{0:000}", (RowIx + 1 + jj)) ''Index 001 .. 400 ''
                jj += 1
            End While

        Catch ex As Exception
            ' The message appears only with MBerrMsgFlg set; rows already added stay in the grid.
            If MBerrMsgFlg Then MsgBox("SetDataGridRow() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Exit Sub
        End Try

    End Sub

    '' #Define @ Add new data into Event DataGrid
    ''
    Sub SetAllEvntDataGrid(ByVal EvntNumOffs As Integer)
        ' Decodes RdEvntNum records of LastEventLen words from EvntReadBuf into grid rows starting
        ' at EvntNumOffs. Packed bytes are split into engine, electrical and diagnostic text per
        ' column.
        Dim NumStr As String
        Dim Txt1 As String = ""
        Dim DbgFlg As Boolean
        Dim EvntAddrShift As Integer = 0
        Dim EventCode, Ix, Ix1, Eix As Integer
        Dim EventVal, SpnVal, MinVal, SecVal As Integer
        Dim EnginRuntimeVal As Long
        Dim PfValue As SByte ''PowerFactor can be -3%...+3%
        Dim ValSgd1 As SByte
        Dim VldPF1 As Byte
        Dim TempVal As Double

        ' Any exception not caught inside is swallowed by the outer handler and ends the fill.
        ' Cells not yet written keep their earlier values.
        Try

            '' Set local variables
            Txt1 = ""

            EventCode = 0
            MinVal = 0
            SecVal = 0
            Eix = 0
            DbgFlg = 0

            ''Fill details about event .....
            For Ix1 = 0 To RdEvntNum - 1

                ''point to new event
                EvntAddrShift = (Ix1 * LastEventLen)
                Txt1 = ""

                '' If Events register are not all empty (FFFFh)
                If (EvntReadBuf(EvntAddrShift) <> &HFFFF) And (EvntReadBuf(EvntAddrShift + 1) <> &HFFFF) Then
                    EventCode = EvntReadBuf(EvntAddrShift)
                    Dim sGen As String = Nothing
                    ' Bit 15 of the code marks the record for an extra EvntGensDevice(1) line. The
                    ' bit is cleared before the code is looked up.
                    If (EventCode And &H8000) Then
                        sGen = EvntGensDevice(1)
                        EventCode = EventCode And &H7FFF
                    End If

                    ''''''
                    If EventCode < &H300 Then

                        Txt1 = EvntAlrmCode(EventCode \ &H100) & vbCrLf

                        Txt1 = Txt1 & EventRecordsInputFunctionTest(EventCode)

                    ElseIf (EventCode = &H800) Then

                        Txt1 = EvntCode(0)
                    ElseIf (EventCode = &H1000) Then

                        Txt1 = EvntCode(1)
                    ElseIf ((EventCode >= &H1001) And (EventCode <= &H1010)) Then

                        ' &H1001..&H1010 maps to indexes 0..15, so the clamp to &HF below never
                        ' changes a value from this branch.
                        Ix = EventCode - &H1001
                        If ((Ix < 0) Or (Ix > &HF)) Then ''15 Level P-Switch Alarm
                            Ix = &HF
                        End If
                        Txt1 = EvntCode(2) & vbCrLf
                        Txt1 = Txt1 & EvntPGmPswLvlCode(Ix)

                    ElseIf EventCode = &H2000 Then

                        Txt1 = EvntCode(3)
                    ElseIf EventCode = &H2001 Then

                        Txt1 = EvntCode(4)
                    ElseIf EventCode = &H2002 Then

                        Txt1 = EvntCode(5)
                    ElseIf EventCode = &H2003 Then

                        Txt1 = EvntCode(6)
                    ElseIf EventCode = &H2004 Then

                        Txt1 = EvntCode(7)
                    ElseIf EventCode = &H2005 Then

                        Txt1 = EvntCode(8)
                    ElseIf EventCode = &H2006 Then

                        Txt1 = EvntCode(9)
                    ElseIf EventCode = &H2007 Then

                        Txt1 = EvntCode(10)
                    End If

                    If Not sGen Is Nothing Then
                        Txt1 = Txt1 & vbCrLf & sGen
                    End If
                    Try
                        DtGrdVw_Event.Rows(EvntNumOffs + Ix1).Cells("DtGrd_Col_Event").Value = Txt1  ''Event Name
                    Catch ex As Exception
                        DtGrdVw_Event.Rows(EvntNumOffs + Ix1).Cells("DtGrd_Col_Event").Value = languageDict("Error")  ''Event Name
                    End Try

                    ''Time : HH (5 bit); MM (6 bit); SS/2 (5 bit)
                    ''Date : YY (7 bit); MM (4 bit); DD (5 bit)
                    ''
                    EventVal = EvntReadBuf(EvntAddrShift + 1)
                    ''Time
                    Ix = (EventVal >> 11) And &H1F  ''5 bit hour value
                    Txt1 = String.Format("{0:00}.", Ix)

                    Ix = (EventVal >> 5) And &H3F   ''6 bit min value
                    Txt1 = Txt1 & String.Format("{0:00}.", Ix)

                    Ix = (EventVal And &H1F) << 1   ''5 bit sec value    '' * 2 = Step
                    NumStr = Txt1 & String.Format("{0:00}", Ix)

                    EventVal = EvntReadBuf(EvntAddrShift + 2)
                    ''Date
                    Ix = EventVal And &H1F   ''5 bit day value
                    Txt1 = String.Format("{0:00}.", Ix)

                    Ix = (EventVal >> 5) And &HF   ''4 bit month value
                    Txt1 = Txt1 & String.Format("{0:00}.", Ix)

                    Ix = ((EventVal >> 9) And &H7F) + 2000   ''7 bit year value
                    Txt1 = Txt1 & String.Format("{0:00}", Ix)

                    Txt1 = Txt1 & vbCrLf & NumStr   ''Date and Time string

                    DtGrdVw_Event.Rows(EvntNumOffs + Ix1).Cells("DtGrd_Col_Date").Value = Txt1  ''Event Date 

                    ''Mode
                    EventVal = EvntReadBuf(EvntAddrShift + 3)
                    ' Only the single-bit values 1, 2, 4 and 8 in the low byte select a mode text;
                    ' any other byte, including combined bits, shows UnknownMode.
                    Ix = EventVal And &HFF
                    If Ix = &H1 Then
                        Txt1 = ModeStringTbl(0)
                    ElseIf Ix = &H2 Then
                        Txt1 = ModeStringTbl(1)
                    ElseIf Ix = &H4 Then
                        Txt1 = ModeStringTbl(2)
                    ElseIf Ix = &H8 Then
                        Txt1 = ModeStringTbl(3)
                    Else
                        Txt1 = languageDict("UnknownMode")
                    End If

                    DtGrdVw_Event.Rows(EvntNumOffs + Ix1).Cells("DtGrd_Col_Mode").Value = Txt1  '

                    ''State 
                    Ix = (EventVal >> 8) And &HFF

                    ' The state comes from the same word's high byte and is clamped to the table's
                    ' last entry, so an out-of-range state never indexes past the table.
                    If Ix >= EventStatStringTbl.Length Then
                        Ix = EventStatStringTbl.Length - 1
                    End If

                    Txt1 = EventStatStringTbl(Ix).Trim

                    DtGrdVw_Event.Rows(EvntNumOffs + Ix1).Cells("DtGrd_Col_State").Value = Txt1

                    ''''''''''''''''''''''''''''''''' Gen Electrical Values ''''''''''''''''''''''''''''''''''''''

                    '''''''''''''''''''''''''
                    ''Gen Voltage values 
                    '
                    EventVal = EvntReadBuf(EvntAddrShift + 4)
                    ' Phase voltages in words 4-6 and currents in words 7-9 are shown as stored,
                    ' one phase per line.
                    Txt1 = String.Format("L1 : {0:000} V", EventVal) & vbCrLf

                    EventVal = EvntReadBuf(EvntAddrShift + 5)
                    Txt1 = Txt1 & String.Format("L2 : {0:000} V", EventVal) & vbCrLf

                    EventVal = EvntReadBuf(EvntAddrShift + 6)
                    Txt1 = Txt1 & String.Format("L3 : {0:000} V", EventVal)

                    DtGrdVw_Event.Rows(EvntNumOffs + Ix1).Cells("DtGrd_Col_GVolt").Value = Txt1

                    ''Gen Current values 
                    '
                    EventVal = EvntReadBuf(EvntAddrShift + 7)
                    Txt1 = String.Format("L1 : {0:0000} A", EventVal) & vbCrLf

                    EventVal = EvntReadBuf(EvntAddrShift + 8)
                    Txt1 = Txt1 & String.Format("L2 : {0:0000} A", EventVal) & vbCrLf

                    EventVal = EvntReadBuf(EvntAddrShift + 9)
                    Txt1 = Txt1 & String.Format("L3 : {0:0000} A", EventVal)

                    DtGrdVw_Event.Rows(EvntNumOffs + Ix1).Cells("DtGrd_Col_GCur").Value = Txt1

                    ''PF checked
                    EventVal = EvntReadBuf(EvntAddrShift + 10)

                    Try

                        ' The PF is the low byte of word 10, read as signed. Values below &H80 are
                        ' capped at MBPollTimeMin, and negatives are floored at -100 (byte 156).
                        VldPF1 = Convert.ToByte(EventVal Mod &H100)

                        If VldPF1 < &H80 Then
                            If VldPF1 > MBPollTimeMin Then VldPF1 = MBPollTimeMin
                            ValSgd1 = VldPF1
                        Else
                            If (VldPF1 - 256) < -100 Then VldPF1 = 156
                            ValSgd1 = VldPF1 - 256
                        End If

                        PfValue = ValSgd1
                        ' The signed byte is in hundredths: byte &HF6 = 246 becomes -10 and is
                        ' shown as "-0.10". A conversion error shows "0.00".
                        Txt1 = String.Format("{0:0.00}", PfValue / 100)

                        DtGrdVw_Event.Rows(EvntNumOffs + Ix1).Cells("DtGrd_Col_GPf").Value = Txt1

                    Catch ex As Exception
                        DbgFlg = False
                        If DbgFlg Then MessageBox.Show(ex.ToString, "RAINBOW", MessageBoxButtons.OK)
                        DtGrdVw_Event.Rows(EvntNumOffs + Ix1).Cells("DtGrd_Col_GPf").Value = "0.00"
                    End Try

                    ''Gen Freq checked 
                    ''
                    Ix = (EventVal >> 8) And &HFF

                    EventVal = EvntReadBuf(EvntAddrShift + 11)
                    Ix += (EventVal << 8) And &HFF00

                    ' The integer division drops the last digit: 5012 becomes 501, shown as "50.1
                    ' Hz".
                    Txt1 = String.Format("{0:00.0} Hz", (Ix \ 10) / 10)
                    DtGrdVw_Event.Rows(EvntNumOffs + Ix1).Cells("DtGrd_Col_GFrq").Value = Txt1

                    ''Oil pressure 
                    Ix = (EventVal >> 8) And &HFF
                    ' Oil pressure is the high byte of word 11 in tenths of bar, with 255 meaning
                    ' sensor error. 45 shows "04.5 Bar" and 45 * 14.503795 / 10 = "065.3 Psi".
                    If Ix = &HFF Then
                        Txt1 = ".... Bar" & vbCrLf
                        Txt1 = Txt1 & ".... Psi"
                    Else
                        Txt1 = String.Format("{0:00.0} Bar", Ix / 10) & vbCrLf

                        Txt1 = Txt1 & String.Format("{0:000.0} Psi", (Ix * 14.503795) / 10)
                    End If

                    DtGrdVw_Event.Rows(EvntNumOffs + Ix1).Cells("DtGrd_Col_OilPrs").Value = Txt1

                    ''Engine Temperatur
                    ''*** Summery (Content of event value) ****
                    '' LOW_BYTE -- (EngineTemp) Engine tempereture:
                    ''      -40..+215°C (in 2°C steps),(LOW-Voltage), OR
                    ''      -40..+419°F (in 4°F steps),(HI-Voltage),or
                    ''      Value 127 = Sensor error
                    '' HIGH_BYTE -- (OilLevel) Oil level:
                    ''      Percent 0..100%, 255=Sensor error
                    ''
                    EventVal = EvntReadBuf(EvntAddrShift + 12)

                    ' XOR &H80 minus &H80 sign-extends the low byte: &HEC = 236 gives -20, and
                    ' &H2D gives 45. The value 127 marks a sensor error.
                    ValSgd1 = CSByte(((EventVal And &HFF) Xor &H80) - &H80)
                    If ValSgd1 = &H7F Then                  ''Engine Temperatur Sensor Error
                        Txt1 = ".... °C" & vbCrLf
                        Txt1 = Txt1 & ".... °F"
                    Else
                        Ix = ValSgd1 * 2                  ''Delta 2 °C
                        ' The signed value counts 2 °C steps: 45 gives 90 °C and 90 * 18 \ 10 + 32
                        ' = 194 °F. -20 gives "-040 °C" and "-040 °F".
                        Txt1 = String.Format("{0:000} °C", Ix) & vbCrLf                 ''Temperature Celsius
                        Txt1 = Txt1 & String.Format("{0:000} °F", (Ix * 18 \ 10) + 32)    ''Temperature Fahrenheit
                    End If
                    DtGrdVw_Event.Rows(EvntNumOffs + Ix1).Cells("DtGrd_Col_EngTemp").Value = Txt1

                    ''Fuel Level 
                    Ix = (EventVal >> 8) And &HFF
                    If Ix = &HFF Then                      ''Fuel Level Sensor Error
                        Txt1 = ".... %"                    ''Precent
                    Else
                        Txt1 = String.Format("{0:00} %", Ix)     ''Precent
                    End If

                    DtGrdVw_Event.Rows(EvntNumOffs + Ix1).Cells("DtGrd_Col_FlLvl").Value = Txt1

                    ''Oil temp 
                    ''LOW_BYTE (OilTemp) Oil temperature:
                    '' -40..+215 °C (in 2 °C steps), (LOW-Voltage)
                    '' OR
                    '' -40..+419°F (in 4°F steps),(HI-Voltage),
                    '' or Value 127 = Sensor error

                    EventVal = EvntReadBuf(EvntAddrShift + 13)

                    ' Oil temperature uses the low byte of word 13 with the same signed 2 °C
                    ' scaling and 127 error value as engine temperature.
                    ValSgd1 = CSByte(((EventVal And &HFF) Xor &H80) - &H80)
                    If ValSgd1 = &H7F Then                  ''Oil Temperatur Sensor Error
                        Txt1 = ".... °C" & vbCrLf
                        Txt1 = Txt1 & ".... °F"
                    Else
                        Ix = ValSgd1 * 2 ''Delta 2 °C
                        Txt1 = String.Format("{0:000} °C", Ix) & vbCrLf      ''Temperature Celsius
                        Txt1 = Txt1 & String.Format("{0:000} °F", (Ix * 18 \ 10) + 32)   ''Temperature Fahrenheit
                    End If
                    DtGrdVw_Event.Rows(EvntNumOffs + Ix1).Cells("DtGrd_Col_OilTemp").Value = Txt1

                    ''Engine Speed 
                    Ix = (EventVal >> 8) And &HFF

                    EventVal = EvntReadBuf(EvntAddrShift + 14)
                    Ix += (EventVal << 8) And &HFF00
                    Txt1 = String.Format("{0:0000} Rpm", Ix)
                    DtGrdVw_Event.Rows(EvntNumOffs + Ix1).Cells("DtGrd_Col_EngSpd").Value = Txt1

                    ''Battery Voltage
                    Ix = (EventVal >> 8) And &HFF

                    EventVal = EvntReadBuf(EvntAddrShift + 15)
                    Ix += (EventVal << 8) And &HFF00

                    Txt1 = String.Format("{0:00.0} Vdc", (Ix \ 10) / 10)
                    DtGrdVw_Event.Rows(EvntNumOffs + Ix1).Cells("DtGrd_Col_BatVolt").Value = Txt1

                    '''''''''Charger Voltage
                    Ix = ((EventVal >> 8) And &HFF)

                    ' The charger voltage is the high byte of word 15, shown unscaled, so 24
                    ' becomes "24.0 Vdc".
                    Txt1 = String.Format("{0:00.0} Vdc", Ix)
                    DtGrdVw_Event.Rows(EvntNumOffs + Ix1).Cells("DtGrd_Col_ChrgVlt").Value = Txt1

                    ''Generator Cabinet Temp:
                    ''LOW_BYTE (CabinetTemp) cabinet temperature:
                    '' -40..+215 °C (in 2 °C steps), (LOW-Voltage)
                    '' OR
                    '' -40..+419°F (in 4°F steps),(HI-Voltage),
                    '' or Value 127 = Sensor error
                    ''HIGH_BYTE (AmbientTemp) Air Intake Temperature:
                    '' -40..+215 °C (in 2 °C steps), (LOW-Voltage)
                    '' OR
                    '' -40..+419°F (in 4°F steps),(HI-Voltage),
                    '' or Value 127 = Sensor error

                    EventVal = EvntReadBuf(EvntAddrShift + 16)

                    ' Word 16 holds two temperatures: cabinet in the low byte and ambient in the
                    ' high byte. Each is sign-extended, doubled and checked for 127.
                    ValSgd1 = CSByte(((EventVal And &HFF) Xor &H80) - &H80)

                    If ValSgd1 = &H7F Then                  ''Cabinet Temperatur Sensor Error
                        Txt1 = ".... °C" & vbCrLf
                        Txt1 = Txt1 & ".... °F"
                    Else
                        Ix = ValSgd1 * 2                  ''Delta 2 °C
                        Txt1 = String.Format("{0:000} °C", Ix) & vbCrLf                 ''Temperature Celsius
                        Txt1 = Txt1 & String.Format("{0:000} °F", (Ix * 18 \ 10) + 32)    ''Temperature Fahrenheit
                    End If
                    DtGrdVw_Event.Rows(EvntNumOffs + Ix1).Cells("DtGrd_Col_CnpyTemp").Value = Txt1     ''Gen Cabinet

                    ValSgd1 = CSByte((((EventVal >> 8) And &HFF) Xor &H80) - &H80)

                    If ValSgd1 = &H7F Then                  ''Ambient Temperatur Sensor Error
                        Txt1 = ".... °C" & vbCrLf
                        Txt1 = Txt1 & ".... °F"
                    Else
                        Ix = ValSgd1 * 2                  ''Delta 2 °C
                        Txt1 = String.Format("{0:000} °C", Ix) & vbCrLf                 ''Temperature Celsius
                        Txt1 = Txt1 & String.Format("{0:000} °F", (Ix * 18 \ 10) + 32)    ''Temperature Fahrenheit
                    End If
                    DtGrdVw_Event.Rows(EvntNumOffs + Ix1).Cells("DtGrd_Col_AmbTemp").Value = Txt1    ''Ambient Temp

                    ''Power 
                    ''Signed 16 bit value, negative power possible
                    EventVal = EvntReadBuf(EvntAddrShift + 17)
                    ' Word 17 is read as signed 16-bit: &HFFF6 becomes -10 and is shown as "-0010
                    ' kW".
                    If EventVal And &H8000 Then
                        EventVal = EventVal - &H10000
                    End If

                    Txt1 = String.Format("{0:0000} kW", EventVal)
                    DtGrdVw_Event.Rows(EvntNumOffs + Ix1).Cells("DtGrd_Col_GWatt").Value = Txt1

                    ''''''''''''''''''''''''''''''''' Mains Electrical Values ''''''''''''''''''''''''''''''''''''''

                    ''Mains Voltage
                    EventVal = EvntReadBuf(EvntAddrShift + 20)
                    Txt1 = String.Format("L1 : {0:000} V", EventVal) & vbCrLf

                    EventVal = EvntReadBuf(EvntAddrShift + 21)
                    Txt1 = Txt1 & String.Format("L2 : {0:000} V", EventVal) & vbCrLf

                    EventVal = EvntReadBuf(EvntAddrShift + 22)
                    Txt1 = Txt1 & String.Format("L3 : {0:000} V", EventVal)

                    DtGrdVw_Event.Rows(EvntNumOffs + Ix1).Cells("DtGrd_Col_MVolt").Value = Txt1

                    ''Mains Frequency
                    EventVal = EvntReadBuf(EvntAddrShift + 23)

                    ''Transfer to Hz value
                    Txt1 = String.Format("{0:00.0} Hz", (EventVal \ 10) / 10)
                    DtGrdVw_Event.Rows(EvntNumOffs + Ix1).Cells("DtGrd_Col_MFrq").Value = Txt1

                    ''SPN, FMI

                    SpnVal = ((EvntReadBuf(EvntAddrShift + 26) And &HFF) << 8) + ((EvntReadBuf(EvntAddrShift + 25) >> 8) And &HFF)
                    Txt1 = String.Format("{0:00000}", SpnVal)
                    DtGrdVw_Event.Rows(EvntNumOffs + Ix1).Cells("DtGrd_Col_SPN").Value = Txt1


                    SpnVal = (EvntReadBuf(EvntAddrShift + 26) >> 8) And &HFF
                    Txt1 = String.Format("{0:000}", SpnVal)
                    DtGrdVw_Event.Rows(EvntNumOffs + Ix1).Cells("DtGrd_Col_FMI").Value = Txt1

                    ''''''''''''''''''''''''''''''''' Air Filter Values

                    ''Air Filter Delta P
                    '' Diferential Air presure
                    '' Bar, Psi, kPa
                    EventVal = EvntReadBuf(EvntAddrShift + 27)

                    ' The raw differential pressure is in tenths of kPa: raw 40 gives 4.0 kPa,
                    ' "0.040 Bar" and "0.580 Psi".
                    TempVal = EventVal / 10
                    Txt1 = String.Format("{0:0.000} Bar", TempVal * 0.01) & vbCrLf
                    Txt1 = Txt1 & String.Format("{0:0.000} Psi", TempVal * 0.145) & vbCrLf
                    Txt1 = Txt1 & String.Format("{0:0.0} kPa", TempVal)
                    DtGrdVw_Event.Rows(EvntNumOffs + Ix1).Cells("DtGrd_Col_AirDifPrs").Value = Txt1  ''Air filt Dif.Pressur

                    ''AirFilter Ambient Airtemp
                    EventVal = EvntReadBuf(EvntAddrShift + 28)

                    ' Words 28 and 29 are unsigned whole degrees Celsius, with no sensor-error
                    ' value. Fahrenheit uses integer math: 100 gives 212.
                    Txt1 = String.Format("{0:000} °C", EventVal) & vbCrLf

                    'Temp °F = Temp °C * 9 / 5 + 32
                    Txt1 = Txt1 & String.Format("{0:000} °F", (EventVal * 18 \ 10) + 32)

                    DtGrdVw_Event.Rows(EvntNumOffs + Ix1).Cells("DtGrd_Col_AmbAirTemp").Value = Txt1      ''Am Air Temp

                    ''AirFilter  ExhaustGasTemp
                    EventVal = EvntReadBuf(EvntAddrShift + 29)
                    Txt1 = String.Format("{0:000} °C", EventVal) & vbCrLf
                    'Temp °F = Temp °C * 9 / 5 + 32
                    Txt1 = Txt1 & String.Format("{0:000} °F", (EventVal * 18 \ 10) + 32)

                    DtGrdVw_Event.Rows(EvntNumOffs + Ix1).Cells("DtGrd_Col_ExGasTemp").Value = Txt1   ''Ex Gas Temp

                    ' ''Engine Run Hours
                    ' ''Resolution: 0.01 hr, High Word : Low Word
                    EnginRuntimeVal = 0
                    ' Run hours form a 32-bit count of 0.01 h, high word 31 and low word 30. Words
                    ' 1 and &H86A0 give 100000, shown as "01000.0 hr".
                    EnginRuntimeVal = (EvntReadBuf(EvntAddrShift + 31) * 65536) + EvntReadBuf(EvntAddrShift + 30)
                    Txt1 = String.Format("{0:00000.0} hr", CDec(EnginRuntimeVal) / 100D)
                    DtGrdVw_Event.Rows(EvntNumOffs + Ix1).Cells("DtGrd_Col_EngRunHours").Value = Txt1

                Else


                    ' An empty record gets the EventRecordEmpty text, and every column from index
                    ' 2 onward gets "....".
                    Txt1 = languageDict("EventRecordEmpty")

                    DtGrdVw_Event.Rows(EvntNumOffs + Ix1).Cells("DtGrd_Col_Event").Value = Txt1  ''Event Name 

                    ''''''''''''''''''''''''''
                    For Eix = 2 To (DtGrdVw_Event.ColumnCount - 1)

                        ' Cells 0 and 1 are left to other code: the event number set by
                        ' SetDataGridRow and whatever the Event line above wrote.
                        DtGrdVw_Event.Rows(EvntNumOffs + Ix1).Cells(Eix).Value = "...."

                    Next
                End If


            Next ''from Ix To RdEvntNum Fill the Data Grid all events

        Catch ex As Exception
        End Try

    End Sub

#End Region
End Class
End Namespace
