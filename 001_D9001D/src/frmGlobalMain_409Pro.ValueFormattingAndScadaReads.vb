' Turns raw meter register readings into display text and fills the form's labels, counters,
' alarms and warnings. Read_Measurments loads the voltage and current transformer ratios from the
' configuration buffer while ParameterRead is False and derives ActRatio from them. It then reads
' one register block and passes each value, with its position, to Convert_CalcType, which takes
' the unit and scale from Calc_DisplayTypes and those ratios and trims digits through
' funcDontWrite. Read_Alarms and Read_Counters share the same buffer, MBRdRegBuf: each read clears
' it, sets the request with SetMBVars and calls Glb_ReadHoldingRegister, and the buffer is used
' only when that call returns 1.
Imports D9001D.MBVariable

Namespace D9001D
Partial Public Class frmGlobalMain_409Pro
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns a scaled value with its unit appended. Calc_DisplayTypes(indx) picks the unit, nDec
    ''' (how many decimal places to shift into the raw integer) and nAdj (how many trailing
    ''' characters to drop afterwards). The transformer ratios move both values, so they must be
    ''' loaded before this is called.
    ''' </summary>
    Private Function Convert_CalcType(ByVal Value As Integer, ByVal indx As Integer) As String
        Dim nDec As Integer
        Dim nAdj As Integer
        Dim MsgMeasurments As String

        Dim UnitText As String
        Dim nDecimals As Double

        Dim RndSize As Double

        ' Both texts start empty so the result is defined when no case below sets them.
        UnitText = ""
        MsgMeasurments = ""

        'Select the measurment type
        Select Case Calc_DisplayTypes(indx)

            Case 0 ' enNoneScaleVolt
                UnitText = "V"
                ' Example: with a ratio under 101, a raw 2301 becomes 230.1 and nAdj 0 leaves it
                ' whole, giving "230.1V".
                If VoltTrfRatio < 101 Then
                    nDec = 1 ' One decimal
                    nAdj = 0
                ElseIf VoltTrfRatio < 1001 Then
                    nDec = 0
                    nAdj = 1
                Else
                    ' From ratio 1001 the unit changes to kV and four decimals are shifted in.
                    ' Example: raw 123456 becomes "12.3456", and dropping 2 characters gives
                    ' "12.34kV". Above 10000 three characters are dropped, giving "12.3kV".
                    UnitText = "kV"
                    If VoltTrfRatio < 10001 Then
                        nDec = 4
                        nAdj = 2
                    Else
                        nDec = 4
                        nAdj = 3
                    End If
                End If

            Case 1 ' enNoneScaleCurr
                UnitText = "A"
                If CurrTrfRatio < 101 Then
                    nDec = 1
                    nAdj = 0
                ElseIf CurrTrfRatio < 1001 Then
                    nDec = 0
                    nAdj = 1
                Else
                    ' kA follows the same pattern as kV: raw 123456 is shown as "12.34kA".
                    UnitText = "kA"
                    nDec = 4
                    nAdj = 2
                End If

            Case 4, 3, 2
                ' Types 2, 3 and 4 use the same scaling and differ only in unit text. From
                ' ActRatio 1001 the k prefix becomes M.
                If Calc_DisplayTypes(indx) = 2 Then
                    UnitText = "kW"
                ElseIf Calc_DisplayTypes(indx) = 3 Then
                    UnitText = "kVAr"
                ElseIf Calc_DisplayTypes(indx) = 4 Then
                    UnitText = "kVA"
                End If
                ' Example: with ActRatio under 101, a raw 1234 becomes "12.34", and dropping one
                ' character gives "12.3kW". Between 101 and 1000, raw 12345 loses two digits and
                ' shows "123kW".
                If ActRatio < 101 Then
                    nDec = 2
                    nAdj = 1
                ElseIf ActRatio < 1001 Then
                    nDec = 0
                    nAdj = 2
                ElseIf ActRatio < 10001 Then
                    If Calc_DisplayTypes(indx) = 2 Then
                        UnitText = "MW"
                    ElseIf Calc_DisplayTypes(indx) = 3 Then
                        UnitText = "MVAr"
                    ElseIf Calc_DisplayTypes(indx) = 4 Then
                        UnitText = "MVA"
                    End If
                    ' Example: raw 1234567 becomes "12.34567", and dropping three characters gives
                    ' "12.34MW".
                    nDec = 5
                    nAdj = 3
                ElseIf ActRatio < 100001 Then
                    If Calc_DisplayTypes(indx) = 2 Then
                        UnitText = "MW"
                    ElseIf Calc_DisplayTypes(indx) = 3 Then
                        UnitText = "MVAr"
                    ElseIf Calc_DisplayTypes(indx) = 4 Then
                        UnitText = "MVA"
                    End If
                    nDec = 5
                    nAdj = 4
                Else
                    If Calc_DisplayTypes(indx) = 2 Then
                        UnitText = "MW"
                    ElseIf Calc_DisplayTypes(indx) = 3 Then
                        UnitText = "MVAr"
                    ElseIf Calc_DisplayTypes(indx) = 4 Then
                        UnitText = "MVA"
                    End If
                    ' No decimals are shifted here. Dropping five digits from raw 1234567 leaves
                    ' "12MW".
                    nDec = 0
                    nAdj = 5
                End If

            Case 5
                UnitText = " "
                nDec = 3
                nAdj = 0

            Case 6 'enHz
                UnitText = "Hz"
                nDec = 2
                nAdj = 0

            Case 7 'enH
                UnitText = "h"
                nDec = 1
                nAdj = 0

            Case 11 'enTemp
                UnitText = "°C"
                ' Only the unit text changes with UseFahrenheit. The value is shown as read.
                If UseFahrenheit <> 0 Then UnitText = "°F"
                nDec = 1
                nAdj = 0

            Case 8 'None.   Return xxx 
                UnitText = " "
                nDec = 1
                nAdj = 0

            Case 9 'None.   Return xx.x 
                UnitText = " "
                ' This drops the last digit without rounding: raw 1237 shows as "123".
                nDec = 0
                nAdj = 1

            Case 12  'Add Tariff & Alarm Counters For Smart-Meters [Rem04052020]
                UnitText = "kWh"
                nDec = 1
                nAdj = 0

            Case 13
                UnitText = "kVArh"
                nDec = 1
                nAdj = 0

            Case 14
                UnitText = "%"
                nDec = 1
                nAdj = 0
            Case Else

                ' Unlisted types show the raw integer unchanged, followed by a space.
                UnitText = " "
                nDec = 0
                nAdj = 0
        End Select

        ' Adjust the decimals after K Setting
        Select Case nDec

            Case 0
                ' Formatting happens before trimming, so the character cut below counts decimal
                ' separator and digits alike.
                nDecimals = Value
                MsgMeasurments = nDecimals.ToString

            Case 1
                nDecimals = Value / 10
                ' The "#" pattern prints no leading zero, so 5 becomes ".5". The later parse still
                ' reads this as 0.5.
                MsgMeasurments = nDecimals.ToString("#.0")

            Case 2
                nDecimals = Value / 100
                MsgMeasurments = nDecimals.ToString("#.00")

            Case 3
                nDecimals = Value / 1000
                MsgMeasurments = nDecimals.ToString("#.000")

            Case 4
                nDecimals = Value / 10000
                MsgMeasurments = nDecimals.ToString("#.0000")

            Case 5
                nDecimals = Value / 100000
                MsgMeasurments = nDecimals.ToString("#.00000")

        End Select

        ' nAdj values 1 to 5 cut that many characters from the formatted text. Any other value
        ' keeps the numeric value unchanged.
        Select Case nAdj

            Case 1
                RndSize = funcDontWrite(MsgMeasurments, 1)
            Case 2
                RndSize = funcDontWrite(MsgMeasurments, 2)
            Case 3
                RndSize = funcDontWrite(MsgMeasurments, 3)
            Case 4
                RndSize = funcDontWrite(MsgMeasurments, 4)
            Case 5
                RndSize = funcDontWrite(MsgMeasurments, 5)
            Case Else
                ' Only the numeric value is kept here, so zeros added by the format are lost: a
                ' frequency of 5000 becomes 50 and shows as "50Hz", not "50.00Hz".
                RndSize = nDecimals

        End Select

        ' The unit is appended with no space. Cases whose unit text is " " end with a trailing
        ' space.
        Convert_CalcType = RndSize.ToString + UnitText

    End Function

    ''' <summary>
    ''' Cuts caseValue characters from the default string form of a number and parses the rest. If
    ''' the cut leaves only "-", the input is returned unchanged instead of 0.
    ''' </summary>
    Private Function funcDontWr(ByVal tmpValue As Double, ByVal caseValue As Integer) As Double
        Dim tmpValueString As String
        Dim tmpLenght As Integer

        tmpValueString = Convert.ToString(tmpValue)
        tmpLenght = tmpValueString.Length
        ' caseValue must not exceed the length of the text, because nothing limits the Substring
        ' length here.
        tmpValueString = tmpValueString.Substring(0, tmpLenght - caseValue)

        If tmpValueString = "" Then
            funcDontWr = 0
        ElseIf tmpValueString = "-" Then
            funcDontWr = tmpValue
        Else
            funcDontWr = Convert.ToDouble(tmpValueString)
        End If

    End Function


    ''' <summary>
    ''' Text with no more than caseValue characters leaves nothing after the cut.
    ''' If nothing is left the result is 0, and so if only "-" is left:
    ''' "-5" cut by one returns 0.
    ''' </summary>
    Private Function funcDontWrite(ByRef tmpValueString As String, ByVal caseValue As Integer) As Double
        Dim tmpLenght As Integer
        Dim tmpCutString As String

        tmpLenght = tmpValueString.Length
        ' This truncates and does not round: "12.3456" cut by 2 gives 12.34, not 12.35, and
        ' "-12.3456" gives -12.34. The caller's string is passed ByRef but is never reassigned.
        tmpCutString = tmpValueString.Substring(0, Math.Max(0, tmpLenght - caseValue))

        If tmpCutString = "" Then
            funcDontWrite = 0
        ElseIf tmpCutString = "-" Then
            funcDontWrite = 0
        Else
            funcDontWrite = Convert.ToDouble(tmpCutString)
        End If

    End Function

    ''' <summary>
    ''' Refreshes every mains measurement label from a single read of 64 registers starting at
    ''' 0x5000. If the read does not return 1, the labels keep their previous text.
    ''' </summary>
    Private Sub Read_Measurments()
        Dim StartAddr As Integer = &H5000

        Dim returnValue As Integer

        If ParameterRead = False Then

            ReadFromDevice()
            ' The ratios are taken from bytes 138–139 (current) and 140–141 (voltage) of
            ' DK124_ConfigBuffer after ReadFromDevice has run. They set the unit and decimal
            ' choices in Convert_CalcType.
            CurrTrfRatio = CInt(bytesToInt(DK124_ConfigBuffer(138), DK124_ConfigBuffer(139)))
            VoltTrfRatio = CInt(bytesToInt(DK124_ConfigBuffer(140), DK124_ConfigBuffer(141)))
            ' Example: a voltage ratio of 100 and a current ratio of 50 give 5000 / 10 = 500, so
            ' power values fall in the 101–1000 band.
            ActRatio = CInt((VoltTrfRatio * CurrTrfRatio) / (10))
            UpdateIOList()

        End If

        ' The shared buffer is cleared so that no words from an earlier read remain in it.
        Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
        SetMBVars(StartAddr, 64, 1)
        returnValue = Glb_ReadHoldingRegister()
        If returnValue = 1 Then

            DK411_Measurments.V_R_rms = Convert_MBUshortToUint32(MBRdRegBuf, 0)
            ' The second argument of Convert_CalcType selects the Calc_DisplayTypes entry. The
            ' indexes run 0 to 26 in label order, so that table must follow the same order.
            Lbl_Mains_Val_V_V1N.Text = Convert_CalcType(DK411_Measurments.V_R_rms, 0)

            ' Each 32-bit value takes two registers, so offsets advance by 2.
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

            ' Offsets 20–21 are skipped. From here the register pairs are read as signed, so
            ' import and export power can show a negative sign.
            DK411_Measurments.P_R = CInt(Convert_MBUshortToInt32(MBRdRegBuf, 22))
            Lbl_Mains_Val_kW_V1.Text = Convert_CalcType(DK411_Measurments.P_R, 10)

            DK411_Measurments.P_S = CInt(Convert_MBUshortToInt32(MBRdRegBuf, 24))
            Lbl_Mains_Val_kW_V2.Text = Convert_CalcType(DK411_Measurments.P_S, 11)

            DK411_Measurments.P_T = CInt(Convert_MBUshortToInt32(MBRdRegBuf, 26))
            Lbl_Mains_Val_kW_V3.Text = Convert_CalcType(DK411_Measurments.P_T, 12)

            DK411_Measurments.MainTotalP = CInt(Convert_MBUshortToInt32(MBRdRegBuf, 28))
            Lbl_Mains_Val_kW_Tot.Text = Convert_CalcType(DK411_Measurments.MainTotalP, 13)

            ' Reactive power keeps the sign of the signed register pair.
            DK411_Measurments.Q_R = CInt(Convert_MBUshortToInt32(MBRdRegBuf, 30))
            Lbl_Mains_Val_kVAr_V1.Text = Convert_CalcType(DK411_Measurments.Q_R, 14)

            DK411_Measurments.Q_S = CInt(Convert_MBUshortToInt32(MBRdRegBuf, 32))
            Lbl_Mains_Val_kVAr_V2.Text = Convert_CalcType(DK411_Measurments.Q_S, 15)

            DK411_Measurments.Q_T = CInt(Convert_MBUshortToInt32(MBRdRegBuf, 34))
            Lbl_Mains_Val_kVAr_V3.Text = Convert_CalcType(DK411_Measurments.Q_T, 16)

            DK411_Measurments.MainTotalQ = CInt(Convert_MBUshortToInt32(MBRdRegBuf, 36))
            Lbl_Mains_Val_kVAr_Tot.Text = Convert_CalcType(DK411_Measurments.MainTotalQ, 17)

            ' Apparent power is read through the signed converter and then stored unsigned.
            DK411_Measurments.S_R = CUInt(Convert_MBUshortToInt32(MBRdRegBuf, 38))
            Lbl_Mains_Val_kVA_V1.Text = Convert_CalcType(DK411_Measurments.S_R, 18)

            DK411_Measurments.S_S = CUInt(Convert_MBUshortToInt32(MBRdRegBuf, 40))
            Lbl_Mains_Val_kVA_V2.Text = Convert_CalcType(DK411_Measurments.S_S, 19)

            DK411_Measurments.S_T = CUInt(Convert_MBUshortToInt32(MBRdRegBuf, 42))
            Lbl_Mains_Val_kVA_V3.Text = Convert_CalcType(DK411_Measurments.S_T, 20)

            DK411_Measurments.MainTotalS = CUInt(Convert_MBUshortToInt32(MBRdRegBuf, 44))
            Lbl_Mains_Val_kVA_Tot.Text = Convert_CalcType(DK411_Measurments.MainTotalS, 21)

            ' Power factor and frequency take one register each, so the offsets 46 to 50 advance
            ' by 1.
            DK411_Measurments.CosR = CShort(Convert_MBUshortToInt16(MBRdRegBuf, 46))

            Lbl_Mains_Val_Pf_V1.Text = Convert_CalcType(DK411_Measurments.CosR, 22)

            DK411_Measurments.CosS = CShort(Convert_MBUshortToInt16(MBRdRegBuf, 47))
            Lbl_Mains_Val_Pf_V2.Text = Convert_CalcType(DK411_Measurments.CosS, 23)

            DK411_Measurments.CosT = CShort(Convert_MBUshortToInt16(MBRdRegBuf, 48))
            Lbl_Mains_Val_Pf_V3.Text = Convert_CalcType(DK411_Measurments.CosT, 24)

            DK411_Measurments.MainTotalCos = CShort(Convert_MBUshortToInt16(MBRdRegBuf, 49))
            Lbl_Mains_Val_Pf_Tot.Text = Convert_CalcType(DK411_Measurments.MainTotalCos, 25)

            ' Frequency is stored unsigned.
            DK411_Measurments.MainFreq = CUShort(Convert_MBUshortToInt16(MBRdRegBuf, 50))
            Lbl_Mains_Val_Hz_NA.Text = Convert_CalcType(DK411_Measurments.MainFreq, 26)

        End If


    End Sub

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' Name: Read_Alarms
    ' 
    ' Date: 27-06-2013
    ' 
    ' Functions Called: Convert_MBUshortToUint32
    '                   Resolve_EventAlarm
    '                   Resolve_EventWarning 
    '                  
    '
    ' Description: 
    ' This subroutine reads the Alarms and the Warnings 
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub Read_Alarms()
        ' Alarm and warning words are each read as a two-register 32-bit value and turned into
        ' label text by their resolve functions. The two reads are independent, so one can fail
        ' while the other still updates its label.
        Dim tmp_event As UInt32
        Dim tmp_FuncReturn As String


        Dim returnValue As Integer

        Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)

        ' Alarm words are read from address 0x5372.
        SetMBVars(&H5372, 2, 1)
        returnValue = Glb_ReadHoldingRegister()
        If returnValue = 1 Then

            tmp_event = Convert_MBUshortToUint32(MBRdRegBuf, 0)
            tmp_FuncReturn = Resolve_EventAlarm(tmp_event)
            Lbl_Alarm_Val_Alarm.Text = tmp_FuncReturn

        End If


        Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)

        ' The buffer is cleared again so the warning word starts empty. Warning words are read
        ' from 0x5371.
        SetMBVars(&H5371, 2, 1)
        returnValue = Glb_ReadHoldingRegister()
        If returnValue = 1 Then
            tmp_event = Convert_MBUshortToUint32(MBRdRegBuf, 0)
            tmp_FuncReturn = Resolve_EventWarning(tmp_event)
            Lbl_Alarm_Val_Wrn.Text = tmp_FuncReturn


        End If

    End Sub


    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' Name: Read_Counters
    ' 
    ' Date: 16-01-2014
    ' 
    ' Functions Called: Convert_MBUshortToInt32
    '                   Convert_MBUshortToUint32
    '                   Update_CounterValues
    '                  
    '
    ' Description: 
    '   Read the Counters & Demand 
    '
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub Read_Counters()
        Dim returnValue As Integer

        ' Demand and minimum/maximum registers start 40 registers after the 0x3000 energy block.
        Dim DemandOffset As Integer = 40

        Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
        ' Reads 0x14 (20) registers of energy counters.
        SetMBVars(&H3000, CInt(&H14), 1)

        returnValue = Glb_ReadHoldingRegister()
        If returnValue = 1 Then
            With DK411_Counters
                .kWh1_Import = Convert_MBUshortToUint32(MBRdRegBuf, 0)
                .kWh1_Export = Convert_MBUshortToUint32(MBRdRegBuf, 2)
                .kVArh1_Inductive = Convert_MBUshortToUint32(MBRdRegBuf, 4)
                .kVArh1_Capacitive = Convert_MBUshortToUint32(MBRdRegBuf, 6)
                ' Offsets 8–9 are skipped between the two sets of counters. Offsets 18–19 are not
                ' read.
                .kWh2_Import = Convert_MBUshortToUint32(MBRdRegBuf, 10)
                .kWh2_Export = Convert_MBUshortToUint32(MBRdRegBuf, 12)
                .kVArh2_Inductiv = Convert_MBUshortToUint32(MBRdRegBuf, 14)
                .kVArh2_Capacitive = Convert_MBUshortToUint32(MBRdRegBuf, 16)
            End With
        End If

        'Read the Demand Counters for Smart-Meters [Rem06042020]

        Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
        ' This read passes 2 as the last SetMBVars argument, where the other reads pass 1.
        SetMBVars(&H3000 + DemandOffset, CInt(&H40), 2)

        returnValue = Glb_ReadHoldingRegister()
        If returnValue = 1 Then
            With DK411_Counters
                ' Each demand, minimum and maximum value is a 32-bit pair, in order: demand, then
                ' minimums, then maximums.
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
            ' Update_CounterValues runs only when this second read succeeds. If it fails, the
            ' energy counters stored above are not pushed to the display in this call.
            Update_CounterValues()
        End If

    End Sub


End Class
End Namespace
