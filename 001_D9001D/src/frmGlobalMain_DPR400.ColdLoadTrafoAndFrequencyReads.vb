' Copies protection settings from the form's controls into the DK411_ConfigBuffer byte array, one
' two-byte slot per control, at fixed even offsets. Each method reads its controls and builds one
' number per control: a numeric value, either as it stands or multiplied by 10, 100 or 1000, or a
' combo box's SelectedIndex. It converts that number with IntToByte and stores the first two
' returned bytes at the slot offset and the offset after it. The B and C variants repeat the A
' layout 896 and 1792 bytes higher. The methods write disjoint byte ranges, so they can run in any
' order, but the buffer reflects each control only as it was when its method last ran.
Namespace D9001D
Partial Class frmGlobalMain_DPR400
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills six slots between 4278 and 4293 from NumericUpDown135 to NumericUpDown140. Only
    ''' NumericUpDown139 is scaled (×100); the other five are written at face value. Offsets 4280
    ''' and 4290 are never assigned here, so those bytes keep whatever they held before.
    ''' </summary>
    Private Sub GetProcGUIComp_AutoRecloseC()
        ' The Catch is empty, so any exception thrown by a conversion or a buffer write ends the
        ' method at that point with no signal. Slots already assigned keep their new bytes, and
        ' every later slot keeps its previous contents.
        Try
            Dim TStartAdress As Integer
            Dim TStartValue() As Byte

            TStartAdress = 4278
            ' Written unscaled, so 25 in the control is converted as 25. Only elements 0 and 1 of
            ' IntToByte's result are used, placed at TStartAdress and TStartAdress + 1 in the
            ' order IntToByte returns them. Any further bytes are dropped, and a shorter array
            ' throws into the empty Catch.
            TStartValue = IntToByte(NumericUpDown140.Value)

            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)


            TStartAdress = 4282
            ' Multiplying by 100 turns two decimal places into a whole count. For example, 1.5
            ' becomes 150 before conversion, and the two-byte slot holds 150.
            TStartValue = IntToByte(NumericUpDown139.Value * 100)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 4284
            TStartValue = IntToByte(NumericUpDown138.Value)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 4286
            TStartValue = IntToByte(NumericUpDown137.Value)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 4288
            TStartValue = IntToByte(NumericUpDown135.Value)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 4292
            TStartValue = IntToByte(NumericUpDown136.Value)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Fills the A-side block in three parts: a contiguous run of slots from 2544 to 2583, a single
    ''' slot at 2586 with 2584 left untouched, and a pair at 2670 and 2672. The pair sits directly
    ''' after the 2638–2669 range written by GetProcGUIComp_UnderFrequency.
    ''' GetProcGUIComp_ColdLoadPickupB and GetProcGUIComp_ColdLoadPickupC use the same sequence of
    ''' scales and combo slots at offsets 896 and 1792 higher. A change to one slot's offset or
    ''' scale here breaks that correspondence unless the other two methods are edited to match.
    ''' </summary>
    Private Sub GetProcGUIComp_ColdLoadPickup()
        ' As in each method of this class, an exception abandons the remaining slots silently,
        ' leaving the block partly updated.
        Try
            Dim TStartAdress As Integer
            Dim TStartValue() As Byte

            TStartAdress = 2544
            ' The first two slots, 2544 and 2546, take NumericUpDown149 and NumericUpDown141 at
            ' face value, with no scaling.
            TStartValue = IntToByte(NumericUpDown149.Value)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 2546
            TStartValue = IntToByte(NumericUpDown141.Value)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 2548
            ' A combo box slot stores the zero-based SelectedIndex rather than the item text. The
            ' first item gives 0 and the third gives 2. With nothing selected the index is -1, and
            ' that goes to IntToByte unchanged.
            TStartValue = IntToByte(ComboBox74.SelectedIndex)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 2550
            TStartValue = IntToByte(NumericUpDown145.Value * 100)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 2552
            TStartValue = IntToByte(NumericUpDown148.Value * 100)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 2554
            ' This is the only ×1000 slot in the A block, so it keeps three decimal places: 0.25
            ' becomes 250. The larger factor also means this slot reaches the two-byte limit at a
            ' control value ten times smaller than a ×100 slot.
            TStartValue = IntToByte(NumericUpDown147.Value * 1000)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 2556
            ' ×10 keeps one decimal place, so 3.7 becomes 37. The matching slots in the B and C
            ' blocks, 3452 and 4348, use the same factor.
            TStartValue = IntToByte(NumericUpDown146.Value * 10)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 2558
            ' Combo slots recur every few entries, at 2548, 2558, 2568, 2574 and 2580. The values
            ' between them are all ×100 except the ×1000 and ×10 pair just before this one.
            TStartValue = IntToByte(ComboBox72.SelectedIndex)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 2560
            TStartValue = IntToByte(NumericUpDown143.Value * 100)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 2562
            TStartValue = IntToByte(NumericUpDown151.Value * 100)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 2564
            TStartValue = IntToByte(NumericUpDown150.Value * 100)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 2566
            TStartValue = IntToByte(NumericUpDown144.Value * 100)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 2568
            TStartValue = IntToByte(ComboBox73.SelectedIndex)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 2570
            TStartValue = IntToByte(NumericUpDown142.Value * 100)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 2572
            TStartValue = IntToByte(NumericUpDown154.Value * 100)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 2574
            TStartValue = IntToByte(ComboBox75.SelectedIndex)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 2576
            TStartValue = IntToByte(NumericUpDown152.Value * 100)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 2578
            TStartValue = IntToByte(NumericUpDown153.Value * 100)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 2580
            TStartValue = IntToByte(ComboBox137.SelectedIndex)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 2582
            TStartValue = IntToByte(NumericUpDown255.Value * 100)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            ' The offset jumps from 2582 to 2586, so bytes 2584 and 2585 are not written by this
            ' method.
            TStartAdress = 2586
            TStartValue = IntToByte(NumericUpDown256.Value * 100)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            ' This jumps from 2586 to 2670, beyond the under-frequency range that ends at 2669, so
            ' the two blocks touch without overlapping.
            TStartAdress = 2670
            TStartValue = IntToByte(NumericUpDown261.Value * 100)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 2672
            TStartValue = IntToByte(NumericUpDown262.Value * 100)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

        Catch ex As Exception
        End Try

    End Sub


    ''' <summary>
    ''' Writes the same layout as GetProcGUIComp_ColdLoadPickup shifted by 896 bytes; for example,
    ''' A's combo slot at 2548 corresponds to 3444 here. The NumericUpDown and ComboBox numbers do
    ''' not follow a fixed offset from the A controls. The pairing between each control and its slot
    ''' is therefore fixed only by the assignments written out below.
    ''' </summary>
    Private Sub GetProcGUIComp_ColdLoadPickupB()
        Try
            Dim TStartAdress As Integer
            Dim TStartValue() As Byte

            TStartAdress = 3440
            ' Like 2544 in the A block, the first two slots, 3440 and 3442, are unscaled.
            TStartValue = IntToByte(NumericUpDown168.Value)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 3442
            TStartValue = IntToByte(NumericUpDown163.Value)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 3444
            TStartValue = IntToByte(ComboBox78.SelectedIndex)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 3446
            TStartValue = IntToByte(NumericUpDown164.Value * 100)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 3448
            TStartValue = IntToByte(NumericUpDown167.Value * 100)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 3450
            ' This is the ×1000 slot, mirroring 2554 in the A block and 4346 in the C block. For
            ' example, 0.125 becomes 125.
            TStartValue = IntToByte(NumericUpDown166.Value * 1000)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 3452
            ' This is the ×10 slot, mirroring 2556 and 4348: 2.4 becomes 24.
            TStartValue = IntToByte(NumericUpDown165.Value * 10)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 3454
            TStartValue = IntToByte(ComboBox77.SelectedIndex)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 3456
            TStartValue = IntToByte(NumericUpDown159.Value * 100)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 3458
            TStartValue = IntToByte(NumericUpDown162.Value * 100)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 3460
            TStartValue = IntToByte(NumericUpDown161.Value * 100)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 3462
            TStartValue = IntToByte(NumericUpDown160.Value * 100)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 3464
            TStartValue = IntToByte(ComboBox76.SelectedIndex)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 3466
            TStartValue = IntToByte(NumericUpDown157.Value * 100)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 3468
            TStartValue = IntToByte(NumericUpDown158.Value * 100)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 3470
            TStartValue = IntToByte(ComboBox71.SelectedIndex)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 3472
            TStartValue = IntToByte(NumericUpDown155.Value * 100)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 3474
            TStartValue = IntToByte(NumericUpDown156.Value * 100)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 3476
            TStartValue = IntToByte(ComboBox149.SelectedIndex)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 3478
            TStartValue = IntToByte(NumericUpDown257.Value * 100)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            ' The step from 3478 to 3482 leaves 3480 and 3481 untouched, just as 2584 is skipped
            ' in the A block.
            TStartAdress = 3482
            TStartValue = IntToByte(NumericUpDown258.Value * 100)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            ' 3566 equals 2670 + 896, so this pair mirrors the A block's trailing slots. Here
            ' NumericUpDown264 fills the lower offset and NumericUpDown263 the higher.
            TStartAdress = 3566
            TStartValue = IntToByte(NumericUpDown264.Value * 100)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 3568
            TStartValue = IntToByte(NumericUpDown263.Value * 100)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Writes the cold-load layout a third time, 1792 bytes above the A block (4336 = 2544 + 1792),
    ''' with the same scales and the same combo slot positions. The trailing pair lands at 4462 and
    ''' 4464.
    ''' </summary>
    Private Sub GetProcGUIComp_ColdLoadPickupC()
        Try
            Dim TStartAdress As Integer
            Dim TStartValue() As Byte

            TStartAdress = 4336
            TStartValue = IntToByte(NumericUpDown182.Value)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 4338
            TStartValue = IntToByte(NumericUpDown177.Value)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 4340
            TStartValue = IntToByte(ComboBox82.SelectedIndex)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 4342
            TStartValue = IntToByte(NumericUpDown178.Value * 100)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 4344
            TStartValue = IntToByte(NumericUpDown181.Value * 100)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 4346
            ' This is the ×1000 slot of the C block at 4346 = 2554 + 1792. It keeps three decimal
            ' places.
            TStartValue = IntToByte(NumericUpDown180.Value * 1000)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 4348
            TStartValue = IntToByte(NumericUpDown179.Value * 10)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 4350
            TStartValue = IntToByte(ComboBox81.SelectedIndex)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 4352
            TStartValue = IntToByte(NumericUpDown173.Value * 100)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 4354
            TStartValue = IntToByte(NumericUpDown176.Value * 100)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 4356
            TStartValue = IntToByte(NumericUpDown175.Value * 100)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 4358
            TStartValue = IntToByte(NumericUpDown174.Value * 100)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 4360
            TStartValue = IntToByte(ComboBox80.SelectedIndex)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 4362
            TStartValue = IntToByte(NumericUpDown171.Value * 100)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 4364
            TStartValue = IntToByte(NumericUpDown172.Value * 100)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 4366
            TStartValue = IntToByte(ComboBox79.SelectedIndex)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 4368
            TStartValue = IntToByte(NumericUpDown169.Value * 100)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 4370
            TStartValue = IntToByte(NumericUpDown170.Value * 100)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 4372
            ' 4372 is the last combo slot of the contiguous run and mirrors 2580 and 3476.
            TStartValue = IntToByte(ComboBox151.SelectedIndex)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)
            ' 4374 mirrors 2582. The next write is at 4378, so 4376 and 4377 stay unchanged.
            TStartAdress = 4374
            TStartValue = IntToByte(NumericUpDown259.Value * 100)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 4378
            TStartValue = IntToByte(NumericUpDown260.Value * 100)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            ' The offset jumps to 4462 = 2670 + 1792, well past the 4422–4429 range written by
            ' GetProcGUIComp_CurrentTrafoSuperVisionC. The two ranges do not overlap.
            TStartAdress = 4462
            TStartValue = IntToByte(NumericUpDown266.Value * 100)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 4464
            TStartValue = IntToByte(NumericUpDown265.Value * 100)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

        Catch ex As Exception
        End Try

    End Sub


    ''' <summary>
    ''' Fills four contiguous slots, 2630 to 2637, which end right where
    ''' GetProcGUIComp_UnderFrequency begins at 2638. The slots hold one combo index, one ×100 value
    ''' and two ×10 values. The B and C versions use the same pattern at 3526 and 4422.
    ''' </summary>
    Private Sub GetProcGUIComp_CurrentTrafoSuperVision()
        Try
            Dim TStartAdress As Integer
            Dim TStartValue() As Byte

            TStartAdress = 2630
            TStartValue = IntToByte(ComboBox96.SelectedIndex)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 2632
            ' ×100 keeps two decimal places: 0.05 becomes 5 and 0.25 becomes 25.
            TStartValue = IntToByte(NumericUpDown184.Value * 100)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 2634
            ' The last two slots both use ×10, so 12.5 becomes 125.
            TStartValue = IntToByte(NumericUpDown185.Value * 10)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 2636
            TStartValue = IntToByte(NumericUpDown183.Value * 10)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

        Catch ex As Exception
        End Try

    End Sub


    ''' <summary>
    ''' The layout matches GetProcGUIComp_CurrentTrafoSuperVision shifted by 896 bytes (3526 = 2630
    ''' + 896). It is a combo index, then one ×100 value, then two ×10 values.
    ''' </summary>
    Private Sub GetProcGUIComp_CurrentTrafoSuperVisionB()
        Try
            Dim TStartAdress As Integer
            Dim TStartValue() As Byte

            TStartAdress = 3526
            TStartValue = IntToByte(ComboBox95.SelectedIndex)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 3528
            TStartValue = IntToByte(NumericUpDown188.Value * 100)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 3530
            ' 3530 and 3532 mirror 2634 and 2636, and both use ×10. Here NumericUpDown186 comes
            ' before NumericUpDown187.
            TStartValue = IntToByte(NumericUpDown186.Value * 10)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 3532
            TStartValue = IntToByte(NumericUpDown187.Value * 10)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' The layout is the same again, at 1792 bytes above the A version (4422 = 2630 + 1792). It
    ''' ends at 4429, below the cold-load C block's 4462 slot.
    ''' </summary>
    Private Sub GetProcGUIComp_CurrentTrafoSuperVisionC()
        Try
            Dim TStartAdress As Integer
            Dim TStartValue() As Byte

            TStartAdress = 4422
            TStartValue = IntToByte(ComboBox97.SelectedIndex)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 4424
            ' ×100 on the single numeric slot, as at 2632 and 3528: 0.1 becomes 10.
            TStartValue = IntToByte(NumericUpDown191.Value * 100)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 4426
            TStartValue = IntToByte(NumericUpDown189.Value * 10)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 4428
            TStartValue = IntToByte(NumericUpDown190.Value * 10)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

        Catch ex As Exception
        End Try

    End Sub


    ''' <summary>
    ''' Fills sixteen contiguous slots from 2638 to 2669 with no gaps. Two slots are written before
    ''' the first ×10 value, and the last slot ends just before the cold-load pair at 2670. It mixes
    ''' three kinds of entry: combo indices, values at face value (NumericUpDown192, 193, 268 and
    ''' 271) and values scaled by 100 or 10. Each kind must stay at its slot for the buffer layout
    ''' to keep its meaning.
    ''' </summary>
    Private Sub GetProcGUIComp_UnderFrequency()
        Try
            Dim TStartAdress As Integer
            Dim TStartValue() As Byte

            TStartAdress = 2638
            ' Combo indices appear at 2638, 2646, 2648, 2654, 2656 and 2664. That includes two
            ' back-to-back pairs, each taking two separate slots.
            TStartValue = IntToByte(ComboBox100.SelectedIndex)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 2640
            ' Written unscaled, so only the whole-number part that IntToByte keeps reaches the
            ' buffer. The same applies at 2650, 2658 and 2666.
            TStartValue = IntToByte(NumericUpDown192.Value)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 2642
            ' ×100 keeps two decimal places: 49.5 becomes 4950.
            TStartValue = IntToByte(NumericUpDown197.Value * 100)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 2644
            ' ×10 keeps one decimal place: 0.5 becomes 5.
            TStartValue = IntToByte(NumericUpDown196.Value * 10)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 2646
            TStartValue = IntToByte(ComboBox98.SelectedIndex)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 2648
            TStartValue = IntToByte(ComboBox101.SelectedIndex)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 2650
            TStartValue = IntToByte(NumericUpDown193.Value)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 2652
            ' This group of four slots, 2648 to 2655, has no ×10 entry, unlike the groups starting
            ' at 2638 and 2656.
            TStartValue = IntToByte(NumericUpDown195.Value * 100)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 2654
            TStartValue = IntToByte(ComboBox99.SelectedIndex)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 2656
            TStartValue = IntToByte(ComboBox153.SelectedIndex)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 2658
            TStartValue = IntToByte(NumericUpDown268.Value)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 2660
            TStartValue = IntToByte(NumericUpDown269.Value * 100)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 2662
            ' The ×10 slot of the third group mirrors 2644: 1.2 becomes 12.
            TStartValue = IntToByte(NumericUpDown267.Value * 10)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 2664
            TStartValue = IntToByte(ComboBox152.SelectedIndex)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 2666
            TStartValue = IntToByte(NumericUpDown271.Value)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)

            TStartAdress = 2668
            ' This is the final slot, 2668 and 2669. Offset 2670 onward is written by
            ' GetProcGUIComp_ColdLoadPickup, so extending this block would overwrite that slot.
            TStartValue = IntToByte(NumericUpDown272.Value * 100)
            DK411_ConfigBuffer(TStartAdress) = TStartValue(0)
            DK411_ConfigBuffer(TStartAdress + 1) = TStartValue(1)


        Catch ex As Exception
        End Try

    End Sub

End Class
End Namespace
