' Reads the controller's stored event records and user-output relay states over Modbus, and shows
' them in the form's event grid, LED images and relay labels. GetLastTenEvent reads the latest
' event index, selects one or two event pages through SelectEvntPage, and copies up to ten 32-word
' records, oldest first, into the shared EvntReadBuf while setting RdEvntNum. SetAllEvntDataGrid
' then decodes RdEvntNum records from that buffer into grid rows, so it only shows what the last
' successful fetch left there. UserOutputs_ReadFromDevice caches the relay bit mask in
' GlobalUserOutputState and lights the matching LEDs, and SetUserOutputs builds its write command
' from that cached mask. Relay names live in My.Settings and are edited by double-clicking a
' label.
Namespace D9001D
Partial Class MainFrm_GB500
    Inherits System.Windows.Forms.Form

#Region "Read Event ------------------------------------------------------------------------------------------------------"

    ''' <summary>
    ''' Decodes RdEvntNum records from EvntReadBuf, each 32 words long, into grid rows starting at
    ''' row EvntNumOffs. Record n starts at word n*32, so record 3 starts at word 96 and lands in
    ''' row EvntNumOffs+3. The rows must already exist. Any exception that is not caught by an inner
    ''' Try ends the whole loop silently, and the rows after it keep their old contents.
    ''' </summary>
    Public Sub SetAllEvntDataGrid(ByVal EvntNumOffs As Integer)
        Dim rdIx As Integer                 ' Read index: To read data from 'EvntReadBuf()'
        Dim KeyInt As Integer               ' Reading a int in
        Dim tempByte As Integer
        Dim TempSHortData As Integer
        Dim iTempBaseSv As Int64
        Dim sTempStr1 As String             ' Temporary String
        Dim sTempStr2 As String
        Dim dTempScaleDbleData As Double
        Dim iFaultAlrmIx As Integer
        Dim ColIx As Integer

        Dim ReadCurrentEvntNum As Integer  ' Number of event to be read
        Dim tempSByte As SByte      ' Temporary data for Reading
        Dim WaitEventIxPlus1 As Integer

        Try

            ' Reset all variables:
            sTempStr1 = ""
            KeyInt = 0
            tempByte = 0
            ReadCurrentEvntNum = 0
            ColIx = 0
            tempSByte = 0

            ' If RdEvntNum is 0 the loop body never runs and the grid is left unchanged.
            For ReadCurrentEvntNum = 0 To (RdEvntNum - 1)
                ' Set read index:
                rdIx = ReadCurrentEvntNum * 32
                sTempStr1 = ""
                ' A record counts as empty when either its key word or its time word reads &HFFFF,
                ' and it then goes to the Else branch.
                If (EvntReadBuf(rdIx) <> &HFFFF) And (EvntReadBuf(rdIx + 1) <> &HFFFF) Then

                    KeyInt = EvntReadBuf(rdIx)

                    Dim inputFctName As String = Nothing
                    ' Bit 15 of the key is a flag that adds EvntGensDevice(1) as an extra line. It
                    ' is cleared first so the range tests below see only the event code. For
                    ' example, &H8800 becomes &H800, which shows EvntCode(0) followed by the
                    ' device text.
                    If (KeyInt And &H8000) <> 0 Then
                        inputFctName = EvntGensDevice(1)
                        KeyInt = KeyInt And &H7FFF
                    End If

                    ' Keys that match no branch leave sTempStr1 empty, so the Event cell is blank,
                    ' or holds only the flag text.
                    If KeyInt < &H300 Then
                        ' The high byte picks the alarm class. For key &H215, 533/256 = 2.08, and
                        ' Int gives 2, so EvntAlrmCode(2) is used. The full key still goes to
                        ' EventRecordsInputFunctionTest.
                        sTempStr1 = EvntAlrmCode(CInt((Int(KeyInt / 256)))) + vbCrLf + EventRecordsInputFunctionTest(KeyInt)
                    ElseIf KeyInt = &H800 Then
                        sTempStr1 = EvntCode(0)
                    ElseIf KeyInt = &H1000 Then
                        sTempStr1 = EvntCode(1)
                    ElseIf KeyInt >= &H1001 And KeyInt <= &H1010 Then
                        ' Keys &H1001 to &H1010 map to indexes 0 to 15 of EvntPGmPswLvlCode. For
                        ' example, &H1005 gives 4.
                        iFaultAlrmIx = KeyInt - &H1001
                        If iFaultAlrmIx < 0 Or iFaultAlrmIx > 15 Then
                            iFaultAlrmIx = 15
                        End If
                        sTempStr1 = EvntCode(2) + vbCrLf + EvntPGmPswLvlCode(iFaultAlrmIx)

                    ElseIf KeyInt = &H2000 Then
                        sTempStr1 = EvntCode(3)
                    ElseIf KeyInt = &H2001 Then
                        sTempStr1 = EvntCode(4)
                    ElseIf KeyInt = &H2002 Then
                        sTempStr1 = EvntCode(5)
                    ElseIf KeyInt = &H2003 Then
                        sTempStr1 = EvntCode(6)
                    ElseIf KeyInt = &H2004 Then
                        sTempStr1 = EvntCode(7)
                    ElseIf KeyInt = &H2005 Then
                        sTempStr1 = EvntCode(8)
                    ElseIf KeyInt = &H2006 Then
                        sTempStr1 = EvntCode(9)
                    ElseIf KeyInt = &H2007 Then
                        sTempStr1 = EvntCode(10)
                    End If

                    If inputFctName IsNot Nothing Then
                        sTempStr1 += vbCrLf + inputFctName
                    End If

                    Try
                        DtGrdVw_Event.Rows(EvntNumOffs + ReadCurrentEvntNum).Cells("DtGrd_Col_Event").Value = sTempStr1
                    Catch ex As Exception
                        ' Only a failure of the cell write above lands here. The event-code
                        ' lookups run outside this Try, so their failures reach the outer handler
                        ' instead.
                        DtGrdVw_Event.Rows(EvntNumOffs + ReadCurrentEvntNum).Cells("DtGrd_Col_Event").Value = languageDict("Error").ToString
                    End Try

                    ' Word 1 is a packed time: bits 15-11 hold the hours, bits 10-5 the minutes,
                    ' and bits 4-0 the seconds halved. For example, 27215 (&H6A4F) gives 13, 18
                    ' and 15*2, which shows as 13.18.30.
                    KeyInt = EvntReadBuf(rdIx + 1)
                    ' Hours:
                    tempByte = (KeyInt >> 11) And &H1F
                    sTempStr1 = String.Format("{0:00}.", tempByte)
                    ' Minutes:
                    tempByte = (KeyInt >> 5) And &H3F
                    sTempStr1 += String.Format("{0:00}.", tempByte)
                    ' Seconds:
                    tempByte = (KeyInt And &H1F) << 1
                    ' The time is kept in sTempStr2 so that it can be placed under the date, which
                    ' is built next.
                    sTempStr2 = sTempStr1 + String.Format("{0:00}", tempByte)


                    ' Word 2 is a packed date: bits 4-0 hold the day, bits 8-5 the month, and bits
                    ' 15-9 the years after 2000. For example, 12495 gives day 15, month 6 and
                    ' 24+2000, which shows as 15.06.2024.
                    KeyInt = EvntReadBuf(rdIx + 2)
                    ' Day:
                    tempByte = KeyInt And &H1F
                    sTempStr1 = String.Format("{0:00}.", tempByte)
                    ' Month:
                    tempByte = (KeyInt >> 5) And &HF
                    sTempStr1 += String.Format("{0:00}.", tempByte)
                    ' Year:
                    tempByte = ((KeyInt >> 9) And &H7F) + 2000
                    sTempStr1 += String.Format("{0:00}", tempByte)

                    ' Add time:
                    sTempStr1 += vbCrLf + sTempStr2

                    ' The Date cell holds the date on its first line and the time on its second.
                    DtGrdVw_Event.Rows(EvntNumOffs + ReadCurrentEvntNum).Cells("DtGrd_Col_Date").Value = sTempStr1
                    ' Mode and State:
                    KeyInt = EvntReadBuf(rdIx + 3)
                    ' Mode:
                    tempByte = KeyInt And &HFF
                    ' The low byte of word 3 is a one-hot mode: 1, 2, 4 and 8 map to ModeStringTbl
                    ' entries 0 to 3. Any other value, including combined bits, shows the
                    ' localized UnknownMode text.
                    If tempByte = &H1 Then
                        sTempStr1 = ModeStringTbl(0)        ' MODE_AUT
                    ElseIf tempByte = &H2 Then
                        sTempStr1 = ModeStringTbl(1)        ' MODE_MAN
                    ElseIf tempByte = &H4 Then
                        sTempStr1 = ModeStringTbl(2)        ' MODE_OFF
                    ElseIf tempByte = &H8 Then
                        sTempStr1 = ModeStringTbl(3)        ' MODE_TST
                    Else
                        sTempStr1 = languageDict("UnknownMode").ToString
                    End If
                    ' Write mode to grid:
                    DtGrdVw_Event.Rows(EvntNumOffs + ReadCurrentEvntNum).Cells("DtGrd_Col_Mode").Value = sTempStr1
                    ' State:
                    tempByte = (KeyInt >> 8) And &HFF
                    ' The state index is the high byte of word 3. Values past the end of
                    ' EventStatStringTbl are clamped to its last entry, so an out-of-range state
                    ' never indexes outside the table.
                    If (tempByte >= EventStatStringTbl.Length) Then
                        tempByte = EventStatStringTbl.Length - 1
                    End If
                    sTempStr1 = EventStatStringTbl(tempByte).Trim()
                    ' Write event state to grid:
                    DtGrdVw_Event.Rows(EvntNumOffs + ReadCurrentEvntNum).Cells("DtGrd_Col_State").Value = sTempStr1
                    ' Grid Voltages:
                    KeyInt = EvntReadBuf(rdIx + 4)
                    ' Grid Voltage: VgL1n:=L1, VgL2n:=L2, VgL3n:=L3
                    sTempStr1 = String.Format("L1 : {0:000} V", KeyInt) + vbCrLf
                    ' Grid Voltage: VgL2n:=L2
                    KeyInt = EvntReadBuf(rdIx + 5)
                    ' Words 4 to 6 are the three generator voltages, printed as whole volts with
                    ' no scaling.
                    sTempStr1 += String.Format("L2 : {0:000} V", KeyInt) + vbCrLf
                    ' Grid Voltage: VgL3n:=L3
                    KeyInt = EvntReadBuf(rdIx + 6)
                    sTempStr1 += String.Format("L3 : {0:000} V", KeyInt)
                    ' Write grid voltages to grid:
                    DtGrdVw_Event.Rows(EvntNumOffs + ReadCurrentEvntNum).Cells("DtGrd_Col_GVolt").Value = sTempStr1
                    ' Grid Currents:
                    KeyInt = EvntReadBuf(rdIx + 7)
                    ' Grid Current: I_L1
                    sTempStr1 = String.Format("L1 : {0:0000} A", KeyInt) + vbCrLf
                    ' Grid Current: I_L2
                    KeyInt = EvntReadBuf(rdIx + 8)
                    ' Words 7 to 9 are the three generator currents, printed as whole amps padded
                    ' to four digits.
                    sTempStr1 += String.Format("L2 : {0:0000} A", KeyInt) + vbCrLf
                    ' Grid Current: I_L3
                    KeyInt = EvntReadBuf(rdIx + 9)
                    sTempStr1 += String.Format("L3 : {0:0000} A", KeyInt)
                    ' Write grid currents to grid:
                    DtGrdVw_Event.Rows(EvntNumOffs + ReadCurrentEvntNum).Cells("DtGrd_Col_GCur").Value = sTempStr1

                    ' PF:
                    KeyInt = EvntReadBuf(rdIx + 10)
                    Try
                        ' The low byte of word 10 is the power factor in hundredths, stored as a
                        ' signed byte. Values below 128 are capped at MBPollTimeMin. Values of 128
                        ' and above are negative and are floored at -100 (byte 156). For example,
                        ' byte 181 gives 181-256 = -75, which shows as -0.75. Any conversion
                        ' failure shows 0.00.
                        tempByte = Convert.ToByte(KeyInt Mod 256)
                        ' Convert to relative to straight format:
                        If (tempByte < 128) Then
                            If (tempByte > MBPollTimeMin) Then
                                tempByte = MBPollTimeMin
                            End If
                            tempSByte = CSByte(tempByte)
                        Else
                            If ((tempByte - 256) < CSByte(-100)) Then
                                tempByte = 156
                            End If
                            tempSByte = CSByte(tempByte - 256)
                        End If

                        sTempStr1 = String.Format("{0:0.00}", (tempSByte / 100))

                        ' Write gen PF to grid:
                        DtGrdVw_Event.Rows(EvntNumOffs + ReadCurrentEvntNum).Cells("DtGrd_Col_GPf").Value = sTempStr1

                    Catch exp As Exception
                        ' Write gen PF to grid:
                        DtGrdVw_Event.Rows(EvntNumOffs + ReadCurrentEvntNum).Cells("DtGrd_Col_GPf").Value = "0.00"
                    End Try

                    ' Frq:
                    TempSHortData = (KeyInt >> 8) And &HFF
                    ' The generator frequency is a 16-bit value split across two words. Its low
                    ' byte is the high byte of word 10 and its high byte is the low byte of word
                    ' 11. The value is in hundredths of a hertz: 5003 becomes 500 after \10, then
                    ' 50.0 after /10.
                    KeyInt = EvntReadBuf(rdIx + 11)
                    TempSHortData += ((KeyInt << 8) And &HFF00)
                    sTempStr1 = String.Format("{0:00.0} Hz", (TempSHortData \ 10) / 10)
                    ' Write gen Frq to grid:
                    DtGrdVw_Event.Rows(EvntNumOffs + ReadCurrentEvntNum).Cells("DtGrd_Col_GFrq").Value = sTempStr1

                    ' Oil Press:
                    tempByte = (KeyInt >> 8) And &HFF
                    ' The high byte of word 11 is the oil pressure in tenths of a bar, and &HFF
                    ' marks a missing reading. For example, 45 shows as 04.5 Bar, and
                    ' 45*14.503795/10 shows as 065.3 Psi.
                    If tempByte = &HFF Then
                        sTempStr1 = ".... Bar" + vbCrLf + ".... Psi"
                    Else
                        sTempStr1 = String.Format("{0:00.0} Bar", tempByte / 10) + vbCrLf
                        sTempStr1 += String.Format("{0:000.0} Psi", ((tempByte * 14.503795) / 10))
                    End If
                    ' Write oil pressure to grid:
                    DtGrdVw_Event.Rows(EvntNumOffs + ReadCurrentEvntNum).Cells("DtGrd_Col_OilPrs").Value = sTempStr1

                    ' Engine Temperature:
                    KeyInt = EvntReadBuf(rdIx + 12)
                    ' Xor &H80 followed by subtracting &H80 sign-extends the low byte, mapping
                    ' 0..255 to -128..127. The value &H7F marks a missing reading, and any other
                    ' value is half the temperature in °C. For example, byte 246 gives -10, so -20
                    ' °C, and (-20*18)\10+32 = -4 °F.
                    tempSByte = CSByte(((KeyInt And &HFF) Xor &H80) - &H80)
                    If tempSByte = &H7F Then
                        sTempStr1 = ".... °C" + vbCrLf + ".... °F"
                    Else
                        ' Relative to strait: (Degress twice)
                        TempSHortData = 2 * tempSByte
                        ' Read measured Degrees Celsius
                        sTempStr1 = String.Format("{0:000} °C", TempSHortData) + vbCrLf
                        ' Convert Celsius to Fahrenheit
                        sTempStr1 += String.Format("{0:000} °F", (((TempSHortData * 18) \ 10) + 32))
                    End If

                    ' Write engine temperature to grid:
                    DtGrdVw_Event.Rows(EvntNumOffs + ReadCurrentEvntNum).Cells("DtGrd_Col_EngTemp").Value = sTempStr1

                    ' Fuel Level:
                    TempSHortData = (KeyInt >> 8) And &HFF
                    ' The high byte of word 12 is the fuel level in whole percent, and &HFF marks
                    ' a missing reading.
                    If TempSHortData = &HFF Then
                        sTempStr1 = ".... %"
                    Else
                        sTempStr1 = String.Format("{0:00} %", TempSHortData)
                    End If
                    ' Write fuel level to grid:
                    DtGrdVw_Event.Rows(EvntNumOffs + ReadCurrentEvntNum).Cells("DtGrd_Col_FlLvl").Value = sTempStr1

                    ' Oil Temperature:
                    KeyInt = EvntReadBuf(rdIx + 13)
                    ' The oil temperature uses the same signed half-degree encoding and &H7F
                    ' marker as the engine temperature, read from the low byte of word 13.
                    tempSByte = CSByte(((KeyInt And &HFF) Xor &H80) - &H80)

                    If tempSByte = &H7F Then
                        sTempStr1 = ".... °C" + vbCrLf + ".... °F"
                    Else
                        ' Relative to straight: (Degress twice)
                        TempSHortData = 2 * tempSByte
                        ' Read measured Degrees Celsius
                        sTempStr1 = String.Format("{0:000} °C", TempSHortData) + vbCrLf
                        ' Convert Celsius to Fahrenheit
                        sTempStr1 += String.Format("{0:000} °F", (((TempSHortData * 18) \ 10) + 32))
                    End If
                    ' Write oil temperature to grid:
                    DtGrdVw_Event.Rows(EvntNumOffs + ReadCurrentEvntNum).Cells("DtGrd_Col_OilTemp").Value = sTempStr1
                    ' Engine Speed:
                    ' Read word Data:
                    TempSHortData = (KeyInt >> 8) And &HFF
                    ' The engine speed takes its low byte from the high byte of word 13 and its
                    ' high byte from the low byte of word 14. For example, 220 and 5 give
                    ' 5*256+220 = 1500 Rpm.
                    KeyInt = EvntReadBuf(rdIx + 14)
                    ' Data
                    TempSHortData += ((KeyInt << 8) And &HFF00)
                    sTempStr1 = String.Format("{0:0000} Rpm", TempSHortData)
                    ' Write engine speed to grid:
                    DtGrdVw_Event.Rows(EvntNumOffs + ReadCurrentEvntNum).Cells("DtGrd_Col_EngSpd").Value = sTempStr1

                    ' Battery Voltage:
                    ' Read word Data:
                    TempSHortData = (KeyInt >> 8) And &HFF
                    ' The battery voltage is built the same way from the high byte of word 14 and
                    ' the low byte of word 15, in hundredths of a volt. For example, 1385 becomes
                    ' 138, then 13.8 Vdc.
                    KeyInt = EvntReadBuf(rdIx + 15)
                    ' Data
                    TempSHortData += ((KeyInt << 8) And &HFF00)
                    sTempStr1 = String.Format("{0:00.0} Vdc", (TempSHortData \ 10) / 10)
                    ' Write battery voltage to grid:
                    DtGrdVw_Event.Rows(EvntNumOffs + ReadCurrentEvntNum).Cells("DtGrd_Col_BatVolt").Value = sTempStr1

                    ' Battery Charge Voltage:
                    ' Read word Data:
                    TempSHortData = (KeyInt >> 8) And &HFF
                    ' The charge voltage is the high byte of word 15 printed with no scaling, so
                    ' 14 shows as 14.0 Vdc.
                    sTempStr1 = String.Format("{0:00.0} Vdc", TempSHortData)
                    ' Write charge voltage to grid:
                    DtGrdVw_Event.Rows(EvntNumOffs + ReadCurrentEvntNum).Cells("DtGrd_Col_ChrgVlt").Value = sTempStr1

                    ' Canopy Temperature:
                    KeyInt = EvntReadBuf(rdIx + 16)
                    ' The canopy temperature uses the low byte of word 16, with the same signed
                    ' half-degree encoding and &H7F marker.
                    tempSByte = CSByte(((KeyInt And &HFF) Xor &H80) - &H80)
                    If tempSByte = &H7F Then
                        sTempStr1 = ".... °C" + vbCrLf + ".... °F"
                    Else
                        ' Relative to strait: (Degress twice)
                        TempSHortData = 2 * tempSByte
                        ' Read measured Degrees Celsius
                        sTempStr1 = String.Format("{0:000} °C", TempSHortData) + vbCrLf
                        ' Convert Celsius to Fahrenheit
                        sTempStr1 += String.Format("{0:000} °F", (((TempSHortData * 18) \ 10) + 32))
                    End If
                    ' Write canopy temperature to grid:
                    DtGrdVw_Event.Rows(EvntNumOffs + ReadCurrentEvntNum).Cells("DtGrd_Col_CnpyTemp").Value = sTempStr1

                    ' Ambient Temperature:
                    tempSByte = CSByte((((KeyInt >> 8) And &HFF) Xor &H80) - &H80)
                    ' The ambient temperature is the sign-extended high byte of the same word 16,
                    ' decoded the same way.
                    If tempSByte = &H7F Then
                        sTempStr1 = ".... °C" + vbCrLf + ".... °F"
                    Else
                        ' Relative to strait: (Degress twice)
                        TempSHortData = 2 * tempSByte
                        ' Read measured Degrees Celsius
                        sTempStr1 = String.Format("{0:000} °C", TempSHortData) + vbCrLf
                        ' Convert Celsius to Fahrenheit
                        sTempStr1 += String.Format("{0:000} °F", (((TempSHortData * 18) \ 10) + 32))
                    End If
                    ' Write ambient temperature to grid:
                    DtGrdVw_Event.Rows(EvntNumOffs + ReadCurrentEvntNum).Cells("DtGrd_Col_AmbTemp").Value = sTempStr1
                    ' GW:
                    KeyInt = EvntReadBuf(rdIx + 17)
                    ' Word 17 is a 16-bit two's-complement power value. When bit 15 is set, 65536
                    ' is subtracted, so &HFF9C (65436) shows as -100 kW.
                    If (KeyInt And &H8000) <> 0 Then
                        KeyInt -= &H10000
                    End If
                    sTempStr1 = String.Format("{0:0000} kW", KeyInt)
                    ' Write gen power to grid:
                    DtGrdVw_Event.Rows(EvntNumOffs + ReadCurrentEvntNum).Cells("DtGrd_Col_GWatt").Value = sTempStr1
                    ' Mains Voltages:
                    KeyInt = EvntReadBuf(rdIx + 20)
                    ' Mains Voltage: VmL1n:=L1, VmL2n:=L2, VmL3n:=L3
                    sTempStr1 = String.Format("L1 : {0:000} V", KeyInt) + vbCrLf
                    ' Mains Voltage: VmL2n:=L2
                    KeyInt = EvntReadBuf(rdIx + 21)
                    ' Words 20 to 22 are the three mains voltages, printed as whole volts like the
                    ' generator voltages.
                    sTempStr1 += String.Format("L2 : {0:000} V", KeyInt) + vbCrLf
                    ' Mains Voltage: VmL3n:=L3
                    KeyInt = EvntReadBuf(rdIx + 22)
                    sTempStr1 += String.Format("L3 : {0:000} V", KeyInt)
                    ' Write mains voltages to grid:
                    DtGrdVw_Event.Rows(EvntNumOffs + ReadCurrentEvntNum).Cells("DtGrd_Col_MVolt").Value = sTempStr1

                    ' Mains Frq:
                    KeyInt = EvntReadBuf(rdIx + 23)
                    ' Word 23 is the mains frequency in hundredths of a hertz, reduced the same
                    ' way as the generator frequency: 4998 becomes 499, then 49.9 Hz.
                    sTempStr1 = String.Format("{0:00.0} Hz", (KeyInt \ 10) / 10)
                    ' Write mains Frq to grid:
                    DtGrdVw_Event.Rows(EvntNumOffs + ReadCurrentEvntNum).Cells("DtGrd_Col_MFrq").Value = sTempStr1
                    ' SPN & FMI:
                    KeyInt = ((EvntReadBuf(rdIx + 26) And &HFF) << 8) + ((EvntReadBuf(rdIx + 25) >> 8) And &HFF)  ' SPN
                    ' The SPN just built takes its high byte from the low byte of word 26 and its
                    ' low byte from the high byte of word 25. For example, &H02 and &H6E give 622,
                    ' which shows as 00622.
                    sTempStr1 = String.Format("{0:00000}", KeyInt)
                    ' Write SPN to grid:
                    DtGrdVw_Event.Rows(EvntNumOffs + ReadCurrentEvntNum).Cells("DtGrd_Col_SPN").Value = sTempStr1

                    ' The FMI is the remaining high byte of word 26.
                    KeyInt = (EvntReadBuf(rdIx + 26) >> 8) And &HFF   ' FMI
                    sTempStr1 = String.Format("{0:000}", KeyInt)
                    ' Write FMI to grid:
                    DtGrdVw_Event.Rows(EvntNumOffs + ReadCurrentEvntNum).Cells("DtGrd_Col_FMI").Value = sTempStr1

                    KeyInt = EvntReadBuf(rdIx + 27)
                    ' Word 27 is the air differential pressure in tenths of a kPa. It is shown in
                    ' kPa, in bar (times 0.01) and in psi (times 0.145). For example, 500 shows as
                    ' 50.0 kPa, 0.500 Bar and 7.250 Psi.
                    dTempScaleDbleData = KeyInt / 10   ' kPa
                    sTempStr1 = String.Format("{0:0.000} Bar", dTempScaleDbleData * CDbl(0.01)) + vbCrLf
                    sTempStr1 += String.Format("{0:0.000} Psi", dTempScaleDbleData * CDbl(0.145)) + vbCrLf
                    sTempStr1 += String.Format("{0:0.0} kPa", dTempScaleDbleData)
                    ' Write air differential pressure to grid:
                    DtGrdVw_Event.Rows(EvntNumOffs + ReadCurrentEvntNum).Cells("DtGrd_Col_AirDifPrs").Value = sTempStr1

                    KeyInt = EvntReadBuf(rdIx + 28)
                    ' Word 28 is printed directly as whole °C, with no sign extension or halving,
                    ' and °F uses the same integer formula: 25 gives 250\10+32 = 77 °F.
                    sTempStr1 = String.Format("{0:000} °C", KeyInt) + vbCrLf
                    ' Convert to Fahrenheit
                    sTempStr1 += String.Format("{0:000} °F", (((KeyInt * 18) \ 10) + 32))
                    ' Write ambient air temperature to grid:
                    DtGrdVw_Event.Rows(EvntNumOffs + ReadCurrentEvntNum).Cells("DtGrd_Col_AmbAirTemp").Value = sTempStr1

                    KeyInt = EvntReadBuf(rdIx + 29)
                    ' Word 29, the exhaust temperature, is treated like word 28.
                    sTempStr1 = String.Format("{0:000} °C", KeyInt) + vbCrLf
                    ' Convert to Fahrenheit
                    sTempStr1 += String.Format("{0:000} °F", (((KeyInt * 18) \ 10) + 32))
                    ' Write exhaust gas temperature to grid:
                    DtGrdVw_Event.Rows(EvntNumOffs + ReadCurrentEvntNum).Cells("DtGrd_Col_ExGasTemp").Value = sTempStr1

                    iTempBaseSv = 0
                    ' The run hours form a 32-bit count in hundredths of an hour, with word 31 as
                    ' the high half and word 30 as the low half. For example, words 1 and 34464
                    ' give 100000, which shows as 01000.0 hr.
                    iTempBaseSv = (EvntReadBuf(rdIx + 31) * 65536) + EvntReadBuf(rdIx + 30)
                    sTempStr1 = String.Format("{0:00000.0} hr", CDec(iTempBaseSv) / CDec(100))
                    ' Write engine run hours to grid:
                    DtGrdVw_Event.Rows(EvntNumOffs + ReadCurrentEvntNum).Cells("DtGrd_Col_EngRunHours").Value = sTempStr1
                Else
                    ' For an empty record, the Event cell gets the localized text and every column
                    ' from index 2 to the last gets "....".
                    sTempStr1 = languageDict("EventRecordEmpty").ToString
                    DtGrdVw_Event.Rows(EvntNumOffs + ReadCurrentEvntNum).Cells("DtGrd_Col_Event").Value = sTempStr1

                    ' Add empty data to all event cells:
                    For ColIx = 2 To (DtGrdVw_Event.ColumnCount - 1)
                        DtGrdVw_Event.Rows(EvntNumOffs + ReadCurrentEvntNum).Cells(ColIx).Value = "...."
                    Next

                    If (ReadCurrentEvntNum = 2) Then
                        WaitEventIxPlus1 = 3
                    End If
                End If

            Next

        Catch ex As Exception
        End Try

    End Sub
    '
    Public Function GetLastTenEvent() As Byte
        ' Fetches the newest records, up to ten, into EvntReadBuf in oldest-to-newest order and
        ' sets RdEvntNum. It returns 1 when every Modbus step succeeds, otherwise the status of
        ' the first step that failed, and 0 on an exception. Each event page holds 64 records of
        ' 32 words, starting at address 12*256 = 3072.
        Dim iTempState As Byte
        Dim EvntIx As Integer
        Dim EvntPage As Byte = 0
        ' This is the number of most recent records the function tries to collect.
        Dim LastEvntTen As Integer = 10
        Dim MdBcTmpWrdAddrs As UInt16 = 0
        Dim EvntOfssInIx As UInt16 = 0
        Dim mdBusStAddrs As UInt16 = 0
        Dim mdBusWordCount As Byte = 0
        Dim mdBusByteCount As Byte = 0
        Dim iByteIx As Integer
        ' Remark 37: Var to be used when implemeting 10 Event Screen
        Dim FcntStatus As Byte = 0

        Try
            ' Register 11169 holds the 1-based index of the latest stored event. A value of 0
            ' means there are no events, and the function then returns without touching RdEvntNum
            ' or EvntReadBuf.
            MBVariable.SetMBVars(11169, 1, 1)
            FcntStatus = MBVariable.Glb_ReadHoldingRegister()
            ' Check status:
            If FcntStatus = 1 Then
                ' Last Event Idx
                LastEventIx = MBVariable.MBRdRegBuf(0)
            Else
                GetLastTenEvent = FcntStatus
                Exit Function
            End If
            ' - Find last event type & page number:
            If LastEventIx > 0 Then
                ' Find the event page: value of evntIx pointing
                EvntPage = CByte((LastEventIx - 1) \ 64)
                ' The index is split into a page and an offset within that page. For example,
                ' LastEventIx 70 gives page 69\64 = 1 and offset 69 Mod 64 = 5.
                EvntOfssInIx = CUShort((LastEventIx - 1) Mod 64)
                RdEvntNum = 0

                If EvntPage > 0 Then
                    ' Bit 1 of iTempState means the latest event is not on page 0, so an earlier
                    ' page is available to read from. iTempState starts at 0.
                    iTempState = iTempState Or &H2
                Else
                    iTempState = iTempState And &HFD
                End If
                '
                If (EvntOfssInIx + 1) >= LastEvntTen Then
                    ' Bit 0 means the current page alone already holds at least ten records up to
                    ' the latest one.
                    iTempState = iTempState Or &H1
                Else
                    iTempState = iTempState And &HFE
                End If

                ' State 0 reads the whole page start on page 0. State 2 reads across the previous
                ' page and the current page. States 1 and 3 read ten records from the current
                ' page.
                Select Case iTempState
                    Case &H0
                        ' Fewer than 10 events, all on the first page. Read from the page start up to EvntOfssInIx
                        ' Select EEprom Last Events Page:
                        FcntStatus = SelectEvntPage(EvntPage)
                        If FcntStatus = 1 Then
                            ' The page select is a separate register write, so the read below
                            ' relies on SelectEvntPage having succeeded first.
                            Delay100ms(2)
                            '
                            mdBusStAddrs = CUShort(12 * 256)     ' Events page start address
                            mdBusWordCount = CByte(32)           ' Word count = Records Word Count
                            ' Here fewer than ten events exist. For example, LastEventIx 7 gives
                            ' offset 6, so 7 records are read from address 3072.
                            mdBusByteCount = CByte(EvntOfssInIx + 1)  ' Read from the page start to the latest event.

                            ' Set MBVariable.Modbus read Address:
                            MBVariable.SetMBVars(mdBusStAddrs, mdBusWordCount, mdBusByteCount)
                            FcntStatus = MBVariable.Glb_ReadHoldingRegister()
                            ' Copy data from Read buffer if read is completed:
                            If FcntStatus = 1 Then
                                ' MBRdRegBufIx gives how many entries the last read filled, and
                                ' those entries are copied from the start of EvntReadBuf.
                                For iByteIx = 0 To MBVariable.MBRdRegBufIx - 1
                                    EvntReadBuf(iByteIx) = MBVariable.MBRdRegBuf(iByteIx)
                                Next
                                ' Number of read event:
                                RdEvntNum = mdBusByteCount
                                '
                            Else
                                GetLastTenEvent = FcntStatus
                                Exit Function
                            End If
                        Else
                            GetLastTenEvent = FcntStatus
                            Exit Function
                        End If

                    Case &H2
                        ' Read Last 10 events within two pages: the end of the previous page, then the current page.
                        ' Select Current EEprom Events Page - 1:
                        FcntStatus = SelectEvntPage(CByte(EvntPage - 1))
                        If FcntStatus = 1 Then
                            Delay100ms(2)

                            ' Read the remaining events from the end of the previous page:
                            MdBcTmpWrdAddrs = CUShort(64 - (LastEvntTen - (EvntOfssInIx + 1)))
                            ' These are the older records that sit at the end of the previous
                            ' page. For example, with offset 5 the current page holds 6 records,
                            ' so 64-(10-6) = 60 is the start record. That gives address 3072+32*60
                            ' = 4992, and 10-5-1 = 4 records are read.
                            mdBusStAddrs = CUShort((12 * 256) + (32 * MdBcTmpWrdAddrs))         ' Set start address to the first event to read on the previous page
                            mdBusWordCount = CByte(32)                               ' Word count = Records Word Count
                            mdBusByteCount = CByte(LastEvntTen - EvntOfssInIx - 1)               '  Remaining events on last event page

                            ' Set MBVariable.Modbus read Address:
                            MBVariable.SetMBVars(mdBusStAddrs, mdBusWordCount, mdBusByteCount)
                            FcntStatus = MBVariable.Glb_ReadHoldingRegister()
                            ' Read done
                            If FcntStatus = 1 Then
                                For iByteIx = 0 To MBVariable.MBRdRegBufIx - 1
                                    EvntReadBuf(iByteIx) = MBVariable.MBRdRegBuf(iByteIx)
                                Next
                                ' Number of read event:
                                RdEvntNum = mdBusByteCount
                                '
                                ' Select Current EEprom Events Page:
                                FcntStatus = SelectEvntPage(EvntPage)
                                If FcntStatus = 1 Then
                                    Delay100ms(2)

                                    ' Read events:
                                    mdBusWordCount = CByte(32)                  ' Word count = Records Word Count
                                    ' The current page is then read from its start: offset 5 gives
                                    ' 6 records.
                                    mdBusByteCount = CByte(EvntOfssInIx + 1)           ' Read from the page start to the latest event.

                                    'Set the EEProm read address:
                                    mdBusStAddrs = CUShort(12 * 256)     ' Events page start address
                                    ' Set MBVariable.Modbus read Address:
                                    MBVariable.SetMBVars(mdBusStAddrs, mdBusWordCount, mdBusByteCount)
                                    FcntStatus = MBVariable.Glb_ReadHoldingRegister()
                                    ' Copy data from Read buffer if read is completed:
                                    If FcntStatus = 1 Then
                                        ' Find data offset:
                                        EvntIx = (LastEvntTen - EvntOfssInIx - 1) * 32
                                        For iByteIx = 0 To MBVariable.MBRdRegBufIx - 1
                                            ' The current-page records are placed after the older
                                            ' ones, 4*32 = 128 words in for the example above, so
                                            ' the buffer stays in oldest-first order for
                                            ' SetAllEvntDataGrid.
                                            EvntReadBuf(iByteIx + EvntIx) = MBVariable.MBRdRegBuf(iByteIx)
                                        Next
                                        ' Number of read event:
                                        RdEvntNum += mdBusByteCount
                                        '
                                    Else
                                        GetLastTenEvent = FcntStatus
                                        Exit Function
                                    End If
                                Else
                                    GetLastTenEvent = FcntStatus
                                    Exit Function
                                End If
                            Else
                                GetLastTenEvent = FcntStatus
                                Exit Function
                            End If
                        Else
                            GetLastTenEvent = FcntStatus
                            Exit Function
                        End If

                    Case &H1, &H3
                        ' Read Last 10 events within the current page.
                        '
                        ' Select Current EEprom Events Page:
                        FcntStatus = SelectEvntPage(EvntPage)
                        If FcntStatus = 1 Then
                            Delay100ms(2)

                            '
                            MdBcTmpWrdAddrs = CUShort(EvntOfssInIx - LastEvntTen + 1)
                            ' This is the first of the ten records that end at the latest one. For
                            ' example, offset 29 starts at record 20, which is address 3072+32*20
                            ' = 3712, covering records 20 to 29.
                            mdBusStAddrs = CUShort((12 * 256) + (32 * MdBcTmpWrdAddrs))
                            mdBusWordCount = CByte(32)                  ' Word count = Records Word Count
                            mdBusByteCount = CByte(LastEvntTen)           ' Read the last 10 events up to the latest.

                            ' Set MBVariable.Modbus read Address:
                            MBVariable.SetMBVars(mdBusStAddrs, mdBusWordCount, mdBusByteCount)
                            FcntStatus = MBVariable.Glb_ReadHoldingRegister()
                            ' Read done
                            If FcntStatus = 1 Then
                                For iByteIx = 0 To MBVariable.MBRdRegBufIx - 1
                                    EvntReadBuf(iByteIx) = MBVariable.MBRdRegBuf(iByteIx)
                                Next
                                ' Number of read event:
                                RdEvntNum = mdBusByteCount

                            Else
                                GetLastTenEvent = FcntStatus
                                Exit Function
                            End If
                        Else
                            GetLastTenEvent = FcntStatus
                            Exit Function
                        End If
                End Select
                '
            Else
                GetLastTenEvent = FcntStatus
                Exit Function
            End If

            GetLastTenEvent = FcntStatus
        Catch ex As Exception
            GetLastTenEvent = 0
        End Try
    End Function
    '
    Public Function SelectEvntPage(ByVal PageNum As Byte) As Byte
        ' Selects which event page the record reads at address 3072 will see, by writing PageNum
        ' to register 8199. It returns the write status, and 0 if an exception occurs.
        Dim Fnctn_Status As Byte

        Try
            Fnctn_Status = 0

            ' Page select address :
            MBVariable.SetMBVars(8199, 1, 1)

            MBVariable.MBRegisterDataVar = PageNum
            Fnctn_Status = MBVariable.Glb_WriteSingleRegister()

            SelectEvntPage = Fnctn_Status
        Catch ex As Exception
            SelectEvntPage = 0
        End Try
    End Function
