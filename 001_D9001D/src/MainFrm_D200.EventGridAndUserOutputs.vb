' Reads the device's event log over Modbus into DtGrdVw_Event, and reads, sets and labels the user
' output relays. SelectEvntPage writes a page number to register 8199; the register window
' starting at 3072 then holds that page's 64 records of 32 words each, so every page read must
' follow a page select. GetAllEvents and GetLastTenEvent both first read register 11169 into
' LastEventIx, which points one past the newest record's slot. Records are staged in the shared
' EvntReadBuf, with their count in RdEvntNum, and SetAllEvntDataGrid decodes them into grid rows
' that SetDataGridRow must already have added. For the outputs, UserOutputs_ReadFromDevice stores
' register 0x2D28 in GlobalUserOutputState and sets the indicators, and SetUserOutputs builds its
' command from that stored state.
Imports System
Imports System.Threading
Imports Microsoft.VisualBasic
Imports System.IO.Ports

Imports System.Windows.Forms
Imports System.Linq
Imports System.Data.SqlClient
Imports System.Security.Permissions
Imports System.Threading.Thread
Namespace D9001D
Partial Public Class MainFrm_D200
    Inherits System.Windows.Forms.Form

#Region " EVENT PROCEDURE RELATED METHODS"

    ''' <summary>
    ''' Fetches the whole log page by page, then rebuilds the grid newest first, one record per row.
    ''' Returns 1 on success, the failing Modbus status on a read or page-select failure, or 0 on an
    ''' exception. The read and write buttons stay disabled while it runs and are re-enabled on
    ''' every exit path.
    ''' </summary>
    Private Function GetAllEvents() As Byte
        Dim k, l, p, pa, stgArrIx As Integer
        ' Seven pages of 2048 words (64 records × 32 words) fill 14336 words. The upper bound
        ' 14336 gives 14337 elements, so the last page fits.
        Dim EvntReadAllBuf(14336) As UShort
        Dim evntStartIx As Integer
        Dim RdEvntNumStart As Integer
        Dim RdErr As Byte = 0
        Dim RdPage As Byte = 0
        Dim evntOffset, BufferOffset As Integer
        Try
            Btn_Scd_Evnt_Write.Enabled = False
            Btn_Scd_Evnt_Read.Enabled = False

            ' Register 11169 holds LastEventIx. A failed read returns before the grid is cleared,
            ' so the old rows stay visible.
            MBVariable.SetMBVars(11169, 1, 1)
            RdErr = MBVariable.Glb_ReadHoldingRegister()
            If (RdErr = 1) Then
                LastEventIx = MBVariable.MBRdRegBuf(0)
                ' An index outside 1..MaxEventNum is treated as 0. The first decrement below then
                ' wraps it to slot 399.
                If (LastEventIx > 0) And (LastEventIx <= MaxEventNum) Then
                    evntStartIx = LastEventIx
                Else
                    evntStartIx = 0
                End If
            Else : Btn_Scd_Evnt_Read.Enabled = True
                Btn_Scd_Evnt_Write.Enabled = True
                Return RdErr
            End If

            DtGrdVw_Event.Rows.Clear()
            ' With RdEvntNum at 1, each SetAllEvntDataGrid call below decodes only the single
            ' record copied into the start of EvntReadBuf.
            RdEvntNum = 1
            SetPrgrssBrVal(True, 64, 32, 7, 0)
            TlStrp_ReadState.Text = languageDict("EventReadStarted")
            RdPage = 0
            ' Pages 0 to 6 are fetched in turn. Any failed select or read aborts the whole fetch,
            ' so the grid is left empty rather than partly filled.
            Do
                RdErr = SelectEvntPage(RdPage)
                ' The pause separates the page-select write from the window read that depends on
                ' it.
                Delay100ms(2)
                If (RdErr = 1) Then
                    MBVariable.SetMBVars(3072, 64, 32)
                    RdErr = MBVariable.Glb_ReadHoldingRegister()
                    If (RdErr = 1) Then
                        For stgArrIx = 0 To (MBVariable.MBRdRegBufIx - 1)
                            ' Each page lands at RdPage × 2048. For example, page 3, word 5 goes
                            ' to index 6149.
                            EvntReadAllBuf(((RdPage * 2048) + stgArrIx)) = MBVariable.MBRdRegBuf(stgArrIx)
                        Next
                    Else : Btn_Scd_Evnt_Read.Enabled = True
                        Btn_Scd_Evnt_Write.Enabled = True
                        SetPrgrssBrVal(False, 64, 32, 1, 0)
                        TlStrp_ReadState.Text = languageDict("EventReadFail")
                        Return RdErr
                    End If
                Else : Btn_Scd_Evnt_Read.Enabled = True
                    Btn_Scd_Evnt_Write.Enabled = True
                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                    TlStrp_ReadState.Text = languageDict("EventReadFail")
                    Return RdErr
                End If
                RdPage += 1
            Loop While (RdPage <= 6)
            SetPrgrssBrVal(False, 64, 32, 1, 0)
            TlStrp_ReadState.Text = languageDict("EventReadFinished")
            ' Build Event log of D9001D buffer (EvntReadBuf) from EvntReadAllBuf buffer
            Thread.Sleep(20)
            Application.DoEvents()
            k = 0
            ' Walks 400 slots backwards from the newest record, wrapping below 0 to 399. With
            ' LastEventIx = 3, the slots are 2, 1, 0, 399, 398 and so on, so row 0 shows the
            ' newest record.
            For stgArrIx = 0 To 399
                evntStartIx -= 1
                If (evntStartIx < 0) Then evntStartIx = 399
                BufferOffset = (evntStartIx * 32)
                For l = 0 To 31
                    ' The record's 32 words are copied to EvntReadBuf(0..31), where
                    ' SetAllEvntDataGrid expects record i = 0.
                    EvntReadBuf(l) = EvntReadAllBuf((BufferOffset + l))
                Next l
                ' The row must exist before SetAllEvntDataGrid writes into Rows(stgArrIx). Because
                ' Rows.Clear ran earlier, stgArrIx always equals the next row index.
                SetDataGridRow(1, stgArrIx)
                SetAllEvntDataGrid(stgArrIx)
                ' DoEvents lets the form repaint between rows, since 400 rows are built on the UI
                ' thread.
                Application.DoEvents()
            Next
            Btn_Scd_Evnt_Read.Enabled = True
            Btn_Scd_Evnt_Write.Enabled = True
            Return 1
        Catch ex As Exception
            If (False) Then
                MsgBox("GetAllEvents() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            ' On an exception the buttons and progress bar are restored, and 0 is returned
            ' whatever the Modbus status was.
            Btn_Scd_Evnt_Read.Enabled = True
            Btn_Scd_Evnt_Write.Enabled = True
            SetPrgrssBrVal(False, 64, 32, 1, 0)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Appends RowNum rows and numbers them from RowIx + 1. This assumes the grid already has
    ''' exactly RowIx rows, because the new rows are addressed as RowIx + i.
    ''' </summary>
    Public Sub SetDataGridRow(ByVal RowNum As Integer, ByVal RowIx As Integer)
        Dim i As Integer
        Try
            i = 0
            For i = 0 To (RowNum - 1)
                DtGrdVw_Event.Rows.Add() 'to add one row
                ' The number is zero-padded to three digits, so RowIx 0 is labelled "001" and
                ' RowIx 41 is labelled "042".
                DtGrdVw_Event.Rows(RowIx + i).Cells("DtGrd_Col_EventNo").Value = String.Format("{0:000}", (RowIx + 1) + i)
            Next
        Catch ex As Exception
            If (False) Then
                MsgBox("SetDataGridRow() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Decodes RdEvntNum records of 32 words from EvntReadBuf into grid rows starting at
    ''' EvntNumOffs. Any exception silently stops the remaining records.
    ''' </summary>
    Public Sub SetAllEvntDataGrid(ByVal EvntNumOffs As Integer)
        Dim PrntStr, CodeStr As String
        Dim i, evntCodeVal, evntYear, evntMonth, evntDay, evntHour As Integer
        Dim evntSecond, evntMinute, evntMode, evntState, BufferOffset As Integer
        Dim GensDevNum As Integer
        Dim TstArray As Byte
        Dim stgTxt, SpareTxt As String
        Dim evntVal As Integer
        Dim evntRunHours, RunTime As Long
        Dim StgDbl, AirPrs As Double
        Dim PresentItm As Integer
        Dim EvntHiIx, evntOffset As Integer
        Try
            PrntStr = ""
            evntCodeVal = 0
            evntYear = 0
            i = 0
            evntSecond = 0
            evntVal = 0
            GensDevNum = 0
            For i = 0 To (RdEvntNum - 1)
                ' Record i starts at word i × 32. Words 18, 19 and 24 are never read.
                BufferOffset = (i * 32)
                PrntStr = ""
                ' A record counts as empty when word 0 or word 1 reads 65535.
                If ((EvntReadBuf(BufferOffset) <> 65535) And (EvntReadBuf(BufferOffset + 1) <> 65535)) Then
                    evntCodeVal = EvntReadBuf(BufferOffset)
                    SpareTxt = Nothing
                    ' Bit 15 of the event code adds the EvntGensDevice(1) text under the event
                    ' name. The code is matched without that bit, so 0x8800 is decoded as 0x800.
                    If (CBool(evntCodeVal And &H8000)) Then
                        SpareTxt = EvntGensDevice(1)
                        evntCodeVal = evntCodeVal And &H7FFF
                    End If
                    ' Codes below 0x300 index EvntAlrmCode by their high byte. For example, 0x1A5
                    ' gives entry 1, followed by the text EventRecordsInputFunctionTest builds
                    ' from the full code. Codes matching no branch leave the text empty.
                    If (evntCodeVal < &H300) Then 'Alrm Code  IOvlt to StwDFil
                        PrntStr = EvntAlrmCode(evntCodeVal \ 256) & Chr(13) & Chr(10)
                        PrntStr &= EventRecordsInputFunctionTest(evntCodeVal)
                    ElseIf (evntCodeVal = &H800) Then 'GenOn
                        PrntStr = EvntCode(0)
                    ElseIf (evntCodeVal = &H1000) Then 'GenOff
                        PrntStr = EvntCode(1)
                    ElseIf ((evntCodeVal >= &H1001) And (evntCodeVal <= &H1010)) Then 'PGm Pass Level
                        EvntHiIx = evntCodeVal - &H1001
                        If (EvntHiIx < 0) Or (EvntHiIx > 15) Then EvntHiIx = 15
                        PrntStr = EvntCode(2) & Chr(13) & Chr(10)
                        PrntStr &= EvntPGmPswLvlCode(EvntHiIx)
                    ElseIf (evntCodeVal = &H2000) Then 'ClsBkr
                        PrntStr = EvntCode(3)
                    ElseIf (evntCodeVal = &H2001) Then 'StartEng
                        PrntStr = EvntCode(4)
                    ElseIf (evntCodeVal = &H2002) Then 'Stp_Eng
                        PrntStr = EvntCode(5)
                    ElseIf (evntCodeVal = &H2003) Then 'Lo_BarPrssGH
                        PrntStr = EvntCode(6)
                    ElseIf (evntCodeVal = &H2004) Then 'Auto_start
                        PrntStr = EvntCode(7)
                    ElseIf (evntCodeVal = &H2005) Then 'Auto_stop
                        PrntStr = EvntCode(8)
                    ElseIf (evntCodeVal = &H2006) Then 'To manual
                        PrntStr = EvntCode(9)
                    ElseIf (evntCodeVal = &H2007) Then 'To Semiauto
                        PrntStr = EvntCode(10)
                    End If

                    If SpareTxt IsNot Nothing Then
                        PrntStr = PrntStr & Chr(13) & Chr(10) & SpareTxt
                    End If
                    Try
                        ' Any exception while writing the event text puts the localized "Error"
                        ' text in that cell instead.
                        DtGrdVw_Event.Rows(EvntNumOffs + i).Cells("DtGrd_Col_Event").Value = PrntStr
                    Catch ex As Exception
                        DtGrdVw_Event.Rows(EvntNumOffs + i).Cells("DtGrd_Col_Event").Value = languageDict("Error")
                    End Try

                    ' Word 1 packs day in bits 15–11, month in bits 10–5 and a value in bits 4–0
                    ' that is doubled. Word 2 packs hour in bits 4–0, bits 8–5 and a year offset
                    ' in bits 15–9. For example, word1 = 0x786A and word2 = 0x312E give
                    ' "14.09.2024" over "15.03.20".
                    evntYear = EvntReadBuf(BufferOffset + 1)
                    evntDay = ((evntYear >> 11) And &H1F)
                    PrntStr = String.Format("{0:00}.", evntDay)
                    evntMonth = ((evntYear >> 5) And &H3F)
                    PrntStr = PrntStr & String.Format("{0:00}.", evntMonth)
                    evntSecond = ((evntYear And &H1F) << 1)
                    stgTxt = PrntStr & String.Format("{0:00}", evntSecond)
                    evntYear = EvntReadBuf(BufferOffset + 2)
                    evntHour = (evntYear And &H1F)
                    PrntStr = String.Format("{0:00}.", evntHour)
                    evntMinute = (evntYear >> 5 And &HF)
                    PrntStr = PrntStr & String.Format("{0:00}.", evntMinute)
                    evntYear = (((evntYear >> 9) And &H7F) + 2000)
                    PrntStr = PrntStr & String.Format("{0:00}", evntYear)
                    PrntStr = PrntStr & Chr(13) & Chr(10) & stgTxt
                    DtGrdVw_Event.Rows(EvntNumOffs + i).Cells("DtGrd_Col_Date").Value = PrntStr
                    ' dislaing on Event permanent log ----------
                    evntYear = EvntReadBuf(BufferOffset + 3)
                    ' The low byte of word 3 is a single-bit mode flag: 1, 2, 4 and 8 select
                    ' ModeStringTbl 0 to 3, and any other value shows UnknownMode.
                    evntMode = (evntYear And &HFF)
                    If (evntMode = 1) Then
                        PrntStr = ModeStringTbl(0)
                    ElseIf (evntMode = 2) Then
                        PrntStr = ModeStringTbl(1)
                    ElseIf (evntMode = 4) Then
                        PrntStr = ModeStringTbl(2)
                    ElseIf (evntMode = 8) Then
                        PrntStr = ModeStringTbl(3)
                    Else : PrntStr = languageDict("UnknownMode")
                    End If
                    DtGrdVw_Event.Rows(EvntNumOffs + i).Cells("DtGrd_Col_Mode").Value = PrntStr

                    evntState = ((evntYear >> 8) And &HFF)
                    ' The high byte of word 3 indexes EventStatStringTbl. Out-of-range values are
                    ' clamped to the table's last entry.
                    If (evntState >= EventStatStringTbl.Length()) Then evntState = EventStatStringTbl.Length() - 1
                    PrntStr = EventStatStringTbl(evntState).Trim()
                    DtGrdVw_Event.Rows(EvntNumOffs + i).Cells("DtGrd_Col_State").Value = PrntStr 'Permanent log

                    ' Words 4–6 are shown as line voltages and words 7–9 as line currents,
                    ' unscaled.
                    evntYear = EvntReadBuf(BufferOffset + 4)
                    PrntStr = String.Format("L1 : {0:000} V", evntYear) & Chr(13) & Chr(10)
                    evntYear = EvntReadBuf(BufferOffset + 5)
                    PrntStr = PrntStr & String.Format("L2 : {0:000} V", evntYear) & Chr(13) & Chr(10)
                    evntYear = EvntReadBuf(BufferOffset + 6)
                    PrntStr = PrntStr & String.Format("L3 : {0:000} V", evntYear)
                    DtGrdVw_Event.Rows(EvntNumOffs + i).Cells("DtGrd_Col_GVolt").Value = PrntStr

                    evntYear = EvntReadBuf(BufferOffset + 7)
                    PrntStr = String.Format("L1 : {0:0000} A", evntYear) & Chr(13) & Chr(10)
                    evntYear = EvntReadBuf(BufferOffset + 8)
                    PrntStr = PrntStr & String.Format("L2 : {0:0000} A", evntYear) & Chr(13) & Chr(10)
                    evntYear = EvntReadBuf(BufferOffset + 9)
                    PrntStr = PrntStr & String.Format("L3 : {0:0000} A", evntYear)
                    DtGrdVw_Event.Rows(EvntNumOffs + i).Cells("DtGrd_Col_GCur").Value = PrntStr

                    evntYear = EvntReadBuf(BufferOffset + 10)
                    Dim lowVal As Byte
                    Try
                        ' The low byte of word 10 is a signed power factor in hundredths. For
                        ' example, 0xA6 is 166 − 256 = −90, shown as "-0.90". Positive raw values
                        ' are capped at MBPollTimeMin, negatives at −100; a failed conversion
                        ' shows "0.00".
                        lowVal = Convert.ToByte(evntYear Mod 256)
                        Dim lowSVal As SByte
                        If (lowVal < 128) Then
                            If (lowVal > MBPollTimeMin) Then lowVal = MBPollTimeMin
                            lowSVal = CType(lowVal, SByte)
                        Else
                            If (lowVal - 256 < -100) Then lowVal = 156
                            lowSVal = CSByte(lowVal - 256)
                        End If
                        evntVal = lowSVal
                        PrntStr = String.Format("{0:0.00}", (evntVal / 100))
                        DtGrdVw_Event.Rows(EvntNumOffs + i).Cells("DtGrd_Col_GPf").Value = PrntStr
                    Catch ex As Exception
                        If (False) Then MessageBox.Show(ex.ToString(), "RAINBOW", MessageBoxButtons.OK)
                        DtGrdVw_Event.Rows(EvntNumOffs + i).Cells("DtGrd_Col_GPf").Value = "0.00"
                    End Try

                    ' Frequency straddles two words: the high byte of word 10 is the low byte, and
                    ' the low byte of word 11 is the high byte. For example, 5012 becomes 5012 \
                    ' 10 = 501, then 501 / 10 = 50.1, shown as "50.1 Hz".
                    evntVal = ((evntYear >> 8) And &HFF)
                    evntYear = EvntReadBuf(BufferOffset + 11)
                    evntVal += ((evntYear << 8) And &HFF00)
                    PrntStr = String.Format("{0:00.0} Hz", (evntVal \ 10) / 10)
                    DtGrdVw_Event.Rows(EvntNumOffs + i).Cells("DtGrd_Col_GFrq").Value = PrntStr

                    ' The high byte of word 11 is oil pressure in tenths of a bar, with 0xFF
                    ' meaning no reading. For example, 45 shows "04.5 Bar" and 45 × 14.503795 /
                    ' 10, shown as "065.3 Psi".
                    evntVal = ((evntYear >> 8) And &HFF)
                    If (evntVal = &HFF) Then
                        PrntStr = "...." & " Bar" & Chr(13) & Chr(10)
                        PrntStr &= "...." & " Psi"
                    Else
                        PrntStr = String.Format("{0:00.0} Bar", evntVal / 10) & Chr(13) & Chr(10)
                        PrntStr &= String.Format("{0:000.0} Psi", ((evntVal * 14.503795) / 10))
                    End If
                    DtGrdVw_Event.Rows(EvntNumOffs + i).Cells("DtGrd_Col_OilPrs").Value = PrntStr 'Permanent Log

                    evntYear = EvntReadBuf(BufferOffset + 12)
                    ' XOR 0x80 then minus 0x80 sign-extends the byte, and 127 marks no reading.
                    ' The value is in 2 °C steps: raw 45 shows 090 °C and 90 × 18 \ 10 + 32 = 194
                    ' °F, while raw 0xF6 (−10) shows −20 °C and −4 °F.
                    evntVal = ((evntYear And &HFF) Xor &H80) - &H80
                    If (evntVal = 127) Then
                        PrntStr = "...." & " °C" & Chr(13) & Chr(10)
                        PrntStr &= "...." & " °F"
                    Else
                        evntVal = 2 * evntVal
                        PrntStr = String.Format("{0:000}", evntVal) & " °C" & Chr(13) & Chr(10)
                        PrntStr &= String.Format("{0:000}", evntVal * 18 \ 10 + 32) & " °F"
                    End If
                    DtGrdVw_Event.Rows(EvntNumOffs + i).Cells("DtGrd_Col_EngTemp").Value = PrntStr

                    ' The high byte of word 12 is fuel level in percent, with 0xFF shown as
                    ' "....".
                    evntVal = ((evntYear >> 8) And &HFF)
                    If (evntVal = &HFF) Then
                        PrntStr = "...." & " %"
                    Else : PrntStr = String.Format("{0:00}", evntVal) & " %"
                    End If
                    DtGrdVw_Event.Rows(EvntNumOffs + i).Cells("DtGrd_Col_FlLvl").Value = PrntStr

                    evntYear = EvntReadBuf(BufferOffset + 13)
                    evntVal = ((evntYear And &HFF) Xor &H80) - &H80
                    If (evntVal = 127) Then
                        PrntStr = "...." & " °C" & Chr(13) & Chr(10)
                        PrntStr &= "...." & " °F"

                    Else
                        evntVal = 2 * evntVal
                        PrntStr = String.Format("{0:000}", evntVal) & " °C" & Chr(13) & Chr(10)
                        PrntStr &= String.Format("{0:000}", evntVal * 18 \ 10 + 32) & " °F"
                    End If
                    DtGrdVw_Event.Rows(EvntNumOffs + i).Cells("DtGrd_Col_OilTemp").Value = PrntStr

                    ' Speed is split the same way as frequency: the high byte of word 13 and the
                    ' low byte of word 14 form the value, shown in whole rpm.
                    evntVal = ((evntYear >> 8) And &HFF)
                    evntYear = EvntReadBuf(BufferOffset + 14)
                    evntVal += ((evntYear << 8) And &HFF00)
                    PrntStr = String.Format("{0:0000}", evntVal) & " Rpm"
                    DtGrdVw_Event.Rows(EvntNumOffs + i).Cells("DtGrd_Col_EngSpd").Value = PrntStr

                    ' Battery voltage is the high byte of word 14 plus the low byte of word 15 as
                    ' the high byte, in hundredths. The last digit is dropped, so 2456 shows "24.5
                    ' Vdc".
                    evntVal = ((evntYear >> 8) And &HFF)
                    evntYear = EvntReadBuf(BufferOffset + 15)
                    evntVal += ((evntYear << 8) And &HFF00)
                    PrntStr = String.Format("{0:00.0} Vdc", (evntVal \ 10) / 10)
                    DtGrdVw_Event.Rows(EvntNumOffs + i).Cells("DtGrd_Col_BatVolt").Value = PrntStr

                    ' The high byte of word 15 is shown as whole volts with a ".0" suffix.
                    evntVal = ((evntYear >> 8) And &HFF)
                    PrntStr = String.Format("{0:00.0} Vdc", CDbl(evntVal))
                    DtGrdVw_Event.Rows(EvntNumOffs + i).Cells("DtGrd_Col_ChrgVlt").Value = PrntStr

                    evntYear = EvntReadBuf(BufferOffset + 16)
                    evntVal = ((evntYear And &HFF) Xor &H80) - &H80
                    If (evntVal = 127) Then
                        PrntStr = "...." & " °C" & Chr(13) & Chr(10)
                        PrntStr &= "...." & " °F"
                    Else
                        evntVal = 2 * evntVal
                        PrntStr = String.Format("{0:000}", evntVal) & " °C" & Chr(13) & Chr(10)
                        PrntStr &= String.Format("{0:000}", evntVal * 18 \ 10 + 32) & " °F"
                    End If
                    DtGrdVw_Event.Rows(EvntNumOffs + i).Cells("DtGrd_Col_CnpyTemp").Value = PrntStr

                    ' The high byte of word 16 uses the same signed 2 °C coding as the low byte,
                    ' with 127 meaning no reading.
                    evntVal = ((((evntYear >> 8) And &HFF) Xor &H80) - &H80)
                    If (evntVal = 127) Then
                        PrntStr = "...." & " °C" & Chr(13) & Chr(10)
                        PrntStr &= "...." & " °F"
                    Else
                        evntVal = 2 * evntVal
                        PrntStr = String.Format("{0:000}", evntVal) & " °C" & Chr(13) & Chr(10)
                        PrntStr &= String.Format("{0:000}", evntVal * 18 \ 10 + 32) & " °F"
                    End If
                    DtGrdVw_Event.Rows(EvntNumOffs + i).Cells("DtGrd_Col_AmbTemp").Value = PrntStr

                    evntYear = EvntReadBuf(BufferOffset + 17)
                    ' Word 17 is a signed 16-bit power value, so 0xFFF6 becomes −10 kW.
                    If (CBool((evntYear And &H8000))) Then
                        evntYear = (evntYear - &H10000)
                    End If
                    evntVal = evntYear
                    PrntStr = String.Format("{0:0000}", evntVal) & " kW"
                    DtGrdVw_Event.Rows(EvntNumOffs + i).Cells("DtGrd_Col_GWatt").Value = PrntStr
                    ' Words 18 and 19 are skipped, and words 20–22 are shown as mains line
                    ' voltages.
                    evntYear = EvntReadBuf(BufferOffset + 20)
                    PrntStr = String.Format("L1 : {0:000} V", evntYear) & Chr(13) & Chr(10)
                    evntYear = EvntReadBuf(BufferOffset + 21)
                    PrntStr &= String.Format("L2 : {0:000} V", evntYear) & Chr(13) & Chr(10)
                    evntYear = EvntReadBuf(BufferOffset + 22)
                    PrntStr &= String.Format("L3 : {0:000} V", evntYear)
                    DtGrdVw_Event.Rows(EvntNumOffs + i).Cells("DtGrd_Col_MVolt").Value = PrntStr

                    ' Word 23 is mains frequency in hundredths, truncated to one decimal as for
                    ' the generator frequency.
                    evntVal = EvntReadBuf(BufferOffset + 23)
                    PrntStr = String.Format("{0:00.0} Hz", (evntVal \ 10) / 10)
                    DtGrdVw_Event.Rows(EvntNumOffs + i).Cells("DtGrd_Col_MFrq").Value = PrntStr

                    ' This code is 16 bits: the low byte of word 26 is the high byte, and the high
                    ' byte of word 25 is the low byte. The high byte of word 26 then gives the
                    ' FMI.
                    evntVal = (((EvntReadBuf(BufferOffset + 26) And &HFF) << 8) + ((EvntReadBuf(BufferOffset + 25) >> 8) And &HFF))
                    PrntStr = String.Format("{0:00000}", evntVal)
                    DtGrdVw_Event.Rows(EvntNumOffs + i).Cells("DtGrd_Col_SPN").Value = PrntStr
                    evntVal = ((EvntReadBuf(BufferOffset + 26) >> 8) And &HFF)
                    PrntStr = String.Format("{0:000}", evntVal)
                    DtGrdVw_Event.Rows(EvntNumOffs + i).Cells("DtGrd_Col_FMI").Value = PrntStr

                    ' Word 27 is tenths of a kPa. For example, 1013 gives 101.3 kPa, shown as
                    ' 1.013 bar and 14.689 psi.
                    AirPrs = CDbl(EvntReadBuf(BufferOffset + 27) / 10)
                    PrntStr = String.Format("{0:0.000} Bar", (AirPrs * 0.01)) & Chr(13) & Chr(10)
                    PrntStr = PrntStr & String.Format("{0:0.000} Psi", (AirPrs * 0.145)) & Chr(13) & Chr(10)
                    PrntStr = PrntStr & String.Format("{0:0.0} kPa", (AirPrs))
                    DtGrdVw_Event.Rows(EvntNumOffs + i).Cells("DtGrd_Col_AirDifPrs").Value = PrntStr

                    ' Words 28 and 29 are unsigned whole °C, unlike the signed 2 °C byte fields
                    ' above.
                    evntYear = EvntReadBuf(BufferOffset + 28)
                    PrntStr = String.Format("{0:000}", evntYear) & " °C" & Chr(13) & Chr(10)
                    PrntStr &= String.Format("{0:000}", (evntYear * 18 \ 10) + 32) & " °F"
                    DtGrdVw_Event.Rows(EvntNumOffs + i).Cells("DtGrd_Col_AmbAirTemp").Value = PrntStr

                    evntYear = EvntReadBuf(BufferOffset + 29)
                    PrntStr = String.Format("{0:000}", evntYear) & " °C" & Chr(13) & Chr(10)
                    PrntStr &= String.Format("{0:000}", (evntYear * 18 \ 10) + 32) & " °F"
                    DtGrdVw_Event.Rows(EvntNumOffs + i).Cells("DtGrd_Col_ExGasTemp").Value = PrntStr

                    evntRunHours = 0
                    ' Word 31 is the high half and word 30 the low half of the run time in
                    ' hundredths of an hour. For example, 0 and 12346 show "00123.5 hr".
                    evntRunHours = (EvntReadBuf(BufferOffset + 31) * 65536) + EvntReadBuf(BufferOffset + 30)
                    PrntStr = String.Format("{0:00000.0}", Decimal.Divide(CType(evntRunHours, Decimal), 100)) & " hr"
                    DtGrdVw_Event.Rows(EvntNumOffs + i).Cells("DtGrd_Col_EngRunHours").Value = PrntStr
                Else
                    ' Empty records show EventRecordEmpty, and every column from index 2 on is
                    ' filled with "....".
                    PrntStr = languageDict("EventRecordEmpty")
                    DtGrdVw_Event.Rows(EvntNumOffs + i).Cells("DtGrd_Col_Event").Value = PrntStr
                    For PresentItm = 2 To DtGrdVw_Event.ColumnCount - 1
                        DtGrdVw_Event.Rows(EvntNumOffs + i).Cells(PresentItm).Value = "...."
                    Next
                    If (i = 2) Then evntOffset = 3
                End If
            Next
        Catch ex As Exception
            If (False) Then
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Reads up to the ten newest records into EvntReadBuf, oldest first, and sets RdEvntNum to
    ''' their count, without touching the grid. Returns the Modbus status, or 0 on an exception.
    ''' </summary>
    Public Function GetLastTenEvent() As Byte
        Dim RdErr As Byte
        Dim RdPage As Byte
        Dim RdEvntNumStart As UShort
        Dim evntStartIx As UShort
        Dim StartAddress As UShort
        Dim NumOfRegs As Byte
        Dim NumOfRegsb As Byte
        Dim EvntColNum As Integer
        Dim k, l As Integer
        Dim EvntStartOffset As Integer
        Dim EvntTempOffset As Integer
        Dim CurrentDiv As Integer
        Dim CurrentRem As Integer
        Dim UnCompletePage As Byte
        Try
            RdErr = 0
            MBVariable.SetMBVars(11169, 1, 1)
            RdErr = MBVariable.Glb_ReadHoldingRegister()
            If (RdErr = 1) Then
                LastEventIx = MBVariable.MBRdRegBuf(0)
            Else
                Return RdErr
            End If
            ' When LastEventIx is 0 or less, the successful read status is returned without
            ' fetching records, so EvntReadBuf and RdEvntNum keep their previous contents.
            If (LastEventIx > 0) Then
                EvntColNum = 10
                CurrentDiv = 0
                RdEvntNumStart = 0
                evntStartIx = 0
                StartAddress = 0
                NumOfRegs = 0
                NumOfRegsb = 0
                ' Splits the newest record's position into a page and a slot of 64. For example,
                ' LastEventIx = 70 gives page 1, slot 5.
                CurrentDiv = (LastEventIx - 1) \ 64
                CurrentRem = (LastEventIx - 1) Mod 64
                RdEvntNum = 0
                ' UnCompletePage starts at 0 on each call. Bit 1 means an earlier page exists; bit
                ' 0 means the current page alone holds at least ten records up to the newest.
                If (CurrentDiv > 0) Then
                    UnCompletePage = (UnCompletePage Or &H2)
                Else : UnCompletePage = UnCompletePage And &HFD
                End If
                If ((CurrentRem + 1) >= EvntColNum) Then
                    UnCompletePage = (UnCompletePage Or &H1)
                Else : UnCompletePage = UnCompletePage And &HFE
                End If
                Select Case UnCompletePage
                    ' Case 0 is page 0 with fewer than ten records, so only slots 0 to CurrentRem
                    ' are read. For example, LastEventIx = 3 reads three records.
                    Case 0
                        RdErr = SelectEvntPage(CurrentDiv)
                        If (RdErr = 1) Then
                            Delay100ms(2)
                            StartAddress = 3072
                            NumOfRegs = 32
                            NumOfRegsb = CurrentRem + 1
                            MBVariable.SetMBVars(StartAddress, NumOfRegs, NumOfRegsb)
                            RdErr = MBVariable.Glb_ReadHoldingRegister()
                            If (RdErr = 1) Then
                                For l = 0 To (MBVariable.MBRdRegBufIx - 1)
                                    EvntReadBuf(l) = MBVariable.MBRdRegBuf(l)
                                Next
                                RdEvntNum = NumOfRegsb
                            Else
                                Return RdErr
                            End If
                        Else
                            Return RdErr
                        End If
                    ' Case 2 takes the shortfall from the end of the previous page, then the
                    ' current page's records. For example, LastEventIx = 70 reads slots 60–63 of
                    ' page 0, then slots 0–5 of page 1, ten in total.
                    Case 2
                        RdErr = SelectEvntPage(CurrentDiv - 1)
                        If (RdErr = 1) Then
                            Delay100ms(2)
                            evntStartIx = 64 - (EvntColNum - (CurrentRem + 1))
                            StartAddress = 3072 + (32 * evntStartIx)
                            NumOfRegs = 32
                            NumOfRegsb = EvntColNum - CurrentRem - 1
                            MBVariable.SetMBVars(StartAddress, NumOfRegs, NumOfRegsb)
                            RdErr = MBVariable.Glb_ReadHoldingRegister()
                            If (RdErr = 1) Then
                                For l = 0 To (MBVariable.MBRdRegBufIx - 1)
                                    EvntReadBuf(l) = MBVariable.MBRdRegBuf(l)
                                Next
                                RdEvntNum = NumOfRegsb
                            Else
                                Return RdErr
                            End If

                            RdErr = SelectEvntPage(CurrentDiv)
                            If (RdErr = 1) Then
                                Delay100ms(2)
                                StartAddress = 3072
                                NumOfRegs = 32
                                NumOfRegsb = CurrentRem + 1
                                MBVariable.SetMBVars(StartAddress, NumOfRegs, NumOfRegsb)
                                RdErr = MBVariable.Glb_ReadHoldingRegister()
                                If (RdErr = 1) Then
                                    ' Current-page records are stored after the previous-page
                                    ' ones, 32 words per record. In the example above, 4 records
                                    ' give an offset of 128.
                                    EvntTempOffset = (EvntColNum - CurrentRem - 1) * 32
                                    For l = 0 To (MBVariable.MBRdRegBufIx - 1)
                                        EvntReadBuf(l + EvntTempOffset) = MBVariable.MBRdRegBuf(l)
                                    Next
                                    RdEvntNum = RdEvntNum + NumOfRegsb
                                Else
                                    Return RdErr
                                End If
                            Else
                                Return RdErr
                            End If
                        Else
                            Return RdErr
                        End If
                    ' When at least ten records end on the current page, the ten slots ending at
                    ' CurrentRem are read. For example, LastEventIx = 25 reads slots 15–24.
                    Case 1, 3
                        RdErr = SelectEvntPage(CurrentDiv)
                        If (RdErr = 1) Then
                            Delay100ms(2)
                            evntStartIx = CurrentRem - EvntColNum + 1
                            StartAddress = 3072 + (32 * evntStartIx)
                            NumOfRegs = 32
                            NumOfRegsb = EvntColNum
                            MBVariable.SetMBVars(StartAddress, NumOfRegs, NumOfRegsb)
                            RdErr = MBVariable.Glb_ReadHoldingRegister()
                            If (RdErr = 1) Then
                                For l = 0 To (MBVariable.MBRdRegBufIx - 1)
                                    EvntReadBuf(l) = MBVariable.MBRdRegBuf(l)
                                Next
                                RdEvntNum = NumOfRegsb
                            Else
                                Return RdErr
                            End If
                        Else
                            Return RdErr
                        End If
                End Select
            Else
                Return RdErr
            End If
            Return RdErr
        Catch ex As Exception
            If (False) Then
                MsgBox("GetLastTenEvent() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Writes PageNum to register 8199 so that the window at 3072 shows that page. Returns the
    ''' write status, or 0 on an exception.
    ''' </summary>
    Public Function SelectEvntPage(ByVal PageNum As Byte) As Byte
        Try
            Dim RdErr As Byte = 0
            MBVariable.SetMBVars(8199, 1, 1)
            MBVariable.MBRegisterDataVar = PageNum
            RdErr = MBVariable.Glb_WriteSingleRegister()
            Return RdErr
        Catch ex As Exception
            If (False) Then
                MsgBox("SelectEvntPage() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 0
        End Try
    End Function

#End Region

#Region "USER-OUTPUTS"

    ' click on button: set up UserOutputs 
    Private Sub Btn_UserOutputs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_UserOutputs_1.Click, Btn_UserOutputs_2.Click, Btn_UserOutputs_3.Click
        Try
            Dim ClickedBtn As Button = sender
            ' The shared handler for the three output buttons passes the clicked button on, so
            ' each button is told apart only by the sender.
            btnUserOutputClick(ClickedBtn)
        Catch ex As Exception
            If (False) Then MessageBox.Show("Btn_UserOutputs_Click() --> " & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' The request flags are cleared on failure so that an exception does not leave them
            ' set.
            RequestPending = False
            FastRqstRspns = False
        End Try
    End Sub

    ''' <summary>
    ''' Sends a command for output index (1-based) to register 0x2009. The low bits carry the index,
    ''' and bit 15 is set when that output's bit in GlobalUserOutputState is set. For example, index
    ''' 2 with state 0b10 sends 0x8002. The write status is not acted on.
    ''' </summary>
    Public Sub SetUserOutputs(ByVal index As Integer)
        Try
            Dim buttonState As Integer
            Dim UserOutputsDataToSend As UShort
            ' Index 1 tests bit 0, so an index below 1 does not select a valid bit.
            buttonState = CInt(GlobalUserOutputState) And (1 << (index - 1))
            UserOutputsDataToSend = Convert.ToUInt16(index)
            If (buttonState > 0) Then 'User Output is high levl
                UserOutputsDataToSend = (UserOutputsDataToSend Or &H8000US)
            Else : UserOutputsDataToSend = (UserOutputsDataToSend Or 0US)
            End If
            Dim SetAOErr As Integer = 0
            MBVariable.MBRegisterDataVar = UserOutputsDataToSend
            MBVariable.SetMBVars(&H2009, 1, 1)
            SetAOErr = MBVariable.Glb_WriteSingleRegister()
            If (SetAOErr = 1) Then
                Dim debugging As Integer = 0
            End If
        Catch ex As Exception
            If False Then
                MsgBox("SetUserOutputs() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Clicking any of the three labels reloads all three names from the settings.
    ''' </summary>
    Public Sub Update_UserOutputsNames(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl_UserOutputs_1.Click,
                                                                                                           lbl_UserOutputs_2.Click,
                                                                                                           lbl_UserOutputs_3.Click
        Try
            Call UserOutputsLabel_updateNames()

        Catch ex As Exception
            If False Then MsgBox("Update_UserOutputsNames() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the UserRelay1–3 settings into the three output labels.
    ''' </summary>
    Public Sub UserOutputsLabel_updateNames()
        lbl_UserOutputs_1.Text = My.Settings.UserRelay1
        lbl_UserOutputs_2.Text = My.Settings.UserRelay2
        lbl_UserOutputs_3.Text = My.Settings.UserRelay3
    End Sub


    ' Read User outputs status from device 
    Public Sub UserOutputs_ReadFromDevice()
        Try
            Dim rcvInt As Short
            ' Register 0x2D28 holds one bit per output. Nothing changes unless the read reports
            ' success.
            MBVariable.SetMBVars(&H2D28, 1, 1)
            rcvInt = MBVariable.Glb_ReadHoldingRegister()
            If (rcvInt > 0) Then

                Dim ModbusRawDate As UInt16 = MBVariable.MBRdRegBuf(0)
                ' The state is stored before the indicators are updated, and SetUserOutputs later
                ' builds its command from this stored copy.
                GlobalUserOutputState = MBVariable.MBRdRegBuf(0)
                For i = 0 To 15
                    Dim GetTheBit As Boolean
                    ' Each of the 16 bits drives indicator i + 1; for example, 0x0005 turns on
                    ' indicators 1 and 3 and turns off the rest.
                    GetTheBit = (ModbusRawDate >> (i Mod 16) And 1) > 0
                    If GetTheBit Then
                        SelectUserOutputsControls("PctBx_UserOutputs_", i + 1, 1)
                    Else
                        SelectUserOutputsControls("PctBx_UserOutputs_", i + 1, 0)
                    End If
                Next
            End If
        Catch ex As Exception
            If (False) Then MsgBox("UserOutputs_ReadFromDevice() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

#End Region

End Class
End Namespace
