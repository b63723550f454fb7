' Turns the generator controller's event log and user-output relays into screen content for the
' D501 form, using Modbus register reads and writes. GetLastTenEvent uses SelectEvntPage to choose
' one or two 64-event pages on the device. It copies up to ten 32-register records into
' EvntReadBuf and sets RdEvntNum. SetAllEvntDataGrid then decodes each record into text cells of
' DtGrdVw_Event, showing whatever the last fetch left there. UserOutputs_ReadFromDevice fills
' GlobalUserOutputState from one bitmask register and lights the matching LED pictures, and
' SetUserOutputs sends one output's bit from that same state back to the device.
Namespace D9001D
Partial Public Class MainFrm_D501
    Inherits System.Windows.Forms.Form

#Region "D501 Method"

#Region "Status"

    ''' <summary>
    ''' Writes the first RdEvntNum records of EvntReadBuf into grid rows EvntNumOffs through
    ''' EvntNumOffs + RdEvntNum - 1, so those rows must already exist. Each record is 32 words
    ''' starting at word i * 32, and words 18, 19 and 24 are never read. An exception that escapes
    ''' the inner handlers ends the loop silently, so the remaining rows keep their old contents.
    ''' </summary>
    Public Sub SetAllEvntDataGrid(ByVal EvntNumOffs As Integer)

        Try
            Dim i As Integer
            Dim y As Integer
            Dim j As Integer
            Dim s As String = ""
            Dim EvntCd As Integer = 0
            Dim EvntSbCd As Integer = 0
            Dim cntr As Integer = 0
            Dim cycl As Integer = 0

            Dim ss As String
            Dim SbIx As Integer
            Dim Prmtr As SByte = 0
            For i = 0 To RdEvntNum - 1
                cntr = i * 32

                s = ""
                ' A record is decoded only when neither its code word nor its time word is &HFFFF;
                ' if either one is, the record goes to the empty branch at the end.
                If EvntReadBuf(cntr) <> &HFFFF And EvntReadBuf(cntr + 1) <> &HFFFF Then

                    EvntCd = EvntReadBuf(cntr)
                    Dim evntGensNum As String = Nothing
                    ' Bit 15 of the code tags the event with EvntGensDevice(1). The bit is cleared
                    ' so the code comparisons below see the bare code, and the tag text is
                    ' appended as a last line once the event text is chosen.
                    If (EvntCd And &H8000) Then
                        evntGensNum = ModBusRam.EvntGensDevice(1)
                        EvntCd = EvntCd And &H7FFF
                    End If

                    'System or Alarm record
                    If EvntCd < &H300 Then

                        ' Codes below &H300 pick an alarm category from their high byte:
                        ' &H000-&H0FF use EvntAlrmCode(0), &H100-&H1FF use index 1 and &H200-&H2FF
                        ' use index 2. The full code is then passed to
                        ' EventRecordsInputFunctionTest to build the second line.
                        s = ModBusRam.EvntAlrmCode(EvntCd \ &H100) & Constants.vbCrLf
                        s &= EventRecordsInputFunctionTest(EvntCd)

                        'Power ON
                    ElseIf EvntCd = &H800 Then
                        s = ModBusRam.EvntCode(0)
                        'Power OFF
                    ElseIf EvntCd = &H1000 Then
                        s = ModBusRam.EvntCode(1)
                        'System/Program PSW
                    ElseIf EvntCd >= &H1001 And EvntCd <= &H1010 Then
                        ' Codes &H1001 through &H1010 map to password-level texts 0 through 15;
                        ' for example, &H1005 gives index 4.
                        SbIx = EvntCd - &H1001
                        If SbIx < 0 Or SbIx > 15 Then
                            SbIx = 15
                        End If
                        s = ModBusRam.EvntCode(2) & Constants.vbCrLf
                        s &= ModBusRam.EvntPGmPswLvlCode(SbIx)

                        'Date Changed
                    ElseIf EvntCd = &H2000 Then
                        s = ModBusRam.EvntCode(3)
                        'Time Changed
                    ElseIf EvntCd = &H2001 Then
                        s = ModBusRam.EvntCode(4)
                        'MODE Changed
                    ElseIf EvntCd = &H2002 Then
                        s = ModBusRam.EvntCode(5)
                        'TEST Mode Entered
                    ElseIf EvntCd = &H2003 Then
                        s = ModBusRam.EvntCode(6)
                        'Engine Hours Changed
                    ElseIf EvntCd = &H2004 Then
                        s = ModBusRam.EvntCode(7)
                        'kW Hours Changed
                    ElseIf EvntCd = &H2005 Then
                        s = ModBusRam.EvntCode(8)
                        'Connected
                    ElseIf EvntCd = &H2006 Then
                        s = ModBusRam.EvntCode(9)
                        'Disconnected
                    ElseIf EvntCd = &H2007 Then
                        s = ModBusRam.EvntCode(10)

                    End If

                    ' A code that matches no branch leaves s empty, so the Event cell shows only
                    ' the tag line or stays blank.
                    If evntGensNum IsNot Nothing Then
                        s = s & Constants.vbCrLf & evntGensNum
                    End If
                    ' If the assignment throws, the cell is given languageDict("Error") instead,
                    ' and decoding of the record's other fields continues.
                    Try
                        DtGrdVw_Event.Rows(EvntNumOffs + i).Cells("DtGrd_Col_Event").Value = s
                    Catch ex As Exception
                        DtGrdVw_Event.Rows(EvntNumOffs + i).Cells("DtGrd_Col_Event").Value = languageDict("Error")
                    End Try

                    'date time record - Year=7bits, Month=4bits, Day=5bits, Hour=5bits, Minute=6bits, Second=5bits

                    EvntCd = EvntReadBuf(cntr + 1)

                    ' Word 1 packs the time: hour in bits 15-11, minute in bits 10-5, and seconds
                    ' divided by two in bits 4-0. For example, &H7A2F gives 15, 17 and 15 * 2 =
                    ' 30, shown as "15.17.30"; only even seconds can be stored.
                    j = (EvntCd >> 11) And &H1F
                    s = String.Format("{0:00}.", j)

                    j = (EvntCd >> 5) And &H3F
                    s = s & String.Format("{0:00}.", j)

                    j = (EvntCd And &H1F) * 2
                    ss = s & String.Format("{0:00}", j)

                    ' Word 2 packs the date: day in bits 4-0, month in bits 8-5, and years after
                    ' 2000 in bits 15-9. The date line is placed above the time line built just
                    ' before.
                    EvntCd = EvntReadBuf(cntr + 2)

                    j = EvntCd And &H1F
                    s = String.Format("{0:00}.", j)

                    j = (EvntCd >> 5) And &HF
                    s = s & String.Format("{0:00}.", j)

                    j = ((EvntCd >> 9) And &H7F) + 2000
                    s = s & String.Format("{0:00}", j)
                    s = s & Constants.vbCrLf & ss

                    DtGrdVw_Event.Rows(EvntNumOffs + i).Cells("DtGrd_Col_Date").Value = s

                    EvntCd = EvntReadBuf(cntr + 3)

                    'Mode
                    j = EvntCd And &HFF
                    ' The low byte of word 3 holds the mode as a single-bit value (1, 2, 4 or 8)
                    ' mapped to ModeStringTbl(0..3). Any other value, including combinations such
                    ' as 3, shows UnknownMode.
                    If j = 1 Then
                        s = ModBusRam.ModeStringTbl(0)
                    ElseIf j = 2 Then
                        s = ModBusRam.ModeStringTbl(1)
                    ElseIf j = 4 Then
                        s = ModBusRam.ModeStringTbl(2)
                    ElseIf j = 8 Then
                        s = ModBusRam.ModeStringTbl(3)
                    Else
                        s = languageDict("UnknownMode")
                    End If
                    DtGrdVw_Event.Rows(EvntNumOffs + i).Cells("DtGrd_Col_Mode").Value = s

                    'State
                    j = (EvntCd >> 8) And &HFF
                    ' The high byte of word 3 indexes EventStatStringTbl. Values past the end are
                    ' clamped to the last entry, so an unknown state shows that entry instead of
                    ' throwing.
                    If j >= EventStatStringTbl.Length Then
                        j = EventStatStringTbl.Length - 1
                    End If
                    s = EventStatStringTbl(j).Trim
                    DtGrdVw_Event.Rows(EvntNumOffs + i).Cells("DtGrd_Col_State").Value = s

                    'Generator phase voltage 1, L1-N
                    EvntCd = EvntReadBuf(cntr + 4)

                    ' Words 4-6 hold the generator phase voltages and words 7-9 the phase
                    ' currents, each shown as a raw integer in volts or amps.
                    s = String.Format("L1 : {0:000} V", EvntCd) & Constants.vbCrLf
                    'Generator phase voltage 2, L2-N
                    EvntCd = EvntReadBuf(cntr + 5)

                    s = s & String.Format("L2 : {0:000} V", EvntCd) & Constants.vbCrLf
                    'Generator phase voltage 3, L3-N
                    EvntCd = EvntReadBuf(cntr + 6)

                    s = s & String.Format("L3 : {0:000} V", EvntCd)

                    DtGrdVw_Event.Rows(EvntNumOffs + i).Cells("DtGrd_Col_GVolt").Value = s

                    'Generator rms phase current 1
                    EvntCd = EvntReadBuf(cntr + 7)

                    s = String.Format("L1 : {0:0000} A", EvntCd) & Constants.vbCrLf
                    'Generator rms phase current 2
                    EvntCd = EvntReadBuf(cntr + 8)

                    s = s & String.Format("L2 : {0:0000} A", EvntCd) & Constants.vbCrLf
                    'Generator rms phase current 3
                    EvntCd = EvntReadBuf(cntr + 9)

                    s = s & String.Format("L3 : {0:0000} A", EvntCd)
                    DtGrdVw_Event.Rows(EvntNumOffs + i).Cells("DtGrd_Col_GCur").Value = s

                    'Generator power factor 1
                    EvntCd = EvntReadBuf(cntr + 10)
                    ' The low byte of word 10 is a signed power factor in hundredths. Bytes below
                    ' &H80 are positive and capped at MBPollTimeMin. Bytes from &H80 up are
                    ' negative and floored at -100 (&H9C). For example, &HA6 is 166 - 256 = -90,
                    ' shown as "-0.90".
                    Try
                        Dim tmp08 As Byte
                        Dim tmp08s As SByte
                        tmp08 = Convert.ToByte(EvntCd Mod 256)
                        If tmp08 < &H80 Then
                            If tmp08 > MBPollTimeMin Then
                                tmp08 = MBPollTimeMin
                            End If
                            tmp08s = tmp08
                        Else
                            If (tmp08 - 256) < -100 Then
                                tmp08 = &H9C
                            End If
                            tmp08s = tmp08 - 256
                        End If
                        Prmtr = tmp08s
                        s = String.Format("{0:0.00}", Prmtr / 100)
                        DtGrdVw_Event.Rows(EvntNumOffs + i).Cells("DtGrd_Col_GPf").Value = s
                    Catch exx As Exception
                        If eeDebugMode Then : MessageBox.Show(exx.ToString, "RAINBOW", MessageBoxButtons.OK) : End If
                        ' If the conversion throws, the power factor cell falls back to "0.00" and
                        ' decoding continues.
                        DtGrdVw_Event.Rows(EvntNumOffs + i).Cells("DtGrd_Col_GPf").Value = "0.00"
                    End Try

                    ' The generator frequency spans two words: the high byte of word 10 is the low
                    ' byte and the low byte of word 11 is the high byte of a 16-bit value in
                    ' hundredths of a hertz. The last digit is dropped by integer division before
                    ' scaling, so &H138B = 5003 becomes 500 and is shown as "50.0 Hz".
                    j = (EvntCd >> 8) And &HFF
                    'Generator frequency 2
                    EvntCd = EvntReadBuf(cntr + 11)
                    j = j + ((EvntCd << 8) And &HFF00)

                    s = String.Format("{0:00.0} Hz", j \ 10 / 10)
                    DtGrdVw_Event.Rows(EvntNumOffs + i).Cells("DtGrd_Col_GFrq").Value = s

                    'Oil pressure
                    j = (EvntCd >> 8) And &HFF

                    ' The high byte of word 11 is oil pressure in tenths of a bar, with &HFF
                    ' meaning no reading. A value of 45 shows as "04.5 Bar", and 45 * 14.503795 /
                    ' 10 gives "065.3 Psi".
                    If j = &HFF Then
                        s = ".... Bar" & Constants.vbCrLf & ".... Psi"
                    Else
                        s = String.Format("{0:00.0} Bar", j / 10) & Constants.vbCrLf
                        s = s & String.Format("{0:000.0} Psi", (j * 14.503795 / 10))
                    End If
                    DtGrdVw_Event.Rows(EvntNumOffs + i).Cells("DtGrd_Col_OilPrs").Value = s

                    'Engine temperature
                    EvntCd = EvntReadBuf(cntr + 12)

                    ' XOR with &H80 followed by subtracting &H80 sign-extends the low byte, so
                    ' &HF6 becomes -10. &H7F marks a missing reading. Other values count in 2 °C
                    ' steps: -10 gives -20 °C and -20 * 18 \ 10 + 32 = -4 °F, while &H2D gives 90
                    ' °C and 194 °F.
                    Prmtr = CSByte(((EvntCd And &HFF) Xor &H80) - &H80)
                    If Prmtr = &H7F Then
                        s = ".... °C" & Constants.vbCrLf & ".... °F"
                    Else
                        j = Prmtr * 2
                        s = String.Format("{0:000} °C", j) & Constants.vbCrLf
                        s = s & String.Format("{0:000} °F", ((j * 18 \ 10) + 32))
                    End If
                    DtGrdVw_Event.Rows(EvntNumOffs + i).Cells("DtGrd_Col_EngTemp").Value = s

                    'Fuel level
                    j = (EvntCd >> 8) And &HFF
                    ' The high byte of word 12 is the fuel level in percent, with &HFF meaning no
                    ' reading.
                    If j = &HFF Then
                        s = ".... %"
                    Else
                        s = String.Format("{0:00} %", j)
                    End If
                    DtGrdVw_Event.Rows(EvntNumOffs + i).Cells("DtGrd_Col_FlLvl").Value = s

                    'Oil temperature
                    EvntCd = EvntReadBuf(cntr + 13)

                    ' Oil temperature uses the same signed 2 °C encoding, with &H7F for no
                    ' reading, in the low byte of word 13.
                    Prmtr = CSByte(((EvntCd And &HFF) Xor &H80) - &H80)
                    If Prmtr = &H7F Then
                        s = ".... °C" & Constants.vbCrLf & ".... °F"
                    Else
                        j = Prmtr * 2
                        s = String.Format("{0:000} °C", j) & Constants.vbCrLf
                        s = s & String.Format("{0:000} °F", ((j * 18 \ 10) + 32))
                    End If
                    DtGrdVw_Event.Rows(EvntNumOffs + i).Cells("DtGrd_Col_OilTemp").Value = s

                    'Engine speed
                    j = (EvntCd >> 8) And &HFF

                    'Engine speed
                    EvntCd = EvntReadBuf(cntr + 14)

                    ' Engine speed takes the high byte of word 13 as its low byte and the low byte
                    ' of word 14 as its high byte, in whole rpm.
                    j = j + ((EvntCd << 8) And &HFF00)
                    s = String.Format("{0:0000} Rpm", j)
                    DtGrdVw_Event.Rows(EvntNumOffs + i).Cells("DtGrd_Col_EngSpd").Value = s

                    'Battery voltage
                    j = (EvntCd >> 8) And &HFF

                    'Charger voltage
                    EvntCd = EvntReadBuf(cntr + 15)

                    ' Battery voltage takes the high byte of word 14 and the low byte of word 15
                    ' as a value in hundredths of a volt, truncated like the frequency. For
                    ' example, 2456 becomes 245 and is shown as "24.5 Vdc".
                    j = j + ((EvntCd << 8) And &HFF00)
                    s = String.Format("{0:00.0} Vdc", j \ 10 / 10)
                    DtGrdVw_Event.Rows(EvntNumOffs + i).Cells("DtGrd_Col_BatVolt").Value = s

                    j = (EvntCd >> 8) And &HFF
                    ' Charger voltage in the high byte of word 15 is in whole volts and shown with
                    ' a fixed ".0"; for example, 27 gives "27.0 Vdc".
                    s = String.Format("{0:00.0} Vdc", CDbl(j))
                    DtGrdVw_Event.Rows(EvntNumOffs + i).Cells("DtGrd_Col_ChrgVlt").Value = s

                    'Canopy temperature
                    EvntCd = EvntReadBuf(cntr + 16)

                    ' Word 16 carries canopy temperature in its low byte and ambient temperature
                    ' in its high byte. Both use the signed 2 °C encoding with &H7F for no
                    ' reading.
                    Prmtr = CSByte(((EvntCd And &HFF) Xor &H80) - &H80)
                    If Prmtr = &H7F Then
                        s = ".... °C" & Constants.vbCrLf & ".... °F"
                    Else
                        j = Prmtr * 2
                        s = String.Format("{0:000} °C", j) & Constants.vbCrLf
                        s = s & String.Format("{0:000} °F", ((j * 18 \ 10) + 32))
                    End If
                    DtGrdVw_Event.Rows(EvntNumOffs + i).Cells("DtGrd_Col_CnpyTemp").Value = s

                    'Ambiant temperature
                    Prmtr = CSByte((((EvntCd >> 8) And &HFF) Xor &H80) - &H80)
                    If Prmtr = &H7F Then
                        s = ".... °C" & Constants.vbCrLf & ".... °F"
                    Else
                        j = Prmtr * 2
                        s = String.Format("{0:000} °C", j) & Constants.vbCrLf
                        s = s & String.Format("{0:000} °F", ((j * 18 \ 10) + 32))
                    End If
                    DtGrdVw_Event.Rows(EvntNumOffs + i).Cells("DtGrd_Col_AmbTemp").Value = s

                    'Active power
                    EvntCd = EvntReadBuf(cntr + 17)

                    ' Word 17 is signed 16-bit active power: values with bit 15 set have &H10000
                    ' subtracted, so &HFFF6 shows as "-0010 kW".
                    j = EvntCd
                    If (j And &H8000) Then 'Check the sign bit
                        j = j - &H10000
                    End If
                    s = String.Format("{0:0000} kW", j)
                    DtGrdVw_Event.Rows(EvntNumOffs + i).Cells("DtGrd_Col_GWatt").Value = s

                    'Mains phase voltage 1, L1-N
                    EvntCd = EvntReadBuf(cntr + 20)

                    ' Words 20-22 hold the mains phase voltages as raw volts.
                    s = String.Format("L1 : {0:000} V", EvntCd) & Constants.vbCrLf
                    'Mains phase voltage 2, L2-N
                    EvntCd = EvntReadBuf(cntr + 21)

                    s = s & String.Format("L2 : {0:000} V", EvntCd) & Constants.vbCrLf
                    'Mains phase voltage 3, L3-N
                    EvntCd = EvntReadBuf(cntr + 22)

                    s = s & String.Format("L3 : {0:000} V", EvntCd)
                    DtGrdVw_Event.Rows(EvntNumOffs + i).Cells("DtGrd_Col_MVolt").Value = s

                    'Mains frequency
                    EvntCd = EvntReadBuf(cntr + 23)

                    ' Word 23 is the mains frequency, in hundredths of a hertz with the last digit
                    ' truncated, like the generator frequency.
                    s = String.Format("{0:00.0} Hz", EvntCd \ 10 / 10)
                    DtGrdVw_Event.Rows(EvntNumOffs + i).Cells("DtGrd_Col_MFrq").Value = s

                    'SPN (J1939 Data value) (unsigned short)
                    EvntCd = ((EvntReadBuf(cntr + 26) And &HFF) << 8) + ((EvntReadBuf(cntr + 25) >> 8) And &HFF)

                    ' The SPN takes the low byte of word 26 as its high byte and the high byte of
                    ' word 25 as its low byte. The FMI below is the high byte of word 26 on its
                    ' own.
                    s = String.Format("{0:00000}", EvntCd)
                    DtGrdVw_Event.Rows(EvntNumOffs + i).Cells("DtGrd_Col_SPN").Value = s

                    'FMI
                    EvntCd = (EvntReadBuf(cntr + 26) >> 8) And &HFF

                    s = String.Format("{0:000}", EvntCd)
                    DtGrdVw_Event.Rows(EvntNumOffs + i).Cells("DtGrd_Col_FMI").Value = s

                    'Air Filter Pressure Difference 
                    EvntCd = EvntReadBuf(cntr + 27)

                    ' Word 27 is in tenths of a kPa. Multiplying the kPa value by 0.01 gives bar
                    ' and by 0.145 gives psi, so 200 shows as 20.0 kPa, 0.200 bar and 2.900 psi.
                    Dim dtf As Double = EvntCd / 10
                    s = String.Format("{0:0.000} Bar", (dtf * 0.01)) & Constants.vbCrLf
                    s = s & String.Format("{0:0.000} Psi", (dtf * 0.145)) & Constants.vbCrLf
                    s = s & String.Format("{0:0.0} kPa", (dtf))
                    DtGrdVw_Event.Rows(EvntNumOffs + i).Cells("DtGrd_Col_AirDifPrs").Value = s

                    'Ambiant air temperature
                    EvntCd = EvntReadBuf(cntr + 28)

                    ' Words 28 and 29 are whole degrees Celsius with no sign handling and no
                    ' missing-value marker. Fahrenheit uses integer math, so 25 gives 25 * 18 \ 10
                    ' + 32 = 77.
                    s = String.Format("{0:000} °C", EvntCd) & Constants.vbCrLf
                    s = s & String.Format("{0:000} °F", ((EvntCd * 18 \ 10) + 32))
                    DtGrdVw_Event.Rows(EvntNumOffs + i).Cells("DtGrd_Col_AmbAirTemp").Value = s

                    'Exhaust Gas Temperature 
                    EvntCd = EvntReadBuf(cntr + 29)

                    s = String.Format("{0:000} °C", EvntCd) & Constants.vbCrLf
                    s = s & String.Format("{0:000} °F", ((EvntCd * 18 \ 10) + 32))
                    DtGrdVw_Event.Rows(EvntNumOffs + i).Cells("DtGrd_Col_ExGasTemp").Value = s

                    'totalEngine running hours
                    Dim elpsdTime As Long = 0
                    ' Running hours is a 32-bit count in hundredths of an hour, with word 31 as
                    ' the high half and word 30 as the low half. &H0001 and &H86A0 make 100000,
                    ' shown as "01000.0 hr".
                    elpsdTime = EvntReadBuf(cntr + 31) * &H10000 + EvntReadBuf(cntr + 30)

                    s = String.Format("{0:00000.0} hr", Decimal.Divide(elpsdTime, &H64))
                    DtGrdVw_Event.Rows(EvntNumOffs + i).Cells("DtGrd_Col_EngRunHours").Value = s

                Else

                    ' An empty record gets the localized empty text in the Event cell and "...."
                    ' in every column from index 2 on; column 1 is not touched.
                    s = languageDict("EventRecordEmpty")
                    DtGrdVw_Event.Rows(EvntNumOffs + i).Cells("DtGrd_Col_Event").Value = s
                    For j = 2 To DtGrdVw_Event.ColumnCount - 1
                        DtGrdVw_Event.Rows(EvntNumOffs + i).Cells(j).Value = "...."
                    Next
                    If i = 2 Then
                        y = 3
                    End If
                End If
            Next
        Catch ex As Exception
            If eeDebugMode Then
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Fetches up to the ten newest event records into EvntReadBuf, oldest first, and sets
    ''' RdEvntNum to the number copied. It returns 1 on success, the failing Modbus status
    ''' otherwise, or 0 on an exception. Events are stored in pages of 64 slots, each slot &amp;H20
    ''' registers from &amp;HC00, and SelectEvntPage must pick the page before each read.
    ''' </summary>
    Public Function GetLastTenEvent() As Byte
        Try
            Dim i As Integer
            Dim tmp As Byte = 0
            Dim PgCt, PgEl As Byte
            Dim ElBySt, ElBcSt As UInt16
            Dim RgTgPs, RgSQty As UInt16
            Dim RgSdBc, RgSdBc32 As SByte
            Dim RdEvntNbPg As Integer

            Dim parFct As Byte
            Dim parByt As Byte

            'Flush
            tmp = 0
            'first get num of event available
            SetMBVars(&H2BA1, &H1, &H1)
            ' Register &H2BA1 holds the 1-based number of the newest event. If the read fails, its
            ' status is returned at once.
            tmp = Glb_ReadHoldingRegister()
            If tmp <> 1 Then
                GetLastTenEvent = tmp
                Exit Function
            Else
                LastEventIx = MBRdRegBuf(0)
            End If

            ' With LastEventIx at 0 nothing is read, and the status 1 from the count read is
            ' returned.
            If LastEventIx > 0 Then

                RdEvntNbPg = 10
                PgCt = 0
                PgEl = 0
                ElBySt = 0
                ElBcSt = 0
                RgSdBc = 0
                RgSdBc32 = 0
                ' Converts the 1-based event number into a page and a slot: event 68 is page 1,
                ' slot 3, and event 25 is page 0, slot 24.
                PgCt = (LastEventIx - 1) \ 64
                PgEl = (LastEventIx - 1) Mod 64

                RdEvntNum = 0
                ' parFct starts at 0 on every call. GEVT_MlPg is set when an earlier page exists,
                ' and GEVT_SgEvnt is set when the current page alone holds at least ten events.
                ' The combination selects one of the three read plans below.
                If PgCt > 0 Then
                    parFct = parFct Or GEVT_MlPg
                Else
                    parFct = parFct And Not GEVT_MlPg
                End If
                If PgEl + 1 >= RdEvntNbPg Then
                    parFct = parFct Or GEVT_SgEvnt
                Else
                    parFct = parFct And Not GEVT_SgEvnt
                End If

                Select Case parFct
                    ' Fewer than ten events exist in total, so slots 0 through PgEl of page 0 are
                    ' read; for example, event 4 gives four records.
                    Case 0
                        tmp = SelectEvntPage(PgCt)
                        If tmp = 1 Then
                            Delay100ms(2)
                            RgTgPs = &HC00
                            RgSQty = &H20
                            parByt = PgEl + 1
                            SetMBVars(RgTgPs, RgSQty, parByt)
                            tmp = Glb_ReadHoldingRegister()
                            If tmp = 1 Then
                                ' Copies MBRdRegBufIx words, the count left by the read, into the
                                ' start of EvntReadBuf.
                                For i = 0 To MBRdRegBufIx - 1
                                    EvntReadBuf(i) = MBRdRegBuf(i)
                                Next
                                RdEvntNum = parByt
                            Else
                                GetLastTenEvent = tmp
                                Exit Function
                            End If
                        Else
                            GetLastTenEvent = tmp
                            Exit Function
                        End If

                    ' The current page holds fewer than ten events, so the rest come from the end
                    ' of the previous page. For event 68, this reads 10 - 4 = 6 records from slot
                    ' 58 of page 0 (register &HC00 + &H20 * 58 = &H1340), then 4 records from slot
                    ' 0 of page 1.
                    Case GEVT_MlPg 'Multiple pages: end of the previous page, then the current page
                        Dim PrPgRCt As Integer
                        tmp = SelectEvntPage(PgCt - 1)
                        If tmp = 1 Then
                            Delay100ms(2)
                            RgSdBc = 64 - (RdEvntNbPg - (PgEl + 1))
                            RgTgPs = &HC00 + &H20 * RgSdBc
                            RgSQty = &H20
                            parByt = RdEvntNbPg - PgEl - 1
                            SetMBVars(RgTgPs, RgSQty, parByt)
                            tmp = Glb_ReadHoldingRegister()
                            If tmp = 1 Then
                                For i = 0 To MBRdRegBufIx - 1
                                    EvntReadBuf(i) = MBRdRegBuf(i)
                                Next
                                RdEvntNum = parByt
                            Else
                                GetLastTenEvent = tmp
                                Exit Function
                            End If

                            tmp = SelectEvntPage(PgCt)
                            If tmp = 1 Then
                                Delay100ms(2)
                                RgTgPs = &HC00
                                RgSQty = &H20
                                parByt = PgEl + 1
                                SetMBVars(RgTgPs, RgSQty, parByt)
                                tmp = Glb_ReadHoldingRegister()
                                If tmp = 1 Then
                                    ' The second block is placed after the first, at 6 * &H20 =
                                    ' 192 words in the example, so the records stay in
                                    ' chronological order and RdEvntNum reaches ten.
                                    PrPgRCt = (RdEvntNbPg - (PgEl + 1)) * &H20
                                    For i = 0 To MBRdRegBufIx - 1
                                        EvntReadBuf(i + PrPgRCt) = MBRdRegBuf(i)
                                    Next
                                    RdEvntNum += parByt
                                Else
                                    GetLastTenEvent = tmp
                                    Exit Function
                                End If

                            Else
                                GetLastTenEvent = tmp
                                Exit Function
                            End If
                        Else
                            GetLastTenEvent = tmp
                            Exit Function
                        End If

                    ' The current page holds ten or more events, so the ten records ending at slot
                    ' PgEl are read in one block. For event 25, the block starts at slot 15,
                    ' register &HDE0.
                    Case GEVT_SgEvnt, GEVT_MlPg Or GEVT_SgEvnt 'Single page: the last 10 events of the current page
                        tmp = SelectEvntPage(PgCt)
                        If tmp = 1 Then
                            Delay100ms(2)
                            RgSdBc = PgEl - RdEvntNbPg + 1
                            RgTgPs = &HC00 + &H20 * RgSdBc
                            RgSQty = &H20
                            parByt = RdEvntNbPg
                            SetMBVars(RgTgPs, RgSQty, parByt)
                            tmp = Glb_ReadHoldingRegister()
                            If tmp = 1 Then
                                For i = 0 To MBRdRegBufIx - 1
                                    EvntReadBuf(i) = MBRdRegBuf(i)
                                Next
                                RdEvntNum = parByt
                            Else
                                GetLastTenEvent = tmp
                                Exit Function
                            End If
                        Else
                            GetLastTenEvent = tmp
                            Exit Function
                        End If
                End Select
            Else
                GetLastTenEvent = tmp
                Exit Function
            End If

            GetLastTenEvent = tmp
            Exit Function

        Catch ex As Exception
            If eeDebugMode Then : MsgBox("GetLastTenEvent() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr) : End If
            GetLastTenEvent = 0
        End Try

    End Function

    ''' <summary>
    ''' Writes PageNum to register &amp;H2007, which selects the page that GetLastTenEvent then
    ''' reads at &amp;HC00. It returns the write status, or 0 on an exception.
    ''' </summary>
    Public Function SelectEvntPage(ByVal PageNum As Byte) As Byte
        Try
            Dim tstAddress As UInt16
            Dim tmp As Byte = 0
            tstAddress = &H2007
            SetMBVars(tstAddress, &H1, &H1)
            ' The value to write is set after SetMBVars and before the write call.
            MBRegisterDataVar = PageNum
            tmp = Glb_WriteSingleRegister()
            SelectEvntPage = tmp
            Exit Function

        Catch ex As Exception
            If eeDebugMode Then : MsgBox("SelectEvntPage() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr) : End If
            SelectEvntPage = 0
        End Try

    End Function

#End Region

#Region "User Outputs"

    ''' <summary>
    ''' Shared handler for all sixteen output buttons; the work is done in btnUserOutputClick. On an
    ''' exception it clears both RequestPending and FastRqstRspns, so a failed click does not leave
    ''' them set.
    ''' </summary>
    Private Sub Btn_UserOutputs_Click(sender As Object, e As EventArgs) Handles Btn_UserOutputs_1.Click, _
                                                                                Btn_UserOutputs_2.Click, _
                                                                                Btn_UserOutputs_3.Click, _
                                                                                Btn_UserOutputs_4.Click, _
                                                                                Btn_UserOutputs_5.Click, _
                                                                                Btn_UserOutputs_6.Click, _
                                                                                Btn_UserOutputs_7.Click, _
                                                                                Btn_UserOutputs_8.Click, _
                                                                                Btn_UserOutputs_9.Click, _
                                                                                Btn_UserOutputs_10.Click, _
                                                                                Btn_UserOutputs_11.Click, _
                                                                                Btn_UserOutputs_12.Click, _
                                                                                Btn_UserOutputs_13.Click, _
                                                                                Btn_UserOutputs_14.Click, _
                                                                                Btn_UserOutputs_15.Click, _
                                                                                Btn_UserOutputs_16.Click
        Try
            btnUserOutputClick(sender)
        Catch ex As Exception
            If eeDebugMode Then : MessageBox.Show("Btn_UserOutputs_Click() --> " & Constants.vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error) : End If
            RequestPending = False
            FastRqstRspns = False
        End Try
    End Sub

    ''' <summary>
    ''' Sends the output index (1-16) with bit 15 carrying that output's bit from
    ''' GlobalUserOutputState. For index 3, a state of &amp;H0004 writes &amp;H8003 and a state of 0
    ''' writes &amp;H0003. The state is used as it stands and is not changed here, and the write
    ''' status is neither checked nor returned.
    ''' </summary>
    Sub SetUserOutputs(index As Integer)
        Try
            Dim tmp As Integer
            Dim x As Integer = GlobalUserOutputState And (1 << (index - 1))

            Dim RegData As UInt16 = Convert.ToUInt16(index)
            If (x > 0) Then
                RegData = RegData Or &H8000
            Else
                RegData = RegData Or 0
            End If
            tmp = 0
            MBRegisterDataVar = RegData
            SetMBVars(&H2009, &H1, &H1)

            tmp = Glb_WriteSingleRegister()
            Exit Sub

        Catch ex As Exception
            If eeDebugMode Then : MsgBox("SetUserOutputs() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr) : End If
        End Try
    End Sub

    Public Sub Update_UserOutputsNames(sender As Object, e As EventArgs) Handles lbl_UserOutputs_1.Click, _
                                                                                  lbl_UserOutputs_2.Click, _
                                                                                  lbl_UserOutputs_3.Click, _
                                                                                  lbl_UserOutputs_4.Click, _
                                                                                  lbl_UserOutputs_5.Click, _
                                                                                  lbl_UserOutputs_6.Click, _
                                                                                  lbl_UserOutputs_7.Click, _
                                                                                  lbl_UserOutputs_8.Click, _
                                                                                  lbl_UserOutputs_9.Click, _
                                                                                  lbl_UserOutputs_10.Click, _
                                                                                  lbl_UserOutputs_11.Click, _
                                                                                  lbl_UserOutputs_12.Click, _
                                                                                  lbl_UserOutputs_13.Click, _
                                                                                  lbl_UserOutputs_14.Click, _
                                                                                  lbl_UserOutputs_15.Click, _
                                                                                  lbl_UserOutputs_16.Click

        Try
            ' Clicking any of the sixteen labels reloads all sixteen names from settings, not just
            ' the clicked one.
            UserOutputsLabel_updateNames()
        Catch ex As Exception
            If eeDebugMode Then : MsgBox("Update_UserOutputsNames() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr) : End If
        End Try

    End Sub

    ''' <summary>
    ''' Copies the sixteen UserRelay settings into the matching labels.
    ''' </summary>
    Public Sub UserOutputsLabel_updateNames()
        lbl_UserOutputs_1.Text = My.Settings.UserRelay1
        lbl_UserOutputs_2.Text = My.Settings.UserRelay2
        lbl_UserOutputs_3.Text = My.Settings.UserRelay3
        lbl_UserOutputs_4.Text = My.Settings.UserRelay4
        lbl_UserOutputs_5.Text = My.Settings.UserRelay5
        lbl_UserOutputs_6.Text = My.Settings.UserRelay6
        lbl_UserOutputs_7.Text = My.Settings.UserRelay7
        lbl_UserOutputs_8.Text = My.Settings.UserRelay8
        lbl_UserOutputs_9.Text = My.Settings.UserRelay9
        lbl_UserOutputs_10.Text = My.Settings.UserRelay10
        lbl_UserOutputs_11.Text = My.Settings.UserRelay11
        lbl_UserOutputs_12.Text = My.Settings.UserRelay12
        lbl_UserOutputs_13.Text = My.Settings.UserRelay13
        lbl_UserOutputs_14.Text = My.Settings.UserRelay14
        lbl_UserOutputs_15.Text = My.Settings.UserRelay15
        lbl_UserOutputs_16.Text = My.Settings.UserRelay16
    End Sub

    ''' <summary>
    ''' Reads the output bitmask from register &amp;H2D18, where bit i is output i + 1; for example,
    ''' &amp;H0005 lights outputs 1 and 3. The word is stored in GlobalUserOutputState for
    ''' SetUserOutputs, and each LED picture is set on or off. If the read status is not positive,
    ''' neither the state nor the LEDs change.
    ''' </summary>
    Public Sub UserOutputs_ReadFromDevice()
        Try
            Dim Nb_Regstr As Short = 0
            Dim DevRawVal As UInt16
            Dim i As Integer
            SetMBVars(&H2D18, &H1, &H1)

            Nb_Regstr = Glb_ReadHoldingRegister()
            If Nb_Regstr > 0 Then
                DevRawVal = MBRdRegBuf(0)
                GlobalUserOutputState = MBRdRegBuf(0)
                For i = 0 To 15
                    If (DevRawVal >> (i And &HF)) And 1 Then
                        SelectUserOutputsControls("PctBx_UserOutputs_", (i + 1), 1)
                    Else
                        SelectUserOutputsControls("PctBx_UserOutputs_", (i + 1), 0)
                    End If
                Next

            End If

        Catch ex As Exception
            If eeDebugMode Then : MsgBox("UserOutputs_ReadFromDevice() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr) : End If
        End Try
    End Sub


    ''' <summary>
    ''' Looks among TblLayout_UserOutputs's children for the control named exactly type &amp; index.
    ''' The exact comparison stops index 1 from matching PctBx_UserOutputs_10 through _16, which
    ''' also contain the prefix. If no name matches, nothing changes.
    ''' </summary>
    Sub SelectUserOutputsControls(type As String, index As Integer, state As Integer)

        For Each ctrl As Control In TblLayout_UserOutputs.Controls
            If ctrl.Name.ToString.Contains(type) Then
                If (type & index.ToString = ctrl.Name.ToString) Then
                    Set_UserOutputsState(state, ctrl)
                    Exit Sub
                End If

            End If
        Next

        Exit Sub
    End Sub

    ''' <summary>
    ''' Any positive State shows the lit LED image; zero or a negative value shows the unlit one.
    ''' </summary>
    Sub Set_UserOutputsState(State As Integer, ByRef cntrl As Control)
        Try

            If State > 0 Then
                cntrl.BackgroundImage = My.Resources.YlwLedYlwOn
            Else
                cntrl.BackgroundImage = My.Resources.YlwLedYlwOff
            End If

            Exit Sub

        Catch ex As Exception
            If eeDebugMode Then : MsgBox("Set_UserOutputsState() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr) : End If
        End Try
        Exit Sub
    End Sub

#End Region

#End Region

#Region "D501 Variable"

#End Region

End Class
End Namespace
