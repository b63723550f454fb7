' Copies protection settings from the form's combo boxes and numeric up-downs into
' DK411_ConfigBuffer at fixed byte offsets, with each setting taking two bytes. A combo box
' supplies its SelectedIndex. A numeric control supplies its value multiplied by 1, 10, 100 or
' 1000 and converted with CInt, so decimal settings become integers. Most groups come as A, B and
' C copies whose offsets lie 896 bytes apart, such as 2286, 3182 and 4078. No two methods write
' the same offsets, so the buffer is their only shared state and they can run in any order. Each
' method catches its own exceptions and returns.
Namespace D9001D
Partial Public Class frmGlobalMain_DPR400
    Inherits System.Windows.Forms.Form

#Region "Disturbance Recorder"

#Region "ProtParam GetComponent"

#Region "BI Comp"
    ''' <summary>
    ''' Writes fourteen consecutive two-byte slots from 4038 to 4065. ComboBox46 feeds two of them:
    ''' a flag derived from it and its raw index.
    ''' </summary>
    Private Sub GetProcGUIComp_NegSeqOverCurrC()
        Try
            Dim i As Integer
            Dim b() As Byte

            'BI0
            i = 4038
            ' The slot at 4038 holds a 0/1 flag, not the raw index. Index 0 writes both leading
            ' bytes of the integer 0, and any other index writes a 1 flag. With index 2 the flag
            ' is 1 while 4040 below gets 2. An index of -1 (nothing selected) also takes the Else
            ' branch.
            If ComboBox46.SelectedIndex = 0 Then
                DK411_ConfigBuffer(i) = CByte(BitConverter.GetBytes(0)(0))
                DK411_ConfigBuffer(i + 1) = CByte(BitConverter.GetBytes(0)(1))
            Else
                DK411_ConfigBuffer(i) = CByte(BitConverter.GetBytes(1)(0))
                ' The second byte comes from GetBytes(0) rather than GetBytes(1). Both are zero on
                ' a little-endian machine, so the pair reads as 1.
                DK411_ConfigBuffer(i + 1) = CByte(BitConverter.GetBytes(0)(1))
            End If


            'Mask
            i = 4040
            ' This is the same combo as the flag above, stored as its raw index, so slots 4038 and
            ' 4040 both change whenever ComboBox46 changes.
            b = IntToByte(CInt(ComboBox46.SelectedIndex))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            'delay
            i = 4042
            b = IntToByte(CInt(ComboBox45.SelectedIndex))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            'pickup
            i = 4044
            ' Decimal control values are scaled to integers before they are stored, so 1.25
            ' becomes 125. CInt rounds half to even: 0.125 × 100 = 12.5 stores 12, and 0.135 × 100
            ' = 13.5 stores 14.
            b = IntToByte(CInt(NumericUpDown77.Value * 100))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            'K1
            i = 4046
            ' CInt throws an OverflowException if the scaled value falls outside the Integer
            ' range, which sends control to the Catch below.
            b = IntToByte(CInt(NumericUpDown76.Value * 100))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            'K2
            i = 4048
            ' This slot uses a factor of 1000, keeping three decimal places, so 0.125 stores 125.
            ' Only the first two bytes returned by IntToByte are kept, so a scaled value wider
            ' than 16 bits does not fit; for example, 70 × 1000 = 70000.
            b = IntToByte(CInt(NumericUpDown75.Value * 1000))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            'K4
            i = 4050
            b = IntToByte(CInt(NumericUpDown74.Value * 100))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            'K3
            i = 4052
            b = IntToByte(CInt(NumericUpDown73.Value * 100))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            'Linreset
            i = 4054
            ' Combo slots store the position in the list, not the displayed text, so reordering
            ' the combo's items changes the value written here.
            b = IntToByte(CInt(ComboBox44.SelectedIndex))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            'K18
            i = 4056
            b = IntToByte(CInt(NumericUpDown72.Value * 100))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            'tREL
            i = 4058
            b = IntToByte(CInt(ComboBox42.SelectedIndex))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            'Blkmask
            i = 4060
            b = IntToByte(CInt(ComboBox41.SelectedIndex))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            'K15
            i = 4062
            b = IntToByte(CInt(NumericUpDown71.Value * 100))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            'K16
            i = 4064
            b = IntToByte(CInt(NumericUpDown70.Value * 100))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)


        Catch ex As Exception
            ' Control reaches here when a conversion or buffer write throws. The method then
            ' returns normally, so slots written before the failing step keep their new values and
            ' the later slots keep whatever they held before.
            Dim MaskSetting As Boolean = False
            If MaskSetting = True Then MessageBox.Show("frmGlobalMain_OG0201/GetProcGUIComp_NegSeqOverCurrC()" & vbCrLf & ex.Message,
                        MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Writes three two-byte slots at 2280–2285. The B and C versions use the same layout 896 bytes
    ''' further on each time: 2280 + 896 = 3176 and 3176 + 896 = 4072.
    ''' </summary>
    Private Sub GetProcGUIComp_BrokenCond()
        Try
            Dim i As Integer
            Dim b() As Byte

            'input
            i = 2280
            b = IntToByte(CInt(ComboBox49.SelectedIndex))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            'pickup
            i = 2282
            b = IntToByte(CInt(NumericUpDown79.Value * 100))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            'delay
            i = 2284
            ' The delay is stored unscaled. CInt rounds the value to a whole number half to even,
            ' so 2.5 stores 2 and 3.5 stores 4.
            b = IntToByte(CInt(NumericUpDown78.Value))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

        Catch ex As Exception
            If 1 = 0 Then MessageBox.Show("frmGlobalMain_OG0201/GetProcGUIComp_BrokenCond()" & vbCrLf & ex.Message,
                        MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Uses the same three-slot layout as GetProcGUIComp_BrokenCond, shifted to 3176–3181, and
    ''' reads ComboBox48, NumericUpDown81 and NumericUpDown80.
    ''' </summary>
    Private Sub GetProcGUIComp_BrokenCondB()
        Try
            Dim i As Integer
            Dim b() As Byte

            'input
            i = 3176
            b = IntToByte(CInt(ComboBox48.SelectedIndex))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            'pickup
            i = 3178
            b = IntToByte(CInt(NumericUpDown81.Value * 100))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            'delay
            i = 3180
            b = IntToByte(CInt(NumericUpDown80.Value))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

        Catch ex As Exception
            If 1 = 0 Then MessageBox.Show("frmGlobalMain_OG0201/GetProcGUIComp_BrokenCondB()" & vbCrLf & ex.Message,
                        MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Third copy of the layout, at 4072–4077. Its middle slot is scaled ×100, like the pickup slot
    ''' at the same position in the other two copies.
    ''' </summary>
    Private Sub GetProcGUIComp_BrokenCondC()
        Try
            Dim i As Integer
            Dim b() As Byte

            'input
            i = 4072
            b = IntToByte(CInt(ComboBox50.SelectedIndex))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            'restraint
            i = 4074
            b = IntToByte(CInt(NumericUpDown83.Value * 100))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            'delay
            i = 4076
            b = IntToByte(CInt(NumericUpDown82.Value))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

        Catch ex As Exception
            If 1 = 0 Then MessageBox.Show("frmGlobalMain_OG0201/GetProcGUIComp_BrokenCondC()" & vbCrLf & ex.Message,
                        MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "EF Comp"
    ''' <summary>
    ''' Writes sixteen consecutive two-byte slots from 2286 to 2317, directly after the block that
    ''' ends at 2285. Control numbers do not follow slot order (NumericUpDown90, 92, 89, 88…), so
    ''' the offset assigned to i, not the control name, decides where each value lands.
    ''' </summary>
    Private Sub GetProcGUIComp_EarthFault()
        Try
            Dim i As Integer
            Dim b() As Byte

            'narr
            i = 2286
            b = IntToByte(CInt(ComboBox53.SelectedIndex))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            'impulse time
            i = 2288
            b = IntToByte(CInt(ComboBox52.SelectedIndex))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            'start1 1
            i = 2290
            b = IntToByte(CInt(NumericUpDown90.Value * 100))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)
            'start1 2
            i = 2292
            ' The two parts of start1 use different scales: the first ×100 and this one ×10. A
            ' value of 12.5 here therefore stores 125.
            b = IntToByte(CInt(NumericUpDown92.Value * 10))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            'start2 1
            i = 2294
            b = IntToByte(CInt(NumericUpDown89.Value * 100))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)
            'start2 2
            i = 2296
            ' This part is scaled ×1000, so 0.015 stores 15. It is the field in this block most
            ' likely to exceed two bytes.
            b = IntToByte(CInt(NumericUpDown88.Value * 1000))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            'start3
            i = 2298
            b = IntToByte(CInt(NumericUpDown87.Value * 100))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            'start4
            i = 2300
            b = IntToByte(CInt(NumericUpDown86.Value * 100))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            'dirrel
            i = 2302
            b = IntToByte(CInt(NumericUpDown91.Value * 100))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            'hysteresis
            i = 2304
            b = IntToByte(CInt(NumericUpDown85.Value * 100))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            'num char
            i = 2306
            b = IntToByte(CInt(ComboBox51.SelectedIndex))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            'ang
            i = 2308
            b = IntToByte(CInt(NumericUpDown84.Value * 100))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            'dirres
            i = 2310
            ' SelectedIndex is already an Integer, so leaving out CInt stores the same value as
            ' the other combo slots.
            b = IntToByte(ComboBox55.SelectedIndex)
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            '-86
            i = 2312
            b = IntToByte(ComboBox54.SelectedIndex)
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            'U1
            i = 2314
            ' The last two slots are both scaled ×100 and end the block at 2317.
            b = IntToByte(CInt(NumericUpDown94.Value * 100))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            'u2
            i = 2316
            b = IntToByte(CInt(NumericUpDown93.Value * 100))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

        Catch ex As Exception
            If 1 = 0 Then MessageBox.Show("frmGlobalMain_OG0201/GetProcGUIComp_EarthFault()" & vbCrLf & ex.Message,
                        MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Uses the same sixteen-slot layout as GetProcGUIComp_EarthFault, shifted by 896 to 3182–3213,
    ''' with its own set of controls; ComboBox47 feeds the '-86 slot.
    ''' </summary>
    Private Sub GetProcGUIComp_EarthFaultB()
        Try
            Dim i As Integer
            Dim b() As Byte

            'narr
            i = 3182
            b = IntToByte(CInt(ComboBox59.SelectedIndex))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            'impulse time
            i = 3184
            b = IntToByte(CInt(ComboBox58.SelectedIndex))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            'start1 1
            i = 3186
            b = IntToByte(CInt(NumericUpDown105.Value * 100))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)
            'start1 2
            i = 3188
            ' As in the first copy, this second start1 part is scaled ×10 rather than ×100.
            b = IntToByte(CInt(NumericUpDown97.Value * 10))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            'start2 1
            i = 3190
            b = IntToByte(CInt(NumericUpDown104.Value * 100))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)
            'start2 2
            i = 3192
            b = IntToByte(CInt(NumericUpDown103.Value * 1000))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            'start3
            i = 3194
            b = IntToByte(CInt(NumericUpDown102.Value * 100))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            'start4
            i = 3196
            b = IntToByte(CInt(NumericUpDown101.Value * 100))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            'dirrel
            i = 3198
            b = IntToByte(CInt(NumericUpDown98.Value * 100))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            'hysteresis
            i = 3200
            b = IntToByte(CInt(NumericUpDown100.Value * 100))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            'num char
            i = 3202
            b = IntToByte(CInt(ComboBox57.SelectedIndex))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            'ang
            i = 3204
            b = IntToByte(CInt(NumericUpDown99.Value * 100))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            'dirres
            i = 3206
            b = IntToByte(ComboBox56.SelectedIndex)
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            '-86
            i = 3208
            b = IntToByte(ComboBox47.SelectedIndex)
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            'U1
            i = 3210
            b = IntToByte(CInt(NumericUpDown96.Value * 100))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            'u2
            i = 3212
            b = IntToByte(CInt(NumericUpDown95.Value * 100))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

        Catch ex As Exception
            If 1 = 0 Then MessageBox.Show("frmGlobalMain_OG0201/GetProcGUIComp_EarthFaultB()" & vbCrLf & ex.Message,
                        MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Third copy of the layout, at 4078–4109 (3182 + 896). The slot at 4094 sits where dirrel sits
    ''' in the other copies and is scaled ×100 in the same way.
    ''' </summary>
    Private Sub GetProcGUIComp_EarthFaultC()
        Try
            Dim i As Integer
            Dim b() As Byte

            'narrol
            i = 4078
            b = IntToByte(CInt(ComboBox64.SelectedIndex))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            'impulse time
            i = 4080
            b = IntToByte(CInt(ComboBox63.SelectedIndex))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            'start1 1(%s n)
            i = 4082
            b = IntToByte(CInt(NumericUpDown116.Value * 100))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)
            'start1 2(%s n uo0)
            i = 4084
            b = IntToByte(CInt(NumericUpDown108.Value * 10))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            'start2 1(%s sn)
            i = 4086
            b = IntToByte(CInt(NumericUpDown115.Value * 100))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)
            'start2 2 (%s sin* Uo3)
            i = 4088
            ' This is the ×1000 part of start2, matching the other two copies, so 0.2 stores 200.
            b = IntToByte(CInt(NumericUpDown114.Value * 1000))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            'start3(%sn p)
            i = 4090
            b = IntToByte(CInt(NumericUpDown113.Value * 100))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            'start4
            i = 4092
            b = IntToByte(CInt(NumericUpDown112.Value * 100))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            'T>(tde)
            i = 4094
            b = IntToByte(CInt(NumericUpDown109.Value * 100))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            'hysteresis
            i = 4096
            b = IntToByte(CInt(NumericUpDown111.Value * 100))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            'num char
            i = 4098
            b = IntToByte(CInt(ComboBox62.SelectedIndex))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            'ang
            i = 4100
            b = IntToByte(CInt(NumericUpDown110.Value * 100))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            'dirres
            i = 4102
            b = IntToByte(CInt(ComboBox61.SelectedIndex))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            '-86
            i = 4104
            b = IntToByte(CInt(ComboBox60.SelectedIndex))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            'U1
            i = 4106
            b = IntToByte(CInt(NumericUpDown107.Value * 100))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            'u2
            i = 4108
            b = IntToByte(CInt(NumericUpDown106.Value * 100))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

        Catch ex As Exception
            If 1 = 0 Then MessageBox.Show("frmGlobalMain_OG0201/GetProcGUIComp_EarthFaultC()" & vbCrLf & ex.Message,
                        MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Writes four slots at 2466–2473 that alternate between a combo index and a ×100 setting:
    ''' combo at 2466, value at 2468, combo at 2470 and value at 2472.
    ''' </summary>
    Private Sub GetProcGUIComp_CircuitBrFail()
        Try
            Dim i As Integer
            Dim b() As Byte

            'input current
            i = 2466
            b = IntToByte(CInt(ComboBox67.SelectedIndex))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            'current setting
            i = 2468
            ' With a ×100 scale, 0.1 stores 10 and 2 stores 200.
            b = IntToByte(CInt(NumericUpDown118.Value * 100))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            'input pos
            i = 2470
            b = IntToByte(CInt(ComboBox66.SelectedIndex))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            'reverse setting
            i = 2472
            b = IntToByte(CInt(NumericUpDown117.Value * 100))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

        Catch ex As Exception
            If 1 = 0 Then MessageBox.Show("frmGlobalMain_OG0201/GetProcGUIComp_CircuitBrFail()" & vbCrLf & ex.Message,
                        MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Uses the same four-slot layout at 3362–3369 (2466 + 896).
    ''' </summary>
    Private Sub GetProcGUIComp_CircuitBrFailB()
        Try
            Dim i As Integer
            Dim b() As Byte

            'input current
            i = 3362
            b = IntToByte(CInt(ComboBox68.SelectedIndex))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            'current setting
            i = 3364
            b = IntToByte(CInt(NumericUpDown120.Value * 100))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            'input pos
            i = 3366
            b = IntToByte(CInt(ComboBox65.SelectedIndex))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            'reverse setting
            i = 3368
            b = IntToByte(CInt(NumericUpDown119.Value * 100))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

        Catch ex As Exception
            If 1 = 0 Then MessageBox.Show("frmGlobalMain_OG0201/GetProcGUIComp_CircuitBrFailB()" & vbCrLf & ex.Message,
                        MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Uses the same four-slot layout at 4258–4265 (3362 + 896), reading ComboBox70,
    ''' NumericUpDown122, ComboBox69 and NumericUpDown121.
    ''' </summary>
    Private Sub GetProcGUIComp_CircuitBrFailC()
        Try
            Dim i As Integer
            Dim b() As Byte

            'input current
            i = 4258
            b = IntToByte(CInt(ComboBox70.SelectedIndex))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            'current setting
            i = 4260
            b = IntToByte(CInt(NumericUpDown122.Value * 100))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            'input pos
            i = 4262
            b = IntToByte(CInt(ComboBox69.SelectedIndex))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            'reverse setting
            i = 4264
            b = IntToByte(CInt(NumericUpDown121.Value * 100))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

        Catch ex As Exception
            If 1 = 0 Then MessageBox.Show("frmGlobalMain_OG0201/GetProcGUIComp_CircuitBrFailC()" & vbCrLf & ex.Message,
                        MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "AutoReClose"
    ''' <summary>
    ''' Writes six timer slots between 2486 and 2501, but not contiguously. Bytes 2488–2489 and
    ''' 2498–2499 are not written here, so whatever they held before stays in the buffer.
    ''' </summary>
    Private Sub GetProcGUIComp_AutoReclose()
        Try
            Dim i As Integer
            Dim b() As Byte

            'Timer 1P
            i = 2486
            ' This timer is stored unscaled: CInt rounds 1.5 to 2 and 2.5 to 2 (half to even).
            b = IntToByte(CInt(NumericUpDown130.Value))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)


            'Timer 1P WaitTime
            i = 2490
            ' This is the only scaled timer in the block. It uses ×100, so 0.35 stores 35.
            b = IntToByte(CInt(NumericUpDown129.Value * 100))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            'Timer 3P
            i = 2492
            b = IntToByte(CInt(NumericUpDown128.Value))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            'Timer 3P3
            i = 2494
            b = IntToByte(CInt(NumericUpDown127.Value))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            'Timer 3P4
            i = 2496
            b = IntToByte(CInt(NumericUpDown124.Value))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)


            'Timer 3P5
            i = 2500
            ' The offset jumps from 2496 to 2500, leaving one slot untouched.
            b = IntToByte(CInt(NumericUpDown126.Value))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

        Catch ex As Exception
            If 1 = 0 Then MessageBox.Show("frmGlobalMain_OG0201/GetProcGUIComp_AutoReclose()" & vbCrLf & ex.Message,
                        MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Uses the same layout at 3382–3397 (2486 + 896), with the same unwritten gaps at 3384–3385
    ''' and 3394–3395.
    ''' </summary>
    Private Sub GetProcGUIComp_AutoRecloseB()
        Try
            Dim i As Integer
            Dim b() As Byte

            'Timer 1P
            i = 3382
            b = IntToByte(CInt(NumericUpDown134.Value))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            'Timer 1P WaitTime
            i = 3386
            ' As in the first copy, only this wait time is scaled ×100; the other timers are
            ' rounded to whole numbers.
            b = IntToByte(CInt(NumericUpDown133.Value * 100))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            'Timer 3P
            i = 3388
            b = IntToByte(CInt(NumericUpDown132.Value))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            'Timer 3P3
            i = 3390
            b = IntToByte(CInt(NumericUpDown131.Value))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

            'Timer 3P4
            i = 3392
            b = IntToByte(CInt(NumericUpDown123.Value))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)


            'Timer 3P5
            i = 3396
            ' This is the last slot of the block, ending at 3397.
            b = IntToByte(CInt(NumericUpDown125.Value))
            DK411_ConfigBuffer(i) = b(0)
            DK411_ConfigBuffer(i + 1) = b(1)

        Catch ex As Exception
            If 1 = 0 Then MessageBox.Show("frmGlobalMain_OG0201/GetProcGUIComp_AutoRecloseB()" & vbCrLf & ex.Message,
                        MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#End Region

#End Region
End Class
End Namespace
