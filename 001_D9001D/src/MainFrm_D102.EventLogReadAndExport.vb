' Reads the device's 400-slot event log page by page through holding-register reads, unrolls it
' into the event grid, and exports that grid to a semicolon-delimited CSV file or a fixed-width
' text file. The read and write button handlers only set RequestType (7 or 8) and RequestPending.
' The reading itself is in EventRead and GetAllEvents_D100, and the exporting is in
' EventWriteToFile. GetAllEvents_D100 fills a local page buffer, copies each 32-word slot into the
' shared EvntReadBuf, and adds one grid row for that slot. EventWriteToFile sets FileSaveTime
' before calling either writer, and both writers print that time in their header; the text writer
' takes each column's width from EvntWrFormatter.
Option Explicit On
Option Strict On
Imports System.IO
Imports System.Text

Namespace D9001D
Partial Public Class MainFrm_D102
    Inherits System.Windows.Forms.Form

    '*****************************************************************************************************************************************************
    Public LastEventIx As Integer
    ''' <summary>
    ''' Holds the 32 words of the one event slot being turned into a grid row. The unrolling loop
    ''' overwrites indices 0 to 31 for each slot, so the array needs at least 32 elements before a
    ''' read, else the read ends in its catch and returns 0.
    ''' </summary>
    Public EvntReadBuf() As UInt16
    Public RdEvntNum As UInt16

    ''' <summary>
    ''' Slots in the device log. At 32 words per slot the log is 400 × 32 = 12800 words, which is
    ''' exactly what the 25 pages of 512 words in GetAllEvents_D100 cover.
    ''' </summary>
    Public Const MaxEventNum As Integer = 400
    ''' <summary>
    ''' Set True together with RequestType by the two button handlers: the read button sets 7 and
    ''' the write button sets 8.
    ''' </summary>
    Public RequestPending As Boolean
    Public RequestType As Integer
    Public DeviceType As Integer
    '*****************************************************************************************************************************************************
    Private EvntRcrdPathStr As String
    ''' <summary>
    ''' Set only in EventWriteToFile, just before the dialog opens, so the default file name and the
    ''' date and time headers written by both writers come from the same moment.
    ''' </summary>
    Private FileSaveTime As Date
    ''' <summary>
    ''' Indexed by DeviceType for the default file name and for both file headers; a DeviceType
    ''' outside its bounds throws at each of those places.
    ''' </summary>
    Private DeviceTypNm() As String
    '*****************************************************************************************************************************************************
    '*****************************************************************************************************************************************************
    Private Sub Btn_Scd_Evnt_Read_Click(sender As Object, e As System.EventArgs) Handles Btn_Scd_Evnt_Read.Click

        ' No request is recorded unless AllEvntEnb is True, and this handler performs no read
        ' itself.
        If (AllEvntEnb = True) Then
            RequestType = 7
            RequestPending = True
            FastRqstRspns = True
        End If
    End Sub
    '*****************************************************************************************************************************************************
    Private Sub EventRead()
        ' The Byte result (1 on success) is dropped, so a caller of EventRead cannot tell success
        ' from failure.
        GetAllEvents_D100()
    End Sub
    '****************************************************************************************************************************************************
    Private Sub EventWriteToFile()
        Dim i As Integer
        Dim Wrt_Status As Boolean
        Dim Filetipe() As String
        Dim FileInf As FileInfo
        Dim FileFullPath As String
        Dim FilePath As String
        Try
            Dim FileSaveDlg As New SaveFileDialog
            ReDim Filetipe(DtGrdVw_Event.ColumnCount)
            With FileSaveDlg
                .Title = languageDict("EventsSaveToFile")
                .AddExtension = True
                .Filter = "Csv File (*.csv)|*.csv|Text File (*.txt)|*.txt"
                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory = EvntRcrdPathStr

                FileSaveTime = Now

                ' Example: with MBSlvAddrVar 7 and a save time of 14:05:09, the name holds ID007,
                ' then the ddMMyy date, then _140509.
                .FileName = "EventRecord_" & DeviceTypNm(DeviceType) & "_ID" & String.Format("{0:000}", MBSlvAddrVar) & "_" & String.Format("{0:ddMMyy}_{1:HHmmss}", FileSaveTime, FileSaveTime)

                If (.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
                    ' FilterIndex is 1-based. Entry 1 is CSV, and any other choice goes to the
                    ' fixed-width text writer, whatever extension the typed name has.
                    Select Case .FilterIndex
                        Case 1
                            Wrt_Status = EventListSaveToCSV(.FileName, DtGrdVw_Event)
                            If (Wrt_Status = True) Then
                                MsgBox(languageDict("WriteOK"), MsgBoxStyle.Information, languageDict("EventsSaveToFile"))
                                FileInf = New FileInfo(.FileName)
                                ' Only a successful write moves the remembered folder, so the next
                                ' dialog opens there; after a failed write the old folder is kept.
                                EvntRcrdPathStr = FileInf.DirectoryName
                                My.Settings.EvntRcrdPath = EvntRcrdPathStr
                            End If
                        Case Else
                            Wrt_Status = EventListSaveToText(.FileName, DtGrdVw_Event)
                            If (Wrt_Status = True) Then
                                MsgBox(languageDict("WriteOK"), MsgBoxStyle.Information, languageDict("EventsSaveToFile"))
                                FileInf = New FileInfo(.FileName)
                                EvntRcrdPathStr = FileInf.DirectoryName
                                My.Settings.EvntRcrdPath = EvntRcrdPathStr
                            End If
                    End Select
                End If
                .Dispose()
            End With
        Catch ex As Exception
            Wrt_Status = False
            If (Wrt_Status = True) Then
                MsgBox("EventWriteToFile() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
    Private Sub Btn_Scd_Evnt_Write_Click(sender As Object, e As System.EventArgs) Handles Btn_Scd_Evnt_Write.Click
        If (AllEvntEnb = True) Then
            ' Same pattern as the read button, with request code 8.
            RequestType = 8
            RequestPending = True
            FastRqstRspns = True
        End If
    End Sub
    '****************************************************************************************************************************************************
    Public Function EventListSaveToCSV(ByVal filename As String, ByVal Dgv As DataGridView) As Boolean
        Dim i As Integer
        Dim b As Integer
        Dim TmpStr As String
        Dim Delimm As String
        Dim fs2 As StreamWriter = Nothing

        Dim Header1Str As String
        Dim RowLnStr As String
        Dim RowStr As String
        Dim c, m, c1 As Integer
        Dim x As String

        Try

            Header1Str = ""
            x = ""
            TmpStr = ""
            RowStr = ""
            RowLnStr = ""
            ' Every field is wrapped in double quotes and followed by a semicolon, including the
            ' last field on each line.
            Delimm = ";"
            ' Opened in overwrite mode. Choosing an existing file replaces its contents.
            fs2 = New StreamWriter(filename, False, System.Text.Encoding.UTF8)
            ' Four label/value lines and a blank line come before the table. Date and time use
            ' dots, so 14:05:09 is written as 14.05.09.
            Header1Str = """" & "Device Type : " & """" & Delimm & """" & DeviceTypNm(DeviceType) & """" & Delimm
            fs2.WriteLine(Header1Str)
            Header1Str = """" & "Device Address : " & """" & Delimm & """" & MBSlvAddrVar.ToString & """" & Delimm
            fs2.WriteLine(Header1Str)
            Header1Str = """" & "File Save Date : " & """" & Delimm & """" & String.Format("{0:dd.MM.yy}", FileSaveTime) & """" & Delimm
            fs2.WriteLine(Header1Str)
            Header1Str = """" & "File Save Time : " & """" & Delimm & """" & String.Format("{0:HH.mm.ss}", FileSaveTime) & """" & Delimm
            fs2.WriteLine(Header1Str)
            fs2.WriteLine()
            Header1Str = ""

            ' TmpStr keeps the column-title line so that it can be written again further down.
            For i = 0 To (Dgv.Columns.Count - 1)
                TmpStr = TmpStr & """" & String.Format("{0}", CStr(Dgv.Columns(i).HeaderText)) & """" & Delimm
            Next
            fs2.WriteLine(TmpStr)
            b = 0
            ' Stops at RowCount - 2, so the last grid row is not written. With a grid of 0 or 1
            ' rows, no data lines follow the titles.
            For c = 0 To CInt(Dgv.RowCount - 2)     'friss

                RowStr = ""
                For c1 = 0 To CInt(Dgv.Columns.Count - 1)
                    ' A Value of Nothing is written as an empty field. Any other failing cell shows
                    ' a message and is written as an empty field.
                    Try
                        Header1Str = Convert.ToString(Dgv.Rows(c).Cells(c1).Value)
                        x = Header1Str
                        ' Each CR LF pair becomes one space. InStr is 1-based: for "ab" CR LF
                        ' "cd", b is 3, Substring(0, 2) gives "ab" and Substring(4, 2) gives "cd",
                        ' so x becomes "ab cd". A lone CR or LF is left in place.
                        Do While (x.Contains(ControlChars.CrLf))
                            b = InStr(x, ControlChars.CrLf)
                            x = x.Substring(0, b - 1) & " " & x.Substring(b + 1, x.Length - b - 1)
                        Loop
                        RowStr = RowStr & """" & String.Format("{0}", x) & """" & Delimm
                    Catch ex As Exception
                        RowStr = RowStr & """" & """" & Delimm
                        MsgBox(ex.Message, MsgBoxStyle.Exclamation)
                    End Try
                Next
                fs2.WriteLine(RowStr)

                ' After every 25th data row (c = 24, 49, …) a blank line and the column-title line
                ' are written again, so the file holds several title lines, not one.
                If (((c + 1) Mod 25) = 0) Then
                    fs2.WriteLine()
                    fs2.WriteLine(TmpStr)
                End If

            Next
            fs2.Close()
        Catch ex As Exception
            If (fs2 IsNot Nothing) Then
                fs2.Close()
            End If
            Dim bAllErr As Boolean
            bAllErr = True
            If (bAllErr = True) Then
                MessageBox.Show("MainFrm_D100/EventListSaveToCSV()" & ControlChars.CrLf &
                                ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Stop)
            End If
            ' Failures show a message and return False.
            Return (False)
        End Try
        Return (True)
    End Function
    '****************************************************************************************************************************************************
    Public Function EventListSaveToText(ByVal filename As String, ByVal Dgv As DataGridView) As Boolean
        Dim i As Integer
        Dim b As Integer
        Dim TmpStr As String
        Dim fs2 As StreamWriter = Nothing

        Dim Header1Str As String
        Dim Header2Str As String
        Dim RowLnStr As String
        Dim RowStr As String
        Dim c, m, c1 As Integer
        Dim x As String

        Dim Frmtr As String
        Dim StrF As String
        Try

            Header1Str = ""
            x = ""
            RowLnStr = ""
            RowStr = ""
            TmpStr = ""
            ' Opened in overwrite mode, as in the CSV writer.
            fs2 = New StreamWriter(filename, False, System.Text.Encoding.UTF8)
            ' Labels are right-aligned in 20 characters and values left-aligned in 25, so every
            ' value starts at character 21.
            Header1Str = String.Format("{0,20}{1,-25}", "Device Type : ", DeviceTypNm(DeviceType))
            fs2.WriteLine(Header1Str)
            Header1Str = String.Format("{0,20}{1,-25}", "Device Address : ", MBSlvAddrVar)
            fs2.WriteLine(Header1Str)
            Header1Str = String.Format("{0,20}{1,-25:dd.MM.yy}", "File Save Date : ", FileSaveTime)
            fs2.WriteLine(Header1Str)
            Header1Str = String.Format("{0,20}{1,-25:HH.mm.ss}", "File Save Time : ", FileSaveTime)
            fs2.WriteLine(Header1Str)
            fs2.WriteLine()
            Header1Str = ""
            Frmtr = ""
            Header2Str = ""
            StrF = ""

            For i = 0 To (Dgv.Columns.Count - 1)

                ' Columns are matched by Name, not HeaderText. EvntWrFormatter returns a
                ' right-aligned format of that column's width and a rule of the same number of '='
                ' signs.
                StrF = Dgv.Columns(i).Name
                Call EvntWrFormatter(StrF, Frmtr, Header2Str)
                RowLnStr = RowLnStr & String.Format(Frmtr, CStr(Dgv.Columns(i).HeaderText)) & " "
                TmpStr = TmpStr & String.Format(Frmtr, CStr(Header2Str)) & " "
            Next

            ' The header block is rule line, column titles, rule line, then a blank line, and the
            ' columns line up because titles and rules use the same widths.
            fs2.WriteLine(TmpStr)
            fs2.WriteLine(RowLnStr)
            fs2.WriteLine(TmpStr)
            fs2.WriteLine()
            b = 0
            ' Same row range as the CSV writer, so the last grid row is left out here too.
            For c = 0 To CInt(Dgv.RowCount - 2)     'friss

                RowStr = ""
                For c1 = 0 To CInt(Dgv.Columns.Count - 1)
                    ' There is no per-cell handler here. A Value of Nothing is written as an empty
                    ' field; any other failing cell ends the whole save with a message and returns
                    ' False.
                    Header1Str = Convert.ToString(Dgv.Rows(c).Cells(c1).Value)
                    x = Header1Str
                    StrF = Dgv.Columns(c1).Name
                    Do While (x.Contains(ControlChars.CrLf))
                        b = InStr(x, ControlChars.CrLf)
                        x = x.Substring(0, b - 1) & " " & x.Substring(b + 1, x.Length - b - 1)
                    Loop
                    Call EvntWrFormatter(StrF, Frmtr, Header2Str)
                    ' Alignment only pads. A value longer than its column width is written whole
                    ' and pushes the later columns of that line to the right.
                    RowStr = RowStr & String.Format(Frmtr, CStr(x)) & " "
                Next
                fs2.WriteLine(RowStr)

                ' Every 25 data rows the whole header block is repeated between blank lines.
                If (((c + 1) Mod 25) = 0) Then
                    fs2.WriteLine()
                    fs2.WriteLine(TmpStr)
                    fs2.WriteLine(RowLnStr)
                    fs2.WriteLine(TmpStr)
                    fs2.WriteLine()
                End If

            Next
            fs2.Close()
        Catch ex As Exception
            If (fs2 IsNot Nothing) Then
                fs2.Close()
            End If
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, languageDict("EventsSaveToFile"))
            Return (False)
        End Try
        Return (True)
    End Function
    '***************************************************************************************************************
    Public Sub EvntWrFormatter(ByVal DtGrdName As String, ByRef StrFrmt As String, ByRef SubLine As String)
        Dim StrNum As Integer
        Dim strTmp As String

        Try
            Dim Str1 As New StringBuilder
            StrNum = 0
            strTmp = ""


            ' Widths are chosen by column Name. For example, DtGrd_Col_Date gives 25, so StrFrmt
            ' is "{0,25}" and SubLine is 25 '=' signs. A name not listed leaves StrNum at 0, which
            ' gives "{0,0}" (no padding) and an empty SubLine.
            Select Case (DtGrdName)
                Case "DtGrd_Col_EventNo"
                    StrNum = 10
                Case "DtGrd_Col_Event"
                    StrNum = 55
                Case "DtGrd_Col_Date"
                    StrNum = 25
                Case "DtGrd_Col_Mode"
                    StrNum = 25
                Case "DtGrd_Col_State"
                    StrNum = 30
                Case "DtGrd_Col_GVolt"
                    StrNum = 50
                Case "DtGrd_Col_GCur"
                    StrNum = 50
                Case "DtGrd_Col_GFrq"
                    StrNum = 25
                Case "DtGrd_Col_GWatt"
                    StrNum = 30
                Case "DtGrd_Col_GPf"
                    StrNum = 25
                Case "DtGrd_Col_OilPrs"
                    StrNum = 30
                Case "DtGrd_Col_EngTemp"
                    StrNum = 30
                Case "DtGrd_Col_FlLvl"
                    StrNum = 25
                Case "DtGrd_Col_OilTemp"
                    StrNum = 30
                Case "DtGrd_Col_CnpyTemp"
                    StrNum = 30
                Case "DtGrd_Col_AmbTemp"
                    StrNum = 30
                Case "DtGrd_Col_EngSpd"
                    StrNum = 25
                Case "DtGrd_Col_BatVolt"
                    StrNum = 25
                Case "DtGrd_Col_AirDifPrs"
                    StrNum = 50
                Case "DtGrd_Col_AmbAirTemp"
                    StrNum = 30
                Case "DtGrd_Col_ExGasTemp"
                    StrNum = 30
                Case "DtGrd_Col_EngRunHours"
                    StrNum = 30
                Case "DtGrd_Col_SPN"
                    StrNum = 30
                Case "DtGrd_Col_FMI"
                    StrNum = 30
                Case "DtGrd_Col_MVolt"
                    StrNum = 50
                Case "DtGrd_Col_MFrq"
                    StrNum = 25
                Case "DtGrd_Col_ChrgVlt"
                    StrNum = 25
            End Select
            StrFrmt = "{0," & StrNum.ToString & "}"
            ' Insert(0, "=", StrNum) inserts the string StrNum times into a builder created on
            ' this call, so the rule does not grow across calls.
            SubLine = Str1.Insert(0, "=", StrNum).ToString
        Catch ex As Exception
            Dim bAllErr As Boolean
            bAllErr = False
            If (bAllErr = True) Then
                MsgBox("EvntWrFormatter() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
    '*****************************************************************************************************************************************************
    Private Function GetAllEvents() As Byte
        ' Variant of GetAllEvents_D100 that reads 7 pages of 2048 words instead of 25 pages of
        ' 512; the unrolling into the grid is the same. It returns 1 on success, the failing
        ' read's code on a read failure, or 0 on an exception, and that last case shows no
        ' message.
        Dim HourFldDimDgt As Integer
        Dim TempInt32Var As Integer
        Dim EvntPageBuf() As UInt16
        Dim ProgBarIx As Integer
        Dim Page As Byte
        Dim PntrCnt As Integer
        Dim ByteIx As Integer
        Dim retval As Byte
        Dim OpResult As Boolean
        Try
            retval = 0
            Page = 0
            PntrCnt = 0
            HourFldDimDgt = 0
            ProgBarIx = 0

            ' An upper bound of 14336 gives 14337 words. Seven pages × 2048 = 14336 fill it, more
            ' than the 400 × 32 = 12800 words the unrolling reads.
            ReDim EvntPageBuf(3584 * 4)

            ' Both buttons stay disabled for the whole read because the Application.DoEvents calls
            ' below would otherwise let their clicks run in the middle of the read.
            Btn_Scd_Evnt_Write.Enabled = False
            Btn_Scd_Evnt_Read.Enabled = False

            SetMBVars(11169, 1, 1)
            retval = Glb_ReadHoldingRegister()
            If (retval = 1) Then
                LastEventIx = MBRdRegBuf(0)
                ' Only a LastEventIx from 1 to 400 is used as the ring start; any other value
                ' falls back to 0, which makes the walk start at slot 399.
                If ((LastEventIx > 0) And (LastEventIx <= MaxEventNum)) Then
                    HourFldDimDgt = LastEventIx   ' CajDgt
                Else
                    HourFldDimDgt = 0    'ez csak baleset megelőzésre van!
                End If
            Else
                Btn_Scd_Evnt_Read.Enabled = True
                Return (retval)
            End If

            DtGrdVw_Event.Rows.Clear()
            RdEvntNum = 1
            ' The fourth argument, 7, matches the number of pages read below.
            Call SetPrgrssBrVal(True, 64, 32, 7, 0)

            TlStrp_ReadState.Text = languageDict("EventReadStarted")   ' "Readig started"

            For Page = 0 To 6
                retval = SelectEvntPage(Page)
                Delay100ms(2)
                If (retval = 1) Then
                    SetMBVars(3072, 64, 32)
                    retval = Glb_ReadHoldingRegister()
                    If (retval = 1) Then

                        For PntrCnt = 0 To (MBRdRegBufIx - 1)
                            ' Page p lands at word p × 2048. If MBRdRegBufIx exceeded 2048, a
                            ' later page would overwrite the start of the next page's area.
                            EvntPageBuf((Page * &H800) + PntrCnt) = MBRdRegBuf(PntrCnt)
                        Next
                    Else
                        ' On a failed page the read button is re-enabled but the export button
                        ' stays disabled, and the grid rows cleared earlier are not restored.
                        Btn_Scd_Evnt_Read.Enabled = True

                        Call SetPrgrssBrVal(False, 64, 32, 1, 0)
                        TlStrp_ReadState.Text = languageDict("EventReadFail")    ' "Read Fail"
                        Return (retval)
                    End If
                Else
                    Btn_Scd_Evnt_Read.Enabled = True

                    Call SetPrgrssBrVal(False, 64, 32, 1, 0)
                    TlStrp_ReadState.Text = languageDict("EventReadFail")    ' "Read Fail"
                    Return (retval)
                End If
            Next
            Call SetPrgrssBrVal(False, 64, 32, 1, 0)
            TlStrp_ReadState.Text = languageDict("EventReadFinished")   '"Read finished"

            System.Threading.Thread.Sleep(20)

            Application.DoEvents()

            TempInt32Var = 0
            ' Walks the ring backwards from the slot just below LastEventIx, wrapping from 0 to
            ' 399. With LastEventIx 3, the grid rows take slots 2, 1, 0, 399, 398 and so on; with
            ' LastEventIx 0 the order is 399 down to 0. Slot s starts at word s × 32.
            For PntrCnt = 0 To (MaxEventNum - 1)
                HourFldDimDgt -= 1
                If (HourFldDimDgt < 0) Then
                    HourFldDimDgt = (MaxEventNum - 1)
                End If
                ProgBarIx = HourFldDimDgt * 32
                For ByteIx = 0 To 31
                    EvntReadBuf(ByteIx) = EvntPageBuf(ProgBarIx + ByteIx)
                Next
                ' The row must exist before SetAllEvntDataGrid is called with the same index, and
                ' EvntReadBuf already holds this slot's words at that point.
                Call SetDataGridRow(1, PntrCnt)
                Call SetAllEvntDataGrid(PntrCnt)

                Application.DoEvents()
            Next
            Btn_Scd_Evnt_Read.Enabled = True
            Btn_Scd_Evnt_Write.Enabled = True
            Return (1)

        Catch ex As Exception
            OpResult = False
            If (OpResult = True) Then
                MsgBox("GetAllEvents() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Btn_Scd_Evnt_Read.Enabled = True
            Call SetPrgrssBrVal(False, 64, 32, 1, 0)
            Return (0)
        End Try
    End Function
    '***************************************************************************************************************
    Private Function GetAllEvents_D100() As Byte
        Dim HourFldDimDgt As Integer
        Dim TempInt32Var As Integer
        Dim EvntPageBuf() As UInt16
        Dim ProgBarIx As Integer
        Dim Page As Byte
        Dim PntrCnt As Integer
        Dim ByteIx As Integer
        Dim retval As Byte
        Dim OpResult As Boolean
        Try
            retval = 0
            Page = 0
            PntrCnt = 0
            HourFldDimDgt = 0
            ProgBarIx = 0

            ' Same size as in GetAllEvents. Here 25 pages × 512 = 12800 words fill exactly the 400
            ' slots of 32 words, and the remaining words stay zero.
            ReDim EvntPageBuf(3584 * 4)

            Btn_Scd_Evnt_Write.Enabled = False
            Btn_Scd_Evnt_Read.Enabled = False

            SetMBVars(11169, 1, 1)
            ' Only a return of 1 counts as success. The single word read becomes LastEventIx; on
            ' failure the method returns the code at once, before the grid or the progress bar is
            ' touched.
            retval = Glb_ReadHoldingRegister()
            If (retval = 1) Then
                LastEventIx = MBRdRegBuf(0)
                If ((LastEventIx > 0) And (LastEventIx <= MaxEventNum)) Then
                    HourFldDimDgt = LastEventIx   ' CajDgt
                Else
                    HourFldDimDgt = 0    'ez csak baleset megelőzésre van!
                End If
            Else
                Btn_Scd_Evnt_Read.Enabled = True
                Return (retval)
            End If

            ' Clearing the grid makes each new row's index equal PntrCnt in the unrolling loop,
            ' which SetDataGridRow relies on when it writes Rows(RowIx).
            DtGrdVw_Event.Rows.Clear()
            RdEvntNum = 1
            ' 4 * 6 + 1 is 25, the number of pages read below.
            Call SetPrgrssBrVal(True, 16, 32, 4 * 6 + 1, 0)

            TlStrp_ReadState.Text = languageDict("EventReadStarted")   ' "Readig started"

            For Page = 0 To 24
                retval = SelectEvntPage(Page)
                ' Each page is selected and Delay100ms(2) runs before the page's registers are
                ' read; a selection failure ends the read the same way a read failure does.
                Delay100ms(2)
                If (retval = 1) Then
                    SetMBVars(3072, 16, 32)
                    retval = Glb_ReadHoldingRegister()
                    If (retval = 1) Then

                        For PntrCnt = 0 To (MBRdRegBufIx - 1)
                            ' Page p lands at word p × 512, so pages 0 to 24 fill words 0 to 12799
                            ' when each read returns 512 words.
                            EvntPageBuf((Page * &H200) + PntrCnt) = MBRdRegBuf(PntrCnt)
                        Next
                    Else
                        Btn_Scd_Evnt_Read.Enabled = True

                        Call SetPrgrssBrVal(False, 64, 32, 1, 0)
                        TlStrp_ReadState.Text = languageDict("EventReadFail")    ' "Read Fail"
                        Return (retval)
                    End If
                Else
                    Btn_Scd_Evnt_Read.Enabled = True

                    Call SetPrgrssBrVal(False, 64, 32, 1, 0)
                    TlStrp_ReadState.Text = languageDict("EventReadFail")    ' "Read Fail"
                    Return (retval)
                End If
            Next
            Call SetPrgrssBrVal(False, 64, 32, 1, 0)
            TlStrp_ReadState.Text = languageDict("EventReadFinished")   '"Read finished"

            System.Threading.Thread.Sleep(20)

            Application.DoEvents()

            TempInt32Var = 0
            ' Same backwards ring walk as in GetAllEvents: grid row 0 gets slot LastEventIx - 1,
            ' and the walk wraps from slot 0 to slot 399.
            For PntrCnt = 0 To (MaxEventNum - 1)
                HourFldDimDgt -= 1
                If (HourFldDimDgt < 0) Then
                    HourFldDimDgt = (MaxEventNum - 1)
                End If
                ProgBarIx = HourFldDimDgt * 32
                For ByteIx = 0 To 31
                    EvntReadBuf(ByteIx) = EvntPageBuf(ProgBarIx + ByteIx)
                Next
                Call SetDataGridRow(1, PntrCnt)
                Call SetAllEvntDataGrid(PntrCnt)

                ' DoEvents after each row lets the grid repaint during the 400-row fill; the
                ' disabled buttons keep clicks from acting meanwhile.
                Application.DoEvents()
            Next
            Btn_Scd_Evnt_Read.Enabled = True
            Btn_Scd_Evnt_Write.Enabled = True
            Return (1)

        Catch ex As Exception
            Btn_Scd_Evnt_Read.Enabled = True
            ' Unlike GetAllEvents, this handler shows the exception text before returning 0.
            OpResult = True
            If (OpResult = True) Then
                MsgBox("GetAllEvents() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Call SetPrgrssBrVal(False, 64, 32, 1, 0)
            Return (0)
        End Try
    End Function

    '***************************************************************************************************************
    Public Sub SetDataGridRow(ByVal RowNum As Integer, ByVal RowIx As Integer)
        ' Adds RowNum rows and numbers them from RowIx + 1 with three digits, so RowIx 0 gives
        ' "001" and RowIx 399 gives "400". It writes to Rows(RowIx + i), so the grid must hold
        ' exactly RowIx data rows before the call. Exceptions are swallowed silently because
        ' OpResult is a False constant.
        Dim i As Integer
        Const OpResult As Boolean = False
        Try
            i = 0
            For i = 0 To (RowNum - 1)
                DtGrdVw_Event.Rows.Add()
                DtGrdVw_Event.Rows.Item(RowIx + i).Cells("DtGrd_Col_EventNo").Value = String.Format("{0:000}", (RowIx + 1 + i))
            Next

        Catch ex As Exception
            If (OpResult = True) Then
                MsgBox("SetDataGridRow() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    '*****************************************************************************************************************************************************
End Class
End Namespace
