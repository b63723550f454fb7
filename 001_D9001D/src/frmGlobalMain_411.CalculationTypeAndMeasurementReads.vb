' These form members poll a meter over Modbus and show the results: each read clears MBRdRegBuf,
' sets the request with SetMBVars, calls Glb_ReadHoldingRegister, and decodes the buffer only when
' the call returns 1. Read_Measurments keeps CurrTrfRatio, VoltTrfRatio and ActRatio up to date.
' Both Convert_ functions read these ratios to choose a scale and unit, so the ratios must be
' loaded before any value is formatted. Decoded values go into the DK411_Measurments and
' DK411_Counters structures and into form labels. Alarm, counter and status reads each fill their
' own labels, and a failed read leaves the earlier text in place.
Imports System.Threading

Namespace D9001D
Partial Public Class frmGlobalMain_411
    Inherits Form

    ''' <summary>
    ''' Formats a raw register value for the given calculation type. tmpDiv is the power of ten to
    ''' divide by (1 is /10, 4 is /10000, 0 is none). tmpRnd clears the low tmpRnd bits before
    ''' dividing. For example, V with VoltTrfRatio 2000 and Value 115003 masks to 115000 and shows
    ''' "11.5kV".
    ''' </summary>
    Private Function Convert_CalcTypeWithType(ByVal Value As Integer, ByVal tmpType As MB411_CalcTypes) As String
        ' tmpDiv and tmpRnd are set by every branch of the first Select and then read by the two
        ' later Selects. That makes the type-specific part only a choice of unit, mask width and
        ' divisor.
        Dim tmpDiv As Integer
        Dim tmpRnd As Integer
        Dim tmpRetStr As String
        Dim tmpNum As Double
        Dim tmpInt As Integer
        Dim tmpUn As String = ""

        Select Case tmpType
            Case MB411_CalcTypes.VOLTt
                tmpUn = "V"
                ' For example, VoltTrfRatio 50 and Value 2304 give tmpDiv 1, so the result is
                ' 230.4 and the text is "230.4V".
                If VoltTrfRatio < 101 Then
                    tmpDiv = 1
                    tmpRnd = 0
                ElseIf VoltTrfRatio < (1001) Then
                    ' For a ratio from 101 to 1000 the value is not scaled, and only its lowest
                    ' bit is cleared. For example, 23001 becomes 23000 and shows as "23000V".
                    tmpDiv = 0
                    tmpRnd = 1
                Else
                    tmpUn = "kV"
                    If VoltTrfRatio < 10001 Then
                        tmpDiv = 4
                        tmpRnd = 2
                    Else
                        ' Above a ratio of 10000 the divisor stays 10000, but three low bits are
                        ' cleared instead of two.
                        tmpDiv = 4
                        tmpRnd = 3
                    End If
                End If
            Case MB411_CalcTypes.CURRNTt
                tmpUn = "A"
                ' Current uses the same bands as voltage, except that every ratio above 1000 shows
                ' kA with two bits cleared.
                If CurrTrfRatio < 101 Then
                    tmpDiv = 1
                    tmpRnd = 0
                ElseIf CurrTrfRatio < (1001) Then
                    tmpDiv = 0
                    tmpRnd = 1
                Else
                    tmpUn = "kA"
                    tmpDiv = 4
                    tmpRnd = 2
                End If

            ' Active, reactive and apparent power share one scale table driven by ActRatio. The
            ' kilo unit set here is swapped for the matching mega unit in the higher bands.
            Case MB411_CalcTypes.kWt, MB411_CalcTypes.kVArt, MB411_CalcTypes.kVAt
                If tmpType = MB411_CalcTypes.kWt Then
                    tmpUn = "kW"
                ElseIf tmpType = MB411_CalcTypes.kVArt Then
                    tmpUn = "kVAr"
                ElseIf tmpType = MB411_CalcTypes.kVAt Then
                    tmpUn = "kVA"
                End If

                ' For example, at ActRatio 100 or below a Value of 12347 is masked to 12346 and
                ' divided by 100, giving "123.46kW".
                If ActRatio < 101 Then
                    tmpDiv = 2
                    tmpRnd = 1
                ElseIf ActRatio < (1001) Then
                    tmpDiv = 0
                    tmpRnd = 2
                ElseIf ActRatio < (10001) Then
                    If tmpType = MB411_CalcTypes.kWt Then
                        tmpUn = "MW"
                    ElseIf tmpType = MB411_CalcTypes.kVArt Then
                        tmpUn = "MVAr"
                    ElseIf tmpType = MB411_CalcTypes.kVAt Then
                        tmpUn = "MVA"
                    End If
                    ' From 1001 to 10000 the value is divided by 100000 with three bits cleared.
                    ' For example, 250007 becomes 250000 and shows as "2.5MW".
                    tmpDiv = 5
                    tmpRnd = 3

                ElseIf ActRatio < (50001) Then
                    If tmpType = MB411_CalcTypes.kWt Then
                        tmpUn = "MW"
                    ElseIf tmpType = MB411_CalcTypes.kVArt Then
                        tmpUn = "MVAr"
                    ElseIf tmpType = MB411_CalcTypes.kVAt Then
                        tmpUn = "MVA"
                    End If
                    ' From 10001 to 50000 the divisor is the same, but four low bits are cleared.
                    tmpDiv = 5
                    tmpRnd = 4
                Else
                    If tmpType = MB411_CalcTypes.kWt Then
                        tmpUn = "MW"
                    ElseIf tmpType = MB411_CalcTypes.kVArt Then
                        tmpUn = "MVAr"
                    ElseIf tmpType = MB411_CalcTypes.kVAt Then
                        tmpUn = "MVA"
                    End If
                    ' A tmpRnd of 5 matches no mask case, and tmpDiv 0 divides by nothing. Above
                    ' 50000 the raw integer is therefore shown with the mega unit.
                    tmpDiv = 0
                    tmpRnd = 5
                End If

            ' Power factor is in thousandths. For example, 985 shows as "0.985 ", with a space in
            ' place of a unit.
            Case MB411_CalcTypes.COSt
                tmpUn = " "
                tmpDiv = 3
                tmpRnd = 0

            Case MB411_CalcTypes.FREQt
                tmpUn = "Hz"
                tmpDiv = 2
                tmpRnd = 0
            Case MB411_CalcTypes.HOURt
                tmpUn = "Hr"
                tmpDiv = 1
                tmpRnd = 0
            Case MB411_CalcTypes.TEMPt
                tmpUn = "°C"
                ' Only the unit text changes here. The number is not converted between scales.
                If UseFahrenheit <> 0 Then tmpUn = "°F"
                tmpDiv = 1
                tmpRnd = 0
            Case MB411_CalcTypes.ONEDOTt
                tmpUn = " "
                tmpDiv = 1
                tmpRnd = 0
            Case MB411_CalcTypes.ONEDWt
                tmpUn = " "
                tmpDiv = 0
                tmpRnd = 1
            Case MB411_CalcTypes.kWht
                tmpUn = "kWh"
                tmpDiv = 0
                tmpRnd = 1
            Case MB411_CalcTypes.kVArht
                tmpUn = "kVArh"
                tmpDiv = 0
                tmpRnd = 1
            ' A rate is shown as the raw integer followed by "%".
            Case MB411_CalcTypes.RATEt
                tmpUn = "%"
                tmpDiv = 0
                tmpRnd = 0
            ' Any other type shows the unmasked, unscaled value with a space as its unit.
            Case Else
                tmpUn = " "
                tmpDiv = 0
                tmpRnd = 0
        End Select

        ' VB reads these hex literals as Integer bit patterns, so &HFFFFFFFE is -2 and the sign is
        ' kept. A negative value moves further from zero: -3 And -2 gives -4.
        Select Case tmpRnd
            Case 1
                tmpInt = Value And &HFFFFFFFE
            Case 2
                tmpInt = Value And &HFFFFFFFC
            Case 3
                tmpInt = Value And &HFFFFFFF8
            Case 4
                tmpInt = Value And &HFFFFFFF0
            Case Else
                tmpInt = Value
        End Select

        ' Every tmpDiv set above is in the range 0 to 5, so one of these cases always runs.
        ' Dividing by a power of ten gives a Double.
        Select Case tmpDiv
            Case 0
                tmpNum = tmpInt
            Case 1
                tmpNum = tmpInt / 10
            Case 2
                tmpNum = tmpInt / 100
            Case 3
                tmpNum = tmpInt / 1000
            Case 4
                tmpNum = tmpInt / 10000
            Case 5
                tmpNum = tmpInt / 100000
        End Select

        ' Convert Number to string.
        tmpRetStr = tmpNum.ToString + tmpUn

        ' The text comes from Double.ToString, which uses the current culture's decimal separator
        ' and drops trailing zeros. For example, 2300 with tmpDiv 1 shows as "230V", not "230.0V".
        Return tmpRetStr

    End Function

    ''' <summary>
    ''' Works like Convert_CalcTypeWithType, but it looks up an integer type code by label index.
    ''' Current and power in their lower bands return at once with exactly two decimals and no bit
    ''' masking.
    ''' </summary>
    Private Function Convert_CalcType(ByVal Value As Integer, ByVal indx As Integer) As String
        Dim tmpDiv As Integer
        Dim tmpRnd As Integer
        Dim tmpRetStr As String
        Dim tmpNum As Double
        Dim tmpInt As Integer
        Dim tmpUn As String = ""
        Dim tmpNxb As Integer
        Dim tmpType As Integer
        ' indx is the label's position in the measurement block, 0 to 26, so Calc_DisplayTypes
        ' needs an entry at every index used.
        tmpType = Calc_DisplayTypes(indx)
        Select Case tmpType

            ' Voltage bands and scaling match the VOLTt branch of Convert_CalcTypeWithType.
            Case 0  ' V
                tmpUn = "V"
                If VoltTrfRatio < 101 Then
                    tmpDiv = 1
                    tmpRnd = 0
                ElseIf VoltTrfRatio < (1001) Then
                    tmpDiv = 0
                    tmpRnd = 1
                Else
                    tmpUn = "kV"
                    If VoltTrfRatio < 10001 Then
                        tmpDiv = 4
                        tmpRnd = 2
                    Else
                        tmpDiv = 4
                        tmpRnd = 3
                    End If
                End If
            Case 1  ' A
                tmpUn = "A"

                ' Both branches below a ratio of 1000 divide by 10, so Value 523 shows "52.30A". A
                ' ratio of exactly 1000 goes to kA here, while the other function keeps amperes up
                ' to 1000. For example, 12500 shows "1.25kA".
                If CurrTrfRatio < 101 Then
                    tmpNum = Value / 10
                    Return String.Format("{0:0.00}", tmpNum) + tmpUn
                ElseIf CurrTrfRatio < (1000) Then
                    tmpNum = Value / 10
                    Return String.Format("{0:0.00}", tmpNum) + tmpUn
                Else
                    tmpUn = "kA"
                    tmpNum = Value / 10000
                    Return String.Format("{0:0.00}", tmpNum) + tmpUn
                End If

            Case 2, 3, 4 ' kW kVAr kVA
                If tmpType = 2 Then
                    tmpUn = "kW"
                ElseIf tmpType = 3 Then
                    tmpUn = "kVAr"
                ElseIf tmpType = 4 Then
                    tmpUn = "kVA"
                End If

                ' There is no separate band at 100 or below here. Every ActRatio up to 1000
                ' divides by 100, so 12345 shows "123.45kW".
                If ActRatio < 1001 Then
                    tmpNum = Value / 100
                    Return String.Format("{0:0.00}", tmpNum) + tmpUn
                ElseIf ActRatio < (10001) Then
                    If tmpType = 2 Then
                        tmpUn = "MW"
                    ElseIf tmpType = 3 Then
                        tmpUn = "MVAr"
                    ElseIf tmpType = 4 Then
                        tmpUn = "MVA"
                    End If

                    ' For example, 250000 divided by 100000 shows as "2.50MW".
                    tmpNum = Value / 100000
                    Return String.Format("{0:0.00}", tmpNum) + tmpUn
                Else
                    If tmpType = 2 Then
                        tmpUn = "MW"
                    ElseIf tmpType = 3 Then
                        tmpUn = "MVAr"
                    ElseIf tmpType = 4 Then
                        tmpUn = "MVA"
                    End If
                    ' Above 10000 the code falls through to the shared path. The value passes
                    ' unmasked and unscaled, with the mega unit.
                    tmpDiv = 0
                    tmpRnd = 5
                End If

            ' Code 5 divides by 1000, the same as COSt.
            Case 5  ' NA
                tmpUn = " "
                tmpDiv = 3
                tmpRnd = 0
            Case 6  ' Hz
                tmpUn = "Hz"
                tmpDiv = 2
                tmpRnd = 0
            Case 7  ' Hours run
                tmpUn = "Hr"
                tmpDiv = 1
                tmpRnd = 0
            Case 11 ' Temperature °C / °F
                tmpUn = "°C"
                If UseFahrenheit <> 0 Then tmpUn = "°F"
                tmpDiv = 1
                tmpRnd = 0
            ' A pulse count is divided by 10, so 57 shows as "5.7 ".
            Case 8 ' Pulse Count
                tmpUn = " "
                tmpDiv = 1
                tmpRnd = 0
            Case 9 ' General Stats
                tmpUn = " "
                tmpDiv = 0
                tmpRnd = 1
            Case 12 ' kWhoura
                tmpUn = "kWh"
                tmpDiv = 0
                tmpRnd = 1
            Case 13 ' kVArHoura
                tmpUn = "kVArh"
                tmpDiv = 0
                tmpRnd = 1
            ' Code 14 divides by 10, so 456 shows as "45.6%". The RATEt branch of the other
            ' function shows the raw value instead.
            Case 14
                tmpUn = "%"
                tmpDiv = 1
                tmpRnd = 0
            Case Else
                tmpUn = " "
                tmpDiv = 0
                tmpRnd = 0
        End Select

        ' The masking is the same as in Convert_CalcTypeWithType. tmpRnd 5 falls to Case Else and
        ' is left unmasked.
        Select Case tmpRnd
            Case 1
                tmpInt = Value And &HFFFFFFFE
            Case 2
                tmpInt = Value And &HFFFFFFFC
            Case 3
                tmpInt = Value And &HFFFFFFF8
            Case 4
                tmpInt = Value And &HFFFFFFF0
            Case Else
                tmpInt = Value
        End Select

        ' There is no /100000 case here, and no branch that reaches this point sets tmpDiv to 5.
        Select Case tmpDiv
            Case 0
                tmpNum = tmpInt
            Case 1
                tmpNum = tmpInt / 10
            Case 2
                tmpNum = tmpInt / 100
            Case 3
                tmpNum = tmpInt / 1000
            Case 4
                tmpNum = tmpInt / 10000
        End Select

        ' Convert Number to string.
        tmpRetStr = tmpNum.ToString + tmpUn

        ' As in the other converter, the number text depends on the current culture and has no
        ' fixed decimals.
        Return tmpRetStr

    End Function

    ''' <summary>
    ''' First, when ParameterRead is False, loads the ratios from the configuration. It then
    ''' overrides them with live ratio registers and reads the measurement block, storing each value
    ''' and showing it on its label.
    ''' </summary>
    Private Sub Read_Measurments()
        Dim tmpRes As Integer
        ' The ratios are rebuilt from the configuration buffer, with the low byte first. For
        ' example, bytes 0xE8 and 0x03 give 1000.
        If ParameterRead = False Then
            ReadFromDevice()

            ' Fix the CT and VT Ratios

            CurrTrfRatio = Convert.ToUInt16(DK411_ConfigBuffer(214)) Or (Convert.ToUInt16(DK411_ConfigBuffer(215)) << 8)
            VoltTrfRatio = Convert.ToUInt16(DK411_ConfigBuffer(216)) Or (Convert.ToUInt16(DK411_ConfigBuffer(217)) << 8)

            ' For example, VoltTrfRatio 100 and CurrTrfRatio 200 give 20000/10 = 2000. Math.Round
            ' rounds halves to even, so 5×5/10 = 2.5 becomes 2, while 3×5/10 = 1.5 becomes 2.
            ActRatio = Math.Round(VoltTrfRatio * CurrTrfRatio / 10)

            ' UpdateIOList runs only after the ratios have been set from the configuration.
            UpdateIOList()
        End If

        ' This waits 50 ms before the next Modbus request and blocks the calling thread.
        Thread.Sleep(50)
        ' Read CT and VT ratio
        Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
        ' Registers 107 and 108 hold the current and voltage ratios. On success they replace the
        ' values taken from the configuration; on failure those values stay.
        SetMBVars(107, 2, 1)
        tmpRes = Glb_ReadHoldingRegister()
        If tmpRes = 1 Then
            CurrTrfRatio = Convert.ToUInt16(MBRdRegBuf(0))
            VoltTrfRatio = Convert.ToUInt16(MBRdRegBuf(1))
            ActRatio = Math.Round(VoltTrfRatio * CurrTrfRatio / 10)
        End If

        ' New Modbus Telegram
        Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
        ' Layout of this block: 32-bit values take two registers each, so offsets step by 2.
        ' Voltages and currents are unsigned. Per-phase and total P, Q and S are signed. Power
        ' factors and frequency are single 16-bit registers at 44..48.
        SetMBVars(&H5000, &H40, &H1)
        ' If the read fails, DK411_Measurments and every label keep their earlier values.
        tmpRes = Glb_ReadHoldingRegister()
        If tmpRes = 1 Then
            ' Values 
            DK411_Measurments.V_R_rms = Convert_MBUshortToUint32(MBRdRegBuf, 0)
            ' Each label passes its own fixed index into Calc_DisplayTypes, so that table, not the
            ' register offset, decides each label's unit and scale. The decoded value is stored in
            ' the structure before it is formatted.
            Lbl_Mains_Val_V_V1N.Text = Convert_CalcType(DK411_Measurments.V_R_rms, 0)
            DK411_Measurments.V_S_rms = Convert_MBUshortToUint32(MBRdRegBuf, 2)
            Lbl_Mains_Val_V_V2N.Text = Convert_CalcType(DK411_Measurments.V_S_rms, 1)
            DK411_Measurments.V_T_rms = Convert_MBUshortToUint32(MBRdRegBuf, 4)
            Lbl_Mains_Val_V_V3N.Text = Convert_CalcType(DK411_Measurments.V_T_rms, 2)
            DK411_Measurments.V_RS_rms = Convert_MBUshortToUint32(MBRdRegBuf, 6)
            Lbl_Mains_Val_V_U12.Text = Convert_CalcType(DK411_Measurments.V_RS_rms, 3)
            DK411_Measurments.V_ST_rms = Convert_MBUshortToUint32(MBRdRegBuf, 8)
            Lbl_Mains_Val_V_U23.Text = Convert_CalcType(DK411_Measurments.V_ST_rms, 4)
            DK411_Measurments.V_TR_rms = Convert_MBUshortToUint32(MBRdRegBuf, 10)
            Lbl_Mains_Val_V_U31.Text = Convert_CalcType(DK411_Measurments.V_TR_rms, 5)
            DK411_Measurments.I_R_rms = Convert_MBUshortToUint32(MBRdRegBuf, 12)
            Lbl_Mains_Val_A_I1.Text = Convert_CalcType(DK411_Measurments.I_R_rms, 6)
            DK411_Measurments.I_S_rms = Convert_MBUshortToUint32(MBRdRegBuf, 14)
            Lbl_Mains_Val_A_I2.Text = Convert_CalcType(DK411_Measurments.I_S_rms, 7)
            DK411_Measurments.I_T_rms = Convert_MBUshortToUint32(MBRdRegBuf, 16)
            Lbl_Mains_Val_A_I3.Text = Convert_CalcType(DK411_Measurments.I_T_rms, 8)
            DK411_Measurments.I_NM_rms = Convert_MBUshortToUint32(MBRdRegBuf, 18)
            Lbl_Mains_Val_A_NCur.Text = Convert_CalcType(DK411_Measurments.I_NM_rms, 9)
            ' From offset 20 onward the pairs are decoded as signed 32-bit values, so negative
            ' power flow keeps its sign through formatting.
            DK411_Measurments.P_R = Convert_MBUshortToInt32(MBRdRegBuf, 20)
            Lbl_Mains_Val_kW_V1.Text = Convert_CalcType(DK411_Measurments.P_R, 10)
            DK411_Measurments.P_S = Convert_MBUshortToInt32(MBRdRegBuf, 22)
            Lbl_Mains_Val_kW_V2.Text = Convert_CalcType(DK411_Measurments.P_S, 11)
            DK411_Measurments.P_T = Convert_MBUshortToInt32(MBRdRegBuf, 24)
            Lbl_Mains_Val_kW_V3.Text = Convert_CalcType(DK411_Measurments.P_T, 12)
            DK411_Measurments.MainTotalP = Convert_MBUshortToInt32(MBRdRegBuf, 26)
            Lbl_Mains_Val_kW_Tot.Text = Convert_CalcType(DK411_Measurments.MainTotalP, 13)
            DK411_Measurments.Q_R = Convert_MBUshortToInt32(MBRdRegBuf, 28)
            Lbl_Mains_Val_kVAr_V1.Text = Convert_CalcType(DK411_Measurments.Q_R, 14)
            DK411_Measurments.Q_S = Convert_MBUshortToInt32(MBRdRegBuf, 30)
            Lbl_Mains_Val_kVAr_V2.Text = Convert_CalcType(DK411_Measurments.Q_S, 15)
            DK411_Measurments.Q_T = Convert_MBUshortToInt32(MBRdRegBuf, 32)
            Lbl_Mains_Val_kVAr_V3.Text = Convert_CalcType(DK411_Measurments.Q_T, 16)
            DK411_Measurments.MainTotalQ = Convert_MBUshortToInt32(MBRdRegBuf, 34)
            Lbl_Mains_Val_kVAr_Tot.Text = Convert_CalcType(DK411_Measurments.MainTotalQ, 17)
            DK411_Measurments.S_R = Convert_MBUshortToInt32(MBRdRegBuf, 36)
            Lbl_Mains_Val_kVA_V1.Text = Convert_CalcType(DK411_Measurments.S_R, 18)
            DK411_Measurments.S_S = Convert_MBUshortToInt32(MBRdRegBuf, 38)
            Lbl_Mains_Val_kVA_V2.Text = Convert_CalcType(DK411_Measurments.S_S, 19)
            DK411_Measurments.S_T = Convert_MBUshortToInt32(MBRdRegBuf, 40)
            Lbl_Mains_Val_kVA_V3.Text = Convert_CalcType(DK411_Measurments.S_T, 20)
            DK411_Measurments.MainTotalS = Convert_MBUshortToInt32(MBRdRegBuf, 42)
            Lbl_Mains_Val_kVA_Tot.Text = Convert_CalcType(DK411_Measurments.MainTotalS, 21)
            ' The power factors and frequency are single registers, so the offset now steps by 1,
            ' and each value is decoded as a signed 16-bit number.
            DK411_Measurments.CosR = Convert_MBUshortToInt16(MBRdRegBuf, 44)
            Lbl_Mains_Val_Pf_V1.Text = Convert_CalcType(DK411_Measurments.CosR, 22)
            DK411_Measurments.CosS = Convert_MBUshortToInt16(MBRdRegBuf, 45)
            Lbl_Mains_Val_Pf_V2.Text = Convert_CalcType(DK411_Measurments.CosS, 23)
            DK411_Measurments.CosT = Convert_MBUshortToInt16(MBRdRegBuf, 46)
            Lbl_Mains_Val_Pf_V3.Text = Convert_CalcType(DK411_Measurments.CosT, 24)
            DK411_Measurments.MainTotalCos = Convert_MBUshortToInt16(MBRdRegBuf, 47)
            Lbl_Mains_Val_Pf_Tot.Text = Convert_CalcType(DK411_Measurments.MainTotalCos, 25)
            DK411_Measurments.MainFreq = Convert_MBUshortToInt16(MBRdRegBuf, 48)
            Lbl_Mains_Val_Hz_NA.Text = Convert_CalcType(DK411_Measurments.MainFreq, 26)
        End If
    End Sub

    ''' <summary>
    ''' Reads 18 registers from &amp;H5B90, then shows the decoded alarm and input-alarm text on one
    ''' label and the warning text on another.
    ''' </summary>
    Private Sub Read_Alarms()
        Dim tmpRes As Integer
        Dim tmpStr As String
        Dim tmpAl As UInt32
        Dim tmpWr As UInt32
        Dim tmpUSht As UInt16

        Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
        SetMBVars(&H5B90, &H12, &H1)
        tmpRes = Glb_ReadHoldingRegister()
        If tmpRes = 1 Then
            ' Registers 0–1 hold the alarm bits, 2–3 the warning bits and register 16 the input
            ' alarms. Registers 4–15 and 17 are read but not used.
            tmpAl = Convert_MBUshortToUint32(MBRdRegBuf, 0)
            tmpWr = Convert_MBUshortToUint32(MBRdRegBuf, 2)
            tmpUSht = MBRdRegBuf(16)
            ' The alarm label gets two lines: the general alarms, then the input alarms.
            tmpStr = Resolve_EventAlarm(tmpAl) + vbNewLine + Resolve_EventInputAlarm(tmpUSht)
            Lbl_Alarm_Val_Alarm.Text = tmpStr

            Lbl_Alarm_Val_Wrn.Text = Resolve_EventWarning(tmpWr)
        End If
    End Sub

    ''' <summary>
    ''' The first block holds energy, daily and input counters. Offsets 8-9 and 18-37 are not read.
    ''' </summary>
    Private Sub Read_Counters()
        Dim tmpStart As Integer
        Dim tmpRes As Integer
        ' &HAC (172) is the second block's offset from &H3000, so that block starts at &H30AC.
        tmpStart = &HAC
        ' New Modbus Telegram
        Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
        ' The first block is 48 registers. If it fails, DK411_Counters keeps its earlier energy
        ' values, and the second block is still requested.
        SetMBVars(&H3000, &H30, &H1)
        tmpRes = Glb_ReadHoldingRegister()
        If tmpRes = 1 Then
            With DK411_Counters
                .kWh1_Import = Convert_MBUshortToUint32(MBRdRegBuf, 0)
                .kWh1_Export = Convert_MBUshortToUint32(MBRdRegBuf, 2)
                .kVArh1_Inductive = Convert_MBUshortToUint32(MBRdRegBuf, 4)
                .kVArh1_Capacitive = Convert_MBUshortToUint32(MBRdRegBuf, 6)
                .kWh2_Import = Convert_MBUshortToUint32(MBRdRegBuf, 10)
                .kWh2_Export = Convert_MBUshortToUint32(MBRdRegBuf, 12)
                .kVArh2_Inductiv = Convert_MBUshortToUint32(MBRdRegBuf, 14)
                .kVArh2_Capacitive = Convert_MBUshortToUint32(MBRdRegBuf, 16)
                .Daily_kWh = Convert_MBUshortToUint32(MBRdRegBuf, 38)
                .Daily_kVArhI = Convert_MBUshortToUint32(MBRdRegBuf, 40)
                .Daily_kVArhC = Convert_MBUshortToUint32(MBRdRegBuf, 42)
                .InputCounters(0) = Convert_MBUshortToUint32(MBRdRegBuf, 44)
                .InputCounters(1) = Convert_MBUshortToUint32(MBRdRegBuf, 46)

            End With
        End If

        Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
        ' The second block is 64 registers of demand values followed by minimum and maximum
        ' values.
        SetMBVars(&H3000 + tmpStart, &H40, &H2)
        tmpRes = Glb_ReadHoldingRegister()
        If tmpRes = 1 Then
            With DK411_Counters
                .Demand_I = Convert_MBUshortToUint32(MBRdRegBuf, 0)
                .Demand_I2 = Convert_MBUshortToUint32(MBRdRegBuf, 2)
                .Demand_I3 = Convert_MBUshortToUint32(MBRdRegBuf, 4)
                .Demand_Io = Convert_MBUshortToUint32(MBRdRegBuf, 6)
                .Demand_kW = Convert_MBUshortToUint32(MBRdRegBuf, 8)
                .Demand_kVAr = Convert_MBUshortToUint32(MBRdRegBuf, 10)
                .Min_V1 = Convert_MBUshortToUint32(MBRdRegBuf, 12)
                .Min_V2 = Convert_MBUshortToUint32(MBRdRegBuf, 14)
                .Min_V3 = Convert_MBUshortToUint32(MBRdRegBuf, 16)
                .Min_U12 = Convert_MBUshortToUint32(MBRdRegBuf, 18)
                .Min_U23 = Convert_MBUshortToUint32(MBRdRegBuf, 20)
                .Min_U32 = Convert_MBUshortToUint32(MBRdRegBuf, 22)
                .Min_I1 = Convert_MBUshortToUint32(MBRdRegBuf, 24)
                .Min_I2 = Convert_MBUshortToUint32(MBRdRegBuf, 26)
                .Min_I3 = Convert_MBUshortToUint32(MBRdRegBuf, 28)
                .Min_Io = Convert_MBUshortToUint32(MBRdRegBuf, 30)
                .Min_Frq = Convert_MBUshortToUint32(MBRdRegBuf, 32)
                .Min_kW_Im = Convert_MBUshortToUint32(MBRdRegBuf, 34)
                .Min_kW_Ex = Convert_MBUshortToUint32(MBRdRegBuf, 36)
                .Min_kVAr_Ind = Convert_MBUshortToUint32(MBRdRegBuf, 38)
                .Min_kVAr_Cap = Convert_MBUshortToUint32(MBRdRegBuf, 40)
                .Max_V1 = Convert_MBUshortToUint32(MBRdRegBuf, 42)
                .Max_V2 = Convert_MBUshortToUint32(MBRdRegBuf, 44)
                .Max_V3 = Convert_MBUshortToUint32(MBRdRegBuf, 46)
                .Max_U12 = Convert_MBUshortToUint32(MBRdRegBuf, 48)
                .Max_U23 = Convert_MBUshortToUint32(MBRdRegBuf, 50)
                .Max_U32 = Convert_MBUshortToUint32(MBRdRegBuf, 52)
                .Max_I1 = Convert_MBUshortToUint32(MBRdRegBuf, 54)
                .Max_I2 = Convert_MBUshortToUint32(MBRdRegBuf, 56)
                .Max_I3 = Convert_MBUshortToUint32(MBRdRegBuf, 58)
                .Max_Io = Convert_MBUshortToUint32(MBRdRegBuf, 60)
                .Max_Frq = Convert_MBUshortToUint32(MBRdRegBuf, 62)
                .Max_kW_Im = Convert_MBUshortToUint32(MBRdRegBuf, 64)
                .Max_kW_Ex = Convert_MBUshortToUint32(MBRdRegBuf, 66)
                .Max_kVAr_Ind = Convert_MBUshortToUint32(MBRdRegBuf, 68)
                .Max_kVAr_Cap = Convert_MBUshortToUint32(MBRdRegBuf, 70)
            End With
            ' The display refreshes only when the second block succeeds. First-block values
            ' updated on their own stay hidden until a later successful cycle.
            Update_CounterValues()
        End If
    End Sub

    ''' <summary>
    ''' Reads four status registers and sets the Ethernet, GPRS and USB host indicators from single
    ''' bits. Any exception is caught here.
    ''' </summary>
    Private Sub Read_OutputFlags()
        Dim tmpRes As Integer
        Try
            Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
            SetMBVars(&H5BD0, &H4, &H1)
            tmpRes = Glb_ReadHoldingRegister()
            ' All three states come from the 32-bit value in registers 0–1: bit 19 is Ethernet,
            ' bit 20 is GPRS and bit 24 is the USB host. Registers 2–3 are read but unused.
            If tmpRes = 1 Then

                ' Ethernet Status
                If ((Convert_MBUshortToUint32(MBRdRegBuf, 0) >> 19) And &H1) = 0 Then
                    Lbl_ConnSta_Val_Ethernet.Text = "Unplug"
                    Lbl_ConnSta_Val_Ethernet.BackColor = Color.Red
                Else
                    Lbl_ConnSta_Val_Ethernet.Text = "Plug"
                    Lbl_ConnSta_Val_Ethernet.BackColor = Color.Green
                End If
                ' GPRS Status
                If ((Convert_MBUshortToUint32(MBRdRegBuf, 0) >> 20) And &H1) = 0 Then
                    Lbl_ConnSta_Val_GPRS.Text = "Inactive"
                    Lbl_ConnSta_Val_GPRS.BackColor = Color.Red
                Else
                    Lbl_ConnSta_Val_GPRS.Text = "Active"
                    Lbl_ConnSta_Val_GPRS.BackColor = Color.Green
                End If

                ' USB HOST Status

                If ((Convert_MBUshortToUint32(MBRdRegBuf, 0) >> 24) And &H1) = 0 Then

                    ' A clear bit 24 shows the red LED image, and a set bit shows the green one.
                    PctBx_ConnSta_Val_UsbHost.BackgroundImage = My.Resources.RedLedRedOn
                Else
                    PctBx_ConnSta_Val_UsbHost.BackgroundImage = My.Resources.GrnLedGrnOn
                End If

            End If


        Catch ex As Exception
            ' The exception is swallowed, and the user sees it only when DebugMode is True. The
            ' indicators keep whatever state they last had.
            If DebugMode = True Then MessageBox.Show(ex.Message + vbNewLine + "frmGlobalMain_411\Read_OutputFlags()", MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
End Namespace
