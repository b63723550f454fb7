' Reads the most recent generator event records from the device over Modbus, decodes each record
' into text columns of the event grid, and drives the user output relays and their labels.
' GetLastTenEvent reads the last-event index, selects one or two event pages through
' SelectEvntPage, and fills the shared EvntReadBuf and RdEvntNum fields. SetAllEvntDataGrid
' renders those fields, so it must run after a successful read. On the output side,
' UserOutputs_ReadFromDevice stores the device's bit mask in GlobalUserOutputState and lights the
' LED images; SetUserOutputs reads that mask to decide whether a command switches an output off or
' on. Output names come from My.Settings.
Namespace D9001D
Partial Public Class MainFrm_D500LiteMK2
    Inherits System.Windows.Forms.Form

#Region "Event Log Function"

    ''' <summary>
    ''' Renders RdEvntNum records from EvntReadBuf into grid rows EvntNumOffs onward, one row per
    ''' record. Record v starts at word v*32, and each field is taken from a fixed word or byte of
    ''' those 32 words. The outer Try swallows every exception, so a missing row or a table index
    ''' out of range stops the remaining records without any message.
    ''' </summary>
    Public Sub SetAllEvntDataGrid(ByVal EvntNumOffs As Integer)
        Dim v As Integer
        Dim dataword As Integer
        Dim CnvrtVal As Integer
        Dim Ix As Integer
        Dim PswLvlIx As Integer
        Dim TempValVar As SByte
        Dim InfoStr As String
        Dim InfoStr2 As String
        Dim RunHours_Int As Long
        Dim IconBrand As String
        Dim TempFloatValue As Double
        Dim s As Integer

        Try
            InfoStr = ""
            dataword = 0
            CnvrtVal = 0
            v = 0
            s = 0
            TempValVar = 0
            ' The grid must already hold rows EvntNumOffs through EvntNumOffs+RdEvntNum-1. A
            ' missing row throws and ends the loop through the outer Catch.
            For v = 0 To (RdEvntNum - 1)
                Ix = v * 32
                InfoStr = ""

                ' A record is treated as empty when either of its first two words is all ones
                ' (&HFFFF). Both comparisons are evaluated, because And does not short-circuit.
                If (EvntReadBuf(Ix + 0) <> &HFFFF) And (EvntReadBuf(Ix + 1) <> &HFFFF) Then
                    dataword = EvntReadBuf(Ix + 0)
                    IconBrand = Nothing
                    ' Bit 15 of the code word marks a record from the second generator. The
                    ' generator text is kept and appended later, and the flag bit is masked off so
                    ' the remaining bits select the event text.
                    If dataword And &H8000 Then
                        ' second event record is SECOND_GEN
                        IconBrand = ModBusRam.EvntGensDevice(1)
                        dataword = dataword And &H7FFF
                    End If
                    ' For codes below &H300 the high byte (0 to 2) picks the alarm class, and the
                    ' full word goes to EventRecordsInputFunctionTest, whose text is appended. For
                    ' example, &H0105 uses EvntAlrmCode(1) followed by that function's text for
                    ' &H0105. A code that matches no branch leaves InfoStr empty.
                    If dataword < &H300 Then
                        InfoStr = ModBusRam.EvntAlrmCode(dataword \ 256) & vbCrLf '  (0) : NO_ALR - (1) : SH_ALR
                        InfoStr += EventRecordsInputFunctionTest(dataword)
                    ElseIf (dataword = &H800) Then
                        ' 0x0800 ( 2048 ) ANOMALIA_POWER_ON
                        InfoStr = ModBusRam.EvntCode(0)
                    ElseIf (dataword = &H1000) Then
                        ' 0x1000 ( 4096 ) ANOMALIA_RES_EEPROM
                        InfoStr = ModBusRam.EvntCode(1)
                    ElseIf (dataword >= &H1001 And dataword <= &H1010) Then
                        ' 0x1001 ( 4097 ) ANOMALIA_DATA_RTC_WR_1BYTE
                        ' 0x1010 ( 4112 ) ANOMALIA_DATA_RTC_WR_7BYTES
                        PswLvlIx = dataword - &H1001
                        ' The range test above already limits PswLvlIx to 0..15, so this clamp
                        ' only guards the table index. For example, &H1004 gives index 3.
                        If (PswLvlIx < 0) Or (PswLvlIx > 15) Then
                            PswLvlIx = 15
                        End If
                        InfoStr = ModBusRam.EvntCode(2) & vbCrLf
                        InfoStr += ModBusRam.EvntPGmPswLvlCode(PswLvlIx)
                    ElseIf (dataword = &H2000) Then
                        ' 0x2000 ( 8192 ) ANOMALIA_PASSWORD_LEVEL_WR
                        InfoStr = ModBusRam.EvntCode(3)
                    ElseIf (dataword = &H2001) Then
                        ' 0x2001 ( 8193 ) ANOMALIA_AVVIATORE_INT_READ
                        InfoStr = ModBusRam.EvntCode(4)
                    ElseIf (dataword = &H2002) Then
                        ' 0x2002 ( 8194 ) ANOMALIA_AVVIATORE_INT_WR
                        InfoStr = ModBusRam.EvntCode(5)
                    ElseIf (dataword = &H2003) Then
                        ' 0x2003 ( 8195 ) ANOMALIA_PHI_INT_READ
                        InfoStr = ModBusRam.EvntCode(6)
                    ElseIf (dataword = &H2004) Then
                        ' 0x2004 ( 8196 ) ANOMALIA_PHI_INT_WR
                        InfoStr = ModBusRam.EvntCode(7)
                    ElseIf (dataword = &H2005) Then
                        ' 0x2005 ( 8197 ) ANOMALIA_IDROMETRO_INT_READ
                        InfoStr = ModBusRam.EvntCode(8)
                    ElseIf (dataword = &H2006) Then
                        ' 0x2006 ( 8198 ) ANOMALIA_IDROMETRO_READ_WR
                        InfoStr = ModBusRam.EvntCode(9)
                    ElseIf (dataword = &H2007) Then
                        ' 0x2007 ( 8199 ) ANOMALIA_READ_EVENT_LOG
                        InfoStr = ModBusRam.EvntCode(10)
                    End If
                    ' Appended after whatever event text was chosen, so a flagged record whose
                    ' code matched no branch shows just the generator text.
                    If Not (IconBrand Is Nothing) Then
                        InfoStr = InfoStr & vbCrLf & IconBrand
                    End If

                    ' If a table lookup above or this assignment fails, the cell shows the
                    ' localized "Error" text instead, and the rest of the record is still decoded.
                    Try
                        DtGrdVw_Event.Rows(EvntNumOffs + v).Cells("DtGrd_Col_Event").Value = InfoStr

                    Catch ex As Exception
                        DtGrdVw_Event.Rows(EvntNumOffs + v).Cells("DtGrd_Col_Event").Value = MainControlModule.languageDict("Error")

                    End Try

                    ' The time is packed as hours in bits 15-11, minutes in bits 10-5 and
                    ' seconds/2 in bits 4-0. For example, &H8A6F gives 17, 19 and 15*2 = 30, which
                    ' is shown as "17.19.30".
                    dataword = EvntReadBuf(Ix + 1)
                    ' Hours
                    CnvrtVal = (dataword >> 11) And &H1F
                    InfoStr = String.Format("{0:00}.", CnvrtVal)
                    ' Minutes
                    CnvrtVal = (dataword >> 5) And &H3F
                    InfoStr = InfoStr & String.Format("{0:00}.", CnvrtVal)
                    ' Seconds
                    CnvrtVal = (dataword And &H1F) << 1
                    InfoStr2 = InfoStr & String.Format("{0:00}", CnvrtVal)

                    ' The date is packed as day in bits 4-0, month in bits 8-5 and years since
                    ' 2000 in bits 15-9. For example, &H2A2F gives day 15, month 1 and year
                    ' 21+2000, shown as "15.01.2021". The cell holds the date line followed by the
                    ' time line built above.
                    dataword = EvntReadBuf(Ix + 2)
                    ' Day
                    CnvrtVal = dataword And &H1F
                    InfoStr = String.Format("{0:00}.", CnvrtVal)
                    ' Month
                    CnvrtVal = (dataword >> 5) And &HF
                    InfoStr = InfoStr & String.Format("{0:00}.", CnvrtVal)
                    ' Year
                    CnvrtVal = ((dataword >> 9) And &H7F) + 2000
                    InfoStr = InfoStr & String.Format("{0:00}", CnvrtVal)
                    InfoStr = InfoStr & vbCrLf & InfoStr2
                    DtGrdVw_Event.Rows(EvntNumOffs + v).Cells("DtGrd_Col_Date").Value = InfoStr

                    ' The low byte is a one-bit mode flag, so only the values 1, 2, 4 and 8 map to
                    ' mode names. Zero, a combination of bits or any other value shows
                    ' "UnknownMode".
                    dataword = EvntReadBuf(Ix + 3)
                    CnvrtVal = dataword And &HFF
                    If CnvrtVal = 1 Then
                        ' Manual Mode
                        InfoStr = ModBusRam.ModeStringTbl(0)
                    ElseIf CnvrtVal = 2 Then
                        ' Remote Start Mode
                        InfoStr = ModBusRam.ModeStringTbl(1)
                    ElseIf CnvrtVal = 4 Then
                        ' Automatic Mode
                        InfoStr = ModBusRam.ModeStringTbl(2)
                    ElseIf CnvrtVal = 8 Then
                        ' Rain_Inh_Aut_Mode
                        InfoStr = ModBusRam.ModeStringTbl(3)
                    Else
                        InfoStr = MainControlModule.languageDict("UnknownMode")
                    End If
                    DtGrdVw_Event.Rows(EvntNumOffs + v).Cells("DtGrd_Col_Mode").Value = InfoStr

                    ' state
                    CnvrtVal = (dataword >> 8) And &HFF
                    ' The high byte indexes the state table, and values past its end are clamped
                    ' to the last entry. This relies on that entry covering unknown states.
                    If (CnvrtVal >= ModBusRam.EventStatStringTbl.Length) Then
                        CnvrtVal = ModBusRam.EventStatStringTbl.Length - 1
                    End If
                    InfoStr = ModBusRam.EventStatStringTbl(CnvrtVal).Trim()
                    DtGrdVw_Event.Rows(EvntNumOffs + v).Cells("DtGrd_Col_State").Value = InfoStr

                    ' Words 4-6 hold the generator phase voltages and words 7-9 the phase
                    ' currents. They are printed as raw register values padded to three and four
                    ' digits.
                    dataword = EvntReadBuf(Ix + 4)
                    InfoStr = String.Format("L1 : {0:000} V", dataword) & vbCrLf
                    dataword = EvntReadBuf(Ix + 5)
                    InfoStr = InfoStr & String.Format("L2 : {0:000} V", dataword) & vbCrLf
                    dataword = EvntReadBuf(Ix + 6)
                    InfoStr = InfoStr & String.Format("L3 : {0:000} V", dataword)

                    DtGrdVw_Event.Rows(EvntNumOffs + v).Cells("DtGrd_Col_GVolt").Value = InfoStr

                    dataword = EvntReadBuf(Ix + 7)
                    InfoStr = String.Format("L1 : {0:0000} A", dataword) & vbCrLf
                    dataword = EvntReadBuf(Ix + 8)
                    InfoStr = InfoStr & String.Format("L2 : {0:0000} A", dataword) & vbCrLf
                    dataword = EvntReadBuf(Ix + 9)
                    InfoStr = InfoStr & String.Format("L3 : {0:0000} A", dataword)

                    DtGrdVw_Event.Rows(EvntNumOffs + v).Cells("DtGrd_Col_GCur").Value = InfoStr

                    ' The low byte of word 10 is the power factor in hundredths as a signed byte.
                    ' Positive values are capped at MBPollTimeMin, and negatives below -100 are
                    ' clamped to &H9C (-100). For example, &HB0 = 176 gives 176-256 = -80, shown
                    ' as "-0.80". Any conversion failure writes "0.00".
                    dataword = EvntReadBuf(Ix + 10)
                    Try
                        Dim lTempConv As Byte
                        Dim lTempSigned As SByte

                        lTempConv = Convert.ToByte((dataword Mod &H100))
                        If lTempConv < 128 Then
                            If lTempConv > MBPollTimeMin Then
                                lTempConv = MBPollTimeMin
                            End If
                            lTempSigned = CSByte(lTempConv)

                        Else
                            If (lTempConv - &H100) < -100 Then
                                lTempConv = &H9C       ' -100
                            End If
                            lTempSigned = CSByte(lTempConv - &H100)
                        End If

                        TempValVar = lTempSigned
                        InfoStr = String.Format("{0:0.00}", TempValVar / 100)
                        DtGrdVw_Event.Rows(EvntNumOffs + v).Cells("DtGrd_Col_GPf").Value = InfoStr

                    Catch ex As Exception
                        DtGrdVw_Event.Rows(EvntNumOffs + v).Cells("DtGrd_Col_GPf").Value = "0.00"

                    End Try

                    ' Gfreq
                    CnvrtVal = (dataword >> 8) And &HFF
                    dataword = EvntReadBuf(Ix + 11)
                    CnvrtVal += (dataword << 8) And &HFF00
                    InfoStr = String.Format("{0:00.0} Hz", CnvrtVal \ 10 / 10)
                    DtGrdVw_Event.Rows(EvntNumOffs + v).Cells("DtGrd_Col_GFrq").Value = InfoStr

                    ' oil pressure
                    CnvrtVal = (dataword >> 8) And &HFF
                    If CnvrtVal = &HFF Then
                        InfoStr = ".... Bar" & vbCrLf & ".... Psi"
                    Else
                        InfoStr = System.String.Format("{0:00.0} Bar", CnvrtVal / 10) & vbCrLf & System.String.Format("{0:000.0} Psi", ((CnvrtVal * 14.503795) / 10))
                    End If
                    DtGrdVw_Event.Rows(EvntNumOffs + v).Cells("DtGrd_Col_OilPrs").Value = InfoStr

                    dataword = EvntReadBuf(Ix + 12)
                    ' (b Xor &H80) - &H80 sign-extends a byte, mapping 0..255 to -128..127. The
                    ' value 127 marks a missing sensor, and other values are in steps of 2 °C. For
                    ' example, &HE2 gives -30, so -60 °C, and -60*18 \ 10 + 32 = -76 °F. Integer
                    ' division truncates the Fahrenheit value toward zero.
                    TempValVar = CSByte(((dataword And &HFF) Xor &H80) - &H80)
                    If TempValVar = 127 Then
                        InfoStr = ".... °C" & vbCrLf & ".... °F"
                    Else
                        CnvrtVal = 2 * TempValVar
                        InfoStr = String.Format("{0:000} °C", CnvrtVal) & vbCrLf & String.Format("{0:000} °F", CnvrtVal * 18 \ 10 + 32)
                    End If
                    DtGrdVw_Event.Rows(EvntNumOffs + v).Cells("DtGrd_Col_EngTemp").Value = InfoStr

                    ' The high byte of word 12 is fuel level in percent, and &HFF means no
                    ' reading.
                    CnvrtVal = (dataword >> 8) And &HFF
                    If CnvrtVal = &HFF Then
                        InfoStr = ".... %"
                    Else
                        InfoStr = String.Format("{0:00} %", CnvrtVal)
                    End If
                    DtGrdVw_Event.Rows(EvntNumOffs + v).Cells("DtGrd_Col_FlLvl").Value = InfoStr

                    dataword = EvntReadBuf(Ix + 13)
                    ' Word 13's low byte holds oil temperature in the same signed 2 °C encoding,
                    ' with 127 meaning missing.
                    TempValVar = CSByte(((dataword And &HFF) Xor &H80) - &H80)
                    If TempValVar = 127 Then
                        InfoStr = ".... °C" & vbCrLf & ".... °F"
                    Else
                        CnvrtVal = 2 * TempValVar
                        InfoStr = String.Format("{0:000} °C", CnvrtVal) & vbCrLf & String.Format("{0:000} °F", CnvrtVal * 18 \ 10 + 32)
                    End If

                    DtGrdVw_Event.Rows(EvntNumOffs + v).Cells("DtGrd_Col_OilTemp").Value = InfoStr

                    ' Engine speed straddles registers like the frequency: the high byte of word
                    ' 13 is its low byte and the low byte of word 14 is its high byte. The result
                    ' is printed as whole rpm.
                    CnvrtVal = (dataword >> 8) And &HFF
                    dataword = EvntReadBuf(Ix + 14)
                    CnvrtVal += (dataword << 8) And &HFF00
                    InfoStr = String.Format("{0:0000} Rpm", CnvrtVal)
                    DtGrdVw_Event.Rows(EvntNumOffs + v).Cells("DtGrd_Col_EngSpd").Value = InfoStr

                    ' Battery voltage spans the high byte of word 14 and the low byte of word 15,
                    ' in hundredths of a volt truncated to tenths. For example, 1375 gives "13.7
                    ' Vdc".
                    CnvrtVal = (dataword >> 8) And &HFF

                    dataword = EvntReadBuf(Ix + 15)
                    CnvrtVal += (dataword << 8) And &HFF00
                    InfoStr = String.Format("{0:00.0} Vdc", (CnvrtVal \ 10) / 10)
                    DtGrdVw_Event.Rows(EvntNumOffs + v).Cells("DtGrd_Col_BatVolt").Value = InfoStr

                    ' The high byte of word 15 is shown as whole volts with a fixed ".0", because
                    ' it is formatted as a Double with no scaling.
                    CnvrtVal = (dataword >> 8) And &HFF
                    InfoStr = String.Format("{0:00.0} Vdc", CDbl(CnvrtVal))
                    DtGrdVw_Event.Rows(EvntNumOffs + v).Cells("DtGrd_Col_ChrgVlt").Value = InfoStr

                    ' Word 16 carries two signed 2 °C temperatures: canopy in the low byte and
                    ' ambient in the high byte. Each uses 127 as the missing marker.
                    dataword = EvntReadBuf(Ix + 16)
                    TempValVar = CSByte(((dataword And &HFF) Xor &H80) - &H80)
                    If TempValVar = 127 Then
                        InfoStr = ".... °C" & vbCrLf & ".... °F"
                    Else
                        CnvrtVal = 2 * TempValVar
                        InfoStr = String.Format("{0:000} °C", CnvrtVal) & vbCrLf & String.Format("{0:000} °F", CnvrtVal * 18 \ 10 + 32)
                    End If
                    DtGrdVw_Event.Rows(EvntNumOffs + v).Cells("DtGrd_Col_CnpyTemp").Value = InfoStr

                    TempValVar = CSByte((((dataword >> 8) And &HFF) Xor &H80) - &H80)
                    If TempValVar = 127 Then
                        InfoStr = ".... °C" & vbCrLf & ".... °F"
                    Else
                        CnvrtVal = 2 * TempValVar
                        InfoStr = String.Format("{0:000} °C", CnvrtVal) & vbCrLf & String.Format("{0:000} °F", CnvrtVal * 18 \ 10 + 32)
                    End If
                    DtGrdVw_Event.Rows(EvntNumOffs + v).Cells("DtGrd_Col_AmbTemp").Value = InfoStr

                    ' Active power is a signed 16-bit value stored unsigned, so bit 15 means
                    ' negative. For example, &HFFF6 = 65526 becomes 65526-65536 = -10, shown as
                    ' "-0010 kW". Words 18 and 19 are not displayed.
                    dataword = EvntReadBuf(Ix + 17)
                    If dataword And &H8000 Then
                        dataword = dataword - &H10000
                    End If
                    InfoStr = String.Format("{0:0000} kW", dataword)
                    DtGrdVw_Event.Rows(EvntNumOffs + v).Cells("DtGrd_Col_GWatt").Value = InfoStr

                    ' W_Lph1_R
                    dataword = EvntReadBuf(Ix + 20)
                    InfoStr = String.Format("L1 : {0:000} V", dataword) & vbCrLf
                    ' W_Lph2_R
                    dataword = EvntReadBuf(Ix + 21)
                    InfoStr = InfoStr & String.Format("L2 : {0:000} V", dataword) & vbCrLf
                    ' W_Lph3_R
                    dataword = EvntReadBuf(Ix + 22)
                    InfoStr = InfoStr & String.Format("L3 : {0:000} V", dataword)

                    DtGrdVw_Event.Rows(EvntNumOffs + v).Cells("DtGrd_Col_MVolt").Value = InfoStr

                    ' W_Freq_Mains
                    dataword = EvntReadBuf(Ix + 23)
                    InfoStr = String.Format("{0:00.0} Hz", dataword \ 10 / 10)
                    DtGrdVw_Event.Rows(EvntNumOffs + v).Cells("DtGrd_Col_MFrq").Value = InfoStr

                    ' W_SPN_FMI
                    dataword = (CInt((EvntReadBuf(Ix + 26) And &HFF)) << 8) + CInt(((EvntReadBuf(Ix + 25) >> 8) And &HFF))
                    InfoStr = String.Format("{0:00000}", dataword)
                    DtGrdVw_Event.Rows(EvntNumOffs + v).Cells("DtGrd_Col_SPN").Value = InfoStr

                    dataword = CInt(EvntReadBuf(Ix + 26) >> 8) And &HFF
                    InfoStr = String.Format("{0:000}", dataword)
                    DtGrdVw_Event.Rows(EvntNumOffs + v).Cells("DtGrd_Col_FMI").Value = InfoStr

                    dataword = EvntReadBuf(Ix + 27)
                    ' Word 27 is in tenths of a kPa. Bar is kPa*0.01 and Psi is taken as
                    ' kPa*0.145, so 200 gives 20.0 kPa, 0.200 Bar and 2.900 Psi.
                    TempFloatValue = dataword / 10
                    InfoStr = String.Format("{0:0.000} Bar", TempFloatValue * 0.01) & vbCrLf
                    InfoStr = InfoStr & String.Format("{0:0.000} Psi", TempFloatValue * 0.145) & vbCrLf
                    InfoStr = InfoStr & String.Format("{0:0.0} kPa", TempFloatValue)

                    DtGrdVw_Event.Rows(EvntNumOffs + v).Cells("DtGrd_Col_AirDifPrs").Value = InfoStr

                    ' Words 28 and 29 are whole degrees Celsius read unsigned, with no
                    ' missing-value marker. They are converted to Fahrenheit with truncating
                    ' integer arithmetic.
                    dataword = EvntReadBuf(Ix + 28)
                    InfoStr = String.Format("{0:000} °C", dataword) & vbCrLf
                    InfoStr = InfoStr & String.Format("{0:000} °F", dataword * 18 \ 10 + 32)

                    DtGrdVw_Event.Rows(EvntNumOffs + v).Cells("DtGrd_Col_AmbAirTemp").Value = InfoStr

                    dataword = EvntReadBuf(Ix + 29)
                    InfoStr = String.Format("{0:000} °C", dataword) & vbCrLf
                    InfoStr = InfoStr & String.Format("{0:000} °F", dataword * 18 \ 10 + 32)

                    DtGrdVw_Event.Rows(EvntNumOffs + v).Cells("DtGrd_Col_ExGasTemp").Value = InfoStr

                    RunHours_Int = 0
                    ' Engine run hours is a 32-bit count in hundredths of an hour, with word 31 as
                    ' the high half and word 30 as the low half. For example, 1*65536 + 34464 =
                    ' 100000, shown as "01000.0 hr".
                    RunHours_Int = EvntReadBuf(Ix + 31) * 65536 + EvntReadBuf(Ix + 30)

                    InfoStr = String.Format("{0:00000.0} hr", RunHours_Int / 100D)
                    DtGrdVw_Event.Rows(EvntNumOffs + v).Cells("DtGrd_Col_EngRunHours").Value = InfoStr
                Else

                    ' For an empty record the event cell gets the localized text and every column
                    ' from index 2 on gets "....". Cells before index 2, other than the event
                    ' cell, keep whatever they held before.
                    InfoStr = MainControlModule.languageDict("EventRecordEmpty")
                    DtGrdVw_Event.Rows(EvntNumOffs + v).Cells("DtGrd_Col_Event").Value = InfoStr
                    For s = 2 To DtGrdVw_Event.ColumnCount - 1
                        DtGrdVw_Event.Rows(EvntNumOffs + v).Cells(s).Value = "...."
                    Next
                End If

            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Loads up to the ten most recent event records into EvntReadBuf, oldest first, and sets
    ''' RdEvntNum to how many were read. It returns 1 on success, the failing Modbus status if a
    ''' step fails and 0 on an exception. The event area is addressed in pages of 64 records, each
    ''' record being 32 registers starting at address 3072, and a page has to be selected before it
    ''' is read.
    ''' </summary>
    Public Function GetLastTenEvent() As Byte
        ' Bit 1 is set when the last event is beyond the first page, and bit 0 when the current
        ' page holds at least ten events. The Select Case below picks a read plan from these two
        ' bits.
        Dim PageFlags As Byte

        Try
            Dim Lcl_Ret_8U As Byte = 0
            Dim NrOfPag As Byte
            Dim CurPag As UShort
            Dim BaseAdd As UShort
            Dim PrgBase As UShort
            Dim PrgRegNum As Byte
            Dim RegNum As Byte
            Dim StartEntry As Integer
            Dim Ix As Integer
            Dim Ix_2 As Integer
            Dim Ix_3 As Integer
            ' index of the last event
            MBVariable.SetMBVars(&H2BA1, 1, 1)
            ' Register &H2BA1 holds the 1-based index of the last event. When it is 0, the
            ' function returns the successful read status without touching RdEvntNum or
            ' EvntReadBuf.
            Lcl_Ret_8U = MBVariable.Glb_ReadHoldingRegister()
            If Lcl_Ret_8U = 1 Then
                ' data read correctly
                LastEventIx = MBVariable.MBRdRegBuf(0)
            Else

                ' error in the read command
                Return Lcl_Ret_8U
            End If
            'exit if there no event
            If LastEventIx > 0 Then
                ' If there are events
                StartEntry = 10

                NrOfPag = 0
                PrgBase = 0
                CurPag = 0
                BaseAdd = 0
                PrgRegNum = 0
                RegNum = 0
                ' Calculate the number of pages to read (64 events per page)
                NrOfPag = CByte((LastEventIx - 1) \ 64)
                PrgBase = CUShort((LastEventIx - 1) Mod 64)
                RdEvntNum = 0
                If NrOfPag > 0 Then
                    ' More pages than 1
                    PageFlags = PageFlags Or 2
                Else
                    ' One page
                    PageFlags = PageFlags And 253
                End If
                If ((PrgBase + 1) >= StartEntry) Then
                    ' at least 10 events on the current page
                    PageFlags = PageFlags Or 1
                Else
                    ' less than 10 events on the current page
                    PageFlags = PageFlags And 254
                End If
                Select Case PageFlags
                    ' This case covers a single page with fewer than ten events. For example,
                    ' LastEventIx = 3 reads slots 0..2 (three records) from page 0, starting at
                    ' address 3072.
                    Case 0
                        ' One page with less than 10 events
                        Lcl_Ret_8U = SelectEvntPage(NrOfPag)
                        If Lcl_Ret_8U = 1 Then
                            ' Waits between the page-select write and the register read that
                            ' depends on it.
                            Delay100ms(2)
                            BaseAdd = CUShort((3072 + 32 * 0))
                            PrgRegNum = 32
                            RegNum = CByte(PrgBase + 1)
                            MBVariable.SetMBVars(BaseAdd, PrgRegNum, RegNum)
                            Lcl_Ret_8U = MBVariable.Glb_ReadHoldingRegister()
                            If Lcl_Ret_8U = 1 Then
                                ' The number of words copied comes from MBRdRegBufIx as reported
                                ' by the read, not from RegNum*32.
                                For Ix = 0 To MBVariable.MBRdRegBufIx - 1
                                    EvntReadBuf(Ix + 0) = MBVariable.MBRdRegBuf(Ix)
                                Next
                                RdEvntNum = RegNum
                            Else
                                Return Lcl_Ret_8U
                            End If
                        Else
                            Return Lcl_Ret_8U
                        End If
                    ' The last event is on a later page with fewer than ten events there, so the
                    ' older records come from the tail of the previous page. With LastEventIx =
                    ' 70, page 0 is read from slot 64-(10-6) = 60, which is address 3072+32*60 =
                    ' 4992, for 10-5-1 = 4 records. Page 1 then supplies slots 0..5, six records,
                    ' for ten in total.
                    Case 2
                        ' More pages with less than 10 events on the current page
                        ' read the rest from the previous page first
                        Lcl_Ret_8U = SelectEvntPage(NrOfPag - 1)
                        If Lcl_Ret_8U = 1 Then
                            Delay100ms(2)
                            CurPag = CUShort(64 - (StartEntry - (PrgBase + 1)))
                            BaseAdd = CUShort((3072 + 32 * CurPag))
                            PrgRegNum = 32
                            RegNum = CByte(StartEntry - PrgBase - 1)
                            MBVariable.SetMBVars(BaseAdd, PrgRegNum, RegNum)
                            Lcl_Ret_8U = MBVariable.Glb_ReadHoldingRegister()
                            If Lcl_Ret_8U = 1 Then
                                For Ix = 0 To MBVariable.MBRdRegBufIx - 1
                                    EvntReadBuf(Ix) = MBVariable.MBRdRegBuf(Ix)
                                Next
                                RdEvntNum = RegNum
                            Else
                                Return Lcl_Ret_8U
                            End If
                            Lcl_Ret_8U = SelectEvntPage(NrOfPag)
                            If Lcl_Ret_8U = 1 Then
                                Delay100ms(2)
                                BaseAdd = CUShort((3072 + 32 * 0))
                                PrgRegNum = 32
                                RegNum = CByte(PrgBase + 1)
                                MBVariable.SetMBVars(BaseAdd, PrgRegNum, RegNum)
                                Lcl_Ret_8U = MBVariable.Glb_ReadHoldingRegister()
                                If Lcl_Ret_8U = 1 Then
                                    ' The second page's records go after the 4 records already
                                    ' stored, at word 4*32 = 128 in the example, so EvntReadBuf
                                    ' stays oldest first.
                                    Ix_2 = CInt((StartEntry - PrgBase - 1) * 32)
                                    For Ix_3 = 0 To MBVariable.MBRdRegBufIx - 1
                                        EvntReadBuf(Ix_3 + Ix_2) = MBVariable.MBRdRegBuf(Ix_3)
                                    Next
                                    RdEvntNum += RegNum
                                Else
                                    Return Lcl_Ret_8U
                                End If
                            Else
                                Return Lcl_Ret_8U
                            End If
                        Else
                            Return Lcl_Ret_8U
                        End If
                    ' The current page alone holds the last ten events. For example, LastEventIx =
                    ' 25 gives slot 24, so slots 24-10+1 = 15 through 24 are read from address
                    ' 3072+32*15 = 3552.
                    Case 1, 3
                        ' 1 or more pages with at least 10 events on the current page
                        Lcl_Ret_8U = SelectEvntPage(NrOfPag)
                        If Lcl_Ret_8U = 1 Then
                            Delay100ms(2)
                            CurPag = CUShort(PrgBase - StartEntry + 1)
                            BaseAdd = CUShort((3072 + 32 * CurPag))
                            PrgRegNum = 32
                            RegNum = CByte(StartEntry)
                            MBVariable.SetMBVars(BaseAdd, PrgRegNum, RegNum)
                            Lcl_Ret_8U = MBVariable.Glb_ReadHoldingRegister()
                            If Lcl_Ret_8U = 1 Then
                                For Ix = 0 To MBVariable.MBRdRegBufIx - 1
                                    EvntReadBuf(Ix + 0) = MBVariable.MBRdRegBuf(Ix)
                                Next
                                RdEvntNum = RegNum
                            Else
                                Return Lcl_Ret_8U
                            End If
                        Else
                            Return Lcl_Ret_8U
                        End If
                End Select
            Else

                Return Lcl_Ret_8U
            End If

            Return Lcl_Ret_8U

        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Selects which 64-record event page the window at address 3072 shows, by writing PageNum to
    ''' register &amp;H2007. It returns the write status, or 0 on an exception. GetLastTenEvent
    ''' calls it before every page read.
    ''' </summary>
    Public Function SelectEvntPage(ByVal PageNum As Byte) As Byte
        Try
            Dim Lcl_Ret_U8 As Byte

            Lcl_Ret_U8 = 0
            'new reg to select the page
            MBVariable.SetMBVars(&H2007, 1, 1)
            'Data for command is the page to read
            MBVariable.MBRegisterDataVar = PageNum
            Lcl_Ret_U8 = MBVariable.Glb_WriteSingleRegister
            Return Lcl_Ret_U8

        Catch ex As Exception
            Return 0
        End Try
    End Function


