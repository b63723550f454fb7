' Copies stored device settings from the shared byte buffer DK411_ConfigBuffer into controls on
' the main form. Every setting is a value built by bytesToInt from two consecutive buffer bytes.
' The IEC104 loaders walk fixed 6-byte records from fixed base offsets, find each row's group box
' by name and fill its child controls. SetProcGUIComp runs a fixed list of per-function loaders;
' the two shown read consecutive two-byte fields starting at 2104 and 3000. Numeric fields are
' divided by 100 or 1000 for display, and list fields are used directly as combo indexes. Every
' method catches its own exceptions, so a bad field quietly stops the rest of that method.
Imports System.Math
Imports System.Runtime.InteropServices


Namespace D9001D
Partial Public Class frmGlobalMain_DPR400
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Fills protection rows 0 to 31 from records at 5252. Each record is 6 bytes: bytes 0-1 go to
    ''' the group box's Controls(1), bytes 2-3 to Controls(2), and bits 0 and 1 of byte 4 select
    ''' index 0 or 1 in Controls(3) and Controls(4). Byte 5 is not read.
    ''' </summary>
    Private Sub SetIEC104ProtectionControlsConfig1()
        Try
            Dim NumUpDwnBx As New NumericUpDown
            Dim comboBx As New ComboBox

            ' Record n starts at 5252 + n * 6, so the 32 records here use 5252 to 5443. That range
            ' ends where SetIEC104ProtectionControlsConfig2 begins.
            Dim address As Integer = 5252
            For rowaddres = 0 To 31
                ' A row is filled only if it is below inputCount and its position in the enable
                ' table holds "1". The VB And operator evaluates both sides, so Substring runs for
                ' all 32 rows whatever inputCount is. The table string must therefore have at
                ' least 32 characters, or the handler ends the loop.
                If rowaddres < inputCount And IEC104ProtectionRowsEnableDisableTable.Substring(rowaddres, 1) = "1" Then
                    Dim grpBxName As String = "grpBoxProtectionRow" & rowaddres.ToString
                    ' Find searches only the tab page's direct children. If no box has this name,
                    ' indexing the empty result throws, and the remaining rows are left unfilled.
                    Dim grpBx As GroupBox = CType(TabPg_Protection.Controls.Find(grpBxName, False)(0), GroupBox)

                    ' Child controls are reached by position, so the order in which the group
                    ' box's controls were added decides which field lands where. Controls(0) is
                    ' never written.
                    NumUpDwnBx = CType(grpBx.Controls(1), NumericUpDown)
                    ' Worked example for row 3: the record starts at 5252 + 18 = 5270. Bytes
                    ' 5270/5271 feed this box, 5272/5273 the next one, and the flags come from
                    ' 5274. If the value falls outside the box's Minimum and Maximum, setting
                    ' Value throws and stops the loop.
                    NumUpDwnBx.Value = bytesToInt(DK411_ConfigBuffer(address + rowaddres * 6 + 0), DK411_ConfigBuffer(address + rowaddres * 6 + 0 + 1))
                    NumUpDwnBx = CType(grpBx.Controls(2), NumericUpDown)
                    NumUpDwnBx.Value = bytesToInt(DK411_ConfigBuffer(address + rowaddres * 6 + 2), DK411_ConfigBuffer(address + rowaddres * 6 + 2 + 1))

                    comboBx = CType(grpBx.Controls(3), ComboBox)
                    ' If byte 4 holds 2, this combo gets index 0 and the next one gets index 1; a
                    ' value of 3 gives index 1 in both. Each combo needs at least two items, or
                    ' setting SelectedIndex throws.
                    comboBx.SelectedIndex = (DK411_ConfigBuffer(address + rowaddres * 6 + 4) And 1)
                    comboBx = CType(grpBx.Controls(4), ComboBox)
                    comboBx.SelectedIndex = (DK411_ConfigBuffer(address + rowaddres * 6 + 4) >> 1) And 1

                End If
            Next
        Catch ex As Exception
            ' The condition is 0, which converts to False, so no message is shown. Any exception
            ' just ends the method, and controls filled before the failure keep their new values.
            If 0 Then _
       MessageBox.Show("frmGlobalMain_OG0201/SetIEC104ProtectionControlsConfig1" & vbNewLine & ex.Message,
                       MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Fills protection group boxes 32 to 63 from records at 5444, using the same 6-byte layout.
    ''' The enable table is read at positions 32 to 63, so the string must have at least 64
    ''' characters.
    ''' </summary>
    Private Sub SetIEC104ProtectionControlsConfig2()
        Try
            Dim NumUpDwnBx As New NumericUpDown
            Dim comboBx As New ComboBox

            ' 5444 = 5252 + 32 * 6, so these records follow SetIEC104ProtectionControlsConfig1's
            ' block directly and run through 5635.
            Dim address As Integer = 5444
            For rowaddres = 0 To 31
                ' Unlike the first block, rows here are not limited by inputCount; only the enable
                ' table decides.
                If IEC104ProtectionRowsEnableDisableTable.Substring(rowaddres + 32, 1) = "1" Then
                    Dim grpBxName As String = "grpBoxProtectionRow" & (rowaddres + 32).ToString
                    Dim grpBx As GroupBox = CType(TabPg_Protection.Controls.Find(grpBxName, False)(0), GroupBox)

                    NumUpDwnBx = CType(grpBx.Controls(1), NumericUpDown)
                    NumUpDwnBx.Value = bytesToInt(DK411_ConfigBuffer(address + rowaddres * 6 + 0), DK411_ConfigBuffer(address + rowaddres * 6 + 0 + 1))
                    NumUpDwnBx = CType(grpBx.Controls(2), NumericUpDown)
                    NumUpDwnBx.Value = bytesToInt(DK411_ConfigBuffer(address + rowaddres * 6 + 2), DK411_ConfigBuffer(address + rowaddres * 6 + 2 + 1))

                    comboBx = CType(grpBx.Controls(3), ComboBox)
                    comboBx.SelectedIndex = (DK411_ConfigBuffer(address + rowaddres * 6 + 4) And 1)
                    comboBx = CType(grpBx.Controls(4), ComboBox)
                    comboBx.SelectedIndex = (DK411_ConfigBuffer(address + rowaddres * 6 + 4) >> 1) And 1

                End If
            Next
        Catch ex As Exception
            If 0 Then _
       MessageBox.Show("frmGlobalMain_OG0201/SetIEC104ProtectionControlsConfig2" & vbNewLine & ex.Message,
                       MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Fills protection group boxes 64 to 127 from 64 records at 5764, with the same layout. The
    ''' enable table is read at positions 64 to 127, so it needs at least 128 characters.
    ''' </summary>
    Private Sub SetIEC104ProtectionControlsConfig3()
        Try
            Dim NumUpDwnBx As New NumericUpDown
            Dim comboBx As New ComboBox

            ' 64 records of 6 bytes span 5764 to 6147, ending exactly where the command records
            ' start at 6148.
            Dim address As Integer = 5764
            For rowaddres = 0 To 63
                If IEC104ProtectionRowsEnableDisableTable.Substring(rowaddres + 64, 1) = "1" Then
                    Dim grpBxName As String = "grpBoxProtectionRow" & (rowaddres + 64).ToString
                    Dim grpBx As GroupBox = CType(TabPg_Protection.Controls.Find(grpBxName, False)(0), GroupBox)

                    NumUpDwnBx = CType(grpBx.Controls(1), NumericUpDown)
                    NumUpDwnBx.Value = bytesToInt(DK411_ConfigBuffer(address + rowaddres * 6 + 0), DK411_ConfigBuffer(address + rowaddres * 6 + 0 + 1))
                    NumUpDwnBx = CType(grpBx.Controls(2), NumericUpDown)
                    NumUpDwnBx.Value = bytesToInt(DK411_ConfigBuffer(address + rowaddres * 6 + 2), DK411_ConfigBuffer(address + rowaddres * 6 + 2 + 1))

                    comboBx = CType(grpBx.Controls(3), ComboBox)
                    comboBx.SelectedIndex = (DK411_ConfigBuffer(address + rowaddres * 6 + 4) And 1)
                    comboBx = CType(grpBx.Controls(4), ComboBox)
                    comboBx.SelectedIndex = (DK411_ConfigBuffer(address + rowaddres * 6 + 4) >> 1) And 1
                End If
            Next
        Catch ex As Exception
            If 0 Then _
       MessageBox.Show("frmGlobalMain_OG0201/SetIEC104ProtectionControlsConfig3" & vbNewLine & ex.Message,
                       MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Fills protection group boxes 128 to 159 from records at 6276, with the same 6-byte layout.
    ''' The span is 6276 to 6467.
    ''' </summary>
    Private Sub SetIEC104ProtectionControlsConfig4()
        Try
            Dim NumUpDwnBx As New NumericUpDown
            Dim comboBx As New ComboBox

            Dim address As Integer = 6276
            For rowaddres = 0 To 31
                ' This block is gated only by outputCount; the enable table is not consulted. With
                ' outputCount at 0, nothing is filled, and with 32 or more, all 32 rows are.
                If rowaddres < outputCount Then
                    Dim grpBxName As String = "grpBoxProtectionRow" & (rowaddres + 128).ToString
                    Dim grpBx As GroupBox = CType(TabPg_Protection.Controls.Find(grpBxName, False)(0), GroupBox)

                    NumUpDwnBx = CType(grpBx.Controls(1), NumericUpDown)
                    NumUpDwnBx.Value = bytesToInt(DK411_ConfigBuffer(address + rowaddres * 6 + 0), DK411_ConfigBuffer(address + rowaddres * 6 + 0 + 1))
                    NumUpDwnBx = CType(grpBx.Controls(2), NumericUpDown)
                    NumUpDwnBx.Value = bytesToInt(DK411_ConfigBuffer(address + rowaddres * 6 + 2), DK411_ConfigBuffer(address + rowaddres * 6 + 2 + 1))

                    comboBx = CType(grpBx.Controls(3), ComboBox)
                    comboBx.SelectedIndex = (DK411_ConfigBuffer(address + rowaddres * 6 + 4) And 1)
                    comboBx = CType(grpBx.Controls(4), ComboBox)
                    comboBx.SelectedIndex = (DK411_ConfigBuffer(address + rowaddres * 6 + 4) >> 1) And 1
                End If
            Next
        Catch ex As Exception
            If 0 Then _
       MessageBox.Show("frmGlobalMain_OG0201/SetIEC104ProtectionControlsConfig4" & vbNewLine & ex.Message,
                       MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the "grpBoxExtraRow" boxes on TabPg_Extra from 6-byte records at 5636, with the same
    ''' layout as the protection rows. Every row is filled; there is no enable check.
    ''' </summary>
    Private Sub SetIEC104ExtraControls()
        Try
            Dim NumUpDwnBx As New NumericUpDown
            Dim comboBx As New ComboBox

            ' 5636 is where the second protection block ends (5444 + 192). The third block starts
            ' at 5764, which leaves 128 bytes, enough for 21 whole records before the two ranges
            ' overlap.
            Dim address As Integer = 5636

            ' The row count comes from arrIEC104ExtraRows.Length, so the tab page needs a box for
            ' every index from 0 to Length - 1. A missing box stops the loop at that index.
            For rowaddres = 0 To arrIEC104ExtraRows.Length - 1
                Dim grpBxName As String = "grpBoxExtraRow" & rowaddres.ToString
                Dim grpBx As GroupBox = CType(TabPg_Extra.Controls.Find(grpBxName, False)(0), GroupBox)

                NumUpDwnBx = CType(grpBx.Controls(1), NumericUpDown)
                NumUpDwnBx.Value = bytesToInt(DK411_ConfigBuffer(address + rowaddres * 6 + 0), DK411_ConfigBuffer(address + rowaddres * 6 + 0 + 1))
                NumUpDwnBx = CType(grpBx.Controls(2), NumericUpDown)
                NumUpDwnBx.Value = bytesToInt(DK411_ConfigBuffer(address + rowaddres * 6 + 2), DK411_ConfigBuffer(address + rowaddres * 6 + 2 + 1))

                comboBx = CType(grpBx.Controls(3), ComboBox)
                comboBx.SelectedIndex = (DK411_ConfigBuffer(address + rowaddres * 6 + 4) And 1)
                comboBx = CType(grpBx.Controls(4), ComboBox)
                comboBx.SelectedIndex = (DK411_ConfigBuffer(address + rowaddres * 6 + 4) >> 1) And 1
            Next
        Catch ex As Exception
            If 0 Then _
       MessageBox.Show("frmGlobalMain_OG0201/SetIEC104ExtraControls" & vbNewLine & ex.Message,
                       MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the "grpBoxCommandRow" boxes on TabPg_Command from 6-byte records at 6148. It reads
    ''' the two values and only bit 0 of the flag byte, since these rows take a single combo.
    ''' </summary>
    Private Sub SetIEC104CommandControls()
        Try
            Dim NumUpDwnBx As New NumericUpDown
            Dim comboBx As New ComboBox

            ' The gap from 6148 to the next block at 6276 is 128 bytes, so at most 21 whole
            ' command records fit before reading into that block.
            Dim address As Integer = 6148

            For rowaddres = 0 To arrIEC104CommandRows.Length - 1
                Dim grpBxName As String = "grpBoxCommandRow" & rowaddres.ToString
                Dim grpBx As GroupBox = CType(TabPg_Command.Controls.Find(grpBxName, False)(0), GroupBox)

                NumUpDwnBx = CType(grpBx.Controls(1), NumericUpDown)
                NumUpDwnBx.Value = bytesToInt(DK411_ConfigBuffer(address + rowaddres * 6 + 0), DK411_ConfigBuffer(address + rowaddres * 6 + 0 + 1))
                NumUpDwnBx = CType(grpBx.Controls(2), NumericUpDown)
                NumUpDwnBx.Value = bytesToInt(DK411_ConfigBuffer(address + rowaddres * 6 + 2), DK411_ConfigBuffer(address + rowaddres * 6 + 2 + 1))

                comboBx = CType(grpBx.Controls(3), ComboBox)
                ' Bit 1 of byte 4 is not used for command rows, and Controls(4) is not touched.
                comboBx.SelectedIndex = (DK411_ConfigBuffer(address + rowaddres * 6 + 4) And 1)

            Next
        Catch ex As Exception
            If 0 Then _
       MessageBox.Show("frmGlobalMain_OG0201/SetIEC104CommandControls" & vbNewLine & ex.Message,
                       MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' Runs the per-function loaders in a fixed order, three per function: base, B and C. The shown
    ''' loaders catch their own exceptions. If any called loader lets one out, this handler takes it
    ''' and every later loader in the list is skipped.
    ''' </summary>
    Private Sub SetProcGUIComp()
        Try
            SetProcGUIComp_PhsOverCurr()
            SetProcGUIComp_PhsOverCurrB()
            SetProcGUIComp_PhsOverCurrC()

            SetProcGUIComp_NegSeqOverCurr()
            SetProcGUIComp_NegSeqOverCurrB()
            SetProcGUIComp_NegSeqOverCurrC()

            SetProcGUIComp_BrokenCond()
            SetProcGUIComp_BrokenCondB()
            SetProcGUIComp_BrokenCondC()

            SetProcGUIComp_EarthFault()
            SetProcGUIComp_EarthFaultB()
            SetProcGUIComp_EarthFaultC()

            SetProcGUIComp_CircuitBrFail()
            SetProcGUIComp_CircuitBrFailB()
            SetProcGUIComp_CircuitBrFailC()

            SetProcGUIComp_AutoReclose()
            SetProcGUIComp_AutoRecloseB()
            SetProcGUIComp_AutoRecloseC()

            SetProcGUIComp_ColdLoadPickup()
            SetProcGUIComp_ColdLoadPickupB()
            SetProcGUIComp_ColdLoadPickupC()

            SetProcGUIComp_CurrentTrafoSupervision()
            SetProcGUIComp_CurrentTrafoSupervisionB()
            SetProcGUIComp_CurrentTrafoSupervisionC()

            SetProcGUIComp_UnderFrequency()
            SetProcGUIComp_UnderFrequencyB()
            SetProcGUIComp_UnderFrequencyC()

            SetProcGUI_ThermalOverload()
            SetProcGUI_ThermalOverloadB()
            SetProcGUI_ThermalOverloadC()

            SetProcGUI_VoltageProtection()
            SetProcGUI_VoltageProtectionB()
            SetProcGUI_VoltageProtectionC()

            SetProcGUI_NegativeSeqOverVoltage()
            SetProcGUI_NegativeSeqOverVoltageB()
            SetProcGUI_NegativeSeqOverVoltageC()
        Catch ex As Exception
            If 0 Then _
       MessageBox.Show("frmGlobalMain_OG0201/SetProcGUIComp" & vbNewLine & ex.Message,
                       MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Loads one block of fields as consecutive two-byte values from 2104 to 2160, 29 in all, in a
    ''' fixed order of list and numeric fields. SetProcGUIComp_PhsOverCurrB repeats the same order
    ''' at 3000.
    ''' </summary>
    Private Sub SetProcGUIComp_PhsOverCurr()
        Dim address As Integer
        Dim value As Integer
        Dim negativevalue As Boolean

        Try
            ' List fields copy the stored number straight into SelectedIndex. A stored value
            ' beyond the combo's items throws, which skips every field after it.
            address = 2104
            value = bytesToInt(DK411_ConfigBuffer(address), DK411_ConfigBuffer(address + 1))
            CmbBx_PF_PhsOvCurr_Fnc_A.SelectedIndex = value

            address = 2106
            value = bytesToInt(DK411_ConfigBuffer(address), DK411_ConfigBuffer(address + 1))
            CmbBx_PF_PhsOvCurr_Drct_A.SelectedIndex = value

            address = 2108
            value = bytesToInt(DK411_ConfigBuffer(address), DK411_ConfigBuffer(address + 1))
            ' Numeric fields hold hundredths: a stored 150 displays as 1.50. The Decimal division
            ' keeps the result exact.
            NumUpDwn_PhO_CurrIN.Value = New Decimal(value) / 100

            address = 2110
            value = bytesToInt(DK411_ConfigBuffer(address), DK411_ConfigBuffer(address + 1))
            NumericUpDown1.Value = New Decimal(value) / 100

            address = 2112
            value = bytesToInt(DK411_ConfigBuffer(address), DK411_ConfigBuffer(address + 1))
            ' The fields at 2112 and 2132 hold thousandths instead: a stored 1250 displays as
            ' 1.250.
            NumericUpDown2.Value = New Decimal(value) / 1000

            address = 2114
            value = bytesToInt(DK411_ConfigBuffer(address), DK411_ConfigBuffer(address + 1))
            NumericUpDown3.Value = New Decimal(value) / 100

            address = 2116
            value = bytesToInt(DK411_ConfigBuffer(address), DK411_ConfigBuffer(address + 1))
            NumericUpDown4.Value = New Decimal(value) / 100

            address = 2118
            value = bytesToInt(DK411_ConfigBuffer(address), DK411_ConfigBuffer(address + 1))
            NumericUpDown5.Value = New Decimal(value) / 100

            address = 2120
            value = bytesToInt(DK411_ConfigBuffer(address), DK411_ConfigBuffer(address + 1))
            ComboBox2.SelectedIndex = value

            address = 2122
            value = bytesToInt(DK411_ConfigBuffer(address), DK411_ConfigBuffer(address + 1))
            NumericUpDown6.Value = New Decimal(value) / 100

            address = 2124
            value = bytesToInt(DK411_ConfigBuffer(address), DK411_ConfigBuffer(address + 1))
            ComboBox4.SelectedIndex = value

            address = 2126
            value = bytesToInt(DK411_ConfigBuffer(address), DK411_ConfigBuffer(address + 1))
            ComboBox3.SelectedIndex = value

            address = 2128
            value = bytesToInt(DK411_ConfigBuffer(address), DK411_ConfigBuffer(address + 1))
            NumericUpDown13.Value = New Decimal(value) / 100

            address = 2130
            value = bytesToInt(DK411_ConfigBuffer(address), DK411_ConfigBuffer(address + 1))
            NumericUpDown12.Value = New Decimal(value) / 100

            address = 2132
            value = bytesToInt(DK411_ConfigBuffer(address), DK411_ConfigBuffer(address + 1))
            NumericUpDown11.Value = New Decimal(value) / 1000

            address = 2134
            value = bytesToInt(DK411_ConfigBuffer(address), DK411_ConfigBuffer(address + 1))
            NumericUpDown10.Value = New Decimal(value) / 100

            address = 2136
            value = bytesToInt(DK411_ConfigBuffer(address), DK411_ConfigBuffer(address + 1))
            NumericUpDown9.Value = New Decimal(value) / 100

            address = 2138
            value = bytesToInt(DK411_ConfigBuffer(address), DK411_ConfigBuffer(address + 1))
            NumericUpDown8.Value = New Decimal(value) / 100

            address = 2140
            value = bytesToInt(DK411_ConfigBuffer(address), DK411_ConfigBuffer(address + 1))
            ComboBox1.SelectedIndex = value

            address = 2142
            value = bytesToInt(DK411_ConfigBuffer(address), DK411_ConfigBuffer(address + 1))
            NumericUpDown7.Value = New Decimal(value) / 100

            address = 2144
            value = bytesToInt(DK411_ConfigBuffer(address), DK411_ConfigBuffer(address + 1))
            ComboBox7.SelectedIndex = value

            address = 2146
            value = bytesToInt(DK411_ConfigBuffer(address), DK411_ConfigBuffer(address + 1))
            ComboBox6.SelectedIndex = value

            address = 2148
            value = bytesToInt(DK411_ConfigBuffer(address), DK411_ConfigBuffer(address + 1))
            NumericUpDown15.Value = New Decimal(value) / 100

            address = 2150
            value = bytesToInt(DK411_ConfigBuffer(address), DK411_ConfigBuffer(address + 1))
            NumericUpDown14.Value = New Decimal(value) / 100

            address = 2152
            value = bytesToInt(DK411_ConfigBuffer(address), DK411_ConfigBuffer(address + 1))
            ComboBox8.SelectedIndex = value

            address = 2154
            value = bytesToInt(DK411_ConfigBuffer(address), DK411_ConfigBuffer(address + 1))
            ComboBox5.SelectedIndex = value

            address = 2156
            value = bytesToInt(DK411_ConfigBuffer(address), DK411_ConfigBuffer(address + 1))
            NumericUpDown17.Value = New Decimal(value) / 100

            address = 2158
            value = bytesToInt(DK411_ConfigBuffer(address), DK411_ConfigBuffer(address + 1))
            NumericUpDown16.Value = New Decimal(value) / 100

            address = 2160
            value = bytesToInt(DK411_ConfigBuffer(address), DK411_ConfigBuffer(address + 1))
            ' The last field is treated as signed. After the call, a negative result is lowered by
            ' one before the tenfold scaling, so -5 displays as -60, while 5 displays as 50.
            value = Convert_Uint16ToInt16(value)
            negativevalue = value < 0
            ' Both branches multiply by 10; the only difference is the decrement applied to
            ' negative values first.
            If negativevalue Then
                value = value - 1
                NumericUpDown252.Value = value * 10
            Else
                NumericUpDown252.Value = value * 10
            End If
        Catch ex As Exception
            If 0 Then _
       MessageBox.Show("frmGlobalMain_OG0201/SetProcGUIComp_PhsOverCurr()" & vbNewLine & ex.Message,
                       MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Same field sequence and scaling as SetProcGUIComp_PhsOverCurr, read from 3000 to 3056 into a
    ''' separate set of controls.
    ''' </summary>
    Private Sub SetProcGUIComp_PhsOverCurrB()
        Try
            Dim address As Integer
            Dim value As Integer

            ' Each field here sits 896 bytes after its counterpart in SetProcGUIComp_PhsOverCurr,
            ' for example 3008 against 2112, both shown in thousandths.
            address = 3000
            value = bytesToInt(DK411_ConfigBuffer(address), DK411_ConfigBuffer(address + 1))
            ComboBox18.SelectedIndex = value

            address = 3002
            value = bytesToInt(DK411_ConfigBuffer(address), DK411_ConfigBuffer(address + 1))
            ComboBox17.SelectedIndex = value

            address = 3004
            value = bytesToInt(DK411_ConfigBuffer(address), DK411_ConfigBuffer(address + 1))
            NumericUpDown35.Value = New Decimal(value) / 100

            address = 3006
            value = bytesToInt(DK411_ConfigBuffer(address), DK411_ConfigBuffer(address + 1))
            NumericUpDown34.Value = New Decimal(value) / 100

            address = 3008
            value = bytesToInt(DK411_ConfigBuffer(address), DK411_ConfigBuffer(address + 1))
            NumericUpDown33.Value = New Decimal(value) / 1000

            address = 3010
            value = bytesToInt(DK411_ConfigBuffer(address), DK411_ConfigBuffer(address + 1))
            NumericUpDown32.Value = New Decimal(value) / 100

            address = 3012
            value = bytesToInt(DK411_ConfigBuffer(address), DK411_ConfigBuffer(address + 1))
            NumericUpDown31.Value = New Decimal(value) / 100

            address = 3014
            value = bytesToInt(DK411_ConfigBuffer(address), DK411_ConfigBuffer(address + 1))
            NumericUpDown30.Value = New Decimal(value) / 100

            address = 3016
            value = bytesToInt(DK411_ConfigBuffer(address), DK411_ConfigBuffer(address + 1))
            ComboBox16.SelectedIndex = value

            address = 3018
            value = bytesToInt(DK411_ConfigBuffer(address), DK411_ConfigBuffer(address + 1))
            NumericUpDown29.Value = New Decimal(value) / 100

            address = 3020
            value = bytesToInt(DK411_ConfigBuffer(address), DK411_ConfigBuffer(address + 1))
            ComboBox13.SelectedIndex = value

            address = 3022
            value = bytesToInt(DK411_ConfigBuffer(address), DK411_ConfigBuffer(address + 1))
            ComboBox12.SelectedIndex = value

            address = 3024
            value = bytesToInt(DK411_ConfigBuffer(address), DK411_ConfigBuffer(address + 1))
            NumericUpDown26.Value = New Decimal(value) / 100

            address = 3026
            value = bytesToInt(DK411_ConfigBuffer(address), DK411_ConfigBuffer(address + 1))
            NumericUpDown25.Value = New Decimal(value) / 100

            address = 3028
            value = bytesToInt(DK411_ConfigBuffer(address), DK411_ConfigBuffer(address + 1))
            NumericUpDown24.Value = New Decimal(value) / 1000

            address = 3030
            value = bytesToInt(DK411_ConfigBuffer(address), DK411_ConfigBuffer(address + 1))
            NumericUpDown23.Value = New Decimal(value) / 100

            address = 3032
            value = bytesToInt(DK411_ConfigBuffer(address), DK411_ConfigBuffer(address + 1))
            NumericUpDown22.Value = New Decimal(value) / 100

            address = 3034
            value = bytesToInt(DK411_ConfigBuffer(address), DK411_ConfigBuffer(address + 1))
            NumericUpDown21.Value = New Decimal(value) / 100

            address = 3036
            value = bytesToInt(DK411_ConfigBuffer(address), DK411_ConfigBuffer(address + 1))
            ComboBox11.SelectedIndex = value

            address = 3038
            value = bytesToInt(DK411_ConfigBuffer(address), DK411_ConfigBuffer(address + 1))
            NumericUpDown20.Value = New Decimal(value) / 100

            address = 3040
            value = bytesToInt(DK411_ConfigBuffer(address), DK411_ConfigBuffer(address + 1))
            ComboBox15.SelectedIndex = value

            address = 3042
            value = bytesToInt(DK411_ConfigBuffer(address), DK411_ConfigBuffer(address + 1))
            ComboBox14.SelectedIndex = value

            address = 3044
            value = bytesToInt(DK411_ConfigBuffer(address), DK411_ConfigBuffer(address + 1))
            NumericUpDown28.Value = New Decimal(value) / 100

            address = 3046
            value = bytesToInt(DK411_ConfigBuffer(address), DK411_ConfigBuffer(address + 1))
            NumericUpDown27.Value = New Decimal(value) / 100

            address = 3048
            value = bytesToInt(DK411_ConfigBuffer(address), DK411_ConfigBuffer(address + 1))
            ComboBox10.SelectedIndex = value

            address = 3050
            value = bytesToInt(DK411_ConfigBuffer(address), DK411_ConfigBuffer(address + 1))
            ComboBox9.SelectedIndex = value

            address = 3052
            value = bytesToInt(DK411_ConfigBuffer(address), DK411_ConfigBuffer(address + 1))
            NumericUpDown19.Value = New Decimal(value) / 100

            address = 3054
            value = bytesToInt(DK411_ConfigBuffer(address), DK411_ConfigBuffer(address + 1))
            NumericUpDown18.Value = New Decimal(value) / 100

            address = 3056
            value = bytesToInt(DK411_ConfigBuffer(address), DK411_ConfigBuffer(address + 1))
            value = Convert_Uint16ToInt16(value)
            ' The same signed rule applies: a negative value is lowered by one before the tenfold
            ' scaling, so -1 displays as -20.
            If value < 0 Then value = value - 1
            NumericUpDown253.Value = value * 10
        Catch ex As Exception
            If 0 Then _
       MessageBox.Show("frmGlobalMain_OG0201/SetProcGUIComp_PhsOverCurrB" & vbNewLine & ex.Message,
                       MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


End Class
End Namespace
