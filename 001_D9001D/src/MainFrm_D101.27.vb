' Reads the device's 400-slot event log through register reads into the event grid, and saves that
' grid as a fixed-width text file. GetAllEvents and GetAllEvents_D100 first read the last-event
' index, then fetch the log page by page into a local word buffer. They then walk the slots
' backward from that index, copying each 32-word record into EvntReadBuf and adding one grid row
' per slot through SetDataGridRow. EventListSaveToText walks the filled grid and asks
' EvntWrFormatter for each column's width and its ruler of '=' characters. The read and write
' buttons stay disabled while a read is running.
Imports System.IO
Imports System.Threading

Namespace D9001D
Partial Public Class MainFrm_D101
    Inherits System.Windows.Forms.Form

#Region "Global Variables"
    ''' <summary>
    ''' Slot index read from register 11169; it is used as the read start only when it lies in
    ''' 1..MaxEventNum.
    ''' </summary>
    Public LastEventIx As Integer
    ''' <summary>
    ''' Holds the 32 words of the event currently being put into the grid; the read loops index it
    ''' 0..31 without sizing it, so it must already have at least 32 elements.
    ''' </summary>
    Public EvntReadBuf() As UInt16
    Public RdEvntNum As UInt16
    ''' <summary>
    ''' Only the range check on LastEventIx uses this; the read loops use the literal 399, so
    ''' changing this constant alone does not change how many slots are read.
    ''' </summary>
    Public Const MaxEventNum As Integer = 400
    ''' <summary>
    ''' Index into DeviceTypNm for the file header; a value outside that array makes the save fail.
    ''' </summary>
    Public DeviceType As Integer

    ''' <summary>
    ''' Printed in the file header twice, once as dd.MM.yy and once as HH.mm.ss; it is not set in
    ''' this code.
    ''' </summary>
    Private FileSaveTime As Date
    Private DeviceTypNm() As String
#End Region

#Region "Controls"

    ''' <summary>
    ''' EvntWrFormatter matches these column Name strings to pick text widths, so renaming a column
    ''' also needs its Case label changed.
    ''' </summary>
    Friend WithEvents DtGrdVw_Event As System.Windows.Forms.DataGridView
    Friend WithEvents DtGrd_Col_EventNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_Event As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_Date As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_Mode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_State As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_GVolt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_GCur As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_GFrq As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_GWatt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_GPf As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_OilPrs As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_EngTemp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_FlLvl As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_OilTemp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_CnpyTemp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_AmbTemp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_EngSpd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_BatVolt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_ChrgVlt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_EngRunHours As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_AirDifPrs As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_AmbAirTemp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_ExGasTemp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_SPN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_FMI As System.Windows.Forms.DataGridViewTextBoxColumn
#End Region

#Region "Event List"
    ''' <summary>
    ''' Returns True once the whole grid is written, or False after a message box if any step
    ''' throws, such as opening the file or a bad DeviceType. The file has four header lines, then a
    ''' ruler/header/ruler block, then one padded line per grid row.
    ''' </summary>
    Public Function EventListSaveToText(ByVal filename As String, ByVal Dgv As DataGridView) As Boolean
        Dim StWrtr As System.IO.StreamWriter = Nothing
        Try
            Dim SR_SubIx As Integer
            Dim subStr, strFrmt, strHdr, strSpc, objStr, TabStr, HdrSpc As String
            Dim X, Y As Integer

            subStr = ""
            objStr = ""
            strSpc = ""
            TabStr = ""
            HdrSpc = ""

            ' Append is False, so saving to an existing file replaces its old contents.
            StWrtr = New System.IO.StreamWriter(filename, False, System.Text.Encoding.UTF8)

            ' "{0,20}" right-aligns each label in 20 characters and "{1,-25}" left-aligns the
            ' value in 25.
            subStr = String.Format("{0,20}{1,-25}", "Device Type : ", DeviceTypNm(DeviceType))
            StWrtr.WriteLine(subStr)
            subStr = String.Format("{0,20}{1,-25}", "Device Address : ", MBSlvAddrVar)
            StWrtr.WriteLine(subStr)
            subStr = String.Format("{0,20}{1,-25:dd.MM.yy}", "File Save Date : ", FileSaveTime)
            StWrtr.WriteLine(subStr)
            subStr = String.Format("{0,20}{1,-25:HH.mm.ss}", "File Save Time : ", FileSaveTime)
            StWrtr.WriteLine(subStr)
            StWrtr.WriteLine()

            subStr = ""
            strHdr = ""
            TabStr = ""
            strFrmt = ""

            ' Builds the ruler line and the header line in one pass, so both use the same widths
            ' and stay aligned; each field is followed by one space.
            For SR_SubIx = 0 To (Dgv.Columns.Count - 1)
                strFrmt = Dgv.Columns(SR_SubIx).Name
                EvntWrFormatter(strFrmt, subStr, TabStr)
                HdrSpc = HdrSpc & String.Format(subStr, Dgv.Columns(SR_SubIx).HeaderText) & " "
                strSpc = strSpc & String.Format(subStr, TabStr) & " "
            Next
            StWrtr.WriteLine(strSpc)
            StWrtr.WriteLine(HdrSpc)
            StWrtr.WriteLine(strSpc)
            StWrtr.WriteLine()

            SR_SubIx = 0
            ' Only rows 0 to RowCount-2 are written, so the last grid row is always left out; with
            ' zero or one row no data line is written.
            For Y = 0 To (Dgv.RowCount - 2)
                strHdr = ""
                For X = 0 To (Dgv.Columns.Count - 1)
                    ' A cell with no value gives an empty field.
                    subStr = Convert.ToString(Dgv.Rows(Y).Cells(X).Value)
                    objStr = subStr
                    strFrmt = Dgv.Columns(X).Name
                    ' Each CR LF pair becomes one space so a record stays on one line: for "ab" CR
                    ' LF "cd", InStr gives 3, Substring(0,2) is "ab", Substring(4,2) is "cd",
                    ' giving "ab cd".
                    While objStr.Contains(vbCrLf)
                        SR_SubIx = InStr(objStr, vbCrLf)
                        objStr = objStr.Substring(0, SR_SubIx - 1) & " " & objStr.Substring(SR_SubIx + 1, (objStr.Length - SR_SubIx - 1))
                    End While
                    ' subStr held the cell text but is overwritten here by the column's format
                    ' string; the cleaned text in objStr is what gets formatted.
                    EvntWrFormatter(strFrmt, subStr, TabStr)
                    strHdr = strHdr & String.Format(subStr, objStr) & " "
                Next
                StWrtr.WriteLine(strHdr)
                ' After every 25th data row (rows 25, 50, ...) the ruler/header block is repeated,
                ' framed by blank lines.
                If (((Y + 1) Mod 25) = 0) Then
                    StWrtr.WriteLine()
                    StWrtr.WriteLine(strSpc)
                    StWrtr.WriteLine(HdrSpc)
                    StWrtr.WriteLine(strSpc)
                    StWrtr.WriteLine()
                End If
            Next

            StWrtr.Close()

        Catch ex As Exception
            ' The writer may still be Nothing if the constructor threw, so it is closed only when
            ' it exists.
            If StWrtr IsNot Nothing Then StWrtr.Close()
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, languageDict("EventsSaveToFile"))
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Returns through its ByRef arguments a right-aligning format "{0,N}" and a string of N '='
    ''' characters, where N is the column's width. For example, "DtGrd_Col_Event" gives "{0,55}" and
    ''' 55 '=' characters.
    ''' </summary>
    Public Sub EvntWrFormatter(ByVal DtGrdName As String, ByRef StrFrmt As String, ByRef SubLine As String)
        Const FalseStr As Boolean = False
        Try
            Dim ffw As New Text.StringBuilder
            Dim ColNum As Integer = 0
            Dim objStr As String = ""
            ' A positive alignment pads on the left but never truncates, so text longer than its
            ' width pushes the following columns to the right.
            Select Case DtGrdName
                Case "DtGrd_Col_EventNo"
                    ColNum = 10
                Case "DtGrd_Col_Event"
                    ColNum = 55
                Case "DtGrd_Col_Date"
                    ColNum = 25
                Case "DtGrd_Col_Mode"
                    ColNum = 25
                Case "DtGrd_Col_State"
                    ColNum = 30
                Case "DtGrd_Col_GVolt"
                    ColNum = 50
                Case "DtGrd_Col_GCur"
                    ColNum = 50
                Case "DtGrd_Col_GFrq"
                    ColNum = 25
                Case "DtGrd_Col_GWatt"
                    ColNum = 30
                Case "DtGrd_Col_GPf"
                    ColNum = 25
                Case "DtGrd_Col_OilPrs"
                    ColNum = 30
                Case "DtGrd_Col_EngTemp"
                    ColNum = 30
                Case "DtGrd_Col_FlLvl"
                    ColNum = 25
                Case "DtGrd_Col_OilTemp"
                    ColNum = 30
                Case "DtGrd_Col_CnpyTemp"
                    ColNum = 30
                Case "DtGrd_Col_AmbTemp"
                    ColNum = 30
                Case "DtGrd_Col_EngSpd"
                    ColNum = 25
                Case "DtGrd_Col_BatVolt"
                    ColNum = 25
                Case "DtGrd_Col_AirDifPrs"
                    ColNum = 50
                Case "DtGrd_Col_AmbAirTemp"
                    ColNum = 30
                Case "DtGrd_Col_ExGasTemp"
                    ColNum = 30
                Case "DtGrd_Col_EngRunHours"
                    ColNum = 30
                Case "DtGrd_Col_SPN"
                    ColNum = 30
                Case "DtGrd_Col_FMI"
                    ColNum = 30
                Case "DtGrd_Col_MVolt"
                    ColNum = 50
                Case "DtGrd_Col_MFrq"
                    ColNum = 25
                Case "DtGrd_Col_ChrgVlt"
                    ColNum = 25
                ' An unknown column name leaves ColNum at 0, giving "{0,0}" (no padding) and an
                ' empty ruler.
                Case Else
            End Select
            StrFrmt = "{0," & ColNum.ToString & "}"
            ' StringBuilder.Insert with a count inserts "=" ColNum times into the empty builder.
            SubLine = ffw.Insert(0, "=", ColNum).ToString
        Catch ex As Exception
            If FalseStr Then MsgBox("EvntWrFormatter() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Returns 1 after filling all 400 grid rows. A failed page select or read returns that call's
    ''' code, and an exception returns 0. This version reads 7 pages of 2048 words each.
    ''' </summary>
    Private Function GetAllEvents() As Byte
        Dim EvntCnt, RdIx As Integer
        Dim EvntBuf() As UInt16
        Dim BufIx As Integer
        Dim PageIx As Byte
        Dim RegIx, WordIx As Integer
        Dim RetVal As Byte
        Try
            RetVal = 0
            PageIx = 0
            RegIx = 0
            RdIx = 0
            BufIx = 0
            ' 14337 words: 7 pages × 2048 = 14336 fit, and 400 events × 32 = 12800 are used.
            ReDim EvntBuf(14336)
            Btn_Scd_Evnt_Write.Enabled = False
            Btn_Scd_Evnt_Read.Enabled = False
            ' Reads one register at 11169 to learn where the log's write position is before any
            ' page is fetched.
            SetMBVars(11169, 1, 1)
            RetVal = Glb_ReadHoldingRegister()
            ' On this failure only the Read button is re-enabled; Write stays disabled until a
            ' read succeeds.
            If RetVal = 1 Then
                LastEventIx = MBRdRegBuf(0)
                ' A value of 0 or above 400 makes RdIx 0, so the walk below starts at slot 399.
                If (LastEventIx > 0) And (LastEventIx <= MaxEventNum) Then
                    RdIx = LastEventIx
                Else
                    RdIx = 0
                End If
            Else
                Btn_Scd_Evnt_Read.Enabled = True
                Return RetVal
            End If
            DtGrdVw_Event.Rows.Clear()
            RdEvntNum = 1
            SetPrgrssBrVal(True, 64, 32, 7, 0)
            TlStrp_ReadState.Text = languageDict("EventReadStarted")
            ' Each page is selected and given a short delay before its block read at 3072; a
            ' failure on any page stops the whole read.
            For PageIx = 0 To 6
                RetVal = SelectEvntPage(PageIx)
                Delay100ms(2)
                If RetVal = 1 Then
                    SetMBVars(3072, 64, 32)
                    RetVal = Glb_ReadHoldingRegister()
                    If RetVal = 1 Then
                        For RegIx = 0 To MBRdRegBufIx - 1
                            ' Page data lands at PageIx × 2048, so pages are laid end to end in
                            ' EvntBuf.
                            EvntBuf(PageIx * 2048 + RegIx) = MBRdRegBuf(RegIx)
                        Next
                    Else
                        Btn_Scd_Evnt_Read.Enabled = True
                        SetPrgrssBrVal(False, 64, 32, 1, 0)
                        TlStrp_ReadState.Text = languageDict("EventReadFail")
                        Return RetVal
                    End If
                Else
                    Btn_Scd_Evnt_Read.Enabled = True
                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                    TlStrp_ReadState.Text = languageDict("EventReadFail")
                    Return RetVal
                End If
            Next
            SetPrgrssBrVal(False, 64, 32, 1, 0)
            TlStrp_ReadState.Text = languageDict("EventReadFinished")
            Thread.Sleep(20)
            Application.DoEvents()
            EvntCnt = 0
            ' Steps backward with wrap-around from LastEventIx: for LastEventIx = 5, grid rows
            ' 0..399 get slots 4, 3, 2, 1, 0, 399, 398, ..., 5.
            For RegIx = 0 To 399
                RdIx -= 1
                If RdIx < 0 Then RdIx = 399
                ' Each event is 32 words, so slot 399 uses words 12768..12799.
                BufIx = RdIx * 32
                For WordIx = 0 To 31
                    EvntReadBuf(WordIx) = EvntBuf(BufIx + WordIx)
                Next
                ' A row is added first so that SetAllEvntDataGrid receives a row index that
                ' already exists; DoEvents keeps the form responsive during the 400 iterations.
                SetDataGridRow(1, RegIx)
                SetAllEvntDataGrid(RegIx)
                Application.DoEvents()
            Next
            Btn_Scd_Evnt_Read.Enabled = True
            Btn_Scd_Evnt_Write.Enabled = True
            Return 1
        Catch ex As Exception
            If False Then MsgBox("GetAllEvents() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Btn_Scd_Evnt_Read.Enabled = True
            SetPrgrssBrVal(False, 64, 32, 1, 0)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Differs from GetAllEvents only in paging: it reads 25 pages with block parameters 16 and 32
    ''' and stores them 512 words apart. The 400-slot backward walk that fills the grid is the same.
    ''' </summary>
    Private Function GetAllEvents_D100() As Byte
        Dim EvntCnt, RdIx As Integer
        Dim EvntBuf() As UInt16
        Dim BufIx As Integer
        Dim PageIx As Byte
        Dim RegIx, WordIx As Integer
        Dim RetVal As Byte
        Try
            RetVal = 0
            PageIx = 0
            RegIx = 0
            RdIx = 0
            BufIx = 0
            ReDim EvntBuf(14336)
            Btn_Scd_Evnt_Write.Enabled = False
            Btn_Scd_Evnt_Read.Enabled = False
            SetMBVars(11169, 1, 1)
            RetVal = Glb_ReadHoldingRegister()
            If RetVal = 1 Then
                LastEventIx = MBRdRegBuf(0)
                If (LastEventIx > 0) And (LastEventIx <= MaxEventNum) Then
                    RdIx = LastEventIx
                Else
                    RdIx = 0
                End If
            Else
                Btn_Scd_Evnt_Read.Enabled = True
                Return RetVal
            End If
            DtGrdVw_Event.Rows.Clear()
            RdEvntNum = 1
            SetPrgrssBrVal(True, 16, 32, 25, 0)
            TlStrp_ReadState.Text = languageDict("EventReadStarted")
            For PageIx = 0 To 24
                RetVal = SelectEvntPage(PageIx)
                Delay100ms(2)
                If RetVal = 1 Then
                    SetMBVars(3072, 16, 32)
                    RetVal = Glb_ReadHoldingRegister()
                    If RetVal = 1 Then
                        For RegIx = 0 To MBRdRegBufIx - 1
                            ' 25 pages × 512 words = 12800 words, exactly 400 events of 32 words,
                            ' so the last page ends at the last slot.
                            EvntBuf(PageIx * 512 + RegIx) = MBRdRegBuf(RegIx)
                        Next
                    Else
                        Btn_Scd_Evnt_Read.Enabled = True
                        SetPrgrssBrVal(False, 64, 32, 1, 0)
                        TlStrp_ReadState.Text = languageDict("EventReadFail")
                        Return RetVal
                    End If
                Else
                    Btn_Scd_Evnt_Read.Enabled = True
                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                    TlStrp_ReadState.Text = languageDict("EventReadFail")
                    Return RetVal
                End If
            Next
            SetPrgrssBrVal(False, 64, 32, 1, 0)
            TlStrp_ReadState.Text = languageDict("EventReadFinished")
            Thread.Sleep(20)
            Application.DoEvents()
            EvntCnt = 0
            For RegIx = 0 To 399
                RdIx -= 1
                If RdIx < 0 Then RdIx = 399
                BufIx = RdIx * 32
                For WordIx = 0 To 31
                    EvntReadBuf(WordIx) = EvntBuf(BufIx + WordIx)
                Next
                SetDataGridRow(1, RegIx)
                SetAllEvntDataGrid(RegIx)
                Application.DoEvents()
            Next
            Btn_Scd_Evnt_Read.Enabled = True
            Btn_Scd_Evnt_Write.Enabled = True
            Return 1
        Catch ex As Exception
            If False Then MsgBox("GetAllEvents() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Btn_Scd_Evnt_Read.Enabled = True
            SetPrgrssBrVal(False, 64, 32, 1, 0)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Appends RowNum rows and numbers them from RowIx+1. It addresses the new rows as RowIx+Ix, so
    ''' the grid must hold exactly RowIx rows before the call. Exceptions are swallowed.
    ''' </summary>
    Public Sub SetDataGridRow(ByVal RowNum As Integer, ByVal RowIx As Integer)
        Dim Ix As Integer
        Try
            Ix = 0
            For Ix = 0 To RowNum - 1
                DtGrdVw_Event.Rows.Add()
                ' "{0:000}" pads to three digits: RowIx 0 gives "001" and RowIx 399 gives "400".
                DtGrdVw_Event.Rows(RowIx + Ix).Cells("DtGrd_Col_EventNo").Value = String.Format("{0:000}", (RowIx + 1 + Ix))
            Next
        Catch ex As Exception
            If False Then MsgBox("SetDataGridRow() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
#End Region
End Class
End Namespace
