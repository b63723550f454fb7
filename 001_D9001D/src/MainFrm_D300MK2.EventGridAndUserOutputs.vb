' Decodes generator controller event records fetched over Modbus and displays them in the event
' grid, and handles the user output relays. GetLastTenEvent selects event pages through
' SelectEvntPage, then reads up to ten 32-word records into EvntReadBuf and sets RdEvntNum.
' SetAllEvntDataGrid unpacks each of those records into one grid row, so it must run after a
' successful fetch. The user output methods read a 16-bit state word into GlobalUserOutputState
' and LED controls, send per-output commands built from that word, and keep relay names in
' My.Settings.
Option Explicit On
Namespace D9001D
Partial Public Class MainFrm_D300MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills grid rows EvntNumOffs to EvntNumOffs + RdEvntNum - 1 from EvntReadBuf, one 32-word
    ''' record per row, so those rows must already exist. Any exception not caught by an inner Try
    ''' ends the whole loop silently, and the remaining rows keep their old contents.
    ''' </summary>
    Public Sub SetAllEvntDataGrid(ByVal EvntNumOffs As Integer)
        Try
            Dim Str_Date_Time_Line_1 As String = ""
            Dim Str_Date_Time_Line_2 As String = ""
            Dim Str_Mode As String = ""
            Dim Str_State As String = ""
            Dim DevName As String
            Dim AlarmCode As Integer = 0
            Dim EvntRegPtrOffsaddr As Integer = 0
            Dim TmpRegVar As Integer = 0
            Dim EvntSrceAddr As Integer = 0
            Dim SPN As Integer = 0
            Dim RegPtrSrc As Integer = 0
            For CurLoopIx As Integer = 0 To RdEvntNum - 1 Step 1
                ' Each record takes 32 consecutive words in EvntReadBuf, matching the 32-register
                ' reads in GetLastTenEvent, so record 3 starts at word 96.
                EvntSrceAddr = (CurLoopIx * 32)
                Str_Mode = ""
                ' A record is decoded only when neither word 0 nor word 1 is &HFFFF. If either one
                ' holds that value, the record goes to the empty branch.
                If (EvntReadBuf(EvntSrceAddr) <> &HFFFF) And (EvntReadBuf(EvntSrceAddr + 1) <> &HFFFF) Then
                    TmpRegVar = EvntReadBuf(EvntSrceAddr)
                    DevName = Nothing
                    ' Bit 15 of the event word is a flag and is stripped before the code is
                    ' classified. When it is set, EvntGensDevice(1) is added as an extra line
                    ' under the event text.
                    If (TmpRegVar And 32768) Then
                        DevName = ModBusRam.EvntGensDevice(1)
                        TmpRegVar = TmpRegVar And 32767
                    End If
                    ' Codes below 768 are alarms, and the high byte (0, 1 or 2) picks the alarm
                    ' type. For example, &H8105 drops the flag to 261, which gives alarm index 1,
                    ' followed by the text from EventRecordsInputFunctionTest(261). Codes that
                    ' match no branch leave the event text empty.
                    If TmpRegVar < 768 Then
                        AlarmCode = (TmpRegVar \ 256)
                        Str_Mode = ModBusRam.EvntAlrmCode(AlarmCode) + vbCrLf
                        Str_Mode += EventRecordsInputFunctionTest(TmpRegVar)
                    ElseIf TmpRegVar = 2048 Then
                        Str_Mode = ModBusRam.EvntCode(0)
                    ElseIf TmpRegVar = 4096 Then
                        Str_Mode = ModBusRam.EvntCode(1)
                    ElseIf (TmpRegVar >= 4097 And TmpRegVar <= 4112) Then
                        ' Codes 4097 to 4112 map to password-level entries 0 to 15. The range test
                        ' above already guarantees the clamp, so it only guards the array index.
                        EvntRegPtrOffsaddr = TmpRegVar - 4097
                        If (EvntRegPtrOffsaddr < 0 Or EvntRegPtrOffsaddr > 15) Then
                            EvntRegPtrOffsaddr = 15
                        End If
                        Str_Mode = ModBusRam.EvntCode(2) + vbCrLf
                        Str_Mode += ModBusRam.EvntPGmPswLvlCode(EvntRegPtrOffsaddr)
                    ElseIf TmpRegVar = 8192 Then
                        Str_Mode = ModBusRam.EvntCode(3)
                    ElseIf TmpRegVar = 8193 Then
                        Str_Mode = ModBusRam.EvntCode(4)
                    ElseIf TmpRegVar = 8194 Then
                        Str_Mode = ModBusRam.EvntCode(5)
                    ElseIf TmpRegVar = 8195 Then
                        Str_Mode = ModBusRam.EvntCode(6)
                    ElseIf TmpRegVar = 8196 Then
                        Str_Mode = ModBusRam.EvntCode(7)
                    ElseIf TmpRegVar = 8197 Then
                        Str_Mode = ModBusRam.EvntCode(8)
                    ElseIf TmpRegVar = 8198 Then
                        Str_Mode = ModBusRam.EvntCode(9)
                    ElseIf TmpRegVar = 8199 Then
                        Str_Mode = ModBusRam.EvntCode(10)
                    End If

                    If DevName IsNot Nothing Then
                        Str_Mode = Str_Mode + vbCrLf + DevName
                    End If

                    ' If the event text cannot be written to the cell, the localized "Error" text
                    ' is written instead, and decoding of the row continues.
                    Try
                        DtGrdVw_Event.Rows(EvntNumOffs + CurLoopIx).Cells("DtGrd_Col_Event").Value = Str_Mode
                    Catch ex As Exception
                        DtGrdVw_Event.Rows(EvntNumOffs + CurLoopIx).Cells("DtGrd_Col_Event").Value = languageDict("Error")
                    End Try

                    ' Data
                    TmpRegVar = EvntReadBuf(EvntSrceAddr + 1)
                    ' Get Afsted Value
                    EvntRegPtrOffsaddr = ((TmpRegVar >> 11) And &H1F)
                    Str_Date_Time_Line_1 = String.Format("{0:00}.", EvntRegPtrOffsaddr)
                    EvntRegPtrOffsaddr = (TmpRegVar >> 5) And &H3F
                    Str_Date_Time_Line_1 += String.Format("{0:00}.", EvntRegPtrOffsaddr)
                    EvntRegPtrOffsaddr = (TmpRegVar And &H1F) << 1
                    Str_Date_Time_Line_2 = Str_Date_Time_Line_1 + String.Format("{0:00}", EvntRegPtrOffsaddr)

                    ' Mounth / Year
                    TmpRegVar = EvntReadBuf(EvntSrceAddr + 2)
                    ' Get Afsted Value
                    EvntRegPtrOffsaddr = TmpRegVar And &H1F
                    ' Word 2 packs bits 4-0, 8-5 and 15-9 into a dotted date, and the 7-bit top
                    ' field is added to 2000 for a four-digit year. The time string built above
                    ' then goes on a second line.
                    Str_Date_Time_Line_1 = String.Format("{0:00}.", EvntRegPtrOffsaddr)
                    EvntRegPtrOffsaddr = (TmpRegVar >> 5) And &HF
                    Str_Date_Time_Line_1 += String.Format("{0:00}.", EvntRegPtrOffsaddr)
                    EvntRegPtrOffsaddr = ((TmpRegVar >> 9) And &H7F) + 2000
                    Str_Date_Time_Line_1 += String.Format("{0:00}", EvntRegPtrOffsaddr)
                    Str_Date_Time_Line_1 = Str_Date_Time_Line_1 + vbCrLf + Str_Date_Time_Line_2
                    DtGrdVw_Event.Rows(EvntNumOffs + CurLoopIx).Cells("DtGrd_Col_Date").Value = Str_Date_Time_Line_1
                    'End Date Data

                    ' Mode
                    TmpRegVar = EvntReadBuf(EvntSrceAddr + 3)
                    ' The low byte of word 3 is a one-hot mode value: 1, 2, 4 and 8 map to
                    ' ModeStringTbl entries 0 to 3. Any other value, including 0 or several bits
                    ' set, shows the localized unknown-mode text.
                    EvntRegPtrOffsaddr = TmpRegVar And &HFF
                    If EvntRegPtrOffsaddr = 1 Then
                        Str_Mode = ModBusRam.ModeStringTbl(0)
                    ElseIf EvntRegPtrOffsaddr = 2 Then
                        Str_Mode = ModBusRam.ModeStringTbl(1)
                    ElseIf EvntRegPtrOffsaddr = 4 Then
                        Str_Mode = ModBusRam.ModeStringTbl(2)
                    ElseIf EvntRegPtrOffsaddr = 8 Then
                        Str_Mode = ModBusRam.ModeStringTbl(3)
                    Else
                        Str_Mode = languageDict("UnknownMode")
                    End If
                    DtGrdVw_Event.Rows(EvntNumOffs + CurLoopIx).Cells("DtGrd_Col_Mode").Value = Str_Mode

                    'State        
                    EvntRegPtrOffsaddr = (TmpRegVar >> 8) And &HFF
                    ' The high byte of word 3 indexes the state table. Out-of-range values are
                    ' clamped to the last entry, so they cannot raise an index error.
                    If EvntRegPtrOffsaddr >= ModBusRam.EventStatStringTbl.Length Then
                        EvntRegPtrOffsaddr = ModBusRam.EventStatStringTbl.Length - 1
                    End If
                    Str_State = ModBusRam.EventStatStringTbl(EvntRegPtrOffsaddr).Trim()
                    DtGrdVw_Event.Rows(EvntNumOffs + CurLoopIx).Cells("DtGrd_Col_State").Value = Str_State

                    ' Generator voltage
                    TmpRegVar = EvntReadBuf(EvntSrceAddr + 4)
                    ' Words 4-6 hold the three phase voltages and words 7-9 the three phase
                    ' currents, each shown as an integer with leading zeros.
                    Str_Date_Time_Line_1 = String.Format("L1 : {0:000} V", TmpRegVar) + vbCrLf
                    TmpRegVar = EvntReadBuf(EvntSrceAddr + 5)
                    Str_Date_Time_Line_1 = Str_Date_Time_Line_1 + String.Format("L2 : {0:000} V", TmpRegVar) + vbCrLf
                    TmpRegVar = EvntReadBuf(EvntSrceAddr + 6)
                    Str_Date_Time_Line_1 = Str_Date_Time_Line_1 + String.Format("L3 : {0:000} V", TmpRegVar)
                    DtGrdVw_Event.Rows(EvntNumOffs + CurLoopIx).Cells("DtGrd_Col_GVolt").Value = Str_Date_Time_Line_1

                    ' Generator current
                    TmpRegVar = EvntReadBuf(EvntSrceAddr + 7)
                    Str_Date_Time_Line_1 = String.Format("L1 : {0:0000} A", TmpRegVar) + vbCrLf
                    TmpRegVar = EvntReadBuf(EvntSrceAddr + 8)
                    Str_Date_Time_Line_1 = Str_Date_Time_Line_1 + String.Format("L2 : {0:0000} A", TmpRegVar) + vbCrLf
                    TmpRegVar = EvntReadBuf(EvntSrceAddr + 9)
                    Str_Date_Time_Line_1 = Str_Date_Time_Line_1 + String.Format("L3 : {0:0000} A", TmpRegVar)
                    DtGrdVw_Event.Rows(EvntNumOffs + CurLoopIx).Cells("DtGrd_Col_GCur").Value = Str_Date_Time_Line_1

                    ' Generator power factor
                    Dim GenPf As Sbyte = 0
                    ' The low byte of word 10 is the power factor in hundredths, stored as a
                    ' signed byte. The high byte of the same word is used below for frequency.
                    TmpRegVar = EvntReadBuf(EvntSrceAddr + 10)
                    Try
                        Dim ua As Byte
                        ua = System.Convert.ToByte(TmpRegVar Mod 256)

                        ' Byte values under 128 are positive and are capped at MBPollTimeMin
                        ' before the conversion.
                        If (ua < 128) Then

                            ' Limit to Max pf val
                            If (ua > MBPollTimeMin) Then
                                ua = MBPollTimeMin
                            End If

                            ' PF<1
                            GenPf = CType(ua, Sbyte)

                        Else

                            ' Limit to Min pf val
                            If (ua - 256 < -100) Then
                                ua = 156
                            End If

                            ' Byte values 128 and above are negative, with value minus 256, and
                            ' are clamped at -100. For example, &HA0 (160) gives -96 and displays
                            ' as "-0.96". The clamp sets 156, which is exactly -100.
                            GenPf = CType(ua - 256, Sbyte)

                        End If

                        ' Any exception in the conversion above is caught here, and the cell then
                        ' shows "0.00".
                        Str_Mode = String.Format("{0:0.00}", GenPf / 100.0)
                        DtGrdVw_Event.Rows(EvntNumOffs + CurLoopIx).Cells("DtGrd_Col_GPf").Value = Str_Mode
                    Catch ex As Exception
                        If (False) Then
                            MessageBox.Show(ex.ToString(), "RAINBOW", MessageBoxButtons.OK)
                        End If
                        DtGrdVw_Event.Rows(EvntNumOffs + CurLoopIx).Cells("DtGrd_Col_GPf").Value = "0.00"
                    End Try

                    ' Generator Frequency
                    EvntRegPtrOffsaddr = (TmpRegVar >> 8) And &HFF
                    ' Frequency is 16 bits split across records: the low byte comes from the high
                    ' byte of word 10 and the high byte from the low byte of word 11. The value is
                    ' integer-divided by 10 and then divided by 10, so a raw 5003 becomes 500 and
                    ' displays as "50.0 Hz".
                    TmpRegVar = EvntReadBuf(EvntSrceAddr + 11)
                    EvntRegPtrOffsaddr += ((TmpRegVar << 8) And &HFF00)
                    Str_Date_Time_Line_1 = String.Format("{0:00.0} Hz", EvntRegPtrOffsaddr \ 10 / 10)
                    DtGrdVw_Event.Rows(EvntNumOffs + CurLoopIx).Cells("DtGrd_Col_GFrq").Value = Str_Date_Time_Line_1

                    ' Oil pressure
                    EvntRegPtrOffsaddr = (TmpRegVar >> 8) And &HFF
                    ' The high byte of word 11 is oil pressure in tenths of a bar, and 255 means
                    ' no reading. For example, a raw 35 shows "03.5 Bar" and 35 × 14.503795 / 10
                    ' gives "050.8 Psi".
                    If EvntRegPtrOffsaddr = 255 Then
                        Str_Date_Time_Line_1 = ".... Bar" + vbCrLf
                        Str_Date_Time_Line_1 += ".... Psi"
                    Else
                        Str_Date_Time_Line_1 = String.Format("{0:00.0} Bar", EvntRegPtrOffsaddr / 10) + vbCrLf
                        Str_Date_Time_Line_1 += String.Format("{0:000.0} Psi", (EvntRegPtrOffsaddr * 14.503795) / 10)
                    End If
                    DtGrdVw_Event.Rows(EvntNumOffs + CurLoopIx).Cells("DtGrd_Col_OilPrs").Value = Str_Date_Time_Line_1

                    ' Engine temperature
                    TmpRegVar = EvntReadBuf(EvntSrceAddr + 12)
                    Dim TempSbyte As Sbyte = 0
                    ' The Xor &H80 then minus &H80 step sign-extends the low byte, so &HF6 becomes
                    ' -10. A value of 127 means no reading. Otherwise each step is 2 °C.
                    TempSbyte = CType(((TmpRegVar And &HFF) Xor &H80) - &H80, Sbyte)
                    If TempSbyte = 127 Then
                        Str_Date_Time_Line_1 = ".... °C" + vbCrLf
                        Str_Date_Time_Line_1 += ".... °F"
                    Else
                        ' The °F conversion uses integer math that truncates toward zero. A raw 45
                        ' gives 90 °C and 90 × 18 \ 10 + 32 = 194 °F, while a raw -10 gives -20 °C
                        ' and -36 + 32 = -4 °F.
                        EvntRegPtrOffsaddr = 2 * TempSbyte
                        Str_Date_Time_Line_1 = String.Format("{0:000} °C", EvntRegPtrOffsaddr) + vbCrLf
                        Str_Date_Time_Line_1 += String.Format("{0:000} °F", EvntRegPtrOffsaddr * 18 \ 10 + 32)
                    End If
                    DtGrdVw_Event.Rows(EvntNumOffs + CurLoopIx).Cells("DtGrd_Col_EngTemp").Value = Str_Date_Time_Line_1

                    ' Fuel Level
                    EvntRegPtrOffsaddr = (TmpRegVar >> 8) And &HFF
                    ' The fuel level is the high byte of word 12 in percent, and 255 marks a
                    ' missing reading.
                    If EvntRegPtrOffsaddr = 255 Then
                        Str_Date_Time_Line_1 = ".... %"
                    Else
                        Str_Date_Time_Line_1 = String.Format("{0:00} %", EvntRegPtrOffsaddr)
                    End If
                    DtGrdVw_Event.Rows(EvntNumOffs + CurLoopIx).Cells("DtGrd_Col_FlLvl").Value = Str_Date_Time_Line_1

                    ' Oil temperature
                    TmpRegVar = EvntReadBuf(EvntSrceAddr + 13)
                    TempSbyte = CType(((TmpRegVar And &HFF) Xor &H80) - &H80, Sbyte)
                    If TempSbyte = 127 Then
                        Str_Date_Time_Line_1 = ".... °C" + vbCrLf
                        Str_Date_Time_Line_1 += ".... °F"
                    Else
                        EvntRegPtrOffsaddr = 2 * TempSbyte
                        Str_Date_Time_Line_1 = String.Format("{0:000} °C", EvntRegPtrOffsaddr) + vbCrLf
                        Str_Date_Time_Line_1 += String.Format("{0:000} °F", EvntRegPtrOffsaddr * 18 \ 10 + 32)
                    End If
                    DtGrdVw_Event.Rows(EvntNumOffs + CurLoopIx).Cells("DtGrd_Col_OilTemp").Value = Str_Date_Time_Line_1

                    ' Engine speed
                    EvntRegPtrOffsaddr = (TmpRegVar >> 8) And &HFF
                    ' Engine speed joins the high byte of word 13 (low part) and the low byte of
                    ' word 14 (high part), the same byte-straddling layout as frequency, and is
                    ' shown in whole rpm.
                    TmpRegVar = EvntReadBuf(EvntSrceAddr + 14)
                    EvntRegPtrOffsaddr += ((TmpRegVar << 8) And &HFF00)
                    Str_Date_Time_Line_1 = String.Format("{0:0000} Rpm", EvntRegPtrOffsaddr)
                    DtGrdVw_Event.Rows(EvntNumOffs + CurLoopIx).Cells("DtGrd_Col_EngSpd").Value = Str_Date_Time_Line_1

                    ' Battery voltage
                    EvntRegPtrOffsaddr = (TmpRegVar >> 8) And &HFF
                    ' Battery voltage joins the high byte of word 14 and the low byte of word 15,
                    ' then uses the same \10 / 10 scaling as frequency. A raw 1275 shows "12.7
                    ' Vdc".
                    TmpRegVar = EvntReadBuf(EvntSrceAddr + 15)
                    EvntRegPtrOffsaddr += ((TmpRegVar << 8) And &HFF00)
                    Str_Date_Time_Line_1 = String.Format("{0:00.0} Vdc", EvntRegPtrOffsaddr \ 10 / 10)
                    DtGrdVw_Event.Rows(EvntNumOffs + CurLoopIx).Cells("DtGrd_Col_BatVolt").Value = Str_Date_Time_Line_1

                    ' Battery Charge voltage
                    EvntRegPtrOffsaddr = (TmpRegVar >> 8) And &HFF
                    ' The charge voltage is the high byte of word 15, shown unscaled with a ".0"
                    ' decimal.
                    Str_Date_Time_Line_1 = String.Format("{0:00.0} Vdc", CDbl(EvntRegPtrOffsaddr))
                    DtGrdVw_Event.Rows(EvntNumOffs + CurLoopIx).Cells("DtGrd_Col_ChrgVlt").Value = Str_Date_Time_Line_1

                    'Canopy temperature
                    TmpRegVar = EvntReadBuf(EvntSrceAddr + 16)
                    ' Word 16 carries two signed temperature bytes in the same 2 °C steps with 127
                    ' as no reading: the low byte for canopy and the high byte for ambient.
                    TempSbyte = CType(((TmpRegVar And &HFF) Xor &H80) - &H80, Sbyte)
                    If TempSbyte = 127 Then
                        Str_Date_Time_Line_1 = ".... °C" + vbCrLf
                        Str_Date_Time_Line_1 += ".... °F"
                    Else
                        EvntRegPtrOffsaddr = 2 * TempSbyte
                        Str_Date_Time_Line_1 = String.Format("{0:000} °C", EvntRegPtrOffsaddr) + vbCrLf
                        Str_Date_Time_Line_1 += String.Format("{0:000} °F", EvntRegPtrOffsaddr * 18 \ 10 + 32)
                    End If
                    DtGrdVw_Event.Rows(EvntNumOffs + CurLoopIx).Cells("DtGrd_Col_CnpyTemp").Value = Str_Date_Time_Line_1

                    'Ambient temperature
                    TempSbyte = CType((((TmpRegVar >> 8) And &HFF) Xor &H80) - &H80, Sbyte)
                    If TempSbyte = 127 Then
                        Str_Date_Time_Line_1 = ".... °C" + vbCrLf
                        Str_Date_Time_Line_1 += ".... °F"
                    Else
                        EvntRegPtrOffsaddr = 2 * TempSbyte
                        Str_Date_Time_Line_1 = String.Format("{0:000} °C", EvntRegPtrOffsaddr) + vbCrLf
                        Str_Date_Time_Line_1 += String.Format("{0:000} °F", EvntRegPtrOffsaddr * 18 \ 10 + 32)
                    End If
                    DtGrdVw_Event.Rows(EvntNumOffs + CurLoopIx).Cells("DtGrd_Col_AmbTemp").Value = Str_Date_Time_Line_1

                    ' Gen power
                    TmpRegVar = EvntReadBuf(EvntSrceAddr + 17)
                    ' Word 17 is a signed 16-bit power value. Subtracting &H10000 when bit 15 is
                    ' set turns &HFFF6 into -10.
                    If (TmpRegVar And &H8000) Then
                        TmpRegVar = TmpRegVar - &H10000
                    End If
                    Str_Date_Time_Line_1 = String.Format("{0:0000} kW", TmpRegVar)
                    DtGrdVw_Event.Rows(EvntNumOffs + CurLoopIx).Cells("DtGrd_Col_GWatt").Value = Str_Date_Time_Line_1

                    ' Mains voltage
                    TmpRegVar = EvntReadBuf(EvntSrceAddr + 20)
                    ' Words 20-22 are the mains phase voltages, and word 23 is the mains frequency
                    ' scaled like the generator frequency.
                    Str_Date_Time_Line_1 = String.Format("L1 : {0:000} V", TmpRegVar) + vbCrLf
                    TmpRegVar = EvntReadBuf(EvntSrceAddr + 21)
                    Str_Date_Time_Line_1 = Str_Date_Time_Line_1 + String.Format("L2 : {0:000} V", TmpRegVar) + vbCrLf
                    TmpRegVar = EvntReadBuf(EvntSrceAddr + 22)
                    Str_Date_Time_Line_1 = Str_Date_Time_Line_1 + String.Format("L3 : {0:000} V", TmpRegVar)
                    DtGrdVw_Event.Rows(EvntNumOffs + CurLoopIx).Cells("DtGrd_Col_MVolt").Value = Str_Date_Time_Line_1

                    ' Mains Frequency
                    TmpRegVar = EvntReadBuf(EvntSrceAddr + 23)
                    Str_Date_Time_Line_1 = String.Format("{0:00.0} Hz", TmpRegVar \ 10 / 10)
                    DtGrdVw_Event.Rows(EvntNumOffs + CurLoopIx).Cells("DtGrd_Col_MFrq").Value = Str_Date_Time_Line_1

                    'SPN + FMI for eng comm failure
                    TmpRegVar = (EvntReadBuf(EvntSrceAddr + 26) And &HFF) << 8
                    ' The SPN is 16 bits: the low byte of word 26 supplies the high part and the
                    ' high byte of word 25 the low part. The FMI comes next from the high byte of
                    ' word 26.
                    TmpRegVar = TmpRegVar + ((EvntReadBuf(EvntSrceAddr + 25) >> 8) And &HFF)
                    Str_Date_Time_Line_1 = String.Format("{0:00000}", TmpRegVar)
                    DtGrdVw_Event.Rows(EvntNumOffs + CurLoopIx).Cells("DtGrd_Col_SPN").Value = Str_Date_Time_Line_1

                    TmpRegVar = (EvntReadBuf(EvntSrceAddr + 26) >> 8) And &HFF
                    Str_Date_Time_Line_1 = String.Format("{0:000}", TmpRegVar)
                    DtGrdVw_Event.Rows(EvntNumOffs + CurLoopIx).Cells("DtGrd_Col_FMI").Value = Str_Date_Time_Line_1


                    ' Air diff pressure
                    TmpRegVar = EvntReadBuf(EvntSrceAddr + 27)
                    ' Word 27 is in tenths of a kPa. The kPa value is then shown as bar (×0.01)
                    ' and psi (×0.145), so a raw 250 shows 25.0 kPa, 0.250 Bar and 3.625 Psi.
                    Dim TempDouble = TmpRegVar / 10.0
                    Str_Date_Time_Line_1 = String.Format("{0:0.000} Bar", TempDouble * 0.01) + vbCrLf
                    Str_Date_Time_Line_1 += String.Format("{0:0.000} Psi", TempDouble * 0.145) + vbCrLf
                    Str_Date_Time_Line_1 += String.Format("{0:0.0} kPa", TempDouble)
                    DtGrdVw_Event.Rows(EvntNumOffs + CurLoopIx).Cells("DtGrd_Col_AirDifPrs").Value = Str_Date_Time_Line_1

                    ' Ambient Air temperature
                    TmpRegVar = EvntReadBuf(EvntSrceAddr + 28)
                    ' Words 28 and 29 are taken as whole °C with no sign extension or
                    ' missing-value check, then converted to °F with the same truncating formula.
                    Str_Date_Time_Line_1 = String.Format("{0:000} °C", TmpRegVar) + vbCrLf
                    Str_Date_Time_Line_1 += String.Format("{0:000} °F", TmpRegVar * 18 \ 10 + 32)
                    DtGrdVw_Event.Rows(EvntNumOffs + CurLoopIx).Cells("DtGrd_Col_AmbAirTemp").Value = Str_Date_Time_Line_1

                    ' Exhaust gas temperature
                    TmpRegVar = EvntReadBuf(EvntSrceAddr + 29)
                    Str_Date_Time_Line_1 = String.Format("{0:000} °C", TmpRegVar) + vbCrLf
                    Str_Date_Time_Line_1 += String.Format("{0:000} °F", TmpRegVar * 18 \ 10 + 32)
                    DtGrdVw_Event.Rows(EvntNumOffs + CurLoopIx).Cells("DtGrd_Col_ExGasTemp").Value = Str_Date_Time_Line_1

                    Dim EngRunHours As Long = 0
                    ' Run hours form a 32-bit value with word 31 high and word 30 low, in
                    ' hundredths of an hour. For example, words 1 and 200 give 65736, which
                    ' displays as "00657.4 hr".
                    EngRunHours = EvntReadBuf(EvntSrceAddr + 31) * 65536 + EvntReadBuf(EvntSrceAddr + 30)

                    Str_Date_Time_Line_1 = String.Format("{0:00000.0} hr", EngRunHours / 100D)
                    DtGrdVw_Event.Rows(EvntNumOffs + CurLoopIx).Cells("DtGrd_Col_EngRunHours").Value = Str_Date_Time_Line_1

                Else

                    ' In an empty record, the event cell gets the localized empty text and every
                    ' column from index 2 onward shows "....".
                    Str_Mode = languageDict("EventRecordEmpty")
                    DtGrdVw_Event.Rows(EvntNumOffs + CurLoopIx).Cells("DtGrd_Col_Event").Value = Str_Mode
                    For RegPtrSrc = 2 To DtGrdVw_Event.ColumnCount - 1 Step 1
                        DtGrdVw_Event.Rows(EvntNumOffs + CurLoopIx).Cells(RegPtrSrc).Value = "...."
                    Next
                    If (CurLoopIx = 2) Then
                        SPN = 3
                    End If

                End If
            Next

        Catch ex As Exception
            If (False) Then
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Reads the controller's most recent event number and loads up to the last ten records, oldest
    ''' first, into EvntReadBuf, setting RdEvntNum to the count. It returns the Modbus status (1
    ''' means success), returns early with the failing status from any step, and returns 0 on an
    ''' exception.
    ''' </summary>
    Public Function GetLastTenEvent() As Byte

        Try
            Dim RtrnStat As Byte = 0
            Dim RegAddress As UInt16 = 11169
            Dim NbOfRegToRd As Byte = 1
            Dim SlaveAddress As Byte = 1

            'Device number last event
            MBVariable.SetMBVars(RegAddress, NbOfRegToRd, SlaveAddress)
            ' LastEventIx is a 1-based count of events. Pages hold 64 records each, so event n
            ' sits on page (n-1)\64 at slot (n-1) Mod 64.
            RtrnStat = MBVariable.Glb_ReadHoldingRegister()
            If RtrnStat = 1 Then
                LastEventIx = CInt(MBVariable.MBRdRegBuf(0))
            Else
                Return RtrnStat
            End If

            '#####################################################################
            Dim nLoopCounter As Integer
            ' With no events recorded, nothing is read, and the successful status from the count
            ' read is returned.
            If (LastEventIx > 0) Then

                'Query Event No
                'Last Ten Max Event No
                Dim LoopGetLedst As Integer = 10
                Dim EvntPageStrt As Byte = 0
                Dim EvntIxStrt As UInt16 = 0
                Dim EvntPageEnd As UInt16 = 0
                Dim EvntIxOffs As UInt16 = 0
                Dim RegAddrStrt As UInt16 = 0
                Dim RegNumToRd As Byte = 0
                Dim BufIxStrt As Byte = 0
                Dim StateMach As Byte = 0


                '#####################################################################
                ' Evnt Ptr Max Ix and States Machine 
                '#####################################################################
                'Last Evnt Ix
                ' Evnt page selection
                EvntPageStrt = CType(((LastEventIx - 1) \ 64), Byte)
                ' Evnt Ix
                EvntIxStrt = CType(((LastEventIx - 1) Mod 64), UInt16)
                RdEvntNum = 0
                ' Bit 1 of StateMach marks that an earlier page exists, and bit 0 marks that the
                ' current page alone holds at least ten records. For example, LastEventIx 67 gives
                ' page 1 and slot 2, so StateMach is 2.
                If (EvntPageStrt > 0) Then
                    StateMach = StateMach Or &H2
                Else
                    StateMach = StateMach And &HFD
                End If

                If (EvntIxStrt + 1 >= LoopGetLedst) Then
                    StateMach = StateMach Or &H1
                Else
                    StateMach = StateMach And &HFE
                End If

                ' CASE 1 : Connect to Strt Mach state
                ' CASE 2 : Read End Of Evnt Page(n-1) <=> LoopCounter - EvntIx <=> LoopGetLedst - EvntIxStrt  and then Strt Of Evnt Page(n)
                ' CASE 3 : Read Within The Evnt Page
                Select Case StateMach
                    ' This case is page 0 with fewer than ten records: it reads from slot 0 up to
                    ' the last slot. For example, LastEventIx 4 reads 4 records.
                    Case 0
                        ' Change Notice Address select the good first evnt rcrd
                        RtrnStat = Me.SelectEvntPage(EvntPageStrt)
                        If RtrnStat = 1 Then
                            Delay100ms(2)
                            RegAddrStrt = 3072
                            RegNumToRd = 32

                            ' Read Event Record Table First Event
                            BufIxStrt = CType(EvntIxStrt + 1, Byte)
                            ' The copy length comes from MBRdRegBufIx as set by the read, not from
                            ' RegNumToRd.
                            MBVariable.SetMBVars(RegAddrStrt, RegNumToRd, BufIxStrt)
                            RtrnStat = MBVariable.Glb_ReadHoldingRegister()
                            If RtrnStat = 1 Then
                                For nLoopCounter = 0 To MBVariable.MBRdRegBufIx - 1
                                    EvntReadBuf(nLoopCounter) = MBVariable.MBRdRegBuf(nLoopCounter)
                                Next
                                RdEvntNum = BufIxStrt
                            Else
                                Return RtrnStat
                            End If
                        Else
                            Return RtrnStat
                        End If


                    ' This case covers a later page holding fewer than ten records: the missing
                    ' ones are taken from the end of the previous page first, then the current
                    ' page is appended.
                    Case 2

                        ' Change Notice Address select the last last evnt rcrd
                        RtrnStat = Me.SelectEvntPage(CType(EvntPageStrt - 1, Byte))
                        If RtrnStat = 1 Then
                            Delay100ms(2)
                            ' For LastEventIx 67 (slot 2), ten minus three gives seven records
                            ' from the previous page. They start at slot 64 - 7 = 57, and each
                            ' slot is 32 registers past 3072.
                            EvntPageEnd = CType(64 - (LoopGetLedst - (EvntIxStrt + 1)), UInt16)
                            RegAddrStrt = CType(3072 + (32 * EvntPageEnd), UInt16)
                            RegNumToRd = 32

                            ' Read Event Record Table First Part = LoopGetLedst - EvntIx, "From End Page(n-1) to rcrd num 31 <should be> to Max Word Reg Num Evnt Page" 
                            BufIxStrt = CType(LoopGetLedst - EvntIxStrt - 1, Byte)
                            ' The page write must come before each read, because the read address
                            ' is relative to the selected page. The short delay separates the
                            ' write from the read that depends on it.
                            MBVariable.SetMBVars(RegAddrStrt, RegNumToRd, BufIxStrt)
                            RtrnStat = MBVariable.Glb_ReadHoldingRegister()
                            If RtrnStat = 1 Then
                                For nLoopCounter = 0 To MBVariable.MBRdRegBufIx - 1
                                    EvntReadBuf(nLoopCounter) = MBVariable.MBRdRegBuf(nLoopCounter)
                                Next
                                RdEvntNum = BufIxStrt
                            Else
                                Return RtrnStat
                            End If

                            ' Change Notice Address select the last evnt rcrd
                            RtrnStat = Me.SelectEvntPage(EvntPageStrt)
                            If RtrnStat = 1 Then
                                Delay100ms(2)
                                RegAddrStrt = 3072
                                RegNumToRd = 32

                                ' Read Event Record Table Second Part = EvntIx, "from rcrd ix 0 to 30" 
                                BufIxStrt = CType(EvntIxStrt + 1, Byte)
                                MBVariable.SetMBVars(RegAddrStrt, RegNumToRd, BufIxStrt)
                                RtrnStat = MBVariable.Glb_ReadHoldingRegister()
                                If RtrnStat = 1 Then
                                    ' The current page's records are placed after the previous
                                    ' page's records. With seven earlier records they start at
                                    ' word 7 × 32 = 224, which keeps the buffer ordered oldest
                                    ' first.
                                    EvntIxOffs = CType((LoopGetLedst - EvntIxStrt - 1) * 32, UInt16)
                                    For nLoopCounter = 0 To MBVariable.MBRdRegBufIx - 1
                                        EvntReadBuf(nLoopCounter + EvntIxOffs) = MBVariable.MBRdRegBuf(nLoopCounter)
                                    Next
                                    RdEvntNum = RdEvntNum + BufIxStrt
                                Else
                                    Return RtrnStat
                                End If
                            Else
                                Return RtrnStat
                            End If
                        Else
                            Return RtrnStat
                        End If

                    ' This case applies when at least ten records sit on the current page: it
                    ' reads the ten ending at the last slot. For example, LastEventIx 20 (slot 19)
                    ' starts at slot 10.
                    Case 1, 3

                        ' Change Notice Address select the last evnt rcrd
                        RtrnStat = Me.SelectEvntPage(EvntPageStrt)
                        If RtrnStat = 1 Then
                            Delay100ms(2)
                            ' When the slot is at least 9, this start slot is never negative, so
                            ' the UInt16 conversion is in range.
                            EvntIxOffs = CType(EvntIxStrt - (LoopGetLedst - 1), UInt16)
                            RegAddrStrt = CType(3072 + (32 * EvntIxOffs), UInt16)
                            RegNumToRd = 32
                            ' Read Event Record Table => Update Event Table Read Buffer
                            BufIxStrt = CType(LoopGetLedst, Byte)

                            MBVariable.SetMBVars(RegAddrStrt, RegNumToRd, BufIxStrt)
                            RtrnStat = MBVariable.Glb_ReadHoldingRegister()
                            If RtrnStat = 1 Then
                                For nLoopCounter = 0 To MBVariable.MBRdRegBufIx - 1
                                    EvntReadBuf(nLoopCounter) = MBVariable.MBRdRegBuf(nLoopCounter)
                                Next
                                RdEvntNum = BufIxStrt
                            Else
                                Return RtrnStat
                            End If
                        Else
                            Return RtrnStat
                        End If

                End Select
            Else
                Return RtrnStat
            End If

            '#####################################################################
            Return RtrnStat


        Catch ex As Exception
            If (False) Then
                MsgBox("GetLastTenEvent() : ---> " + ex.Message, MsgBoxStyle.OkOnly + vbInformation, MBVariable.MsgBxPrgTitleStr)
            End If
            Return 0
        End Try
        '#####################################################################

    End Function

    ''' <summary>
    ''' Writes PageNum to register 8199 on slave 1 to choose which 64-record event page the record
    ''' reads address. It returns the write status, or 0 if an exception occurs.
    ''' </summary>
    Public Function SelectEvntPage(ByVal PageNum As Byte) As Byte
        Try
            Dim RtrnStat As Byte = 0
            ' Change Notice Address select the last evnt rcrd
            MBVariable.SetMBVars(8199, 1, 1)
            MBVariable.MBRegisterDataVar = PageNum
            RtrnStat = MBVariable.Glb_WriteSingleRegister()

            Return RtrnStat
        Catch ex As Exception
            If (False) Then
                MsgBox("SelectEvntPage() : ---> " + ex.Message, MsgBoxStyle.OkOnly + vbInformation, MBVariable.MsgBxPrgTitleStr)
            End If
            Return 0
        End Try
    End Function


    ''' <summary>
    ''' All four output buttons share this handler and pass the clicked button to
    ''' btnUserOutputClick. If that call throws, both request flags are cleared so that a failed
    ''' click does not leave them set.
    ''' </summary>
    Private Sub Btn_UserOutputs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_UserOutputs_1.Click, Btn_UserOutputs_4.Click, Btn_UserOutputs_3.Click, Btn_UserOutputs_2.Click
        Try
            btnUserOutputClick(CType(sender, Button))
        Catch ex As Exception
            If (False) Then
                MessageBox.Show("Btn_UserOutputs_Click() --> " & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            RequestPending = False
            MBVariable.FastRqstRspns = False
        End Try
    End Sub

    ''' <summary>
    ''' Sends a command word for output number index (1-based) to register 8201. The word is built
    ''' from the last state read into GlobalUserOutputState, so UserOutputs_ReadFromDevice should
    ''' have run first.
    ''' </summary>
    Public Sub SetUserOutputs(ByVal index As Integer)
        Try
            Dim RtrnStat As Integer

            ' Bit index-1 holds this output's current state. For example, index 3 tests bit 2, the
            ' value 4.
            Dim SendUserOutput As Integer = (GlobalUserOutputState And CInt((1 << (index - 1))))

            Dim tmp As UInt16 = System.Convert.ToUInt16(index)
            ' The low bits carry the output number and bit 15 carries that state. With output 3
            ' on, the word is &H8003. With output 3 off, it is &H0003.
            If (SendUserOutput > 0) Then
                tmp = tmp Or &H8000
            Else
                tmp = tmp Or &H0
            End If

            RtrnStat = 0
            ' MBRegisterDataVar and SetMBVars must both be set before Glb_WriteSingleRegister,
            ' which sends them.
            MBVariable.MBRegisterDataVar = tmp
            MBVariable.SetMBVars(8201, 1, 1)
            RtrnStat = MBVariable.Glb_WriteSingleRegister() ' executes the master function to send the message to the slave

            If (RtrnStat = 1) Then

                Dim WriteOk = 0

            End If
        Catch ex As Exception
            If False Then
                MsgBox("SetUserOutputs() : ---> " + ex.Message, MsgBoxStyle.OkOnly + vbInformation, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    Public Sub Update_UserOutputsNames(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl_UserOutputs_1.Click, lbl_UserOutputs_2.Click, lbl_UserOutputs_3.Click, lbl_UserOutputs_4.Click
        Try
            UserOutputsLabel_updateNames()
        Catch ex As Exception
            If (False) Then
                MsgBox("Update_UserOutputsNames() : ---> " + ex.Message, MsgBoxStyle.OkOnly + vbInformation, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Only the first four labels exist in this layout, so only UserRelay1 to UserRelay4 are shown
    ''' even though sixteen names can be stored.
    ''' </summary>
    Public Sub UserOutputsLabel_updateNames()
        lbl_UserOutputs_1.Text = My.Settings.UserRelay1
        lbl_UserOutputs_2.Text = My.Settings.UserRelay2
        lbl_UserOutputs_3.Text = My.Settings.UserRelay3
        lbl_UserOutputs_4.Text = My.Settings.UserRelay4
    End Sub

    ''' <summary>
    ''' Reads the 16-bit output state word from register 11560, keeps it in GlobalUserOutputState
    ''' for SetUserOutputs, and sets one LED per bit. It does nothing when the read status is not
    ''' positive.
    ''' </summary>
    Public Sub UserOutputs_ReadFromDevice()
        Try
            MBVariable.SetMBVars(11560, 1, 1)
            Dim RtrnStat As Short = MBVariable.Glb_ReadHoldingRegister()
            If RtrnStat > 0 Then
                Dim usrOutputState As UInt16 = MBVariable.MBRdRegBuf(0)
                GlobalUserOutputState = MBVariable.MBRdRegBuf(0)
                Dim i As Integer = 0
                ' Bits 0 to 15 map to the controls PctBx_UserOutputs_1 to PctBx_UserOutputs_16.
                ' Indexes with no matching control are skipped by SelectUserOutputsControls.
                Do
                    If ((usrOutputState >> i) And &H1) > 0 Then
                        SelectUserOutputsControls("PctBx_UserOutputs_", i + 1, 1)
                    Else
                        SelectUserOutputsControls("PctBx_UserOutputs_", i + 1, 0)
                    End If
                    i += 1
                Loop Until (i > 15)
            End If
        Catch ex As Exception
            If (False) Then
                MsgBox("UserOutputs_ReadFromDevice() : ---> " + ex.Message, MsgBoxStyle.OkOnly + vbInformation, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Searches only the direct children of TblLayout_UserOutputs for the control named type
    ''' followed by index, and updates the first match. If no control matches, nothing changes.
    ''' </summary>
    Public Sub SelectUserOutputsControls(ByVal type As String, ByVal index As Integer, ByVal state As Integer)
        For Each ctrl As Control In TblLayout_UserOutputs.Controls
            If ctrl.Name.ToString().Contains(type) Then
                Dim CtrlBase As String = type + index.ToString()
                ' The exact name comparison keeps index 1 from also matching controls such as
                ' ..._10 that pass the Contains filter.
                If CtrlBase = ctrl.Name.ToString() Then
                    Set_UserOutputsState(state, ctrl)
                    Exit For
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Shows the lit LED image for any positive state and the unlit image for zero or negative
    ''' states.
    ''' </summary>
    Public Sub Set_UserOutputsState(ByVal State As Integer, ByRef cntrl As Control)
        Try
            If State > 0 Then
                cntrl.BackgroundImage = My.Resources.YlwLedYlwOn
            Else
                cntrl.BackgroundImage = My.Resources.YlwLedYlwOff
            End If

        Catch ex As Exception
            If (False) Then
                MsgBox("Set_UserOutputsState() : ---> " + ex.Message, MsgBoxStyle.OkOnly + vbInformation, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Asks for a new name for the double-clicked label and stores it in the matching UserRelay
    ''' setting, then refreshes the visible labels.
    ''' </summary>
    Private Sub UserOutputs_SetLabelNames(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbl_UserOutputs_1.MouseDoubleClick, lbl_UserOutputs_2.MouseDoubleClick, lbl_UserOutputs_3.MouseDoubleClick, lbl_UserOutputs_4.MouseDoubleClick
        Try
            Dim ctrl = CType(sender, Control)
            ' "lbl_UserOutputs_" is 16 characters long, so the text after it is the output number.
            ' For example, lbl_UserOutputs_3 gives "3".
            If (ctrl.Name.Length > 16) Then
                Dim numText As String = ctrl.Name.ToString().Substring(16, ctrl.Name.ToString().Length - 16)
                Dim num As Integer = 0
                ' If parsing fails, num stays 0, no case matches, and only the label refresh runs.
                Integer.TryParse(numText, num)

                ' Cancel in InputBox returns an empty string, and then nothing is stored.
                Dim newName = InputBox(languageDict("UserOutputName"), "Rainbow Plus")
                If String.IsNullOrEmpty(newName) Then Exit Try

                Select Case num
                    Case 1
                        My.Settings.UserRelay1 = newName
                    Case 2
                        My.Settings.UserRelay2 = newName
                    Case 3
                        My.Settings.UserRelay3 = newName
                    Case 4
                        My.Settings.UserRelay4 = newName
                    Case 5
                        My.Settings.UserRelay5 = newName
                    Case 6
                        My.Settings.UserRelay6 = newName
                    Case 7
                        My.Settings.UserRelay7 = newName
                    Case 8
                        My.Settings.UserRelay8 = newName
                    Case 9
                        My.Settings.UserRelay9 = newName
                    Case 10
                        My.Settings.UserRelay10 = newName
                    Case 11
                        My.Settings.UserRelay11 = newName
                    Case 12
                        My.Settings.UserRelay12 = newName
                    Case 13
                        My.Settings.UserRelay13 = newName
                    Case 14
                        My.Settings.UserRelay14 = newName
                    Case 15
                        My.Settings.UserRelay15 = newName
                    Case 16
                        My.Settings.UserRelay16 = newName
                End Select
            End If
            ' The refresh runs only when a name was accepted, because Exit Try on cancel skips it.
            UserOutputsLabel_updateNames()
        Catch ex As Exception
            If (False) Then
                MsgBox("UserOutputs_SetLabelNames() : ---> " + ex.Message, MsgBoxStyle.OkOnly + vbInformation, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

End Class
End Namespace