#End Region

#Region "Output Load Function"

    ''' <summary>
    ''' Shared Click handler for the four output buttons. If the handler throws, RequestPending and
    ''' MBVariable.FastRqstRspns are cleared so a failed click does not leave them set.
    ''' </summary>
    Private Sub Btn_UserOutputs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_UserOutputs_1.Click,
       Btn_UserOutputs_2.Click,
       Btn_UserOutputs_3.Click,
       Btn_UserOutputs_4.Click
        Try

            btnUserOutputClick(sender)

        Catch ex As Exception
            RequestPending = False
            MBVariable.FastRqstRspns = False
        End Try
    End Sub

    'send to device the new user outputs state
    Public Sub SetUserOutputs(ByVal index As Integer)
        Dim Lcl_Ret_U8 As Integer
        Dim userOutputState As Integer
        Dim userOutputIx As UShort

        Try


            ' Outputs are numbered from 1, so output n is bit n-1 of GlobalUserOutputState, which
            ' reflects the last UserOutputs_ReadFromDevice. The command is the output number, with
            ' bit 15 set when the output is currently on. For example, index 3 with state &H0004
            ' sends &H8003, and with state 0 it sends 3. The write status is not used, and any
            ' exception is swallowed.
            userOutputState = GlobalUserOutputState And (1 << (index - 1))
            userOutputIx = Convert.ToUInt16(index)


            If userOutputState > 0 Then     'output actually on , to turn off
                userOutputIx = userOutputIx Or &H8000
            Else
                userOutputIx = userOutputIx Or &H0
            End If

            Lcl_Ret_U8 = 0
            MBVariable.MBRegisterDataVar = userOutputIx
            MBVariable.SetMBVars(&H2009, 1, 1)
            Lcl_Ret_U8 = MBVariable.Glb_WriteSingleRegister

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Clicking any of the four output labels reloads their text from the saved settings.
    ''' </summary>
    Public Sub Update_UserOutputsNames(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl_UserOutputs_1.Click, lbl_UserOutputs_2.Click, lbl_UserOutputs_3.Click, lbl_UserOutputs_4.Click

        Try
            UserOutputsLabel_updateNames()

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Only the first four relay names are shown, although UserOutputs_SetLabelNames can store
    ''' names up to UserRelay16.
    ''' </summary>
    Public Sub UserOutputsLabel_updateNames()
        lbl_UserOutputs_1.Text = My.Settings.UserRelay1
        lbl_UserOutputs_2.Text = My.Settings.UserRelay2
        lbl_UserOutputs_3.Text = My.Settings.UserRelay3
        lbl_UserOutputs_4.Text = My.Settings.UserRelay4
    End Sub

    ''' <summary>
    ''' Reads the output bit mask from register &amp;H2D18, keeps it in GlobalUserOutputState for
    ''' SetUserOutputs, and sets an LED image for each of the 16 bits. Any positive read status
    ''' counts as success here. On failure, the stored mask and the LEDs keep their previous values.
    ''' </summary>
    Public Sub UserOutputs_ReadFromDevice()
        Dim Lcl_Ret_S16 As Short
        Dim RegData As UShort
        Dim ix As Integer
        Try


            MBVariable.SetMBVars(&H2D18, 1, 1)
            Lcl_Ret_S16 = MBVariable.Glb_ReadHoldingRegister()
            If Lcl_Ret_S16 > 0 Then

                RegData = MBVariable.MBRdRegBuf(0)
                GlobalUserOutputState = MBVariable.MBRdRegBuf(0)

                ix = 0

                ' Bit ix drives the picture box numbered ix+1. Numbers without a matching control
                ' in the layout are skipped by SelectUserOutputsControls.
                For ix = 0 To &HF
                    If (((RegData >> (ix And &HF)) And &H1) > 0) Then
                        SelectUserOutputsControls("PctBx_UserOutputs_", ix + 1, 1)
                    Else
                        SelectUserOutputsControls("PctBx_UserOutputs_", ix + 1, 0)
                    End If
                Next

            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Finds the control in TblLayout_UserOutputs whose name is exactly type followed by index, and
    ''' sets its LED image. The Contains test only pre-filters; the exact comparison keeps "_1" from
    ''' matching "_10". The search stops at the first match, and does nothing when no control
    ''' matches.
    ''' </summary>
    Public Sub SelectUserOutputsControls(ByVal type As String, ByVal index As Integer, ByVal state As Integer)
        Dim c As Control
        Dim name1 As String
        Dim name2 As String

        For Each c In TblLayout_UserOutputs.Controls
            If c.Name.ToString.Contains(type) Then

                name1 = type & index.ToString

                name2 = c.Name.ToString

                If name1 = name2 Then
                    Set_UserOutputsState(state, c)
                    Exit Sub
                End If
            End If
        Next

    End Sub


    ''' <summary>
    ''' Any positive State shows the lit LED image, and zero or negative shows the unlit one.
    ''' </summary>
    Public Sub Set_UserOutputsState(ByVal State As Integer, ByRef cntrl As Control)
        Try


            If (State > 0) Then
                cntrl.BackgroundImage = My.Resources.YlwLedYlwOn
            Else
                cntrl.BackgroundImage = My.Resources.YlwLedYlwOff
            End If
        Catch ex As Exception
        End Try
    End Sub
    'set the name of user outputs
    Private Sub UserOutputs_SetLabelNames(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbl_UserOutputs_1.MouseDoubleClick, lbl_UserOutputs_2.MouseDoubleClick, lbl_UserOutputs_3.MouseDoubleClick, lbl_UserOutputs_4.MouseDoubleClick
        ' Double-clicking an output label asks for a new name and stores it under the setting that
        ' matches the number after the 16-character prefix "lbl_UserOutputs_". If the suffix does
        ' not parse, num stays 0, nothing is stored, and the labels are only refreshed.
        Dim ctrl As Control
        Dim num As Integer
        Dim strNum As String
        Dim nameText As String
        Try
            ctrl = DirectCast(sender, Control)
            If ctrl.Name.Length > 16 Then
                strNum = ctrl.Name.ToString.Substring(16, ctrl.Name.ToString.Length - 16)
                num = 0
                Int32.TryParse(strNum, num)
                ' Cancel in InputBox returns an empty string, and then nothing is stored.
                nameText = InputBox(MainControlModule.languageDict("UserOutputName"), "Rainbow Plus")
                ' An empty name typed by the user is treated the same as Cancel. Exit Try also
                ' skips the label refresh.
                If String.IsNullOrEmpty(nameText) Then Exit Try

                Select Case num
                    Case 1
                        My.Settings.UserRelay1 = nameText
                        Exit Select
                    Case 2
                        My.Settings.UserRelay2 = nameText
                        Exit Select
                    Case 3
                        My.Settings.UserRelay3 = nameText
                        Exit Select
                    Case 4
                        My.Settings.UserRelay4 = nameText
                        Exit Select
                    Case 5
                        My.Settings.UserRelay5 = nameText
                        Exit Select
                    Case 6
                        My.Settings.UserRelay6 = nameText
                        Exit Select
                    Case 7
                        My.Settings.UserRelay7 = nameText
                        Exit Select
                    Case 8
                        My.Settings.UserRelay8 = nameText
                        Exit Select
                    Case 9
                        My.Settings.UserRelay9 = nameText
                        Exit Select
                    Case 10
                        My.Settings.UserRelay10 = nameText
                        Exit Select
                    Case 11
                        My.Settings.UserRelay11 = nameText
                        Exit Select
                    Case 12
                        My.Settings.UserRelay12 = nameText
                        Exit Select
                    Case 13
                        My.Settings.UserRelay13 = nameText
                        Exit Select
                    Case 14
                        My.Settings.UserRelay14 = nameText
                        Exit Select
                    Case 15
                        My.Settings.UserRelay15 = nameText
                        Exit Select
                    Case 16
                        My.Settings.UserRelay16 = nameText
                        Exit Select
                End Select
            End If
            UserOutputsLabel_updateNames()
        Catch ex As Exception
        End Try

    End Sub
#End Region
End Class
End Namespace
