' Copies device configuration values from the shared byte array DK411_ConfigBuffer into the form's
' IEC 104 and phase over-current controls. Each routine starts at a fixed base address and passes
' pairs of consecutive bytes to bytesToInt. The result either sets a NumericUpDown value,
' sometimes scaled, or becomes a ComboBox index; packed flag bytes are split with masks and
' shifts. Row-based sections find their GroupBox by a numbered name and read its children by
' position. The buffer must be filled before any of these routines runs, and each routine stops at
' its first exception inside its own Try block.
Namespace D9001D
Partial Public Class frmGlobalMain_OG0201
    Inherits System.Windows.Forms.Form


    '===============================================================================
    ' Variables for controlling IEC104 parameters
    '===============================================================================

    '===============================================================================
    Private Sub SetIEC104CommonControls()
        ' An exception at any step, such as a Value outside a NumericUpDown's Minimum to Maximum
        ' range, skips all later steps, so the controls after the failing one keep their previous
        ' contents.
        Try
            Dim tmpAddress As Integer
            Dim tmpResult As Integer
            ' The common block is 13 bytes starting at 6660. It holds six 16-bit fields at offsets
            ' 0 to 10, then one byte at offset 12 that packs two fields; byte 6673 is not read.
            Dim IEC104StartAddr As Integer = 6660

            tmpAddress = IEC104StartAddr
            ' Each field combines the byte at the address with the byte after it through
            ' bytesToInt; for the first field those are bytes 6660 and 6661, and the result is
            ' shown unscaled.
            tmpResult = bytesToInt(DK411_ConfigBuffer(tmpAddress), DK411_ConfigBuffer(tmpAddress + 1))
            NumUpDwn_IEC104_CA2.Value = tmpResult

            tmpAddress = IEC104StartAddr + 2
            tmpResult = bytesToInt(DK411_ConfigBuffer(tmpAddress), DK411_ConfigBuffer(tmpAddress + 1))
            NumUpDwn_IEC104_CA1.Value = tmpResult

            tmpAddress = IEC104StartAddr + 4
            tmpResult = bytesToInt(DK411_ConfigBuffer(tmpAddress), DK411_ConfigBuffer(tmpAddress + 1))
            NumUpDwn_IEC104_IOA3.Value = tmpResult

            '---------------------------------------------------
            tmpAddress = IEC104StartAddr + 6
            tmpResult = bytesToInt(DK411_ConfigBuffer(tmpAddress), DK411_ConfigBuffer(tmpAddress + 1))
            NumUpDwn_IEC104_Period.Value = tmpResult

            tmpAddress = IEC104StartAddr + 8
            tmpResult = bytesToInt(DK411_ConfigBuffer(tmpAddress), DK411_ConfigBuffer(tmpAddress + 1))
            NumUpDwn_IEC104_DeadBand.Value = tmpResult

            tmpAddress = IEC104StartAddr + 10
            tmpResult = bytesToInt(DK411_ConfigBuffer(tmpAddress), DK411_ConfigBuffer(tmpAddress + 1))
            NumUpDwn_IEC104_SboTimeout.Value = tmpResult

            tmpAddress = IEC104StartAddr + 12
            ' Offset 12 is read twice, once for its "low" part and once for its "high" part, so
            ' these two ComboBoxes share one byte; each result is used directly as a
            ' SelectedIndex, so each list must hold an item for every value stored there.
            tmpResult = get2BitFromByte("low", DK411_ConfigBuffer(tmpAddress))
            CmbBx_IEC104_TimeTag.SelectedIndex = tmpResult

            tmpAddress = IEC104StartAddr + 12
            tmpResult = get2BitFromByte("high", DK411_ConfigBuffer(tmpAddress))
            CmbBx_IEC104_TimeType.SelectedIndex = tmpResult

        Catch ex As Exception
