' Reads the controller's event log through holding-register reads and shows each record as one row
' of the event grid. GetAllEvents reads the last-event index, then selects seven pages in turn and
' copies each page's registers into one local buffer. It then walks the 400 records of 32 words
' backward from that index. For each record it copies the words into EvntReadBuf, adds a numbered
' row with SetDataGridRow and decodes the row with SetAllEvntDataGrid. EvntWrFormatter gives a
' width and an underline for a named column.
Imports System.Threading
Imports System.IO.Ports
Imports System.Convert
Imports System.Text
Imports System.Math

Namespace D9001D
Partial Public Class MainFrm_D510
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Status label that GetAllEvents sets to the started, failed or finished text from
    ''' languageDict.
    ''' </summary>
    Friend WithEvents TlStrp_ReadState As System.Windows.Forms.ToolStripLabel

#Region "EVENT_RECORD"
    ''' <summary>
    ''' Raw value of register 11169 from the last read. GetAllEvents uses it as the ring position
    ''' only when it is in 1..MaxEventNum.
    ''' </summary>
    Public LastEventIx As Integer
    ''' <summary>
    ''' Holds the 32 words of the record being decoded, at offsets 0..31. It is not ReDim'd here, so
    ''' it must already have at least RdEvntNum * 32 elements before SetAllEvntDataGrid runs.
    ''' </summary>
    Public EvntReadBuf() As UShort
    ''' <summary>
    ''' Number of 32-word records in EvntReadBuf that SetAllEvntDataGrid decodes. GetAllEvents sets
    ''' it to 1 and refills the buffer once per record.
    ''' </summary>
    Public RdEvntNum As UShort
    ''' <summary>
    ''' Size of the event ring. 400 records of 32 words need 12800 of the 14336 buffered words.
    ''' </summary>
    Public Const MaxEventNum As Integer = 400
    ''' <summary>
    ''' Also used by SetAllEvntDataGrid as the upper clamp (100) for the raw power-factor byte.
    ''' </summary>
    Public Const MBPollTimeMin As Integer = 100

    ''' <summary>
    ''' Maps a grid column name to a field width. It returns a right-aligned composite format in
    ''' StrFrmt and a run of that many "=" characters in SubLine; both are ByRef outputs.
    ''' </summary>
    Public Sub EvntWrFormatter(ByVal DtGrdName As String, ByRef StrFrmt As String, ByRef SubLine As String)
        Try
            Dim StrBldr As New StringBuilder
            Dim LineLength As Integer = 0
            Dim Temp1 As String = ""

            ' A name not listed leaves LineLength at 0, which gives the format "{0,0}" and an
            ' empty SubLine.
            Select Case DtGrdName
                Case "DtGrd_Col_EventNo"
                    LineLength = 10
                Case "DtGrd_Col_Event"
                    LineLength = 55
                Case "DtGrd_Col_Date"
                    LineLength = 25
                Case "DtGrd_Col_Mode"
                    LineLength = 25
                Case "DtGrd_Col_State"
                    LineLength = 30
                Case "DtGrd_Col_GVolt"
                    LineLength = 50
                Case "DtGrd_Col_GCur"
                    LineLength = 50
                Case "DtGrd_Col_GFrq"
                    LineLength = 25
                Case "DtGrd_Col_GWatt"
                    LineLength = 30
                Case "DtGrd_Col_GPf"
                    LineLength = 25
                Case "DtGrd_Col_OilPrs"
                    LineLength = 30
                Case "DtGrd_Col_EngTemp"
                    LineLength = 30
                Case "DtGrd_Col_FlLvl"
                    LineLength = 25
                Case "DtGrd_Col_OilTemp"
                    LineLength = 30
                Case "DtGrd_Col_CnpyTemp"
                    LineLength = 30
                Case "DtGrd_Col_AmbTemp"
                    LineLength = 30
                Case "DtGrd_Col_EngSpd"
                    LineLength = 25
                Case "DtGrd_Col_BatVolt"
                    LineLength = 25
                Case "DtGrd_Col_AirDifPrs"
                    LineLength = 50
                Case "DtGrd_Col_AmbAirTemp"
                    LineLength = 30
                Case "DtGrd_Col_ExGasTemp"
                    LineLength = 30
                Case "DtGrd_Col_EngRunHours"
                    LineLength = 30
                Case "DtGrd_Col_SPN"
                    LineLength = 30
                Case "DtGrd_Col_FMI"
                    LineLength = 30
                Case "DtGrd_Col_MVolt"
                    LineLength = 50
                Case "DtGrd_Col_MFrq"
                    LineLength = 25
                Case "DtGrd_Col_ChrgVlt"
                    LineLength = 25
            End Select

            ' For "DtGrd_Col_Event" this builds "{0,55}", which pads a value on the left to 55
            ' characters.
            StrFrmt = "{0," & LineLength.ToString & "}"
            ' Insert with a count puts "=" into the empty builder LineLength times, so a width of
            ' 10 gives "==========".
            SubLine = StrBldr.Insert(0, "=", LineLength).ToString
        Catch ex As Exception
            ' The message box is switched off, so an exception leaves both ByRef outputs as they
            ' were on entry.
            If (False) Then MsgBox("EvntWrFormatter() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Returns 1 when every page was read and all 400 rows were filled, 0 on an exception, and
    ''' otherwise the failing read status. Both buttons are disabled while it runs. Only the read
    ''' button is turned back on in the failure paths.
    ''' </summary>
    Private Function GetAllEvents() As Byte
        Dim RetVal As Byte
        Dim RdBtcn As Integer
        Dim RdBtcol As Integer
        Dim AstrIx As Integer
        Dim EvntBufIx As Integer
        Dim RdState As Byte
        Dim RcrdIx As Integer
        Dim RdIx As Integer
        Dim RslltStts As Byte
        Dim LstRcrd As Integer
        Dim NoStr As String
        Dim EvntStr As String
        Dim ActivePwrStr As String
        Dim TempValSng As Single
        Dim ConvertVal As Integer
        Dim TempValInt As Integer
        Dim TempValByte As Byte
        Dim TempValSbyte As SByte
        Dim TempValDbl As Double = 0
        Dim TmpPwrFacSbt As SByte
        Dim EvntNumOffs As Integer
        Dim ReadTout As Integer
        Dim EventLoopOffset As Integer
        Dim EvntAllBuf() As UShort

        Try
            RslltStts = 0
            RdState = 0
            RcrdIx = 0
            AstrIx = 0
            EventLoopOffset = 0
            LstRcrd = 0
            ReadTout = 0


            ' Seven pages of 2048 words each fill indices 0..14335; ReDim with an upper bound of
            ' 14336 gives one spare element.
            ReDim EvntAllBuf(14336)

            ' Disabling the buttons stops a second read or a write from starting while DoEvents
            ' below lets UI events run.
            Btn_Scd_Evnt_Write.Enabled = False
            Btn_Scd_Evnt_Read.Enabled = False
            ' A one-register read of address 11169. The read succeeds when Glb_ReadHoldingRegister
            ' returns 1, and the value is then in MBRdRegBuf(0).
            MBVariable.SetMBVars(11169, 1, 1)
            RslltStts = MBVariable.Glb_ReadHoldingRegister
            If (RslltStts = 1) Then
                LastEventIx = MBVariable.MBRdRegBuf(0)
                ' A value of 0 or above 400 is treated as 0. The backward walk then starts at
                ' record 399.
                If ((LastEventIx > 0) And (LastEventIx <= MaxEventNum)) Then
                    LstRcrd = LastEventIx
                Else
                    LstRcrd = 0
                End If
            Else
                ' If the index cannot be read, the grid and progress bar are left as they were and
                ' the raw status is returned.
                Btn_Scd_Evnt_Read.Enabled = True
                Return RslltStts
            End If

            ' Old rows must go first, because SetDataGridRow adds rows at the end and expects row
            ' EvntNumOffs to be the one it just added.
            DtGrdVw_Event.Rows.Clear()
            RdEvntNum = 1
            SetPrgrssBrVal(True, 64, 32, 7, 0)
            TlStrp_ReadState.Text = languageDict("EventReadStarted")

            ' Each pass selects page RdState, then reads from address &HC00 into the part of
            ' EvntAllBuf that starts at RdState * 2048.
            For RdState = 0 To 6
                RslltStts = SelectEvntPage(RdState)
                ' Waits between the page select and the page read.
                Delay100ms(2)
                If (RslltStts = 1) Then
                    MBVariable.SetMBVars(&HC00, 64, 32)
                    RslltStts = MBVariable.Glb_ReadHoldingRegister
                    If (RslltStts = 1) Then
                        For RdBtcn = 0 To MBVariable.MBRdRegBufIx - 1
                            ' MBRdRegBufIx words are copied, so a read shorter than 2048 words
                            ' leaves the rest of that page slice at zero.
                            EvntAllBuf((RdState * 2048) + RdBtcn) = MBVariable.MBRdRegBuf(RdBtcn)
                        Next
                    Else
                        ' A failed page read or page select stops the whole read at once. Rows are
                        ' not added, and the progress bar is reset.
                        Btn_Scd_Evnt_Read.Enabled = True
                        SetPrgrssBrVal(False, 64, 32, 1, 0)
                        TlStrp_ReadState.Text = languageDict("EventReadFail")
                        Return RslltStts
                    End If
                Else
                    Btn_Scd_Evnt_Read.Enabled = True
                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                    TlStrp_ReadState.Text = languageDict("EventReadFail")
                    Return RslltStts
                End If
            Next

            SetPrgrssBrVal(False, 64, 32, 1, 0)
            TlStrp_ReadState.Text = languageDict("EventReadFinished")

            ' Gives the UI a chance to paint the finished text before the long decode loop begins.
            Thread.Sleep(20)
            Application.DoEvents()

            RdBtcn = 0
            RdBtcol = 0
            ' EvntNumOffs is both the grid row index (newest first) and the loop count; LstRcrd is
            ' the ring slot being read.
            For EvntNumOffs = 0 To MaxEventNum - 1
                LstRcrd -= 1
                ' Decrement-then-wrap walks backward. With LastEventIx = 2 the slots read are 1,
                ' 0, 399, 398 and so on, 400 slots in all.
                If (LstRcrd < 0) Then LstRcrd = MaxEventNum - 1
                ' Slot 5 starts at word 160 of EvntAllBuf. The last slot, 399, ends at word 12799.
                EventLoopOffset = LstRcrd * 32
                For EvntBufIx = 0 To 31
                    EvntReadBuf(EvntBufIx) = EvntAllBuf(EventLoopOffset + EvntBufIx)

                Next
                ' The row must exist before SetAllEvntDataGrid writes cells into row EvntNumOffs +
                ' RecIx.
                SetDataGridRow(1, EvntNumOffs)
                SetAllEvntDataGrid(EvntNumOffs)
                Application.DoEvents()
            Next
            Btn_Scd_Evnt_Read.Enabled = True
            Btn_Scd_Evnt_Write.Enabled = True

            ' Reached only after all 400 records have been decoded.
            RetVal = 1
        Catch ex As Exception
            ' The message box is off. Any exception in the decode loop ends the read with 0, and
            ' the grid keeps the rows filled so far.
            If (False) Then MsgBox("GetAllEvents() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            Btn_Scd_Evnt_Read.Enabled = True
            SetPrgrssBrVal(False, 64, 32, 1, 0)
            RetVal = 0
        End Try

        Return RetVal
    End Function

    ''' <summary>
    ''' Appends RowNum rows and labels them with RowIx + 1 onward, so the grid must already hold
    ''' exactly RowIx rows for the labels to land on the new rows.
    ''' </summary>
    Public Sub SetDataGridRow(ByVal RowNum As Integer, ByVal RowIx As Integer)
        Dim RowIndex As Integer
        Dim i As Integer

        Try
            RowIndex = 0
            For i = 0 To RowNum - 1
                DtGrdVw_Event.Rows.Add()
                ' Row index 0 is labelled "001" and row 399 is labelled "400". The label is
                ' 1-based and zero-padded to three digits.
                DtGrdVw_Event.Rows(RowIx + RowIndex).Cells("DtGrd_Col_EventNo").Value = String.Format("{0:000}", RowIx + 1 + RowIndex)
                RowIndex += 1
            Next
        Catch ex As Exception
            If (False) Then MsgBox("SetDataGridRow() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Decodes RdEvntNum records from EvntReadBuf into the grid rows starting at EvntNumOffs. Each
    ''' record fills its own row, one column per measured value. Any exception outside the two inner
    ''' Try blocks is swallowed, and the rest of that row stays blank.
    ''' </summary>
    Public Sub SetAllEvntDataGrid(ByVal EvntNumOffs As Integer)
        Try

            Dim RecIx As Integer
            Dim LineData As String = ""
            Dim TempVal16 As Integer = 0
            Dim TempVal32 As Integer = 0
            Dim RcrdIx As Integer
            Dim ByteIx As Integer
            Dim AlarmIx As Integer
            Dim TempValSng As String
            Dim TempValInt As Integer
            Dim ByteVal As Byte
            Dim TempVal64 As Long
            Dim EventTime As String
            Dim ActivePwrStr As String
            Dim TempValSbyte As SByte
            Dim TempValDbl As Double = 0
            Dim TmpPwrFacSbt As SByte
            Dim GensNumIxTmp As String

            RcrdIx = 0
            LineData = ""
            TempVal16 = 0
            TempVal32 = 0

            ' Record RecIx uses words RecIx * 32 through RecIx * 32 + 31.
            For RecIx = 0 To RdEvntNum - 1
                RcrdIx = RecIx * 32
                LineData = ""
                ' A record is shown only when neither its code word nor its time word is &HFFFF.
                ' Otherwise the row is marked empty.
                If ((EvntReadBuf(RcrdIx) <> &HFFFFUS) And (EvntReadBuf(RcrdIx + 1) <> &HFFFFUS)) Then
                    TempVal16 = EvntReadBuf(RcrdIx)
                    GensNumIxTmp = Nothing
                    ' Bit 15 of the code word adds the EvntGensDevice(1) line to the event text.
                    ' It is cleared before the code is matched.
                    If ((TempVal16 And &H8000) <> 0) Then
                        GensNumIxTmp = EvntGensDevice(1)
                        TempVal16 = (TempVal16 And &H7FFF)
                    End If
                    ' Codes below &H300 select EvntAlrmCode by their high byte (0, 1 or 2) and add
                    ' the text from EventRecordsInputFunctionTest for the full code. A code that
                    ' matches no branch leaves the event text empty.
                    If ((TempVal16) < &H300) Then
                        LineData = EvntAlrmCode(TempVal16 \ 256) & vbCrLf
                        LineData = LineData + EventRecordsInputFunctionTest(TempVal16)
                    ElseIf (TempVal16 = &H800S) Then
                        LineData = EvntCode(0)
                    ElseIf (TempVal16 = &H1000S) Then
                        LineData = EvntCode(1)
                    ElseIf ((TempVal16 >= &H1001S) And (TempVal16 <= &H1010S)) Then
                        ' Codes &H1001..&H1010 map to indexes 0..15 of EvntPGmPswLvlCode. The
                        ' branch test already keeps AlarmIx in range.
                        AlarmIx = TempVal16 - &H1001S
                        If ((AlarmIx < 0) Or (AlarmIx > &HFS)) Then AlarmIx = &HFS
                        LineData = EvntCode(2) & vbCrLf
                        LineData = LineData + EvntPGmPswLvlCode(AlarmIx)
                    ElseIf (TempVal16 = &H2000S) Then
                        LineData = EvntCode(3)
                    ElseIf (TempVal16 = &H2001S) Then
                        LineData = EvntCode(4)
                    ElseIf (TempVal16 = &H2002S) Then
                        LineData = EvntCode(5)
                    ElseIf (TempVal16 = &H2003S) Then
                        LineData = EvntCode(6)
                    ElseIf (TempVal16 = &H2004S) Then
                        LineData = EvntCode(7)
                    ElseIf (TempVal16 = &H2005S) Then
                        LineData = EvntCode(8)
                    ElseIf (TempVal16 = &H2006S) Then
                        LineData = EvntCode(9)
                    ElseIf (TempVal16 = &H2007S) Then
                        LineData = EvntCode(10)
                    End If

                    ' With bit 15 set, an alarm event reads as its type line, its detail line and
                    ' then the device line.
                    If (GensNumIxTmp IsNot Nothing) Then LineData = LineData & vbCrLf & GensNumIxTmp

                    Try
                        DtGrdVw_Event.Rows(EvntNumOffs + RecIx).Cells("DtGrd_Col_Event").Value = LineData

                    Catch ex As Exception
                        ' If the row does not exist, this write fails too and the exception goes
                        ' to the outer Catch.
                        DtGrdVw_Event.Rows(EvntNumOffs + RecIx).Cells("DtGrd_Col_Event").Value = languageDict("Error")

                    End Try

                    ' Time word: the top 5 bits, then the next 6 bits, then the low 5 bits
                    ' doubled. &H5A2F decodes to 11, 17 and 15 * 2 = 30, shown as "11.17.30".
                    TempVal16 = EvntReadBuf(RcrdIx + 1)
                    TempVal32 = (TempVal16 >> 11) And &H1FS
                    LineData = String.Format("{0:00}.", TempVal32)
                    TempVal32 = (TempVal16 >> 5) And &H3FS
                    LineData = LineData & String.Format("{0:00}.", TempVal32)
                    TempVal32 = (TempVal16 And &H1FS) << 1
                    EventTime = LineData & String.Format("{0:00}", TempVal32)

                    ' Date word: day in bits 0-4, month in bits 5-8 and the year offset from 2000
                    ' in bits 9-15. The cell shows "dd.mm.yyyy" with the time on a second line.
                    TempVal16 = EvntReadBuf(RcrdIx + 2)
                    TempVal32 = TempVal16 And &H1FS
                    LineData = String.Format("{0:00}.", TempVal32)
                    TempVal32 = (TempVal16 >> 5) And &HFS
                    LineData = LineData & String.Format("{0:00}.", TempVal32)
                    TempVal32 = ((TempVal16 >> 9) And &H7FS) + 2000
                    LineData = LineData & String.Format("{0:00}", TempVal32)
                    LineData = LineData & vbCrLf & EventTime

                    DtGrdVw_Event.Rows(EvntNumOffs + RecIx).Cells("DtGrd_Col_Date").Value = LineData

                    ' The low byte of word 3 must be one of the single-bit values 1, 2, 4 or 8,
                    ' which pick ModeStringTbl entries 0 to 3. Any other value shows the
                    ' unknown-mode text.
                    TempVal16 = EvntReadBuf(RcrdIx + 3)
                    TempVal32 = TempVal16 And &HFFS
                    If (TempVal32 = &H1S) Then
                        LineData = ModeStringTbl(0)
                    ElseIf (TempVal32 = &H2S) Then
                        LineData = ModeStringTbl(1)
                    ElseIf (TempVal32 = &H4S) Then
                        LineData = ModeStringTbl(2)
                    ElseIf (TempVal32 = &H8S) Then
                        LineData = ModeStringTbl(3)
                    Else : LineData = languageDict("UnknownMode")
                    End If

                    DtGrdVw_Event.Rows(EvntNumOffs + RecIx).Cells("DtGrd_Col_Mode").Value = LineData


                    ' The high byte of word 3 indexes EventStatStringTbl. Values past the end are
                    ' clamped to the last entry, so a corrupt byte cannot index outside the table.
                    TempVal32 = (TempVal16 >> 8) And &HFFS
                    If (TempVal32 >= EventStatStringTbl.Length) Then TempVal32 = EventStatStringTbl.Length - 1
                    LineData = (EventStatStringTbl(TempVal32)).Trim
                    DtGrdVw_Event.Rows(EvntNumOffs + RecIx).Cells("DtGrd_Col_State").Value = LineData


                    ' Words 4-6 are the three generator line voltages, shown unscaled with at
                    ' least three digits.
                    TempVal16 = EvntReadBuf(RcrdIx + 4)
                    LineData = String.Format("L1 : {0:000} V", TempVal16) & vbCrLf
                    TempVal16 = EvntReadBuf(RcrdIx + 5)
                    LineData = LineData & String.Format("L2 : {0:000} V", TempVal16) & vbCrLf
                    TempVal16 = EvntReadBuf(RcrdIx + 6)
                    LineData = LineData & String.Format("L3 : {0:000} V", TempVal16)

                    DtGrdVw_Event.Rows(EvntNumOffs + RecIx).Cells("DtGrd_Col_GVolt").Value = LineData


                    ' Words 7-9 are the three line currents, shown unscaled with at least four
                    ' digits.
                    TempVal16 = EvntReadBuf(RcrdIx + 7)
                    LineData = String.Format("L1 : {0:0000} A", TempVal16) & vbCrLf
                    TempVal16 = EvntReadBuf(RcrdIx + 8)
                    LineData = LineData & String.Format("L2 : {0:0000} A", TempVal16) & vbCrLf
                    TempVal16 = EvntReadBuf(RcrdIx + 9)
                    LineData = LineData & String.Format("L3 : {0:0000} A", TempVal16)

                    DtGrdVw_Event.Rows(EvntNumOffs + RecIx).Cells("DtGrd_Col_GCur").Value = LineData


                    ' The low byte of word 10 is a signed power factor in hundredths. &HF6 (246)
                    ' becomes 246 - 256 = -10 and is shown as "-0.10".
                    TempVal16 = EvntReadBuf(RcrdIx + 10)
                    Try
                        ByteVal = ToByte(TempVal16 Mod 256)
                        If (ByteVal < 128) Then
                            ' Positive raw values above 100 are capped at 100, so the cell never
                            ' shows more than 1.00.
                            If (ByteVal > MBPollTimeMin) Then ByteVal = MBPollTimeMin
                            TempValSbyte = ByteVal
                        Else
                            ' Negative values below -100 are forced to 156, which is -100, so the
                            ' lower bound is -1.00.
                            If ((ByteVal - 256) < (-100)) Then ByteVal = 156
                            TempValSbyte = ByteVal - 256
                        End If
                        TmpPwrFacSbt = TempValSbyte
                        LineData = String.Format("{0:0.00}", (TmpPwrFacSbt / 100))

                        DtGrdVw_Event.Rows(EvntNumOffs + RecIx).Cells("DtGrd_Col_GPf").Value = LineData
                    Catch exc As Exception
                        If (False) Then MessageBox.Show(exc.ToString, "RAINBOW", MessageBoxButtons.OK)

                        ' If the conversion or the cell write throws, the cell shows 0.00 and
                        ' decoding goes on.
                        DtGrdVw_Event.Rows(EvntNumOffs + RecIx).Cells("DtGrd_Col_GPf").Value = "0.00"
                    End Try
                    ' Frequency is 16 bits split over two words, high byte of word 10 and low byte
                    ' of word 11, in hundredths. It is truncated to tenths: 5012 \ 10 = 501, and
                    ' 501 / 10 shows "50.1 Hz".
                    TempVal32 = (TempVal16 >> 8) And &HFFS
                    TempVal16 = EvntReadBuf(RcrdIx + 11)
                    TempVal32 = TempVal32 + ((TempVal16 << 8) And &HFF00)
                    LineData = String.Format("{0:00.0} Hz", TempVal32 \ 10 / 10)

                    DtGrdVw_Event.Rows(EvntNumOffs + RecIx).Cells("DtGrd_Col_GFrq").Value = LineData


                    ' The high byte of word 11 is oil pressure in tenths of a bar, and &HFF means
                    ' no reading. A raw 35 shows "03.5 Bar" and, times 14.503795 / 10, "050.8
                    ' Psi".
                    TempVal32 = (TempVal16 >> 8) And &HFFS
                    If (TempVal32 = &HFF) Then
                        LineData = ".... Bar" + vbCrLf + ".... Psi"
                    Else
                        LineData = String.Format("{0:00.0} Bar", TempVal32 / 10) & vbCrLf
                        LineData = LineData + String.Format("{0:000.0} Psi", ((TempVal32 * 14.503795) / 10))
                    End If

                    DtGrdVw_Event.Rows(EvntNumOffs + RecIx).Cells("DtGrd_Col_OilPrs").Value = LineData


                    TempVal16 = EvntReadBuf(RcrdIx + 12)
                    ' Xor then subtract sign-extends the low byte: &HF0 gives 112 - 128 = -16. A
                    ' raw 127 means no reading.
                    TempValSbyte = ((TempVal16 And &HFFS) Xor &H80S) - &H80S
                    If (TempValSbyte = 127) Then
                        LineData = ".... °C" + vbCrLf + ".... °F"
                    Else
                        ' Each step is 2 °C. Fahrenheit uses integer math: raw 45 gives 90 °C and
                        ' 90 * 18 \ 10 + 32 = 194 °F.
                        TempVal32 = 2 * TempValSbyte
                        LineData = String.Format("{0:000} °C", TempVal32) & vbCrLf
                        LineData = LineData + String.Format("{0:000} °F", TempVal32 * 18 \ 10 + 32)
                    End If

                    DtGrdVw_Event.Rows(EvntNumOffs + RecIx).Cells("DtGrd_Col_EngTemp").Value = LineData


                    ' The high byte of word 12 is the fuel level in percent, and &HFF means no
                    ' reading.
                    TempVal32 = (TempVal16 >> 8) And &HFFS
                    If (TempVal32 = &HFF) Then
                        LineData = ".... %"
                    Else
                        LineData = String.Format("{0:00} %", TempVal32)
                    End If

                    DtGrdVw_Event.Rows(EvntNumOffs + RecIx).Cells("DtGrd_Col_FlLvl").Value = LineData


                    TempVal16 = EvntReadBuf(RcrdIx + 13)
                    ' The low byte of word 13 is a second signed temperature with the same 2 °C
                    ' steps and the same 127 no-reading marker.
                    TempValSbyte = ((TempVal16 And &HFFS) Xor &H80S) - &H80S
                    If (TempValSbyte = 127) Then
                        LineData = ".... °C" + vbCrLf + ".... °F"
                    Else
                        TempVal32 = 2 * TempValSbyte
                        LineData = String.Format("{0:000} °C", TempVal32) & vbCrLf
                        LineData = LineData + String.Format("{0:000} °F", TempVal32 * 18 \ 10 + 32)

                    End If

                    DtGrdVw_Event.Rows(EvntNumOffs + RecIx).Cells("DtGrd_Col_OilTemp").Value = LineData


                    ' Engine speed is 16 bits from the high byte of word 13 (low part) and the low
                    ' byte of word 14 (high part), shown unscaled.
                    TempVal32 = (TempVal16 >> 8) And &HFFS
                    TempVal16 = EvntReadBuf(RcrdIx + 14)
                    TempVal32 = TempVal32 + ((TempVal16 << 8) And &HFF00)
                    LineData = String.Format("{0:0000} Rpm", TempVal32)

                    DtGrdVw_Event.Rows(EvntNumOffs + RecIx).Cells("DtGrd_Col_EngSpd").Value = LineData


                    ' Battery voltage is the high byte of word 14 plus the low byte of word 15 in
                    ' hundredths, truncated like frequency. 1275 shows "12.7 Vdc".
                    TempVal32 = (TempVal16 >> 8) And &HFFS
                    TempVal16 = EvntReadBuf(RcrdIx + 15)
                    TempVal32 = TempVal32 + ((TempVal16 << 8) And &HFF00)
                    LineData = String.Format("{0:00.0} Vdc", TempVal32 \ 10 / 10)

                    DtGrdVw_Event.Rows(EvntNumOffs + RecIx).Cells("DtGrd_Col_BatVolt").Value = LineData


                    ' The high byte of word 15 is shown as it is. With the "00.0" format, raw 13
                    ' shows "13.0 Vdc".
                    TempVal32 = (TempVal16 >> 8) And &HFFS

                    LineData = String.Format("{0:00.0} Vdc", TempVal32)

                    DtGrdVw_Event.Rows(EvntNumOffs + RecIx).Cells("DtGrd_Col_ChrgVlt").Value = LineData


                    ' Both bytes of word 16 are signed temperatures, low byte then high byte, each
                    ' with 2 °C steps and 127 as the no-reading marker.
                    TempVal16 = EvntReadBuf(RcrdIx + 16)
                    TempValSbyte = ((TempVal16 And &HFFS) Xor &H80S) - &H80S
                    If (TempValSbyte = 127) Then
                        LineData = ".... °C" + vbCrLf + ".... °F"
                    Else
                        TempVal32 = 2 * TempValSbyte
                        LineData = String.Format("{0:000} °C", TempVal32) & vbCrLf
                        LineData = LineData + String.Format("{0:000} °F", TempVal32 * 18 \ 10 + 32)
                    End If

                    DtGrdVw_Event.Rows(EvntNumOffs + RecIx).Cells("DtGrd_Col_CnpyTemp").Value = LineData


                    ' The high byte is sign-extended the same way as the low byte above.
                    TempValSbyte = (((TempVal16 >> 8) And &HFFS) Xor &H80S) - &H80S
                    If (TempValSbyte = 127) Then
                        LineData = ".... °C" + vbCrLf + ".... °F"
                    Else
                        TempVal32 = 2 * TempValSbyte
                        LineData = String.Format("{0:000} °C", TempVal32) & vbCrLf
                        LineData = LineData + String.Format("{0:000} °F", TempVal32 * 18 \ 10 + 32)
                    End If

                    DtGrdVw_Event.Rows(EvntNumOffs + RecIx).Cells("DtGrd_Col_AmbTemp").Value = LineData


                    ' Word 17 is a signed 16-bit power in kW. &HFFF6 (65526) becomes -10 and is
                    ' shown as "-0010 kW".
                    TempVal16 = EvntReadBuf(RcrdIx + 17)
                    If ((TempVal16 And &H8000) <> 0) Then
                        TempVal16 = TempVal16 - &H10000
                    End If
                    LineData = String.Format("{0:0000} kW", TempVal16)

                    DtGrdVw_Event.Rows(EvntNumOffs + RecIx).Cells("DtGrd_Col_GWatt").Value = LineData


                    ' Words 20-22 are the three mains line voltages, shown unscaled.
                    TempVal16 = EvntReadBuf(RcrdIx + 20)
                    LineData = String.Format("L1 : {0:000} V", TempVal16) & vbCrLf
                    TempVal16 = EvntReadBuf(RcrdIx + 21)
                    LineData = LineData + String.Format("L2 : {0:000} V", TempVal16) & vbCrLf
                    TempVal16 = EvntReadBuf(RcrdIx + 22)
                    LineData = LineData & String.Format("L3 : {0:000} V", TempVal16)

                    DtGrdVw_Event.Rows(EvntNumOffs + RecIx).Cells("DtGrd_Col_MVolt").Value = LineData


                    ' Word 23 is mains frequency in hundredths, truncated to tenths like the
                    ' generator frequency.
                    TempVal16 = EvntReadBuf(RcrdIx + 23)
                    LineData = String.Format("{0:00.0} Hz", TempVal16 \ 10 / 10)
                    DtGrdVw_Event.Rows(EvntNumOffs + RecIx).Cells("DtGrd_Col_MFrq").Value = LineData


                    ' The SPN joins the low byte of word 26 (high part) and the high byte of word
                    ' 25 (low part) into one 16-bit number.
                    TempVal16 = ((EvntReadBuf(RcrdIx + 26) And &HFFS) << 8) + ((EvntReadBuf(RcrdIx + 25) >> 8) And &HFFS)
                    LineData = String.Format("{0:00000}", TempVal16)

                    DtGrdVw_Event.Rows(EvntNumOffs + RecIx).Cells("DtGrd_Col_SPN").Value = LineData


                    ' The FMI is the high byte of word 26, so word 26 carries both fields.
                    TempVal16 = (EvntReadBuf(RcrdIx + 26) >> 8) And &HFFS
                    LineData = String.Format("{0:000}", TempVal16)

                    DtGrdVw_Event.Rows(EvntNumOffs + RecIx).Cells("DtGrd_Col_FMI").Value = LineData


                    ' Word 27 is in tenths of a kPa. A raw 200 shows 20.0 kPa, which is 0.200 Bar
                    ' and 2.900 Psi.
                    TempVal16 = EvntReadBuf(RcrdIx + 27)
                    TempValDbl = (TempVal16 / 10)

                    LineData = String.Format("{0:0.000} Bar", TempValDbl * 0.01) & vbCrLf
                    LineData = LineData & String.Format("{0:0.000} Psi", TempValDbl * 0.145) & vbCrLf
                    LineData = LineData & String.Format("{0:0.0} kPa", TempValDbl)

                    DtGrdVw_Event.Rows(EvntNumOffs + RecIx).Cells("DtGrd_Col_AirDifPrs").Value = LineData


                    ' Words 28 and 29 are unsigned whole °C with no no-reading marker. 100 shows
                    ' "100 °C" and "212 °F".
                    TempVal16 = EvntReadBuf(RcrdIx + 28)
                    LineData = String.Format("{0:000} °C", TempVal16) & vbCrLf
                    LineData = LineData + String.Format("{0:000} °F", TempVal16 * 18 \ 10 + 32)

                    DtGrdVw_Event.Rows(EvntNumOffs + RecIx).Cells("DtGrd_Col_AmbAirTemp").Value = LineData


                    ' Word 29 uses the same unsigned °C to °F integer conversion as word 28.
                    TempVal16 = EvntReadBuf(RcrdIx + 29)
                    LineData = String.Format("{0:000} °C", TempVal16) & vbCrLf
                    LineData = LineData + String.Format("{0:000} °F", TempVal16 * 18 \ 10 + 32)

                    DtGrdVw_Event.Rows(EvntNumOffs + RecIx).Cells("DtGrd_Col_ExGasTemp").Value = LineData


                    TempVal64 = 0
                    ' Run time is a 32-bit value in hundredths of an hour, word 31 high and word
                    ' 30 low. Word31 = 1 and word30 = 0 give 65536, shown as "00655.4 hr".
                    TempVal64 = EvntReadBuf(RcrdIx + 31) * 65536 + EvntReadBuf(RcrdIx + 30)
                    LineData = String.Format("{0:00000.0} hr", Decimal.Divide(TempVal64, 100))

                    DtGrdVw_Event.Rows(EvntNumOffs + RecIx).Cells("DtGrd_Col_EngRunHours").Value = LineData
                Else
                    ' An empty record still gets its row; only the event cell gets text here.
                    LineData = languageDict("EventRecordEmpty")

                    DtGrdVw_Event.Rows(EvntNumOffs + RecIx).Cells("DtGrd_Col_Event").Value = LineData
                    ' Every column from index 2 onward gets "....", so columns 0 and 1 keep the
                    ' row number and the empty-record text.
                    For AlarmIx = 2 To DtGrdVw_Event.ColumnCount - 1
                        DtGrdVw_Event.Rows(EvntNumOffs + RecIx).Cells(AlarmIx).Value = "...."
                    Next
                End If
            Next

        Catch ex As Exception
        End Try
    End Sub
#End Region 'EVENT RECORD

End Class
End Namespace