#End Region

#Region "User Outputs ----------------------------------------------------------------------------------------------------"
    ''' <summary>
    ''' This one handler serves all four output buttons and passes the clicked button on. If that
    ''' fails, it clears RequestPending and MBVariable.FastRqstRspns so those flags are not left
    ''' set.
    ''' </summary>
    Private Sub Btn_UserOutputs_Click(sender As Object, e As EventArgs) Handles Btn_UserOutputs_1.Click, Btn_UserOutputs_2.Click, Btn_UserOutputs_3.Click, Btn_UserOutputs_4.Click
        ' Control the Leds and Btns for Each Button Index:
        Try
            btnUserOutputClick(CType(sender, Button))
        Catch ex As Exception
            RequestPending = False
            MBVariable.FastRqstRspns = False
        End Try
    End Sub
    '
    Public Sub SetUserOutputs(ByVal index As Integer)
        ' Writes a command word to register 8201. The low bits carry the 1-based output index, and
        ' bit 15 is set when that output's bit is set in the cached GlobalUserOutputState. For
        ' example, index 3 with a state of &H0004 tests 1<<2 = 4, which is nonzero, so &H8003 is
        ' written. With that bit clear, &H0003 is written.
        Dim GlbOSCmdData As Integer   ' Integer to combine with Global Output status to form global output command
        Dim GlbOSData As UInt16
        Dim FcntStatus As Integer
        Dim i As Integer

        Try
            ' Global state:
            ' Global State Set Bit:

            GlbOSCmdData = GlobalUserOutputState And (CInt(1) << (index - 1))
            ' retun integer to UInt16:
            GlbOSData = Convert.ToUInt16(index)
            ' Set bit 15 according to the state:

            If GlbOSCmdData > 0 Then
                GlbOSData = GlbOSData Or &H8000US
            Else
                GlbOSData = GlbOSData Or 0US
            End If

            FcntStatus = 0
            ' The data word is loaded before the write call sends it.
            MBVariable.MBRegisterDataVar = GlbOSData
            MBVariable.SetMBVars(8201, 1, 1)
            FcntStatus = MBVariable.Glb_WriteSingleRegister()
            If FcntStatus = 1 Then
                i = 0
            End If

        Catch ex As Exception
        End Try
    End Sub

    '
    Public Sub Update_UserOutputsNames(sender As Object, e As EventArgs) Handles lbl_UserOutputs_1.Click, lbl_UserOutputs_2.Click, lbl_UserOutputs_3.Click, lbl_UserOutputs_4.Click
        ' Clicking any output label reloads all four label texts from the settings.
        Try
            UserOutputsLabel_updateNames()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Only relays 1 to 4 have labels here, so names stored for relays 5 to 16 are not shown.
    ''' </summary>
    Public Sub UserOutputsLabel_updateNames()
        lbl_UserOutputs_1.Text = My.Settings.UserRelay1
        lbl_UserOutputs_2.Text = My.Settings.UserRelay2
        lbl_UserOutputs_3.Text = My.Settings.UserRelay3
        lbl_UserOutputs_4.Text = My.Settings.UserRelay4
    End Sub


    ''' <summary>
    ''' Reads register 11560, in which each bit is one relay's state. It caches the mask for
    ''' SetUserOutputs and updates LED i+1 for each bit i. Any positive status is treated as a
    ''' completed read. For example, &amp;H0005 turns outputs 1 and 3 on and the rest off.
    ''' </summary>
    Public Sub UserOutputs_ReadFromDevice()
        Dim fCode As Short
        Dim UIntTemp As UInt16

        Try
            MBVariable.SetMBVars(11560, 1, 1)
            fCode = MBVariable.Glb_ReadHoldingRegister()

            ' Response done:
            If fCode > 0 Then

                ' State represented in each bit in 16-bit register.
                ' Register 11560 controls up to 16 relays:
                UIntTemp = MBVariable.MBRdRegBuf(0)
                GlobalUserOutputState = MBVariable.MBRdRegBuf(0)
                For i As Integer = 0 To 15

                    ' And &HF keeps the shift count within 0 to 15. Bits with no matching LED
                    ' control are simply not found by SelectUserOutputsControls.
                    If ((UIntTemp >> (i And &HF)) And &H1) > 0 Then
                        SelectUserOutputsControls("PctBx_UserOutputs_", i + 1, 1)
                    Else
                        SelectUserOutputsControls("PctBx_UserOutputs_", i + 1, 0)
                    End If
                Next

            End If

        Catch ex As Exception
        End Try

    End Sub
    '
    Public Sub SelectUserOutputsControls(type As String, index As Integer, state As Integer)
        ' Searches only the direct children of TblLayout_UserOutputs. Contains is just a
        ' pre-filter, and the exact name comparison decides the match, so index 1 matches
        ' "PctBx_UserOutputs_1" but not "PctBx_UserOutputs_10". The search stops at the first
        ' match.
        Dim ctrl As Control
        Dim nameString As String
        Dim ctrl_name As String

        For Each ctrl In TblLayout_UserOutputs.Controls

            If ctrl.Name.ToString.Contains(type) Then
                nameString = type + index.ToString
                ctrl_name = ctrl.Name.ToString
                ' Select control:
                If nameString = ctrl_name Then
                    Set_UserOutputsState(state, ctrl)
                    Exit For
                End If
            End If
        Next
    End Sub
    '
    Public Sub Set_UserOutputsState(State As Integer, ByRef cntrl As Control)

        ' Any positive state shows the lit LED image, and zero or a negative state shows the unlit
        ' one.
        Try
            If State > 0 Then
                cntrl.BackgroundImage = My.Resources.YlwLedYlwOn
            Else
                cntrl.BackgroundImage = My.Resources.YlwLedYlwOff
            End If
        Catch ex As Exception
        End Try

    End Sub
    '
    Private Sub UserOutputs_SetLabelNames(sender As Object, e As MouseEventArgs) Handles lbl_UserOutputs_1.MouseDoubleClick, lbl_UserOutputs_2.MouseDoubleClick, lbl_UserOutputs_3.MouseDoubleClick, lbl_UserOutputs_4.MouseDoubleClick
        Dim s As Control
        Dim test3 As String
        Dim username As String
        Dim TempIx As Integer
        Try
            s = CType(sender, Control)
            If s.Name.Length > 16 Then
                ' The first 16 characters are the prefix "lbl_UserOutputs_", so the rest is the
                ' relay number, for example "3". A name of 16 characters or fewer skips the rename
                ' and only refreshes the labels.
                test3 = s.Name.ToString.Substring(16, s.Name.ToString.Length - 16)
                TempIx = 0
                ' If the suffix does not parse, TempIx stays 0, no Case matches, and nothing is
                ' stored.
                Integer.TryParse(test3, TempIx)
                ' Cancel in InputBox returns an empty string, and then nothing is stored.
                username = InputBox(languageDict("UserOutputName").ToString, "Rainbow Plus")
                ' Exit Try also skips the label refresh below, so the labels keep their current
                ' text.
                If String.IsNullOrEmpty(username) Then Exit Try
                Select Case TempIx
                    Case 1
                        My.Settings.UserRelay1 = username
                    Case 2
                        My.Settings.UserRelay2 = username
                    Case 3
                        My.Settings.UserRelay3 = username
                    Case 4
                        My.Settings.UserRelay4 = username
                    Case 5
                        My.Settings.UserRelay5 = username
                    Case 6
                        My.Settings.UserRelay6 = username
                    Case 7
                        My.Settings.UserRelay7 = username
                    Case 8
                        My.Settings.UserRelay8 = username
                    Case 9
                        My.Settings.UserRelay9 = username
                    Case 10
                        My.Settings.UserRelay10 = username
                    Case 11
                        My.Settings.UserRelay11 = username
                    Case 12
                        My.Settings.UserRelay12 = username
                    Case 13
                        My.Settings.UserRelay13 = username
                    Case 14
                        My.Settings.UserRelay14 = username
                    Case 15
                        My.Settings.UserRelay15 = username
                    Case 16
                        My.Settings.UserRelay16 = username
                End Select
            End If
            ' The labels are reloaded so a new name for relays 1 to 4 shows at once.
            UserOutputsLabel_updateNames()
        Catch ex As Exception
        End Try
    End Sub
#End Region

End Class
End Namespace
