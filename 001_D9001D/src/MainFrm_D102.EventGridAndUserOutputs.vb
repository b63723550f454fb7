' Decodes fixed-layout event records from EvntReadBuf into rows of the event grid, and handles the
' user-output relays: it reads their bit states into LED images, queues and sends output writes,
' and keeps their names in settings. Event decoding uses 32 words per record and converts packed
' bytes into display strings. The output path is shared state: UserOutputs_ReadFromDevice stores
' the register bits in GlobalUserOutputState, a button click stores btnClckUserOutputsIdx and
' raises RequestType 17, and UploadUserOutputs then calls SetUserOutputs, which reads both values.
' Every device access first calls SetMBVars with an address and then a Glb_ register call. Dialog
' handlers set engine run hours and the mains kWh counter; the run-hours write happens at once,
' while the kWh value is only queued as RequestType 13.
Imports System.IO.Ports
Imports System.Runtime.InteropServices

Namespace D9001D
Partial Public Class MainFrm_D102
    Inherits Form

#Region " Event Viewer "

    ''' <summary>
    ''' Fills RdEvntNum grid rows from EvntReadBuf. Event cnt2 starts at word cnt2*32 and goes to
    ''' row EvntNumOffs+cnt2, so the grid must already have that many rows. Every field is read from
    ''' a fixed word offset within the record. An exception that no inner handler catches ends the
    ''' loop through the outer handler, and the later rows keep their old contents.
    ''' </summary>
    Public Sub SetAllEvntDataGrid(ByVal EvntNumOffs As Integer)
        Dim cnt2 As Integer
        Dim cnt3 As Integer
        Dim WrkIdx As Integer
        Dim strng As String
        Dim DqYr As Integer
        Dim Wrk_uint64_1 As Long
        Dim strng2 As String
        Dim strngTime As String
        Dim C As Double
        Dim StrtIdx2 As Integer

        Try

            strng = ""
            cnt2 = 0
            cnt3 = 0
            WrkIdx = 0
            DqYr = 0
            Dim SByt As SByte = 0

            For cnt2 = 0 To RdEvntNum - 1
                WrkIdx = cnt2 * 32
                strng = ""

                ' A record is decoded only when both its first and second words differ from
                ' &HFFFF; either word equal to &HFFFF marks the slot empty. With Boolean operands,
                ' And evaluates both sides.
                If (EvntReadBuf(WrkIdx) <> &HFFFF) And (EvntReadBuf(WrkIdx + 1) <> &HFFFF) Then
                    ' --------------------------------------------------------------------------
                    DqYr = EvntReadBuf(WrkIdx)

                    strng2 = Nothing
                    ' Bit 15 of the event code adds the EvntGensDevice(1) line after the event
                    ' text. The bit is cleared before matching, so &H8201 is matched as &H201.
                    If (DqYr And &H8000) <> 0 Then
                        strng2 = EvntGensDevice(1)
                        DqYr = DqYr And &H7FFF
                    End If

                    ' Codes below &H300 take the alarm heading from the high byte (0, 1 or 2) and
                    ' add the text from EventRecordsInputFunctionTest; &H201 uses EvntAlrmCode(2).
                    ' A code that matches no branch leaves strng as the empty string set at the
                    ' top of the loop.
                    If DqYr < &H300 Then
                        strng = EvntAlrmCode(DqYr \ 256) & vbCrLf
                        strng &= EventRecordsInputFunctionTest(DqYr)

                    ElseIf DqYr = &H800 Then
                        strng = EvntCode(0)

                    ElseIf DqYr = &H1000 Then
                        strng = EvntCode(1)

                    ElseIf DqYr >= &H1001 And DqYr <= &H1010 Then
                        ' Codes &H1001 to &H1010 map to password-level texts 0 to 15, so &H1003
                        ' gives index 2.
                        StrtIdx2 = DqYr - &H1001
                        If (StrtIdx2 < 0 Or StrtIdx2 > &HF) Then
                            StrtIdx2 = &HF
                        End If
                        strng = EvntCode(2) & vbCrLf
                        strng &= EvntPGmPswLvlCode(StrtIdx2)


                    ElseIf DqYr = &H2000 Then
                        strng = EvntCode(3)

                    ElseIf DqYr = &H2001 Then
                        strng = EvntCode(4)

                    ElseIf DqYr = &H2002 Then
                        strng = EvntCode(5)

                    ElseIf DqYr = &H2003 Then
                        strng = EvntCode(6)

                    ElseIf DqYr = &H2004 Then
                        strng = EvntCode(7)

                    ElseIf DqYr = &H2005 Then
                        strng = EvntCode(8)

                    ElseIf DqYr = &H2006 Then
                        strng = EvntCode(9)

                    ElseIf DqYr = &H2007 Then
                        strng = EvntCode(10)

                    End If

                    If strng2 IsNot Nothing Then
                        strng &= vbCrLf & strng2
                    End If
                    ' If writing the event cell throws, the cell gets the localized "Error" text
                    ' instead; a second failure leaves through the outer handler.
                    Try
                        DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_Event").Value = strng
                    Catch ex As Exception
                        DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_Event").Value = languageDict("Error")
                    End Try


                    ' --------------------------------------------------------------------------
                    DqYr = EvntReadBuf(WrkIdx + 1)
                    ' Word 1 is a packed time: bits 15-11 are hours, bits 10-5 minutes and bits
                    ' 4-0 half-seconds, so the seconds are always even. For example, &H6B25 gives
                    ' 13, 25 and 5*2=10, shown as "13.25.10".
                    cnt3 = (DqYr >> 11) And &H1F
                    strng = String.Format("{0:00}.", cnt3)
                    cnt3 = (DqYr >> 5) And &H3F
                    strng &= String.Format("{0:00}.", cnt3)
                    cnt3 = ((DqYr And &H1F) << 1)
                    strngTime = strng & String.Format("{0:00}", cnt3)
                    DqYr = EvntReadBuf(WrkIdx + 2)

                    ' Word 2 is a packed date: bits 4-0 are the day, bits 8-5 the month and bits
                    ' 15-9 the years after 2000. For example, &H2A6F gives 15, 3 and 21+2000,
                    ' shown as "15.03.2021". The cell shows the date line above the time line.
                    cnt3 = DqYr And &H1F
                    strng = String.Format("{0:00}.", cnt3)
                    cnt3 = (DqYr >> 5) And &HF
                    strng &= String.Format("{0:00}.", cnt3)
                    cnt3 = ((DqYr >> 9) And &H7F) + 2000
                    strng &= String.Format("{0:00}", cnt3)

                    strng &= vbCrLf & strngTime
                    ' Output strng  for Event #cnt2
                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_Date").Value = strng

                    ' --------------------------------------------------------------------------

                    DqYr = EvntReadBuf(WrkIdx + 3)
                    ' Mode
                    cnt3 = (DqYr And &HFF)
                    ' The low byte of word 3 is a one-hot mode: 1, 2, 4 and 8 select
                    ' ModeStringTbl(0) to (3). Any other value, including combined bits or 0,
                    ' shows the localized unknown-mode text.
                    If cnt3 = 1 Then
                        strng = ModeStringTbl(0)
                    ElseIf cnt3 = 2 Then
                        strng = ModeStringTbl(1)
                    ElseIf cnt3 = 4 Then
                        strng = ModeStringTbl(2)
                    ElseIf cnt3 = 8 Then
                        strng = ModeStringTbl(3)
                    Else
                        strng = languageDict("UnknownMode")
                    End If
                    ' Output Mode for Event #cnt2
                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_Mode").Value = strng

                    ' --------------------------------------------------------------------------

                    ' State
                    cnt3 = (DqYr >> 8) And &HFF
                    ' The high byte of word 3 indexes the state table. Values past its end are
                    ' clamped to the last entry, which then acts as the catch-all.
                    If cnt3 >= EventStatStringTbl.Length Then
                        cnt3 = EventStatStringTbl.Length - 1
                    End If

                    strng = EventStatStringTbl(cnt3)
                    strng = strng.Trim
                    ' Output state for Event #cnt2
                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_State").Value = strng

                    ' --------------------------------------------------------------------------

                    DqYr = EvntReadBuf(WrkIdx + 4)                                                      'GVolL1L2
                    ' Words 4 to 6 are shown as whole volts padded to three digits, one phase per
                    ' line.
                    strng = String.Format("L1 : {0:000} V", DqYr) & vbCrLf

                    DqYr = EvntReadBuf(WrkIdx + 5)                                                      'GVolL2L3
                    strng &= String.Format("L2 : {0:000} V", DqYr) & vbCrLf

                    DqYr = EvntReadBuf(WrkIdx + 6)                                                      'GVolL3L1
                    strng &= String.Format("L3 : {0:000} V", DqYr)
                    ' Output strng for Event #cnt2
                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_GVolt").Value = strng

                    ' -------------------------------------------------------------------------- 

                    DqYr = EvntReadBuf(WrkIdx + 7)                                                      'GCurL1
                    ' Words 7 to 9 are shown as whole amps padded to four digits.
                    strng = String.Format("L1 : {0:0000} A", DqYr) & vbCrLf

                    DqYr = EvntReadBuf(WrkIdx + 8)                                                      'GCurL2
                    strng &= String.Format("L2 : {0:0000} A", DqYr) & vbCrLf

                    DqYr = EvntReadBuf(WrkIdx + 9)                                                      'GCurL3
                    strng &= String.Format("L3 : {0:0000} A", DqYr)
                    ' Output strng for Event #cnt2
                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_GCur").Value = strng

                    ' -------------------------------------------------------------------------- 

                    DqYr = EvntReadBuf(WrkIdx + 10)
                    ' The low byte of word 10 is the power factor in hundredths, read as a signed
                    ' byte: &HA0 is -96 and shows "-0.96". Positive values are capped at
                    ' 100, and values below -100 show as -1.00. Any exception here shows
                    ' "0.00" and decoding goes on.
                    Try
                        cnt3 = Convert.ToByte(DqYr Mod 256)
                        If (cnt3 < &H80) Then
                            If cnt3 > 100 Then
                                cnt3 = 100
                            End If
                            SByt = cnt3
                        Else
                            If cnt3 - &H100 < -100 Then
                                cnt3 = 156
                            End If
                            SByt = cnt3 - &H100
                        End If
                        ' Gpf
                        strng = String.Format("{0:0.00}", SByt / 100)
                        ' Output strng for Event #cnt2
                        DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_GPf").Value = strng
                    Catch ex As Exception
                        Dim xw As Boolean = False

                        If xw Then
                            MessageBox.Show(ex.ToString(), "RAINBOW", MessageBoxButtons.OK)
                        End If
                        DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_GPf").Value = "0.00"
                    End Try


                    '-------------------------------------------------------------------------

                    ' -----> Frequence
                    cnt3 = (DqYr >> 8) And &HFF
                    ' Generator frequency spans two words: the high byte of word 10 is its low
                    ' byte and the low byte of word 11 its high byte.
                    DqYr = EvntReadBuf(WrkIdx + 11)
                    cnt3 = cnt3 + ((DqYr << 8) And &HFF00)
                    ' The raw value is in hundredths of a hertz. Integer division by 10 drops the
                    ' last digit before the division by 10.0, so 4987 shows "49.8 Hz" rather than
                    ' a rounded 49.9.
                    strng = String.Format("{0:00.0} Hz", (cnt3 \ 10) / 10)
                    ' Output frequence for Event #cnt2
                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_GFrq").Value = strng

                    '-------------------------------------------------------------------------

                    ' -----> Hp
                    cnt3 = (DqYr >> 8) And &HFF
                    ' The high byte of word 11 is oil pressure in tenths of a bar, and 255 means
                    ' no reading. For example, 35 shows 3.5 Bar and 35*14.503795/10 = 50.76,
                    ' formatted as "050.8 Psi".
                    If cnt3 = 255 Then
                        strng = ".... Bar" & vbCrLf
                        strng &= ".... Psi"
                    Else
                        strng = String.Format("{0:00.0} Bar", (cnt3 / 10.0)) & vbCrLf
                        strng &= String.Format("{0:000.0} Psi", ((cnt3 * 14.503795) / 10.0))
                    End If
                    ' Output Hp for Event #cnt2
                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_OilPrs").Value = strng

                    '-------------------------------------------------------------------------

                    ' -----> Tmp 
                    DqYr = EvntReadBuf(WrkIdx + 12)
                    ' Temperatures are a signed byte, sign-extended by the Xor/subtract step, so
                    ' &HF6 becomes -10; 127 (&H7F) means no reading. Each unit is 2 °C: 45 gives
                    ' 90 °C and 90*18\10+32 = 194 °F, and -10 gives -20 °C and -4 °F, with the
                    ' division truncating.
                    SByt = CSByte(((DqYr And &HFF) Xor &H80) - &H80)
                    If SByt = &H7F Then
                        strng = ".... °C" & vbCrLf
                        strng &= ".... °F"
                    Else
                        cnt3 = SByt * 2
                        strng = String.Format("{0:000} °C", cnt3) & vbCrLf
                        strng &= String.Format("{0:000} °F", ((cnt3 * 18) \ 10) + 32)
                    End If

                    ' Output Temp for Event #cnt2
                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_EngTemp").Value = strng

                    '-------------------------------------------------------------------------

                    ' -----> FlLvl

                    cnt3 = (DqYr >> 8) And &HFF
                    ' The high byte of word 12 is fuel level in whole percent, and 255 means no
                    ' reading.
                    If cnt3 = 255 Then
                        strng = ".... %"
                    Else
                        strng = String.Format("{0:00} %", cnt3)
                    End If

                    ' Output Fuel Level for Event #cnt2
                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_FlLvl").Value = strng

                    '-------------------------------------------------------------------------

                    ' -----> Tmh 
                    DqYr = EvntReadBuf(WrkIdx + 13)
                    ' The low byte of word 13 is oil temperature, in the same signed 2-degree
                    ' encoding and with the same 127 marker as word 12.
                    SByt = CSByte(((DqYr And &HFF) Xor &H80) - &H80)
                    If SByt = &H7F Then
                        strng = ".... °C" & vbCrLf
                        strng &= ".... °F"
                    Else
                        cnt3 = SByt * 2
                        strng = String.Format("{0:000} °C", cnt3) & vbCrLf
                        strng &= String.Format("{0:000} °F", ((cnt3 * 18) \ 10) + 32)
                    End If

                    ' Output Temp for Event #cnt2
                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_OilTemp").Value = strng

                    '-------------------------------------------------------------------------

                    ' -----> EngSpd
                    cnt3 = (DqYr >> 8) And &HFF
                    ' Engine speed uses the high byte of word 13 as its low byte and the low byte
                    ' of word 14 as its high byte, and is shown directly in rpm.
                    DqYr = EvntReadBuf(WrkIdx + 14)
                    cnt3 = cnt3 + ((DqYr << 8) And &HFF00)
                    strng = String.Format("{0:0000} Rpm", cnt3)
                    ' Output Rpm for Event #cnt2
                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_EngSpd").Value = strng

                    '-------------------------------------------------------------------------

                    ' -----> BatVolt
                    cnt3 = (DqYr >> 8) And &HFF
                    ' Battery voltage is split the same way across words 14 and 15, in hundredths
                    ' of a volt truncated to tenths, so 2456 shows "24.5 Vdc".
                    DqYr = EvntReadBuf(WrkIdx + 15)
                    cnt3 = cnt3 + ((DqYr << 8) And &HFF00)
                    strng = String.Format("{0:00.0} Vdc", (cnt3 \ 10) / 10)
                    ' Output BatVolt for Event #cnt2
                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_BatVolt").Value = strng

                    '-------------------------------------------------------------------------

                    ' -----> ChrgVlt
                    cnt3 = (DqYr >> 8) And &HFF
                    ' The high byte of word 15 is shown as whole volts, so the decimal place is
                    ' always zero.
                    strng = String.Format("{0:00.0} Vdc", CDbl(cnt3))
                    ' Output ChrgVlt for Event #cnt2
                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_ChrgVlt").Value = strng

                    '-------------------------------------------------------------------------

                    ' -----> Tma 
                    DqYr = EvntReadBuf(WrkIdx + 16)
                    ' Word 16 holds two temperatures in the signed 2-degree encoding: the low byte
                    ' is canopy temperature here, and the high byte is ambient temperature below.
                    SByt = CSByte(((DqYr And &HFF) Xor &H80) - &H80)
                    If SByt = &H7F Then
                        strng = ".... °C" & vbCrLf
                        strng &= ".... °F"
                    Else
                        cnt3 = SByt * 2
                        strng = String.Format("{0:000} °C", cnt3) & vbCrLf
                        strng &= String.Format("{0:000} °F", ((cnt3 * 18) \ 10) + 32)
                    End If

                    ' Output Temp for Event #cnt2
                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_CnpyTemp").Value = strng

                    SByt = CSByte((((DqYr >> 8) And &HFF) Xor &H80) - &H80)
                    If SByt = &H7F Then
                        strng = ".... °C" & vbCrLf
                        strng &= ".... °F"
                    Else
                        cnt3 = SByt * 2
                        strng = String.Format("{0:000} °C", cnt3) & vbCrLf
                        strng &= String.Format("{0:000} °F", ((cnt3 * 18) \ 10) + 32)
                    End If

                    ' Output Temp for Event #cnt2
                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_AmbTemp").Value = strng

                    '-------------------------------------------------------------------------

                    ' -----> GPw
                    DqYr = EvntReadBuf(WrkIdx + 17)
                    ' Word 17 is a signed 16-bit power value. Subtracting &H10000 when bit 15 is
                    ' set turns &HFFF6 into -10, shown as "-0010 kW".
                    If (DqYr And &H8000) <> 0 Then
                        DqYr -= &H10000
                    End If
                    strng = String.Format("{0:0000} kW", DqYr)
                    ' Output GPw for Event #cnt2
                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_GWatt").Value = strng

                    '-------------------------------------------------------------------------

                    ' -----> MainsVolt

                    DqYr = EvntReadBuf(WrkIdx + 20)                                                      'MVolL1L2
                    ' Words 20 to 22 are mains voltages in the same whole-volt form as the
                    ' generator phases.
                    strng = String.Format("L1 : {0:000} V", DqYr) & vbCrLf

                    DqYr = EvntReadBuf(WrkIdx + 21)                                                      'MVolL2L3
                    strng &= String.Format("L2 : {0:000} V", DqYr) & vbCrLf

                    DqYr = EvntReadBuf(WrkIdx + 22)                                                      'MVolL3L1
                    strng &= String.Format("L3 : {0:000} V", DqYr)

                    ' Output strng for Event #cnt2
                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_MVolt").Value = strng
                    ' -------------------------------------------------------------------------- 

                    DqYr = EvntReadBuf(WrkIdx + 23)
                    ' Word 23 is mains frequency in hundredths of a hertz, truncated to tenths as
                    ' for the generator.
                    strng = String.Format("{0:00.0} Hz", (DqYr \ 10) / 10)    'Mains Frequency
                    ' Output Mains Frequency for Event #cnt2
                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_MFrq").Value = strng

                    ' SPN
                    DqYr = ((EvntReadBuf(WrkIdx + 26) And &HFF) << 8) + ((EvntReadBuf(WrkIdx + 25) >> 8) And &HFF)
                    ' The SPN takes its high byte from the low byte of word 26 and its low byte
                    ' from the high byte of word 25. A low byte of 1 and a high byte of &H5C give
                    ' 256+92 = 348, shown as "00348".
                    strng = String.Format("{0:00000}", DqYr)
                    ' Output SPN for Event #cnt2
                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_SPN").Value = strng

                    ' ----------------
                    ' FMI 
                    DqYr = (EvntReadBuf(WrkIdx + 26) >> 8) And &HFF
                    ' The FMI is the high byte of word 26, the byte that follows the SPN's bytes.
                    strng = String.Format("{0:000}", DqYr)
                    ' Output FMI for Event #cnt2
                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_FMI").Value = strng

                    ' -------------------------------------------------------------------------- 
                    DqYr = EvntReadBuf(WrkIdx + 27)
                    ' Word 27 is in tenths of a kPa. For example, 250 gives 25.0 kPa, 25*0.01 =
                    ' 0.250 Bar and 25*0.145 = 3.625 Psi.
                    C = (DqYr / 10.0)
                    strng = String.Format("{0:0.000} Bar", C * 0.01) & vbCrLf
                    strng &= String.Format("{0:0.000} Psi", C * 0.145) & vbCrLf
                    strng &= String.Format("{0:0.0} kPa", C)

                    ' Output air differential pressure for Event #cnt2
                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_AirDifPrs").Value = strng


                    '--------------
                    ' Air Intake Temperature_AmbientAirTemp

                    DqYr = EvntReadBuf(WrkIdx + 28)

                    ' Word 28 is taken as whole °C, with no 2-degree scaling and no no-reading
                    ' marker. It uses the same truncating °F formula, so 40 gives 104 °F.
                    strng = String.Format("{0:000} °C", DqYr) & vbCrLf
                    strng &= String.Format("{0:000} °F", ((DqYr * 18) \ 10) + 32)


                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_AmbAirTemp").Value = strng


                    '--------------
                    ' Exhaust Gas Temperature
                    DqYr = EvntReadBuf(WrkIdx + 29)

                    ' Word 29 uses the same whole-degree form, so 450 gives 450*18\10+32 = 842 °F.
                    strng = String.Format("{0:000} °C", DqYr) & vbCrLf
                    strng &= String.Format("{0:000} °F", ((DqYr * 18) \ 10) + 32)


                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_ExGasTemp").Value = strng


                    ' ---------------------                                                                            Data[30 + 31]: RunHr
                    Wrk_uint64_1 = 0
                    ' Run hours are a 32-bit count in hundredths of an hour, with word 31 high and
                    ' word 30 low. For example, 1*65536 + 34464 = 100000 is shown as "01000.0 hr".
                    ' The D suffix makes the division Decimal, and the format then rounds to one
                    ' decimal.
                    Wrk_uint64_1 = EvntReadBuf(WrkIdx + 31) * &H10000 + EvntReadBuf(WrkIdx + 30)
                    strng = String.Format("{0:00000.0} hr", (Wrk_uint64_1 / 100D))

                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_EngRunHours").Value = strng
                    ' -------------------------------------------------------------------------- 

                Else

                    ' Event's string is empty
                    strng = languageDict("EventRecordEmpty")
                    ' An empty slot gets the localized empty-record text in the event cell. Then
                    ' every cell from column index 2 to the last column is set to "....".
                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_Event").Value = strng

                    For cnt3 = 2 To DtGrdVw_Event.ColumnCount - 1
                        DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells(cnt3).Value = "...."
                    Next cnt3


                    If (cnt2 = &H2) Then
                        WrkIdx = 3
                    End If

                End If

            Next cnt2
        Catch ex As Exception
            Dim xw As Boolean = False

            If xw Then
            End If
        End Try

    End Sub

