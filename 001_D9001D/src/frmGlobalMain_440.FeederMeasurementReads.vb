' Unpacks one polling cycle's register arrays into twelve per-feeder measurement objects and the
' matching feeder state objects held by the form. Each Read_Fn routine receives the same two
' UInt16 arrays: one holding voltage, current and CL blocks, and one holding P, Q and S power
' blocks. It picks out its own feeder's words by adding a fixed offset of 6 words per feeder in
' the first array and 8 words per feeder in the second. Every value is assembled from two adjacent
' words through Convert_MBUint32FloatBigEndian. Inside a routine all fields are written first,
' then UpdateValues is called, and only then are the voltages and currents copied into the feeder
' state object. Each routine reads only the two arrays and writes only its own FnDkMeasurement440
' and FnDkFiderState440 fields, so the shown code requires no particular order among the twelve
' routines.
Option Explicit On
Imports D9001D.DataCollection
Imports D9001D.Measurement
Imports D9001D.DataExchange
Imports D9001D.SerialCommunication
Imports D9001D.SQLiteDatabaseHandler
Imports DK_MultiControls

Namespace D9001D
Partial Public Class frmGlobalMain_440
    Inherits Form

#Region "MCU AC Measurements Objects"
    '**********************AC MEASUREMENTS OBJECT**************************

#End Region


#Region "MCU Fider States Objects"
    '*********************MCU FIDER STATES OBJECTS********************************


