' Copies one parameter group's protection settings out of the shared byte array DK411_ConfigBuffer
' into the form's combo boxes and numeric spinners, with one method per protection function. Each
' method adds paramGroupOffset to fixed starting positions and turns each two-byte pair into an
' Integer with bytesToInt. It then uses that number as a list index, or shows it whole or divided
' by 10, 100 or 1000 to restore the decimal setting. The buffer must already hold the group before
' any method runs. Cold load pickup also copies selections from other controls, so those must show
' the same group first.
Namespace D9001D
Partial Public Class frmGlobalMain_OG0201
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the negative sequence overcurrent page from thirteen two-byte words at 2248 through
    ''' 2272 past paramGroupOffset. Positions step by two because each setting uses the byte at
    ''' arrayPosition and the byte after it.
    ''' </summary>
    Private Sub SetProcGUIComp_NegSeqOverCurr(ByVal paramGroupOffset As Integer)
        '***********************************************************
        ' Create date: 2011 02 29
        ' Description:  Neg seq overcurr
        '
        ' Revision history
        ' 110830    Added DK622100-AB support
        '***********************************************************
        Try
            Dim arrayPosition As Integer
            Dim intValue As Integer

            ' With paramGroupOffset 0 this reads bytes 2248 and 2249. Another group uses the same
            ' relative layout shifted by its offset, so offset plus the highest position read plus
            ' one must stay inside the buffer, or the array access throws.
            arrayPosition = 2248 + paramGroupOffset
            ' bytesToInt combines the pair. The same read-decode-assign pattern repeats for every
            ' field in this file; only the position, the target control and the divisor change.
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            ' The decoded word goes straight into SelectedIndex with no check, so the item order
            ' in ComboBox32 must match the codes stored in the buffer. A value of -1 clears the
            ' selection, and any value at or past the item count throws
            ' ArgumentOutOfRangeException.
            ComboBox32.SelectedIndex = intValue

            arrayPosition = 2250 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            ' Each assignment raises the control's change event, so any handler attached to these
            ' controls runs in the middle of this load, before the later fields are set.
            ComboBox31.SelectedIndex = intValue

            arrayPosition = 2252 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            ' Dividing by the Decimal literal 100D keeps the result exact, so a stored 250 becomes
            ' 2.50. The spinner throws for any result outside its Minimum and Maximum.
            NumericUpDown60.Value = intValue / 100D

            arrayPosition = 2254 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            NumericUpDown59.Value = intValue / 100D

            arrayPosition = 2256 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            ' This field carries three decimals: a stored 1500 becomes 1.500, so the spinner needs
            ' three DecimalPlaces to show it without rounding.
            NumericUpDown58.Value = intValue / 1000D

            arrayPosition = 2258 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            NumericUpDown57.Value = intValue / 100D '0,10 - 10,00

            arrayPosition = 2260 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            NumericUpDown55.Value = intValue / 100D ' 0,00 - 10,00

            arrayPosition = 2262 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            ComboBox30.SelectedIndex = intValue

            arrayPosition = 2264 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            NumericUpDown54.Value = intValue / 100D

            arrayPosition = 2266 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            ComboBox35.SelectedIndex = intValue

            arrayPosition = 2268 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            ComboBox34.SelectedIndex = intValue

            arrayPosition = 2270 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            ' The words at 2270 and 2272 fill NumericUpDown61 and NumericUpDown56, so control
            ' numbers do not follow buffer order. Match controls to positions by the code, not by
            ' their names.
            NumericUpDown61.Value = intValue / 100D

            arrayPosition = 2272 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            NumericUpDown56.Value = intValue / 100D

        Catch ex As Exception
            ' Any exception ends the whole method. Controls after the failing field keep whatever
            ' they showed before, and nothing is reported unless EXCEPTION_MSG_PERMISSION is set. A bad value can
            ' therefore leave a page partly from this group and partly from the last one.
            If EXCEPTION_MSG_PERMISSION Then MessageBox.Show("frmGlobalMain_OG0201/SetProcGUIComp_NegSeqOverCurr()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the broken conductor page from three words at 2280, 2282 and 2284 past
    ''' paramGroupOffset: a selector, a setting in hundredths and a whole number.
    ''' </summary>
    Private Sub SetProcGUIComp_BrokenCond(ByVal paramGroupOffset As Integer)
        '***********************************************************
        ' Create date: 2011 02 29
        ' Description:  Broken conductor
        '***********************************************************
        Try
            Dim arrayPosition As Integer
            Dim intValue As Integer

            arrayPosition = 2280 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            ComboBox49.SelectedIndex = intValue

            arrayPosition = 2282 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            NumericUpDown79.Value = intValue / 100D

            arrayPosition = 2284 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            ' Assigned without scaling; the Integer widens to Decimal, so a stored 30 appears as
            ' 30.
            NumericUpDown78.Value = intValue

        Catch ex As Exception
            ' The message prefix names the method, which tells the user which page's decode
            ' failed.
            If EXCEPTION_MSG_PERMISSION Then MessageBox.Show("frmGlobalMain_OG0201/SetProcGUIComp_BrokenCond()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the earth fault page from fourteen words between 2286 and 2316 past paramGroupOffset.
    ''' The positions jump by four in two places (2286 to 2290, 2310 to 2314), so any new field must
    ''' use the exact offset the buffer layout defines rather than the next even number.
    ''' </summary>
    Private Sub SetProcGUIComp_EarthFault(ByVal paramGroupOffset As Integer)
        '***********************************************************
        ' Create date: 2011 02 29
        ' Description:  Earth fault
        '***********************************************************
        Try
            Dim arrayPosition As Integer
            Dim intValue As Integer

            arrayPosition = 2286 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            ComboBox53.SelectedIndex = intValue

            arrayPosition = 2290 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            NumericUpDown90.Value = intValue / 100D

            arrayPosition = 2292 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            ' Scale 10 gives one decimal place: a stored 35 becomes 3.5. Divisors differ from
            ' field to field, so a copied block given the wrong divisor shows a value off by a
            ' power of ten.
            NumericUpDown92.Value = intValue / 10D

            arrayPosition = 2294 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            NumericUpDown89.Value = intValue / 100D

            arrayPosition = 2296 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            NumericUpDown88.Value = intValue / 1000D

            arrayPosition = 2298 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            NumericUpDown87.Value = intValue / 100D

            arrayPosition = 2300 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            NumericUpDown86.Value = intValue / 100D

            arrayPosition = 2302 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            NumericUpDown91.Value = intValue / 100D

            arrayPosition = 2304 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            NumericUpDown85.Value = intValue / 100D

            arrayPosition = 2306 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            ComboBox51.SelectedIndex = intValue

            arrayPosition = 2308 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            NumericUpDown84.Value = intValue / 100D

            arrayPosition = 2310 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            ComboBox55.SelectedIndex = intValue

            arrayPosition = 2314 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            NumericUpDown94.Value = intValue / 100D

            arrayPosition = 2316 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            NumericUpDown93.Value = intValue / 100D

        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then MessageBox.Show("frmGlobalMain_OG0201/SetProcGUIComp_EarthFault()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the circuit breaker failure page from four words at 2466 through 2472 past
    ''' paramGroupOffset. Each selector word, decoded as a list index, is followed by a setting
    ''' scaled by 100.
    ''' </summary>
    Private Sub SetProcGUIComp_CircuitBrFail(ByVal paramGroupOffset As Integer)
        '***********************************************************
        ' Create date: 2011 02 29
        ' Description:  Circuit Breaker failure
        '***********************************************************
        Try
            Dim arrayPosition As Integer
            Dim intValue As Integer

            arrayPosition = 2466 + paramGroupOffset 'Funktionsväxel
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            ComboBox67.SelectedIndex = intValue

            arrayPosition = 2468 + paramGroupOffset 'Inställning I (1,00 - 10,00)
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            ' A stored 150 shows as 1.50.
            NumericUpDown118.Value = intValue / 100D

            arrayPosition = 2470 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            ComboBox66.SelectedIndex = intValue

            arrayPosition = 2472 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            NumericUpDown117.Value = intValue / 100D

        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then MessageBox.Show("frmGlobalMain_OG0201/SetProcGUIComp_CircuitBrFail()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the auto reclose page from six words at 2486, 2490 through 2496 and 2500 past
    ''' paramGroupOffset. Only the word at 2490 is scaled, by 100; the others are shown as whole
    ''' numbers.
    ''' </summary>
    Private Sub SetProcGUIComp_AutoReclose(ByVal paramGroupOffset As Integer)
        '***********************************************************
        ' Create date: 2011 02 29
        ' Description:  Auto reclose
        '***********************************************************
        Try
            Dim arrayPosition As Integer
            Dim intValue As Integer

            arrayPosition = 2486 + paramGroupOffset 'No of reclose sequences
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            ' A count is shown as stored, so a word of 3 shows 3. The spinner's Minimum and
            ' Maximum decide which stored counts load without an exception.
            NumericUpDown130.Value = intValue

            arrayPosition = 2490 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            NumericUpDown129.Value = intValue / 100D

            arrayPosition = 2492 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            NumericUpDown128.Value = intValue

            arrayPosition = 2494 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            NumericUpDown127.Value = intValue

            arrayPosition = 2496 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            NumericUpDown124.Value = intValue

            arrayPosition = 2500 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            NumericUpDown126.Value = intValue

        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then MessageBox.Show("frmGlobalMain_OG0201/SetProcGUIComp_AutoReclose()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the cold load pickup page from words at 2544 upward and at 2670 and 2672 past
    ''' paramGroupOffset. The reads are grouped as common, overcurrent, direct earth fault, negative
    ''' sequence and earth fault settings. Besides reading the buffer, it sets four combo boxes from
    ''' the current selections of other controls and one to a fixed index, so it depends on those
    ''' controls already showing the same group.
    ''' </summary>
    Private Sub SetProcGUIComp_ColdLoadPickup(ByVal paramGroupOffset As Integer)
        '***********************************************************
        ' Create date: 2011 02 29
        ' Description:  Cold load pickup
        '***********************************************************
        Try
            Dim arrayPosition As Integer
            Dim intValue As Integer

            ' Common
            arrayPosition = 2544 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            ' The first two common settings are whole numbers shown unscaled.
            NumericUpDown149.Value = intValue

            arrayPosition = 2546 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            NumericUpDown141.Value = intValue

            arrayPosition = 2548 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            ComboBox74.SelectedIndex = intValue

            arrayPosition = 2550 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            NumericUpDown145.Value = intValue / 100D

            arrayPosition = 2552 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            NumericUpDown148.Value = intValue / 100D

            arrayPosition = 2554 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            ' A stored 1250 becomes 1.250 here, while the next field uses one decimal, where the
            ' same 1250 would show 125.0.
            NumericUpDown147.Value = intValue / 1000D

            arrayPosition = 2556 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            NumericUpDown146.Value = intValue / 10D

            ' Overcurrent
            ComboBox83.SelectedIndex = CmbBx_PF_PhsOvCurr_Fnc_A.SelectedIndex
            arrayPosition = 2558 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            ComboBox72.SelectedIndex = intValue

            ' ComboBox86 here, and ComboBox83 just above, take the selection another control shows
            ' at this moment rather than a value from the buffer. Whatever fills ComboBox4 and
            ' CmbBx_PF_PhsOvCurr_Fnc_A therefore has to run before this method, or the copies
            ' repeat an older group or an empty selection.
            ComboBox86.SelectedIndex = ComboBox4.SelectedIndex
            arrayPosition = 2560 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            NumericUpDown143.Value = intValue / 100D

            ' Direct earth fault
            arrayPosition = 2562 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            NumericUpDown151.Value = intValue / 100D

            arrayPosition = 2564 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            NumericUpDown150.Value = intValue / 100D

            arrayPosition = 2566 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            NumericUpDown144.Value = intValue / 100D

            arrayPosition = 2568 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            ComboBox73.SelectedIndex = intValue

            ' ComboBox89 mirrors ComboBox7 in the same way. The target list must hold at least as
            ' many items as the source's selected index needs, or the copy throws and ends the
            ' method.
            ComboBox89.SelectedIndex = ComboBox7.SelectedIndex
            arrayPosition = 2570 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            NumericUpDown142.Value = intValue / 100D

            ' Negative sequence
            arrayPosition = 2572 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            NumericUpDown154.Value = intValue / 100D

            arrayPosition = 2574 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            ComboBox75.SelectedIndex = intValue

            ' ComboBox92 mirrors ComboBox8, with the same ordering requirement as the other copied
            ' selections.
            ComboBox92.SelectedIndex = ComboBox8.SelectedIndex
            arrayPosition = 2576 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            NumericUpDown152.Value = intValue / 100D

            arrayPosition = 2578 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            NumericUpDown153.Value = intValue / 100D

            arrayPosition = 2580 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            ComboBox137.SelectedIndex = intValue

            ' ComboBox129 is set to index 1 whatever the buffer or other controls hold, so its
            ' list needs at least two items. Any earlier choice in it is overwritten on every
            ' load.
            ComboBox129.SelectedIndex = 1
            arrayPosition = 2582 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            NumericUpDown255.Value = intValue / 100D

            'Earth fault
            arrayPosition = 2586 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            NumericUpDown256.Value = intValue / 100D '0,01-2,00

            ' The last two cold load words sit at 2670 and 2672, just past the underfrequency
            ' block that ends at 2668, instead of next to 2586.
            arrayPosition = 2670 + paramGroupOffset 'GD_Stp1_t_Step3
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            ' Division by 100 gives two decimals: a stored 150 shows as 1.5.
            NumericUpDown261.Value = intValue / 100

            arrayPosition = 2672 + paramGroupOffset 'GD_Stp2_t_invcurve
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            NumericUpDown262.Value = intValue / 100

        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then MessageBox.Show("frmGlobalMain_OG0201/SetProcGUIComp_ColdLoadPickup()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the current transformer supervision page from four consecutive words at 2630 through
    ''' 2636 past paramGroupOffset: one selector and three settings, the first scaled by 100 and the
    ''' other two by 10.
    ''' </summary>
    Private Sub SetProcGUIComp_CurrentTrafoSupervision(ByVal paramGroupOffset As Integer)
        '***********************************************************
        ' Create date: 2011 02 29
        ' Description:  Current trafo supervision
        '***********************************************************
        Try
            Dim arrayPosition As Integer
            Dim intValue As Integer

            arrayPosition = 2630 + paramGroupOffset 'CTS_Function Select
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            ComboBox96.SelectedIndex = intValue

            arrayPosition = 2632 + paramGroupOffset 'CTS_ImbI0_min
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            ' A stored 20 shows as 0.20.
            NumericUpDown184.Value = intValue / 100D

            arrayPosition = 2634 + paramGroupOffset 'CTS_3I0max
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            ' Tenths here: a stored 20 shows as 2.0.
            NumericUpDown185.Value = intValue / 10D

            arrayPosition = 2636 + paramGroupOffset 'CTS_ImbI0_max
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            NumericUpDown183.Value = intValue / 10D

        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then MessageBox.Show("frmGlobalMain_OG0201/SetProcGUIComp_CircuitBrFail()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the frequency page from sixteen consecutive words at 2638 through 2668 past
    ''' paramGroupOffset. The fields come in runs that start with selector words followed by a whole
    ''' number, a hundredths value and sometimes a tenths value, which is why the divisor changes
    ''' from field to field.
    ''' </summary>
    Private Sub SetProcGUIComp_UnderFrequency(ByVal paramGroupOffset As Integer)
        '***********************************************************
        ' Create date: 2011 02 29
        ' Description:  Underfrequency
        ' 130416    Added Overfrequency
        ' 130913    Changed Under U fnc and added Under fast U f point fnc
        '***********************************************************
        Try
            Dim arrayPosition As Integer
            Dim intValue As Integer

            arrayPosition = 2638 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            ComboBox100.SelectedIndex = intValue

            arrayPosition = 2640 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            ' Shown as a whole number: a stored 49 shows 49.
            NumericUpDown192.Value = intValue

            arrayPosition = 2642 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            NumericUpDown197.Value = intValue / 100D


            arrayPosition = 2644 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            ' A stored 5 shows as 0.5.
            NumericUpDown196.Value = intValue / 10D

            arrayPosition = 2646 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            ComboBox98.SelectedIndex = intValue

            arrayPosition = 2648 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            ComboBox101.SelectedIndex = intValue

            arrayPosition = 2650 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            NumericUpDown193.Value = intValue

            arrayPosition = 2652 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            NumericUpDown195.Value = intValue / 100D

            arrayPosition = 2654 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            ComboBox99.SelectedIndex = intValue

            arrayPosition = 2656 + paramGroupOffset
            ' Selectors can come back to back: the words at 2654 and 2656 both decode to list
            ' indexes.
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            ComboBox153.SelectedIndex = intValue

            arrayPosition = 2658 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            NumericUpDown268.Value = intValue

            arrayPosition = 2660 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            NumericUpDown269.Value = intValue / 100D

            arrayPosition = 2662 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            NumericUpDown267.Value = intValue / 10D

            arrayPosition = 2664 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            ComboBox152.SelectedIndex = intValue

            arrayPosition = 2666 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            NumericUpDown271.Value = intValue

            arrayPosition = 2668 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            NumericUpDown272.Value = intValue / 100D

        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then MessageBox.Show("frmGlobalMain_OG0201/SetProcGUIComp_UnderFrequency()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the thermal overload page from four consecutive words at 2408 through 2414 past
    ''' paramGroupOffset: a selector, a setting in hundredths, then two whole-number settings.
    ''' </summary>
    Private Sub SetProcGUI_ThermalOverload(ByVal paramGroupOffset As Integer)
        '***********************************************************
        ' Create date: 2011 02 29
        ' Description:  Parameterarna används vid termiskt överströmsskydd
        '***********************************************************
        Try
            Dim arrayPosition As Integer
            Dim intValue As Integer

            arrayPosition = 2408 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            ComboBox110.SelectedIndex = intValue

            arrayPosition = 2410 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            ' A stored 105 shows as 1.05.
            NumericUpDown209.Value = intValue / 100D

            arrayPosition = 2412 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            NumericUpDown207.Value = intValue

            arrayPosition = 2414 + paramGroupOffset
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            NumericUpDown208.Value = intValue

        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then MessageBox.Show("frmGlobalMain_OG0201/ThermalOverload()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the voltage protection page from twenty words covering 2418 through 2456 past
    ''' paramGroupOffset, but not in buffer order. It starts at 2422, returns to 2418 and 2420,
    ''' jumps from 2438 to 2444 and later goes back to 2440. Order matters only because an exception
    ''' stops the rest: a bad word at 2430 leaves the controls for 2418 and 2420 showing their
    ''' previous values.
    ''' </summary>
    Private Sub SetProcGUI_VoltageProtection(ByVal paramGroupOffset As Integer)
        '***********************************************************
        ' Create date: 2011 02 29
        ' Description:  VoltageProtection
        '***********************************************************
        Try
            Dim arrayPosition As Integer
            Dim intValue As Integer

            arrayPosition = 2422 + paramGroupOffset 'Max_StartPhCurr_Blck
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            ComboBox114.SelectedIndex = intValue

            arrayPosition = 2424 + paramGroupOffset 'Max_StartPhCurr
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            ' Unscaled: a stored 120 shows 120.
            NumericUpDown216.Value = intValue

            arrayPosition = 2426 + paramGroupOffset 'Max_StartVoltP
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            NumericUpDown218.Value = intValue / 100D

            arrayPosition = 2428 + paramGroupOffset 'Max_TimeVoltP
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            ' A stored 15 shows as 1.5.
            NumericUpDown217.Value = intValue / 10D

            arrayPosition = 2430 + paramGroupOffset 'Max_StartMode
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            ComboBox113.SelectedIndex = intValue

            ' Back to 2418 and 2420 after 2430. Moving these blocks changes only which controls
            ' keep old values after a failure, not what is read.
            arrayPosition = 2418 + paramGroupOffset 'Min_ph_Voltages_Select
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            ComboBox121.SelectedIndex = intValue

            arrayPosition = 2420 + paramGroupOffset 'Under_Frequency_Block
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            ComboBox122.SelectedIndex = intValue

            arrayPosition = 2432 + paramGroupOffset 'Residual_Volt_Start_Block
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            ComboBox116.SelectedIndex = intValue

            arrayPosition = 2434 + paramGroupOffset 'Residual_Volt_Start
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            NumericUpDown219.Value = intValue

            arrayPosition = 2436 + paramGroupOffset 'Residual_Volt_Start_t
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            NumericUpDown220.Value = intValue / 100D

            arrayPosition = 2438 + paramGroupOffset 'EarthfaultSubst
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            ComboBox115.SelectedIndex = intValue

            arrayPosition = 2444 + paramGroupOffset 'Pos_inv_Voltage_Start_Blck
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            ComboBox118.SelectedIndex = intValue

            arrayPosition = 2446 + paramGroupOffset 'Pos_inv_Voltage_Start
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            NumericUpDown221.Value = intValue

            arrayPosition = 2448 + paramGroupOffset 'Pos_inv_Voltage_Start_t
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            NumericUpDown223.Value = intValue / 100D

            arrayPosition = 2450 + paramGroupOffset 'Pos_inv_Voltage_Enable_Blck
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            ' Scaled by 10, although the time settings around it use 100: a stored 40 shows as
            ' 4.0.
            NumericUpDown222.Value = intValue / 10D

            ' Jumps back to 2440 and 2442, which were passed over when reading went from 2438 to
            ' 2444.
            arrayPosition = 2440 + paramGroupOffset 'Block_at_VTSupervision
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            ComboBox124.SelectedIndex = intValue

            arrayPosition = 2442 + paramGroupOffset 'Block_at_VTFuseFailure
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            ComboBox123.SelectedIndex = intValue

            arrayPosition = 2452 + paramGroupOffset 'Neg_sequence_Voltage_Start_Blck
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            ComboBox120.SelectedIndex = intValue

            arrayPosition = 2454 + paramGroupOffset 'Neg_sequence_Voltage_Start
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            ' Unscaled, like the other start values read in this method: a stored 25 shows 25.
            NumericUpDown224.Value = intValue

            arrayPosition = 2456 + paramGroupOffset 'Neg_sequence_Voltage_Start_t
            intValue = bytesToInt(DK411_ConfigBuffer(arrayPosition), DK411_ConfigBuffer(arrayPosition + 1))
            ' A stored 300 shows as 3.00.
            NumericUpDown225.Value = intValue / 100D

        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then MessageBox.Show("frmGlobalMain_OG0201/VoltageProtection()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


End Class
End Namespace
