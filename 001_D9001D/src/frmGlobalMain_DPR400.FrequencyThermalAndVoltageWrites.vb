' Copies protection settings from the byte buffer DK411_ConfigBuffer into the form's list and
' number controls, with one method per protection block and settings group. Group A is at the base
' offsets, and groups B and C repeat it 896 and 1792 bytes further on. The negative-sequence block
' here has methods for A and B. Each method reads fixed even offsets one at a time: bytesToInt
' joins the byte at the offset with the byte after it. The result is then either used as a list
' position or written to a number control, divided by 10 or 100 where the setting has implied
' decimals. The buffer has to be filled before any of these methods runs. An exception ends only
' the method it happens in, because each method has its own Try.
Namespace D9001D
Partial Public Class frmGlobalMain_DPR400
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the group A under-frequency controls from 16 two-byte values at offsets 2638 to 2668.
    ''' Groups B and C use the same layout, shifted by 896 and 1792 bytes.
    ''' </summary>
    Private Sub SetProcGUIComp_UnderFrequency()
        ' The Try also covers the control writes. Setting SelectedIndex or Value raises
        ' SelectedIndexChanged or ValueChanged at once when the value changes, so any handler on
        ' these controls runs in the middle of the fill. Such a handler can see later controls
        ' still holding old values, and an exception it throws ends up in the Catch below.
        Try
            Dim myIntValue As Integer
            Dim myIndex As Integer

            ' Offsets are even and step by 2 because each value takes two bytes. Index myIndex + 1
            ' must also lie inside DK411_ConfigBuffer, or the IndexOutOfRangeException ends the
            ' fill here.
            myIndex = 2638
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            ' The raw value is used directly as the zero-based list position, so the item order in
            ' the list must match the device's encoding. A value outside -1 to Items.Count - 1
            ' throws ArgumentOutOfRangeException.
            ComboBox100.SelectedIndex = myIntValue

            ' Control numbers do not follow buffer order: 2640 feeds NumericUpDown192, 2642 feeds
            ' 197 and 2644 feeds 196. Pair a control with its offset by reading the assignment,
            ' not by the number in its name.
            myIndex = 2640
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            ' Setting Value outside the control's Minimum to Maximum throws
            ' ArgumentOutOfRangeException, so the control's range must cover every raw value the
            ' device can hold.
            NumericUpDown192.Value = myIntValue

            myIndex = 2642
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            ' Two implied decimals, so raw 4950 shows as 49.50. The D suffix keeps the division in
            ' Decimal, so no binary rounding creeps into the shown value.
            NumericUpDown197.Value = myIntValue / 100D

            myIndex = 2644
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            ' One implied decimal, so raw 25 shows as 2.5.
            NumericUpDown196.Value = myIntValue / 10D

            myIndex = 2646
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            ' 2646 and 2648 are two list fields in a row. A raw value at 2646 that is out of range
            ' for ComboBox98 leaves ComboBox101 and every control after it unchanged.
            ComboBox98.SelectedIndex = myIntValue

            myIndex = 2648
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            ComboBox101.SelectedIndex = myIntValue

            ' 2650 and 2652 are a plain value and a two-decimal value with no one-decimal value
            ' after them, unlike the run from 2640 to 2644. The next value, at 2654, is a list
            ' again.
            myIndex = 2650
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            NumericUpDown193.Value = myIntValue

            myIndex = 2652
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            ' If this control's DecimalPlaces is below 2, its text shows a rounded number, while
            ' Value still holds the exact quotient, for example 49.50 from raw 4950.
            NumericUpDown195.Value = myIntValue / 100D

            myIndex = 2654
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            ComboBox99.SelectedIndex = myIntValue

            myIndex = 2656
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            ComboBox153.SelectedIndex = myIntValue

            myIndex = 2658
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            NumericUpDown268.Value = myIntValue

            myIndex = 2660
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            NumericUpDown269.Value = myIntValue / 100D

            myIndex = 2662
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            NumericUpDown267.Value = myIntValue / 10D

            myIndex = 2664
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            ComboBox152.SelectedIndex = myIntValue

            myIndex = 2666
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            NumericUpDown271.Value = myIntValue

            myIndex = 2668
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            ' 2668 is the last field, and index 2669 is read with it, so the buffer must hold at
            ' least 2670 bytes for group A to fill completely.
            NumericUpDown272.Value = myIntValue / 100D

        Catch ex As Exception
            ' The first failing field ends the method. Controls filled before it hold the new
            ' values, and those after it keep whatever they showed before. The message appears
            ' only when isDebugging is set; otherwise the failure is silent.
            If isDebugging Then MessageBox.Show("frmGlobalMain_OG0201/SetProcGUIComp_UnderFrequency()" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Same layout as group A, 896 bytes further on: 2638 + 896 = 3534, and so on up to 2668 + 896
    ''' = 3564.
    ''' </summary>
    Private Sub SetProcGUIComp_UnderFrequencyB()
        ' Group B writes only its own controls; none of them is shared with group A or C. So the
        ' three methods do not overwrite each other and can run in any order.
        Try
            Dim myIntValue As Integer
            Dim myIndex As Integer

            myIndex = 3534
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            ComboBox105.SelectedIndex = myIntValue

            myIndex = 3536
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            NumericUpDown199.Value = myIntValue

            myIndex = 3538
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            ' Scale factors match group A position by position: 3538 is divided by 100 like 2642,
            ' and 3540 by 10 like 2644. Raw 4950 at 3538 therefore shows as 49.50.
            NumericUpDown201.Value = myIntValue / 100D

            myIndex = 3540
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            NumericUpDown200.Value = myIntValue / 10D

            myIndex = 3542
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            ComboBox104.SelectedIndex = myIntValue

            myIndex = 3544
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            ComboBox103.SelectedIndex = myIntValue

            myIndex = 3546
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            NumericUpDown194.Value = myIntValue

            myIndex = 3548
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            NumericUpDown198.Value = myIntValue / 100D

            myIndex = 3550
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            ComboBox102.SelectedIndex = myIntValue

            myIndex = 3552
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            ComboBox155.SelectedIndex = myIntValue

            myIndex = 3554
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            NumericUpDown275.Value = myIntValue

            myIndex = 3556
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            NumericUpDown276.Value = myIntValue / 100D

            myIndex = 3558
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            NumericUpDown274.Value = myIntValue / 10D

            myIndex = 3560
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            ComboBox154.SelectedIndex = myIntValue

            myIndex = 3562
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            NumericUpDown270.Value = myIntValue

            myIndex = 3564
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            ' 3564 is group B's last field, and 3565 is read with it, so this method reaches its
            ' end only if the buffer has at least 3566 bytes.
            NumericUpDown273.Value = myIntValue / 100D

        Catch ex As Exception
            ' The Catch keeps the exception inside this method, so a caller that goes on to
            ' another group's method is not interrupted.
            If isDebugging Then MessageBox.Show("frmGlobalMain_OG0201/SetProcGUIComp_UnderFrequencyB()" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Same layout as group A, 1792 bytes further on (2 × 896): 2638 + 1792 = 4430, and so on up to
    ''' 4460.
    ''' </summary>
    Private Sub SetProcGUIComp_UnderFrequencyC()
        ' The last read here touches index 4461, the highest in the file. With a 4000-byte buffer,
        ' groups A and B fill completely, but this method throws at its first read, 4430, and
        ' every group C control keeps its old value.
        Try
            Dim myIntValue As Integer
            Dim myIndex As Integer

            myIndex = 4430
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            ComboBox109.SelectedIndex = myIntValue

            myIndex = 4432
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            NumericUpDown204.Value = myIntValue

            myIndex = 4434
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            ' 4434 and 4436 match 2642 and 2644, so the same two-decimal and one-decimal rule
            ' applies: raw 123 at 4434 shows as 1.23.
            NumericUpDown206.Value = myIntValue / 100D

            myIndex = 4436
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            NumericUpDown205.Value = myIntValue / 10D

            myIndex = 4438
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            ComboBox108.SelectedIndex = myIntValue

            myIndex = 4440
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            ComboBox107.SelectedIndex = myIntValue

            myIndex = 4442
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            NumericUpDown202.Value = myIntValue

            myIndex = 4444
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            NumericUpDown203.Value = myIntValue / 100D

            myIndex = 4446
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            ComboBox106.SelectedIndex = myIntValue

            myIndex = 4448
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            ComboBox157.SelectedIndex = myIntValue

            myIndex = 4450
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            NumericUpDown280.Value = myIntValue

            myIndex = 4452
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            NumericUpDown281.Value = myIntValue / 100D

            myIndex = 4454
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            NumericUpDown279.Value = myIntValue / 10D

            myIndex = 4456
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            ComboBox156.SelectedIndex = myIntValue

            myIndex = 4458
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            NumericUpDown277.Value = myIntValue

            myIndex = 4460
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            NumericUpDown278.Value = myIntValue / 100D

        Catch ex As Exception
            ' When isDebugging is set, MessageBox.Show is modal, so the method does not return
            ' until the box is closed.
            If isDebugging Then MessageBox.Show("frmGlobalMain_OG0201/SetProcGUIComp_UnderFrequencyC()" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Four values at 2408 to 2414. Groups B and C start at 3304 and 4200, the same 896-byte stride
    ''' used by the other protections.
    ''' </summary>
    Private Sub SetProcGUI_ThermalOverload()
        Try
            Dim myIntValue As Integer
            Dim myIndex As Integer

            ' The block starts with a list at 2408, then one two-decimal value and two plain
            ' values.
            myIndex = 2408 ' Stator Winding Thermal
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            ComboBox110.SelectedIndex = myIntValue

            myIndex = 2410
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            ' Raw 105 shows as 1.05.
            NumericUpDown209.Value = myIntValue / 100D

            myIndex = 2412
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            ' 2412 and 2414 go in unscaled, so raw 105 here shows as 105, not 1.05.
            NumericUpDown207.Value = myIntValue
            myIndex = 2414
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            NumericUpDown208.Value = myIntValue

        Catch ex As Exception
            If isDebugging Then MessageBox.Show("frmGlobalMain_OG0201/ThermalOverload()" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Group B thermal block: the group A offsets plus 896, from 2408 + 896 = 3304 to 2414 + 896 =
    ''' 3310.
    ''' </summary>
    Private Sub SetProcGUI_ThermalOverloadB()
        Try
            Dim myIntValue As Integer
            Dim myIndex As Integer

            myIndex = 3304 ' Stator Winding Thermal
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            ComboBox111.SelectedIndex = myIntValue

            myIndex = 3306
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            NumericUpDown212.Value = myIntValue / 100D

            myIndex = 3308
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            ' Here 3308, the counterpart of group A's 2412, is divided by 100. The same raw 105
            ' therefore shows as 105 in group A and as 1.05 in group B.
            NumericUpDown210.Value = myIntValue / 100D

            myIndex = 3310
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            NumericUpDown211.Value = myIntValue

        Catch ex As Exception
            If isDebugging Then MessageBox.Show("frmGlobalMain_OG0201/ThermalOverloadB()" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Group C thermal block at 4200 to 4206, the group A offsets plus 1792. It uses group B's
    ''' scales: 4202 and 4204 are divided by 100, and 4206 is not scaled.
    ''' </summary>
    Private Sub SetProcGUI_ThermalOverloadC()
        Try
            Dim myIntValue As Integer
            Dim myIndex As Integer

            myIndex = 4200 ' Stator Winding Thermal
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            ComboBox112.SelectedIndex = myIntValue

            myIndex = 4202
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            NumericUpDown215.Value = myIntValue / 100D

            myIndex = 4204
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            NumericUpDown213.Value = myIntValue / 100D

            myIndex = 4206
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            NumericUpDown214.Value = myIntValue

        Catch ex As Exception
            If isDebugging Then MessageBox.Show("frmGlobalMain_OG0201/ThermalOverloadC()" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Reads the group A voltage block from 2418 to 2456, but not in buffer order. 2418 and 2420
    ''' are read after the undervoltage fields, and 2440 and 2442 after suppression 1. Since the
    ''' first failure stops the method, it is the read order, not the offset order, that decides
    ''' which controls are left showing old values.
    ''' </summary>
    Private Sub SetProcGUI_VoltageProtection()
        Try
            Dim myIntValue As Integer
            Dim myIndex As Integer

            ' Undervoltage is read in buffer order: a list at 2422, a plain value at 2424, two
            ' decimals at 2426, one decimal at 2428, then a second list at 2430.
            myIndex = 2422 ' Undervoltage
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            ComboBox114.SelectedIndex = myIntValue

            myIndex = 2424
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            NumericUpDown216.Value = myIntValue

            myIndex = 2426
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            NumericUpDown218.Value = myIntValue / 100D

            myIndex = 2428
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            NumericUpDown217.Value = myIntValue / 10D

            myIndex = 2430
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            ComboBox113.SelectedIndex = myIntValue

            ' 2418 and 2420 sit just before the undervoltage enable at 2422 in the buffer. Moving
            ' these reads changes which fields still get filled when an earlier one throws.
            myIndex = 2418
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            ' ComboBox121 and ComboBox122 hold the values at 2418 and 2420. Their numbers do not
            ' sit next to the undervoltage controls ComboBox113 and ComboBox114, so find them by
            ' offset.
            ComboBox121.SelectedIndex = myIntValue

            myIndex = 2420
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            ComboBox122.SelectedIndex = myIntValue

            ' Overvoltage uses three values at 2432 to 2436 plus a list at 2438, with no
            ' one-decimal field like undervoltage's 2428.
            myIndex = 2432 ' Overvoltage
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            ComboBox116.SelectedIndex = myIntValue
            myIndex = 2434
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            NumericUpDown219.Value = myIntValue

            myIndex = 2436
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            NumericUpDown220.Value = myIntValue / 100D

            myIndex = 2438
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            ComboBox115.SelectedIndex = myIntValue

            ' Suppression 1 starts at 2444 although suppression 2 sits at 2440 and 2442. The
            ' comments name the buffer blocks, not their position.
            myIndex = 2444 ' Supression 1
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            ComboBox118.SelectedIndex = myIntValue
            myIndex = 2446
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            NumericUpDown221.Value = myIntValue

            myIndex = 2448
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            NumericUpDown223.Value = myIntValue / 100D

            myIndex = 2450
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            ' Suppression 1 uses the same four-step scale pattern as undervoltage (list, plain,
            ' two decimals, one decimal), so raw 15 at 2450 shows as 1.5.
            NumericUpDown222.Value = myIntValue / 10D

            ' 2440 and 2442 lie between the overvoltage list at 2438 and suppression 1 at 2444, so
            ' they are read out of buffer order.
            myIndex = 2440 ' Supression 2
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            ComboBox124.SelectedIndex = myIntValue
            myIndex = 2442
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1)) 'var
            ComboBox123.SelectedIndex = myIntValue
            ' 2452 to 2456 follow suppression 1's last field at 2450.
            myIndex = 2452
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1)) ' supp3
            ComboBox120.SelectedIndex = myIntValue
            myIndex = 2454
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            ' 2454 goes in unscaled and 2456 is divided by 100. Index 2457 is the last one read,
            ' so group A's voltage fill needs at least 2458 bytes in the buffer.
            NumericUpDown224.Value = myIntValue
            myIndex = 2456
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            NumericUpDown225.Value = myIntValue / 100D

        Catch ex As Exception
            If isDebugging Then MessageBox.Show("frmGlobalMain_OG0201/VoltageProtection()" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Group B: every offset is the group A offset plus 896, for example 2422 + 896 = 3318 and 2456
    ''' + 896 = 3352. Fields are read in the same order as group A, so the same read-order rule
    ''' applies.
    ''' </summary>
    Private Sub SetProcGUI_VoltageProtectionB()
        Try
            Dim myIntValue As Integer
            Dim myIndex As Integer

            myIndex = 3318 ' Undervoltage
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            ComboBox136.SelectedIndex = myIntValue
            myIndex = 3320
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            NumericUpDown233.Value = myIntValue
            myIndex = 3322
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            NumericUpDown235.Value = myIntValue / 100D
            myIndex = 3324
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            NumericUpDown234.Value = myIntValue / 10D
            myIndex = 3326
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            ComboBox135.SelectedIndex = myIntValue
            ' 3314 and 3316 match group A's 2418 and 2420.
            myIndex = 3314
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            ComboBox134.SelectedIndex = myIntValue
            myIndex = 3316
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            ComboBox133.SelectedIndex = myIntValue


            ' From 3328 on, the overvoltage, suppression and supp3 fields keep group A's scales
            ' exactly, shifted by 896. For example, 3332 = 2436 + 896 is divided by 100.
            myIndex = 3328 ' Overvoltage
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            ComboBox132.SelectedIndex = myIntValue
            myIndex = 3330
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            NumericUpDown231.Value = myIntValue
            myIndex = 3332
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            NumericUpDown232.Value = myIntValue / 100D
            myIndex = 3334
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            ComboBox131.SelectedIndex = myIntValue

            myIndex = 3340 ' Supression 1
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            ComboBox130.SelectedIndex = myIntValue
            myIndex = 3342
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            NumericUpDown228.Value = myIntValue
            myIndex = 3344
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            NumericUpDown230.Value = myIntValue / 100D
            myIndex = 3346
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            NumericUpDown229.Value = myIntValue / 10D
            ' 3336 and 3338 match group A's 2440 and 2442.
            myIndex = 3336 ' Supression 2
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            ComboBox128.SelectedIndex = myIntValue
            myIndex = 3338
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1)) 'var
            ComboBox127.SelectedIndex = myIntValue
            ' 3348 matches group A's 2452. It starts the three fields that come after suppression
            ' 1's last value at 3346: a list, a plain value and a two-decimal value.
            myIndex = 3348
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1)) ' supp3
            ComboBox126.SelectedIndex = myIntValue
            myIndex = 3350
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            NumericUpDown226.Value = myIntValue
            myIndex = 3352
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            NumericUpDown227.Value = myIntValue / 100D
        Catch ex As Exception
            If isDebugging Then MessageBox.Show("frmGlobalMain_OG0201/VoltageProtection()" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Group C: every offset is the group A offset plus 1792, for example 2422 + 1792 = 4214 and
    ''' 2456 + 1792 = 4248.
    ''' </summary>
    Private Sub SetProcGUI_VoltageProtectionC()
        Try
            Dim myIntValue As Integer
            Dim myIndex As Integer

            myIndex = 4214 ' Undervoltage
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            ComboBox148.SelectedIndex = myIntValue
            myIndex = 4216
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            NumericUpDown243.Value = myIntValue
            myIndex = 4218
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            NumericUpDown245.Value = myIntValue / 100D
            myIndex = 4220
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            NumericUpDown244.Value = myIntValue / 10D
            myIndex = 4222
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            ComboBox147.SelectedIndex = myIntValue
            ' 4210 and 4212 match group A's 2418 and 2420.
            myIndex = 4210
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            ComboBox146.SelectedIndex = myIntValue
            myIndex = 4212
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            ComboBox145.SelectedIndex = myIntValue


            ' 4224 = 2432 + 1792. Overvoltage keeps group A's scales, with 4228 divided by 100, so
            ' raw 11000 shows as 110.00.
            myIndex = 4224 ' Overvoltage
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            ComboBox144.SelectedIndex = myIntValue
            myIndex = 4226
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            NumericUpDown241.Value = myIntValue
            myIndex = 4228
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            NumericUpDown242.Value = myIntValue / 100D
            myIndex = 4230
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            ComboBox143.SelectedIndex = myIntValue

            myIndex = 4236 ' Supression 1
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            ComboBox142.SelectedIndex = myIntValue
            myIndex = 4238
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            NumericUpDown238.Value = myIntValue
            myIndex = 4240
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            NumericUpDown240.Value = myIntValue / 100D
            myIndex = 4242
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            NumericUpDown239.Value = myIntValue / 10D
            ' 4232 and 4234 match group A's 2440 and 2442.
            myIndex = 4232 ' Supression 2
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            ComboBox140.SelectedIndex = myIntValue
            myIndex = 4234
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1)) 'var
            ComboBox139.SelectedIndex = myIntValue
            ' 4244 = 2452 + 1792 is the supp3 list. It is read after suppression 2, as in groups A
            ' and B.
            myIndex = 4244
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1)) ' supp3
            ComboBox138.SelectedIndex = myIntValue
            myIndex = 4246
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            NumericUpDown236.Value = myIntValue
            myIndex = 4248
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            ' Index 4249 is read here, so this method needs at least 4250 bytes in the buffer to
            ' fill all of its controls.
            NumericUpDown237.Value = myIntValue / 100D
        Catch ex As Exception
            If isDebugging Then MessageBox.Show("frmGlobalMain_OG0201/VoltageProtection()" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Three values at 2460 to 2464: a list position, a plain number and a number with two implied
    ''' decimals.
    ''' </summary>
    Private Sub SetProcGUI_NegativeSeqOverVoltage()
        Try
            Dim myIntValue As Integer
            Dim myIndex As Integer

            myIndex = 2460
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            ' As with the other lists, the raw value at 2460 must fall within ComboBox117's item
            ' range, or the two number fields after it are left unchanged.
            ComboBox117.SelectedIndex = myIntValue

            myIndex = 2462
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            NumericUpDown246.Value = myIntValue

            myIndex = 2464
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            ' Raw 300 at 2464 shows as 3.00.
            NumericUpDown247.Value = myIntValue / 100D

        Catch ex As Exception
            If isDebugging Then MessageBox.Show("frmGlobalMain_OG0201/SetProcGUI_NegativeSeqOverVoltage()" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Group B: group A offsets plus 896, so 2460 + 896 = 3356.
    ''' </summary>
    Private Sub SetProcGUI_NegativeSeqOverVoltageB()
        ' Reads 3356 to 3360, so it needs at least 3362 bytes in the buffer. The three controls it
        ' fills are separate from group A's.
        Try
            Dim myIntValue As Integer
            Dim myIndex As Integer

            myIndex = 3356
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            ComboBox119.SelectedIndex = myIntValue

            myIndex = 3358
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            NumericUpDown248.Value = myIntValue

            myIndex = 3360
            myIntValue = bytesToInt(DK411_ConfigBuffer(myIndex), DK411_ConfigBuffer(myIndex + 1))
            ' 3360 = 2464 + 896, divided by 100 like group A's value, so raw 300 shows as 3.00 in
            ' both groups.
            NumericUpDown249.Value = myIntValue / 100D
        Catch ex As Exception
            If isDebugging Then MessageBox.Show("frmGlobalMain_OG0201/SetProcGUI_NegativeSeqOverVoltageB()" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
End Namespace