#End Region

#Region " Setup - Digital Inputs - Outputs "

    ' <Summary>
    ' Select Event Page command return 0 if successful or error type.
    ' </Summary>
    Public Function SelectEvntPage(ByVal PageNum As Byte) As Byte
        Try
            Dim RetErr As Byte = 0

            ' The address (&H2007, one register) is set up before the value.
            ' Glb_WriteSingleRegister sends MBRegisterDataVar, and its result is returned
            ' unchanged.
            SetMBVars(&H2007, 1, 1)

            MBRegisterDataVar = PageNum

            RetErr = Glb_WriteSingleRegister()

            Return RetErr

        Catch ex As Exception
            If False Then
                MsgBox("SelectEvntPage() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            ' An exception also returns 0, the same value the summary gives for success.
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' The three user-output buttons share this handler. On an exception both request flags are
    ''' cleared, so no request is left raised.
    ''' </summary>
    Private Sub Btn_UserOutputs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_UserOutputs_1.Click, Btn_UserOutputs_2.Click, Btn_UserOutputs_3.Click

        Try

            btnUserOutputClick(CType(sender, Button))

        Catch ex As Exception
            If False Then
                MessageBox.Show("Btn_UserOutputs_Click() --> " & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Stop)
            End If
            RequestPending = False
            FastRqstRspns = False
        End Try

    End Sub

    Public Sub SetUserOutputs(ByVal index As Integer)
        Dim retErr As Integer
        Dim Wrk_UserOutputState As Integer
        Dim Wrk_index As UInt16
        Dim tmpInt As Integer

        Try
            ' Index is 1-based: bit index-1 of GlobalUserOutputState, as last stored by
            ' UserOutputs_ReadFromDevice, decides whether bit 15 is set in the value written. For
            ' index 2, a state of &H0002 writes &H8002 and a state of 0 writes 2.
            Wrk_UserOutputState = GlobalUserOutputState And (1 << (index - 1))
            Wrk_index = Convert.ToUInt16(index)
            If Wrk_UserOutputState > 0 Then
                Wrk_index = Wrk_index Or &H8000
            Else
                Wrk_index = Wrk_index Or &H0
            End If

            retErr = 0

            MBRegisterDataVar = Wrk_index
            ' Here the value is set before the address, unlike in SelectEvntPage. Both must be in
            ' place before Glb_WriteSingleRegister, which writes register &H2009.
            SetMBVars(&H2009, 1, 1)
            retErr = Glb_WriteSingleRegister()

            If retErr = 1 Then
                tmpInt = 0
            End If

        Catch ex As Exception
            If False Then
                MsgBox("SetUserOutputs() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' A single click on any of the three labels reloads their text from settings.
    ''' </summary>
    Public Sub Update_UserOutputsNames(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl_UserOutputs_1.Click, lbl_UserOutputs_2.Click, lbl_UserOutputs_3.Click
        Try

            UserOutputsLabel_updateNames()

        Catch ex As Exception
            If False Then
                MsgBox("Update_UserOutputsNames() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Refreshes only these three labels, from UserRelay1 to UserRelay3.
    ''' </summary>
    Public Sub UserOutputsLabel_updateNames()
        lbl_UserOutputs_1.Text = My.Settings.UserRelay1
        lbl_UserOutputs_2.Text = My.Settings.UserRelay2
        lbl_UserOutputs_3.Text = My.Settings.UserRelay3
    End Sub

    Public Sub UserOutputs_ReadFromDevice()

        Dim retErr As Short
        Dim bitstatus As UInt16
        Dim indx As Integer

        Try

            ' Reads one register at &H2BCC. A positive return is treated as data available, and
            ' MBRdRegBuf(0) is then copied into GlobalUserOutputState for SetUserOutputs.
            SetMBVars(&H2BCC, 1, 1)
            retErr = Glb_ReadHoldingRegister()

            If retErr > 0 Then
                bitstatus = MBRdRegBuf(0)
                GlobalUserOutputState = MBRdRegBuf(0)

                ' Each of the 16 bits drives LED n+1, so &H0005 lights LEDs 1 and 3 and turns the
                ' rest off. A bit with no matching control changes nothing.
                For indx = 0 To 15
                    If (((bitstatus >> (indx And &HF)) And &H1) > 0) Then

                        SelectUserOutputsControls("PctBx_UserOutputs_", indx + 1, 1)
                    Else
                        SelectUserOutputsControls("PctBx_UserOutputs_", indx + 1, 0)
                    End If
                Next indx

            End If

        Catch ex As Exception
            If False Then
                MsgBox("UserOutputs_ReadFromDevice() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    Public Sub SelectUserOutputsControls(ByVal type As String, ByVal index As Integer, ByVal state As Integer)
        Dim ctrl As Control
        Dim strngCollect As String
        Dim ctrlstr As String

        ' Searches only the direct children of TblLayout_UserOutputs. The exact name compare after
        ' Contains stops "..._1" from matching "..._10". The first exact match is updated and the
        ' search ends.
        For Each ctrl In TblLayout_UserOutputs.Controls
            If (ctrl.Name.ToString.Contains(type)) Then
                strngCollect = type
                strngCollect += index.ToString
                ctrlstr = ctrl.Name.ToString
                If (strngCollect = ctrlstr) Then
                    Set_UserOutputsState(state, ctrl)
                    Exit Sub
                End If
            End If
        Next

    End Sub

    Public Sub Set_UserOutputsState(ByVal State As Integer, ByRef cntrl As Control)
        Try

            ' Any positive state shows the lit LED image; zero or a negative state shows the unlit
            ' one.
            If (State > 0) Then
                cntrl.BackgroundImage = My.Resources.YlwLedYlwOn
            Else
                cntrl.BackgroundImage = My.Resources.YlwLedYlwOff
            End If

        Catch ex As Exception
            If False Then
                MsgBox("Set_UserOutputsState() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    Private Sub UserOutputs_SetLabelNames(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbl_UserOutputs_1.MouseDoubleClick, lbl_UserOutputs_2.MouseDoubleClick, lbl_UserOutputs_3.MouseDoubleClick
        Dim ctrl As Control
        Dim index As Integer
        Dim strinfindx As String
        Dim strng As String


        Try

            ctrl = CType(sender, Control)
            ' "lbl_UserOutputs_" is 16 characters, so the rest of the name is the output number:
            ' "lbl_UserOutputs_3" gives 3. A suffix that does not parse leaves index 0, which no
            ' Case matches, so nothing is saved.
            If ctrl.Name.Length > 16 Then
                strinfindx = ctrl.Name.ToString.Substring(16, ctrl.Name.ToString.Length - 16)
                index = 0
                Integer.TryParse(strinfindx, index)

                ' Cancel in InputBox returns an empty string, and then nothing is stored.
                strng = InputBox(languageDict("UserOutputName"), "Rainbow Plus")
                If String.IsNullOrEmpty(strng) Then Exit Try

                ' Indexes 4 to 16 are saved too, but the refresh below shows only the first three
                ' labels.
                Select Case index
                    Case 1
                        My.Settings.UserRelay1 = strng

                    Case 2
                        My.Settings.UserRelay2 = strng

                    Case 3
                        My.Settings.UserRelay3 = strng

                    Case 4
                        My.Settings.UserRelay4 = strng

                    Case 5
                        My.Settings.UserRelay5 = strng

                    Case 6
                        My.Settings.UserRelay6 = strng

                    Case 7
                        My.Settings.UserRelay7 = strng

                    Case 8
                        My.Settings.UserRelay8 = strng

                    Case 9
                        My.Settings.UserRelay9 = strng

                    Case 10
                        My.Settings.UserRelay10 = strng

                    Case 11
                        My.Settings.UserRelay11 = strng

                    Case 12
                        My.Settings.UserRelay12 = strng

                    Case 13
                        My.Settings.UserRelay13 = strng

                    Case 14
                        My.Settings.UserRelay14 = strng

                    Case 15
                        My.Settings.UserRelay15 = strng

                    Case 16
                        My.Settings.UserRelay16 = strng

                End Select
            End If
            ' This refresh also runs for names of 16 characters or fewer, but Exit Try skips it
            ' when the input is cancelled or empty.
            UserOutputsLabel_updateNames()
        Catch ex As Exception
            If False Then
                MsgBox("UserOutputs_SetLabelNames() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    Private Sub btnUserOutputClick(ByVal btnClickedUserOutput As Button)
        Dim index As Integer
        Dim strinfindx As String

        Try

            ' "Btn_UserOutputs_" is also 16 characters, so "Btn_UserOutputs_2" gives 2. A name of
            ' 16 characters or fewer keeps the previous btnClckUserOutputsIdx, but the request
            ' below is still raised.
            If btnClickedUserOutput.Name.ToString.Length > 16 Then
                strinfindx = btnClickedUserOutput.Name.ToString.Substring(16, btnClickedUserOutput.Name.ToString.Length - 16)
                index = 0
                Integer.TryParse(strinfindx, index)
                btnClckUserOutputsIdx = index
            End If

            ' The click itself writes nothing to the device; it only raises RequestType 17 with
            ' the pending flags. The shown write path for the stored index is UploadUserOutputs,
            ' then SetUserOutputs.
            RequestType = 17
            RequestPending = True
            FastRqstRspns = True

        Catch ex As Exception
            If False Then
                MessageBox.Show("btnUserOutputClick() --> " & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Stop)
            End If
            RequestPending = False
            FastRqstRspns = False
        End Try

    End Sub

    Private Sub UploadUserOutputs()

        Try

            ' Sends nothing unless ConnectStatus is true. Any exception from the write is
            ' swallowed.
            If ConnectStatus Then
                SetUserOutputs(btnClckUserOutputsIdx)
            End If

        Catch ex As Exception
            If False Then
                MsgBox("UploadUserOutputs() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    Private Sub UploadLogoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UploadLogoToolStripMenuItem.Click
        ' The new form is kept in MBVariable.FrmLogo and shown modally, so this handler waits
        ' until the form closes.
        MBVariable.FrmLogo = New frmLogo()
        MBVariable.FrmLogo.ShowDialog()
    End Sub

    Private Sub btn_EngineRunHours_write_Click(sender As System.Object, e As System.EventArgs) Handles btn_EngineRunHours_write.Click
        Dim EgnRnhours As UInt32
        Dim strng As String

        Try
            EgnRnhours = 0

            strng = InputBox(languageDict("SetEngineRunHours") & " :", "Rainbow Plus")

            ' Cancelled or blank input fails IsNumeric and shows message 4, and numeric text that
            ' fails IsUint32 shows message 3. The write then runs here and waits for its result;
            ' its Boolean result picks message 1 or 2. Exceptions are swallowed without any
            ' message.
            If IsNumeric(strng) Then
                If IsUint32(strng) Then
                    UInt32.TryParse(strng, EgnRnhours)

                    If WriteEngineRunHoursUint32(EgnRnhours) Then
                        MsgBox(languageDict("CntrsSetClearMsg1"))
                    Else
                        MsgBox(languageDict("CntrsSetClearMsg2"))
                    End If
                Else
                    MsgBox(languageDict("CntrsSetClearMsg3"))
                End If
            Else
                MsgBox(languageDict("CntrsSetClearMsg4"))
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub Btn_SetMainsTotalKWh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SetMainsTotalKWh.Click
        Dim Wrk_UInt32 As UInt32
        Dim strng As String

        Try

            Wrk_UInt32 = 0

            strng = InputBox(languageDict("SetMainsTotalKWh") & " :", "Rainbow Plus")

            If IsNumeric(strng) Then
                ' Unlike run hours, nothing is written here. A value that passes IsUShort is
                ' stored with address &H2013 in CounterSetVal and CounterSetAddr, and RequestType
                ' 13 is raised with both pending flags. Other input shows message 3 or 4, as for
                ' run hours.
                If IsUShort(strng) Then
                    UInt32.TryParse(strng, Wrk_UInt32)
                    CounterSetVal = Wrk_UInt32
                    CounterSetAddr = &H2013
                    RequestType = 13
                    RequestPending = True
                    FastRqstRspns = True

                Else
                    MsgBox(languageDict("CntrsSetClearMsg3"))
                End If
            Else
                MsgBox(languageDict("CntrsSetClearMsg4"))
            End If

        Catch ex As Exception

        End Try
    End Sub

#End Region

End Class
End Namespace
