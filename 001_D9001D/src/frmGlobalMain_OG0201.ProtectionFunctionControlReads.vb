' Copies the protection settings shown on this form's controls into DK411_ConfigBuffer, with one
' method for each block of related settings. Every method adds paramGroupOffset to fixed slot
' numbers that sit 2000 above the offsets in the table comments. Each setting is written as the
' first two bytes that IntToByte returns, stored at the slot and the slot after it. Combo boxes
' supply their SelectedIndex, and numeric boxes supply their Value scaled by 1, 10, 100 or 1000
' and converted with CInt. For one paramGroupOffset the ten methods write disjoint slot ranges, so
' the order in which they are called does not change the buffer they leave behind.
Imports System.IO.Ports
Imports System.Data.OleDb
Imports System.Management
Namespace D9001D
Partial Public Class frmGlobalMain_OG0201
    Inherits Form

    ''' <summary>
    ''' Fills slots 2286 to 2317 plus paramGroupOffset from the earth fault controls. Slots 2288 and
    ''' 2312 are not written, so whatever the buffer already held there is kept. The controls read
    ''' here are the same for every offset. Which group gets written is therefore chosen only by
    ''' paramGroupOffset, and it receives the values the controls show at the moment of the call.
    ''' These methods read WinForms controls, so they have to run on the form's UI thread.
    ''' </summary>
    Private Sub GetProcGUIComp_EarthFault(ByVal paramGroupOffset As Int32)
        ' Errors are not rethrown. An exception stops the copy at that setting and leaves the
        ' settings already written in place. One example is an index past the end of
        ' DK411_ConfigBuffer when paramGroupOffset is too large. The exception is reported only
        ' when EXCEPTION_MSG_PERMISSION is set, so with EXCEPTION_MSG_PERMISSION off the caller carries on with a partly written
        ' group.
        Try
            '/*----- Group1_X_Earth_fault_I0 -----*/
            '//	{BITMAP,2,286+paramGroupOffset,0x0201,"Group1_X-Earth fault_I0"},//0x0201     	
            '//	{ANALOG,2,288+paramGroupOffset,0x0202,"Group1_X-Enable_Delay_Curve"},//0x0202		
            '//	{ANALOG,2,290+paramGroupOffset,0x0203,"Group1_X-I0_Pickup"},//0x0203
            '//	{ANALOG,2,292+paramGroupOffset,0x0204,"Group1_X-AI_Idmt_Add"},//0x0204		
            '//	{ANALOG,2,294+paramGroupOffset,0x0205,"Group1_X-V0_Pickup"},//0x0205
            '//	{ANALOG,2,296+paramGroupOffset,0x0206,"Group1_X-t0_Def"},//0x0206
            '//	{ANALOG,2,298+paramGroupOffset,0x0207,"Group1_X-t0_Max"},//0x0207
            '//	{ANALOG,2,300+paramGroupOffset,0x0208,"Group1_X-t0_Reset"},//0x0208
            '//	{ANALOG,2,302+paramGroupOffset,0x0209,"Group1_X-Pol_Compensation"},//0x0209
            '//	{ANALOG,2,304+paramGroupOffset,0x020A,"Group1_X-I2_for_Block"},//0x020A
            '//	{ANALOG,2,306+paramGroupOffset,0x020B,"Group1_X-BI_Blocking"},//0x020B
            '//	{ANALOG,2,308+paramGroupOffset,0x020C,"Group1_X-Sens_Earth_Fault"},//0x020C
            '//	{ANALOG,2,310+paramGroupOffset,0x020D,"Group1_X-I0_for_Instant"},//0x020D
            '//	{ANALOG,2,314+paramGroupOffset,0x020F,"Group1_X-Min_Pulse_Time"},//0x020F
            '//	{ANALOG,2,316+paramGroupOffset,0x0210,"Group1_X-Pulse_Window"},//0x0210
            '/*----- Group1_X_Earth_fault_I0 -----*/
            Dim myDataColloction As Byte()

            ' The slot is 2000, plus table offset 286, plus paramGroupOffset, so an offset of 0
            ' writes bytes 2286 and 2287. SelectedIndex is -1 when no item is chosen, and that -1
            ' is passed to IntToByte unchanged.
            Dim Task1_electronic As Integer = 2286 + paramGroupOffset
            myDataColloction = IntToByte(ComboBox53.SelectedIndex)
            ' Only elements 0 and 1 of the array from IntToByte are stored. Each setting therefore
            ' fills the pair at Task1_electronic and Task1_electronic + 1, which is why every slot
            ' below is 2 above the previous one.
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            '/*----- Group1_X_Earth_fault_I0 -----*/
            Task1_electronic = 2290 + paramGroupOffset
            ' Value is a Decimal, so Value * 100 stays exact until CInt rounds it to the nearest
            ' whole number, with ties going to the even one. For example, 1.235 gives 123.5 and is
            ' stored as 124, while 1.225 gives 122.5 and is stored as 122.
            myDataColloction = IntToByte(CInt(NumericUpDown90.Value * 100))
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2292 + paramGroupOffset
            ' With a factor of 10, only one decimal place survives. For example, 2.54 becomes 25.4
            ' and CInt stores 25.
            myDataColloction = IntToByte(CInt(NumericUpDown92.Value * 10))
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2294 + paramGroupOffset
            myDataColloction = IntToByte(CInt(NumericUpDown89.Value * 100))
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2296 + paramGroupOffset
            ' This is the only factor of 1000 in this method. For example, 0.125 becomes 125,
            ' while 0.0004 becomes 0.4 and is stored as 0.
            myDataColloction = IntToByte(CInt(NumericUpDown88.Value * 1000))
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2298 + paramGroupOffset
            myDataColloction = IntToByte(CInt(NumericUpDown87.Value * 100))
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2300 + paramGroupOffset
            myDataColloction = IntToByte(CInt(NumericUpDown86.Value * 100))
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2302 + paramGroupOffset
            myDataColloction = IntToByte(CInt(NumericUpDown91.Value * 100))
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2304 + paramGroupOffset
            myDataColloction = IntToByte(CInt(NumericUpDown85.Value * 100))
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2306 + paramGroupOffset
            ' A combo selection is stored as its zero-based position in the list. If the items in
            ' ComboBox51 are reordered or new ones are inserted, the number written for the same
            ' visible choice changes.
            myDataColloction = IntToByte(ComboBox51.SelectedIndex)
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2308 + paramGroupOffset
            myDataColloction = IntToByte(CInt(NumericUpDown84.Value * 100))
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2310 + paramGroupOffset
            myDataColloction = IntToByte(ComboBox55.SelectedIndex)
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            ' offset 0x020F		
            Task1_electronic = 2314 + paramGroupOffset
            ' If the scaled value is outside the Int32 range, CInt throws an OverflowException at
            ' this point. The catch below then leaves this pair and the one at 2316 with their
            ' previous contents.
            myDataColloction = IntToByte(CInt(NumericUpDown94.Value * 100))
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            ' offset 0x0210		
            Task1_electronic = 2316 + paramGroupOffset
            myDataColloction = IntToByte(CInt(NumericUpDown93.Value * 100))
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)
            '/*----- Group1_X_Earth_fault_I0 -----*/
        Catch ex As Exception
            ' The text combines the method name with ex.Message, so a report shows which block
            ' stopped. The box title comes from MBVariable.MsgBxPrgTitleStr.
            If EXCEPTION_MSG_PERMISSION Then MessageBox.Show("frmGlobalMain_OG0201/GetProcGUIComp_EarthFault()" + vbCrLf + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Copies this group's breaker failure settings into slots 2466 to 2472 plus paramGroupOffset.
    ''' Each slot is the table offset plus 2000. Errors are handled as in GetProcGUIComp_EarthFault:
    ''' the copy stops at the failing setting, and the message appears only with EXCEPTION_MSG_PERMISSION set.
    ''' </summary>
    Private Sub GetProcGUIComp_CircuitBrFail(ByVal paramGroupOffset As Int32)
        Try
            '/*----- Group1_X_Circuit_Brk_Failure -----*/
            '//	{BITMAP,2,466+paramGroupOffset,0x0301,"Group1_X-Circuit_Brk_Failure"},//0x0301   
            '//	{ANALOG,2,468+paramGroupOffset,0x0302,"Group1_X-I_High_Current"},//0x0302			 
            '//	{BITMAP,2,470+paramGroupOffset,0x0303,"Group1_X-Cir_Brk_Fail_Phase_Lo"},//0x0303
            '//	{ANALOG,2,472+paramGroupOffset,0x0304,"Group1_X-Critical_Time"},//0x0304	
            '/*----- Group1_X_Circuit_Brk_Failure -----*/

            Dim myDataColloction As Byte()

            ' The four settings sit back to back with no gaps. With an offset of 0, the block
            ' fills bytes 2466 through 2473, directly after NegSeqOverVolt's last pair at 2464.
            Dim Task1_electronic As Integer = 2466 + paramGroupOffset
            myDataColloction = IntToByte(ComboBox67.SelectedIndex)
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            '/*----- Group1_X_Circuit_Brk_Failure -----*/
            ' offset 0x0302		
            Task1_electronic = 2468 + paramGroupOffset
            ' This value is scaled by 100 like most analog values here. For example, 3.5 becomes
            ' 350, and 0.005 becomes 0.5 and is rounded to the even value 0.
            myDataColloction = IntToByte(CInt(NumericUpDown118.Value * 100))
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            ' offset 0x0303		
            Task1_electronic = 2470 + paramGroupOffset
            ' This is a second combo in the block. If nothing is selected, -1 goes to IntToByte,
            ' just as for ComboBox67.
            myDataColloction = IntToByte(ComboBox66.SelectedIndex)
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            ' offset 0x0304		
            Task1_electronic = 2472 + paramGroupOffset
            ' This is the block's last pair, at 2472 and 2473. With the factor of 100, 0.15 is
            ' stored as 15.
            myDataColloction = IntToByte(CInt(NumericUpDown117.Value * 100))
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            '/*----- Group1_X_Circuit_Brk_Failure -----*/
        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then MessageBox.Show("frmGlobalMain_OG0201/GetProcGUIComp_CircuitBrFail()" + vbCrLf + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Writes six settings at 2486, 2490, 2492, 2494, 2496 and 2500 plus paramGroupOffset, and
    ''' leaves slots 2488 and 2498 as they were. Every numeric box except NumericUpDown129 is copied
    ''' without scaling. Any fraction in those boxes is therefore removed by CInt's rounding rather
    ''' than stored.
    ''' </summary>
    Private Sub GetProcGUIComp_AutoReclose(ByVal paramGroupOffset As Int32)
        Try
            '/*----- Group1_X_Auto_Reclose -----*/
            '//	{ANALOG,2,486+paramGroupOffset,0x0341,"Group1_X-Auto_Reclose"},//0x0341     
            '//	{ANALOG,2,490+paramGroupOffset,0x0343,"Group1_X-Reclaim_Time"},//0x0343			 
            '//	{ANALOG,2,492+paramGroupOffset,0x0344,"Group1_X-I0_Trip_Shots"},//0x0344
            '//	{ANALOG,2,494+paramGroupOffset,0x0345,"Group1_X-Ip_Trip_Shot"},//0x0345
            '//	{ANALOG,2,496+paramGroupOffset,0x0346,"Group1_X-I2_Trip_Shot"},//0x0346
            '//	{ANALOG,2,500+paramGroupOffset,0x0348,"Group1_X-Reset_Reclaim"},//0x0348
            '/*----- Group1_X_Auto_Reclose -----*/

            Dim myDataColloction As Byte()

            Dim Task1_electronic As Integer = 2486 + paramGroupOffset
            ' This value is unscaled, so only whole numbers reach the buffer. For example,
            ' CInt(2.5) stores 2 and CInt(3.5) stores 4, because ties round to the even number.
            myDataColloction = IntToByte(CInt(NumericUpDown130.Value))
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            '/*----- Group1_X_Auto_Reclose -----*/
            Task1_electronic = 2490 + paramGroupOffset
            ' This is the only scaled value in this block. For example, 1.5 becomes 150 and 0.255
            ' becomes 25.5, which is rounded to 26.
            myDataColloction = IntToByte(CInt(NumericUpDown129.Value * 100))
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2492 + paramGroupOffset
            myDataColloction = IntToByte(CInt(NumericUpDown128.Value))
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2494 + paramGroupOffset
            myDataColloction = IntToByte(CInt(NumericUpDown127.Value))
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2496 + paramGroupOffset
            ' NumericUpDown124 feeds slot 2496, which lies between the slots of NumericUpDown127
            ' and NumericUpDown126. The control numbers do not follow slot order, so go by the
            ' slot number when matching a control to a setting.
            myDataColloction = IntToByte(CInt(NumericUpDown124.Value))
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2500 + paramGroupOffset
            myDataColloction = IntToByte(CInt(NumericUpDown126.Value))
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)
            '/*----- Group1_X_Auto_Reclose -----*/
        Catch ex As Exception
            ' Nothing is rethrown or returned, so a caller that writes several blocks in a row
            ' goes on to the next block even if this one stopped partway.
            If EXCEPTION_MSG_PERMISSION Then MessageBox.Show("frmGlobalMain_OG0201/GetProcGUIComp_AutoReclose()" + vbCrLf + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Writes cold load pickup settings in three runs, all plus paramGroupOffset: every pair from
    ''' 2544 to 2582, a single pair at 2586, and the pairs at 2670 and 2672. Bytes 2584 and 2585 are
    ''' left as they were. The last run starts just after the under frequency block's final pair at
    ''' 2668, so the two blocks never overlap for the same offset.
    ''' </summary>
    Private Sub GetProcGUIComp_ColdLoadPickup(ByVal paramGroupOffset As Int32)
        Try
            '/*----- Group1_X_Cold_Load_Pickup -----*/
            '//	{ANALOG,2,544+paramGroupOffset,0x0440,"Group1_X-Cold_Load_Pickup"},//0x0440     
            '//	{ANALOG,2,546+paramGroupOffset,0x0441,"Group1_X-cold_Load_Abort_Curr"},//0x0441			 
            '//	{BITMAP,2,548+paramGroupOffset,0x0442,"Group1_X-blocking_Mode"},//0x0442//	
            '//	{ANALOG,2,550+paramGroupOffset,0x0443,"Group1_X-I_Block_Start"},//0x0443
            '//	{ANALOG,2,552+paramGroupOffset,0x0444,"Group1_X-Blocking_time"},//0x0444
            '//	{ANALOG,2,554+paramGroupOffset,0x0445,"Group1_X-cold_Load_Roll_Tm"},//0x0445
            '//	{ANALOG,2,556+paramGroupOffset,0x0446,"Group1_X-Move_I_Window_Time"},//0x0446
            '/*----- Group1_X_Cold_Load_Pickup -----*/

            Dim myDataColloction As Byte()

            ' This value and the next are unscaled, so their fractions are rounded away by CInt
            ' before storing.
            Dim Task1_electronic As Integer = 2544 + paramGroupOffset
            myDataColloction = IntToByte(CInt(NumericUpDown149.Value))
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            '/*----- Group1_X_Cold_Load_Pickup -----*/
            Task1_electronic = 2546 + paramGroupOffset
            myDataColloction = IntToByte(CInt(NumericUpDown141.Value))
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2548 + paramGroupOffset
            myDataColloction = IntToByte(ComboBox74.SelectedIndex)
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2550 + paramGroupOffset
            ' Scaled by 100. For example, 2.345 gives 234.5 and is stored as 234, because ties
            ' round to the even number.
            myDataColloction = IntToByte(CInt(NumericUpDown145.Value * 100))
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2552 + paramGroupOffset
            myDataColloction = IntToByte(CInt(NumericUpDown148.Value * 100))
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2554 + paramGroupOffset
            ' This is a factor of 1000. For example, 1.234 is stored as 1234, but any value above
            ' about 2147483.647 overflows CInt and ends the block at this step.
            myDataColloction = IntToByte(CInt(NumericUpDown147.Value * 1000))
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2556 + paramGroupOffset
            ' Scaled by 10. For example, 12.34 becomes 123.4 and is stored as 123.
            myDataColloction = IntToByte(CInt(NumericUpDown146.Value * 10))
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            '/*----- Group1_X_Cold_Load_Pickup Inverse De Time-----*/
            '//	{ANALOG,2,558+paramGroupOffset,0x0447,"Group1_X-IIdmt_Shape"},//	0x0447			 
            '//	{ANALOG,2,560+paramGroupOffset,0x0448,"Group1_X-Inv_Add_I_tCLP"},//0x0448
            '//	{ANALOG,2,562+paramGroupOffset,0x0449,"Group1_X-Inv_Add_tCLP"},//0x0449
            '//	{ANALOG,2,564+paramGroupOffset,0x044A,"Group1_X-Inv_Define_Curve"},//0x044A
            '//	{ANALOG,2,566+paramGroupOffset,0x044B,"Group1_X-IIdmt_Multipler_k"},//0x044B
            '//	{ANALOG,2,568+paramGroupOffset,0x044C,"Group1_X-IIdmt_Constant_A"},//0x044C	
            '//	{ANALOG,2,570+paramGroupOffset,0x044D,"Group1_X-IIdmt_Constant_B"},//0x044D	
            '//	{ANALOG,2,572+paramGroupOffset,0x044E,"Group1_X-IIdmt_Constant_C"},//0x044E	
            '//	{ANALOG,2,574+paramGroupOffset,0x044F,"Group1_X-Reset_CP-IIdmt_Shape"},//0x044F	
            '//	{ANALOG,2,576+paramGroupOffset,0x0450,"Group1_X-Reset_CP-Inv_Add_I_t"},//0x0450	
            '/*----- Group1_X_Cold_Load_Pickup de time-----*/
            Task1_electronic = 2558 + paramGroupOffset
            ' The inverse time run continues straight on from 2556, starting at 2558 and ending
            ' with a pair at 2578. The next run then begins at 2580 without a gap.
            myDataColloction = IntToByte(ComboBox72.SelectedIndex)
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2560 + paramGroupOffset
            myDataColloction = IntToByte(CInt(NumericUpDown143.Value * 100))
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2562 + paramGroupOffset
            myDataColloction = IntToByte(CInt(NumericUpDown151.Value * 100))
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2564 + paramGroupOffset
            myDataColloction = IntToByte(CInt(NumericUpDown150.Value * 100))
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2566 + paramGroupOffset
            myDataColloction = IntToByte(CInt(NumericUpDown144.Value * 100))
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2568 + paramGroupOffset
            ' Two combos sit among the numeric boxes in this run, at 2568 and 2574. Their
            ' positions do not follow the control numbering, so check the slot before swapping a
            ' control.
            myDataColloction = IntToByte(ComboBox73.SelectedIndex)
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2570 + paramGroupOffset
            myDataColloction = IntToByte(CInt(NumericUpDown142.Value * 100))
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2572 + paramGroupOffset
            myDataColloction = IntToByte(CInt(NumericUpDown154.Value * 100))
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2574 + paramGroupOffset
            myDataColloction = IntToByte(ComboBox75.SelectedIndex)
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2576 + paramGroupOffset
            myDataColloction = IntToByte(CInt(NumericUpDown152.Value * 100))
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2578 + paramGroupOffset
            ' Slot 2578 carries NumericUpDown153, the final setting of the inverse time run.
            ' Scaled by 100, 0.5 is stored as 50.
            myDataColloction = IntToByte(CInt(NumericUpDown153.Value * 100))
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)
            '/*----- Group1_X_Cold_Load_Pickup de time-----*/

            '/*----- Group1_X_Cold_Load_Pickup to Block from CBF -----*/
            '//	{ANALOG,2,580+paramGroupOffset,0x044A,"Group1_X-I0>_CLP_Block_,from_CBF"},//0x0451     
            '//	{ANALOG,2,582+paramGroupOffset,0x044B,"Group1_X-Ip>_CLP_Block,from_CBF"},//0x0452			 
            '/*----- Group1_X_Cold_Load_Pickup to Block from CBF -----*/
            Task1_electronic = 2580 + paramGroupOffset
            ' ComboBox137 supplies the setting at 2580, and two numeric values scaled by 100
            ' follow at 2582 and 2586.
            myDataColloction = IntToByte(ComboBox137.SelectedIndex)
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2582 + paramGroupOffset
            myDataColloction = IntToByte(CInt(NumericUpDown255.Value * 100))
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2586 + paramGroupOffset
            ' The step here jumps by 4, from 2582 to 2586, so bytes 2584 and 2585 keep whatever
            ' they held before this call.
            myDataColloction = IntToByte(CInt(NumericUpDown256.Value * 100))
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)


            '/*----- Group1_X_Cold_Load_Pickup to Block from CBF -----*/
            '//	{ANALOG,2,668+paramGroupOffset,0x05F6,"Group1_X-Load_Pickup_Mon_Time"},//0x05F6		
            '//	{ANALOG,2,670+paramGroupOffset,0x05F7,"Group1_X-Load_Increase_Ratio"},//0x05F7			
            '/*----- Group1_X_Cold_Load_Pickup to Block from CBF -----*/
            Task1_electronic = 2670 + paramGroupOffset
            ' These two pairs land at 2670 and 2672, after the under frequency block's last pair
            ' at 2668. For any one offset, the two methods therefore never write the same byte.
            myDataColloction = IntToByte(CInt(NumericUpDown261.Value * 100))
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2672 + paramGroupOffset
            myDataColloction = IntToByte(CInt(NumericUpDown262.Value * 100))
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)


            '/*----- Group1_X_Cold_Load_Pickup to Block from CBF -----*/

            '/*----- Group1_X_Cold_Load_Pickup -----*/
        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then MessageBox.Show("frmGlobalMain_OG0201/GetProcGUIComp_ColdLoadPickup()" + vbCrLf + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Writes four settings into the contiguous slots 2630 to 2637 plus paramGroupOffset, directly
    ''' before the under frequency block that starts at 2638.
    ''' </summary>
    Private Sub GetProcGUIComp_CurrentTrafoSuperVision(ByVal paramGroupOffset As Int32)
        Try
            '/*----- Group1_X_Current_Trafo_Supervision -----*/
            '//	{BITMAP,2,630+paramGroupOffset,0x05C0,"Group1_X-Current_Trafo_Supervision"},//0x05C0		
            '//	{ANALOG,2,632+paramGroupOffset,0x05C2,"Group1_X-I_Max"},//0x05C2
            '//	{ANALOG,2,634+paramGroupOffset,0x05C3,"Group1_X-Max_IDiff_to_Block"},//0x05C3
            '//	{ANALOG,2,636+paramGroupOffset,0x05C4,"Group1_X-I_Before_Super_Visi"},//0x05C4
            '/*----- Group1_X_Current_Trafo_Supervision -----*/
            Dim myDataColloction As Byte()

            Dim Task1_electronic As Integer = 2630 + paramGroupOffset
            myDataColloction = IntToByte(ComboBox96.SelectedIndex)
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2632 + paramGroupOffset
            ' Scaled by 100. For example, 1.2 becomes 120 and 0.015 becomes 1.5, which is stored
            ' as 2.
            myDataColloction = IntToByte(CInt(NumericUpDown184.Value * 100))
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2634 + paramGroupOffset
            ' The last two values use a factor of 10. Both 0.15 and 0.25 end up stored as 2: they
            ' become 1.5 and 2.5, and each tie rounds to the even number 2.
            myDataColloction = IntToByte(CInt(NumericUpDown185.Value * 10))
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2636 + paramGroupOffset
            myDataColloction = IntToByte(CInt(NumericUpDown183.Value * 10))
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)
            '/*----- Group1_X_Current_Trafo_Supervision -----*/
        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then MessageBox.Show("frmGlobalMain_OG0201/GetProcGUIComp_CurrentTrafoSuperVision()" + vbCrLf + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Writes sixteen settings into every pair from 2638 to 2668 plus paramGroupOffset, in
    ''' ascending order and with no gaps. Six values come from combo boxes, and the other ten come
    ''' from numeric boxes scaled by 1, 10 or 100. If a step throws, every slot above it keeps its
    ''' old contents.
    ''' </summary>
    Private Sub GetProcGUIComp_UnderFrequency(ByVal paramGroupOffset As Int32)
        Try
            '/*----- Group1_X_Under_Frequency -----*/
            '//	{BITMAP,2,638+paramGroupOffset,0x05C6,"Group1_X-Under_Frequency"},//0x05C6
            '//	{ANALOG,2,640+paramGroupOffset,0x05C7,"Group1_X-f_Pickup"},//0x05C7
            '//	{ANALOG,2,642+paramGroupOffset,0x05C9,"Group1_X-U_Block_UV_f"},//0x05C9
            '//	{ANALOG,2,644+paramGroupOffset,0x05C8,"Group1_X-f_Trip_Del"},//0x05C8
            '//	{BITMAP,2,646+paramGroupOffset,0x05CA,"Group1_X-Under_Voltage_Block"},//0x05CA
            '//	{BITMAP,2,648+paramGroupOffset,0x05CB,"Group1_X-rms_Meas_Mode_f"},//0x05CB
            '//	{ANALOG,2,650+paramGroupOffset,0x05CC,"Group1_X-dfdt_Pickup"},//0x05CC
            '//	{ANALOG,2,652+paramGroupOffset,0x05CE,"Group1_X-U_Block_UV_f_dt"},//0x05CE
            '//	{BITMAP,2,654+paramGroupOffset,0x05CF,"Group1_X-Under_Voltage_Block"},//0x05CF
            '//	{ANALOG,2,656+paramGroupOffset,0x05D0,"Group1_X-Supervision_dfdt"},//0x05D0
            '//	{ANALOG,2,658+paramGroupOffset,0x05D1,"Group1_X-dfdt_Reset_Ratio"},//0x05D1
            '//	{ANALOG,2,660+paramGroupOffset,0x05D2,"Group1_X-dfdt_Average_Dis_I"},//0x05D2
            '//	{BITMAP,2,662+paramGroupOffset,0x05D3,"Group1_X-Super_Only_by_f>_&_f<"},//0x05D3
            '//	{ANALOG,2,664+paramGroupOffset,0x05D4,"Group1_X-I1_Directional_Time"},//0x05D4
            '//	{ANALOG,2,666+paramGroupOffset,0x05D5,"Group1_X-Angle_U1I1>>"},//0x05D5
            '/*----- Group1_X_Under_Frequency -----*/
            Dim myDataColloction As Byte()
            Dim Task1_electronic As Integer = 2638 + paramGroupOffset
            myDataColloction = IntToByte(ComboBox100.SelectedIndex)
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2640 + paramGroupOffset
            ' This value is unscaled, so any decimals are lost. For example, 49.5 is stored as 50
            ' and 48.5 as 48.
            myDataColloction = IntToByte(CInt(NumericUpDown192.Value))
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2642 + paramGroupOffset
            myDataColloction = IntToByte(CInt(NumericUpDown197.Value * 100))
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2644 + paramGroupOffset
            ' Scaled by 10. For example, 0.1 becomes 1 and 0.05 becomes 0.5, which rounds to 0.
            myDataColloction = IntToByte(CInt(NumericUpDown196.Value * 10))
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2646 + paramGroupOffset
            myDataColloction = IntToByte(ComboBox98.SelectedIndex)
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2648 + paramGroupOffset
            myDataColloction = IntToByte(ComboBox101.SelectedIndex)
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2650 + paramGroupOffset
            myDataColloction = IntToByte(CInt(NumericUpDown193.Value))
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2652 + paramGroupOffset
            myDataColloction = IntToByte(CInt(NumericUpDown195.Value * 100))
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2654 + paramGroupOffset
            myDataColloction = IntToByte(ComboBox99.SelectedIndex)
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2656 + paramGroupOffset
            ' Slot 2656 receives a combo index, not a scaled number. The value stored is the
            ' position of the chosen item in ComboBox153.
            myDataColloction = IntToByte(ComboBox153.SelectedIndex)
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2658 + paramGroupOffset
            myDataColloction = IntToByte(CInt(NumericUpDown268.Value))
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2660 + paramGroupOffset
            myDataColloction = IntToByte(CInt(NumericUpDown269.Value * 100))
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2662 + paramGroupOffset
            ' Scaled by 10, unlike its neighbours, which use 100. For example, 3.25 becomes 32.5
            ' and is stored as 32.
            myDataColloction = IntToByte(CInt(NumericUpDown267.Value * 10))
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2664 + paramGroupOffset
            myDataColloction = IntToByte(ComboBox152.SelectedIndex)
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2666 + paramGroupOffset
            myDataColloction = IntToByte(CInt(NumericUpDown271.Value))
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2668 + paramGroupOffset
            ' This is the last pair of the block, at 2668 and 2669. ColdLoadPickup writes the next
            ' pair, at 2670.
            myDataColloction = IntToByte(CInt(NumericUpDown272.Value * 100))
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)
            '/*----- Group1_X_Under_Frequency -----*/
        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then MessageBox.Show("frmGlobalMain_OG0201/GetProcGUIComp_UnderFrequency()" + vbCrLf + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Writes four settings into 2408 to 2415 plus paramGroupOffset. Only the second value is
    ''' scaled, and the last two are stored as whole numbers after CInt rounding.
    ''' </summary>
    Private Sub GetProcGUIComp_ThermalOverload(ByVal paramGroupOffset As Int32)
        Try
            '/*----- Group1_X_Thermal_Overload -----*/
            '//	{BITMAP,2,408+paramGroupOffset,0x0251,"Group1_X-Thermal_Overload"},
            '//	{ANALOG,2,410+paramGroupOffset,0x0252,"Group1_X-I_Alarm"},
            '//	{ANALOG,2,412+paramGroupOffset,0x0253,"Group1_X-Thermal_Time_Constant"},
            '//	{ANALOG,2,414+paramGroupOffset,0x0254,"Group1_X-Base_Current"},
            '/*----- Group1_X_Thermal_Overload -----*/
            Dim myDataColloction As Byte()

            Dim Task1_electronic As Integer = 2408 + paramGroupOffset
            myDataColloction = IntToByte(ComboBox110.SelectedIndex)
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2410 + paramGroupOffset
            ' Scaled by 100. For example, 1.05 is stored as 105.
            myDataColloction = IntToByte(CInt(NumericUpDown209.Value * 100))
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2412 + paramGroupOffset
            ' This value and the next are unscaled. For example, 600.5 goes in as 600, because the
            ' tie rounds to the even number.
            myDataColloction = IntToByte(CInt(NumericUpDown207.Value))
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2414 + paramGroupOffset
            myDataColloction = IntToByte(CInt(NumericUpDown208.Value))
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)
            '/*----- Group1_X_Thermal_Overload -----*/
        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then MessageBox.Show("frmGlobalMain_OG0201/GetProcGUIComp_ThermalOverload()" + vbCrLf + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Writes three settings into 2460 to 2465 plus paramGroupOffset, ending just before the block
    ''' at 2466 that GetProcGUIComp_CircuitBrFail fills.
    ''' </summary>
    Private Sub GetProcGUIComp_NegSeqOverVolt(ByVal paramGroupOffset As Int32)
        Try
            '/*----- Group1_X_Neg_Seq_Over-Volt -----*/
            '//	{BITMAP,2,460+paramGroupOffset,0x02EC,"Group1_X-Neg_Seq_Over-Volt"},//0x02EC
            '//	{ANALOG,2,462+paramGroupOffset,0x02ED,"Group1_X-V2_pu"},                         0x02ED
            '//	{ANALOG,2,464+paramGroupOffset,0x02EE,"Group1_X-T_V2>>"},                         0x02EE
            '/*----- Group1_X_Neg_Seq_Over-Volt -----*/
            Dim myDataColloction As Byte()

            Dim Task1_electronic As Integer = 2460 + paramGroupOffset
            myDataColloction = IntToByte(ComboBox117.SelectedIndex)
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2462 + paramGroupOffset
            ' This value is unscaled, unlike the one after it. For example, 12.7 is stored as 13.
            myDataColloction = IntToByte(CInt(NumericUpDown246.Value))
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2464 + paramGroupOffset
            ' Scaled by 100. For example, 0.3 becomes 30.
            myDataColloction = IntToByte(CInt(NumericUpDown247.Value * 100))
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)
            '/*----- Group1_X_Neg_Seq_Over-Volt -----*/
        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then MessageBox.Show("frmGlobalMain_OG0201/GetProcGUIComp_NegSeqOverVolt()" + vbCrLf + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Writes twenty settings covering every pair from 2418 to 2456 plus paramGroupOffset. The
    ''' statements follow the table's order, not slot order: 2422 to 2430, then 2418 and 2420, then
    ''' 2432 to 2438, then 2444 to 2450, then 2440 and 2442, and finally 2452 to 2456. A complete
    ''' run gives the same buffer either way. If a step throws, though, the later statements never
    ''' run, so which slots were updated depends on this statement order.
    ''' </summary>
    Private Sub GetProcGUIComp_VoltageProtection(ByVal paramGroupOffset As Int32)
        Try
            '/*----- Group1_X_Voltage_Protection -----*/
            '//	{BITMAP,2,422+paramGroupOffset,0x026B,"Group1_X-Overvoltage"},	
            '//	{ANALOG,2,424+paramGroupOffset,0x026C,"Group1_X-U_pickup_U>_,Vpu"},
            '//	{ANALOG,2,426+paramGroupOffset,0x026D,"Group1_X-T_Start"},
            '//	{ANALOG,2,428+paramGroupOffset,0x026E,"Group1_X-Reserve"},
            '//	{BITMAP,2,430+paramGroupOffset,0x026F,"Group1_X-Trip_Or_Not"},
            '//	{BITMAP,2,418+paramGroupOffset,0x0269,"Group1_X-U>_Meas_Mode"},
            '//	{BITMAP,2,420+paramGroupOffset,0x026A,"Group1_X-U>>_Meas_Mode"},
            '//	{BITMAP,2,432+paramGroupOffset,0x0270,"Group1_X-U>_Type_Curve"},
            '//	{ANALOG,2,434+paramGroupOffset,0x0271,"Group1_X-U>-Block_Pickup"},
            '//	{ANALOG,2,436+paramGroupOffset,0x0272,"Group1_X-U>-Block_Trip_Dela"},
            '//	{BITMAP,2,438+paramGroupOffset,0x0273,"Group1_X-Only_For_Inverse"},
            '//	{BITMAP,2,444+paramGroupOffset,0x0276,"Group1_X-UV-Volt_Protection"},
            '//	{ANALOG,2,446+paramGroupOffset,0x0277,"Group1_X-U_pickup_U<_,Vpu"},
            '//	{ANALOG,2,448+paramGroupOffset,0x0279,"Group1_X-T_U<<_Trip_Delay"},
            '//	{ANALOG,2,450+paramGroupOffset,0x0278,"Group1_X-Pickup_Hysteresis",}           
            '//	{BITMAP,2,440+paramGroupOffset,0x0274,"Group1_X-Voltage_Meas_Mode"},                                                      
            '//	{BITMAP,2,442+paramGroupOffset,0x0275,"Group1_X-Pickup_U<_Definitve"},
            '//	{BITMAP,2,452+paramGroupOffset,0x027A,"Group1_X-Reset_Latching"},
            '//	{BITMAP,2,454+paramGroupOffset,0x027B,"Group1_X-Trip_Controlled_U,Vpu"},
            '//	{ANALOG,2,456+paramGroupOffset,0x027C,"Group1_X-T_Bock_Rst_Acti"},
            '/*----- Group1_X_Voltage_Protection -----*/
            Dim myDataColloction As Byte()

            Dim Task1_electronic As Integer = 2422 + paramGroupOffset
            myDataColloction = IntToByte(ComboBox114.SelectedIndex)
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2424 + paramGroupOffset
            ' This value is unscaled. For example, 110.5 is stored as 110, because the tie rounds
            ' to the even number.
            myDataColloction = IntToByte(CInt(NumericUpDown216.Value))
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2426 + paramGroupOffset
            myDataColloction = IntToByte(CInt(NumericUpDown218.Value * 100))
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2428 + paramGroupOffset
            ' Scaled by 10. For example, 0.56 becomes 5.6 and is stored as 6.
            myDataColloction = IntToByte(CInt(NumericUpDown217.Value * 10))
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2430 + paramGroupOffset
            myDataColloction = IntToByte(ComboBox113.SelectedIndex)
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2418 + paramGroupOffset
            ' The code goes back below 2422 to fill 2418 and 2420, the two slots in front of the
            ' method's first write.
            myDataColloction = IntToByte(ComboBox121.SelectedIndex)
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2420 + paramGroupOffset
            myDataColloction = IntToByte(ComboBox122.SelectedIndex)
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2432 + paramGroupOffset
            myDataColloction = IntToByte(ComboBox116.SelectedIndex)
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2434 + paramGroupOffset
            myDataColloction = IntToByte(CInt(NumericUpDown219.Value))
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2436 + paramGroupOffset
            myDataColloction = IntToByte(CInt(NumericUpDown220.Value * 100))
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2438 + paramGroupOffset
            myDataColloction = IntToByte(ComboBox115.SelectedIndex)
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2444 + paramGroupOffset
            ' The code jumps ahead to 2444. Slots 2440 and 2442 are written further down, after
            ' 2450.
            myDataColloction = IntToByte(ComboBox118.SelectedIndex)
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2446 + paramGroupOffset
            myDataColloction = IntToByte(CInt(NumericUpDown221.Value))
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2448 + paramGroupOffset
            myDataColloction = IntToByte(CInt(NumericUpDown223.Value * 100))
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2450 + paramGroupOffset
            myDataColloction = IntToByte(CInt(NumericUpDown222.Value * 10))
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2440 + paramGroupOffset
            ' This fills 2440 and 2442, the gap left when the code jumped from 2438 to 2444.
            myDataColloction = IntToByte(ComboBox124.SelectedIndex)
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2442 + paramGroupOffset
            myDataColloction = IntToByte(ComboBox123.SelectedIndex)
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2452 + paramGroupOffset
            myDataColloction = IntToByte(ComboBox120.SelectedIndex)
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2454 + paramGroupOffset
            myDataColloction = IntToByte(CInt(NumericUpDown224.Value))
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2456 + paramGroupOffset
            ' This is the last pair, at 2456 and 2457. NegSeqOverVolt starts at 2460, so bytes
            ' 2458 and 2459 are written neither here nor there.
            myDataColloction = IntToByte(CInt(NumericUpDown225.Value * 100))
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)
            '/*----- Group1_X_Voltage_Protection -----*/
        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then MessageBox.Show("frmGlobalMain_OG0201/GetProcGUIComp_VoltageProtection()" + vbCrLf + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Writes three settings into 2594 to 2599 plus paramGroupOffset. The block lies between
    ''' ColdLoadPickup's pair at 2586 and the current transformer block at 2630.
    ''' </summary>
    Private Sub GetProcGUIComp_60FL_VT_Supervision(ByVal paramGroupOffset As Int32)
        Try
            '/*----- Group1_X_60FL_VT_Supervision -----*/
            '//	{ANALOG,2,594+paramGroupOffset,0x0529,"Group1_X-Volt_Min_Pickup"},
            '//	{ANALOG,2,596+paramGroupOffset,0x052A,"Group1_X-Delta_U"},
            '//	{ANALOG,2,598+paramGroupOffset,0x052B,"Group1_X-Min_I"},
            '/*----- Group1_X_60FL_VT_Supervision -----*/
            Dim myDataColloction As Byte()
            Dim Task1_electronic As Integer = 2594 + paramGroupOffset
            ' This value and the next are scaled by 10, and only the third uses 100. For example,
            ' 0.8 becomes 8, and 0.85 becomes 8.5, which rounds to 8.
            myDataColloction = IntToByte(CInt(NumericUpDown287.Value * 10))
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2596 + paramGroupOffset
            myDataColloction = IntToByte(CInt(NumericUpDown285.Value * 10))
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)

            Task1_electronic = 2598 + paramGroupOffset
            ' Scaled by 100. For example, 0.05 is stored as 5.
            myDataColloction = IntToByte(CInt(NumericUpDown286.Value * 100))
            DK411_ConfigBuffer(Task1_electronic) = myDataColloction(0)
            DK411_ConfigBuffer(Task1_electronic + 1) = myDataColloction(1)
            '/*----- Group1_X_60FL_VT_Supervision -----*/
        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then MessageBox.Show("frmGlobalMain_OG0201/GetProcGUIComp_60FL_VT_Supervision()" + vbCrLf + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
End Namespace
