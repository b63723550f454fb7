' Reads the controller's event log over Modbus-style register calls, shows each record in the
' event grid, and saves the grid to a semicolon-separated CSV file. Read_EventsFromDevice first
' reads the register that gives the last event index. It then selects seven pages in turn through
' SelectEvntPage and copies each page's words into a local buffer. Next it walks 400 records of 32
' words from newest to oldest. Each record is copied into the shared EvntReadBuf, given a grid row
' by SetDataGridRow and decoded into cells by SetAllEvntDataGrid, so those two calls must run in
' that order. Write_EventToFile sets the shared FileSaveTime before EventListSaveToCSV writes it
' into the file header; the remaining helpers decode another record layout, build a DataTable and
' turn alarm and warning bits into text.
Imports System.Threading
Imports System.Text
Imports System.IO
Imports System.IO.Ports
Imports System.Resources

Namespace D9001D
Partial Public Class frmGlobalMain_D650
    Inherits System.Windows.Forms.Form


#Region "Event"

    ''' <summary>
    ''' Returns 1 after all records are shown, the failing status byte if a register read or page
    ''' select fails, and 0 if an exception is caught.
    ''' </summary>
    Private Function Read_EventsFromDevice() As Byte
        Dim ReadState As Byte = 0
        Dim Cntr2 As Integer = 0
        Dim EvntIndx As Integer = 0
        Dim RmvrIx As Integer = 0
        Dim EvntBaseIx As Integer = 0
        Dim LoadIx As Byte = 0
        ' Seven pages of 2048 words each; VB arrays take an upper bound, so the buffer has 14337
        ' elements.
        Const BufLngt As Integer = 14336
        Dim TmpEventBuf(BufLngt) As UShort

        Try
            ReadState = 0
            LoadIx = 0
            RmvrIx = 0
            EvntIndx = 0
            EvntBaseIx = 0

            Btn_WriteEventsToFile.Enabled = False
            Btn_ReadEventLogFromDevice.Enabled = False

            ' One register is read here and its value becomes LastEventIx, the slot of the most
            ' recent event.
            SetMBVars(11169, 1, 1)
            ReadState = Glb_ReadHoldingRegister()
            If ReadState = 1 Then
                LastEventIx = MBRdRegBuf(0)
                ' Any value outside 1..MaxEventNum starts the walk from slot 0. Because the walk
                ' decrements before use, slot 0 wraps straight to 399.
                If LastEventIx > 0 And LastEventIx <= MaxEventNum Then
                    EvntIndx = LastEventIx
                Else
                    EvntIndx = 0
                End If
            Else
                Btn_ReadEventLogFromDevice.Enabled = True
                Return ReadState
            End If

            '***** Read Events from Device and Save to TmpEventBuf *****
            DtGrdVw_Event.Rows.Clear()
            RdEvntNum = 64
            SetPrgrssBrVal(True, 64, 32, 7, 0)

            TlStrp_ReadState.Text = languageDict("EventReadStarted") 'Event Okuma Baslatiliyor...

            ' Each page is selected by a register write and, after a 20 ms pause, read back. Any
            ' failure re-enables the read button, resets the progress bar, shows the failure text
            ' and returns the status at once, so the grid is left partly filled.
            For LoadIx = 0 To 6
                ReadState = SelectEvntPage(LoadIx)
                Thread.Sleep(20)
                If ReadState = 1 Then
                    SetMBVars(&HC00, 64, 32)
                    ReadState = Glb_ReadHoldingRegister()
                    If ReadState = 1 Then
                        For RmvrIx = 0 To MBRdRegBufIx - 1
                            ' Page data is laid out back to back: page 3, word 10 lands at
                            ' 3*2048+10 = 6154.
                            TmpEventBuf((LoadIx * 2048) + RmvrIx) = MBRdRegBuf(RmvrIx)
                        Next
                    Else
                        Btn_ReadEventLogFromDevice.Enabled = True
                        SetPrgrssBrVal(False, 64, 32, 1, 0)

                        TlStrp_ReadState.Text = languageDict("EventReadFail") 'Event Okuma Basarisiz...
                        Return ReadState
                    End If
                Else
                    Btn_ReadEventLogFromDevice.Enabled = True
                    SetPrgrssBrVal(False, 64, 32, 1, 0)

                    TlStrp_ReadState.Text = languageDict("EventReadFail") 'Event Okuma Basarisiz...
                    Return ReadState
                End If
            Next

            SetPrgrssBrVal(False, 64, 32, 1, 0)

            TlStrp_ReadState.Text = languageDict("EventReadFinished") 'Event Okuma Tamamlandi...

            '***** Resolve Data for Show with 'SetAllEvntDataGrid()' *****
            Thread.Sleep(20)
            Application.DoEvents()
            Cntr2 = 0
            ' The 400 records of 32 words use 12800 words, which fits in the 14336-word buffer.
            ' Grid row RmvrIx gets slot EvntIndx, newest first: with LastEventIx = 5, rows show
            ' slots 4, 3, 2, 1, 0, 399, 398 and so on.
            For RmvrIx = 0 To 399
                EvntIndx -= 1
                If EvntIndx < 0 Then EvntIndx = 399
                ' Slot 4 starts at word 128.
                EvntBaseIx = EvntIndx * 32
                For ValIx As Integer = 0 To 31
                    EvntReadBuf(ValIx) = TmpEventBuf(EvntBaseIx + ValIx)
                Next
                ' This adds exactly one row, numbered RmvrIx+1. The grid was cleared earlier, so
                ' the new row has index RmvrIx, which SetAllEvntDataGrid then writes into.
                SetDataGridRow(1, RmvrIx)
                SetAllEvntDataGrid(RmvrIx)
                ' Pumps the message loop so the form stays responsive while the 400 rows are
                ' filled.
                Application.DoEvents()
            Next
            Btn_ReadEventLogFromDevice.Enabled = True
            Btn_WriteEventsToFile.Enabled = True
            Return 1
        Catch ex As Exception
            ' msg is always False, so the exception is dropped without a message. The same pattern
            ' appears in the other catch blocks here.
            Dim msg As Boolean = False
            If msg Then
                MsgBox("GetAllEvents() : ---> " & ex.Message, MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, MsgBxPrgTitleStr)
            End If
            SetPrgrssBrVal(False, 64, 32, 1, 0)
            Return 0
        End Try
    End Function


    ''' <summary>
    ''' Writes PageNum to a single register to choose which event page the next read returns.
    ''' Returns the write status (callers treat 1 as success), or 0 on an exception.
    ''' </summary>
    Function SelectEvntPage(ByVal PageNum As Byte) As Byte
        Try
            Dim ReadState As Byte = 0
            SetMBVars(&H2007, 1, 1)
            MBRegisterDataVar = PageNum
            ReadState = Glb_WriteSingleRegister()
            Return ReadState
        Catch ex As Exception
            Dim msg As Boolean = False
            If msg Then
                MsgBox("SelectEvntPage() : ---> " & ex.Message, MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, MsgBxPrgTitleStr)
            End If
            Return 0
        End Try
    End Function


    ''' <summary>
    ''' Appends RowNum rows and numbers them from RowIx+1 as three-digit text; RowIx 7 gives "008".
    ''' The grid must already hold exactly RowIx rows, so the new rows fall at the indices being
    ''' labelled.
    ''' </summary>
    Sub SetDataGridRow(ByVal RowNum As Integer, ByVal RowIx As Integer)
        Try
            Dim Cntr As Integer = 0
            For Cntr = 0 To RowNum - 1
                DtGrdVw_Event.Rows.Add()
                DtGrdVw_Event.Rows(RowIx + Cntr).Cells("DtGrd_Col_EventNo").Value = String.Format("{0:000}", RowIx + 1 + Cntr)
            Next
        Catch ex As Exception
            Dim msg As Boolean = False
            If msg Then
                MsgBox("SetDataGridRow() : ---> " & ex.Message, MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Codes 0–47, 256–303 and 512–559 are input records whose offset within their block picks an
    ''' input function; 261 gives function 5 and offset 0 gives "User Function". Any other code uses
    ''' its low byte as an alarm index, so 612 gives alarm 100. The alarm table is chosen by
    ''' hwVersion.
    ''' </summary>
    Private Function EventRecordsInputFunctionTest(tmpRecordCode As Integer) As String
        Dim Tmp_IsInputRecord As Boolean = False
        Dim Tmp_InpFuncIndx As Integer = 0
        Dim strTmp As String = ""

        If tmpRecordCode < 48 Then
            Tmp_IsInputRecord = True
            Tmp_InpFuncIndx = tmpRecordCode
        ElseIf tmpRecordCode > 255 And tmpRecordCode < 304 Then
            Tmp_IsInputRecord = True
            Tmp_InpFuncIndx = tmpRecordCode - 256
        ElseIf tmpRecordCode > 511 And tmpRecordCode < 560 Then
            Tmp_IsInputRecord = True
            Tmp_InpFuncIndx = tmpRecordCode - 512
        End If

        If Tmp_IsInputRecord Then
            If Tmp_InpFuncIndx = 0 Then
                strTmp = "User Function"
            Else
                ' If the function list has fewer than eight entries, the text stays empty.
                If listOfDigitalInputFunctions.Count >= 8 Then
                    strTmp += listOfDigitalInputFunctions(Tmp_InpFuncIndx).Trim()
                End If
            End If
        Else
            If hwVersion < 5 Then
                strTmp += strD650_Alarms(tmpRecordCode Mod 256).Trim
            Else
                strTmp += strD651_Alarms(tmpRecordCode Mod 256).Trim
            End If
        End If

        Return strTmp
    End Function

    ''' <summary>
    ''' Decodes the 32 words in EvntReadBuf into row EvntNumOffs, which must already exist. Word 0
    ''' is the event code, words 1–2 are the time and date, and the rest are measurements, scaled by
    ''' the divisor shown at each step.
    ''' </summary>
    Sub SetAllEvntDataGrid(ByVal EvntNumOffs As Integer)
        Dim tmpEvntStr As String = ""
        Dim tmpI As Integer = 0
        Dim tmpJ As Integer = 0
        Dim tmpK As SByte = 0
        Dim tmpEvntDtStr1 As String = ""
        Dim EvntIX As Integer = 0

        Try
            tmpEvntStr = ""
            tmpI = 0
            tmpJ = 0
            tmpK = 0
            EvntIX = 0
            ' The record counts as present only when words 0 and 1 both differ from 0xFFFF; if
            ' either is 0xFFFF, only the "empty" text is written.
            If (EvntReadBuf(EvntIX) <> 65535) And (EvntReadBuf(EvntIX + 1) <> 65535) Then
                '****** Event Type ******
                tmpI = EvntReadBuf(EvntIX)
                ' Below 768, the high byte (0, 1 or 2) picks a category line from EvntAlrmCode and
                ' the detail line follows; 0x0105 gives EvntAlrmCode(1) plus input function 5.
                ' Codes of 768 or more that match none of the listed values leave the Event cell
                ' blank.
                If tmpI < 768 Then
                    tmpEvntStr = EvntAlrmCode(tmpI \ 256) & vbCrLf
                    tmpEvntStr += EventRecordsInputFunctionTest(tmpI)
                Else
                    If tmpI = &H800 Then
                        tmpEvntStr = EvntCode(0)
                    ElseIf tmpI = &H1001 Then
                        tmpEvntStr = EvntCode(2) & vbCrLf
                        tmpEvntStr += "Password Level 1"
                    ElseIf tmpI = &H1002 Then
                        tmpEvntStr = EvntCode(2) & vbCrLf
                        tmpEvntStr += "Password Level 2"
                    ElseIf tmpI = &H1003 Then
                        tmpEvntStr = EvntCode(2) & vbCrLf
                        tmpEvntStr += "Password Level 3"
                    ElseIf tmpI = &H2006 Then
                        tmpEvntStr = EvntCode(9)
                    ElseIf tmpI = &H2007 Then
                        ' The code table index comes from the RqstEvntScd field, not from the
                        ' record.
                        tmpEvntStr = EvntCode(RqstEvntScd)
                    End If
                End If

                Try
                    DtGrdVw_Event.Rows(EvntNumOffs).Cells("DtGrd_Col_Event").Value = tmpEvntStr
                Catch ex As Exception
                    DtGrdVw_Event.Rows(EvntNumOffs).Cells("DtGrd_Col_Event").Value = languageDict("Error")
                End Try

                '****** Event Date - Time ******
                tmpI = EvntReadBuf(EvntIX + 1)
                '****** Saat ******
                tmpJ = (tmpI >> 11) And &H1F
                ' Word 1 packs the time: bits 15–11 hold the hour, bits 10–5 the minute and bits
                ' 4–0 half the seconds. For example, 0x8C6A decodes as 17, 35 and 10*2, giving
                ' "17.35.20".
                tmpEvntStr = String.Format("{0:00}.", tmpJ)

                '****** Dakika *****
                tmpJ = (tmpI >> 5) And &H3F
                tmpEvntStr += String.Format("{0:00}.", tmpJ)

                '****** Saniye ******
                tmpJ = (tmpI And &H1F) << 1
                tmpEvntDtStr1 = tmpEvntStr + String.Format("{0:00}", tmpJ)
                '****** Ayin Gunu ******
                tmpI = EvntReadBuf(EvntIX + 2)
                ' Word 2 packs the date: bits 4–0 hold the day, bits 8–5 the month and bits 15–9
                ' the years after 2000. The date and time end up as two lines in the same cell.
                tmpJ = tmpI And &H1F
                tmpEvntStr = String.Format("{0:00}.", tmpJ)

                '****** Ay *****
                tmpJ = (tmpI >> 5) And &HF
                tmpEvntStr += String.Format("{0:00}.", tmpJ)

                '****** Yil ******
                tmpJ = ((tmpI >> 9) And &H7F) + 2000
                tmpEvntStr += String.Format("{0:00}", tmpJ)
                tmpEvntStr = tmpEvntStr & vbCrLf & tmpEvntDtStr1
                DtGrdVw_Event.Rows(EvntNumOffs).Cells("DtGrd_Col_Date").Value = tmpEvntStr

                '****** Battery DOD  - Battery Charge Stage ******
                tmpI = EvntReadBuf(EvntIX + 3)
                ' The low byte is the depth of discharge in percent, and the high byte indexes the
                ' charge stage text table.
                tmpJ = tmpI And &HFF
                tmpEvntStr = tmpJ.ToString & "%"
                DtGrdVw_Event.Rows(EvntNumOffs).Cells("DtGrd_Col_Battery_DOD").Value = tmpEvntStr
                tmpJ = (tmpI >> 8) And &HFF
                tmpEvntStr = strBatteryChargeStageD650(tmpJ)
                DtGrdVw_Event.Rows(EvntNumOffs).Cells("DtGrd_Col_BattChargeStage").Value = tmpEvntStr

                '****** DC Bus Bar Volt ******
                tmpI = EvntReadBuf(EvntIX + 4)
                ' Unsigned tenths: 545 gives "54.5Vdc".
                tmpEvntStr = (CDec(tmpI) / 10).ToString("0.#") + "Vdc"
                DtGrdVw_Event.Rows(EvntNumOffs).Cells("DtGrd_Col_DCBusBarVolt").Value = tmpEvntStr

                '****** Batt.Bank.Temp ******
                tmpI = EvntReadBuf(EvntIX + 5)
                ' Words 5–8 go through Convert_UshortToInt16 before scaling by ten, unlike the
                ' unsigned words 4 and 9.
                tmpEvntStr = (CDec(Convert_UshortToInt16(tmpI)) / 10).ToString("0.#") + "°C"
                DtGrdVw_Event.Rows(EvntNumOffs).Cells("DtGrd_Col_BattBankTemp").Value = tmpEvntStr

                '****** Ambient Temp ******
                tmpI = EvntReadBuf(EvntIX + 6)
                tmpEvntStr = (CDec(Convert_UshortToInt16(tmpI)) / 10).ToString("0.#") + "°C"
                DtGrdVw_Event.Rows(EvntNumOffs).Cells("DtGrd_Col_AmbientTemp").Value = tmpEvntStr

                '******************** Batt.Bnk.Curr
                tmpI = EvntReadBuf(EvntIX + 7)
                tmpEvntStr = (CDec(Convert_UshortToInt16(tmpI)) / 10).ToString("0.#") + "A"
                DtGrdVw_Event.Rows(EvntNumOffs).Cells("DtGrd_Col_BattBankCurr").Value = tmpEvntStr

                '******************** DC Load.Curr
                tmpI = EvntReadBuf(EvntIX + 8)
                tmpEvntStr = (CDec(Convert_UshortToInt16(tmpI)) / 10).ToString("0.#") + "A"
                DtGrdVw_Event.Rows(EvntNumOffs).Cells("DtGrd_Col_DCLoadCurr").Value = tmpEvntStr

                '******************** AvBattCap.
                tmpI = EvntReadBuf(EvntIX + 9)
                tmpEvntStr = (CDec(tmpI) / 10).ToString("0.#") + "Ah"
                DtGrdVw_Event.Rows(EvntNumOffs).Cells("DtGrd_Col_AvBattCap").Value = tmpEvntStr

                '********** Online Rectifier Number Bits
                tmpI = EvntReadBuf(EvntIX + 10)
                ' Only the low byte of word 10 is shown.
                tmpJ = tmpI And &HFF
                tmpEvntStr = tmpJ.ToString
                DtGrdVw_Event.Rows(EvntNumOffs).Cells("DtGrd_Col_OnlineRectNumber").Value = tmpEvntStr

                '********** L1 - N_Volt 
                tmpI = EvntReadBuf(EvntIX + 11)
                ' The three phase voltages are written as raw integers and stacked in one cell,
                ' separated by CRLF.
                tmpEvntStr = tmpI.ToString() + "V" + vbCrLf

                '********** L2 - N_Volt 
                tmpI = EvntReadBuf(EvntIX + 12)
                tmpEvntStr += tmpI.ToString() + "V" + vbCrLf

                '********** L3 - N_Volt 
                tmpI = EvntReadBuf(EvntIX + 13)
                tmpEvntStr += tmpI.ToString() + "V"

                DtGrdVw_Event.Rows(EvntNumOffs).Cells("DtGrd_Col_MainsVolt").Value = tmpEvntStr

                '********** Grid.Freq
                tmpI = EvntReadBuf(EvntIX + 14)
                ' Hundredths: 5000 gives "50Hz", because the "0.##" format drops trailing zeros.
                tmpEvntStr = (CDec(tmpI) / 100).ToString("0.##") + "Hz"
                DtGrdVw_Event.Rows(EvntNumOffs).Cells("DtGrd_Col_MainsFreq").Value = tmpEvntStr

                '********** Avrg.DC.Out.Volt
                tmpI = EvntReadBuf(EvntIX + 15)
                ' Thousandths: 53500 gives "53.5Vdc".
                tmpEvntStr = (CDec(tmpI) / 1000).ToString("0.##") + "Vdc"
                DtGrdVw_Event.Rows(EvntNumOffs).Cells("DtGrd_Col_AvgDCOutVolt").Value = tmpEvntStr

                '********** Tot.DC.Out.Curr
                tmpI = EvntReadBuf(EvntIX + 16)
                tmpEvntStr = (CDec(tmpI) / 100).ToString("0.##") + "A"
                DtGrdVw_Event.Rows(EvntNumOffs).Cells("DtGrd_Col_TotDCOutCurr").Value = tmpEvntStr

                '********** Avrg.Out.Power.Percentage
                tmpI = EvntReadBuf(EvntIX + 17)
                tmpEvntStr = (CDec(tmpI) / 100).ToString("0.##") + "%"
                DtGrdVw_Event.Rows(EvntNumOffs).Cells("DtGrd_Col_AvgOutPowerPercentage").Value = tmpEvntStr

                '********** AvgACInpVolt
                tmpI = EvntReadBuf(EvntIX + 18)
                tmpEvntStr = (CDec(tmpI) / 100).ToString("0.##") + "V"
                DtGrdVw_Event.Rows(EvntNumOffs).Cells("DtGrd_Col_AvgACInpVolt").Value = tmpEvntStr

                '********** TotACInpCurr
                tmpI = EvntReadBuf(EvntIX + 19)
                tmpEvntStr = (CDec(tmpI) / 100).ToString("0.##") + "A"
                DtGrdVw_Event.Rows(EvntNumOffs).Cells("DtGrd_Col_TotACInpCurr").Value = tmpEvntStr

                '********** TotCapPow
                tmpI = EvntReadBuf(EvntIX + 20)
                tmpJ = EvntReadBuf(EvntIX + 21)
                ' Word pairs 20–21, 22–23, 26–27 and 28–29 are combined by Convert_UshortToInt32,
                ' with word order set by that helper, then divided by 100.
                tmpEvntStr = (CDec(Convert_UshortToInt32(tmpI, tmpJ)) / 100).ToString("0.##") + "VAr"
                DtGrdVw_Event.Rows(EvntNumOffs).Cells("DtGrd_Col_TotCapPow").Value = tmpEvntStr

                '********** TotIndPow
                tmpI = EvntReadBuf(EvntIX + 22)
                tmpJ = EvntReadBuf(EvntIX + 23)
                tmpEvntStr = (CDec(Convert_UshortToInt32(tmpI, tmpJ)) / 100).ToString("0.##") + "VAr"
                DtGrdVw_Event.Rows(EvntNumOffs).Cells("DtGrd_Col_TotIndPow").Value = tmpEvntStr

                '********** Avrg.Cap.Pow.Factor
                tmpI = EvntReadBuf(EvntIX + 24)
                ' Ten-thousandths, with up to four decimals shown: 9850 gives "0.985".
                tmpEvntStr = (CDec(Convert_UshortToInt16(tmpI)) / 10000).ToString("0.####")
                DtGrdVw_Event.Rows(EvntNumOffs).Cells("DtGrd_Col_AvgCapPowFactor").Value = tmpEvntStr

                '********** Avrg.Ind.Pow.Factor
                tmpI = EvntReadBuf(EvntIX + 25)
                tmpEvntStr = (CDec(Convert_UshortToInt16(tmpI)) / 10000).ToString("0.####")
                DtGrdVw_Event.Rows(EvntNumOffs).Cells("DtGrd_Col_AvgIndPowerFactor").Value = tmpEvntStr

                '********** TotRealPow
                tmpI = EvntReadBuf(EvntIX + 26)
                tmpJ = EvntReadBuf(EvntIX + 27)
                tmpEvntStr = (CDec(Convert_UshortToInt32(tmpI, tmpJ)) / 100).ToString("0.##") + "Watt"
                DtGrdVw_Event.Rows(EvntNumOffs).Cells("DtGrd_Col_TotRealPow").Value = tmpEvntStr

                '********** TotAppPow
                tmpI = EvntReadBuf(EvntIX + 28)
                tmpJ = EvntReadBuf(EvntIX + 29)
                tmpEvntStr = (CDec(Convert_UshortToInt32(tmpI, tmpJ)) / 100).ToString("0.##") + "VA"
                DtGrdVw_Event.Rows(EvntNumOffs).Cells("DtGrd_Col_TotAppPow").Value = tmpEvntStr


                '********** Main On Hrs Counter
                tmpI = EvntReadBuf(EvntIX + 30)
                tmpJ = EvntReadBuf(EvntIX + 31)
                ' Words 30–31 are combined by Convert_UshortToUint32 and shown in tenths of an
                ' hour.
                tmpEvntStr = (CDec(Convert_UshortToUint32(tmpI, tmpJ)) / 10).ToString("0.#") + "hour"
                DtGrdVw_Event.Rows(EvntNumOffs).Cells("DtGrd_Col_MainsOnHoursCounter").Value = tmpEvntStr
            Else
                tmpEvntStr = languageDict("EventRecordEmpty")
                DtGrdVw_Event.Rows(EvntNumOffs).Cells("DtGrd_Col_Event").Value = tmpEvntStr
            End If
        Catch ex As Exception
            Dim msg As Boolean = False
            If msg Then
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Remembers the Enabled state of the four read/write buttons and the menu item, disables them
    ''' during the save dialog, and afterwards restores those states. The two event buttons are
    ''' re-enabled afterwards whatever their earlier state.
    ''' </summary>
    Private Sub Write_EventToFile()
        Dim bt_RdFrmFile_Enabled As Boolean = Btn_RdFrmFile.Enabled
        Dim bt_RdFrmDev_Enabled As Boolean = Btn_RdFrmDev.Enabled
        Dim bt_WrToDev_Enabled As Boolean = Btn_WrToDev.Enabled
        Dim bt_WrToFile_Enabled As Boolean = Btn_WrToFile.Enabled

        Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)

        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        Btn_ReadEventLogFromDevice.Enabled = False
        Btn_WriteEventsToFile.Enabled = False

        Try
            Dim SaveFileDialog1 As SaveFileDialog = New SaveFileDialog()

            With SaveFileDialog1
                .Title = EvntSvFileTitle
                .AddExtension = True
                .Filter = "Csv File (*.csv)|*.csv"
                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory = My.Settings.CnfgPrmPath

                ' FileSaveTime is a field shared with EventListSaveToCSV, which writes it into the
                ' header. It must be set before that call, and the file name uses the same
                ' instant: address 7 gives "EventRecord_D610_ID007_" followed by ddMMyy_HHmmss.
                FileSaveTime = Now()
                .FileName = "EventRecord_D610_ID" & String.Format("{0:000}", MBSlvAddrVar) & "_" &
                        String.Format("{0:ddMMyy}_{1:HHmmss}", FileSaveTime, FileSaveTime)

                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    Dim SaveOK As Boolean = EventListSaveToCSV(.FileName, DtGrdVw_Event)

                    ' After a successful save the folder is stored in settings, so the next dialog
                    ' opens there.
                    If SaveOK Then
                        MsgBox("Write OK!", MsgBoxStyle.Information, EvntSvFileTitle)
                        Dim Info As FileInfo
                        Info = New FileInfo(.FileName)
                        My.Settings.CnfgPrmPath = Info.DirectoryName
                    End If
                End If
                .Dispose()
            End With
        Catch ex As Exception
            Dim msg As Boolean = False
            If msg Then
                MsgBox("Write_EventToFile() : ---> " & ex.Message, MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, MsgBxPrgTitleStr)
            End If
        End Try
        Btn_ReadEventLogFromDevice.Enabled = True
        Btn_WriteEventsToFile.Enabled = True

        Btn_RdFrmFile.Enabled = bt_RdFrmFile_Enabled
        Btn_RdFrmDev.Enabled = bt_RdFrmDev_Enabled
        Btn_WrToDev.Enabled = bt_WrToDev_Enabled
        Btn_WrToFile.Enabled = bt_WrToFile_Enabled
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
    End Sub

    ''' <summary>
    ''' Every field is wrapped in double quotes and followed by ";", including the last one on each
    ''' line. Returns False only when the file-level operations throw; an error in a single cell
    ''' shows a message and writing carries on.
    ''' </summary>
    Function EventListSaveToCSV(ByVal filename As String, ByVal Dgv As DataGridView) As Boolean
        Try
            Dim strHead As String = ""
            Dim strValue As String = ""
            Dim strHeadRow As String = ""
            Dim strValueRow As String = ""
            Dim strTemp As String = ""
            Dim delimiter As String = ";"
            Dim MulNwLnChr As Integer = 0
            ' Create or overwrite the file.
            Using fs As StreamWriter = New StreamWriter(filename, False, System.Text.Encoding.UTF8)
            ' Add some text to the file.
            '************************************************
            strHead = """" & "Device Type : " & """" & delimiter & """" & DevTypInfo(0).ToString("X4") & """" & delimiter
            ' Four key/value lines come first (device type as four hex digits, slave address, save
            ' date and save time), followed by a blank line.
            fs.WriteLine(strHead)

            strHead = """" & "Device Address : " & """" & delimiter & """" & MBSlvAddrVar.ToString & """" & delimiter
            fs.WriteLine(strHead)

            strHead = """" & "File Save Date : " & """" & delimiter & """" & String.Format("{0:dd.MM.yy}", FileSaveTime) & """" & delimiter
            fs.WriteLine(strHead)

            strHead = """" & "File Save Time : " & """" & delimiter & """" & String.Format("{0:HH.mm.ss}", FileSaveTime) & """" & delimiter
            fs.WriteLine(strHead)

            fs.WriteLine()

            '************************************************
            strHead = ""
            ' The header row uses each column's HeaderText in grid column order.
            For colms As Integer = 0 To Dgv.Columns.Count - 1
                strHeadRow += """" & String.Format("{0}", Dgv.Columns(colms).HeaderText) & """" & delimiter
            Next
            fs.WriteLine(strHeadRow)
            '************************************************
            MulNwLnChr = 0
            ' Rows 0 through RowCount-2 are written, so the final grid row is not included.
            For rws As Integer = 0 To (Dgv.RowCount - 2)
                strValueRow = ""
                For colmx As Integer = 0 To (Dgv.Columns.Count - 1)
                    Try
                        If (Dgv.Rows(rws).Cells(colmx).Value IsNot Nothing) Then
                            strHead = Dgv.Rows(rws).Cells(colmx).Value.ToString()
                        Else
                            strHead = String.Empty
                        End If

                        strValue = strHead

                        ' Multi-line cells are flattened so each record stays on one CSV line.
                        ' InStr is 1-based, so for "A"+CRLF+"B" it returns 2, and the substrings
                        ' "A" and "B" are joined as "A B".
                        While strValue.Contains(vbCrLf)
                            MulNwLnChr = InStr(strValue, vbCrLf)
                            strValue = strValue.Substring(0, MulNwLnChr - 1) & " " &
                                strValue.Substring(MulNwLnChr + 1, ((strValue.Length) - (MulNwLnChr) - 1))
                        End While
                        strValueRow += """" & String.Format("{0}", strValue) & """" & delimiter
                    Catch ex As Exception
                        MsgBox(ex.Message, MsgBoxStyle.Exclamation)
                    End Try
                Next
                fs.WriteLine(strValueRow)
                ' After every 25 data rows (row indexes 24, 49 and so on), a blank line and the
                ' header row are repeated.
                If (rws + 1) Mod 25 = 0 Then
                    fs.WriteLine()
                    fs.WriteLine(strHeadRow)
                End If
            Next
            fs.Close()
            End Using
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, EvntSvFileTitle)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Busy-waits for about ms100cnt × 100 ms while pumping messages. Nothing in this method lowers
    ''' DelayCount, so the loop depends on code reached through DoEvents bringing it to zero; a
    ''' count of 0 or less returns at once.
    ''' </summary>
    Private Sub Delay100ms(ByVal ms100cnt As Integer)
        DelayTimer.Interval = 100
        DelayCount = ms100cnt
        DelayTimer.Enabled = True
        While DelayCount > 0
            Application.DoEvents()
        End While
        DelayTimer.Enabled = False
    End Sub


    ''' <summary>
    ''' Record Indx fills words 32*Indx to 32*Indx+31 of RawData; Indx 2 starts at word 64, so Evnt
    ''' comes from word 66. Two-word values are read at offsets 0, 5, 7, 22, 24 and 27. Word 3 is
    ''' split into two 8-bit parts by the selector 0 or 1.
    ''' </summary>
    Private Sub Resolve_EventLogRawData(ByRef evntLog As EventLog, ByRef RawData() As UShort, ByVal Indx As Byte)
        evntLog.RecordTime = Convert_MBUshortToUint32(RawData, 0 + (32 * Indx))
        evntLog.Evnt = RawData(2 + (32 * Indx))
        evntLog.InputStates = Convert_MBUshortToUint8(RawData, 3 + (32 * Indx), 0)
        evntLog.OutStates = Convert_MBUshortToUint8(RawData, 3 + (32 * Indx), 1)
        evntLog.AlarmBits = Convert_MBUshortToUint32(RawData, 5 + (32 * Indx))
        evntLog.WarningBits = Convert_MBUshortToUint32(RawData, 7 + (32 * Indx))
        evntLog.DigitalInpAlarmSttBits = RawData(9 + (32 * Indx))

        evntLog.R_V1 = RawData(10 + (32 * Indx))
        evntLog.R_V2 = RawData(11 + (32 * Indx))
        evntLog.R_V3 = RawData(12 + (32 * Indx))
        evntLog.R_U12 = RawData(13 + (32 * Indx))
        evntLog.R_U23 = RawData(14 + (32 * Indx))
        evntLog.R_U31 = RawData(15 + (32 * Indx))
        evntLog.R_Freq = RawData(16 + (32 * Indx))
        evntLog.R_AvgV = RawData(17 + (32 * Indx))

        evntLog.Sens1_P = RawData(20 + (32 * Indx))
        evntLog.Sens2_P = RawData(21 + (32 * Indx))
        ' The temperatures come from offsets 18–19, before the pressures at 20–21, even though
        ' they are assigned after them.
        evntLog.Sens1_T = RawData(18 + (32 * Indx))
        evntLog.Sens2_T = RawData(19 + (32 * Indx))

        evntLog.RunHourCnt = Convert_MBUshortToUint32(RawData, 22 + (32 * Indx))
        evntLog.LoadRunHourCnt = Convert_MBUshortToUint32(RawData, 24 + (32 * Indx))
        evntLog.HourPerc = RawData(26 + (32 * Indx))

        evntLog.MtrStrtCnt = Convert_MBUshortToUint32(RawData, 27 + (32 * Indx))
        evntLog.Last1HourMtrStrtCnt = RawData(29 + (32 * Indx))
        evntLog.MtrState = Convert_MBUshortToUint8(RawData, 31 + (32 * Indx), 0)
    End Sub

    ''' <summary>
    ''' Builds an "Events" table with an integer event number and fourteen string columns and adds
    ''' it to EventsDataSet. A second call would try to add another table with the same name, which
    ''' DataSet rejects with an exception.
    ''' </summary>
    Private Sub Init_EventsTable()
        Dim Evnt_DataTable As DataTable = New DataTable("Events")
        Evnt_DataTable.Columns.Add("Event No", GetType(Integer))
        Evnt_DataTable.Columns.Add("Date", GetType(String))
        Evnt_DataTable.Columns.Add("Type", GetType(String))
        Evnt_DataTable.Columns.Add("Alarms", GetType(String))
        Evnt_DataTable.Columns.Add("Phase - N", GetType(String))
        Evnt_DataTable.Columns.Add("Phase-Phase", GetType(String))
        Evnt_DataTable.Columns.Add("Freq", GetType(String))
        Evnt_DataTable.Columns.Add("Avg. Volt", GetType(String))
        Evnt_DataTable.Columns.Add("P1 / P2", GetType(String))
        Evnt_DataTable.Columns.Add("T1 / T2", GetType(String))
        Evnt_DataTable.Columns.Add("Run Hour Cnt.", GetType(String))
        Evnt_DataTable.Columns.Add("Loaded Run Hour Cnt.", GetType(String))
        Evnt_DataTable.Columns.Add("Hour Percentage", GetType(String))
        Evnt_DataTable.Columns.Add("Motor Start Cnt.", GetType(String))
        Evnt_DataTable.Columns.Add("Motor State", GetType(String))
        EventsDataSet.Tables.Add(Evnt_DataTable)
    End Sub

    ''' <summary>
    ''' Each entry starts at 255 to mean "not set". Bit i of byte b marks alarm b*8+i, least
    ''' significant bit first: bytes {0x05, 0x80} mark alarms 0, 2 and 15. Each marked alarm's text
    ''' is then appended in ascending order, ending in CRLF.
    ''' </summary>
    Private Function Resolve_EventAlarm(ByVal AlarmBytes() As Byte) As String
        Dim AlarmStr As String = ""
        Dim AlarmNum As Integer = 256
        Dim AlarmBitmap(AlarmNum - 1) As Integer
        Dim arrIx As Integer
        Dim tmpVal As UInteger
        Dim bitIx As Integer

        For AlrmLoop As Integer = 0 To (AlarmNum - 1)
            AlarmBitmap(AlrmLoop) = 255
        Next

        arrIx = 0

        For ByteLoop As Integer = 0 To (AlarmBytes.Length - 1)
            tmpVal = CUInt(1)

            For bitIx = 0 To 7
                tmpVal = CUInt(1) << bitIx
                If (AlarmBytes(ByteLoop) And tmpVal) > 0 Then
                    AlarmBitmap(ByteLoop * 8 + bitIx) = ByteLoop * 8 + bitIx
                End If
            Next

        Next

        For ix As Integer = 0 To (AlarmBitmap.Length - 1)
            If AlarmBitmap(ix) <> 255 Then
                ' hwVersion below 5 selects the D650 alarm texts; any other value selects the D651
                ' texts.
                If hwVersion < 5 Then
                    AlarmStr += strD650_Alarms(AlarmBitmap(ix)).Trim() + vbCrLf
                Else
                    AlarmStr += strD651_Alarms(AlarmBitmap(ix)).Trim() + vbCrLf
                End If
            End If
        Next

        Return AlarmStr
    End Function

    ''' <summary>
    ''' Turns the warning bits into an index array through Convert_BitmapIndexIntArray and appends
    ''' the str411_Warnings text for each entry other than 255, each followed by CRLF.
    ''' </summary>
    Private Function Resolve_EventWarning(ByVal WarningBits As UInt32) As String
        Dim WarningStr As String = ""
        Dim WarningBitmap() As Integer = Convert_BitmapIndexIntArray(WarningBits)

        For id As Integer = 0 To (WarningBitmap.Length - 1)
            If WarningBitmap(id) <> 255 Then
                WarningStr += str411_Warnings(WarningBitmap(id)) + vbCrLf
            End If
        Next

        Return WarningStr
    End Function
#End Region

End Class
End Namespace
