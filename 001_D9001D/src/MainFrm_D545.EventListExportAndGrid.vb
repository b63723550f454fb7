' Downloads a device's event log as holding registers, shows it in the event grid, and saves any
' grid to a fixed-width text file. GetAllEvents reads the last-event index and seven register
' pages into one local buffer. It then walks the 400 records of 32 words backwards from that
' index. Each record is copied into the shared EvntReadBuf, and for each one SetDataGridRow adds a
' numbered row before SetAllEvntDataGrid decodes the words into that row's cells. RdEvntNum, also
' shared, tells the decoder how many records EvntReadBuf holds. EventListSaveToText formats every
' cell to the width that EvntWrFormatter gives for its column name, so columns and '=' rules line
' up.
Option Strict Off
Option Explicit On


Imports System.Math
Imports System.ComponentModel
Imports System.Threading
Imports System.IO.Ports
Imports GMSCADA_Namespace
Imports System.IO
Imports System.Text


Namespace D9001D
Partial Public Class MainFrm_D545
    Inherits System.Windows.Forms.Form


    '*****************************************************************
    Public Function EventListSaveToText(ByVal filename As String, ByVal Dgv As DataGridView) As Boolean
        ' objWriter is declared outside the Try so the Catch can close a file that was already
        ' opened when a later step fails.
        Dim objWriter As System.IO.StreamWriter = Nothing
        Try
            Dim textline As String = "", ssubline As String = "", s_msg As String = "", rowline As String = ""
            Dim htext As String = "", DtGrdName As String = "", sformat As String = ""
            Dim erows As Integer = 0, ecols As Integer = 0

            '*****************************************************
            '* Log the Event List to file
            '*****************************************************
            textline = ""
            ssubline = ""
            htext = ""
            rowline = ""
            s_msg = ""

            ' The second argument overwrites, so saving to an existing file replaces the file.
            objWriter = New System.IO.StreamWriter(filename, False, System.Text.Encoding.UTF8)

            '*****************************************************
            '* Send Some Head data first.
            '*****************************************************
            textline = String.Format("{0,20}{1,-25}", "Device Type : ", DeviceTypNm(DeviceType))
            objWriter.WriteLine(textline)
            textline = String.Format("{0,20}{1,-25}", "Device Address : ", MBVariable.MBSlvAddrVar)
            objWriter.WriteLine(textline)
            ' Each head line right-aligns its label in 20 characters and left-aligns the value in
            ' 25. This line and the next format the same FileSaveTime value, once as dd.MM.yy and
            ' once as HH.mm.ss.
            textline = String.Format("{0,20}{1,-25:dd.MM.yy}", "File Save Date : ", FileSaveTime)
            objWriter.WriteLine(textline)
            textline = String.Format("{0,20}{1,-25:HH.mm.ss}", "File Save Time : ", FileSaveTime)
            objWriter.WriteLine(textline)
            objWriter.WriteLine()

            '*****************************************************
            '* Header Text Records , frame the header
            '*****************************************************
            textline = ""
            sformat = ""
            ssubline = ""
            DtGrdName = ""

            '*****************************************************
            '* First Scan the Columns For Header Names
            '*****************************************************
            For ecols = 0 To Dgv.Columns.Count - 1
                ' The column Name, not its HeaderText, selects the width. A renamed or unlisted
                ' column gets width 0 from EvntWrFormatter, meaning no padding and an empty rule,
                ' while the visible title still comes from HeaderText.
                DtGrdName = Dgv.Columns(ecols).Name
                EvntWrFormatter(DtGrdName, sformat, ssubline)
                ' Each column adds its padded title and an '=' rule of the same width, each
                ' followed by one space, so both lines match the data fields below. Text longer
                ' than the width is not cut and pushes later columns of that line to the right.
                htext = htext & String.Format(sformat, Dgv.Columns(ecols).HeaderText) & " "
                textline = textline & String.Format(sformat, ssubline) & " "
            Next
            ' The header block is rule, titles, rule, then a blank line. The same block is written
            ' again after every 25 data rows.
            objWriter.WriteLine(textline)
            objWriter.WriteLine(htext)
            objWriter.WriteLine(textline)
            objWriter.WriteLine()

            Dim strtx1 As String, ipos1 As Integer
            '*****************************************************
            '* Now Save all a Record in a Row.
            '*****************************************************
            ipos1 = 0
            ' RowCount - 2 leaves out the last grid row, which is the new-row entry when the grid
            ' allows adding rows. A cell whose Value is Nothing is written as an empty field.
            For erows = 0 To Dgv.RowCount - 2
                rowline = ""
                For ecols = 0 To Dgv.Columns.Count - 1
                    ' Convert.ToString turns a Nothing cell value into an empty string, so empty
                    ' cells become blank padded fields.
                    s_msg = Convert.ToString(Dgv.Rows(erows).Cells(ecols).Value)
                    strtx1 = s_msg

                    '*****************************************************
                    '* Skip &n char for the TextBox Cells also second \r\n
                    '*****************************************************
                    DtGrdName = Dgv.Columns(ecols).Name

                    ' Multi-line cells, such as the three-phase voltage text, are flattened so
                    ' each grid row stays on one text line. InStr is 1-based, so ipos1 - 1 is the
                    ' CR's zero-based index and the text after the LF starts at ipos1 + 1.
                    ' Example: "AB" & vbCrLf & "CD" gives ipos1 = 3, Substring(0, 2) = "AB" and
                    ' Substring(4, 2) = "CD", so the result is "AB CD". Only CR LF pairs are
                    ' replaced; a lone CR or LF stays.
                    While strtx1.Contains(vbCrLf)
                        ipos1 = InStr(strtx1, vbCrLf)
                        strtx1 = strtx1.Substring(0, ipos1 - 1) & " " & strtx1.Substring(ipos1 + 1, strtx1.Length - ipos1 - 1)
                    End While

                    ' The width is looked up with the same column name as the header, so each
                    ' field is right-aligned to exactly its header's width.
                    EvntWrFormatter(DtGrdName, sformat, ssubline)

                    rowline = rowline & String.Format(sformat, strtx1) & " "

                Next
                objWriter.WriteLine(rowline)

                '*****************************************************
                '* After Every 25 Lines Again Print the header and subline
                '*****************************************************
                If (erows + 1) Mod 25 = 0 Then
                    objWriter.WriteLine()
                    objWriter.WriteLine(textline)
                    objWriter.WriteLine(htext)
                    objWriter.WriteLine(textline)
                    objWriter.WriteLine()
                End If
            Next

            ' Close flushes the buffered UTF-8 text. If a row throws before this point, the Catch
            ' closes the partly written file and it stays on disk.
            objWriter.Close()

            Return True

        Catch vEx As Exception
            ' Any failure, such as a file that cannot be opened, closes the file, shows the message
            ' and returns False.
            If objWriter IsNot Nothing Then objWriter.Close()
            MsgBox(vEx.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, languageDict("EventsSaveToFile"))
            Return False
        End Try

    End Function

    '****************************************************************************************************
    '* Based on the Input String Assigns formatting string and its indicator string
    '* Theses string values can be changed based on the original grid width.
    '****************************************************************************************************
    Public Sub EvntWrFormatter(ByVal DtGrdName As String, ByRef StrFrmt As String, ByRef SubLine As String)
        Try
            Dim sb As New StringBuilder
            Dim sln As Integer = 0
            Dim sI As String = ""

            ' Names not listed here leave sln at 0, giving "{0,0}" with no padding and an empty
            ' rule. The widths are in characters and affect only the text export, not the grid.
            Select Case DtGrdName
                Case "DtGrd_Col_EventNo"
                    sln = 10
                Case "DtGrd_Col_Event"
                    sln = 55
                Case "DtGrd_Col_Date"
                    sln = 25
                Case "DtGrd_Col_Mode"
                    sln = 25
                Case "DtGrd_Col_State"
                    sln = 30
                Case "DtGrd_Col_GVolt"
                    sln = 50
                Case "DtGrd_Col_GCur"
                    sln = 50
                Case "DtGrd_Col_GFrq"
                    sln = 25
                Case "DtGrd_Col_GWatt"
                    sln = 30
                Case "DtGrd_Col_GPf"
                    sln = 25
                Case "DtGrd_Col_OilPrs"
                    sln = 30
                Case "DtGrd_Col_EngTemp"
                    sln = 30
                Case "DtGrd_Col_FlLvl"
                    sln = 25
                Case "DtGrd_Col_OilTemp"
                    sln = 30
                Case "DtGrd_Col_CnpyTemp"
                    sln = 30
                Case "DtGrd_Col_AmbTemp"
                    sln = 30
                Case "DtGrd_Col_EngSpd"
                    sln = 25
                Case "DtGrd_Col_BatVolt"
                    sln = 25
                Case "DtGrd_Col_AirDifPrs"
                    sln = 50
                Case "DtGrd_Col_AmbAirTemp"
                    sln = 30
                Case "DtGrd_Col_ExGasTemp"
                    sln = 30
                Case "DtGrd_Col_EngRunHours"
                    sln = 30
                Case "DtGrd_Col_SPN"
                    sln = 30
                Case "DtGrd_Col_FMI"
                    sln = 30
                Case "DtGrd_Col_MVolt"
                    sln = 50
                Case "DtGrd_Col_MFrq"
                    sln = 25
                Case "DtGrd_Col_ChrgVlt"
                    sln = 25

            End Select

            ' A positive alignment in a composite format item right-aligns the value. For example,
            ' "{0,10}" writes "5" as nine spaces followed by "5".
            StrFrmt = "{0," + sln.ToString + "}"
            ' StringBuilder.Insert(0, "=", sln) inserts sln copies of "=", so the rule is exactly
            ' as wide as the field. DtGrd_Col_EventNo, for example, gets ten '=' characters.
            SubLine = sb.Insert(0, "=", sln).ToString

        Catch vEx As Exception
            Debug.Print("EvntWrFormatter() : ---> " + vEx.Message)
            If MainControlModule.DebugEnable Then MsgBox("EvntWrFormatter() : ---> " + vEx.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    '**************************************************************************************************
    '* Function Name:      GetAllEvents
    '*
    '* Description:
    '* Reads all event records from the device and fills the event grid
    '*
    '* Parameters:   None
    '*
    '* Return value:
    '* 1 on success, otherwise the failed read state
    '**************************************************************************************************
    Private Function GetAllEvents() As Byte
        Try
            Dim EvntRecIx As Integer = 0
            Dim ReadState As Byte = 0, EvntRdPage As Byte = 0
            Dim VarIx As Integer = 0, InitEvntIx As Integer = 0, EvRecNum As Integer
            ' Sized for seven pages of 64 × 32 = 2048 words (7 × 2048 = 14336). Only the first 400
            ' records × 32 words = 12800 words are decoded below.
            Dim AllEvntsBuf(14336) As UInt16

            '*************************************************
            '* Raise Flag Event Get All Events Started
            '*************************************************
            Btn_Scd_Evnt_Write.Enabled = False
            Btn_Scd_Evnt_Read.Enabled = False

            '*************************************************
            '* Read the Last Event Index
            '*************************************************
            MBVariable.SetMBVars(&H2BA1S, 1, 1)
            ' ReadState 1 means the read succeeded. Any other value is handed straight back to the
            ' caller without touching the grid.
            ReadState = MBVariable.Glb_ReadHoldingRegister()

            If ReadState = 1 Then
                '***************************************
                '* Check Last Event Read Within a Range
                '***************************************
                LastEventIx = MBVariable.MBRdRegBuf(0)
                ' An index outside 1..MaxEventNum is treated as 0, so the backward walk below
                ' starts at record 399. With LastEventIx = 5 the walk visits 4, 3, 2, 1, 0, 399,
                ' 398 and so on, down to 5.
                If LastEventIx > 0 And LastEventIx <= MaxEventNum Then
                    InitEvntIx = LastEventIx

                Else
                    InitEvntIx = 0
                End If

            Else
                Btn_Scd_Evnt_Read.Enabled = True
                Return ReadState
            End If

            '*****************************************
            '* Read All Event Pages
            '*****************************************
            DtGrdVw_Event.Rows.Clear()

            ' RdEvntNum = 1 makes SetAllEvntDataGrid decode exactly one record from EvntReadBuf
            ' per call. The grid is cleared just before this, so its row indexes equal VarIx in
            ' the decode loop.
            RdEvntNum = 1
            SetPrgrssBrVal(True, 64, 32, 7, 0)
            TlStrp_ReadState.Text = languageDict("EventReadStarted")


            ' Each of the seven pages is selected with SelectEvntPage, followed by Delay100ms(2),
            ' and then read with SetMBVars(&H0C00S, 64, 32). A failed select or read ends the
            ' whole download with that state, leaving the grid already cleared.
            For EvntRdPage = 0 To 6
                ReadState = SelectEvntPage(EvntRdPage)
                Delay100ms(2)

                If ReadState = 1 Then
                    '*************************************************
                    '* Read One Event Page
                    '*************************************************
                    MBVariable.SetMBVars(&H0C00S, 64, 32)
                    ReadState = MBVariable.Glb_ReadHoldingRegister()

                    '*************************************************
                    '* Process Read Data and transfer to Evnt Data
                    '*************************************************
                    If ReadState = 1 Then
                        '*****************************
                        '* Transfer Read Data First
                        '*****************************
                        For VarIx = 0 To MBVariable.MBRdRegBufIx - 1
                            ' Page p is stored from word p × 2048 on. For example, page 3 starts
                            ' at 3 × 32 × 64 = 6144, so its register VarIx goes to
                            ' AllEvntsBuf(6144 + VarIx).
                            AllEvntsBuf((EvntRdPage * 32 * 64) + VarIx) = MBVariable.MBRdRegBuf(VarIx)
                        Next

                    Else
                        Btn_Scd_Evnt_Read.Enabled = True
                        SetPrgrssBrVal(False, 64, 32, 1, 0)
                        TlStrp_ReadState.Text = languageDict("EventReadFail")
                        Return ReadState
                    End If

                Else
                    Btn_Scd_Evnt_Read.Enabled = True
                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                    TlStrp_ReadState.Text = languageDict("EventReadFail")
                    Return ReadState
                End If

            Next

            '*************************************************
            '* Convert Into EventReadBuf Form Modulus
            '*************************************************
            SetPrgrssBrVal(False, 64, 32, 1, 0)
            TlStrp_ReadState.Text = languageDict("EventReadFinished")

            ' The sleep and DoEvents let the finished status text repaint before the long decode
            ' loop, which runs on the UI thread.
            Thread.Sleep(20)
            Application.DoEvents()

            Dim z As Integer = 0
            ' Record n occupies words n × 32 to n × 32 + 31. The loop steps back from InitEvntIx
            ' and wraps from -1 to 399, so grid row 0 gets the record just before the last-event
            ' index, for example record 4 when LastEventIx is 5.
            For VarIx = 0 To 399
                InitEvntIx = InitEvntIx - 1
                If InitEvntIx < 0 Then
                    InitEvntIx = 399
                End If
                EvntRecIx = InitEvntIx * 32
                For EvRecNum = 0 To 31
                    EvntReadBuf(EvRecNum) = AllEvntsBuf(EvntRecIx + EvRecNum)
                Next

                ' Order matters here. SetDataGridRow must add row VarIx before SetAllEvntDataGrid
                ' writes into Rows(VarIx), and EvntReadBuf must already hold this record. DoEvents
                ' keeps the form responsive across the 400 iterations.
                SetDataGridRow(1, VarIx)
                SetAllEvntDataGrid(VarIx)
                Application.DoEvents()

            Next
            Btn_Scd_Evnt_Read.Enabled = True
            Btn_Scd_Evnt_Write.Enabled = True
            ' Returning 1 matches the success value that ReadState uses, so callers can test both
            ' the same way.
            Return 1
        Catch vEx As Exception
            Debug.Print("GetAllEvents() : ---> " + vEx.Message)
            If MainControlModule.DebugEnable Then MsgBox("GetAllEvents() : ---> " + vEx.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            SetPrgrssBrVal(False, 64, 32, 1, 0)
            ' An exception returns 0 after resetting the progress bar; the buttons are not
            ' re-enabled on this path.
            Return 0
        End Try
    End Function

    '-------------------------------------------------------------------
    ' Set Up Data Grid Rows For The Live Events
    '-------------------------------------------------------------------
    Public Sub SetDataGridRow(ByVal RowNum As Integer, ByVal RowIx As Integer)
        Try

            Dim VarIx As Integer = 0

            ' Rows.Add appends, so the code expects the grid to hold exactly RowIx data rows
            ' beforehand, making the new row Rows(RowIx + VarIx). Numbers are 1-based and padded
            ' to three digits: RowIx 0 gives "001" and RowIx 399 gives "400".
            For VarIx = 0 To RowNum - 1
                DtGrdVw_Event.Rows.Add()
                DtGrdVw_Event.Rows(RowIx + VarIx).Cells("DtGrd_Col_EventNo").Value = _
                    String.Format("{0:000}", RowIx + 1 + VarIx)
            Next

        Catch vEx As Exception
            Debug.Print("SetDataGridRow() : ---> " + vEx.Message)
            If MainControlModule.DebugEnable Then MsgBox("SetDataGridRow() : ---> " + vEx.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Decodes RdEvntNum consecutive 32-word records from EvntReadBuf into grid rows EvntNumOffs
    ''' onward; those rows must already exist. Many words carry two values, one in the low byte and
    ''' one in the high byte, and some values span the high byte of one word and the low byte of the
    ''' next.
    ''' </summary>
    Public Sub SetAllEvntDataGrid(ByVal EvntNumOffs As Integer)
        '-------------------------------------------
        Try

            Dim s_StrMsg As String = "", EvntBIx As Integer
            Dim EvntVal As Integer = 0, ListBoxNum As Integer = 0, MySignByte As SByte = 0
            Dim PFactor As String, VarIx As Integer = 0, EvntBit As Integer

            Dim RevImpTime As Long, ufactor As Double, RdEvntCnt As Integer = 0
            Dim [cStr] As String
            ' Record RdEvntCnt starts at word RdEvntCnt × 32 of EvntReadBuf.
            For RdEvntCnt = 0 To RdEvntNum - 1
                EvntBIx = RdEvntCnt * 32

                s_StrMsg = ""
                ' Both the event word and the time word must differ from &HFFFF for the record to
                ' be decoded. If either one is &HFFFF, the row is filled as empty.
                If EvntReadBuf(EvntBIx) <> &HFFFFUS And EvntReadBuf(EvntBIx + 1) <> &HFFFFUS _
                  Then    '************** Not OxFFFF FFFF

                    '*********************************************
                    '* Extract Event Bit First and Then Formatting
                    '*********************************************
                    EvntVal = EvntReadBuf(EvntBIx)
                    [cStr] = Nothing
                    ' Bit 15 adds an extra text, EvntGensDevice(1), on its own line after the
                    ' message. The bit is then cleared so the remaining value selects the message;
                    ' for example, &H8800 becomes &H0800.
                    If (EvntVal And &H8000) <> 0 Then
                        [cStr] = ModBusRam.EvntGensDevice(1)
                        EvntVal = EvntVal And &H7FFF
                    End If

                    '*********************************************
                    '* Hd Event Number
                    '*********************************************
                    If EvntVal < &H300 Then
                        ' Values below &H300 are alarm codes. The high byte (0, 1 or 2) picks the
                        ' EvntAlrmCode title, and EventRecordsInputFunctionTest adds a line built
                        ' from the full value; for example, &H0105 uses EvntAlrmCode(1).
                        s_StrMsg = ModBusRam.EvntAlrmCode(EvntVal \ &H100) + vbCrLf

                        '*********************************************
                        '* Group Alarm/Warning Events As Per the SPN
                        '* SPN = Input (FMV) - MMI1
                        '*********************************************
                        s_StrMsg = s_StrMsg + EventRecordsInputFunctionTest(EvntVal)

                    ElseIf EvntVal = &H800 Then
                        s_StrMsg = ModBusRam.EvntCode(0)

                    ElseIf EvntVal = &H1000 Then
                        s_StrMsg = ModBusRam.EvntCode(1)

                    ElseIf EvntVal >= &H1001 And EvntVal <= &H1010 Then
                        ' Values &H1001 to &H1010 map to EvntPGmPswLvlCode indexes 0 to 15 (4097 =
                        ' &H1001), so &H1003 gives index 2. The range test above already keeps
                        ' EvntBit within 0..15.
                        EvntBit = EvntVal - 4097
                        If EvntBit < 0 Or EvntBit > 15 Then
                            EvntBit = 15
                        End If
                        s_StrMsg = ModBusRam.EvntCode(2) + vbCrLf + ModBusRam.EvntPGmPswLvlCode(EvntBit)

                    ElseIf EvntVal = &H2000 Then
                        s_StrMsg = ModBusRam.EvntCode(3)

                    ElseIf EvntVal = &H2001 Then
                        s_StrMsg = ModBusRam.EvntCode(4)

                    ElseIf EvntVal = &H2002 Then
                        s_StrMsg = ModBusRam.EvntCode(5)

                    ElseIf EvntVal = &H2003 Then
                        s_StrMsg = ModBusRam.EvntCode(6)

                    ElseIf EvntVal = &H2004 Then
                        s_StrMsg = ModBusRam.EvntCode(7)

                    ElseIf EvntVal = &H2005 Then
                        s_StrMsg = ModBusRam.EvntCode(8)

                    ElseIf EvntVal = &H2006 Then
                        s_StrMsg = ModBusRam.EvntCode(9)

                    ElseIf EvntVal = &H2007 Then
                        s_StrMsg = ModBusRam.EvntCode(10)
                    End If

                    '*********************************************
                    '*  Check it
                    '*********************************************
                    If [cStr] IsNot Nothing Then
                        s_StrMsg = s_StrMsg + vbCrLf + [cStr]
                    End If
                    Try
                        ' If this assignment throws, the Event cell gets the localized "Error"
                        ' text instead and the other columns are still decoded.
                        Me.DtGrdVw_Event.Rows(EvntNumOffs + RdEvntCnt).Cells("DtGrd_Col_Event").Value = s_StrMsg
                    Catch sEx As Exception
                        Me.DtGrdVw_Event.Rows(EvntNumOffs + RdEvntCnt).Cells("DtGrd_Col_Event").Value = languageDict("Error")
                    End Try
                    '*********************************************
                    '*  Ev Time As Date
                    '*********************************************
                    EvntVal = EvntReadBuf(EvntBIx + 1)
                    ' Word 1 packs the time as bits 15-11, bits 10-5 and bits 4-0, with the last
                    ' field counted in steps of two. Example: &H6A3C (27196) gives 27196 >> 11 =
                    ' 13, (27196 >> 5) And &H3F = 17 and (27196 And &H1F) × 2 = 56, so the text is
                    ' "13.17.56".
                    ListBoxNum = (EvntVal >> 11) And &H1F
                    s_StrMsg = String.Format("{0:00}.", ListBoxNum)

                    ListBoxNum = (EvntVal >> 5) And &H3F
                    s_StrMsg = s_StrMsg + String.Format("{0:00}.", ListBoxNum)

                    ListBoxNum = (EvntVal And &H1F) * 2
                    PFactor = s_StrMsg + String.Format("{0:00}", ListBoxNum)

                    EvntVal = EvntReadBuf(EvntBIx + 2)
                    ' Word 2 packs the date: bits 4-0 hold the day, bits 8-5 the month, and bits
                    ' 15-9 an offset added to 2000. The cell shows this date line first and the
                    ' time from word 1 below it.
                    ListBoxNum = EvntVal And &H1F
                    s_StrMsg = String.Format("{0:00}.", ListBoxNum)

                    ListBoxNum = (EvntVal >> 5) And &HF
                    s_StrMsg = s_StrMsg + String.Format("{0:00}.", ListBoxNum)

                    ListBoxNum = ((EvntVal >> 9) And &H7F) + 2000
                    s_StrMsg = s_StrMsg + String.Format("{0:00}", ListBoxNum)
                    s_StrMsg = s_StrMsg + vbCrLf + PFactor
                    Me.DtGrdVw_Event.Rows(EvntNumOffs + RdEvntCnt).Cells("DtGrd_Col_Date").Value = s_StrMsg

                    '---------------------------------------------------------------------------------------------
                    ' Ev Operation Mode - ListBoxNum
                    '---------------------------------------------------------------------------------------------
                    EvntVal = EvntReadBuf(EvntBIx + 3)
                    ' The low byte of word 3 is a single-bit mode code: 1, 2, 4 and 8 select
                    ' ModeStringTbl(0) to (3). Any other value, including combined bits such as 3,
                    ' shows the UnknownMode text.
                    ListBoxNum = EvntVal And &HFFS
                    If ListBoxNum = 1 Then
                        '"AUT"
                        s_StrMsg = ModBusRam.ModeStringTbl(0)
                    ElseIf ListBoxNum = 2 Then
                        '"MAN"
                        s_StrMsg = ModBusRam.ModeStringTbl(1)
                    ElseIf ListBoxNum = 4 Then
                        '"TST"
                        s_StrMsg = ModBusRam.ModeStringTbl(2)
                    ElseIf ListBoxNum = 8 Then
                        '"OFF"
                        s_StrMsg = ModBusRam.ModeStringTbl(3)
                    Else
                        s_StrMsg = languageDict("UnknownMode") '"Desconocido"
                    End If
                    Me.DtGrdVw_Event.Rows(EvntNumOffs + RdEvntCnt).Cells("DtGrd_Col_Mode").Value = s_StrMsg

                    '---------------------------------------------------------------------------------------------
                    ' Ev Operation State - ListBoxNum
                    '---------------------------------------------------------------------------------------------
                    ListBoxNum = (EvntVal >> 8) And &HFFS
                    ' The high byte of word 3 indexes EventStatStringTbl. Values past the end of
                    ' the table are clamped to the last entry, so an out-of-range state shows that
                    ' entry instead of throwing.
                    If ListBoxNum >= ModBusRam.EventStatStringTbl.Length Then
                        ListBoxNum = ModBusRam.EventStatStringTbl.Length - 1
                    End If
                    s_StrMsg = ModBusRam.EventStatStringTbl(ListBoxNum).Trim
                    Me.DtGrdVw_Event.Rows(EvntNumOffs + RdEvntCnt).Cells("DtGrd_Col_State").Value = s_StrMsg

                    '---------------------------------------------------------------------------------------------
                    '  Ev Grid Voltage
                    '---------------------------------------------------------------------------------------------
                    EvntVal = EvntReadBuf(EvntBIx + 4)
                    ' Words 4-6 are shown as whole volts padded to three digits. Words 7-9 below
                    ' are shown as whole amps padded to four digits.
                    s_StrMsg = String.Format("L1 : {0:000} V", EvntVal) + vbCrLf

                    EvntVal = EvntReadBuf(EvntBIx + 5)
                    s_StrMsg = s_StrMsg + String.Format("L2 : {0:000} V", EvntVal) + vbCrLf

                    EvntVal = EvntReadBuf(EvntBIx + 6)
                    s_StrMsg = s_StrMsg + String.Format("L3 : {0:000} V", EvntVal)
                    Me.DtGrdVw_Event.Rows(EvntNumOffs + RdEvntCnt).Cells("DtGrd_Col_GVolt").Value = s_StrMsg

                    '---------------------------------------------------------------------------------------------
                    ' Ev Generator Current
                    '---------------------------------------------------------------------------------------------
                    EvntVal = EvntReadBuf(EvntBIx + 7)
                    s_StrMsg = String.Format("L1 : {0:0000} A", EvntVal) + vbCrLf

                    EvntVal = EvntReadBuf(EvntBIx + 8)
                    s_StrMsg = s_StrMsg + String.Format("L2 : {0:0000} A", EvntVal) + vbCrLf

                    EvntVal = EvntReadBuf(EvntBIx + 9)
                    s_StrMsg = s_StrMsg + String.Format("L3 : {0:0000} A", EvntVal)
                    Me.DtGrdVw_Event.Rows(EvntNumOffs + RdEvntCnt).Cells("DtGrd_Col_GCur").Value = s_StrMsg

                    '---------------------------------------------------------------------------------------------
                    ' Ev Power Factor
                    '---------------------------------------------------------------------------------------------
                    EvntVal = EvntReadBuf(EvntBIx + 10)
                    Try
                        ' Only the low byte of word 10 holds the power factor, as a signed value
                        ' in hundredths; the high byte belongs to the frequency below. Bytes from
                        ' &H80 up are read as byte − 256 and clamped at −100. For example, &HB0
                        ' gives −80 and "-0.80", while &H90 gives −112, which is clamped to −100
                        ' and shown as "-1.00".
                        Dim tempMBSignedByte2 As Byte = System.Convert.ToByte(EvntVal Mod 256)
                        Dim tempSByte As SByte
                        If tempMBSignedByte2 < &H80 Then
                            If tempMBSignedByte2 > MBPollTimeMin Then
                                tempMBSignedByte2 = MBPollTimeMin
                            End If
                            tempSByte = CSByte(tempMBSignedByte2)
                        Else
                            If tempMBSignedByte2 - 256 < -100 Then
                                tempMBSignedByte2 = 156
                            End If
                            tempSByte = CSByte(tempMBSignedByte2 - 256)
                        End If
                        MySignByte = tempSByte

                        s_StrMsg = String.Format("{0:0.00}", MySignByte / 100)
                        Me.DtGrdVw_Event.Rows(EvntNumOffs + RdEvntCnt).Cells("DtGrd_Col_GPf").Value = s_StrMsg
                    Catch vEx As Exception
                        ' Any conversion error in this block shows "0.00" instead of stopping the
                        ' row.
                        If MainControlModule.DebugEnable Then MessageBox.Show(vEx.ToString, "RAINBOW", MessageBoxButtons.OK)
                        Me.DtGrdVw_Event.Rows(EvntNumOffs + RdEvntCnt).Cells("DtGrd_Col_GPf").Value = "0.00"
                    End Try

                    '---------------------------------------------------------------------------------------------
                    ' Ev Grid Frequency
                    '---------------------------------------------------------------------------------------------
                    ListBoxNum = (EvntVal >> 8) And &HFFS

                    ' Frequency spans two words: the high byte of word 10 is the low part and the
                    ' low byte of word 11 is the high part. The 16-bit value is integer-divided by
                    ' 10 and then divided by 10, so 5003 becomes 500 and then "50.0 Hz".
                    EvntVal = EvntReadBuf(EvntBIx + 11)
                    ListBoxNum = ListBoxNum + ((EvntVal << 8) And &HFF00)

                    s_StrMsg = String.Format("{0:00.0} Hz", (ListBoxNum \ 10) / 10)
                    Me.DtGrdVw_Event.Rows(EvntNumOffs + RdEvntCnt).Cells("DtGrd_Col_GFrq").Value = s_StrMsg

                    '---------------------------------------------------------------------------------------------
                    ' Ev Oil Pressure
                    '---------------------------------------------------------------------------------------------
                    ListBoxNum = (EvntVal >> 8) And &HFFS
                    ' The high byte of word 11 is oil pressure in tenths of a bar, and &HFF shows
                    ' placeholders. Example: 45 gives "04.5 Bar", and 45 × 14.503795 / 10 = 65.27
                    ' gives "065.3 Psi".
                    If ListBoxNum = &HFF Then
                        s_StrMsg = ".... Bar" + vbCrLf + ".... Psi"
                    Else
                        s_StrMsg = String.Format("{0:00.0} Bar", ListBoxNum / 10) + vbCrLf
                        s_StrMsg = s_StrMsg + String.Format("{0:000.0} Psi", (ListBoxNum * 14.503795) / 10)
                    End If
                    Me.DtGrdVw_Event.Rows(EvntNumOffs + RdEvntCnt).Cells("DtGrd_Col_OilPrs").Value = s_StrMsg

                    '---------------------------------------------------------------------------------------------
                    ' Ev Engine Temp
                    '---------------------------------------------------------------------------------------------
                    EvntVal = EvntReadBuf(EvntBIx + 12)
                    ' The low byte is sign-extended: (b Xor &H80) − &H80 keeps 0..127 and maps
                    ' 128..255 to −128..−1, so &HF6 becomes −10. The value 127 (&H7F) means no
                    ' reading. Otherwise it counts 2 °C steps: −10 gives "-020 °C" and (−20 × 18)
                    ' \ 10 + 32 = "-004 °F", while 45 gives "090 °C" and "194 °F".
                    MySignByte = CSByte(((EvntVal And &HFF) Xor &H80) - &H80)
                    If MySignByte = &H7F Then
                        s_StrMsg = ".... °C" + vbCrLf + ".... °F"
                    Else
                        ListBoxNum = 2 * MySignByte
                        s_StrMsg = String.Format("{0:000} °C", ListBoxNum) + vbCrLf
                        s_StrMsg = s_StrMsg + String.Format("{0:000} °F", ((ListBoxNum * 18) \ 10) + 32)
                    End If
                    Me.DtGrdVw_Event.Rows(EvntNumOffs + RdEvntCnt).Cells("DtGrd_Col_EngTemp").Value = s_StrMsg

                    '---------------------------------------------------------------------------------------------
                    ' Ev Fuel Level
                    '---------------------------------------------------------------------------------------------
                    ListBoxNum = (EvntVal >> 8) And &HFFS
                    ' The high byte of word 12 is the fuel level in percent, shown with at least
                    ' two digits. &HFF shows placeholders.
                    If ListBoxNum = &HFF Then
                        s_StrMsg = ".... %"
                    Else
                        s_StrMsg = String.Format("{0:00} %", ListBoxNum)
                    End If
                    Me.DtGrdVw_Event.Rows(EvntNumOffs + RdEvntCnt).Cells("DtGrd_Col_FlLvl").Value = s_StrMsg

                    '---------------------------------------------------------------------------------------------
                    ' Ev Engine Oil Temp
                    '---------------------------------------------------------------------------------------------
                    EvntVal = EvntReadBuf(EvntBIx + 13)
                    ' Oil temperature uses the same signed 2 °C encoding as the engine
                    ' temperature, taken from the low byte of word 13.
                    MySignByte = CSByte(((EvntVal And &HFF) Xor &H80) - &H80)
                    If MySignByte = &H7F Then
                        s_StrMsg = ".... °C" + vbCrLf + ".... °F"
                    Else
                        ListBoxNum = 2 * MySignByte
                        s_StrMsg = String.Format("{0:000} °C", ListBoxNum) + vbCrLf
                        s_StrMsg = s_StrMsg + String.Format("{0:000} °F", ((ListBoxNum * 18) \ 10) + 32)
                    End If
                    Me.DtGrdVw_Event.Rows(EvntNumOffs + RdEvntCnt).Cells("DtGrd_Col_OilTemp").Value = s_StrMsg

                    '---------------------------------------------------------------------------------------------
                    ' Ev Engine Speed
                    '---------------------------------------------------------------------------------------------
                    ListBoxNum = (EvntVal >> 8) And &HFFS

                    ' Engine speed joins the high byte of word 13 (low part) with the low byte of
                    ' word 14 (high part). For example, bytes &HDC and &H05 give &H05DC = 1500,
                    ' shown as "1500 Rpm".
                    EvntVal = EvntReadBuf(EvntBIx + 14)
                    ListBoxNum = ListBoxNum + ((EvntVal << 8) And &HFF00)

                    s_StrMsg = String.Format("{0:0000} Rpm", ListBoxNum)
                    Me.DtGrdVw_Event.Rows(EvntNumOffs + RdEvntCnt).Cells("DtGrd_Col_EngSpd").Value = s_StrMsg

                    '---------------------------------------------------------------------------------------------
                    ' Ev Battery Voltage
                    '---------------------------------------------------------------------------------------------
                    ListBoxNum = (EvntVal >> 8) And &HFFS

                    ' Battery voltage joins the high byte of word 14 with the low byte of word 15
                    ' and is scaled like the frequency, so 2745 becomes 274 and then "27.4 Vdc".
                    EvntVal = EvntReadBuf(EvntBIx + 15)
                    ListBoxNum = ListBoxNum + ((EvntVal << 8) And &HFF00)

                    s_StrMsg = String.Format("{0:00.0} Vdc", (ListBoxNum \ 10) / 10)
                    Me.DtGrdVw_Event.Rows(EvntNumOffs + RdEvntCnt).Cells("DtGrd_Col_BatVolt").Value = s_StrMsg

                    ' The high byte of word 15 is shown as whole volts with a fixed ".0"; for
                    ' example, 13 gives "13.0 Vdc".
                    ListBoxNum = (EvntVal >> 8) And &HFFS
                    s_StrMsg = String.Format("{0:00.0} Vdc", CDbl(ListBoxNum))
                    Me.DtGrdVw_Event.Rows(EvntNumOffs + RdEvntCnt).Cells("DtGrd_Col_ChrgVlt").Value = s_StrMsg

                    '---------------------------------------------------------------------------------------------
                    ' 10  16-bit unsigned int 0 .. 655.35 0.01 °2s Canopy Temp
                    '     16-bit unsigned int 0 .. 655.35 0.01 °2s Ambient Temp
                    '---------------------------------------------------------------------------------------------

                    EvntVal = EvntReadBuf(EvntBIx + 16)
                    ' Word 16 holds two signed 2 °C values: the low byte goes to CnpyTemp and the
                    ' high byte to AmbTemp. Each uses &H7F to mean no reading.
                    MySignByte = CSByte(((EvntVal And &HFF) Xor &H80) - &H80)
                    If MySignByte = &H7F Then
                        s_StrMsg = ".... °C" + vbCrLf + ".... °F"
                    Else
                        ListBoxNum = 2 * MySignByte
                        s_StrMsg = String.Format("{0:000} °C", ListBoxNum) + vbCrLf
                        s_StrMsg = s_StrMsg + String.Format("{0:000} °F", ((ListBoxNum * 18) \ 10) + 32)
                    End If

                    Me.DtGrdVw_Event.Rows(EvntNumOffs + RdEvntCnt).Cells("DtGrd_Col_CnpyTemp").Value = s_StrMsg

                    MySignByte = CSByte((((EvntVal >> 8) And &HFF) Xor &H80) - &H80)

                    If MySignByte = &H7F Then
                        s_StrMsg = ".... °C" + vbCrLf + ".... °F"
                    Else
                        ListBoxNum = 2 * MySignByte
                        s_StrMsg = String.Format("{0:000} °C", ListBoxNum) + vbCrLf
                        s_StrMsg = s_StrMsg + String.Format("{0:000} °F", ((ListBoxNum * 18) \ 10) + 32)
                    End If

                    Me.DtGrdVw_Event.Rows(EvntNumOffs + RdEvntCnt).Cells("DtGrd_Col_AmbTemp").Value = s_StrMsg

                    '---------------------------------------------------------------------------------------------
                    ' 11  16-bit  signed int  (0xFFFF = Not Available) 1 kW Instantaneous power of generator "A"
                    '---------------------------------------------------------------------------------------------
                    EvntVal = EvntReadBuf(EvntBIx + 17)
                    ' Word 17 is converted to a signed 16-bit value by subtracting &H10000 when
                    ' bit 15 is set. For example, &HFFF6 becomes −10 and is shown as "-0010 kW".
                    If (EvntVal And &H8000) <> 0 Then
                        EvntVal = EvntVal - &H10000
                    End If

                    s_StrMsg = String.Format("{0:0000} kW", EvntVal)
                    Me.DtGrdVw_Event.Rows(EvntNumOffs + RdEvntCnt).Cells("DtGrd_Col_GWatt").Value = s_StrMsg

                    '---------------------------------------------------------------------------------------------
                    ' Ev Main Voltage
                    '---------------------------------------------------------------------------------------------
                    EvntVal = EvntReadBuf(EvntBIx + 20)
                    ' Mains voltages (words 20-22) and mains frequency (word 23) use the same
                    ' formats and scaling as the generator values above.
                    s_StrMsg = String.Format("L1 : {0:000} V", EvntVal) + vbCrLf

                    EvntVal = EvntReadBuf(EvntBIx + 21)
                    s_StrMsg = s_StrMsg + String.Format("L2 : {0:000} V", EvntVal) + vbCrLf

                    EvntVal = EvntReadBuf(EvntBIx + 22)
                    s_StrMsg = s_StrMsg + String.Format("L3 : {0:000} V", EvntVal)
                    Me.DtGrdVw_Event.Rows(EvntNumOffs + RdEvntCnt).Cells("DtGrd_Col_MVolt").Value = s_StrMsg

                    '---------------------------------------------------------------------------------------------
                    ' Ev Main Frequency
                    '---------------------------------------------------------------------------------------------
                    EvntVal = EvntReadBuf(EvntBIx + 23)
                    s_StrMsg = String.Format("{0:00.0} Hz", (EvntVal \ 10) / 10)
                    Me.DtGrdVw_Event.Rows(EvntNumOffs + RdEvntCnt).Cells("DtGrd_Col_MFrq").Value = s_StrMsg

                    '---------------------------------------------------------------------------------------------
                    ' 14 24-bit complex n/a DTC: OC ( SPN (19) FMI (5) )
                    '---------------------------------------------------------------------------------------------                                        '16 bit
                    EvntVal = ((EvntReadBuf(EvntBIx + 26) And &HFFS) << 8) + (EvntReadBuf(EvntBIx + 25) >> 8 And &HFFS)
                    ' SPN takes the low byte of word 26 as its high byte and the high byte of word
                    ' 25 as its low byte. For example, &H12 and &H34 give &H1234 = 4660, shown as
                    ' "04660".
                    s_StrMsg = String.Format("{0:00000}", EvntVal)
                    Me.DtGrdVw_Event.Rows(EvntNumOffs + RdEvntCnt).Cells("DtGrd_Col_SPN").Value = s_StrMsg

                    EvntVal = (EvntReadBuf(EvntBIx + 26) >> 8) And &HFFS        '8 bit
                    s_StrMsg = String.Format("{0:000}", EvntVal)
                    Me.DtGrdVw_Event.Rows(EvntNumOffs + RdEvntCnt).Cells("DtGrd_Col_FMI").Value = s_StrMsg

                    '---------------------------------------------------------------------------------------------
                    ' Ev Air Differential Pressure
                    '---------------------------------------------------------------------------------------------
                    EvntVal = EvntReadBuf(EvntBIx + 27)
                    ' Word 27 is in tenths of a kPa. Bar and psi are derived as kPa × 0.01 and kPa
                    ' × 0.145, so 200 gives 20.0 kPa, "0.200 Bar" and "2.900 Psi".
                    ufactor = EvntVal / 10

                    s_StrMsg = String.Format("{0:0.000} Bar", ufactor * 0.01) + vbCrLf
                    s_StrMsg = s_StrMsg + String.Format("{0:0.000} Psi", ufactor * 0.145) + vbCrLf
                    s_StrMsg = s_StrMsg + String.Format("{0:0.0} kPa", ufactor)
                    Me.DtGrdVw_Event.Rows(EvntNumOffs + RdEvntCnt).Cells("DtGrd_Col_AirDifPrs").Value = s_StrMsg

                    '---------------------------------------------------------------------------------------------
                    ' Ev Ambient Air Temp
                    '---------------------------------------------------------------------------------------------
                    EvntVal = EvntReadBuf(EvntBIx + 28)
                    ' Words 28 and 29 are used as whole °C with no sign handling. °F uses integer
                    ' division, so 25 gives (450 \ 10) + 32 = "077 °F".
                    s_StrMsg = String.Format("{0:000} °C", EvntVal) + vbCrLf
                    s_StrMsg = s_StrMsg + String.Format("{0:000} °F", ((EvntVal * 18) \ 10) + 32)
                    Me.DtGrdVw_Event.Rows(EvntNumOffs + RdEvntCnt).Cells("DtGrd_Col_AmbAirTemp").Value = s_StrMsg

                    '---------------------------------------------------------------------------------------------
                    ' Ev Exhaust Gas Temp
                    '---------------------------------------------------------------------------------------------
                    EvntVal = EvntReadBuf(EvntBIx + 29)
                    s_StrMsg = String.Format("{0:000} °C", EvntVal) + vbCrLf
                    s_StrMsg = s_StrMsg + String.Format("{0:000} °F", ((EvntVal * 18) \ 10) + 32)
                    Me.DtGrdVw_Event.Rows(EvntNumOffs + RdEvntCnt).Cells("DtGrd_Col_ExGasTemp").Value = s_StrMsg

                    '---------------------------------------------------------------------------------------------
                    ' Ev Engine Run Hours
                    '---------------------------------------------------------------------------------------------
                    RevImpTime = 0
                    ' Run hours are 32 bits split over word 31 (high) and word 30 (low), in
                    ' hundredths of an hour. For example, high 1 and low 0 give 65536, which is
                    ' 655.36 hours and is shown rounded as "00655.4 hr".
                    RevImpTime = (EvntReadBuf(EvntBIx + 31) * 65536) + EvntReadBuf(EvntBIx + 30)
                    s_StrMsg = String.Format("{0:00000.0} hr", RevImpTime / 100D)
                    Me.DtGrdVw_Event.Rows(EvntNumOffs + RdEvntCnt).Cells("DtGrd_Col_EngRunHours").Value = s_StrMsg

                Else        '*************** Event Empty
                    ' An empty record gets the localized empty text in the Event cell and "...."
                    ' in every column from index 2 to the last.
                    s_StrMsg = languageDict("EventRecordEmpty") '"Empty"
                    Me.DtGrdVw_Event.Rows(EvntNumOffs + RdEvntCnt).Cells("DtGrd_Col_Event").Value = s_StrMsg

                    For VarIx = 2 To Me.DtGrdVw_Event.ColumnCount - 1
                        Me.DtGrdVw_Event.Rows(EvntNumOffs + RdEvntCnt).Cells(VarIx).Value = "...."
                    Next
                End If
            Next

        Catch vEx As Exception
            Debug.Print("SetAllEvntDataGrid() : ---> " + vEx.Message)
            If MainControlModule.DebugEnable Then MsgBox("SetAllEvntDataGrid() : ---> " + vEx.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

End Class
End Namespace
