' Copies values from the form's configuration controls into DK411_ConfigBuffer at fixed byte
' offsets, one block of addresses per control group. IEC 104 rows on the protection, extra and
' command tabs are found by group-box name, and each is packed into a six-byte record: two 16-bit
' words from the row's NumericUpDowns and a flag byte from its combo boxes. The
' protection-function readers take a parameter-group offset and write one 16-bit word per setting,
' scaling decimal entries to integers first. Each value passes through IntToByte, and only the
' first two bytes of its result are stored. Each method traps its own exceptions and reports them
' only when DebugMode is set, so a failure can leave the buffer partly updated with no other
' signal.
Imports System.IO.Ports
Imports System.Math
Imports System.Runtime.InteropServices
Namespace D9001D
Partial Public Class frmGlobalMain_OG0201
    Inherits System.Windows.Forms.Form
#Region "Parts of FctButEvent"
    ''' <summary>
    ''' Fills six-byte records from &amp;H1484 for protection rows 0 to 31. It writes only rows
    ''' below inputCount whose character in IEC104ProtectionRowsEnableDisableTable is "1"; other
    ''' rows keep whatever bytes the buffer already held. In each record, bytes 0-1 come from
    ''' Controls(1), bytes 2-3 from Controls(2), bit 0 of byte 4 from Controls(3) and bit 1 from
    ''' Controls(4) of the row's group box. Byte 5 is not touched.
    ''' </summary>
    Private Sub GetIEC104ProtectionControlsConfig1()
        Dim numUpDwn As NumericUpDown
        Dim cmbBx As ComboBox
        Try
            numUpDwn = New NumericUpDown
            cmbBx = New ComboBox

            ' 32 records of 6 bytes span &H1484 to &H1543, so this block ends exactly where
            ' GetIEC104ProtectionControlsConfig2 starts at &H1544. For example, row 5 starts at
            ' &H1484 + 30 = &H14A2.
            Dim configIndex As Integer = &H1484
            Dim byteVal() As Byte
            Dim comboBoxIndex As Integer

            For rowIndex = 0 To 31
                ' VB's And evaluates both sides, so Substring still runs for rows at or above
                ' inputCount. The table must hold at least 32 characters, or the exception ends
                ' the loop at that row.
                If rowIndex < inputCount And IEC104ProtectionRowsEnableDisableTable.Substring(rowIndex, 1) = "1" Then
                    Dim nameStr As String = "grpBoxProtectionRow" & rowIndex.ToString
                    ' Find searches only the tab page's direct children. If no box has this name,
                    ' it returns an empty array, the (0) index throws, and the Catch ends the
                    ' whole loop, leaving later rows unwritten.
                    Dim grpBox As GroupBox = CType(TabPg_Protection.Controls.Find(nameStr, False)(0), GroupBox)
                    ' The child order inside the group box decides which control feeds which
                    ' field, so reordering the designer's children changes the record layout.
                    ' Controls(0) is never read.
                    numUpDwn = CType(grpBox.Controls(1), NumericUpDown)
                    ' CInt rounds any fractional value to the nearest integer, with halves going
                    ' to even. The scaled value must fit in the two bytes kept from the IntToByte
                    ' result.
                    byteVal = IntToByte(CInt(numUpDwn.Value))
                    ' Address = block base + rowIndex * 6 + field offset. The two bytes are stored
                    ' in the order IntToByte returns them.
                    DK411_ConfigBuffer(configIndex + rowIndex * 6 + 0) = byteVal(0)
                    DK411_ConfigBuffer((configIndex + rowIndex * 6 + 0) + 1) = byteVal(1)
                    numUpDwn = CType(grpBox.Controls(2), NumericUpDown)
                    byteVal = IntToByte(CInt(numUpDwn.Value))
                    DK411_ConfigBuffer(configIndex + rowIndex * 6 + 2) = byteVal(0)
                    DK411_ConfigBuffer((configIndex + rowIndex * 6 + 2) + 1) = byteVal(1)
                    cmbBx = CType(grpBox.Controls(3), ComboBox)
                    comboBoxIndex = cmbBx.SelectedIndex
                    ' Clears bit 0, then ORs in the raw index. The bit holds the selection
                    ' correctly while the index is 0 or 1, and bit 1 and the higher bits of byte 4
                    ' then keep their previous values.
                    DK411_ConfigBuffer(configIndex + rowIndex * 6 + 4) = _
                        (DK411_ConfigBuffer(configIndex + rowIndex * 6 + 4) And Not &H1) Or comboBoxIndex
                    cmbBx = CType(grpBox.Controls(4), ComboBox)
                    comboBoxIndex = cmbBx.SelectedIndex
                    ' Does the same read-modify-write for bit 1. The index is shifted left once,
                    ' so index 1 sets &H2. Because this runs after the bit-0 step on the same
                    ' byte, both flags survive.
                    DK411_ConfigBuffer(configIndex + rowIndex * 6 + 4) = _
                        (DK411_ConfigBuffer(configIndex + rowIndex * 6 + 4) And Not &H2) Or (comboBoxIndex << 1)
                End If
            Next


        Catch ex As Exception
            ' With DebugMode off, the exception is swallowed silently, and rows written before the
            ' failure stay in the buffer.
            If DebugMode Then
                MessageBox.Show("frmGlobalMain_OG0201/GetIEC104ProtectionControlsConfig1()" & _
                vbCrLf & ex.Message, MsgBxPrgTitleStr, _
                MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Uses the same record layout as GetIEC104ProtectionControlsConfig1 for protection rows 32 to
    ''' 63, written from &amp;H1544. The enable character is read at rowIndex + 32, and there is no
    ''' inputCount limit here.
    ''' </summary>
    Private Sub GetIEC104ProtectionControlsConfig2()
        Dim numUpDwn As NumericUpDown
        Dim cmbBx As ComboBox
        Try
            numUpDwn = New NumericUpDown
            cmbBx = New ComboBox

            ' This block covers &H1544 to &H1603; GetIEC104ExtraControls begins at the next byte,
            ' &H1604.
            Dim configIndex As Integer = &H1544
            Dim byteVal() As Byte
            Dim comboBoxIndex As Integer

            For rowIndex = 0 To 31
                ' The table position and group-box number are offset by 32, while the buffer
                ' address uses the local rowIndex. So group box 40 is rowIndex 8, and its record
                ' lands at &H1544 + 48 = &H1574.
                If IEC104ProtectionRowsEnableDisableTable.Substring(rowIndex + 32, 1) = "1" Then
                    Dim nameStr As String = "grpBoxProtectionRow" & (rowIndex + 32).ToString
                    Dim grpBox As GroupBox = CType(TabPg_Protection.Controls.Find(nameStr, False)(0), GroupBox)
                    numUpDwn = CType(grpBox.Controls(1), NumericUpDown)
                    byteVal = IntToByte(CInt(numUpDwn.Value))
                    DK411_ConfigBuffer(configIndex + rowIndex * 6 + 0) = byteVal(0)
                    DK411_ConfigBuffer((configIndex + rowIndex * 6 + 0) + 1) = byteVal(1)
                    numUpDwn = CType(grpBox.Controls(2), NumericUpDown)
                    byteVal = IntToByte(CInt(numUpDwn.Value))
                    DK411_ConfigBuffer(configIndex + rowIndex * 6 + 2) = byteVal(0)
                    DK411_ConfigBuffer((configIndex + rowIndex * 6 + 2) + 1) = byteVal(1)
                    cmbBx = CType(grpBox.Controls(3), ComboBox)
                    comboBoxIndex = cmbBx.SelectedIndex
                    DK411_ConfigBuffer(configIndex + rowIndex * 6 + 4) = _
                        (DK411_ConfigBuffer(configIndex + rowIndex * 6 + 4) And Not &H1) Or comboBoxIndex
                    cmbBx = CType(grpBox.Controls(4), ComboBox)
                    comboBoxIndex = cmbBx.SelectedIndex
                    DK411_ConfigBuffer(configIndex + rowIndex * 6 + 4) = _
                        (DK411_ConfigBuffer(configIndex + rowIndex * 6 + 4) And Not &H2) Or (comboBoxIndex << 1)
                End If
            Next


        Catch ex As Exception
            If DebugMode Then
                MessageBox.Show("frmGlobalMain_OG0201/GetIEC104ProtectionControlsConfig2()" & _
                vbCrLf & ex.Message, MsgBxPrgTitleStr, _
                MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Uses the same record layout for protection rows 64 to 127: 64 records from &amp;H1684 to
    ''' &amp;H1803, ending where GetIEC104CommandControls starts at &amp;H1804.
    ''' </summary>
    Private Sub GetIEC104ProtectionControlsConfig3()
        Dim numUpDwn As NumericUpDown
        Dim cmbBx As ComboBox
        Try
            numUpDwn = New NumericUpDown
            cmbBx = New ComboBox

            Dim configIndex As Integer = &H1684
            Dim byteVal() As Byte
            Dim comboBoxIndex As Integer

            For rowIndex = 0 To 63
                ' Reads table characters 64 to 127, so the enable string must be at least 128
                ' characters long for this loop to reach its last row. For example, rowIndex 10
                ' reads character 74, uses group box 74 and writes at &H1684 + 60 = &H16C0.
                If IEC104ProtectionRowsEnableDisableTable.Substring(rowIndex + 64, 1) = "1" Then
                    Dim nameStr As String = "grpBoxProtectionRow" & (rowIndex + 64).ToString
                    Dim grpBox As GroupBox = CType(TabPg_Protection.Controls.Find(nameStr, False)(0), GroupBox)
                    numUpDwn = CType(grpBox.Controls(1), NumericUpDown)
                    byteVal = IntToByte(CInt(numUpDwn.Value))
                    DK411_ConfigBuffer(configIndex + rowIndex * 6 + 0) = byteVal(0)
                    DK411_ConfigBuffer((configIndex + rowIndex * 6 + 0) + 1) = byteVal(1)
                    numUpDwn = CType(grpBox.Controls(2), NumericUpDown)
                    byteVal = IntToByte(CInt(numUpDwn.Value))
                    DK411_ConfigBuffer(configIndex + rowIndex * 6 + 2) = byteVal(0)
                    DK411_ConfigBuffer((configIndex + rowIndex * 6 + 2) + 1) = byteVal(1)
                    cmbBx = CType(grpBox.Controls(3), ComboBox)
                    comboBoxIndex = cmbBx.SelectedIndex
                    DK411_ConfigBuffer(configIndex + rowIndex * 6 + 4) = _
                        (DK411_ConfigBuffer(configIndex + rowIndex * 6 + 4) And Not &H1) Or comboBoxIndex
                    cmbBx = CType(grpBox.Controls(4), ComboBox)
                    comboBoxIndex = cmbBx.SelectedIndex
                    DK411_ConfigBuffer(configIndex + rowIndex * 6 + 4) = _
                        (DK411_ConfigBuffer(configIndex + rowIndex * 6 + 4) And Not &H2) Or (comboBoxIndex << 1)
                End If
            Next


        Catch ex As Exception
            If DebugMode Then
                MessageBox.Show("frmGlobalMain_OG0201/GetIEC104ProtectionControlsConfig3()" & _
                                vbCrLf & ex.Message, MsgBxPrgTitleStr, _
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Uses the same record layout for up to 32 rows starting at &amp;H1884, taken from group boxes
    ''' grpBoxProtectionRow128 to grpBoxProtectionRow159. Rows are selected only by rowIndex &lt;
    ''' outputCount; the enable table is not read, so every row below outputCount is written.
    ''' </summary>
    Private Sub GetIEC104ProtectionControlsConfig4()
        Dim numUpDwn As NumericUpDown
        Dim cmbBx As ComboBox
        Try
            numUpDwn = New NumericUpDown
            cmbBx = New ComboBox

            Dim configIndex As Integer = &H1884
            Dim byteVal() As Byte
            Dim comboBoxIndex As Integer

            For rowIndex = 0 To 31
                If rowIndex < outputCount Then
                    ' The group-box number is rowIndex + 128, but the address uses rowIndex alone.
                    ' For example, rowIndex 3 reads grpBoxProtectionRow131 and writes at &H1884 +
                    ' 18 = &H1896.
                    Dim nameStr As String = "grpBoxProtectionRow" & (rowIndex + 128).ToString
                    Dim grpBox As GroupBox = CType(TabPg_Protection.Controls.Find(nameStr, False)(0), GroupBox)
                    '---------------------------------------------------------------------------------------------
                    numUpDwn = CType(grpBox.Controls(1), NumericUpDown)

                    byteVal = IntToByte(CInt(numUpDwn.Value))
                    DK411_ConfigBuffer(configIndex + rowIndex * 6 + 0) = byteVal(0)
                    DK411_ConfigBuffer((configIndex + rowIndex * 6 + 0) + 1) = byteVal(1)

                    numUpDwn = CType(grpBox.Controls(2), NumericUpDown)
                    byteVal = IntToByte(CInt(numUpDwn.Value))
                    DK411_ConfigBuffer(configIndex + rowIndex * 6 + 2) = byteVal(0)
                    DK411_ConfigBuffer((configIndex + rowIndex * 6 + 2) + 1) = byteVal(1)

                    cmbBx = CType(grpBox.Controls(3), ComboBox)
                    comboBoxIndex = cmbBx.SelectedIndex
                    DK411_ConfigBuffer(configIndex + rowIndex * 6 + 4) = _
                        (DK411_ConfigBuffer(configIndex + rowIndex * 6 + 4) And Not &H1) Or comboBoxIndex
                    cmbBx = CType(grpBox.Controls(4), ComboBox)
                    comboBoxIndex = cmbBx.SelectedIndex
                    DK411_ConfigBuffer(configIndex + rowIndex * 6 + 4) = _
                        (DK411_ConfigBuffer(configIndex + rowIndex * 6 + 4) And Not &H2) Or (comboBoxIndex << 1)
                End If
            Next


        Catch ex As Exception
            If DebugMode Then
                MessageBox.Show("frmGlobalMain_OG0201/GetIEC104ProtectionControlsConfig4()" & _
                vbCrLf & ex.Message, MsgBxPrgTitleStr, _
                MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Writes one six-byte record per element of arrIEC104ExtraRows from &amp;H1604, reading
    ''' grpBoxExtraRow0 upward on TabPg_Extra. No enable flag is checked; only the array length
    ''' decides how many records are written, and the array's contents are not read.
    ''' </summary>
    Private Sub GetIEC104ExtraControls()
        Dim numUpDwn As NumericUpDown
        Dim cmbBx As ComboBox
        Try
            numUpDwn = New NumericUpDown
            cmbBx = New ComboBox

            ' &H1604 to &H1683 is 128 bytes, room for 21 whole records before the &H1684 block. A
            ' 22nd record would start at &H1682 and reach into that block.
            Dim configIndex As Integer = &H1604
            Dim byteVal() As Byte
            Dim comboBoxIndex As Integer

            For rowIndex = 0 To arrIEC104ExtraRows.Length - 1
                Dim nameStr As String = "grpBoxExtraRow" & rowIndex.ToString
                ' A missing group box makes Find return an empty array, and the (0) index throws,
                ' ending the loop at that row.
                Dim grpBox As GroupBox = CType(TabPg_Extra.Controls.Find(nameStr, False)(0), GroupBox)
                '---------------------------------------------------------------------------------------------
                numUpDwn = CType(grpBox.Controls(1), NumericUpDown)

                byteVal = IntToByte(CInt(numUpDwn.Value))
                DK411_ConfigBuffer(configIndex + rowIndex * 6 + 0) = byteVal(0)
                DK411_ConfigBuffer((configIndex + rowIndex * 6 + 0) + 1) = byteVal(1)

                numUpDwn = CType(grpBox.Controls(2), NumericUpDown)
                byteVal = IntToByte(CInt(numUpDwn.Value))
                DK411_ConfigBuffer(configIndex + rowIndex * 6 + 2) = byteVal(0)
                DK411_ConfigBuffer((configIndex + rowIndex * 6 + 2) + 1) = byteVal(1)

                cmbBx = CType(grpBox.Controls(3), ComboBox)
                comboBoxIndex = cmbBx.SelectedIndex
                DK411_ConfigBuffer(configIndex + rowIndex * 6 + 4) = _
                    (DK411_ConfigBuffer(configIndex + rowIndex * 6 + 4) And Not &H1) Or comboBoxIndex
                cmbBx = CType(grpBox.Controls(4), ComboBox)
                comboBoxIndex = cmbBx.SelectedIndex
                DK411_ConfigBuffer(configIndex + rowIndex * 6 + 4) = _
                    (DK411_ConfigBuffer(configIndex + rowIndex * 6 + 4) And Not &H2) Or (comboBoxIndex << 1)
            Next


        Catch ex As Exception
            If DebugMode Then
                MessageBox.Show("frmGlobalMain_OG0201/GetIEC104ExtraControls()" & _
                vbCrLf & ex.Message, MsgBxPrgTitleStr, _
                MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Writes records from &amp;H1804 for each element of arrIEC104CommandRows. Each record has the
    ''' same two words as the other rows but only one flag, bit 0 of byte 4, taken from Controls(3).
    ''' Bit 1 and byte 5 keep their previous values.
    ''' </summary>
    Private Sub GetIEC104CommandControls()
        Dim numUpDwn As NumericUpDown
        Dim cmbBx As ComboBox
        Try
            numUpDwn = New NumericUpDown
            cmbBx = New ComboBox

            ' 128 bytes lie between here and the &H1884 output block, again room for 21 whole
            ' records.
            Dim configIndex As Integer = &H1804
            Dim byteVal() As Byte
            Dim comboBoxIndex As Integer

            For rowIndex = 0 To arrIEC104CommandRows.Length - 1
                Dim nameStr As String = "grpBoxCommandRow" & rowIndex.ToString
                ' The lookup is by index number alone, so group boxes grpBoxCommandRow0 to
                ' grpBoxCommandRow(n-1) must all exist on TabPg_Command for every record to be
                ' written.
                Dim grpBox As GroupBox = CType(TabPg_Command.Controls.Find(nameStr, False)(0), GroupBox)
                '---------------------------------------------------------------------------------------------
                numUpDwn = CType(grpBox.Controls(1), NumericUpDown)

                byteVal = IntToByte(CInt(numUpDwn.Value))
                DK411_ConfigBuffer(configIndex + rowIndex * 6 + 0) = byteVal(0)
                DK411_ConfigBuffer((configIndex + rowIndex * 6 + 0) + 1) = byteVal(1)

                numUpDwn = CType(grpBox.Controls(2), NumericUpDown)
                byteVal = IntToByte(CInt(numUpDwn.Value))
                DK411_ConfigBuffer(configIndex + rowIndex * 6 + 2) = byteVal(0)
                DK411_ConfigBuffer((configIndex + rowIndex * 6 + 2) + 1) = byteVal(1)

                cmbBx = CType(grpBox.Controls(3), ComboBox)
                comboBoxIndex = cmbBx.SelectedIndex
                DK411_ConfigBuffer(configIndex + rowIndex * 6 + 4) = _
                    (DK411_ConfigBuffer(configIndex + rowIndex * 6 + 4) And Not &H1) Or comboBoxIndex

            Next


        Catch ex As Exception
            If DebugMode Then
                MessageBox.Show("frmGlobalMain_OG0201/GetIEC104CommandControls()" & _
                vbCrLf & ex.Message, MsgBxPrgTitleStr, _
                MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Runs the protection-function readers in sequence. Each gets protectionFunctionParamGroup as
    ''' a base added to every address it writes, so one layout serves each parameter group. The
    ''' phase, negative-sequence and broken-conductor readers trap their own errors, so a failure in
    ''' one does not skip the calls after it; this Catch sees only errors that escape a reader.
    ''' </summary>
    Private Sub GetProcGUIComp()
        Try
            GetProcGUIComp_PhsOverCurr(protectionFunctionParamGroup)
            GetProcGUIComp_NegSeqOverCurr(protectionFunctionParamGroup)
            GetProcGUIComp_BrokenCond(protectionFunctionParamGroup)
            GetProcGUIComp_EarthFault(protectionFunctionParamGroup)
            GetProcGUIComp_CircuitBrFail(protectionFunctionParamGroup)
            GetProcGUIComp_AutoReclose(protectionFunctionParamGroup)
            GetProcGUIComp_ColdLoadPickup(protectionFunctionParamGroup)
            GetProcGUIComp_CurrentTrafoSuperVision(protectionFunctionParamGroup)
            GetProcGUIComp_UnderFrequency(protectionFunctionParamGroup)
            GetProcGUIComp_ThermalOverload(protectionFunctionParamGroup)
            GetProcGUIComp_VoltageProtection(protectionFunctionParamGroup)
            GetProcGUIComp_NegSeqOverVolt(protectionFunctionParamGroup)
            GetProcGUIComp_60FL_VT_Supervision(protectionFunctionParamGroup)
            GetProcGUI_67N_IEF(protectionFunctionParamGroup)
        Catch ex As Exception
            If DebugMode Then
                MessageBox.Show("frmGlobalMain_OG0201/GetProcGUIComp()" & _
                vbCrLf & ex.Message, MsgBxPrgTitleStr, _
                MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Stores the phase overcurrent settings as 29 consecutive 16-bit words from 2104 to 2161, plus
    ''' the group offset. Combo boxes store SelectedIndex. Numeric boxes are multiplied by 100, or
    ''' by 1000 at 2112 and 2132, then rounded by CInt; NumericUpDown252 at 2160 is stored unscaled.
    ''' The control names do not follow address order, so map each field by its address rather than
    ''' by its name.
    ''' </summary>
    Private Sub GetProcGUIComp_PhsOverCurr(ByVal paramGroupOffset As Integer)
        Try
            ' With offset 0 this word occupies bytes 2104-2105; with an offset of 500 it would
            ' move to 2604-2605.
            Dim configIndex As Integer = 2104 + paramGroupOffset
            Dim byteVal() As Byte = IntToByte(CmbBx_PF_PhsOvCurr_Fnc_A.SelectedIndex)
            DK411_ConfigBuffer(configIndex) = byteVal(0)
            DK411_ConfigBuffer(configIndex + 1) = byteVal(1)

            configIndex = 2106 + paramGroupOffset
            byteVal = IntToByte(CmbBx_PF_PhsOvCurr_Drct_A.SelectedIndex)
            DK411_ConfigBuffer(configIndex) = byteVal(0)
            DK411_ConfigBuffer(configIndex + 1) = byteVal(1)

            configIndex = 2108 + paramGroupOffset
            ' Multiplying by 100 keeps two decimal places, so 1.25 becomes 125. The scaled result
            ' must fit in the two stored bytes.
            byteVal = IntToByte(CInt(NumUpDwn_PhO_CurrIN.Value * 100))
            DK411_ConfigBuffer(configIndex) = byteVal(0)
            DK411_ConfigBuffer(configIndex + 1) = byteVal(1)

            configIndex = 2110 + paramGroupOffset
            byteVal = IntToByte(CInt(NumericUpDown1.Value * 100))
            DK411_ConfigBuffer(configIndex) = byteVal(0)
            DK411_ConfigBuffer(configIndex + 1) = byteVal(1)

            configIndex = 2112 + paramGroupOffset
            ' Multiplying by 1000 keeps three decimal places, so 0.035 becomes 35.
            byteVal = IntToByte(CInt(NumericUpDown2.Value * 1000))
            DK411_ConfigBuffer(configIndex) = byteVal(0)
            DK411_ConfigBuffer(configIndex + 1) = byteVal(1)

            configIndex = 2114 + paramGroupOffset
            byteVal = IntToByte(CInt(NumericUpDown3.Value * 100))
            DK411_ConfigBuffer(configIndex) = byteVal(0)
            DK411_ConfigBuffer(configIndex + 1) = byteVal(1)

            configIndex = 2116 + paramGroupOffset
            byteVal = IntToByte(CInt(NumericUpDown4.Value * 100))
            DK411_ConfigBuffer(configIndex) = byteVal(0)
            DK411_ConfigBuffer(configIndex + 1) = byteVal(1)

            configIndex = 2118 + paramGroupOffset
            byteVal = IntToByte(CInt(NumericUpDown5.Value * 100))
            DK411_ConfigBuffer(configIndex) = byteVal(0)
            DK411_ConfigBuffer(configIndex + 1) = byteVal(1)

            configIndex = 2120 + paramGroupOffset
            byteVal = IntToByte(ComboBox2.SelectedIndex)
            DK411_ConfigBuffer(configIndex) = byteVal(0)
            DK411_ConfigBuffer(configIndex + 1) = byteVal(1)

            configIndex = 2122 + paramGroupOffset
            byteVal = IntToByte(CInt(NumericUpDown6.Value * 100))
            DK411_ConfigBuffer(configIndex) = byteVal(0)
            DK411_ConfigBuffer(configIndex + 1) = byteVal(1)

            configIndex = 2124 + paramGroupOffset
            byteVal = IntToByte(ComboBox4.SelectedIndex)
            DK411_ConfigBuffer(configIndex) = byteVal(0)
            DK411_ConfigBuffer(configIndex + 1) = byteVal(1)

            configIndex = 2126 + paramGroupOffset
            byteVal = IntToByte(ComboBox3.SelectedIndex)
            DK411_ConfigBuffer(configIndex) = byteVal(0)
            DK411_ConfigBuffer(configIndex + 1) = byteVal(1)

            configIndex = 2128 + paramGroupOffset
            byteVal = IntToByte(CInt(NumericUpDown13.Value * 100))
            DK411_ConfigBuffer(configIndex) = byteVal(0)
            DK411_ConfigBuffer(configIndex + 1) = byteVal(1)

            configIndex = 2130 + paramGroupOffset
            byteVal = IntToByte(CInt(NumericUpDown12.Value * 100))
            DK411_ConfigBuffer(configIndex) = byteVal(0)
            DK411_ConfigBuffer(configIndex + 1) = byteVal(1)

            configIndex = 2132 + paramGroupOffset
            byteVal = IntToByte(CInt(NumericUpDown11.Value * 1000))
            DK411_ConfigBuffer(configIndex) = byteVal(0)
            DK411_ConfigBuffer(configIndex + 1) = byteVal(1)

            configIndex = 2134 + paramGroupOffset
            byteVal = IntToByte(CInt(NumericUpDown10.Value * 100))
            DK411_ConfigBuffer(configIndex) = byteVal(0)
            DK411_ConfigBuffer(configIndex + 1) = byteVal(1)

            configIndex = 2136 + paramGroupOffset
            byteVal = IntToByte(CInt(NumericUpDown9.Value * 100))
            DK411_ConfigBuffer(configIndex) = byteVal(0)
            DK411_ConfigBuffer(configIndex + 1) = byteVal(1)

            configIndex = 2138 + paramGroupOffset
            byteVal = IntToByte(CInt(NumericUpDown8.Value * 100))
            DK411_ConfigBuffer(configIndex) = byteVal(0)
            DK411_ConfigBuffer(configIndex + 1) = byteVal(1)

            configIndex = 2140 + paramGroupOffset
            byteVal = IntToByte(ComboBox1.SelectedIndex)
            DK411_ConfigBuffer(configIndex) = byteVal(0)
            DK411_ConfigBuffer(configIndex + 1) = byteVal(1)

            configIndex = 2142 + paramGroupOffset
            byteVal = IntToByte(CInt(NumericUpDown7.Value * 100))
            DK411_ConfigBuffer(configIndex) = byteVal(0)
            DK411_ConfigBuffer(configIndex + 1) = byteVal(1)

            configIndex = 2144 + paramGroupOffset
            byteVal = IntToByte(ComboBox7.SelectedIndex)
            DK411_ConfigBuffer(configIndex) = byteVal(0)
            DK411_ConfigBuffer(configIndex + 1) = byteVal(1)

            configIndex = 2146 + paramGroupOffset
            byteVal = IntToByte(ComboBox6.SelectedIndex)
            DK411_ConfigBuffer(configIndex) = byteVal(0)
            DK411_ConfigBuffer(configIndex + 1) = byteVal(1)

            configIndex = 2148 + paramGroupOffset
            byteVal = IntToByte(CInt(NumericUpDown15.Value * 100))
            DK411_ConfigBuffer(configIndex) = byteVal(0)
            DK411_ConfigBuffer(configIndex + 1) = byteVal(1)

            configIndex = 2150 + paramGroupOffset
            byteVal = IntToByte(CInt(NumericUpDown14.Value * 100))
            DK411_ConfigBuffer(configIndex) = byteVal(0)
            DK411_ConfigBuffer(configIndex + 1) = byteVal(1)

            configIndex = 2152 + paramGroupOffset
            byteVal = IntToByte(ComboBox8.SelectedIndex)
            DK411_ConfigBuffer(configIndex) = byteVal(0)
            DK411_ConfigBuffer(configIndex + 1) = byteVal(1)

            configIndex = 2154 + paramGroupOffset
            byteVal = IntToByte(ComboBox5.SelectedIndex)
            DK411_ConfigBuffer(configIndex) = byteVal(0)
            DK411_ConfigBuffer(configIndex + 1) = byteVal(1)

            configIndex = 2156 + paramGroupOffset
            byteVal = IntToByte(CInt(NumericUpDown17.Value * 100))
            DK411_ConfigBuffer(configIndex) = byteVal(0)
            DK411_ConfigBuffer(configIndex + 1) = byteVal(1)

            configIndex = 2158 + paramGroupOffset
            byteVal = IntToByte(CInt(NumericUpDown16.Value * 100))
            DK411_ConfigBuffer(configIndex) = byteVal(0)
            DK411_ConfigBuffer(configIndex + 1) = byteVal(1)

            configIndex = 2160 + paramGroupOffset
            Dim intVal As Integer = 0
            ' Stored as a whole number with no scaling; CInt rounds any fraction, with halves
            ' going to even.
            intVal = CInt(NumericUpDown252.Value)
            byteVal = IntToByte(intVal)
            DK411_ConfigBuffer(configIndex) = byteVal(0)
            DK411_ConfigBuffer(configIndex + 1) = byteVal(1)

        Catch ex As Exception
            If DebugMode Then
                MessageBox.Show("frmGlobalMain_OG0201/GetProcGUIComp_PhsOverCurr()" & _
                vbCrLf & ex.Message, MsgBxPrgTitleStr, _
                MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Stores the negative-sequence overcurrent settings as 14 words from 2246 to 2273, plus the
    ''' group offset. It follows the phase reader's scaling rules: indices are stored raw, most
    ''' numeric values are multiplied by 100, and the value at 2256 is multiplied by 1000.
    ''' </summary>
    Private Sub GetProcGUIComp_NegSeqOverCurr(ByVal paramGroupOffset As Integer)
        Dim configIndex As Integer
        Dim byteVal() As Byte
        Try
            configIndex = 2246 + paramGroupOffset
            ' Word 2246 is a derived on/off flag: 0 when ComboBox32 is on its first entry,
            ' otherwise 1 with a zero upper byte. The raw index follows at 2248, so index 2 stores
            ' 1 here and 2 in the next word. An index of -1, with nothing selected, also gives 1.
            If ComboBox32.SelectedIndex = 0 Then
                DK411_ConfigBuffer(configIndex) = 0
                DK411_ConfigBuffer(configIndex + 1) = 0
            Else
                DK411_ConfigBuffer(configIndex) = 1
                DK411_ConfigBuffer(configIndex + 1) = 0
            End If

            configIndex = 2248 + paramGroupOffset
            byteVal = IntToByte(ComboBox32.SelectedIndex)
            DK411_ConfigBuffer(configIndex) = byteVal(0)
            DK411_ConfigBuffer(configIndex + 1) = byteVal(1)

            configIndex = 2250 + paramGroupOffset
            byteVal = IntToByte(ComboBox31.SelectedIndex)
            DK411_ConfigBuffer(configIndex) = byteVal(0)
            DK411_ConfigBuffer(configIndex + 1) = byteVal(1)

            configIndex = 2252 + paramGroupOffset
            byteVal = IntToByte(CInt(NumericUpDown60.Value * 100))
            DK411_ConfigBuffer(configIndex) = byteVal(0)
            DK411_ConfigBuffer(configIndex + 1) = byteVal(1)

            configIndex = 2254 + paramGroupOffset
            byteVal = IntToByte(CInt(NumericUpDown59.Value * 100))
            DK411_ConfigBuffer(configIndex) = byteVal(0)
            DK411_ConfigBuffer(configIndex + 1) = byteVal(1)

            configIndex = 2256 + paramGroupOffset
            ' Multiplying by 1000 keeps three decimal places, so 0.5 becomes 500.
            byteVal = IntToByte(CInt(NumericUpDown58.Value * 1000))
            DK411_ConfigBuffer(configIndex) = byteVal(0)
            DK411_ConfigBuffer(configIndex + 1) = byteVal(1)

            configIndex = 2258 + paramGroupOffset
            byteVal = IntToByte(CInt(NumericUpDown57.Value * 100))
            DK411_ConfigBuffer(configIndex) = byteVal(0)
            DK411_ConfigBuffer(configIndex + 1) = byteVal(1)

            configIndex = 2260 + paramGroupOffset
            byteVal = IntToByte(CInt(NumericUpDown55.Value * 100))
            DK411_ConfigBuffer(configIndex) = byteVal(0)
            DK411_ConfigBuffer(configIndex + 1) = byteVal(1)

            configIndex = 2262 + paramGroupOffset
            byteVal = IntToByte(ComboBox30.SelectedIndex)
            DK411_ConfigBuffer(configIndex) = byteVal(0)
            DK411_ConfigBuffer(configIndex + 1) = byteVal(1)

            configIndex = 2264 + paramGroupOffset
            byteVal = IntToByte(CInt(NumericUpDown54.Value * 100))
            DK411_ConfigBuffer(configIndex) = byteVal(0)
            DK411_ConfigBuffer(configIndex + 1) = byteVal(1)

            configIndex = 2266 + paramGroupOffset
            byteVal = IntToByte(ComboBox35.SelectedIndex)
            DK411_ConfigBuffer(configIndex) = byteVal(0)
            DK411_ConfigBuffer(configIndex + 1) = byteVal(1)

            configIndex = 2268 + paramGroupOffset
            byteVal = IntToByte(ComboBox34.SelectedIndex)
            DK411_ConfigBuffer(configIndex) = byteVal(0)
            DK411_ConfigBuffer(configIndex + 1) = byteVal(1)

            configIndex = 2270 + paramGroupOffset
            byteVal = IntToByte(CInt(NumericUpDown61.Value * 100))
            DK411_ConfigBuffer(configIndex) = byteVal(0)
            DK411_ConfigBuffer(configIndex + 1) = byteVal(1)

            configIndex = 2272 + paramGroupOffset
            byteVal = IntToByte(CInt(NumericUpDown56.Value * 100))
            DK411_ConfigBuffer(configIndex) = byteVal(0)
            DK411_ConfigBuffer(configIndex + 1) = byteVal(1)

        Catch ex As Exception
            If DebugMode Then
                MessageBox.Show("frmGlobalMain_OG0201/GetProcGUIComp_NegSeqOverCurr()" & _
                vbCrLf & ex.Message, MsgBxPrgTitleStr, _
                MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Stores three broken-conductor words at 2280, 2282 and 2284, plus the group offset: the
    ''' ComboBox49 index, NumericUpDown79 times 100, and NumericUpDown78 unscaled.
    ''' </summary>
    Private Sub GetProcGUIComp_BrokenCond(ByVal paramGroupOffset As Integer)
        Try
            Dim configIndex As Integer = 2280 + paramGroupOffset
            Dim byteVal() As Byte = IntToByte(ComboBox49.SelectedIndex)
            DK411_ConfigBuffer(configIndex) = byteVal(0)
            DK411_ConfigBuffer(configIndex + 1) = byteVal(1)

            configIndex = 2282 + paramGroupOffset
            ' Multiplying by 100 keeps two decimal places, so 0.2 becomes 20.
            byteVal = IntToByte(CInt(NumericUpDown79.Value * 100))
            DK411_ConfigBuffer(configIndex) = byteVal(0)
            DK411_ConfigBuffer(configIndex + 1) = byteVal(1)

            configIndex = 2284 + paramGroupOffset
            ' No scaling is applied: CInt rounds the value directly, so any fraction is lost, and
            ' 2.5 becomes 2 because halves go to even.
            byteVal = IntToByte(CInt(NumericUpDown78.Value))
            DK411_ConfigBuffer(configIndex) = byteVal(0)
            DK411_ConfigBuffer(configIndex + 1) = byteVal(1)

        Catch ex As Exception
            If DebugMode Then
                MessageBox.Show("frmGlobalMain_OG0201/GetProcGUIComp_BrokenCond()" & _
                vbCrLf & ex.Message, MsgBxPrgTitleStr, _
                MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub
#End Region


End Class
End Namespace