#End Region

    ''' <summary>
    ''' Both arrays are only read, never written. For this feeder measurementsArray must reach index
    ''' 261, because CL_3 uses words 260 and 261, and measurementsPowerArr must reach index 223 for
    ''' SL_3. A shorter array throws IndexOutOfRangeException partway through, which leaves the
    ''' fields assigned before the failure updated and skips UpdateValues; a Nothing array fails on
    ''' the first read.
    ''' </summary>
    Private Sub Read_F1_DkMeasurement440(ByVal measurementsArray() As UInt16, ByVal measurementsPowerArr() As UInt16)

        ' Feeder 1 is the base of the layout, so its offset is 0 and the formulas below read the
        ' raw block positions: line voltages from words 8 to 13, currents from 88 to 93 and CL
        ' values from 256 to 261.
        Dim lineVoltCurrndx As Integer = 0
        ' The power offset is 0 here. Each later feeder adds 8 because its power group holds four
        ' two-word values, a total plus three phases, so feeder n starts at 8 × (n − 1).
        Dim phasePowrndx As Integer = 0

        'Fider1 Measurements
        F1DkMeasurement440.VL_1 = Convert_MBUint32FloatBigEndian(measurementsArray(8 + lineVoltCurrndx), measurementsArray(9 + lineVoltCurrndx))
        ' Each value takes an even start word and the following odd word, passed in that order.
        ' Swapping the two arguments, or shifting the base by one word, would pair halves
        ' belonging to two different values.
        F1DkMeasurement440.VL_2 = Convert_MBUint32FloatBigEndian(measurementsArray(10 + lineVoltCurrndx), measurementsArray(11 + lineVoltCurrndx))
        F1DkMeasurement440.VL_3 = Convert_MBUint32FloatBigEndian(measurementsArray(12 + lineVoltCurrndx), measurementsArray(13 + lineVoltCurrndx))
        ' The current block sits 80 words after the voltage block and uses the same 6-word
        ' per-feeder offset. For feeder 1, IL_1 reads words 88 and 89, against VL_1 at 8 and 9.
        F1DkMeasurement440.IL_1 = Convert_MBUint32FloatBigEndian(measurementsArray(80 + 8 + lineVoltCurrndx), measurementsArray(80 + 9 + lineVoltCurrndx))
        F1DkMeasurement440.IL_2 = Convert_MBUint32FloatBigEndian(measurementsArray(80 + 10 + lineVoltCurrndx), measurementsArray(80 + 11 + lineVoltCurrndx))
        F1DkMeasurement440.IL_3 = Convert_MBUint32FloatBigEndian(measurementsArray(80 + 12 + lineVoltCurrndx), measurementsArray(80 + 13 + lineVoltCurrndx))
        ' The CL block starts at absolute word 256 rather than at an offset from the voltage
        ' block. Moving either block therefore means editing these constants separately in all
        ' twelve routines.
        F1DkMeasurement440.CL_1 = Convert_MBUint32FloatBigEndian(measurementsArray(256 + lineVoltCurrndx), measurementsArray(257 + lineVoltCurrndx))
        F1DkMeasurement440.CL_2 = Convert_MBUint32FloatBigEndian(measurementsArray(258 + lineVoltCurrndx), measurementsArray(259 + lineVoltCurrndx))
        F1DkMeasurement440.CL_3 = Convert_MBUint32FloatBigEndian(measurementsArray(260 + lineVoltCurrndx), measurementsArray(261 + lineVoltCurrndx))

        '=============================Power Start ====================================================
        F1DkMeasurement440.PA_T = Convert_MBUint32FloatBigEndian(measurementsPowerArr(8 + phasePowrndx), measurementsPowerArr(9 + phasePowrndx))
        ' The per-phase values follow the total: PA_T at 8–9, then PL_1 to PL_3 at 10–15. This
        ' gives the four-value group that the 8-word power stride relies on.
        F1DkMeasurement440.PL_1 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(10 + phasePowrndx), measurementsPowerArr(11 + phasePowrndx))
        F1DkMeasurement440.PL_2 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(12 + phasePowrndx), measurementsPowerArr(13 + phasePowrndx))
        F1DkMeasurement440.PL_3 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(14 + phasePowrndx), measurementsPowerArr(15 + phasePowrndx))
        ' The Q block starts 104 words after the P block (112 against 8). It keeps the same
        ' total-then-phases order and the same feeder offset.
        F1DkMeasurement440.QA_T = Convert_MBUint32FloatBigEndian(measurementsPowerArr(112 + phasePowrndx), measurementsPowerArr(113 + phasePowrndx))
        F1DkMeasurement440.QL_1 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(114 + phasePowrndx), measurementsPowerArr(115 + phasePowrndx))
        F1DkMeasurement440.QL_2 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(116 + phasePowrndx), measurementsPowerArr(117 + phasePowrndx))
        F1DkMeasurement440.QL_3 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(118 + phasePowrndx), measurementsPowerArr(119 + phasePowrndx))
        ' The S block starts at 216, another 104 words on. For feeder 1 it spans words 216 to 223,
        ' the highest power index this routine touches.
        F1DkMeasurement440.SA_T = Convert_MBUint32FloatBigEndian(measurementsPowerArr(216 + phasePowrndx), measurementsPowerArr(217 + phasePowrndx))
        F1DkMeasurement440.SL_1 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(218 + phasePowrndx), measurementsPowerArr(219 + phasePowrndx))
        F1DkMeasurement440.SL_2 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(220 + phasePowrndx), measurementsPowerArr(221 + phasePowrndx))
        F1DkMeasurement440.SL_3 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(222 + phasePowrndx), measurementsPowerArr(223 + phasePowrndx))

        ' This is called only after all 21 fields above are assigned, so the measurement object
        ' sees a complete set from this one read rather than a mix of old and new values.
        F1DkMeasurement440.UpdateValues()

        'Update Fider All according to Fider1
        With F1DkFiderState440
            ' The state copy runs after UpdateValues and reads back from the measurement object,
            ' so L1_State to L3_State receive whatever VL values the object holds at that point.
            .L1_State = F1DkMeasurement440.VL_1
            .L2_State = F1DkMeasurement440.VL_2
            .L3_State = F1DkMeasurement440.VL_3
            ' Only the six voltage and current values are mirrored into the state object; the CL
            ' values and all twelve power values stay in the measurement object alone.
            .I1_State = F1DkMeasurement440.IL_1
            .I2_State = F1DkMeasurement440.IL_2
            .I3_State = F1DkMeasurement440.IL_3
        End With

    End Sub

    ''' <summary>
    ''' This uses the same layout as the feeder 1 routine, shifted by one feeder. With offsets 6 and
    ''' 8 it needs measurementsArray through index 267 (CL_3 at 266–267) and measurementsPowerArr
    ''' through index 231 (SL_3 at 230–231).
    ''' </summary>
    Private Sub Read_F2_DkMeasurement440(ByVal measurementsArray() As UInt16, ByVal measurementsPowerArr() As UInt16)

        ' The offset is 6 words per feeder because each block holds three two-word values per
        ' feeder. VL_1 therefore reads words 14 and 15, directly after feeder 1's VL_3 at 12 and
        ' 13, so the feeders pack with no gap.
        Dim lineVoltCurrndx As Integer = 6
        ' A power offset of 8 puts PA_T at words 16 and 17, directly after feeder 1's PL_3 at 14
        ' and 15.
        Dim phasePowrndx As Integer = 8

        'Fider2 Measurements
        F2DkMeasurement440.VL_1 = Convert_MBUint32FloatBigEndian(measurementsArray(8 + lineVoltCurrndx), measurementsArray(9 + lineVoltCurrndx))
        F2DkMeasurement440.VL_2 = Convert_MBUint32FloatBigEndian(measurementsArray(10 + lineVoltCurrndx), measurementsArray(11 + lineVoltCurrndx))
        F2DkMeasurement440.VL_3 = Convert_MBUint32FloatBigEndian(measurementsArray(12 + lineVoltCurrndx), measurementsArray(13 + lineVoltCurrndx))
        ' IL_1 for this feeder reads words 94 and 95, from 80 + 8 + 6 and 80 + 9 + 6.
        F2DkMeasurement440.IL_1 = Convert_MBUint32FloatBigEndian(measurementsArray(80 + 8 + lineVoltCurrndx), measurementsArray(80 + 9 + lineVoltCurrndx))
        F2DkMeasurement440.IL_2 = Convert_MBUint32FloatBigEndian(measurementsArray(80 + 10 + lineVoltCurrndx), measurementsArray(80 + 11 + lineVoltCurrndx))
        F2DkMeasurement440.IL_3 = Convert_MBUint32FloatBigEndian(measurementsArray(80 + 12 + lineVoltCurrndx), measurementsArray(80 + 13 + lineVoltCurrndx))
        ' CL_1 reads words 262 and 263, the pair immediately after feeder 1's CL_3.
        F2DkMeasurement440.CL_1 = Convert_MBUint32FloatBigEndian(measurementsArray(256 + lineVoltCurrndx), measurementsArray(257 + lineVoltCurrndx))
        F2DkMeasurement440.CL_2 = Convert_MBUint32FloatBigEndian(measurementsArray(258 + lineVoltCurrndx), measurementsArray(259 + lineVoltCurrndx))
        F2DkMeasurement440.CL_3 = Convert_MBUint32FloatBigEndian(measurementsArray(260 + lineVoltCurrndx), measurementsArray(261 + lineVoltCurrndx))

        '=============================Power Start ====================================================
        F2DkMeasurement440.PA_T = Convert_MBUint32FloatBigEndian(measurementsPowerArr(8 + phasePowrndx), measurementsPowerArr(9 + phasePowrndx))
        F2DkMeasurement440.PL_1 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(10 + phasePowrndx), measurementsPowerArr(11 + phasePowrndx))
        F2DkMeasurement440.PL_2 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(12 + phasePowrndx), measurementsPowerArr(13 + phasePowrndx))
        F2DkMeasurement440.PL_3 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(14 + phasePowrndx), measurementsPowerArr(15 + phasePowrndx))
        ' QA_T reads words 120 and 121, and this feeder's Q group covers 120 to 127.
        F2DkMeasurement440.QA_T = Convert_MBUint32FloatBigEndian(measurementsPowerArr(112 + phasePowrndx), measurementsPowerArr(113 + phasePowrndx))
        F2DkMeasurement440.QL_1 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(114 + phasePowrndx), measurementsPowerArr(115 + phasePowrndx))
        F2DkMeasurement440.QL_2 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(116 + phasePowrndx), measurementsPowerArr(117 + phasePowrndx))
        F2DkMeasurement440.QL_3 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(118 + phasePowrndx), measurementsPowerArr(119 + phasePowrndx))
        ' SA_T reads words 224 and 225, and SL_3 ends at 231, the last power word this routine
        ' needs.
        F2DkMeasurement440.SA_T = Convert_MBUint32FloatBigEndian(measurementsPowerArr(216 + phasePowrndx), measurementsPowerArr(217 + phasePowrndx))
        F2DkMeasurement440.SL_1 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(218 + phasePowrndx), measurementsPowerArr(219 + phasePowrndx))
        F2DkMeasurement440.SL_2 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(220 + phasePowrndx), measurementsPowerArr(221 + phasePowrndx))
        F2DkMeasurement440.SL_3 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(222 + phasePowrndx), measurementsPowerArr(223 + phasePowrndx))

        ' This must stay after the last field assignment and before the state copy below;
        ' otherwise it or the state object would see part of the previous cycle's feeder 2 values.
        F2DkMeasurement440.UpdateValues()

        'Update Fider All according to Fider2
        With F2DkFiderState440
            ' Feeder 2's state object receives only feeder 2's values; no value is combined across
            ' feeders here.
            .L1_State = F2DkMeasurement440.VL_1
            .L2_State = F2DkMeasurement440.VL_2
            .L3_State = F2DkMeasurement440.VL_3
            .I1_State = F2DkMeasurement440.IL_1
            .I2_State = F2DkMeasurement440.IL_2
            .I3_State = F2DkMeasurement440.IL_3
        End With

    End Sub

    ''' <summary>
    ''' This requires measurementsArray through index 273 (CL_3 at 272–273) and measurementsPowerArr
    ''' through index 239 (SL_3 at 238–239).
    ''' </summary>
    Private Sub Read_F3_DkMeasurement440(ByVal measurementsArray() As UInt16, ByVal measurementsPowerArr() As UInt16)

        ' Worked positions for this feeder: VL_1 at words 20–21 and VL_3 at 24–25.
        Dim lineVoltCurrndx As Integer = 12 'previousIndex + No of Param (6)
        ' The offset is 16 = 2 × 8, so PA_T reads words 24 and 25 and PL_3 reads words 30 and 31.
        Dim phasePowrndx As Integer = 16

        'Fider3 Measurements
        F3DkMeasurement440.VL_1 = Convert_MBUint32FloatBigEndian(measurementsArray(8 + lineVoltCurrndx), measurementsArray(9 + lineVoltCurrndx))
        F3DkMeasurement440.VL_2 = Convert_MBUint32FloatBigEndian(measurementsArray(10 + lineVoltCurrndx), measurementsArray(11 + lineVoltCurrndx))
        F3DkMeasurement440.VL_3 = Convert_MBUint32FloatBigEndian(measurementsArray(12 + lineVoltCurrndx), measurementsArray(13 + lineVoltCurrndx))
        ' IL_1 reads from 80 + 8 + 12 = 100, so it uses words 100 and 101.
        F3DkMeasurement440.IL_1 = Convert_MBUint32FloatBigEndian(measurementsArray(80 + 8 + lineVoltCurrndx), measurementsArray(80 + 9 + lineVoltCurrndx))
        F3DkMeasurement440.IL_2 = Convert_MBUint32FloatBigEndian(measurementsArray(80 + 10 + lineVoltCurrndx), measurementsArray(80 + 11 + lineVoltCurrndx))
        F3DkMeasurement440.IL_3 = Convert_MBUint32FloatBigEndian(measurementsArray(80 + 12 + lineVoltCurrndx), measurementsArray(80 + 13 + lineVoltCurrndx))
        ' CL_1 reads words 268 and 269, so the CL block for feeders 1 to 3 now covers 256 to 273.
        F3DkMeasurement440.CL_1 = Convert_MBUint32FloatBigEndian(measurementsArray(256 + lineVoltCurrndx), measurementsArray(257 + lineVoltCurrndx))
        F3DkMeasurement440.CL_2 = Convert_MBUint32FloatBigEndian(measurementsArray(258 + lineVoltCurrndx), measurementsArray(259 + lineVoltCurrndx))
        F3DkMeasurement440.CL_3 = Convert_MBUint32FloatBigEndian(measurementsArray(260 + lineVoltCurrndx), measurementsArray(261 + lineVoltCurrndx))

        '=============================Power Start ====================================================
        F3DkMeasurement440.PA_T = Convert_MBUint32FloatBigEndian(measurementsPowerArr(8 + phasePowrndx), measurementsPowerArr(9 + phasePowrndx))
        F3DkMeasurement440.PL_1 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(10 + phasePowrndx), measurementsPowerArr(11 + phasePowrndx))
        F3DkMeasurement440.PL_2 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(12 + phasePowrndx), measurementsPowerArr(13 + phasePowrndx))
        F3DkMeasurement440.PL_3 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(14 + phasePowrndx), measurementsPowerArr(15 + phasePowrndx))
        ' QA_T reads words 128 and 129, 104 words past this feeder's PA_T at 24.
        F3DkMeasurement440.QA_T = Convert_MBUint32FloatBigEndian(measurementsPowerArr(112 + phasePowrndx), measurementsPowerArr(113 + phasePowrndx))
        F3DkMeasurement440.QL_1 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(114 + phasePowrndx), measurementsPowerArr(115 + phasePowrndx))
        F3DkMeasurement440.QL_2 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(116 + phasePowrndx), measurementsPowerArr(117 + phasePowrndx))
        F3DkMeasurement440.QL_3 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(118 + phasePowrndx), measurementsPowerArr(119 + phasePowrndx))
        ' SA_T reads words 232 and 233, and the S group for this feeder ends at 239.
        F3DkMeasurement440.SA_T = Convert_MBUint32FloatBigEndian(measurementsPowerArr(216 + phasePowrndx), measurementsPowerArr(217 + phasePowrndx))
        F3DkMeasurement440.SL_1 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(218 + phasePowrndx), measurementsPowerArr(219 + phasePowrndx))
        F3DkMeasurement440.SL_2 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(220 + phasePowrndx), measurementsPowerArr(221 + phasePowrndx))
        F3DkMeasurement440.SL_3 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(222 + phasePowrndx), measurementsPowerArr(223 + phasePowrndx))

        ' The fields written above persist on the form between calls, so calling this earlier
        ' would run it on a mix of this read and the last one.
        F3DkMeasurement440.UpdateValues()

        'Update Fider All according to Fider3
        With F3DkFiderState440
            ' These values are read back after UpdateValues, so any change that call makes to VL_1
            ' through VL_3 is what reaches the state object.
            .L1_State = F3DkMeasurement440.VL_1
            .L2_State = F3DkMeasurement440.VL_2
            .L3_State = F3DkMeasurement440.VL_3
            .I1_State = F3DkMeasurement440.IL_1
            .I2_State = F3DkMeasurement440.IL_2
            .I3_State = F3DkMeasurement440.IL_3
        End With

    End Sub

    ''' <summary>
    ''' The highest indices read are 279 in measurementsArray (CL_3 at 278–279) and 247 in
    ''' measurementsPowerArr (SL_3 at 246–247).
    ''' </summary>
    Private Sub Read_F4_DkMeasurement440(ByVal measurementsArray() As UInt16, ByVal measurementsPowerArr() As UInt16)

        ' VL_1 reads words 26 and 27, following feeder 3's VL_3 at 24 and 25.
        Dim lineVoltCurrndx As Integer = 18 'previousIndex + No of Param (6)
        ' The offset is 24 = 3 × 8, so PA_T reads words 32 and 33.
        Dim phasePowrndx As Integer = 24

        'Fider4 Measurements
        F4DkMeasurement440.VL_1 = Convert_MBUint32FloatBigEndian(measurementsArray(8 + lineVoltCurrndx), measurementsArray(9 + lineVoltCurrndx))
        F4DkMeasurement440.VL_2 = Convert_MBUint32FloatBigEndian(measurementsArray(10 + lineVoltCurrndx), measurementsArray(11 + lineVoltCurrndx))
        F4DkMeasurement440.VL_3 = Convert_MBUint32FloatBigEndian(measurementsArray(12 + lineVoltCurrndx), measurementsArray(13 + lineVoltCurrndx))
        ' IL_1 reads words 106 and 107, since 80 + 8 + 18 = 106.
        F4DkMeasurement440.IL_1 = Convert_MBUint32FloatBigEndian(measurementsArray(80 + 8 + lineVoltCurrndx), measurementsArray(80 + 9 + lineVoltCurrndx))
        F4DkMeasurement440.IL_2 = Convert_MBUint32FloatBigEndian(measurementsArray(80 + 10 + lineVoltCurrndx), measurementsArray(80 + 11 + lineVoltCurrndx))
        F4DkMeasurement440.IL_3 = Convert_MBUint32FloatBigEndian(measurementsArray(80 + 12 + lineVoltCurrndx), measurementsArray(80 + 13 + lineVoltCurrndx))
        ' CL_1 reads words 274 and 275, taken from the fixed base of 256 plus 18.
        F4DkMeasurement440.CL_1 = Convert_MBUint32FloatBigEndian(measurementsArray(256 + lineVoltCurrndx), measurementsArray(257 + lineVoltCurrndx))
        F4DkMeasurement440.CL_2 = Convert_MBUint32FloatBigEndian(measurementsArray(258 + lineVoltCurrndx), measurementsArray(259 + lineVoltCurrndx))
        F4DkMeasurement440.CL_3 = Convert_MBUint32FloatBigEndian(measurementsArray(260 + lineVoltCurrndx), measurementsArray(261 + lineVoltCurrndx))

        '=============================Power Start ====================================================
        F4DkMeasurement440.PA_T = Convert_MBUint32FloatBigEndian(measurementsPowerArr(8 + phasePowrndx), measurementsPowerArr(9 + phasePowrndx))
        F4DkMeasurement440.PL_1 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(10 + phasePowrndx), measurementsPowerArr(11 + phasePowrndx))
        F4DkMeasurement440.PL_2 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(12 + phasePowrndx), measurementsPowerArr(13 + phasePowrndx))
        F4DkMeasurement440.PL_3 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(14 + phasePowrndx), measurementsPowerArr(15 + phasePowrndx))
        ' QA_T reads words 136 and 137, and QL_3 reads 142 and 143.
        F4DkMeasurement440.QA_T = Convert_MBUint32FloatBigEndian(measurementsPowerArr(112 + phasePowrndx), measurementsPowerArr(113 + phasePowrndx))
        F4DkMeasurement440.QL_1 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(114 + phasePowrndx), measurementsPowerArr(115 + phasePowrndx))
        F4DkMeasurement440.QL_2 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(116 + phasePowrndx), measurementsPowerArr(117 + phasePowrndx))
        F4DkMeasurement440.QL_3 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(118 + phasePowrndx), measurementsPowerArr(119 + phasePowrndx))
        ' SA_T reads words 240 and 241.
        F4DkMeasurement440.SA_T = Convert_MBUint32FloatBigEndian(measurementsPowerArr(216 + phasePowrndx), measurementsPowerArr(217 + phasePowrndx))
        F4DkMeasurement440.SL_1 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(218 + phasePowrndx), measurementsPowerArr(219 + phasePowrndx))
        F4DkMeasurement440.SL_2 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(220 + phasePowrndx), measurementsPowerArr(221 + phasePowrndx))
        F4DkMeasurement440.SL_3 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(222 + phasePowrndx), measurementsPowerArr(223 + phasePowrndx))

        ' This runs once per routine call, after all 21 feeder 4 fields are set.
        F4DkMeasurement440.UpdateValues()

        'Update Fider All according to Fider4
        With F4DkFiderState440
            ' The voltages are copied into the state object one phase at a time; L1 to L3 pair
            ' with VL_1 to VL_3 in order.
            .L1_State = F4DkMeasurement440.VL_1
            .L2_State = F4DkMeasurement440.VL_2
            .L3_State = F4DkMeasurement440.VL_3
            ' The currents follow the same pattern, with I1_State to I3_State taken from IL_1 to
            ' IL_3.
            .I1_State = F4DkMeasurement440.IL_1
            .I2_State = F4DkMeasurement440.IL_2
            .I3_State = F4DkMeasurement440.IL_3
        End With

    End Sub

    ''' <summary>
    ''' This needs measurementsArray through index 285 (CL_3 at 284–285) and measurementsPowerArr
    ''' through index 255 (SL_3 at 254–255).
    ''' </summary>
    Private Sub Read_F5_DkMeasurement440(ByVal measurementsArray() As UInt16, ByVal measurementsPowerArr() As UInt16)


        ' VL_1 reads words 32 and 33, and VL_3 reads 36 and 37.
        Dim lineVoltCurrndx As Integer = 24 'previousIndex + No of Param (6)
        ' The offset is 32 = 4 × 8, so PA_T reads words 40 and 41 and PL_3 reads 46 and 47.
        Dim phasePowrndx As Integer = 32

        'Fider5 Measurements
        F5DkMeasurement440.VL_1 = Convert_MBUint32FloatBigEndian(measurementsArray(8 + lineVoltCurrndx), measurementsArray(9 + lineVoltCurrndx))
        F5DkMeasurement440.VL_2 = Convert_MBUint32FloatBigEndian(measurementsArray(10 + lineVoltCurrndx), measurementsArray(11 + lineVoltCurrndx))
        F5DkMeasurement440.VL_3 = Convert_MBUint32FloatBigEndian(measurementsArray(12 + lineVoltCurrndx), measurementsArray(13 + lineVoltCurrndx))
        ' IL_1 reads words 112 and 113, since 80 + 8 + 24 = 112.
        F5DkMeasurement440.IL_1 = Convert_MBUint32FloatBigEndian(measurementsArray(80 + 8 + lineVoltCurrndx), measurementsArray(80 + 9 + lineVoltCurrndx))
        F5DkMeasurement440.IL_2 = Convert_MBUint32FloatBigEndian(measurementsArray(80 + 10 + lineVoltCurrndx), measurementsArray(80 + 11 + lineVoltCurrndx))
        F5DkMeasurement440.IL_3 = Convert_MBUint32FloatBigEndian(measurementsArray(80 + 12 + lineVoltCurrndx), measurementsArray(80 + 13 + lineVoltCurrndx))
        ' CL_1 reads words 280 and 281.
        F5DkMeasurement440.CL_1 = Convert_MBUint32FloatBigEndian(measurementsArray(256 + lineVoltCurrndx), measurementsArray(257 + lineVoltCurrndx))
        F5DkMeasurement440.CL_2 = Convert_MBUint32FloatBigEndian(measurementsArray(258 + lineVoltCurrndx), measurementsArray(259 + lineVoltCurrndx))
        F5DkMeasurement440.CL_3 = Convert_MBUint32FloatBigEndian(measurementsArray(260 + lineVoltCurrndx), measurementsArray(261 + lineVoltCurrndx))

        '=============================Power Start ====================================================
        F5DkMeasurement440.PA_T = Convert_MBUint32FloatBigEndian(measurementsPowerArr(8 + phasePowrndx), measurementsPowerArr(9 + phasePowrndx))
        F5DkMeasurement440.PL_1 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(10 + phasePowrndx), measurementsPowerArr(11 + phasePowrndx))
        F5DkMeasurement440.PL_2 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(12 + phasePowrndx), measurementsPowerArr(13 + phasePowrndx))
        F5DkMeasurement440.PL_3 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(14 + phasePowrndx), measurementsPowerArr(15 + phasePowrndx))
        ' QA_T reads words 144 and 145.
        F5DkMeasurement440.QA_T = Convert_MBUint32FloatBigEndian(measurementsPowerArr(112 + phasePowrndx), measurementsPowerArr(113 + phasePowrndx))
        F5DkMeasurement440.QL_1 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(114 + phasePowrndx), measurementsPowerArr(115 + phasePowrndx))
        F5DkMeasurement440.QL_2 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(116 + phasePowrndx), measurementsPowerArr(117 + phasePowrndx))
        F5DkMeasurement440.QL_3 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(118 + phasePowrndx), measurementsPowerArr(119 + phasePowrndx))
        ' SA_T reads words 248 and 249.
        F5DkMeasurement440.SA_T = Convert_MBUint32FloatBigEndian(measurementsPowerArr(216 + phasePowrndx), measurementsPowerArr(217 + phasePowrndx))
        F5DkMeasurement440.SL_1 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(218 + phasePowrndx), measurementsPowerArr(219 + phasePowrndx))
        F5DkMeasurement440.SL_2 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(220 + phasePowrndx), measurementsPowerArr(221 + phasePowrndx))
        F5DkMeasurement440.SL_3 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(222 + phasePowrndx), measurementsPowerArr(223 + phasePowrndx))

        ' The feeder 5 set is complete at this point; the state copy below depends on this call
        ' having run first.
        F5DkMeasurement440.UpdateValues()

        'Update Fider All according to Fider5
        With F5DkFiderState440
            ' Only VL and IL are copied into the feeder 5 state object; the power values are not
            ' copied.
            .L1_State = F5DkMeasurement440.VL_1
            .L2_State = F5DkMeasurement440.VL_2
            .L3_State = F5DkMeasurement440.VL_3
            .I1_State = F5DkMeasurement440.IL_1
            .I2_State = F5DkMeasurement440.IL_2
            .I3_State = F5DkMeasurement440.IL_3
        End With

    End Sub

    ''' <summary>
    ''' This needs measurementsArray through index 291 (CL_3 at 290–291) and measurementsPowerArr
    ''' through index 263 (SL_3 at 262–263).
    ''' </summary>
    Private Sub Read_F6_DkMeasurement440(ByVal measurementsArray() As UInt16, ByVal measurementsPowerArr() As UInt16)


        ' VL_1 reads words 38 and 39, which are 8 + 30 and 9 + 30.
        Dim lineVoltCurrndx As Integer = 30 'previousIndex + No of Param (6)
        ' The offset is 40 = 5 × 8, so PA_T reads words 48 and 49.
        Dim phasePowrndx As Integer = 40

        'Fider6 Measurements
        F6DkMeasurement440.VL_1 = Convert_MBUint32FloatBigEndian(measurementsArray(8 + lineVoltCurrndx), measurementsArray(9 + lineVoltCurrndx))
        F6DkMeasurement440.VL_2 = Convert_MBUint32FloatBigEndian(measurementsArray(10 + lineVoltCurrndx), measurementsArray(11 + lineVoltCurrndx))
        F6DkMeasurement440.VL_3 = Convert_MBUint32FloatBigEndian(measurementsArray(12 + lineVoltCurrndx), measurementsArray(13 + lineVoltCurrndx))
        ' IL_1 reads words 118 and 119.
        F6DkMeasurement440.IL_1 = Convert_MBUint32FloatBigEndian(measurementsArray(80 + 8 + lineVoltCurrndx), measurementsArray(80 + 9 + lineVoltCurrndx))
        F6DkMeasurement440.IL_2 = Convert_MBUint32FloatBigEndian(measurementsArray(80 + 10 + lineVoltCurrndx), measurementsArray(80 + 11 + lineVoltCurrndx))
        F6DkMeasurement440.IL_3 = Convert_MBUint32FloatBigEndian(measurementsArray(80 + 12 + lineVoltCurrndx), measurementsArray(80 + 13 + lineVoltCurrndx))
        ' CL_1 reads words 286 and 287 of measurementsArray.
        F6DkMeasurement440.CL_1 = Convert_MBUint32FloatBigEndian(measurementsArray(256 + lineVoltCurrndx), measurementsArray(257 + lineVoltCurrndx))
        F6DkMeasurement440.CL_2 = Convert_MBUint32FloatBigEndian(measurementsArray(258 + lineVoltCurrndx), measurementsArray(259 + lineVoltCurrndx))
        F6DkMeasurement440.CL_3 = Convert_MBUint32FloatBigEndian(measurementsArray(260 + lineVoltCurrndx), measurementsArray(261 + lineVoltCurrndx))

        '=============================Power Start ====================================================
        F6DkMeasurement440.PA_T = Convert_MBUint32FloatBigEndian(measurementsPowerArr(8 + phasePowrndx), measurementsPowerArr(9 + phasePowrndx))
        F6DkMeasurement440.PL_1 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(10 + phasePowrndx), measurementsPowerArr(11 + phasePowrndx))
        F6DkMeasurement440.PL_2 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(12 + phasePowrndx), measurementsPowerArr(13 + phasePowrndx))
        F6DkMeasurement440.PL_3 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(14 + phasePowrndx), measurementsPowerArr(15 + phasePowrndx))
        ' QA_T reads words 152 and 153.
        F6DkMeasurement440.QA_T = Convert_MBUint32FloatBigEndian(measurementsPowerArr(112 + phasePowrndx), measurementsPowerArr(113 + phasePowrndx))
        F6DkMeasurement440.QL_1 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(114 + phasePowrndx), measurementsPowerArr(115 + phasePowrndx))
        F6DkMeasurement440.QL_2 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(116 + phasePowrndx), measurementsPowerArr(117 + phasePowrndx))
        F6DkMeasurement440.QL_3 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(118 + phasePowrndx), measurementsPowerArr(119 + phasePowrndx))
        ' SA_T reads words 256 and 257 of the power array. These share a number with the CL block
        ' start in measurementsArray, but the arrays are separate, so the values do not collide.
        F6DkMeasurement440.SA_T = Convert_MBUint32FloatBigEndian(measurementsPowerArr(216 + phasePowrndx), measurementsPowerArr(217 + phasePowrndx))
        F6DkMeasurement440.SL_1 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(218 + phasePowrndx), measurementsPowerArr(219 + phasePowrndx))
        F6DkMeasurement440.SL_2 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(220 + phasePowrndx), measurementsPowerArr(221 + phasePowrndx))
        F6DkMeasurement440.SL_3 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(222 + phasePowrndx), measurementsPowerArr(223 + phasePowrndx))


        ' As in every routine, this comes after the last power field and before the state copy.
        F6DkMeasurement440.UpdateValues()

        'Update Fider All according to Fider6
        With F6DkFiderState440
            ' The feeder 6 state receives the feeder 6 voltages, read from the measurement object
            ' after UpdateValues.
            .L1_State = F6DkMeasurement440.VL_1
            .L2_State = F6DkMeasurement440.VL_2
            .L3_State = F6DkMeasurement440.VL_3
            .I1_State = F6DkMeasurement440.IL_1
            .I2_State = F6DkMeasurement440.IL_2
            .I3_State = F6DkMeasurement440.IL_3
        End With

    End Sub

    ''' <summary>
    ''' This needs measurementsArray through index 297 (CL_3 at 296–297) and measurementsPowerArr
    ''' through index 271 (SL_3 at 270–271).
    ''' </summary>
    Private Sub Read_F7_DkMeasurement440(ByVal measurementsArray() As UInt16, ByVal measurementsPowerArr() As UInt16)

        ' VL_1 reads words 44 and 45, and VL_3 reads 48 and 49.
        Dim lineVoltCurrndx As Integer = 36 'previousIndex + No of Param (6)
        ' The offset is 48 = 6 × 8, so PA_T reads words 56 and 57.
        Dim phasePowrndx As Integer = 48

        'Fider7 Measurements
        F7DkMeasurement440.VL_1 = Convert_MBUint32FloatBigEndian(measurementsArray(8 + lineVoltCurrndx), measurementsArray(9 + lineVoltCurrndx))
        F7DkMeasurement440.VL_2 = Convert_MBUint32FloatBigEndian(measurementsArray(10 + lineVoltCurrndx), measurementsArray(11 + lineVoltCurrndx))
        F7DkMeasurement440.VL_3 = Convert_MBUint32FloatBigEndian(measurementsArray(12 + lineVoltCurrndx), measurementsArray(13 + lineVoltCurrndx))
        ' IL_1 reads words 124 and 125.
        F7DkMeasurement440.IL_1 = Convert_MBUint32FloatBigEndian(measurementsArray(80 + 8 + lineVoltCurrndx), measurementsArray(80 + 9 + lineVoltCurrndx))
        F7DkMeasurement440.IL_2 = Convert_MBUint32FloatBigEndian(measurementsArray(80 + 10 + lineVoltCurrndx), measurementsArray(80 + 11 + lineVoltCurrndx))
        F7DkMeasurement440.IL_3 = Convert_MBUint32FloatBigEndian(measurementsArray(80 + 12 + lineVoltCurrndx), measurementsArray(80 + 13 + lineVoltCurrndx))
        ' CL_1 reads words 292 and 293.
        F7DkMeasurement440.CL_1 = Convert_MBUint32FloatBigEndian(measurementsArray(256 + lineVoltCurrndx), measurementsArray(257 + lineVoltCurrndx))
        F7DkMeasurement440.CL_2 = Convert_MBUint32FloatBigEndian(measurementsArray(258 + lineVoltCurrndx), measurementsArray(259 + lineVoltCurrndx))
        F7DkMeasurement440.CL_3 = Convert_MBUint32FloatBigEndian(measurementsArray(260 + lineVoltCurrndx), measurementsArray(261 + lineVoltCurrndx))

        '=============================Power Start ====================================================
        F7DkMeasurement440.PA_T = Convert_MBUint32FloatBigEndian(measurementsPowerArr(8 + phasePowrndx), measurementsPowerArr(9 + phasePowrndx))
        F7DkMeasurement440.PL_1 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(10 + phasePowrndx), measurementsPowerArr(11 + phasePowrndx))
        F7DkMeasurement440.PL_2 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(12 + phasePowrndx), measurementsPowerArr(13 + phasePowrndx))
        F7DkMeasurement440.PL_3 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(14 + phasePowrndx), measurementsPowerArr(15 + phasePowrndx))
        ' QA_T reads words 160 and 161.
        F7DkMeasurement440.QA_T = Convert_MBUint32FloatBigEndian(measurementsPowerArr(112 + phasePowrndx), measurementsPowerArr(113 + phasePowrndx))
        F7DkMeasurement440.QL_1 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(114 + phasePowrndx), measurementsPowerArr(115 + phasePowrndx))
        F7DkMeasurement440.QL_2 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(116 + phasePowrndx), measurementsPowerArr(117 + phasePowrndx))
        F7DkMeasurement440.QL_3 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(118 + phasePowrndx), measurementsPowerArr(119 + phasePowrndx))
        ' SA_T reads words 264 and 265, and SL_3 ends at 271.
        F7DkMeasurement440.SA_T = Convert_MBUint32FloatBigEndian(measurementsPowerArr(216 + phasePowrndx), measurementsPowerArr(217 + phasePowrndx))
        F7DkMeasurement440.SL_1 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(218 + phasePowrndx), measurementsPowerArr(219 + phasePowrndx))
        F7DkMeasurement440.SL_2 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(220 + phasePowrndx), measurementsPowerArr(221 + phasePowrndx))
        F7DkMeasurement440.SL_3 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(222 + phasePowrndx), measurementsPowerArr(223 + phasePowrndx))


        ' All 21 feeder 7 fields are written before this call.
        F7DkMeasurement440.UpdateValues()

        'Update Fider All according to Fider7
        With F7DkFiderState440
            ' The state assignment reads the measurement object again rather than the raw words,
            ' so it reflects any change UpdateValues made.
            .L1_State = F7DkMeasurement440.VL_1
            .L2_State = F7DkMeasurement440.VL_2
            .L3_State = F7DkMeasurement440.VL_3
            .I1_State = F7DkMeasurement440.IL_1
            .I2_State = F7DkMeasurement440.IL_2
            .I3_State = F7DkMeasurement440.IL_3
        End With

    End Sub

    ''' <summary>
    ''' This needs measurementsArray through index 303 (CL_3 at 302–303) and measurementsPowerArr
    ''' through index 279 (SL_3 at 278–279).
    ''' </summary>
    Private Sub Read_F8_DkMeasurement440(ByVal measurementsArray() As UInt16, ByVal measurementsPowerArr() As UInt16)

        ' VL_1 reads words 50 and 51, and VL_3 reads 54 and 55.
        Dim lineVoltCurrndx As Integer = 42 'previousIndex + No of Param (6)
        ' The offset is 56 = 7 × 8, so PA_T reads words 64 and 65.
        Dim phasePowrndx As Integer = 56

        'Fider8 Measurements
        F8DkMeasurement440.VL_1 = Convert_MBUint32FloatBigEndian(measurementsArray(8 + lineVoltCurrndx), measurementsArray(9 + lineVoltCurrndx))
        F8DkMeasurement440.VL_2 = Convert_MBUint32FloatBigEndian(measurementsArray(10 + lineVoltCurrndx), measurementsArray(11 + lineVoltCurrndx))
        F8DkMeasurement440.VL_3 = Convert_MBUint32FloatBigEndian(measurementsArray(12 + lineVoltCurrndx), measurementsArray(13 + lineVoltCurrndx))
        ' IL_1 reads words 130 and 131.
        F8DkMeasurement440.IL_1 = Convert_MBUint32FloatBigEndian(measurementsArray(80 + 8 + lineVoltCurrndx), measurementsArray(80 + 9 + lineVoltCurrndx))
        F8DkMeasurement440.IL_2 = Convert_MBUint32FloatBigEndian(measurementsArray(80 + 10 + lineVoltCurrndx), measurementsArray(80 + 11 + lineVoltCurrndx))
        F8DkMeasurement440.IL_3 = Convert_MBUint32FloatBigEndian(measurementsArray(80 + 12 + lineVoltCurrndx), measurementsArray(80 + 13 + lineVoltCurrndx))
        ' CL_1 reads words 298 and 299.
        F8DkMeasurement440.CL_1 = Convert_MBUint32FloatBigEndian(measurementsArray(256 + lineVoltCurrndx), measurementsArray(257 + lineVoltCurrndx))
        F8DkMeasurement440.CL_2 = Convert_MBUint32FloatBigEndian(measurementsArray(258 + lineVoltCurrndx), measurementsArray(259 + lineVoltCurrndx))
        F8DkMeasurement440.CL_3 = Convert_MBUint32FloatBigEndian(measurementsArray(260 + lineVoltCurrndx), measurementsArray(261 + lineVoltCurrndx))

        '=============================Power Start ====================================================
        F8DkMeasurement440.PA_T = Convert_MBUint32FloatBigEndian(measurementsPowerArr(8 + phasePowrndx), measurementsPowerArr(9 + phasePowrndx))
        F8DkMeasurement440.PL_1 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(10 + phasePowrndx), measurementsPowerArr(11 + phasePowrndx))
        F8DkMeasurement440.PL_2 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(12 + phasePowrndx), measurementsPowerArr(13 + phasePowrndx))
        F8DkMeasurement440.PL_3 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(14 + phasePowrndx), measurementsPowerArr(15 + phasePowrndx))
        ' QA_T reads words 168 and 169.
        F8DkMeasurement440.QA_T = Convert_MBUint32FloatBigEndian(measurementsPowerArr(112 + phasePowrndx), measurementsPowerArr(113 + phasePowrndx))
        F8DkMeasurement440.QL_1 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(114 + phasePowrndx), measurementsPowerArr(115 + phasePowrndx))
        F8DkMeasurement440.QL_2 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(116 + phasePowrndx), measurementsPowerArr(117 + phasePowrndx))
        F8DkMeasurement440.QL_3 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(118 + phasePowrndx), measurementsPowerArr(119 + phasePowrndx))
        ' SA_T reads words 272 and 273.
        F8DkMeasurement440.SA_T = Convert_MBUint32FloatBigEndian(measurementsPowerArr(216 + phasePowrndx), measurementsPowerArr(217 + phasePowrndx))
        F8DkMeasurement440.SL_1 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(218 + phasePowrndx), measurementsPowerArr(219 + phasePowrndx))
        F8DkMeasurement440.SL_2 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(220 + phasePowrndx), measurementsPowerArr(221 + phasePowrndx))
        F8DkMeasurement440.SL_3 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(222 + phasePowrndx), measurementsPowerArr(223 + phasePowrndx))

        ' This call must precede the state copy for feeder 8, just as in the other eleven
        ' routines.
        F8DkMeasurement440.UpdateValues()

        'Update Fider All according to Fider8
        With F8DkFiderState440
            ' The copies are direct assignments of the current VL and IL values; no scaling or
            ' threshold is applied here.
            .L1_State = F8DkMeasurement440.VL_1
            .L2_State = F8DkMeasurement440.VL_2
            .L3_State = F8DkMeasurement440.VL_3
            .I1_State = F8DkMeasurement440.IL_1
            .I2_State = F8DkMeasurement440.IL_2
            .I3_State = F8DkMeasurement440.IL_3
        End With

    End Sub

    ''' <summary>
    ''' This needs measurementsArray through index 309 (CL_3 at 308–309) and measurementsPowerArr
    ''' through index 287 (SL_3 at 286–287).
    ''' </summary>
    Private Sub Read_F9_DkMeasurement440(ByVal measurementsArray() As UInt16, ByVal measurementsPowerArr() As UInt16)

        ' VL_1 reads words 56 and 57, and VL_3 reads 60 and 61.
        Dim lineVoltCurrndx As Integer = 48 'previousIndex + No of Param (6)
        ' The offset is 64 = 8 × 8, so PA_T reads words 72 and 73.
        Dim phasePowrndx As Integer = 64

        'Fider9 Measurements
        F9DkMeasurement440.VL_1 = Convert_MBUint32FloatBigEndian(measurementsArray(8 + lineVoltCurrndx), measurementsArray(9 + lineVoltCurrndx))
        F9DkMeasurement440.VL_2 = Convert_MBUint32FloatBigEndian(measurementsArray(10 + lineVoltCurrndx), measurementsArray(11 + lineVoltCurrndx))
        F9DkMeasurement440.VL_3 = Convert_MBUint32FloatBigEndian(measurementsArray(12 + lineVoltCurrndx), measurementsArray(13 + lineVoltCurrndx))
        ' IL_1 reads words 136 and 137.
        F9DkMeasurement440.IL_1 = Convert_MBUint32FloatBigEndian(measurementsArray(80 + 8 + lineVoltCurrndx), measurementsArray(80 + 9 + lineVoltCurrndx))
        F9DkMeasurement440.IL_2 = Convert_MBUint32FloatBigEndian(measurementsArray(80 + 10 + lineVoltCurrndx), measurementsArray(80 + 11 + lineVoltCurrndx))
        F9DkMeasurement440.IL_3 = Convert_MBUint32FloatBigEndian(measurementsArray(80 + 12 + lineVoltCurrndx), measurementsArray(80 + 13 + lineVoltCurrndx))
        ' CL_1 reads words 304 and 305.
        F9DkMeasurement440.CL_1 = Convert_MBUint32FloatBigEndian(measurementsArray(256 + lineVoltCurrndx), measurementsArray(257 + lineVoltCurrndx))
        F9DkMeasurement440.CL_2 = Convert_MBUint32FloatBigEndian(measurementsArray(258 + lineVoltCurrndx), measurementsArray(259 + lineVoltCurrndx))
        F9DkMeasurement440.CL_3 = Convert_MBUint32FloatBigEndian(measurementsArray(260 + lineVoltCurrndx), measurementsArray(261 + lineVoltCurrndx))

        '=============================Power Start ====================================================
        F9DkMeasurement440.PA_T = Convert_MBUint32FloatBigEndian(measurementsPowerArr(8 + phasePowrndx), measurementsPowerArr(9 + phasePowrndx))
        F9DkMeasurement440.PL_1 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(10 + phasePowrndx), measurementsPowerArr(11 + phasePowrndx))
        F9DkMeasurement440.PL_2 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(12 + phasePowrndx), measurementsPowerArr(13 + phasePowrndx))
        F9DkMeasurement440.PL_3 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(14 + phasePowrndx), measurementsPowerArr(15 + phasePowrndx))
        ' QA_T reads words 176 and 177.
        F9DkMeasurement440.QA_T = Convert_MBUint32FloatBigEndian(measurementsPowerArr(112 + phasePowrndx), measurementsPowerArr(113 + phasePowrndx))
        F9DkMeasurement440.QL_1 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(114 + phasePowrndx), measurementsPowerArr(115 + phasePowrndx))
        F9DkMeasurement440.QL_2 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(116 + phasePowrndx), measurementsPowerArr(117 + phasePowrndx))
        F9DkMeasurement440.QL_3 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(118 + phasePowrndx), measurementsPowerArr(119 + phasePowrndx))
        ' SA_T reads words 280 and 281.
        F9DkMeasurement440.SA_T = Convert_MBUint32FloatBigEndian(measurementsPowerArr(216 + phasePowrndx), measurementsPowerArr(217 + phasePowrndx))
        F9DkMeasurement440.SL_1 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(218 + phasePowrndx), measurementsPowerArr(219 + phasePowrndx))
        F9DkMeasurement440.SL_2 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(220 + phasePowrndx), measurementsPowerArr(221 + phasePowrndx))
        F9DkMeasurement440.SL_3 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(222 + phasePowrndx), measurementsPowerArr(223 + phasePowrndx))

        ' This runs on the completed feeder 9 values.
        F9DkMeasurement440.UpdateValues()

        'Update Fider All according to Fider9
        With F9DkFiderState440
            ' Feeder 9's voltage and current states are overwritten on every call, so they always
            ' match the most recent read.
            .L1_State = F9DkMeasurement440.VL_1
            .L2_State = F9DkMeasurement440.VL_2
            .L3_State = F9DkMeasurement440.VL_3
            .I1_State = F9DkMeasurement440.IL_1
            .I2_State = F9DkMeasurement440.IL_2
            .I3_State = F9DkMeasurement440.IL_3
        End With

    End Sub

    ''' <summary>
    ''' This needs measurementsArray through index 315 (CL_3 at 314–315) and measurementsPowerArr
    ''' through index 295 (SL_3 at 294–295).
    ''' </summary>
    Private Sub Read_F10_DkMeasurement440(ByVal measurementsArray() As UInt16, ByVal measurementsPowerArr() As UInt16)

        ' VL_1 reads words 62 and 63, and VL_3 reads 66 and 67.
        Dim lineVoltCurrndx As Integer = 54 'previousIndex + No of Param (6)
        ' The offset is 72 = 9 × 8, so PA_T reads words 80 and 81.
        Dim phasePowrndx As Integer = 72

        'Fider10 Measurements
        F10DkMeasurement440.VL_1 = Convert_MBUint32FloatBigEndian(measurementsArray(8 + lineVoltCurrndx), measurementsArray(9 + lineVoltCurrndx))
        F10DkMeasurement440.VL_2 = Convert_MBUint32FloatBigEndian(measurementsArray(10 + lineVoltCurrndx), measurementsArray(11 + lineVoltCurrndx))
        F10DkMeasurement440.VL_3 = Convert_MBUint32FloatBigEndian(measurementsArray(12 + lineVoltCurrndx), measurementsArray(13 + lineVoltCurrndx))
        ' IL_1 reads words 142 and 143.
        F10DkMeasurement440.IL_1 = Convert_MBUint32FloatBigEndian(measurementsArray(80 + 8 + lineVoltCurrndx), measurementsArray(80 + 9 + lineVoltCurrndx))
        F10DkMeasurement440.IL_2 = Convert_MBUint32FloatBigEndian(measurementsArray(80 + 10 + lineVoltCurrndx), measurementsArray(80 + 11 + lineVoltCurrndx))
        F10DkMeasurement440.IL_3 = Convert_MBUint32FloatBigEndian(measurementsArray(80 + 12 + lineVoltCurrndx), measurementsArray(80 + 13 + lineVoltCurrndx))
        ' CL_1 reads words 310 and 311.
        F10DkMeasurement440.CL_1 = Convert_MBUint32FloatBigEndian(measurementsArray(256 + lineVoltCurrndx), measurementsArray(257 + lineVoltCurrndx))
        F10DkMeasurement440.CL_2 = Convert_MBUint32FloatBigEndian(measurementsArray(258 + lineVoltCurrndx), measurementsArray(259 + lineVoltCurrndx))
        F10DkMeasurement440.CL_3 = Convert_MBUint32FloatBigEndian(measurementsArray(260 + lineVoltCurrndx), measurementsArray(261 + lineVoltCurrndx))

        '=============================Power Start ====================================================
        F10DkMeasurement440.PA_T = Convert_MBUint32FloatBigEndian(measurementsPowerArr(8 + phasePowrndx), measurementsPowerArr(9 + phasePowrndx))
        F10DkMeasurement440.PL_1 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(10 + phasePowrndx), measurementsPowerArr(11 + phasePowrndx))
        F10DkMeasurement440.PL_2 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(12 + phasePowrndx), measurementsPowerArr(13 + phasePowrndx))
        F10DkMeasurement440.PL_3 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(14 + phasePowrndx), measurementsPowerArr(15 + phasePowrndx))
        ' QA_T reads words 184 and 185.
        F10DkMeasurement440.QA_T = Convert_MBUint32FloatBigEndian(measurementsPowerArr(112 + phasePowrndx), measurementsPowerArr(113 + phasePowrndx))
        F10DkMeasurement440.QL_1 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(114 + phasePowrndx), measurementsPowerArr(115 + phasePowrndx))
        F10DkMeasurement440.QL_2 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(116 + phasePowrndx), measurementsPowerArr(117 + phasePowrndx))
        F10DkMeasurement440.QL_3 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(118 + phasePowrndx), measurementsPowerArr(119 + phasePowrndx))
        ' SA_T reads words 288 and 289.
        F10DkMeasurement440.SA_T = Convert_MBUint32FloatBigEndian(measurementsPowerArr(216 + phasePowrndx), measurementsPowerArr(217 + phasePowrndx))
        F10DkMeasurement440.SL_1 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(218 + phasePowrndx), measurementsPowerArr(219 + phasePowrndx))
        F10DkMeasurement440.SL_2 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(220 + phasePowrndx), measurementsPowerArr(221 + phasePowrndx))
        F10DkMeasurement440.SL_3 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(222 + phasePowrndx), measurementsPowerArr(223 + phasePowrndx))

        ' As elsewhere, this sits between the field writes and the state copy.
        F10DkMeasurement440.UpdateValues()

        'Update Fider All according to Fider10
        With F10DkFiderState440
            ' The feeder 10 state object is filled from the feeder 10 measurement object only.
            .L1_State = F10DkMeasurement440.VL_1
            .L2_State = F10DkMeasurement440.VL_2
            .L3_State = F10DkMeasurement440.VL_3
            .I1_State = F10DkMeasurement440.IL_1
            .I2_State = F10DkMeasurement440.IL_2
            .I3_State = F10DkMeasurement440.IL_3
        End With

    End Sub

    ''' <summary>
    ''' This needs measurementsArray through index 321 (CL_3 at 320–321) and measurementsPowerArr
    ''' through index 303 (SL_3 at 302–303).
    ''' </summary>
    Private Sub Read_F11_DkMeasurement440(ByVal measurementsArray() As UInt16, ByVal measurementsPowerArr() As UInt16)

        ' VL_1 reads words 68 and 69, and VL_3 reads 72 and 73.
        Dim lineVoltCurrndx As Integer = 60 'previousIndex + No of Param (6)
        ' The offset is 80 = 10 × 8, so PA_T reads words 88 and 89 of the power array. This is
        ' separate from the IL block starting at 88 in the other array.
        Dim phasePowrndx As Integer = 80

        'Fider11 Measurements
        F11DkMeasurement440.VL_1 = Convert_MBUint32FloatBigEndian(measurementsArray(8 + lineVoltCurrndx), measurementsArray(9 + lineVoltCurrndx))
        F11DkMeasurement440.VL_2 = Convert_MBUint32FloatBigEndian(measurementsArray(10 + lineVoltCurrndx), measurementsArray(11 + lineVoltCurrndx))
        F11DkMeasurement440.VL_3 = Convert_MBUint32FloatBigEndian(measurementsArray(12 + lineVoltCurrndx), measurementsArray(13 + lineVoltCurrndx))
        ' IL_1 reads words 148 and 149.
        F11DkMeasurement440.IL_1 = Convert_MBUint32FloatBigEndian(measurementsArray(80 + 8 + lineVoltCurrndx), measurementsArray(80 + 9 + lineVoltCurrndx))
        F11DkMeasurement440.IL_2 = Convert_MBUint32FloatBigEndian(measurementsArray(80 + 10 + lineVoltCurrndx), measurementsArray(80 + 11 + lineVoltCurrndx))
        F11DkMeasurement440.IL_3 = Convert_MBUint32FloatBigEndian(measurementsArray(80 + 12 + lineVoltCurrndx), measurementsArray(80 + 13 + lineVoltCurrndx))
        ' CL_1 reads words 316 and 317.
        F11DkMeasurement440.CL_1 = Convert_MBUint32FloatBigEndian(measurementsArray(256 + lineVoltCurrndx), measurementsArray(257 + lineVoltCurrndx))
        F11DkMeasurement440.CL_2 = Convert_MBUint32FloatBigEndian(measurementsArray(258 + lineVoltCurrndx), measurementsArray(259 + lineVoltCurrndx))
        F11DkMeasurement440.CL_3 = Convert_MBUint32FloatBigEndian(measurementsArray(260 + lineVoltCurrndx), measurementsArray(261 + lineVoltCurrndx))

        '=============================Power Start ====================================================
        F11DkMeasurement440.PA_T = Convert_MBUint32FloatBigEndian(measurementsPowerArr(8 + phasePowrndx), measurementsPowerArr(9 + phasePowrndx))
        F11DkMeasurement440.PL_1 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(10 + phasePowrndx), measurementsPowerArr(11 + phasePowrndx))
        F11DkMeasurement440.PL_2 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(12 + phasePowrndx), measurementsPowerArr(13 + phasePowrndx))
        F11DkMeasurement440.PL_3 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(14 + phasePowrndx), measurementsPowerArr(15 + phasePowrndx))
        ' QA_T reads words 192 and 193.
        F11DkMeasurement440.QA_T = Convert_MBUint32FloatBigEndian(measurementsPowerArr(112 + phasePowrndx), measurementsPowerArr(113 + phasePowrndx))
        F11DkMeasurement440.QL_1 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(114 + phasePowrndx), measurementsPowerArr(115 + phasePowrndx))
        F11DkMeasurement440.QL_2 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(116 + phasePowrndx), measurementsPowerArr(117 + phasePowrndx))
        F11DkMeasurement440.QL_3 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(118 + phasePowrndx), measurementsPowerArr(119 + phasePowrndx))
        ' SA_T reads words 296 and 297.
        F11DkMeasurement440.SA_T = Convert_MBUint32FloatBigEndian(measurementsPowerArr(216 + phasePowrndx), measurementsPowerArr(217 + phasePowrndx))
        F11DkMeasurement440.SL_1 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(218 + phasePowrndx), measurementsPowerArr(219 + phasePowrndx))
        F11DkMeasurement440.SL_2 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(220 + phasePowrndx), measurementsPowerArr(221 + phasePowrndx))
        F11DkMeasurement440.SL_3 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(222 + phasePowrndx), measurementsPowerArr(223 + phasePowrndx))

        ' The feeder 11 set is complete before this runs.
        F11DkMeasurement440.UpdateValues()

        'Update Fider All according to Fider11
        With F11DkFiderState440
            ' This copies feeder 11 voltages and currents into its state object after
            ' UpdateValues.
            .L1_State = F11DkMeasurement440.VL_1
            .L2_State = F11DkMeasurement440.VL_2
            .L3_State = F11DkMeasurement440.VL_3
            .I1_State = F11DkMeasurement440.IL_1
            .I2_State = F11DkMeasurement440.IL_2
            .I3_State = F11DkMeasurement440.IL_3
        End With

    End Sub

    ''' <summary>
    ''' As the last feeder, this sets the minimum array sizes for the whole set: 328 words in
    ''' measurementsArray (CL_3 at 326–327) and 312 in measurementsPowerArr (SL_3 at 310–311).
    ''' </summary>
    Private Sub Read_F12_DkMeasurement440(ByVal measurementsArray() As UInt16, ByVal measurementsPowerArr() As UInt16)

        ' VL_1 reads words 74 and 75, and VL_3 reads 78 and 79. That ends the voltage block before
        ' the current block begins at 88, so the two blocks never overlap.
        Dim lineVoltCurrndx As Integer = 66 'previousIndex + No of Param (6)
        ' The offset is 88 = 11 × 8, so PA_T reads words 96 and 97 and PL_3 ends at 103, before
        ' the Q block starts at 112.
        Dim phasePowrndx As Integer = 88

        'Fider12 Measurements
        F12DkMeasurement440.VL_1 = Convert_MBUint32FloatBigEndian(measurementsArray(8 + lineVoltCurrndx), measurementsArray(9 + lineVoltCurrndx))
        F12DkMeasurement440.VL_2 = Convert_MBUint32FloatBigEndian(measurementsArray(10 + lineVoltCurrndx), measurementsArray(11 + lineVoltCurrndx))
        F12DkMeasurement440.VL_3 = Convert_MBUint32FloatBigEndian(measurementsArray(12 + lineVoltCurrndx), measurementsArray(13 + lineVoltCurrndx))
        ' IL_1 reads words 154 and 155, and the current block for all twelve feeders ends at 159.
        F12DkMeasurement440.IL_1 = Convert_MBUint32FloatBigEndian(measurementsArray(80 + 8 + lineVoltCurrndx), measurementsArray(80 + 9 + lineVoltCurrndx))
        F12DkMeasurement440.IL_2 = Convert_MBUint32FloatBigEndian(measurementsArray(80 + 10 + lineVoltCurrndx), measurementsArray(80 + 11 + lineVoltCurrndx))
        F12DkMeasurement440.IL_3 = Convert_MBUint32FloatBigEndian(measurementsArray(80 + 12 + lineVoltCurrndx), measurementsArray(80 + 13 + lineVoltCurrndx))
        ' CL_1 reads words 322 and 323, and the CL block ends at 327.
        F12DkMeasurement440.CL_1 = Convert_MBUint32FloatBigEndian(measurementsArray(256 + lineVoltCurrndx), measurementsArray(257 + lineVoltCurrndx))
        F12DkMeasurement440.CL_2 = Convert_MBUint32FloatBigEndian(measurementsArray(258 + lineVoltCurrndx), measurementsArray(259 + lineVoltCurrndx))
        F12DkMeasurement440.CL_3 = Convert_MBUint32FloatBigEndian(measurementsArray(260 + lineVoltCurrndx), measurementsArray(261 + lineVoltCurrndx))

        '=============================Power Start ====================================================
        F12DkMeasurement440.PA_T = Convert_MBUint32FloatBigEndian(measurementsPowerArr(8 + phasePowrndx), measurementsPowerArr(9 + phasePowrndx))
        F12DkMeasurement440.PL_1 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(10 + phasePowrndx), measurementsPowerArr(11 + phasePowrndx))
        F12DkMeasurement440.PL_2 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(12 + phasePowrndx), measurementsPowerArr(13 + phasePowrndx))
        F12DkMeasurement440.PL_3 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(14 + phasePowrndx), measurementsPowerArr(15 + phasePowrndx))
        ' QA_T reads words 200 and 201, and QL_3 ends at 207, before the S block at 216.
        F12DkMeasurement440.QA_T = Convert_MBUint32FloatBigEndian(measurementsPowerArr(112 + phasePowrndx), measurementsPowerArr(113 + phasePowrndx))
        F12DkMeasurement440.QL_1 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(114 + phasePowrndx), measurementsPowerArr(115 + phasePowrndx))
        F12DkMeasurement440.QL_2 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(116 + phasePowrndx), measurementsPowerArr(117 + phasePowrndx))
        F12DkMeasurement440.QL_3 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(118 + phasePowrndx), measurementsPowerArr(119 + phasePowrndx))
        ' SA_T reads words 304 and 305, and SL_3 ends at 311, the last word read from the power
        ' array.
        F12DkMeasurement440.SA_T = Convert_MBUint32FloatBigEndian(measurementsPowerArr(216 + phasePowrndx), measurementsPowerArr(217 + phasePowrndx))
        F12DkMeasurement440.SL_1 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(218 + phasePowrndx), measurementsPowerArr(219 + phasePowrndx))
        F12DkMeasurement440.SL_2 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(220 + phasePowrndx), measurementsPowerArr(221 + phasePowrndx))
        F12DkMeasurement440.SL_3 = Convert_MBUint32FloatBigEndian(measurementsPowerArr(222 + phasePowrndx), measurementsPowerArr(223 + phasePowrndx))

        ' This runs once all feeder 12 fields hold this read's values.
        F12DkMeasurement440.UpdateValues()

        'Update Fider All according to Fider12
        With F12DkFiderState440
            ' The last state object, for feeder 12, takes VL_1 to VL_3 and IL_1 to IL_3 from its
            ' measurement object.
            .L1_State = F12DkMeasurement440.VL_1
            .L2_State = F12DkMeasurement440.VL_2
            .L3_State = F12DkMeasurement440.VL_3
            .I1_State = F12DkMeasurement440.IL_1
            .I2_State = F12DkMeasurement440.IL_2
            .I3_State = F12DkMeasurement440.IL_3
        End With

    End Sub

End Class
End Namespace