#If Not GISUseExceptionMsgBox = 0 Then
            ' The message box is compiled in only when GISUseExceptionMsgBox is nonzero; otherwise
            ' the exception is caught with no report.
            MessageBox.Show("frmGlobalMain_OG0201/SetIEC104CommonControls" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
#End If
        End Try
    End Sub '// SetIEC104CommonControls()

    ' SetIEC104MeasurementControls()
    Private Sub SetIEC104MeasurementControls()
        ' The measurement table starts at 4740 and gives each row 10 bytes, so row i runs from
        ' 4740 + 10*i to 4749 + 10*i; row 3, for example, covers bytes 4770 to 4779.
        Try
            Dim NUD As New NumericUpDown
            Dim cmbbx As New ComboBox
            Dim tmpAddress As Integer = 4740
            Dim tmpStr As String
            Dim grp As GroupBox
            ' The row count comes from arrIEC104MeasurementRows, so the buffer must hold 10 bytes
            ' for each entry in that array, and a group box named grpBoxMeasurementRow0 upward
            ' must exist for each one.
            For i As Integer = 0 To arrIEC104MeasurementRows.Length - 1 Step 1
                tmpStr = "grpBoxMeasurementRow" & i.ToString
                ' Find searches only the tab page's direct children because its second argument is
                ' False; taking element (0) throws when there is no match, which ends the whole
                ' loop through the Catch.
                grp = CType(TabPg_Measurement.Controls.Find(tmpStr, False)(0), GroupBox)
                ' Address
                NUD = CType(grp.Controls(1), NumericUpDown)
                NUD.Value = bytesToInt(DK411_ConfigBuffer(tmpAddress + i * 10 + 0), DK411_ConfigBuffer(tmpAddress + i * 10 + 0 + 1))

                ' Score
                NUD = CType(grp.Controls(2), NumericUpDown)
                NUD.Value = bytesToInt(DK411_ConfigBuffer(tmpAddress + i * 10 + 2), DK411_ConfigBuffer(tmpAddress + i * 10 + 2 + 1))
                ' Typeset
                NUD = CType(grp.Controls(3), NumericUpDown)
                ' The fields are not stored in control order: control 3 takes the word at offset
                ' 6, while control 4 takes the word at offset 4.
                NUD.Value = bytesToInt(DK411_ConfigBuffer(tmpAddress + i * 10 + 6), DK411_ConfigBuffer(tmpAddress + i * 10 + 6 + 1))
                ' Scale
                NUD = CType(grp.Controls(4), NumericUpDown)
                NUD.Value = bytesToInt(DK411_ConfigBuffer(tmpAddress + i * 10 + 4), DK411_ConfigBuffer(tmpAddress + i * 10 + 4 + 1))

                ' Base//2Bits, S/O(Bit3), Enable(Bit4), var1000(Bit5)
                ' Base
                cmbbx = CType(grp.Controls(5), ComboBox)
                ' Byte 8 of the row packs four settings: bits 0 and 1 give a value from 0 to 3,
                ' and bits 3, 4 and 5 each give 0 or 1. Bit 2, bits 6 and 7, and byte 9 are not
                ' read. A flag byte of &H19 (binary 0001 1001) gives the four ComboBoxes indexes
                ' 1, 1, 1 and 0.
                cmbbx.SelectedIndex = (DK411_ConfigBuffer(tmpAddress + i * 10 + 8) And &H3)
                ' S/O
                cmbbx = CType(grp.Controls(6), ComboBox)
                cmbbx.SelectedIndex = ((DK411_ConfigBuffer(tmpAddress + i * 10 + 8) >> 3) And &H1)
                ' Enable
                cmbbx = CType(grp.Controls(7), ComboBox)
                cmbbx.SelectedIndex = ((DK411_ConfigBuffer(tmpAddress + i * 10 + 8) >> 4) And &H1)
                ' var1000
                cmbbx = CType(grp.Controls(8), ComboBox)
                cmbbx.SelectedIndex = ((DK411_ConfigBuffer(tmpAddress + i * 10 + 8) >> 5) And &H1)
            Next
        Catch ex As Exception
#If Not GISUseExceptionMsgBox = 0 Then
            MessageBox.Show("frmGlobalMain_OG0201/SetIEC104MeasurementControls" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
#End If
        End Try
    End Sub '// SetIEC104MeasurementControls()

    ' SetIEC104ProtectionControls()
    Private Sub SetIEC104ProtectionControls()
        ' The four loaders run in order, and each one catches its own exceptions, so a failure
        ' while loading one range of rows does not stop the ranges after it.
        Try
            SetIEC104ProtectionControlsConfig1()
            SetIEC104ProtectionControlsConfig2()
            SetIEC104ProtectionControlsConfig3()
            SetIEC104ProtectionControlsConfig4()
        Catch ex As Exception
#If Not GISUseExceptionMsgBox = 0 Then
            MessageBox.Show("frmGlobalMain_OG0201/SetIEC104ProtectionControls" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
#End If
        End Try
    End Sub

    ' Set config 1: only inputs applied 1~32
    Private Sub SetIEC104ProtectionControlsConfig1()
        Try
            Dim NUD As New NumericUpDown
            Dim cmbbx As New ComboBox
            ' Protection rows use 6 bytes each: two 16-bit words at offsets 0 and 2, and a flag
            ' byte at offset 4 whose bits 0 and 1 feed two ComboBoxes; byte 5 is not read.
            ' Thirty-two rows from 5252 span 192 bytes and end at 5443, just before the 5444 base
            ' of the second loader.
            Dim tmpAddress As Integer = 5252
            Dim tmpStr As String
            Dim grp As GroupBox
            For i As Integer = 0 To 32 - 1 Step 1
                ' A row is loaded only when its index is below inputCount and the character at the
                ' same position in IEC104ProtectionRowsEnableDisableTable is "1"; skipped rows
                ' keep what their controls held. With inputCount 20, rows 20 to 31 are skipped
                ' even where the table holds "1".
                If ((i < inputCount) And IEC104ProtectionRowsEnableDisableTable.Substring(i, 1) = "1") Then
                    tmpStr = "grpBoxProtectionRow" & i.ToString
                    grp = CType(TabPg_Protection.Controls.Find(tmpStr, False)(0), GroupBox)

                    NUD = CType(grp.Controls(1), NumericUpDown)
                    NUD.Value = bytesToInt(DK411_ConfigBuffer(tmpAddress + i * 6 + 0), DK411_ConfigBuffer(tmpAddress + i * 6 + 0 + 1))

                    NUD = CType(grp.Controls(2), NumericUpDown)
                    NUD.Value = bytesToInt(DK411_ConfigBuffer(tmpAddress + i * 6 + 2), DK411_ConfigBuffer(tmpAddress + i * 6 + 2 + 1))

                    cmbbx = CType(grp.Controls(3), ComboBox)
                    ' Bit 0 of the flag byte selects index 0 or 1 here, and bit 1 does the same
                    ' for the next ComboBox; a byte of &H2 gives indexes 0 and 1.
                    cmbbx.SelectedIndex = (DK411_ConfigBuffer(tmpAddress + i * 6 + 4) And &H1)

                    cmbbx = CType(grp.Controls(4), ComboBox)
                    cmbbx.SelectedIndex = ((DK411_ConfigBuffer(tmpAddress + i * 6 + 4) >> 1) And &H1)
                End If
            Next
        Catch ex As Exception
#If Not GISUseExceptionMsgBox = 0 Then
            MessageBox.Show("frmGlobalMain_OG0201/SetIEC104ProtectionControlsConfig1" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
#End If
        End Try
    End Sub '// SetIEC104ProtectionControlsConfig1()

    ' Set config 2: inputs applied 33~64
    Private Sub SetIEC104ProtectionControlsConfig2()
        Try
            Dim NUD As New NumericUpDown
            Dim cmbbx As New ComboBox
            ' The buffer address is computed from i starting at 5444, but the enable-table
            ' position and the group box name both add 32. So loop index 5 reads bytes 5474 to
            ' 5478 into grpBoxProtectionRow37 when table character 37 is "1". Unlike the first
            ' loader, this one does not check inputCount.
            Dim tmpAddress As Integer = 5444
            Dim tmpStr As String
            Dim grp As GroupBox
            For i As Integer = 0 To 32 - 1 Step 1
                If (IEC104ProtectionRowsEnableDisableTable.Substring(i + 32, 1) = "1") Then
                    tmpStr = "grpBoxProtectionRow" & (i + 32).ToString
                    grp = CType(TabPg_Protection.Controls.Find(tmpStr, False)(0), GroupBox)

                    NUD = CType(grp.Controls(1), NumericUpDown)
                    NUD.Value = bytesToInt(DK411_ConfigBuffer(tmpAddress + i * 6 + 0), DK411_ConfigBuffer(tmpAddress + i * 6 + 0 + 1))

                    NUD = CType(grp.Controls(2), NumericUpDown)
                    NUD.Value = bytesToInt(DK411_ConfigBuffer(tmpAddress + i * 6 + 2), DK411_ConfigBuffer(tmpAddress + i * 6 + 2 + 1))

                    cmbbx = CType(grp.Controls(3), ComboBox)
                    cmbbx.SelectedIndex = (DK411_ConfigBuffer(tmpAddress + i * 6 + 4) And &H1)

                    cmbbx = CType(grp.Controls(4), ComboBox)
                    cmbbx.SelectedIndex = ((DK411_ConfigBuffer(tmpAddress + i * 6 + 4) >> 1) And &H1)
                End If
            Next
        Catch ex As Exception
#If Not GISUseExceptionMsgBox = 0 Then
            MessageBox.Show("frmGlobalMain_OG0201/SetIEC104ProtectionControlsConfig2" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
#End If
        End Try
    End Sub '// SetIEC104ProtectionControlsConfig2()

    ' Set config 3: inputs applied 65~128
    Private Sub SetIEC104ProtectionControlsConfig3()
        Try
            Dim NUD As New NumericUpDown
            Dim cmbbx As New ComboBox
            ' Sixty-four rows from 5764 span 384 bytes and end at 6147, just before the 6148 base
            ' of the command table. Rows are named and gated from position 64 onward, so the
            ' enable table needs at least 128 characters for this loop to finish.
            Dim tmpAddress As Integer = 5764
            Dim tmpStr As String
            Dim grp As GroupBox
            For i As Integer = 0 To 64 - 1
                If (IEC104ProtectionRowsEnableDisableTable.Substring(i + 64, 1) = "1") Then
                    tmpStr = "grpBoxProtectionRow" & (i + 64).ToString
                    grp = CType(TabPg_Protection.Controls.Find(tmpStr, False)(0), GroupBox)

                    NUD = CType(grp.Controls(1), NumericUpDown)
                    NUD.Value = bytesToInt(DK411_ConfigBuffer(tmpAddress + i * 6 + 0), DK411_ConfigBuffer(tmpAddress + i * 6 + 0 + 1))

                    NUD = CType(grp.Controls(2), NumericUpDown)
                    NUD.Value = bytesToInt(DK411_ConfigBuffer(tmpAddress + i * 6 + 2), DK411_ConfigBuffer(tmpAddress + i * 6 + 2 + 1))

                    cmbbx = CType(grp.Controls(3), ComboBox)
                    cmbbx.SelectedIndex = (DK411_ConfigBuffer(tmpAddress + i * 6 + 4) And &H1)

                    cmbbx = CType(grp.Controls(4), ComboBox)
                    cmbbx.SelectedIndex = ((DK411_ConfigBuffer(tmpAddress + i * 6 + 4) >> 1) And &H1)
                End If
            Next
        Catch ex As Exception
#If Not GISUseExceptionMsgBox = 0 Then
            MessageBox.Show("frmGlobalMain_OG0201/SetIEC104ProtectionControlsConfig3" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
#End If
        End Try
    End Sub '// SetIEC104ProtectionControlsConfig3()

    ' Set config 4: for outputs
    Private Sub SetIEC104ProtectionControlsConfig4()
        Try
            Dim NUD As New NumericUpDown
            Dim cmbbx As New ComboBox
            ' Output rows are gated only by outputCount, not by the enable table, and go to group
            ' boxes numbered from 128; output 0 goes to grpBoxProtectionRow128 and reads bytes
            ' 6276 to 6280.
            Dim tmpAddress As Integer = 6276
            Dim tmpStr As String
            Dim grp As GroupBox
            For i As Integer = 0 To 32 - 1
                If (i < outputCount) Then
                    tmpStr = "grpBoxProtectionRow" & (i + 128).ToString
                    grp = CType(TabPg_Protection.Controls.Find(tmpStr, False)(0), GroupBox)

                    NUD = CType(grp.Controls(1), NumericUpDown)
                    NUD.Value = bytesToInt(DK411_ConfigBuffer(tmpAddress + i * 6 + 0), DK411_ConfigBuffer(tmpAddress + i * 6 + 0 + 1))

                    NUD = CType(grp.Controls(2), NumericUpDown)
                    NUD.Value = bytesToInt(DK411_ConfigBuffer(tmpAddress + i * 6 + 2), DK411_ConfigBuffer(tmpAddress + i * 6 + 2 + 1))

                    cmbbx = CType(grp.Controls(3), ComboBox)
                    cmbbx.SelectedIndex = (DK411_ConfigBuffer(tmpAddress + i * 6 + 4) And &H1)

                    cmbbx = CType(grp.Controls(4), ComboBox)
                    cmbbx.SelectedIndex = ((DK411_ConfigBuffer(tmpAddress + i * 6 + 4) >> 1) And &H1)
                End If
            Next
        Catch ex As Exception
#If Not GISUseExceptionMsgBox = 0 Then
            MessageBox.Show("frmGlobalMain_OG0201/SetIEC104ProtectionControlsConfig4" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
#End If
        End Try
    End Sub '// SetIEC104ProtectionControlsConfig4()

    ' SetIEC104ExtraControls()
    Private Sub SetIEC104ExtraControls()
        Try
            Dim NUD As New NumericUpDown
            Dim cmbbx As New ComboBox
            ' Extra rows use the same 6-byte layout as protection rows and start at 5636, the
            ' address where the 32 rows of the second protection loader end. Every entry in
            ' arrIEC104ExtraRows is loaded, with no enable check.
            Dim tmpAddress As Integer = 5636
            Dim tmpStr As String
            Dim grp As GroupBox
            For i As Integer = 0 To arrIEC104ExtraRows.Length - 1 Step 1
                tmpStr = "grpBoxExtraRow" & i.ToString
                grp = CType(TabPg_Extra.Controls.Find(tmpStr, False)(0), GroupBox)
                ' Address
                NUD = CType(grp.Controls(1), NumericUpDown)
                NUD.Value = bytesToInt(DK411_ConfigBuffer(tmpAddress + i * 6 + 0), DK411_ConfigBuffer(tmpAddress + i * 6 + 0 + 1))

                NUD = CType(grp.Controls(2), NumericUpDown)
                NUD.Value = bytesToInt(DK411_ConfigBuffer(tmpAddress + i * 6 + 2), DK411_ConfigBuffer(tmpAddress + i * 6 + 2 + 1))

                cmbbx = CType(grp.Controls(3), ComboBox)
                cmbbx.SelectedIndex = (DK411_ConfigBuffer(tmpAddress + i * 6 + 4) And &H1)

                cmbbx = CType(grp.Controls(4), ComboBox)
                cmbbx.SelectedIndex = ((DK411_ConfigBuffer(tmpAddress + i * 6 + 4) >> 1) And &H1)
            Next
        Catch ex As Exception
#If Not GISUseExceptionMsgBox = 0 Then
            MessageBox.Show("frmGlobalMain_OG0201/SetIEC104ExtraControls" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
#End If
        End Try
    End Sub '// SetIEC104ExtraControls()

    ' SetIEC104CommandControls()
    Private Sub SetIEC104CommandControls()
        Try
            Dim NUD As New NumericUpDown
            Dim cmbbx As New ComboBox
            ' Command rows use the same 6-byte stride, so row i starts at 6148 + 6*i, but only bit
            ' 0 of the flag byte is read, into a single ComboBox; the row count comes from
            ' arrIEC104CommandRows.
            Dim tmpAddress As Integer = 6148
            Dim tmpStr As String
            Dim grp As GroupBox
            For i As Integer = 0 To arrIEC104CommandRows.Length - 1 Step 1
                tmpStr = "grpBoxCommandRow" & i.ToString
                grp = CType(TabPg_Command.Controls.Find(tmpStr, False)(0), GroupBox)
                ' Address
                NUD = CType(grp.Controls(1), NumericUpDown)
                NUD.Value = bytesToInt(DK411_ConfigBuffer(tmpAddress + i * 6 + 0), DK411_ConfigBuffer(tmpAddress + i * 6 + 0 + 1))

                NUD = CType(grp.Controls(2), NumericUpDown)
                NUD.Value = bytesToInt(DK411_ConfigBuffer(tmpAddress + i * 6 + 2), DK411_ConfigBuffer(tmpAddress + i * 6 + 2 + 1))

                cmbbx = CType(grp.Controls(3), ComboBox)
                cmbbx.SelectedIndex = (DK411_ConfigBuffer(tmpAddress + i * 6 + 4) And &H1)
            Next
        Catch ex As Exception
#If Not GISUseExceptionMsgBox = 0 Then
            MessageBox.Show("frmGlobalMain_OG0201/SetIEC104CommandControls" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
#End If
        End Try
    End Sub '// SetIEC104CommandControls()

    '===============================================================================
    Private Sub SetProcGUIComp()
        ' Every section receives the same protectionFunctionParamGroup, which each loader adds to
        ' its own fixed addresses, so changing that one value moves every section's reads by the
        ' same amount.
        Try
            SetProcGUIComp_PhsOverCurr(protectionFunctionParamGroup)
            SetProcGUIComp_NegSeqOverCurr(protectionFunctionParamGroup)
            SetProcGUIComp_BrokenCond(protectionFunctionParamGroup)

            SetProcGUIComp_EarthFault(protectionFunctionParamGroup)
            SetProcGUIComp_CircuitBrFail(protectionFunctionParamGroup)
            SetProcGUIComp_AutoReclose(protectionFunctionParamGroup)

            SetProcGUIComp_ColdLoadPickup(protectionFunctionParamGroup)
            SetProcGUIComp_CurrentTrafoSupervision(protectionFunctionParamGroup)
            SetProcGUIComp_UnderFrequency(protectionFunctionParamGroup)

            SetProcGUI_ThermalOverload(protectionFunctionParamGroup)
            SetProcGUI_VoltageProtection(protectionFunctionParamGroup)              '//27/59  Under/Over Voltage
            SetProcGUI_NegativeSeqOverVoltage(protectionFunctionParamGroup)
            SetProcGUI_60FL_VT_Supervision(protectionFunctionParamGroup)        '//60FL - voltage plausability check
            SetProcGUI_67N_IEF(protectionFunctionParamGroup)
        Catch ex As Exception
#If Not GISUseExceptionMsgBox = 0 Then
            MessageBox.Show("frmGlobalMain_OG0201/SetProcGUIComp" & vbCrLf & _
                ex.Message, MsgBxPrgTitleStr, _
                MessageBoxButtons.OK, MessageBoxIcon.Error)
#End If
        End Try
    End Sub

    Private Sub SetProcGUIComp_PhsOverCurr(ByVal paramGroupOffset As Integer)
        Try
            Dim idx As Integer
            Dim tmpResult As Integer
            ' The phase over-current block is 29 consecutive 16-bit words, from byte 2104 to byte
            ' 2161, each shifted by paramGroupOffset; with an offset of 0 the first word is bytes
            ' 2104 and 2105.
            idx = 2104 + paramGroupOffset
            tmpResult = bytesToInt(DK411_ConfigBuffer(idx), DK411_ConfigBuffer(idx + 1))
            ' A word used as a ComboBox index must be below that list's item count; a stored value
            ' past the end throws ArgumentOutOfRangeException, and loading stops at this field.
            CmbBx_PF_PhsOvCurr_Fnc_A.SelectedIndex = tmpResult

            idx = 2106 + paramGroupOffset
            tmpResult = bytesToInt(DK411_ConfigBuffer(idx), DK411_ConfigBuffer(idx + 1))
            CmbBx_PF_PhsOvCurr_Drct_A.SelectedIndex = tmpResult

            '//current settings
            '//----------------------------------------
            idx = 2108 + paramGroupOffset
            tmpResult = bytesToInt(DK411_ConfigBuffer(idx), DK411_ConfigBuffer(idx + 1))
            ' Dividing by the Decimal literal 100D makes the result Decimal, so a stored 150 shows
            ' as 1.50. The control's Minimum to Maximum range must hold the scaled value, or
            ' setting Value throws and the rest of the block is skipped.
            NumUpDwn_PhO_CurrIN.Value = tmpResult / 100D   '// x/In

            '//O/C
            idx = 2110 + paramGroupOffset
            tmpResult = bytesToInt(DK411_ConfigBuffer(idx), DK411_ConfigBuffer(idx + 1))
            NumericUpDown1.Value = tmpResult / 100D

            idx = 2112 + paramGroupOffset
            tmpResult = bytesToInt(DK411_ConfigBuffer(idx), DK411_ConfigBuffer(idx + 1))
            ' This word and the word at 2132 are divided by 1000 instead of 100, which gives three
            ' decimal places: a stored 250 shows as 0.250.
            NumericUpDown2.Value = tmpResult / 1000D

            idx = 2114 + paramGroupOffset
            tmpResult = bytesToInt(DK411_ConfigBuffer(idx), DK411_ConfigBuffer(idx + 1))
            NumericUpDown3.Value = tmpResult / 100D

            '//S/C
            idx = 2116 + paramGroupOffset
            tmpResult = bytesToInt(DK411_ConfigBuffer(idx), DK411_ConfigBuffer(idx + 1))
            NumericUpDown4.Value = tmpResult / 100D

            idx = 2118 + paramGroupOffset
            tmpResult = bytesToInt(DK411_ConfigBuffer(idx), DK411_ConfigBuffer(idx + 1))
            NumericUpDown5.Value = tmpResult / 100D

            idx = 2120 + paramGroupOffset
            tmpResult = bytesToInt(DK411_ConfigBuffer(idx), DK411_ConfigBuffer(idx + 1))
            ComboBox2.SelectedIndex = tmpResult

            idx = 2122 + paramGroupOffset
            tmpResult = bytesToInt(DK411_ConfigBuffer(idx), DK411_ConfigBuffer(idx + 1))
            NumericUpDown6.Value = tmpResult / 100D

            idx = 2124 + paramGroupOffset
            tmpResult = bytesToInt(DK411_ConfigBuffer(idx), DK411_ConfigBuffer(idx + 1))
            ComboBox4.SelectedIndex = tmpResult

            idx = 2126 + paramGroupOffset
            tmpResult = bytesToInt(DK411_ConfigBuffer(idx), DK411_ConfigBuffer(idx + 1))
            ComboBox3.SelectedIndex = tmpResult

            '//E/F
            idx = 2128 + paramGroupOffset
            tmpResult = bytesToInt(DK411_ConfigBuffer(idx), DK411_ConfigBuffer(idx + 1))
            NumericUpDown13.Value = tmpResult / 100D

            idx = 2130 + paramGroupOffset
            tmpResult = bytesToInt(DK411_ConfigBuffer(idx), DK411_ConfigBuffer(idx + 1))
            NumericUpDown12.Value = tmpResult / 100D

            idx = 2132 + paramGroupOffset
            tmpResult = bytesToInt(DK411_ConfigBuffer(idx), DK411_ConfigBuffer(idx + 1))
            NumericUpDown11.Value = tmpResult / 1000D

            idx = 2134 + paramGroupOffset
            tmpResult = bytesToInt(DK411_ConfigBuffer(idx), DK411_ConfigBuffer(idx + 1))
            NumericUpDown10.Value = tmpResult / 100D

            idx = 2136 + paramGroupOffset
            tmpResult = bytesToInt(DK411_ConfigBuffer(idx), DK411_ConfigBuffer(idx + 1))
            NumericUpDown9.Value = tmpResult / 100D

            idx = 2138 + paramGroupOffset
            tmpResult = bytesToInt(DK411_ConfigBuffer(idx), DK411_ConfigBuffer(idx + 1))
            NumericUpDown8.Value = tmpResult / 100D

            idx = 2140 + paramGroupOffset
            tmpResult = bytesToInt(DK411_ConfigBuffer(idx), DK411_ConfigBuffer(idx + 1))
            ComboBox1.SelectedIndex = tmpResult

            idx = 2142 + paramGroupOffset
            tmpResult = bytesToInt(DK411_ConfigBuffer(idx), DK411_ConfigBuffer(idx + 1))
            NumericUpDown7.Value = tmpResult / 100D

            idx = 2144 + paramGroupOffset
            tmpResult = bytesToInt(DK411_ConfigBuffer(idx), DK411_ConfigBuffer(idx + 1))
            ComboBox7.SelectedIndex = tmpResult

            idx = 2146 + paramGroupOffset
            tmpResult = bytesToInt(DK411_ConfigBuffer(idx), DK411_ConfigBuffer(idx + 1))
            ComboBox6.SelectedIndex = tmpResult

            '//SEF
            idx = 2148 + paramGroupOffset
            tmpResult = bytesToInt(DK411_ConfigBuffer(idx), DK411_ConfigBuffer(idx + 1))
            NumericUpDown15.Value = tmpResult / 100D

            idx = 2150 + paramGroupOffset
            tmpResult = bytesToInt(DK411_ConfigBuffer(idx), DK411_ConfigBuffer(idx + 1))
            NumericUpDown14.Value = tmpResult / 100D

            idx = 2152 + paramGroupOffset
            tmpResult = bytesToInt(DK411_ConfigBuffer(idx), DK411_ConfigBuffer(idx + 1))
            ComboBox8.SelectedIndex = tmpResult

            idx = 2154 + paramGroupOffset
            tmpResult = bytesToInt(DK411_ConfigBuffer(idx), DK411_ConfigBuffer(idx + 1))
            ComboBox5.SelectedIndex = tmpResult

            idx = 2156 + paramGroupOffset
            tmpResult = bytesToInt(DK411_ConfigBuffer(idx), DK411_ConfigBuffer(idx + 1))
            NumericUpDown17.Value = tmpResult / 100D

            idx = 2158 + paramGroupOffset
            tmpResult = bytesToInt(DK411_ConfigBuffer(idx), DK411_ConfigBuffer(idx + 1))
            NumericUpDown16.Value = tmpResult / 100D

            idx = 2160 + paramGroupOffset
            tmpResult = bytesToInt(DK411_ConfigBuffer(idx), DK411_ConfigBuffer(idx + 1))
            ' The last word passes through Convert_Uint16ToInt16 before it is displayed, and
            ' unlike the other numeric words it is shown without scaling.
            tmpResult = Convert_Uint16ToInt16(tmpResult)
            NumericUpDown252.Value = tmpResult
        Catch ex As Exception
#If Not GISUseExceptionMsgBox = 0 Then
            ' The message names only the method, so an out-of-range value in any of the 29 fields
            ' is reported under this one name, without saying which field failed.
            MessageBox.Show("frmGlobalMain_OG0201/SetProcGUIComp_PhsOverCurr()" & vbCrLf & _
                ex.Message, MsgBxPrgTitleStr, _
                MessageBoxButtons.OK, MessageBoxIcon.Error)
#End If
        End Try
    End Sub

End Class
End Namespace
