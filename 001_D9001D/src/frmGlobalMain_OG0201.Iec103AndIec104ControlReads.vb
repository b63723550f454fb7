' Moves relay settings between the byte array DK411_ConfigBuffer and the form's controls, in both
' directions. The SetProcGUI_ methods read 16-bit fields at fixed offsets, shifted by a
' parameter-group offset. They decode each field with bytesToInt, scale some by 10 or 100, and
' load the result into combo boxes and numeric fields. The GetIEC103 and GetIEC104 methods go the
' other way: GetIEC103Comp and GetIEC104Comp call section writers that read control values, split
' each into two bytes with IntToByte, and pack flag combo boxes into bits of a shared byte. Row
' sections find their group boxes by name and read child controls by position, and each method
' catches its own exceptions, so a failure keeps earlier writes and skips the rest of that method.
Option Explicit On
Imports System.IO.Ports
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Threading.Thread
Namespace D9001D
Partial Public Class frmGlobalMain_OG0201
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each field takes two bytes, so the three fields sit at 2460, 2462 and 2464 past
    ''' paramGroupOffset, which picks the parameter group whose copy is shown. An out-of-range
    ''' SelectedIndex or Value throws, and the remaining fields are then skipped.
    ''' </summary>
    Private Sub SetProcGUI_NegativeSeqOverVoltage(ByVal paramGroupOffset As Integer)
        Try
            Dim offset As Integer
            Dim convertBuff As Integer
            offset = 2460 + paramGroupOffset
            ' bytesToInt joins the two bytes at offset and offset+1 into one value, and the same
            ' pattern repeats for every field below.
            convertBuff = bytesToInt(DK411_ConfigBuffer(offset), DK411_ConfigBuffer(offset + 1))
            ' The raw stored number is used directly as the list index, so it must be below the
            ' combo box's item count.
            Me.ComboBox117.SelectedIndex = convertBuff
            offset = 2462 + paramGroupOffset
            convertBuff = bytesToInt(DK411_ConfigBuffer(offset), DK411_ConfigBuffer(offset + 1))
            NumericUpDown246.Value = convertBuff
            offset = 2464 + paramGroupOffset
            convertBuff = bytesToInt(DK411_ConfigBuffer(offset), DK411_ConfigBuffer(offset + 1))
            ' The field is stored in hundredths, so a raw 250 shows as 2.50. CDec makes the
            ' division happen in Decimal, which keeps the fraction exact.
            NumericUpDown247.Value = CDec(convertBuff) / 100
        Catch ex As Exception
            If False Then
                MessageBox.Show("frmGlobalMain_OG0201/SetProcGUI_NegativeSeqOverVoltage()" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Three two-byte fields sit at 2594, 2596 and 2598 past the group offset. The first two are in
    ''' tenths and the last is in hundredths.
    ''' </summary>
    Private Sub SetProcGUI_60FL_VT_Supervision(ByVal paramGroupOffset As Integer)
        Try
            Dim offset As Integer
            Dim convertBuff As Integer
            offset = 2594 + paramGroupOffset
            convertBuff = bytesToInt(DK411_ConfigBuffer(offset), DK411_ConfigBuffer(offset + 1))
            ' A raw 125 divided by 10 shows as 12.5.
            NumericUpDown287.Value = CDec(convertBuff) / 10
            offset = 2596 + paramGroupOffset
            convertBuff = bytesToInt(DK411_ConfigBuffer(offset), DK411_ConfigBuffer(offset + 1))
            NumericUpDown285.Value = CDec(convertBuff) / 10
            offset = 2598 + paramGroupOffset
            convertBuff = bytesToInt(DK411_ConfigBuffer(offset), DK411_ConfigBuffer(offset + 1))
            NumericUpDown286.Value = CDec(convertBuff) / 100
        Catch ex As Exception
            If False Then
                MessageBox.Show("frmGlobalMain_OG0201/SetProcGUI_60FL_VT_Supervision()" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Reads ten consecutive two-byte fields from 2342 to 2360 past the group offset. Two of them
    ''' are shown as two-item combo boxes, and the rest as numeric fields in whole units or
    ''' hundredths.
    ''' </summary>
    Private Sub SetProcGUI_67N_IEF(ByVal paramGroupOffset As Integer)
        Try
            Dim offset As Integer
            Dim convertBuff As Integer
            offset = 2342 + paramGroupOffset
            convertBuff = bytesToInt(DK411_ConfigBuffer(offset), DK411_ConfigBuffer(offset + 1))
            ' Only a raw 0 selects index 0. Any nonzero value, such as 1 or 5, selects index 1, so
            ' this field never raises an index error.
            If convertBuff = 0 Then
                ComboBox9.SelectedIndex = 0
            Else
                ComboBox9.SelectedIndex = 1

            End If
            offset = 2344 + paramGroupOffset
            convertBuff = bytesToInt(DK411_ConfigBuffer(offset), DK411_ConfigBuffer(offset + 1))
            NumericUpDown20.Value = CDec(convertBuff) / 100
            offset = 2346 + paramGroupOffset
            convertBuff = bytesToInt(DK411_ConfigBuffer(offset), DK411_ConfigBuffer(offset + 1))
            ' This field is stored as a whole number, with no scaling.
            NumericUpDown21.Value = convertBuff
            offset = 2348 + paramGroupOffset
            convertBuff = bytesToInt(DK411_ConfigBuffer(offset), DK411_ConfigBuffer(offset + 1))
            NumericUpDown18.Value = CDec(convertBuff) / 100
            offset = 2350 + paramGroupOffset
            convertBuff = bytesToInt(DK411_ConfigBuffer(offset), DK411_ConfigBuffer(offset + 1))
            NumericUpDown19.Value = CDec(convertBuff) / 100
            offset = 2352 + paramGroupOffset
            convertBuff = bytesToInt(DK411_ConfigBuffer(offset), DK411_ConfigBuffer(offset + 1))
            If convertBuff = 0 Then
                ComboBox10.SelectedIndex = 0
            Else
                ComboBox10.SelectedIndex = 1
            End If
            offset = 2354 + paramGroupOffset
            convertBuff = bytesToInt(DK411_ConfigBuffer(offset), DK411_ConfigBuffer(offset + 1))
            NumericUpDown25.Value = CDec(convertBuff) / 100
            offset = 2356 + paramGroupOffset
            convertBuff = bytesToInt(DK411_ConfigBuffer(offset), DK411_ConfigBuffer(offset + 1))
            NumericUpDown22.Value = convertBuff
            offset = 2358 + paramGroupOffset
            convertBuff = bytesToInt(DK411_ConfigBuffer(offset), DK411_ConfigBuffer(offset + 1))
            NumericUpDown23.Value = CDec(convertBuff) / 100
            offset = 2360 + paramGroupOffset
            convertBuff = bytesToInt(DK411_ConfigBuffer(offset), DK411_ConfigBuffer(offset + 1))
            NumericUpDown24.Value = CDec(convertBuff) / 100
        Catch ex As Exception
            If False Then
                MessageBox.Show("frmGlobalMain_OG0201/SetProcGUI_67N_IEF()" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Writes the IEC 103 settings in three groups. Each callee catches its own exceptions, so a
    ''' failure in one group still lets the following groups run.
    ''' </summary>
    Private Sub GetIEC103Comp()
        Try
            GetIEC103CommonControls()
            GetIEC103CommandControls()
            GetIEC103ProtectionControls()
        Catch ex As Exception
            If False Then
                MessageBox.Show("frmGlobalMain_OG0201/GetIEC103Comp()" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Writes four two-byte words at 7200, 7202, 7204 and 7206. CInt rounds any fractional control
    ''' value to an integer before IntToByte splits it. Element 0 goes to offset and element 1 to
    ''' offset+1.
    ''' </summary>
    Private Sub GetIEC103CommonControls()
        Dim offset As Integer
        Dim convertBuff() As Byte
        Try
            'CA
            offset = 7200
            convertBuff = IntToByte(CInt(NumUpDwn_IEC103_CA.Value))
            DK411_ConfigBuffer(offset) = convertBuff(0)
            DK411_ConfigBuffer(offset + 1) = convertBuff(1)
            'Period
            offset = 7202
            convertBuff = IntToByte(CInt(NumUpDwn_IEC103_PER.Value))
            DK411_ConfigBuffer(offset) = convertBuff(0)
            DK411_ConfigBuffer(offset + 1) = convertBuff(1)
            'Fun
            offset = 7204
            convertBuff = IntToByte(CInt(NumUpDwn_IEC103_FUN.Value))
            DK411_ConfigBuffer(offset) = convertBuff(0)
            DK411_ConfigBuffer(offset + 1) = convertBuff(1)
            'Inf
            offset = 7206
            convertBuff = IntToByte(CInt(NumUpDwn_IEC103_INF.Value))
            DK411_ConfigBuffer(offset) = convertBuff(0)
            DK411_ConfigBuffer(offset + 1) = convertBuff(1)
        Catch ex As Exception
            If False Then
                MessageBox.Show("frmGlobalMain_OG0201/GetIEC103CommonControls()" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Each command row is a 4-byte record starting at 7172, so row i covers 7172+4i to 7172+4i+3;
    ''' for example, row 2 fills 7180 to 7183. Row 7 or higher would reach 7200, where
    ''' GetIEC103CommonControls writes.
    ''' </summary>
    Private Sub GetIEC103CommandControls()
        Dim offset As Integer
        Dim convertBuff() As Byte
        Dim numericControl As NumericUpDown
        Dim comboControl As ComboBox
        Dim countInit As Integer
        Dim countFinal As Integer
        Dim grpBoxName As String
        Dim grpBoxControl As GroupBox
        Dim i As Integer
        Try
            numericControl = New NumericUpDown
            comboControl = New ComboBox
            '-------------------------------------------------------------------
            'IEC103 Command Rows
            '-------------------------------------------------------------------
            offset = 7172

            'grpBoxCommand103Row0
            countInit = 0
            ' The row count comes from arrIEC103CommandRows, so a group box named
            ' grpBoxCommand103Row0 through RowN-1 must exist for each entry.
            countFinal = arrIEC103CommandRows.Length - 1
            For i = countInit To countFinal
                grpBoxName = "grpBoxCommand103Row" & i.ToString
                ' Find searches only the tab page's direct children. If the name is missing,
                ' indexing (0) on the empty result throws, and the remaining rows are not written.
                grpBoxControl = TabPg_Command103.Controls.Find(grpBoxName, False)(0)
                ' Children are taken by position: indexes 1 and 2 are the two numeric fields, and
                ' index 0 is not read. Reordering the group box's controls therefore changes what
                ' gets stored.
                numericControl = grpBoxControl.Controls(1)
                convertBuff = IntToByte(CInt(numericControl.Value))
                ' Bytes +0 and +1 of the record hold the first word, and +2 and +3 hold the
                ' second.
                DK411_ConfigBuffer(offset + i * 4 + 0) = convertBuff(0)
                DK411_ConfigBuffer((offset + i * 4 + 0) + 1) = convertBuff(1)
                numericControl = grpBoxControl.Controls(2)
                convertBuff = IntToByte(CInt(numericControl.Value))
                DK411_ConfigBuffer(offset + i * 4 + 2) = convertBuff(0)
                DK411_ConfigBuffer((offset + i * 4 + 2) + 1) = convertBuff(1)
            Next


        Catch ex As Exception
            If False Then
                MessageBox.Show("frmGlobalMain_OG0201/GetIEC103CommandControls()" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Writes the four protection blocks in order. Their 6-byte records fill 6788 to 6979, 6980 to
    ''' 7171, 7300 to 7683 and 7684 to 7779.
    ''' </summary>
    Private Sub GetIEC103ProtectionControls()
        Try
            GetIEC103ProtectionControlsConfig1()
            GetIEC103ProtectionControlsConfig2()
            GetIEC103ProtectionControlsConfig3()
            GetIEC103ProtectionControlsConfig4()
        Catch ex As Exception
            If False Then
                MessageBox.Show("frmGlobalMain_OG0201/GetIEC103ProtectionControls()" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Rows 0 to 31 map to records at 6788+6i. Each record holds two words at +0 and +2 and a flag
    ''' byte at +4; byte +5 is not written.
    ''' </summary>
    Private Sub GetIEC103ProtectionControlsConfig1()
        Dim offset As Integer
        Dim convertBuff() As Byte
        Dim comboBoxValue As Integer
        Dim numericControl As NumericUpDown
        Dim comboControl As ComboBox
        Dim i As Integer
        Dim enableDisable As Boolean
        Dim grpBoxName As String
        Dim grpBoxControl As GroupBox
        Try
            numericControl = New NumericUpDown
            comboControl = New ComboBox
            '-------------------------------------------------------------------
            'IEC103 Protection Rows FUNC, INF and CMD Config 1
            '-------------------------------------------------------------------
            offset = 6788
            For i = 0 To 31
                ' A row is written only when it is below MBVariable.inputCount and its character
                ' in the enable table is "1". And does not short-circuit, so Substring runs for
                ' every i, and the table needs at least 32 characters even when inputCount is
                ' smaller.
                enableDisable = (i < MBVariable.inputCount) And (MBVariable.IEC104ProtectionRowsEnableDisableTable.Substring(i, 1) = "1")
                ' A disabled row leaves its six bytes unchanged.
                If (enableDisable) Then


                    'grpBoxProtection103Row0
                    grpBoxName = "grpBoxProtection103Row" & i.ToString
                    grpBoxControl = TabPg_Protection103.Controls.Find(grpBoxName, False)(0)
                    numericControl = grpBoxControl.Controls(1)
                    convertBuff = IntToByte(CInt(numericControl.Value))
                    DK411_ConfigBuffer(offset + i * 6 + 0) = convertBuff(0)
                    DK411_ConfigBuffer((offset + i * 6 + 0) + 1) = convertBuff(1)
                    numericControl = grpBoxControl.Controls(2)
                    convertBuff = IntToByte(CInt(numericControl.Value))
                    DK411_ConfigBuffer(offset + i * 6 + 2) = convertBuff(0)
                    DK411_ConfigBuffer((offset + i * 6 + 2) + 1) = convertBuff(1)
                    comboControl = grpBoxControl.Controls(3)
                    comboBoxValue = comboControl.SelectedIndex
                    ' Clears bit 0 and sets it from the combo index, leaving bits 1 to 7 as they
                    ' were. The index must be 0 or 1: a larger index spills into higher bits, and
                    ' -1 makes the result negative, which cannot be stored back as a Byte.
                    DK411_ConfigBuffer(offset + i * 6 + 4) = (DK411_ConfigBuffer(offset + i * 6 + 4) And &HFE) Or (comboBoxValue)
                    comboControl = grpBoxControl.Controls(4)
                    comboBoxValue = comboControl.SelectedIndex
                    ' Replaces bit 1 the same way. For example, a flag byte of &H00 with both
                    ' combos at index 1 becomes &H01 after the first step and &H03 after this one.
                    DK411_ConfigBuffer(offset + i * 6 + 4) = (DK411_ConfigBuffer(offset + i * 6 + 4) And &HFD) Or (comboBoxValue << 1)
                Else

                End If
            Next
        Catch ex As Exception
            If False Then
                MessageBox.Show("frmGlobalMain_OG0201/GetIEC103ProtectionControlsConfig1()" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Covers rows 32 to 63. Loop index i selects records at 6980+6i and enable-table characters 32
    ''' to 63, while the group box name uses i+32. This block has no inputCount check.
    ''' </summary>
    Private Sub GetIEC103ProtectionControlsConfig2()
        Dim offset As Integer
        Dim convertBuff() As Byte
        Dim comboBoxValue As Integer
        Dim numericControl As NumericUpDown
        Dim comboControl As ComboBox
        Dim i As Integer
        Dim enableDisable As Boolean
        Dim grpBoxName As String
        Dim grpBoxControl As GroupBox
        Try
            numericControl = New NumericUpDown
            comboControl = New ComboBox
            '-------------------------------------------------------------------
            'IEC103 Protection Rows FUNC, INF and CMD Config 2
            '-------------------------------------------------------------------
            offset = 6980
            For i = 0 To 31
                ' The enable table must have at least 64 characters for this loop to finish.
                enableDisable = (MBVariable.IEC104ProtectionRowsEnableDisableTable.Substring(i + 32, 1) = "1")
                If (enableDisable) Then
                    'grpBoxProtection103Row32
                    grpBoxName = "grpBoxProtection103Row" & (i + 32).ToString
                    grpBoxControl = TabPg_Protection103.Controls.Find(grpBoxName, False)(0)
                    numericControl = grpBoxControl.Controls(1)
                    convertBuff = IntToByte(CInt(numericControl.Value))
                    DK411_ConfigBuffer(offset + i * 6 + 0) = convertBuff(0)
                    DK411_ConfigBuffer((offset + i * 6 + 0) + 1) = convertBuff(1)
                    numericControl = grpBoxControl.Controls(2)
                    convertBuff = IntToByte(CInt(numericControl.Value))
                    DK411_ConfigBuffer(offset + i * 6 + 2) = convertBuff(0)
                    DK411_ConfigBuffer((offset + i * 6 + 2) + 1) = convertBuff(1)
                    comboControl = grpBoxControl.Controls(3)
                    comboBoxValue = comboControl.SelectedIndex
                    DK411_ConfigBuffer(offset + i * 6 + 4) = (DK411_ConfigBuffer(offset + i * 6 + 4) And &HFE) Or (comboBoxValue)
                    comboControl = grpBoxControl.Controls(4)
                    comboBoxValue = comboControl.SelectedIndex
                    DK411_ConfigBuffer(offset + i * 6 + 4) = (DK411_ConfigBuffer(offset + i * 6 + 4) And &HFD) Or (comboBoxValue << 1)
                Else

                End If
            Next
        Catch ex As Exception
            If False Then
                MessageBox.Show("frmGlobalMain_OG0201/GetIEC103ProtectionControlsConfig2()" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Covers rows 64 to 127, using records at 7300+6i and enable-table characters 64 to 127. The
    ''' block ends at 7683, just before the block written by config 4.
    ''' </summary>
    Private Sub GetIEC103ProtectionControlsConfig3()
        Dim offset As Integer
        Dim convertBuff() As Byte
        Dim comboBoxValue As Integer
        Dim numericControl As NumericUpDown
        Dim comboControl As ComboBox
        Dim i As Integer
        Dim enableDisable As Boolean
        Dim grpBoxName As String
        Dim grpBoxControl As GroupBox
        Try
            numericControl = New NumericUpDown
            comboControl = New ComboBox
            '-------------------------------------------------------------------
            'IEC103 Protection Rows FUNC, INF and CMD Config 3
            '-------------------------------------------------------------------
            offset = 7300
            For i = 0 To 63
                ' The enable table must have at least 128 characters for this loop to finish.
                enableDisable = (MBVariable.IEC104ProtectionRowsEnableDisableTable.Substring(i + 64, 1) = "1")
                If (enableDisable) Then
                    'grpBoxProtection103Row64
                    grpBoxName = "grpBoxProtection103Row" & (i + 64).ToString
                    grpBoxControl = TabPg_Protection103.Controls.Find(grpBoxName, False)(0)
                    numericControl = grpBoxControl.Controls(1)
                    convertBuff = IntToByte(CInt(numericControl.Value))
                    DK411_ConfigBuffer(offset + i * 6 + 0) = convertBuff(0)
                    DK411_ConfigBuffer((offset + i * 6 + 0) + 1) = convertBuff(1)
                    numericControl = grpBoxControl.Controls(2)
                    convertBuff = IntToByte(CInt(numericControl.Value))
                    DK411_ConfigBuffer(offset + i * 6 + 2) = convertBuff(0)
                    DK411_ConfigBuffer((offset + i * 6 + 2) + 1) = convertBuff(1)
                    comboControl = grpBoxControl.Controls(3)
                    comboBoxValue = comboControl.SelectedIndex
                    DK411_ConfigBuffer(offset + i * 6 + 4) = (DK411_ConfigBuffer(offset + i * 6 + 4) And &HFE) Or (comboBoxValue)
                    comboControl = grpBoxControl.Controls(4)
                    comboBoxValue = comboControl.SelectedIndex
                    DK411_ConfigBuffer(offset + i * 6 + 4) = (DK411_ConfigBuffer(offset + i * 6 + 4) And &HFD) Or (comboBoxValue << 1)
                Else

                End If
            Next
        Catch ex As Exception
            If False Then
                MessageBox.Show("frmGlobalMain_OG0201/GetIEC103ProtectionControlsConfig3()" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Covers rows 128 to 143 at 7684+6i, gated only by MBVariable.outputCount and not by the
    ''' enable table. With an outputCount of 4, rows 128 to 131 are written and the other records
    ''' keep their bytes.
    ''' </summary>
    Private Sub GetIEC103ProtectionControlsConfig4()
        Dim offset As Integer
        Dim convertBuff() As Byte
        Dim comboBoxValue As Integer
        Dim numericControl As NumericUpDown
        Dim comboControl As ComboBox
        Dim i As Integer
        Dim enableDisable As Boolean
        Dim grpBoxName As String
        Dim grpBoxControl As GroupBox
        Try
            numericControl = New NumericUpDown
            comboControl = New ComboBox
            '-------------------------------------------------------------------
            'IEC103 Protection Rows FUNC, INF and CMD Config 4
            '-------------------------------------------------------------------
            offset = 7684
            For i = 0 To 15
                enableDisable = i < MBVariable.outputCount
                If (enableDisable) Then
                    'grpBoxProtection103Row128
                    grpBoxName = "grpBoxProtection103Row" & (i + 128).ToString
                    grpBoxControl = TabPg_Protection103.Controls.Find(grpBoxName, False)(0)
                    numericControl = grpBoxControl.Controls(1)
                    convertBuff = IntToByte(CInt(numericControl.Value))
                    DK411_ConfigBuffer(offset + i * 6 + 0) = convertBuff(0)
                    DK411_ConfigBuffer((offset + i * 6 + 0) + 1) = convertBuff(1)
                    numericControl = grpBoxControl.Controls(2)
                    convertBuff = IntToByte(CInt(numericControl.Value))
                    DK411_ConfigBuffer(offset + i * 6 + 2) = convertBuff(0)
                    DK411_ConfigBuffer((offset + i * 6 + 2) + 1) = convertBuff(1)
                    comboControl = grpBoxControl.Controls(3)
                    comboBoxValue = comboControl.SelectedIndex
                    DK411_ConfigBuffer(offset + i * 6 + 4) = (DK411_ConfigBuffer(offset + i * 6 + 4) And &HFE) Or (comboBoxValue)
                    comboControl = grpBoxControl.Controls(4)
                    comboBoxValue = comboControl.SelectedIndex
                    DK411_ConfigBuffer(offset + i * 6 + 4) = (DK411_ConfigBuffer(offset + i * 6 + 4) And &HFD) Or (comboBoxValue << 1)
                Else

                End If
            Next
        Catch ex As Exception
            If False Then
                MessageBox.Show("frmGlobalMain_OG0201/GetIEC103ProtectionControlsConfig4()" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Writes the IEC 104 sections in this order. The shown callees each catch their own
    ''' exceptions, so one failing section does not stop the next.
    ''' </summary>
    Private Sub GetIEC104Comp()
        Try
            GetIEC104CommonControls()
            GetIEC104MeasurementControls()
            GetIEC104ProtectionControls()
            GetIEC104ExtraControls()
            GetIEC104CommandControls()
        Catch ex As Exception
            If False Then
                MessageBox.Show("frmGlobalMain_OG0201/GetIEC104Comp()" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Writes six two-byte words at 6660 to 6670, then one packed byte at 6672. Byte 6673 is not
    ''' written here.
    ''' </summary>
    Private Sub GetIEC104CommonControls()
        Dim offset As Integer
        Dim convertBuff() As Byte
        Dim timeVal As Integer
        Try
            'CA2
            offset = 6660
            ' CInt rounds the control value to an integer before IntToByte splits it into the pair
            ' stored below.
            convertBuff = IntToByte(CInt(NumUpDwn_IEC104_CA2.Value))
            DK411_ConfigBuffer(offset) = convertBuff(0)
            DK411_ConfigBuffer(offset + 1) = convertBuff(1)
            'CA1
            offset = 6662
            convertBuff = IntToByte(CInt(NumUpDwn_IEC104_CA1.Value))
            DK411_ConfigBuffer(offset) = convertBuff(0)
            DK411_ConfigBuffer(offset + 1) = convertBuff(1)
            'IOA3
            offset = 6664
            convertBuff = IntToByte(CInt(NumUpDwn_IEC104_IOA3.Value))
            DK411_ConfigBuffer(offset) = convertBuff(0)
            DK411_ConfigBuffer(offset + 1) = convertBuff(1)
            'Period
            offset = 6666
            convertBuff = IntToByte(CInt(NumUpDwn_IEC104_Period.Value))
            DK411_ConfigBuffer(offset) = convertBuff(0)
            DK411_ConfigBuffer(offset + 1) = convertBuff(1)
            'DeadBand
            offset = 6668
            convertBuff = IntToByte(CInt(NumUpDwn_IEC104_DeadBand.Value))
            DK411_ConfigBuffer(offset) = convertBuff(0)
            DK411_ConfigBuffer(offset + 1) = convertBuff(1)
            'SboTimeout
            offset = 6670
            convertBuff = IntToByte(CInt(NumUpDwn_IEC104_SboTimeout.Value))
            DK411_ConfigBuffer(offset) = convertBuff(0)
            DK411_ConfigBuffer(offset + 1) = convertBuff(1)
            'TimeType | TimeTag
            offset = 6672
            ' TimeType goes in bits 2 and up, and TimeTag in bits 0 and 1. For example, TimeType
            ' index 1 and TimeTag index 2 give (1 << 2) Or 2 = 6. A TimeTag index of 4 or more
            ' would overlap TimeType's bits.
            timeVal = (CmbBx_IEC104_TimeType.SelectedIndex << 2) Or CmbBx_IEC104_TimeTag.SelectedIndex
            ' CByte throws if the result is negative or above 255, for instance when TimeType has
            ' no selection (-1).
            DK411_ConfigBuffer(offset) = CByte(timeVal)
        Catch ex As Exception
            If False Then
                MessageBox.Show("frmGlobalMain_OG0201/GetIEC104CommonControls()" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Each measurement row is a 10-byte record at 4740+10i, so row 3 starts at 4770. Words go to
    ''' +0, +2, +4 and +6, and flags go into byte +8. Byte +9 is not written, and the row count
    ''' comes from arrIEC104MeasurementRows.
    ''' </summary>
    Private Sub GetIEC104MeasurementControls()
        Dim offset As Integer
        Dim convertBuff() As Byte
        Dim comboBoxValue As Integer
        Dim numericControl As NumericUpDown
        Dim comboControl As ComboBox
        Dim countInit As Integer
        Dim countFinal As Integer
        Dim grpBoxName As String
        Dim grpBoxControl As GroupBox
        Dim i As Integer
        Try
            numericControl = New NumericUpDown
            comboControl = New ComboBox
            '-------------------------------------------------------------------
            'IEC104 Measurement Rows
            '-------------------------------------------------------------------
            offset = 4740

            'grpBoxMeasurementRow0
            countInit = 0
            countFinal = arrIEC104MeasurementRows.Length - 1
            For i = countInit To countFinal
                grpBoxName = "grpBoxMeasurementRow" & i.ToString
                ' If the named group box is missing, the (0) index throws, and this row and all
                ' later rows stay unwritten.
                grpBoxControl = TabPg_Measurement.Controls.Find(grpBoxName, False)(0)
                numericControl = grpBoxControl.Controls(1)
                convertBuff = IntToByte(CInt(numericControl.Value))
                DK411_ConfigBuffer(offset + i * 10 + 0) = convertBuff(0)
                DK411_ConfigBuffer((offset + i * 10 + 0) + 1) = convertBuff(1)
                numericControl = grpBoxControl.Controls(2)
                convertBuff = IntToByte(CInt(numericControl.Value))
                DK411_ConfigBuffer(offset + i * 10 + 2) = convertBuff(0)
                DK411_ConfigBuffer((offset + i * 10 + 2) + 1) = convertBuff(1)
                ' Child 3 goes to +6 and child 4 to +4, so the word order in the record does not
                ' follow the control order.
                numericControl = grpBoxControl.Controls(3)
                convertBuff = IntToByte(CInt(numericControl.Value))
                DK411_ConfigBuffer(offset + i * 10 + 6) = convertBuff(0)
                DK411_ConfigBuffer((offset + i * 10 + 6) + 1) = convertBuff(1)
                numericControl = grpBoxControl.Controls(4)
                convertBuff = IntToByte(CInt(numericControl.Value))
                DK411_ConfigBuffer(offset + i * 10 + 4) = convertBuff(0)
                DK411_ConfigBuffer((offset + i * 10 + 4) + 1) = convertBuff(1)
                comboControl = grpBoxControl.Controls(5)
                comboBoxValue = comboControl.SelectedIndex
                ' The mask &H38 keeps bits 3 to 5 and clears bits 0 to 2, 6 and 7. This combo's
                ' index therefore fills a 3-bit field (0 to 7), and stale high bits are dropped.
                DK411_ConfigBuffer(offset + i * 10 + 8) = (DK411_ConfigBuffer(offset + i * 10 + 8) And &H38) Or (comboBoxValue)
                comboControl = grpBoxControl.Controls(6)
                comboBoxValue = comboControl.SelectedIndex
                ' &H37 clears bit 3 for this flag. This mask and the two after it also clear bits
                ' 6 and 7.
                DK411_ConfigBuffer(offset + i * 10 + 8) = (DK411_ConfigBuffer(offset + i * 10 + 8) And &H37) Or (comboBoxValue << 3)
                comboControl = grpBoxControl.Controls(7)
                comboBoxValue = comboControl.SelectedIndex
                DK411_ConfigBuffer(offset + i * 10 + 8) = (DK411_ConfigBuffer(offset + i * 10 + 8) And &H2F) Or (comboBoxValue << 4)
                comboControl = grpBoxControl.Controls(8)
                comboBoxValue = comboControl.SelectedIndex
                ' Example: starting from &HFF with indexes 3, 1, 0 and 1, the byte becomes &H3B,
                ' &H3B, &H2B and finally &H2B. That result holds bits 0-2 = 3, bit 3 = 1, bit 4 =
                ' 0 and bit 5 = 1.
                DK411_ConfigBuffer(offset + i * 10 + 8) = (DK411_ConfigBuffer(offset + i * 10 + 8) And &H1F) Or (comboBoxValue << 5)
            Next
        Catch ex As Exception
            If False Then
                MessageBox.Show("frmGlobalMain_OG0201/GetIEC104MeasurementControls()" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Writes the IEC 104 protection blocks in order, config 1 through config 4.
    ''' </summary>
    Private Sub GetIEC104ProtectionControls()
        Try
            GetIEC104ProtectionControlsConfig1()
            GetIEC104ProtectionControlsConfig2()
            GetIEC104ProtectionControlsConfig3()
            GetIEC104ProtectionControlsConfig4()
        Catch ex As Exception
            If False Then
                MessageBox.Show("frmGlobalMain_OG0201/GetIEC104ProtectionControls()" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

End Class
End Namespace
