' Fills the protection-settings controls on this form from the configuration bytes held in
' DK411_ConfigBuffer. Each method covers one protection block (phase overcurrent C, negative
' sequence overcurrent, broken conductor and earth fault, the last three in A, B and C variants).
' Each method walks its block two bytes at a time, joins each pair with bytesToInt, and either
' uses the number as a ComboBox list position or scales it into a NumericUpDown value. The B and C
' variants read the same field layout as the A variant, shifted by 896 and 1792 bytes.
' DK411_ConfigBuffer must already hold the configuration before any of these methods runs.
' DebugMode decides whether a failure is shown to the user or passes silently.
Namespace D9001D
Partial Public Class frmGlobalMain_DPR400
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the phase overcurrent C settings from DK411_ConfigBuffer into their controls. Each
    ''' setting is a two-byte field at MyAddr and MyAddr + 1, and the fields follow each other every
    ''' two bytes from 3896 to 3952.
    ''' </summary>
    Private Sub SetProcGUIComp_PhsOverCurrC()

        ' An exception from any read or control assignment jumps straight to the Catch. Controls
        ' set before the failing field keep their new values, and every later field keeps what it
        ' showed before, so the form can end up showing a mix of old and new settings with nothing
        ' rolled back.
        Try

            'Phase overcurrent C
            Dim MyAddr As Integer
            ' MyAddr and MyVal are reused for every field. MyAddr always holds the offset of the
            ' first of the two bytes that make up the field.
            Dim MyVal As Integer

            'Operating mode
            MyAddr = 3896
            ' bytesToInt joins the bytes at MyAddr and MyAddr + 1 into one Integer. Every read in
            ' this file passes the lower offset first, so all fields share one byte order,
            ' whatever order bytesToInt applies.
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            ' The raw number is used unchanged as the list position, so 0 selects the first item.
            ' SelectedIndex throws ArgumentOutOfRangeException for a value below -1 or at or above
            ' the item count, and that ends the method here.
            ComboBox28.SelectedIndex = MyVal

            'Measured quantity
            MyAddr = 3898
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            ' Assigning SelectedIndex or Value raises the control's SelectedIndexChanged or
            ' ValueChanged event when the value changes, so any handlers on these controls run
            ' while the fill is still in progress.
            ComboBox27.SelectedIndex = MyVal

            'Tripping curve
            MyAddr = 3900
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            ' CDec makes the division exact in Decimal: a raw 250 becomes 2.50.
            ' NumericUpDown.Value throws ArgumentOutOfRangeException when the result lies outside
            ' the control's Minimum to Maximum range, which also stops the method at this field.
            NumericUpDown53.Value = CDec(MyVal) / 100

            'Current pick-up level high
            MyAddr = 3902
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            NumericUpDown52.Value = CDec(MyVal) / 100

            'Current pick-up low
            MyAddr = 3904
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            ' The low pick-up is scaled to thousandths, while the high level above it uses
            ' hundredths: a raw 1250 shows as 1.250 here but would show as 12.50 in the high-level
            ' control.
            NumericUpDown51.Value = CDec(MyVal) / 1000

            'Time delay
            MyAddr = 3906
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            NumericUpDown50.Value = CDec(MyVal) / 100

            'Increaseing rate for high delay
            MyAddr = 3908
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            NumericUpDown49.Value = CDec(MyVal) / 100

            'Decreaseing rate for high delay
            MyAddr = 3910
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            NumericUpDown48.Value = CDec(MyVal) / 100

            'Restart block
            MyAddr = 3912
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            ' Restart block, like the other list fields in this method, relies on the order of the
            ' items in its ComboBox matching the raw codes stored in the buffer.
            ComboBox26.SelectedIndex = MyVal

            'Block time
            MyAddr = 3914
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            NumericUpDown47.Value = CDec(MyVal) / 100

            'Automatic shot reclosing
            MyAddr = 3916
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            ComboBox23.SelectedIndex = MyVal

            'Enabler
            MyAddr = 3918
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            ComboBox22.SelectedIndex = MyVal

            'High current pick-up level
            MyAddr = 3920
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            NumericUpDown44.Value = CDec(MyVal) / 100

            'High current time delay
            MyAddr = 3922
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            NumericUpDown43.Value = CDec(MyVal) / 100

            'Low current pick-up level
            MyAddr = 3924
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            ' The low current pick-up level uses the same thousandths scaling as the low pick-up
            ' at 3904, so a raw 75 shows as 0.075.
            NumericUpDown42.Value = CDec(MyVal) / 1000

            'Low current time delay
            MyAddr = 3926
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            NumericUpDown41.Value = CDec(MyVal) / 100

            'Independet time delay
            MyAddr = 3928
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            NumericUpDown40.Value = CDec(MyVal) / 100

            'Tripping time
            MyAddr = 3930
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            NumericUpDown39.Value = CDec(MyVal) / 100

            'Fault
            MyAddr = 3932
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            ComboBox21.SelectedIndex = MyVal

            'Interlocking time
            MyAddr = 3934
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            NumericUpDown38.Value = CDec(MyVal) / 100

            'Overload situation
            MyAddr = 3936
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            ' Control numbers do not follow the order of the addresses: ComboBox25 here comes
            ' after ComboBox21. When editing, pair each control with its field by address, not by
            ' name.
            ComboBox25.SelectedIndex = MyVal

            'Egenumbruten
            MyAddr = 3938
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            ComboBox24.SelectedIndex = MyVal

            'Reset delay in block
            MyAddr = 3940
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            NumericUpDown46.Value = CDec(MyVal) / 100

            'Block time for high rate of increase
            MyAddr = 3942
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            NumericUpDown45.Value = CDec(MyVal) / 100

            'Start indication of selected phase flag
            MyAddr = 3944
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            ComboBox20.SelectedIndex = MyVal

            'Force start of all phases
            MyAddr = 3946
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            ComboBox19.SelectedIndex = MyVal

            'Hot spot temp Reset ratio
            MyAddr = 3948
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            NumericUpDown37.Value = CDec(MyVal) / 100

            'Volt Reset Ratio
            MyAddr = 3950
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            NumericUpDown36.Value = CDec(MyVal) / 100

            'Phase Over current C reset time
            MyAddr = 3952
            ' Unlike every other field in this method, this one is not divided. Its scaling is
            ' done by the steps after the comment below.
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            ' This field sits at 3952, right after the 3896 to 3950 block read above, and is read
            ' signed and scaled as the A and B reset times are. As the last step it is skipped
            ' whenever any earlier field fails.
            MyVal = Convert_Uint16ToInt16(MyVal)
            ' Negative values are moved one step further from zero before scaling, and positive
            ' values are left alone. A raw -3 becomes -4 and shows as -40, while a raw 5 shows as
            ' 50.
            If MyVal < 0 Then MyVal = MyVal - 1
            ' The result is a whole multiple of ten raw units. The Integer product widens to
            ' Decimal on assignment, so the control's Maximum and Minimum must allow ten times the
            ' raw range.
            NumericUpDown254.Value = MyVal * 10

        Catch ex As Exception

            ' When DebugMode is not True, the exception is swallowed with no message and no log.
            ' The caller cannot tell that only part of the block was loaded.
            If DebugMode = True Then
                ' The first line of the box carries a form and method tag so the failing block can
                ' be identified, and the exception text follows it. MsgBxPrgTitleStr supplies the
                ' caption.
                MessageBox.Show("frmGlobalMain_OG0201/SetProcGUIComp_PhsOverCurrC" & vbNewLine _
                        & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Reads the negative sequence overcurrent block from thirteen two-byte fields at 2248 to 2272.
    ''' Five fields select ComboBox items and eight scale into NumericUpDowns, following the same
    ''' read-and-assign pattern and the same stop-on-first-failure behaviour as the phase
    ''' overcurrent C method.
    ''' </summary>
    Private Sub SetProcGUIComp_NegSeqOverCurr()

        ' As in every method in this file, the first failing field leaves the rest of the block
        ' untouched on screen.
        Try

            'Negative sequence overcurrent
            Dim MyAddr As Integer
            Dim MyVal As Integer

            'Operating mode
            MyAddr = 2248
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            ComboBox32.SelectedIndex = MyVal

            'Measured quantity
            MyAddr = 2250
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            ComboBox31.SelectedIndex = MyVal

            'Tripping curve
            MyAddr = 2252
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            NumericUpDown60.Value = CDec(MyVal) / 100

            'Current pick-up level high
            MyAddr = 2254
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            NumericUpDown59.Value = CDec(MyVal) / 100

            'Current pick-up low
            MyAddr = 2256
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            ' The low pick-up level uses thousandths again: a raw 500 shows as 0.500.
            NumericUpDown58.Value = CDec(MyVal) / 1000

            'Neg sequence Time delay
            MyAddr = 2258
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            NumericUpDown57.Value = CDec(MyVal) / 100

            'Increaseing rate for high delay
            MyAddr = 2260
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            NumericUpDown55.Value = CDec(MyVal) / 100

            'Automatic shot reclosing
            MyAddr = 2262
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            ComboBox30.SelectedIndex = MyVal

            'Reset time
            MyAddr = 2264
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            ' The reset time here is a plain hundredths value: a raw 150 shows as 1.50. It is not
            ' the signed, times-ten form used for the phase overcurrent C reset time.
            NumericUpDown54.Value = CDec(MyVal) / 100

            'Enabler
            MyAddr = 2266
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            ' The Enabler list is ComboBox35, after ComboBox30 above it. The control numbering is
            ' not tied to the address order.
            ComboBox35.SelectedIndex = MyVal

            'Restart block
            MyAddr = 2268
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            ComboBox34.SelectedIndex = MyVal

            'Block time
            MyAddr = 2270
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            NumericUpDown61.Value = CDec(MyVal) / 100

            'Block time2
            MyAddr = 2272
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            ' This is the last field of the block: the read uses bytes 2272 and 2273.
            NumericUpDown56.Value = CDec(MyVal) / 100

        Catch ex As Exception

            If DebugMode = True Then
                MessageBox.Show("frmGlobalMain_OG0201/SetProcGUIComp_NegSeqOverCurr()" & vbNewLine _
                        & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Reads the same thirteen-field layout as SetProcGUIComp_NegSeqOverCurr, with every address
    ''' 896 higher: 2248 + 896 = 3144 for the operating mode, and 2272 + 896 = 3168 for the last
    ''' field. The scaling is the same, but the controls are different.
    ''' </summary>
    Private Sub SetProcGUIComp_NegSeqOverCurrB()

        Try

            'Negative sequence overcurrent B
            Dim MyAddr As Integer
            Dim MyVal As Integer

            'Operating mode
            MyAddr = 3144
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            ComboBox40.SelectedIndex = MyVal

            'Measured quantity
            MyAddr = 3146
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            ComboBox39.SelectedIndex = MyVal

            'Tripping curve
            MyAddr = 3148
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            NumericUpDown69.Value = CDec(MyVal) / 100

            'Current pick-up level high
            MyAddr = 3150
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            NumericUpDown68.Value = CDec(MyVal) / 100

            'Current pick-up low
            MyAddr = 3152
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            ' Thousandths as in block A: a raw 2000 shows as 2.000.
            NumericUpDown67.Value = CDec(MyVal) / 1000

            'Neg sequence Time delay
            MyAddr = 3154
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            NumericUpDown66.Value = CDec(MyVal) / 100

            'Increaseing rate for high delay
            MyAddr = 3156
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            NumericUpDown65.Value = CDec(MyVal) / 100

            'Automatic shot reclosing
            MyAddr = 3158
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            ComboBox38.SelectedIndex = MyVal

            'Reset time
            MyAddr = 3160
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            NumericUpDown64.Value = CDec(MyVal) / 100

            'Enabler
            MyAddr = 3162
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            ' ComboBox36 here corresponds to ComboBox35 in block A. The B controls were numbered
            ' independently, so each must be matched by address.
            ComboBox36.SelectedIndex = MyVal

            'Restart block
            MyAddr = 3164
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            ComboBox29.SelectedIndex = MyVal

            'Block time
            MyAddr = 3166
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            NumericUpDown63.Value = CDec(MyVal) / 100

            'Reset time
            MyAddr = 3168
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            ' This second reset time sits at 3168, the position that block A reads as Block time2
            ' (2272 + 896). It uses the same hundredths scaling.
            NumericUpDown62.Value = CDec(MyVal) / 100

        Catch ex As Exception

            If DebugMode = True Then
                MessageBox.Show("frmGlobalMain_OG0201/SetProcGUIComp_NegSeqOverCurrB" & vbNewLine _
                        & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Reads the third copy of the negative sequence layout, 896 bytes after block B: 3144 + 896 =
    ''' 4040 for the operating mode, through 4064 for the last field. Conversions match blocks A and
    ''' B field for field.
    ''' </summary>
    Private Sub SetProcGUIComp_NegSeqOverCurrC()

        Try

            'Negative sequence overcurrent C
            Dim MyAddr As Integer
            Dim MyVal As Integer

            'Operating mode
            MyAddr = 4040
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            ComboBox46.SelectedIndex = MyVal

            'Measured quantity
            MyAddr = 4042
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            ComboBox45.SelectedIndex = MyVal

            'Tripping curve
            MyAddr = 4044
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            NumericUpDown77.Value = CDec(MyVal) / 100

            'Current pick-up level high
            MyAddr = 4046
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            NumericUpDown76.Value = CDec(MyVal) / 100

            'Current pick-up low
            MyAddr = 4048
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            ' Thousandths as in the other two negative sequence blocks, so a raw 25 shows as
            ' 0.025.
            NumericUpDown75.Value = CDec(MyVal) / 1000

            'Neg sequence Time delay
            MyAddr = 4050
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            NumericUpDown74.Value = CDec(MyVal) / 100

            'Increaseing rate for high delay
            MyAddr = 4052
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            NumericUpDown73.Value = CDec(MyVal) / 100

            'Automatic shot reclosing
            MyAddr = 4054
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            ComboBox44.SelectedIndex = MyVal

            'Reset time
            MyAddr = 4056
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            NumericUpDown72.Value = CDec(MyVal) / 100

            'Enabler
            MyAddr = 4058
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            ' ComboBox42 is filled here and ComboBox41 next. Pair each control with its field by
            ' address when changing this block.
            ComboBox42.SelectedIndex = MyVal

            'Restart block
            MyAddr = 4060
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            ComboBox41.SelectedIndex = MyVal

            'Block time
            MyAddr = 4062
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            NumericUpDown71.Value = CDec(MyVal) / 100

            'Reset time
            MyAddr = 4064
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            ' The last read uses bytes 4064 and 4065.
            NumericUpDown70.Value = CDec(MyVal) / 100

        Catch ex As Exception

            If DebugMode = True Then
                MessageBox.Show("frmGlobalMain_OG0201/SetProcGUIComp_NegSeqOverCurrC" & vbNewLine _
                        & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Reads the three broken conductor fields at 2280, 2282 and 2284: an operating mode list
    ''' position, a pick-up level in hundredths, and a time delay used without scaling.
    ''' </summary>
    Private Sub SetProcGUIComp_BrokenCond()

        Try

            'Broken conductor
            Dim MyAddr As Integer
            Dim MyVal As Integer

            'Operating mode
            MyAddr = 2280
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            ComboBox49.SelectedIndex = MyVal

            'Current pick-up level
            MyAddr = 2282
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            ' Hundredths: a raw 20 shows as 0.20.
            NumericUpDown79.Value = CDec(MyVal) / 100

            'Time delay
            MyAddr = 2284
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            ' The time delay is assigned as the raw Integer with no divisor, so a raw 5 shows as
            ' 5. The same raw 5 in the pick-up field above would show as 0.05.
            NumericUpDown78.Value = MyVal

        Catch ex As Exception

            If DebugMode = True Then
                MessageBox.Show("frmGlobalMain_OG0201/SetProcGUIComp_BrokenCond()" & vbNewLine _
                        & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Same three-field layout as SetProcGUIComp_BrokenCond, 896 bytes later: 2280 + 896 = 3176.
    ''' </summary>
    Private Sub SetProcGUIComp_BrokenCondB()

        Try

            'Broken conductor B
            Dim MyAddr As Integer
            Dim MyVal As Integer

            'Operating mode
            MyAddr = 3176
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            ComboBox48.SelectedIndex = MyVal

            'Current pick-up level
            MyAddr = 3178
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            NumericUpDown81.Value = CDec(MyVal) / 100

            'Time delay
            MyAddr = 3180
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            ' Unscaled, like the A block's time delay, so the control's range is in raw units.
            NumericUpDown80.Value = MyVal

        Catch ex As Exception

            If DebugMode = True Then
                MessageBox.Show("frmGlobalMain_OG0201/SetProcGUIComp_BrokenCondB" & vbNewLine _
                        & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Same three-field layout again, 896 bytes after block B: 3176 + 896 = 4072.
    ''' </summary>
    Private Sub SetProcGUIComp_BrokenCondC()

        Try

            'Broken conductor C
            Dim MyAddr As Integer
            Dim MyVal As Integer

            'Operating mode
            MyAddr = 4072
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            ComboBox50.SelectedIndex = MyVal

            'Current pick-up level
            MyAddr = 4074
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            NumericUpDown83.Value = CDec(MyVal) / 100

            'Time delay
            MyAddr = 4076
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            ' Unscaled raw time delay, matching the A and B blocks.
            NumericUpDown82.Value = MyVal

        Catch ex As Exception

            If DebugMode = True Then
                MessageBox.Show("frmGlobalMain_OG0201/SetProcGUIComp_BrokenCondC" & vbNewLine _
                        & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Reads sixteen earth fault fields from 2286 to 2316, starting directly after the broken
    ''' conductor time delay at 2284. Most fields use hundredths, but one uses tenths and one uses
    ''' thousandths.
    ''' </summary>
    Private Sub SetProcGUIComp_EarthFault()

        Try

            'Earth Fault
            Dim MyAddr As Integer
            Dim MyVal As Integer

            'Operating mode
            MyAddr = 2286
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            ComboBox53.SelectedIndex = MyVal

            'Measured quantity
            MyAddr = 2288
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            ComboBox52.SelectedIndex = MyVal

            'Tripping curve
            MyAddr = 2290
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            NumericUpDown90.Value = CDec(MyVal) / 100

            'Pick-up level high
            MyAddr = 2292
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            ' This is the only scaling to tenths in the file: a raw 35 shows as 3.5. The B and C
            ' earth fault blocks use the same factor for this field.
            NumericUpDown92.Value = CDec(MyVal) / 10

            'Pick-up level low
            MyAddr = 2294
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            ' Two low pick-up fields follow each other with different scales. A raw 1234 would
            ' show as 12.34 here and as 1.234 at 2296.
            NumericUpDown89.Value = CDec(MyVal) / 100

            'Pick-up level Low
            MyAddr = 2296
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            NumericUpDown88.Value = CDec(MyVal) / 1000

            'High Change ratio for starting
            MyAddr = 2298
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            NumericUpDown87.Value = CDec(MyVal) / 100

            'Low Change ratio for starting
            MyAddr = 2300
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            NumericUpDown86.Value = CDec(MyVal) / 100

            'High Change ratio for resetting
            MyAddr = 2302
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            NumericUpDown91.Value = CDec(MyVal) / 100

            'Time delay
            MyAddr = 2304
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            ' Time delay in hundredths: a raw 300 shows as 3.00.
            NumericUpDown85.Value = CDec(MyVal) / 100

            'Automatic shot reclosing
            MyAddr = 2306
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            ComboBox51.SelectedIndex = MyVal

            'Block time
            MyAddr = 2308
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            NumericUpDown84.Value = CDec(MyVal) / 100

            'Extra functionality
            MyAddr = 2310
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            ComboBox55.SelectedIndex = MyVal

            'Harmonic blockade
            MyAddr = 2312
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            ' The harmonic blockade value is used directly as a list position, so it must lie
            ' within ComboBox54's item range or the last two fields of the block are skipped.
            ComboBox54.SelectedIndex = MyVal

            'Time delay Blockade
            MyAddr = 2314
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            NumericUpDown94.Value = CDec(MyVal) / 100

            'Blockade temp
            MyAddr = 2316
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            ' The last field of the A earth fault block uses bytes 2316 and 2317.
            NumericUpDown93.Value = CDec(MyVal) / 100

        Catch ex As Exception

            If DebugMode = True Then
                MessageBox.Show("frmGlobalMain_OG0201/SetProcGUIComp_EarthFault()" & vbNewLine _
                        & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Same sixteen-field earth fault layout as SetProcGUIComp_EarthFault, shifted by 896: 2286 +
    ''' 896 = 3182, through 2316 + 896 = 3212.
    ''' </summary>
    Private Sub SetProcGUIComp_EarthFaultB()

        Try

            'Earth Fault B
            Dim MyAddr As Integer
            Dim MyVal As Integer

            'Operating mode
            MyAddr = 3182
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            ComboBox59.SelectedIndex = MyVal

            'Measured quantity
            MyAddr = 3184
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            ComboBox58.SelectedIndex = MyVal

            'Tripping curve
            MyAddr = 3186
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            NumericUpDown105.Value = CDec(MyVal) / 100

            'Pick-up level high
            MyAddr = 3188
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            ' Tenths, as in the A block: a raw 120 shows as 12.0.
            NumericUpDown97.Value = CDec(MyVal) / 10

            'Pick-up level low
            MyAddr = 3190
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            NumericUpDown104.Value = CDec(MyVal) / 100

            'Pick-up level Low
            MyAddr = 3192
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            ' Thousandths for the second low pick-up, matching 2296 in the A block.
            NumericUpDown103.Value = CDec(MyVal) / 1000

            'High Change ratio for starting
            MyAddr = 3194
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            NumericUpDown102.Value = CDec(MyVal) / 100

            'Low Change ratio for starting
            MyAddr = 3196
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            NumericUpDown101.Value = CDec(MyVal) / 100

            'High Change ratio for resetting
            MyAddr = 3198
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            NumericUpDown98.Value = CDec(MyVal) / 100

            'Time delay
            MyAddr = 3200
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            NumericUpDown100.Value = CDec(MyVal) / 100

            'Automatic shot reclosing
            MyAddr = 3202
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            ComboBox57.SelectedIndex = MyVal

            'Block time
            MyAddr = 3204
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            NumericUpDown99.Value = CDec(MyVal) / 100

            'Extra functionality
            MyAddr = 3206
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            ComboBox56.SelectedIndex = MyVal

            'Harmonic blockade
            MyAddr = 3208
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            ' ComboBox47 sits between much higher-numbered controls. It is still the harmonic
            ' blockade list for block B, at 3208 = 2312 + 896.
            ComboBox47.SelectedIndex = MyVal

            'Time delay Blockade
            MyAddr = 3210
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            NumericUpDown96.Value = CDec(MyVal) / 100

            'Blockade temp
            MyAddr = 3212
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            NumericUpDown95.Value = CDec(MyVal) / 100

        Catch ex As Exception

            If DebugMode = True Then
                MessageBox.Show("frmGlobalMain_OG0201/SetProcGUIComp_EarthFaultB" & vbNewLine _
                        & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Third copy of the earth fault layout, 896 bytes after block B: 3182 + 896 = 4078, through
    ''' 4108.
    ''' </summary>
    Private Sub SetProcGUIComp_EarthFaultC()

        Try

            'Earth Fault C
            Dim MyAddr As Integer
            Dim MyVal As Integer

            'Operating mode
            MyAddr = 4078
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            ComboBox64.SelectedIndex = MyVal

            'Measured quantity
            MyAddr = 4080
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            ComboBox63.SelectedIndex = MyVal

            'Tripping curve
            MyAddr = 4082
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            NumericUpDown116.Value = CDec(MyVal) / 100

            'Pick-up level high
            MyAddr = 4084
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            ' Tenths, as in the other two earth fault blocks.
            NumericUpDown108.Value = CDec(MyVal) / 10

            'Pick-up level low
            MyAddr = 4086
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            NumericUpDown115.Value = CDec(MyVal) / 100

            'Pick-up level Low
            MyAddr = 4088
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            ' Thousandths: a raw 50 shows as 0.050.
            NumericUpDown114.Value = CDec(MyVal) / 1000

            'High Change ratio for starting
            MyAddr = 4090
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            NumericUpDown113.Value = CDec(MyVal) / 100

            'Low Change ratio for starting
            MyAddr = 4092
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            NumericUpDown112.Value = CDec(MyVal) / 100

            'High Change ratio for resetting
            MyAddr = 4094
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            NumericUpDown109.Value = CDec(MyVal) / 100

            'Time delay
            MyAddr = 4096
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            NumericUpDown111.Value = CDec(MyVal) / 100

            'Automatic shot reclosing
            MyAddr = 4098
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            ComboBox62.SelectedIndex = MyVal

            'Block time
            MyAddr = 4100
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            NumericUpDown110.Value = CDec(MyVal) / 100

            'Extra functionality
            MyAddr = 4102
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            ComboBox61.SelectedIndex = MyVal

            'Harmonic blockade
            MyAddr = 4104
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            ComboBox60.SelectedIndex = MyVal

            'Time delay Blockade
            MyAddr = 4106
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            NumericUpDown107.Value = CDec(MyVal) / 100

            'Blockade temp
            MyAddr = 4108
            MyVal = bytesToInt(DK411_ConfigBuffer(MyAddr), DK411_ConfigBuffer(MyAddr + 1))
            ' This read reaches bytes 4108 and 4109, the highest offsets touched in this file, so
            ' DK411_ConfigBuffer must extend at least that far for the C earth fault block to load
            ' completely.
            NumericUpDown106.Value = CDec(MyVal) / 100

        Catch ex As Exception

            If DebugMode = True Then
                MessageBox.Show("frmGlobalMain_OG0201/SetProcGUIComp_EarthFaultC" & vbNewLine _
                        & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        End Try

    End Sub

End Class
End Namespace
