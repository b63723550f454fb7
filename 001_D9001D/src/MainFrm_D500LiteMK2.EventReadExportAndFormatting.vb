' Reads the device's event log through holding-register reads into the event grid, exports that
' grid to semicolon-separated CSV or fixed-width text, and refreshes the threshold labels for
' three senders. The read and export buttons only record a request in RequestType, RequestPending
' and FastRqstRspns. GetAllEvents, reached through EventRead, pulls seven pages into one word
' buffer and then decodes 400 records of 32 words each into grid rows through SetDataGridRow.
' EventWriteToFile sets FileSaveTime before its dialog, so the file name and the header written by
' EventListSaveToCSV or EventListSaveToText carry the same moment. The text export takes its
' per-column widths from EvntWrFormatter.
Option Explicit On
Imports System.IO.Ports
Imports DT_Logo.clsThermoSensorNTCVb
Imports System.IO
Imports System.Management
Imports System.Text

Imports System.Drawing.SystemIcons
Imports System.Threading
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.CallType

Imports System.Security.Permissions

Namespace D9001D
Partial Public Class MainFrm_D500LiteMK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the first sender's two unit labels and its four alarm and warning threshold labels
    ''' from the spinner values. Each value is converted through the sender type at index 0 of
    ''' objSenderChart_Glb.SndTypIx. SetUnitLblStr is indexed at 0 and 1, so it must return at least
    ''' two strings.
    ''' </summary>
    Private Sub Rfrsh_Snd1_ValLbl()
        Dim SndNum As Integer

        SndNum = 0

        Lbl_AlrmUnit1_Snd1.Text = SetUnitLblStr(objSenderChart_Glb.SndTypIx(SndNum))(0)
        Lbl_AlrmUnit2_Snd1.Text = SetUnitLblStr(objSenderChart_Glb.SndTypIx(SndNum))(1)

        Lbl_Val_LowAlrm_Snd1.Text = CnvrtUnitToUnitStr(NumUpDwn_LowAlrm_Snd1.Value, objSenderChart_Glb.SndTypIx(SndNum))
        Lbl_Val_LowWarn_Snd1.Text = CnvrtUnitToUnitStr(NumUpDwn_LowWarn_Snd1.Value, objSenderChart_Glb.SndTypIx(SndNum))
        Lbl_Val_HighWarn_Snd1.Text = CnvrtUnitToUnitStr(NumUpDwn_HighWarn_Snd1.Value, objSenderChart_Glb.SndTypIx(SndNum))
        Lbl_Val_HighAlrm_Snd1.Text = CnvrtUnitToUnitStr(NumUpDwn_HighAlrm_Snd1.Value, objSenderChart_Glb.SndTypIx(SndNum))
    End Sub
    ''' <summary>
    ''' Same steps as Rfrsh_Snd1_ValLbl, but for sender index 1 and the Snd2 controls. The three
    ''' refresh methods differ only in index and control names, so an edit to one has to be mirrored
    ''' in the others.
    ''' </summary>
    Private Sub Rfrsh_Snd2_ValLbl()
        Dim SndNum As Integer

        SndNum = 1

        Lbl_AlrmUnit1_Snd2.Text = SetUnitLblStr(objSenderChart_Glb.SndTypIx(SndNum))(0)
        Lbl_AlrmUnit2_Snd2.Text = SetUnitLblStr(objSenderChart_Glb.SndTypIx(SndNum))(1)

        Lbl_Val_LowAlrm_Snd2.Text = CnvrtUnitToUnitStr(NumUpDwn_LowAlrm_Snd2.Value, objSenderChart_Glb.SndTypIx(SndNum))
        Lbl_Val_LowWarn_Snd2.Text = CnvrtUnitToUnitStr(NumUpDwn_LowWarn_Snd2.Value, objSenderChart_Glb.SndTypIx(SndNum))
        Lbl_Val_HighWarn_Snd2.Text = CnvrtUnitToUnitStr(NumUpDwn_HighWarn_Snd2.Value, objSenderChart_Glb.SndTypIx(SndNum))
        Lbl_Val_HighAlrm_Snd2.Text = CnvrtUnitToUnitStr(NumUpDwn_HighAlrm_Snd2.Value, objSenderChart_Glb.SndTypIx(SndNum))
    End Sub
    ''' <summary>
    ''' Same steps again for sender index 2 with the Snd3 controls.
    ''' </summary>
    Private Sub Rfrsh_Snd3_ValLbl()
        Dim SndNum As Integer

        SndNum = 2

        Lbl_AlrmUnit1_Snd3.Text = SetUnitLblStr(objSenderChart_Glb.SndTypIx(SndNum))(0)
        Lbl_AlrmUnit2_Snd3.Text = SetUnitLblStr(objSenderChart_Glb.SndTypIx(SndNum))(1)

        Lbl_Val_LowAlrm_Snd3.Text = CnvrtUnitToUnitStr(NumUpDwn_LowAlrm_Snd3.Value, objSenderChart_Glb.SndTypIx(SndNum))
        Lbl_Val_LowWarn_Snd3.Text = CnvrtUnitToUnitStr(NumUpDwn_LowWarn_Snd3.Value, objSenderChart_Glb.SndTypIx(SndNum))
        Lbl_Val_HighWarn_Snd3.Text = CnvrtUnitToUnitStr(NumUpDwn_HighWarn_Snd3.Value, objSenderChart_Glb.SndTypIx(SndNum))
        Lbl_Val_HighAlrm_Snd3.Text = CnvrtUnitToUnitStr(NumUpDwn_HighAlrm_Snd3.Value, objSenderChart_Glb.SndTypIx(SndNum))
    End Sub
    ''' <summary>
    ''' Reads nothing itself. When AllEvntEnb is set, it only records request type 7 and raises the
    ''' pending and fast-response flags. When AllEvntEnb is False, the click does nothing.
    ''' </summary>
    Private Sub Btn_Scd_Evnt_Read_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Scd_Evnt_Read.Click
        If AllEvntEnb Then
            RequestType = 7 'all event read request
            RequestPending = True
            FastRqstRspns = True
        End If
    End Sub
    ''' <summary>
    ''' Runs the full event read and discards the status code from GetAllEvents. Failures therefore
    ''' show only through the status strip text and the button states that GetAllEvents sets.
    ''' </summary>
    Private Sub EventRead()

        GetAllEvents()
    End Sub
    Private Sub EventWriteToFile()
        Dim EventLine() As String
        Dim pth As FileInfo
        Dim pth1 As FileInfo


        Try
            Dim FileSaveDlg As System.Windows.Forms.SaveFileDialog = New SaveFileDialog()

            ReDim EventLine(DtGrdVw_Event.ColumnCount)

            With FileSaveDlg

                .Title = languageDict("EventsSaveToFile")
                .AddExtension = True
                .Filter = "Csv File (*.csv)|*.csv|Text File (*.txt)|*.txt"
                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory = EvntRcrdPathStr

                ' FileSaveTime is taken once here and reused by both export functions for their
                ' Date and Time header lines, so it must be set before either of them is called.
                FileSaveTime = Now
                ' The default name looks like EventRecord_<type>_ID005_ for slave address 5. It
                ' continues with day, month and two-digit year, an underscore, and then 24-hour
                ' hours, minutes and seconds.
                .FileName = "EventRecord_" _
                            & DeviceTypNm(DeviceType) _
                            & "_ID" _
                            & String.Format("{0:000}", MBSlvAddrVar) _
                            & "_" _
                            & String.Format("{0:ddMMyy}_{1:HHmmss}", FileSaveTime, FileSaveTime)


                If .ShowDialog() = Windows.Forms.DialogResult.OK Then

                    ' FilterIndex is 1-based and follows the order of the Filter string, so 1
                    ' picks CSV and any other choice falls through to the text export.
                    If .FilterIndex = 1 Then

                        Dim returnvalue As Boolean
                        returnvalue = EventListSaveToCSV(.FileName, DtGrdVw_Event)
                        If returnvalue = True Then
                            MsgBox(languageDict("WriteOK"), MsgBoxStyle.Information, languageDict("EventsSaveToFile"))

                            ' The chosen folder is remembered in EvntRcrdPathStr and the
                            ' EvntRcrdPath setting only after a successful write, so the next
                            ' dialog opens there.
                            pth = New IO.FileInfo(.FileName)
                            EvntRcrdPathStr = pth.DirectoryName
                            My.Settings.EvntRcrdPath = EvntRcrdPathStr

                        End If

                    Else

                        Dim returnvalue As Boolean
                        returnvalue = EventListSaveToText(.FileName, DtGrdVw_Event)
                        If returnvalue = True Then
                            MsgBox(languageDict("WriteOK"), MsgBoxStyle.Information, languageDict("EventsSaveToFile"))

                            pth1 = New IO.FileInfo(.FileName)
                            EvntRcrdPathStr = pth1.DirectoryName
                            My.Settings.EvntRcrdPath = EvntRcrdPathStr
                        End If

                    End If
                End If

                .Dispose()

            End With


        Catch ex As Exception

            ' Errors are not shown while errBol is False, and the method simply returns.
            Dim errBol As Boolean
            errBol = False
            If errBol Then MsgBox("EventWriteToFile() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

        End Try
    End Sub

    ''' <summary>
    ''' Like the read button, this only queues a request, type 8, when AllEvntEnb is set. The save
    ''' dialog itself is opened by EventWriteToFile.
    ''' </summary>
    Private Sub Btn_Scd_Evnt_Write_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Scd_Evnt_Write.Click
        If AllEvntEnb Then
            RequestType = 8 'all event write to file request
            RequestPending = True
            FastRqstRspns = True
        End If
    End Sub
    ''' <summary>
    ''' 
    ''' Event Datagrid'daki datalarý csv dosyasýna kaydeder.
    ''' 
    '''</summary> 
    Public Function EventListSaveToCSV(ByVal filename As String, ByVal Dgv As DataGridView) As Boolean
        Dim linStr As String
        Dim StrWriter As IO.StreamWriter
        Dim Delimiter As String
        Dim EventBEDesc1, EventBEDesc2, EventBEDesc3 As String
        Dim EventValue As String
        Dim EventValue1 As String

        Dim Ix, Jy, LineN As Integer

        Try

            linStr = ""
            EventValue = ""
            EventValue1 = ""
            EventBEDesc1 = ""
            EventBEDesc2 = ""
            EventBEDesc3 = ""

            ' Every field is wrapped in double quotes and followed by a semicolon, including the
            ' last one, so each line ends with a trailing delimiter.
            Delimiter = ";"

            ' The second argument False replaces an existing file rather than appending to it.
            StrWriter = New StreamWriter(filename, False, System.Text.Encoding.UTF8)

            ' Four label/value lines describe the device and the save moment, followed by a blank
            ' line. The date is written as dd.MM.yy and the time as HH.mm.ss.
            linStr = """Device Type : """ & _
                  Delimiter & """" & _
                  DeviceTypNm(DeviceType) & """" & _
                Delimiter

            StrWriter.WriteLine(linStr)

            linStr = """Device Address : """ & _
                Delimiter & """" & _
                MBSlvAddrVar.ToString & """" & _
              Delimiter

            StrWriter.WriteLine(linStr)

            linStr = """File Save Date : """ & _
              Delimiter & """" & _
              String.Format("{0:dd.MM.yy}", FileSaveTime) & """" & _
            Delimiter

            StrWriter.WriteLine(linStr)

            linStr = """File Save Time : """ & _
              Delimiter & """" & _
              String.Format("{0:HH.mm.ss}", FileSaveTime) & """" & _
            Delimiter

            StrWriter.WriteLine(linStr)
            StrWriter.WriteLine()

            linStr = ""

            ' The column header line is built once into EventBEDesc1 so it can be written again
            ' every 25 rows.
            For Ix = 0 To Dgv.Columns.Count - 1

                linStr = EventBEDesc1 & """" & _
                         String.Format("{0}", Dgv.Columns(Ix).HeaderText) & """" & _
                         Delimiter

                EventBEDesc1 = linStr

            Next
            StrWriter.WriteLine(EventBEDesc1)

            LineN = 0

            ' The loop stops at RowCount - 2, so the last grid row is never exported, and a grid
            ' with zero or one row writes no data lines.
            For Jy = 0 To Dgv.RowCount - 2
                EventBEDesc2 = ""

                For Ix = 0 To Dgv.Columns.Count - 1
                    Try

                        ' A cell whose Value is Nothing is written as an empty field. A cell that
                        ' fails shows a message and the line goes on without that cell.
                        EventValue = Convert.ToString(Dgv.Rows(Jy).Cells(Ix).Value)
                        EventValue1 = EventValue

                        While EventValue1.Contains(vbCrLf)

                            ' Each CR LF pair is replaced with one space so a field never breaks
                            ' its CSV line. InStr is 1-based, so for "A" CR LF "B" it returns 2.
                            ' The left part is then Substring(0, 1) = "A", and the right part
                            ' starts at index 3 with length 4 - 2 - 1 = 1, giving "A B".
                            LineN = InStr(EventValue1, vbCrLf)
                            EventValue1 = EventValue1.Substring(0, LineN - 1) & " " & EventValue1.Substring(LineN + 1, EventValue1.Length - LineN - 1)

                        End While

                        EventBEDesc3 = """" & _
                                       String.Format("{0}", EventValue1) & """" & _
                                       Delimiter

                        EventBEDesc2 = EventBEDesc2 & EventBEDesc3

                    Catch ex As Exception

                        MsgBox(ex.Message, MsgBoxStyle.Exclamation)

                    End Try

                Next
                StrWriter.WriteLine(EventBEDesc2)

                ' After every 25th data row, a blank line and the header line are repeated. With
                ' 60 rows, the header reappears after rows 25 and 50.
                If (Jy + 1) Mod 25 = 0 Then
                    StrWriter.WriteLine()
                    StrWriter.WriteLine(EventBEDesc1)
                End If

            Next

            ' This line is reached only when no exception occurred, and the function then returns
            ' True. On an outer exception the message is shown and False is returned, so
            ' EventWriteToFile does not store the folder.
            StrWriter.Close()

        Catch exep As Exception

            MsgBox(exep.Message, MsgBoxStyle.Exclamation, languageDict("EventsSaveToFile"))
            Return False

        End Try

        Return True
    End Function

    ''' <summary>
    ''' 
    ''' Event Datagrid'daki datalarý txt dosyasýna kaydeder.
    ''' 
    '''</summary>
    Public Function EventListSaveToText(ByVal filename As String, ByVal Dgv As DataGridView) As Boolean
        Dim linStr As String
        Dim StrWriter As IO.StreamWriter

        Dim EventBEDesc1, EventBEDesc2 As String
        Dim EventValue As String
        Dim EventValue1 As String

        Dim Ix, Jy, LineN As Integer

        Dim StrFrmt As String
        Dim SubLine As String
        Dim ConsWdth As String

        Try

            linStr = ""
            EventValue = ""
            EventValue1 = ""
            EventBEDesc1 = ""
            EventBEDesc2 = ""

            ' Overwrites any existing file and writes UTF-8, the same as the CSV export.
            StrWriter = New StreamWriter(filename, False, System.Text.Encoding.UTF8)

            ' Header labels are right-aligned in 20 characters and their values left-aligned in
            ' 25.
            linStr = String.Format("{0,20}{1,-25}", "Device Type : ", (DeviceTypNm(DeviceType)))
            StrWriter.WriteLine(linStr)

            linStr = String.Format("{0,20}{1,-25}", "Device Address : ", MBSlvAddrVar)
            StrWriter.WriteLine(linStr)

            linStr = String.Format("{0,20}{1,-25:dd.MM.yy}", "File Save Date : ", FileSaveTime)
            StrWriter.WriteLine(linStr)

            linStr = String.Format("{0,20}{1,-25:HH.mm.ss}", "File Save Time : ", FileSaveTime)
            StrWriter.WriteLine(linStr)

            StrWriter.WriteLine()
            linStr = ""
            StrFrmt = ""
            SubLine = ""
            ConsWdth = ""

            ' For each column, EvntWrFormatter returns through its ByRef arguments a format
            ' "{0,N}" and a rule of N equals signs. Both are keyed on the column Name, not its
            ' header text. EventValue collects this rule line here, not cell data.
            For Ix = 0 To Dgv.Columns.Count - 1

                ConsWdth = Dgv.Columns(Ix).Name
                EvntWrFormatter(ConsWdth, StrFrmt, SubLine)

                EventBEDesc1 = EventBEDesc1 & String.Format(StrFrmt, Dgv.Columns(Ix).HeaderText) & " "
                EventValue = EventValue & String.Format(StrFrmt, SubLine) & " "


            Next
            ' The header block is the rule line, the header texts, the rule line again, and a
            ' blank line. The same block is repeated after every 25th row.
            StrWriter.WriteLine(EventValue)
            StrWriter.WriteLine(EventBEDesc1)
            StrWriter.WriteLine(EventValue)
            StrWriter.WriteLine()

            LineN = 0

            ' As in the CSV export, the last grid row is left out.
            For Jy = 0 To Dgv.RowCount - 2

                EventBEDesc2 = ""

                For Ix = 0 To Dgv.Columns.Count - 1

                    ' A cell whose Value is Nothing is written as an empty field.
                    linStr = Convert.ToString(Dgv.Rows(Jy).Cells(Ix).Value)
                    EventValue1 = linStr
                    ConsWdth = Dgv.Columns(Ix).Name

                    While EventValue1.Contains(vbCrLf)

                        LineN = InStr(EventValue1, vbCrLf)
                        EventValue1 = EventValue1.Substring(0, LineN - 1) & " " & EventValue1.Substring(LineN + 1, EventValue1.Length - LineN - 1)

                    End While

                    ' Width N is only a minimum. String.Format pads shorter values on the left to
                    ' right-align them but does not cut longer ones, so long text shifts the
                    ' columns after it.
                    EvntWrFormatter(ConsWdth, StrFrmt, SubLine)
                    EventBEDesc2 = EventBEDesc2 & String.Format(StrFrmt, EventValue1) & " "

                Next
                StrWriter.WriteLine(EventBEDesc2)

                If (Jy + 1) Mod 25 = 0 Then
                    StrWriter.WriteLine()
                    StrWriter.WriteLine(EventValue)
                    StrWriter.WriteLine(EventBEDesc1)
                    StrWriter.WriteLine(EventValue)
                    StrWriter.WriteLine()
                End If

            Next

            StrWriter.Close()

        Catch exep As Exception

            ' The writer is closed before the error is reported, so a failed export does not keep
            ' the file open.
            If StrWriter IsNot Nothing Then StrWriter.Close()
            MsgBox(exep.Message, MsgBoxStyle.Exclamation, languageDict("EventsSaveToFile"))
            Return False

        End Try

        Return True

    End Function
    ''' <summary>
    ''' Maps a grid column Name to its text-export width N. It returns through ByRef StrFrmt the
    ''' composite format "{0,N}" and through SubLine a string of N "=" characters. For example,
    ''' DtGrd_Col_EventNo gives N = 10, "{0,10}" and ten equals signs. A name not listed leaves N at
    ''' 0, which gives "{0,0}", adding no padding, and an empty rule.
    ''' </summary>
    Public Sub EvntWrFormatter(ByVal DtGrdName As String, ByRef StrFrmt As String, ByRef SubLine As String)
        Dim N As Integer
        Dim strbuild As StringBuilder
        Dim CnsWdth As String

        Try

            strbuild = New StringBuilder
            N = 0
            CnsWdth = ""

            Select Case DtGrdName

                Case "DtGrd_Col_EventNo"

                    N = 10

                Case "DtGrd_Col_Event"

                    N = 55

                Case "DtGrd_Col_Date"

                    N = 25

                Case "DtGrd_Col_Mode"

                    N = 25

                Case "DtGrd_Col_State"

                    N = 30

                Case "DtGrd_Col_GVolt"

                    N = 50

                Case "DtGrd_Col_GCur"

                    N = 50

                Case "DtGrd_Col_GFrq"

                    N = 25

                Case "DtGrd_Col_GWatt"

                    N = 30

                Case "DtGrd_Col_GPf"

                    N = 25

                Case "DtGrd_Col_OilPrs"

                    N = 30

                Case "DtGrd_Col_EngTemp"

                    N = 30

                Case "DtGrd_Col_FlLvl"

                    N = 25

                Case "DtGrd_Col_OilTemp"

                    N = 30

                Case "DtGrd_Col_CnpyTemp"

                    N = 30

                Case "DtGrd_Col_AmbTemp"

                    N = 30

                Case "DtGrd_Col_EngSpd"

                    N = 25

                Case "DtGrd_Col_BatVolt"

                    N = 25

                Case "DtGrd_Col_AirDifPrs"

                    N = 50

                Case "DtGrd_Col_AmbAirTemp"

                    N = 30

                Case "DtGrd_Col_ExGasTemp"

                    N = 30

                Case "DtGrd_Col_EngRunHours"

                    N = 30

                Case "DtGrd_Col_SPN"

                    N = 30

                Case "DtGrd_Col_FMI"

                    N = 30

                Case "DtGrd_Col_MVolt"

                    N = 50

                Case "DtGrd_Col_MFrq"

                    N = 25

                Case "DtGrd_Col_ChrgVlt"

                    N = 25

            End Select

            StrFrmt = "{0," & N.ToString & "}"
            ' StringBuilder.Insert with a count inserts the string that many times, so N = 25
            ' yields 25 equals signs.
            SubLine = strbuild.Insert(0, "=", N).ToString

        Catch ex As Exception

            Dim errBol As Boolean
            errBol = False
            If errBol Then MsgBox("EvntWrFormatter() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

        End Try

    End Sub


#Region "General Sub or Functions"

    ''' <summary>
    ''' Reads the event log in two phases. It returns 1 on success, the failing read's status
    ''' otherwise, or 0 on an exception. It first reads the last-event index, then seven pages of
    ''' raw words into EvntDtBf. Records are decoded into the grid only after every page has
    ''' arrived, so a failed page leaves the grid cleared but empty.
    ''' </summary>
    Private Function GetAllEvents() As Byte

        Dim MRdRgbufIx As Integer

        Dim PageNum As Integer
        Dim EvDataLen As Integer
        Dim EvntDtBf() As UInt16
        Dim EvntAdr As Integer
        Dim RetVal As Byte
        Dim i, Jx, Ix, NumEvnt As Integer


        Try

            RetVal = 0
            PageNum = 0
            EvDataLen = 0
            NumEvnt = 0
            EvntAdr = 0

            ' The 14337 words hold seven pages placed 2048 words apart, with page 6 starting at
            ' 12288. The decode loop reads only the first 400 × 32 = 12800 words.
            ReDim EvntDtBf(14336)

            ' Both buttons stay disabled during the read. Every exit path re-enables the read
            ' button, but the export button comes back only after a complete read.
            Btn_Scd_Evnt_Write.Enabled = False
            Btn_Scd_Evnt_Read.Enabled = False

            SetMBVars(11169, 1, 1)

            ' Glb_ReadHoldingRegister reports success as 1 and leaves the words in MBRdRegBuf,
            ' with MBRdRegBufIx as the count used below.
            RetVal = Glb_ReadHoldingRegister()
            If RetVal = 1 Then ' multi msg Ok

                LastEventIx = MBRdRegBuf(0)
                ' A last-event index outside 1..MaxEventNum, including 0, is treated as 0, which
                ' makes the decode start at slot 399.
                If (LastEventIx > 0) And (LastEventIx <= MaxEventNum) Then NumEvnt = LastEventIx Else NumEvnt = 0

            Else

                Btn_Scd_Evnt_Read.Enabled = True
                Return RetVal

            End If

            '************************************************************************************
            DtGrdVw_Event.Rows.Clear()

            RdEvntNum = 1

            SetPrgrssBrVal(True, 64, 32, 7, 0)
            TlStrp_ReadState.Text = languageDict("EventReadStarted")

            PageNum = 0

            For Ix = 0 To 6

                ' Each page is selected, followed by a short pause, before its block is read. If
                ' either step fails, the progress bar is stopped, the failure text is shown and
                ' that status is returned.
                RetVal = SelectEvntPage(PageNum)
                Delay100ms(2)

                If RetVal = 1 Then ' set page ok

                    SetMBVars(&HC00, 64, 32)

                    RetVal = Glb_ReadHoldingRegister()

                    If RetVal = 1 Then

                        For Jx = 0 To MBRdRegBufIx - 1

                            ' Page p's words land at offset p × 2048, so page 2 word 5 goes to
                            ' index 4101.
                            EvntDtBf((PageNum * 2048) + Jx) = MBRdRegBuf(Jx)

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

                PageNum += 1

            Next

            SetPrgrssBrVal(False, 64, 32, 1, 0)
            TlStrp_ReadState.Text = languageDict("EventReadFinished")
            ' The brief sleep and DoEvents let the status strip repaint before the decode loop
            ' starts.
            System.Threading.Thread.Sleep(20)
            System.Windows.Forms.Application.DoEvents()

            MRdRgbufIx = 0
            Ix = 0

            ' Walks all 400 slots backwards from the slot before the last-event index, wrapping
            ' from 0 to 399. With LastEventIx = 3, the rows come from slots 2, 1, 0, 399, 398 and
            ' so on. Each slot starts at slot × 32 words. All 400 rows are created even when fewer
            ' events are recorded.
            For Jx = 0 To 399

                NumEvnt -= 1

                If NumEvnt < 0 Then NumEvnt = 399

                EvntAdr = NumEvnt * 32

                For i = 0 To 31

                    ' EvntReadBuf is shared with SetAllEvntDataGrid and must hold the slot's 32
                    ' words before that call. Row Ix is added first, which relies on the grid
                    ' having been cleared earlier so its row count equals Ix.
                    EvntReadBuf(i) = EvntDtBf(EvntAdr + i)

                Next

                SetDataGridRow(1, Ix)
                SetAllEvntDataGrid(Ix)
                System.Windows.Forms.Application.DoEvents()


                Ix += 1

            Next

            Btn_Scd_Evnt_Read.Enabled = True
            Btn_Scd_Evnt_Write.Enabled = True

            Return 1

        Catch ex As Exception

            ' Exceptions are not displayed while errBol is False. The read button and progress bar
            ' are restored and 0 is returned.
            Dim errBol As Boolean
            errBol = False
            If errBol Then MsgBox("GetAllEvents() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            Btn_Scd_Evnt_Read.Enabled = True
            SetPrgrssBrVal(False, 64, 32, 1, 0)
            Return 0

        End Try

    End Function

    ''' <summary>
    ''' Olaylar DataGrid grid'ini (EventGroupBox) istenen kadar satýrla baþlatýr
    ''' </summary>
    ''' <param name="RowNum">Grid'de ki toplam satýr sayýsýný belirler, DtGrdVw_Event.Rows.Count + RowNum olur</param>
    ''' <param name="RowIx">Grid'de ki satýr indeksini verir.</param>
    ''' <remarks></remarks>
    Public Sub SetDataGridRow(ByVal RowNum As Integer, ByVal RowIx As Integer)
        ' Appends RowNum rows and gives each a three-digit, 1-based number in DtGrd_Col_EventNo.
        ' For example, RowIx = 4 with RowNum = 1 writes "005" into row 4. Rows are addressed as
        ' RowIx + i, so the grid must already hold exactly RowIx rows.
        Dim i As Integer


        Try

            i = 0

            ' A RowNum of 0 or less adds nothing. Errors are swallowed, leaving any rows added so
            ' far in place.
            While i < RowNum

                DtGrdVw_Event.Rows.Add()
                DtGrdVw_Event.Rows.Item(RowIx + i).Cells("DtGrd_Col_EventNo").Value = String.Format("{0:000}", RowIx + 1 + i)
                i += 1

            End While

        Catch ex As Exception
            Dim errBol As Boolean
            errBol = False
            If errBol Then MsgBox("SetDataGridRow() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

        End Try
    End Sub

#End Region 'General Sub or Functions

End Class
End Namespace
