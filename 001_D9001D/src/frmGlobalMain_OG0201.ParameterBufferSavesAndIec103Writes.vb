' Moves parameter values between form controls and the byte array DK411_ConfigBuffer. On write,
' UpdateParametersGUIObjects picks a save routine by control type. Each save routine finds the
' control by name in DT_ParameterControls and takes the buffer address from that row. It then
' stores the value as a two-byte word, as a bit field merged into the existing word, or as a run
' of one-byte characters. The SetIEC103 routines go the other way, reading fixed buffer regions
' into numeric boxes and combo boxes that they find by name inside tab pages. Columns of
' DT_ParameterControls are read by position, so the column order must stay fixed.
Imports DK_MultiControls
Namespace D9001D
Partial Public Class frmGlobalMain_OG0201
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes a checkbox's ParameterValue into the buffer. Every row whose column 7 equals the
    ''' control name is applied, not just the first. Column 1 gives the address of a two-byte word
    ''' at address and address+1. When column 2 contains "BIT", the existing word is read and
    ''' SetClearBIT sets or clears the one bit chosen by GetBitValue. The word is then written back,
    ''' so the other bits of the word are kept. Otherwise the whole value replaces both bytes.
    ''' </summary>
    Private Sub SaveParameterToBuffer_CK(ByVal control As Control)
        Dim CK As DK_CheckBox = CType(control, DK_CheckBox)

        For Each DR As DataRow In DT_ParameterControls.Rows
            If DR(7) = CK.Name Then                         ' found current control in excel table
                Dim address As Integer = CType(DR(1), Integer)

                If DR(2).ToString.Contains("BIT") Then
                    Dim bitval As Integer = GetBitValue(DR(2))
                    Dim temp As Integer = CK.ParameterValue
                    Dim wbyte As UInt16 = BytesToUshort(DK411_ConfigBuffer(address), DK411_ConfigBuffer(address + 1))
                    SetClearBIT(wbyte, temp, bitval)
                    Dim rsplit() As Byte = IntToByte(wbyte)
                    DK411_ConfigBuffer(address) = rsplit(0)
                    DK411_ConfigBuffer(address + 1) = rsplit(1)

                Else
                    Dim rsplit() As Byte = IntToByte(CK.ParameterValue)

                    DK411_ConfigBuffer(address) = rsplit(0)
                    DK411_ConfigBuffer(address + 1) = rsplit(1)
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Writes a DK_ComboBox value. When column 3 is "BIT" and column 2 holds one of the exact
    ''' bit-list texts below, the value is merged into the stored 16-bit word by shifting. Any other
    ''' row writes the whole value as two bytes. The bit-list texts are compared with =, not parsed,
    ''' so they must match character for character.
    ''' </summary>
    Private Sub SaveParameterToBuffer_CB(ByVal control As Control)
        Dim CB As DK_ComboBox = CType(control, DK_ComboBox)

        For Each DR As DataRow In DT_ParameterControls.Rows
            If DR(7) = CB.Name Then ' found current control in exel table
                Dim address As Integer = CType(DR(1), Integer)
                ' This is computed for every matching row, but only the final Else branch stores
                ' it. CShort raises OverflowException for a value outside -32768 to 32767, even
                ' when a bit branch is then taken.
                Dim rsplit() As Byte = IntToByte(CShort(CB.ReadValue))
                If DR(3).ToString = "BIT" And DR(2).ToString = "_BIT13d,_BIT14d,_BIT15d" Then
                    Dim word As UInt16 = CB.ReadValue

                    ' Shifting a UInt16 drops the bits pushed past bit 15, so only the three low
                    ' bits of the value land in bits 13-15. For example, value 5 gives &HA000.
                    word <<= 13
                    Dim res As UInt16 = BytesToUshort(DK411_ConfigBuffer(address), DK411_ConfigBuffer(address + 1))
                    ' Shifting left and then right by 3 zeroes bits 13-15 and keeps bits 0-12 of
                    ' the stored word, so the bit 12 field survives.
                    res <<= 3
                    res >>= 3
                    ' Example: stored &H1234 already has bits 13-15 clear and stays &H1234. With
                    ' value 5 the result is &H1234 Or &HA000 = &HB234.
                    word = res Or word
                    Dim resr() As Byte = IntToByte(word)
                    DK411_ConfigBuffer(address) = resr(0)
                    DK411_ConfigBuffer(address + 1) = resr(1)

                ElseIf DR(3).ToString = "BIT" And DR(2).ToString = "_BIT12d" Then

                    Dim word As UInt16 = CB.ReadValue
                    ' The value is placed from bit 12 upward; value 1 gives &H1000.
                    word <<= 12
                    Dim res As UInt16 = BytesToUshort(DK411_ConfigBuffer(address), DK411_ConfigBuffer(address + 1))
                    ' Shifting right and then left by 13 keeps only bits 13-15 of the stored word
                    ' and clears bits 0-12 before the value is ORed in. Stored &HB234 becomes
                    ' &HA000, and with value 1 the result is &HB000.
                    res >>= 13
                    res <<= 13
                    res = res Or word
                    Dim resr() As Byte = IntToByte(res)
                    DK411_ConfigBuffer(address) = resr(0)
                    DK411_ConfigBuffer(address + 1) = resr(1)

                ElseIf DR(3).ToString = "BIT" And DR(2).ToString = "_BIT8d,_BIT9d" Then

                    Dim word As UInt16 = CB.ReadValue
                    ' The value starts at bit 8, so value 3 gives &H0300.
                    word <<= 8
                    Dim res As UInt16 = BytesToUshort(DK411_ConfigBuffer(address), DK411_ConfigBuffer(address + 1))
                    ' This keeps bits 10-15 of the stored word and clears bits 0-9. Stored &HFFFF
                    ' becomes &HFC00, and Or &H0300 gives &HFF00.
                    res >>= 10
                    res <<= 10
                    res = res Or word
                    Dim resr() As Byte = IntToByte(res)
                    DK411_ConfigBuffer(address) = resr(0)
                    DK411_ConfigBuffer(address + 1) = resr(1)

                ElseIf DR(3).ToString = "BIT" And DR(2).ToString = "_BIT0d,_BIT1d,_BIT2d,_BIT3d,_BIT4d,_BIT5d,_BIT6d" Then
                    Dim word As UInt16 = CB.ReadValue
                    Dim res As UInt16 = BytesToUshort(DK411_ConfigBuffer(address), DK411_ConfigBuffer(address + 1))
                    ' This clears the low byte of the stored word and keeps the high byte. The
                    ' value is ORed in unshifted, so stored &H1234 with value &H25 gives &H1225. A
                    ' value above &HFF would also set bits in the high byte.
                    res >>= 8
                    res <<= 8
                    res = res Or word
                    Dim resr() As Byte = IntToByte(res)
                    DK411_ConfigBuffer(address) = resr(0)
                    DK411_ConfigBuffer(address + 1) = resr(1)
                ElseIf DR(2).ToString = "_BIT15d__" Then
                    Dim word As UInt16 = CB.ReadValue
                    word <<= 15
                    Dim res As UInt16 = BytesToUshort(DK411_ConfigBuffer(address), DK411_ConfigBuffer(address + 1))
                    ' Shifting left and then right by 1 zeroes bit 15 of the stored word. Only bit 0
                    ' of the value survives the shift, so an odd value sets bit 15 and an even value clears it.
                    res <<= 1
                    res >>= 1
                    res = res Or word
                    Dim resr() As Byte = IntToByte(res)
                    DK411_ConfigBuffer(address) = resr(0)
                    DK411_ConfigBuffer(address + 1) = resr(1)
                Else
                    ' Rows that match none of the bit patterns store the whole value computed
                    ' above into both bytes.
                    DK411_ConfigBuffer(address) = rsplit(0)
                    DK411_ConfigBuffer(address + 1) = rsplit(1)
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Writes the combo box value as a whole two-byte word at the column 1 address, for every row
    ''' that names the control. No bit merging is done.
    ''' </summary>
    Private Sub SaveParameterToBuffer_CB_STD(ByVal control As Control)
        Dim CB As DK_ComboBox_Std = CType(control, DK_ComboBox_Std)
        Dim buff_index As Integer
        For Each DR As DataRow In DT_ParameterControls.Rows

            If DR(7) = CB.Name Then ' found current control in exel table
                buff_index = CInt(DR(1))
                Dim rsplit() As Byte = IntToByte(CInt(CB.ReadValue))
                DK411_ConfigBuffer(buff_index) = rsplit(0)
                DK411_ConfigBuffer(buff_index + 1) = rsplit(1)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Writes a masked box's text into the buffer one byte per character, starting at the column 1
    ''' address. It is the routine the Write path calls. Only rows whose column 2 contains
    ''' "_BX_CHAR" write anything. Column 13 picks the layout: input labels take a fixed 22 bytes
    ''' and output labels 15 bytes, both padded with spaces and cut off beyond that length. Other
    ''' rows use the width in column 9 and pad with '-'.
    ''' </summary>
    Private Sub SaveParameterFromBuffer_MK(ByVal control As Control)

        Dim MK As DK_MaskedBoxControl = CType(control, DK_MaskedBoxControl)
        For Each DR As DataRow In DT_ParameterControls.Rows
            If DR(7) = MK.Name Then   ' found current control in excel table
                Dim buff_index As Integer = CInt(DR(1))
                ' Only the length of this array is used, as the field width for the default
                ' layout.
                Dim strResponse_array1(CInt(DR(9)) - 1) As Byte

                If DR(2).ToString.Contains("_BX_CHAR") Then

                    If DR(13).ToString = "GrpBx_Input_Labels" Then
                        Dim temp1(22) As Char
                        Dim temp2(22) As Char

                        temp2 = MK.ReadValue

                        ' Example: "PUMP" gives four letter bytes followed by 18 space bytes (code
                        ' 32), 22 bytes in all.
                        For f As Integer = 0 To 21
                            If f <= temp2.Length - 1 Then
                                temp1(f) = temp2(f)
                                ' AscW And 255 keeps the low byte of the UTF-16 code, so a
                                ' character above code 255 is stored as that low byte only.
                                DK411_ConfigBuffer(buff_index + f) = AscW(temp1(f)) And 255
                            Else
                                temp1(f) = " "c
                                DK411_ConfigBuffer(buff_index + f) = AscW(temp1(f))
                            End If
                        Next
                    ElseIf DR(13).ToString = "GrpBx_Output_Labels" Then
                        Dim temp1(15) As Char
                        Dim temp2(15) As Char

                        temp2 = MK.ReadValue

                        ' Exactly 15 bytes are written; text beyond 15 characters is dropped.
                        For f As Integer = 0 To 14
                            If f <= temp2.Length - 1 Then
                                temp1(f) = temp2(f)
                                DK411_ConfigBuffer(buff_index + f) = AscW(temp1(f)) And 255
                            Else
                                temp1(f) = " "c
                                DK411_ConfigBuffer(buff_index + f) = AscW(temp1(f))
                            End If
                        Next
                    Else

                        Dim s1 As String = MK.ReadValue

                        Dim str As Char() = New Char(strResponse_array1.Length - 1) {}
                        ' Text longer than the column 9 width makes str(J) throw
                        ' IndexOutOfRangeException, and nothing in this routine catches it.
                        For J As Integer = 0 To s1.Length - 1
                            str(J) = s1(J)
                            DK411_ConfigBuffer(buff_index + J) = AscW(str(J)) And 255
                        Next

                        ' Fills the rest of the width with '-'. For example, width 8 and text "AB"
                        ' write A, B and six '-' bytes.
                        For J As Integer = s1.Length To strResponse_array1.Length - 1
                            str(J) = "-"c
                            DK411_ConfigBuffer(buff_index + J) = AscW(str(J))
                        Next
                    End If
                End If
            End If
        Next
    End Sub

    '----------------------------------------------------------------------------
    '---read controls
    Private Sub UpdateParametersGUIObjects(ByVal operation As ParameterReadWriteOperation)

        ' Read fills each control from the buffer, and Write copies each control into the buffer;
        ' any other operation value does nothing. The TypeOf checks run in order and the first
        ' match wins. A control type derived from a type earlier in the list would therefore be
        ' handled as that earlier type.
        If operation = ParameterReadWriteOperation.Read Then

            For Each control As Control In ParameterControlsList
                Dim type As Type = control.GetType

                If TypeOf control Is DK_IPSelectControl Then
                    LoadParameterFromBuffer_ISC(control)
                ElseIf TypeOf control Is DK_CheckBox Then
                    LoadParameterFromBuffer_CK(control)
                ElseIf TypeOf control Is DK_ComboBox Then
                    LoadParameterFromBuffer_CB(control)
                ElseIf TypeOf control Is DK_ComboBox_Std Then
                    LoadParameterFromBuffer_CB_STD(control)
                ElseIf TypeOf control Is DK_ComboControl Then
                    LoadParameterFromBuffer_CC(control)
                ElseIf TypeOf control Is DK_MaskedBoxControl Then
                    LoadParameterFromBuffer_MK(control)
                ElseIf TypeOf control Is DK_NumericUpDown Then
                    LoadParameterFromBuffer_NC(control)
                ElseIf TypeOf control Is DK_ScreenSelection Then
                    LoadParameterFromBuffer_USS(control)
                ElseIf TypeOf control Is DK_InputController411 Then
                    LoadParameterFromBuffer_IC(control)
                ElseIf TypeOf control Is DK_ComboControl2 Then
                    LoadParameterFromBuffer_CC2(control)
                End If

            Next
            '------------------------
        ElseIf operation = ParameterReadWriteOperation.Write Then

            For Each control As Control In ParameterControlsList
                Dim type As Type = control.GetType

                If TypeOf control Is DK_IPSelectControl Then
                    SaveParameterToBuffer_ISC(control)
                ElseIf TypeOf control Is DK_CheckBox Then
                    SaveParameterToBuffer_CK(control)
                ElseIf TypeOf control Is DK_ComboBox Then
                    SaveParameterToBuffer_CB(control)
                ElseIf TypeOf control Is DK_ComboBox_Std Then
                    SaveParameterToBuffer_CB_STD(control)
                ElseIf TypeOf control Is DK_ComboControl Then
                    SaveParameterToBuffer_CC(control)
                ElseIf TypeOf control Is DK_MaskedBoxControl Then
                    ' The masked box is saved by SaveParameterFromBuffer_MK, which writes into the
                    ' buffer.
                    SaveParameterFromBuffer_MK(control)
                ElseIf TypeOf control Is DK_NumericUpDown Then
                    SaveParameterToBuffer_NC(control)
                ElseIf TypeOf control Is DK_ScreenSelection Then
                    SaveParameterToBuffer_USS(control)
                ElseIf TypeOf control Is DK_InputController411 Then
                    SaveParameterToBuffer_IC(control)
                ElseIf TypeOf control Is DK_ComboControl2 Then
                    SaveParameterToBuffer_CC2(control)
                End If

            Next
        End If
    End Sub

    ''' <summary>
    ''' Fills the protection, command and common controls from the buffer, in that order. Each
    ''' called routine catches its own exceptions, so a failure in one does not stop the next from
    ''' running.
    ''' </summary>
    Private Sub SetIEC103()

        Try
            SetIEC103ProtectionControls()
            SetIEC103CommandControls()
            SetIEC103CommonControls()

        Catch ex As Exception
            ' With EXCEPTION_MSG_PERMISSION off, the exception is swallowed and no message is
            ' shown.
            If EXCEPTION_MSG_PERMISSION Then
                MessageBox.Show("frmGlobalMain_OG0201/SetIEC103()" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Blocks 1 and 2 are contiguous: 6788 + 32*6 = 6980, and 6980 + 32*6 = 7172, where the command
    ''' rows begin. Block 3 ends at 7683, just before block 4 at 7684.
    ''' </summary>
    Private Sub SetIEC103ProtectionControls()

        Try
            SetIEC103ProtectionControlsConfig1()
            SetIEC103ProtectionControlsConfig2()
            SetIEC103ProtectionControlsConfig3()
            SetIEC103ProtectionControlsConfig4()

        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then
                MessageBox.Show("frmGlobalMain_OG0201/SetIEC103ProtectionControls" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Loads up to 32 protection rows. Row N reads 6 bytes at 6788 + N*6: a word into the first
    ''' numeric box, a word into the second, and a flags byte. Bits 0 and 1 of the flags byte become
    ''' the selected index (0 or 1) of the two combo boxes, and the sixth byte is not read. A row is
    ''' filled only when N is below inputCount and character N of
    ''' IEC104ProtectionRowsEnableDisableTable is "1". Example: row 3 reads words at 6806 and 6808
    ''' and flags at 6810, and flags value 2 selects index 0 and then index 1.
    ''' </summary>
    Private Sub SetIEC103ProtectionControlsConfig1()

        Try

            Dim Rownumber As Integer ' positiona della tabella sulla produra di read da DK411

            Dim numUpDwn As New NumericUpDown
            Dim comboBx As New ComboBox
            Dim start_register As Integer = 6788

            Dim groupBox_name As String
            Dim groupBox As GroupBox

            Rownumber = 0
            While Rownumber < 32

                ' And evaluates both sides, so Substring still runs when Rownumber >= inputCount.
                ' It throws if the table string is shorter than 32 characters.
                If Rownumber < inputCount And IEC104ProtectionRowsEnableDisableTable.Substring(Rownumber, 1) = "1" Then

                    groupBox_name = "grpBoxProtection103Row" + Rownumber.ToString
                    ' Find searches only the tab page's direct children. If no group box has that
                    ' name, indexing (0) throws and the Catch below ends the whole loop, leaving
                    ' the later rows unchanged.
                    groupBox = DirectCast(TabPg_Protection103.Controls.Find(groupBox_name, False)(0), GroupBox)

                    ' Controls(1) to Controls(4) depend on the group box's child order; index 0 is
                    ' not used here.
                    numUpDwn = DirectCast(groupBox.Controls(1), NumericUpDown)
                    ' Setting Value outside the box's Minimum and Maximum raises
                    ' ArgumentOutOfRangeException, which also stops the remaining rows.
                    numUpDwn.Value = bytesToInt(DK411_ConfigBuffer(start_register + Rownumber * 6 + 0), DK411_ConfigBuffer(start_register + Rownumber * 6 + 0 + 1))

                    numUpDwn = DirectCast(groupBox.Controls(2), NumericUpDown)
                    numUpDwn.Value = bytesToInt(DK411_ConfigBuffer(start_register + Rownumber * 6 + 2), DK411_ConfigBuffer(start_register + Rownumber * 6 + 2 + 1))

                    comboBx = DirectCast(groupBox.Controls(3), ComboBox)
                    comboBx.SelectedIndex = DK411_ConfigBuffer(start_register + Rownumber * 6 + 4) And &H1

                    comboBx = DirectCast(groupBox.Controls(4), ComboBox)
                    ' Shifting right by one moves bit 1 into bit 0 before the mask.
                    comboBx.SelectedIndex = CInt(DK411_ConfigBuffer(start_register + Rownumber * 6 + 4) >> 1) And &H1
                End If
                Rownumber = Rownumber + 1
            End While


        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then
                MessageBox.Show("frmGlobalMain_OG0201/SetIEC103ProtectionControlsConfig1" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Uses the same row layout as SetIEC103ProtectionControlsConfig1 for rows 32-63. Table
    ''' characters and group box names are offset by 32, while buffer rows restart from 6980. No
    ''' inputCount check applies.
    ''' </summary>
    Private Sub SetIEC103ProtectionControlsConfig2()

        Try

            Dim Rownumber As Integer ' positiona della tabella sulla produra di read da DK411

            Dim numUpDwn As New NumericUpDown
            Dim comboBx As New ComboBox
            Dim start_register As Integer = 6980

            Dim groupBox_name As String
            Dim groupBox As GroupBox

            Rownumber = 0
            While Rownumber < 32

                ' The table string needs at least 64 characters; a shorter one throws at Substring
                ' and stops the loop.
                If IEC104ProtectionRowsEnableDisableTable.Substring(Rownumber + 32, 1) = "1" Then

                    groupBox_name = "grpBoxProtection103Row" + (Rownumber + 32).ToString
                    groupBox = DirectCast(TabPg_Protection103.Controls.Find(groupBox_name, False)(0), GroupBox)

                    numUpDwn = DirectCast(groupBox.Controls(1), NumericUpDown)
                    numUpDwn.Value = bytesToInt(DK411_ConfigBuffer(start_register + Rownumber * 6 + 0), DK411_ConfigBuffer(start_register + Rownumber * 6 + 0 + 1))

                    numUpDwn = DirectCast(groupBox.Controls(2), NumericUpDown)
                    numUpDwn.Value = bytesToInt(DK411_ConfigBuffer(start_register + Rownumber * 6 + 2), DK411_ConfigBuffer(start_register + Rownumber * 6 + 2 + 1))

                    comboBx = DirectCast(groupBox.Controls(3), ComboBox)
                    comboBx.SelectedIndex = DK411_ConfigBuffer(start_register + Rownumber * 6 + 4) And &H1

                    comboBx = DirectCast(groupBox.Controls(4), ComboBox)
                    comboBx.SelectedIndex = CInt(DK411_ConfigBuffer(start_register + Rownumber * 6 + 4) >> 1) And &H1
                End If
                Rownumber = Rownumber + 1
            End While


        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then
                MessageBox.Show("frmGlobalMain_OG0201/SetIEC103ProtectionControlsConfig2" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Uses the same 6-byte layout for 64 rows, with table characters and group box names 64-127
    ''' and buffer rows from 7300. Row 63 therefore ends at 7300 + 64*6 - 1 = 7683.
    ''' </summary>
    Private Sub SetIEC103ProtectionControlsConfig3()

        Try

            Dim rownumber As Integer ' positiona della tabella sulla produra di read da DK411

            Dim numUpDwn As New NumericUpDown
            Dim comboBx As New ComboBox
            Dim start_register As Integer = 7300

            Dim groupBox_name As String
            Dim groupBox As GroupBox

            Dim rownumber_Last As Integer

            rownumber = 0
            While rownumber < 64

                ' The table string needs at least 128 characters for every row to be read.
                If IEC104ProtectionRowsEnableDisableTable.Substring(rownumber + 64, 1) = "1" Then

                    groupBox_name = "grpBoxProtection103Row" + (rownumber + 64).ToString
                    groupBox = DirectCast(TabPg_Protection103.Controls.Find(groupBox_name, False)(0), GroupBox)

                    numUpDwn = DirectCast(groupBox.Controls(1), NumericUpDown)
                    numUpDwn.Value = bytesToInt(DK411_ConfigBuffer(start_register + rownumber * 6 + 0), DK411_ConfigBuffer(start_register + rownumber * 6 + 0 + 1))

                    numUpDwn = DirectCast(groupBox.Controls(2), NumericUpDown)
                    numUpDwn.Value = bytesToInt(DK411_ConfigBuffer(start_register + rownumber * 6 + 2), DK411_ConfigBuffer(start_register + rownumber * 6 + 2 + 1))

                    comboBx = DirectCast(groupBox.Controls(3), ComboBox)
                    comboBx.SelectedIndex = DK411_ConfigBuffer(start_register + rownumber * 6 + 4) And &H1

                    comboBx = DirectCast(groupBox.Controls(4), ComboBox)
                    comboBx.SelectedIndex = CInt(DK411_ConfigBuffer(start_register + rownumber * 6 + 4) >> 1) And &H1
                Else

                    rownumber_Last = rownumber

                End If
                rownumber = rownumber + 1
            End While


        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then
                MessageBox.Show("frmGlobalMain_OG0201/SetIEC103ProtectionControlsConfig3" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Loads 16 rows into group boxes 128-143 with the same 6-byte layout from 7684, directly after
    ''' the block of SetIEC103ProtectionControlsConfig3. Rows are gated only by outputCount, not by
    ''' the enable table.
    ''' </summary>
    Private Sub SetIEC103ProtectionControlsConfig4()

        Try

            Dim Rownumber As Integer ' positiona della tabella sulla produra di read da DK411

            Dim numUpDwn As New NumericUpDown
            Dim comboBx As New ComboBox
            Dim start_register As Integer = 7684

            Dim groupBox_name As String
            Dim groupBox As GroupBox

            Rownumber = 0
            While Rownumber < 16

                If Rownumber < outputCount Then

                    groupBox_name = "grpBoxProtection103Row" + (Rownumber + 128).ToString
                    groupBox = DirectCast(TabPg_Protection103.Controls.Find(groupBox_name, False)(0), GroupBox)

                    numUpDwn = DirectCast(groupBox.Controls(1), NumericUpDown)
                    numUpDwn.Value = bytesToInt(DK411_ConfigBuffer(start_register + Rownumber * 6 + 0), DK411_ConfigBuffer(start_register + Rownumber * 6 + 0 + 1))

                    numUpDwn = DirectCast(groupBox.Controls(2), NumericUpDown)
                    numUpDwn.Value = bytesToInt(DK411_ConfigBuffer(start_register + Rownumber * 6 + 2), DK411_ConfigBuffer(start_register + Rownumber * 6 + 2 + 1))

                    comboBx = DirectCast(groupBox.Controls(3), ComboBox)
                    comboBx.SelectedIndex = DK411_ConfigBuffer(start_register + Rownumber * 6 + 4) And &H1

                    comboBx = DirectCast(groupBox.Controls(4), ComboBox)
                    comboBx.SelectedIndex = CInt(DK411_ConfigBuffer(start_register + Rownumber * 6 + 4) >> 1) And &H1
                End If

                Rownumber = Rownumber + 1
            End While


        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then
                MessageBox.Show("frmGlobalMain_OG0201/SetIEC103ProtectionControlsConfig4" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Loads one group box per entry of arrIEC103CommandRows; only the array's length is used. Row
    ''' N reads two words at 7172 + N*4 and 7174 + N*4 into the first and second numeric boxes. Row
    ''' 6 occupies 7196-7199, directly below the word at 7200 read by SetIEC103CommonControls.
    ''' </summary>
    Private Sub SetIEC103CommandControls()

        Try

            Dim numberOfRows As Integer
            Dim startRegister As Integer ' registro iniziale in DK411

            Dim numUpDwn As New NumericUpDown
            Dim comboBx As New ComboBox
            startRegister = 7172

            Dim groupBox_name As String
            Dim groupBox As GroupBox

            For numberOfRows = 0 To arrIEC103CommandRows.Length - 1

                groupBox_name = "grpBoxCommand103Row" + numberOfRows.ToString
                groupBox = DirectCast(TabPg_Command103.Controls.Find(groupBox_name, False)(0), GroupBox)

                numUpDwn = DirectCast(groupBox.Controls(1), NumericUpDown)
                numUpDwn.Value = bytesToInt(DK411_ConfigBuffer(startRegister + (numberOfRows * 4) + 0), _
                                            DK411_ConfigBuffer(startRegister + (numberOfRows * 4) + 0 + 1))

                numUpDwn = DirectCast(groupBox.Controls(2), NumericUpDown)
                numUpDwn.Value = bytesToInt(DK411_ConfigBuffer(startRegister + (numberOfRows * 4) + 2), _
                                            DK411_ConfigBuffer(startRegister + (numberOfRows * 4) + 2 + 1))
            Next
        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then
                MessageBox.Show("frmGlobalMain_OG0201/SetIEC103CommandControls" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Reads four consecutive words at 7200, 7202, 7204 and 7206 into four numeric boxes. A value
    ''' outside a box's range throws and leaves the boxes after it unchanged.
    ''' </summary>
    Private Sub SetIEC103CommonControls()

        Try

            Dim start_register As Integer = 7200
            Dim wordData As Integer = bytesToInt(DK411_ConfigBuffer(start_register), DK411_ConfigBuffer(start_register + 1))
            NumUpDwn_IEC103_CA.Value = wordData

            start_register = 7202
            wordData = bytesToInt(DK411_ConfigBuffer(start_register), DK411_ConfigBuffer(start_register + 1))
            NumUpDwn_IEC103_PER.Value = wordData

            start_register = 7204
            wordData = bytesToInt(DK411_ConfigBuffer(start_register), DK411_ConfigBuffer(start_register + 1))
            NumUpDwn_IEC103_FUN.Value = wordData

            start_register = 7206
            wordData = bytesToInt(DK411_ConfigBuffer(start_register), DK411_ConfigBuffer(start_register + 1))
            NumUpDwn_IEC103_INF.Value = wordData

        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then
                MessageBox.Show("frmGlobalMain_OG0201/SetIEC103CommonControls" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Runs the five IEC104 loaders in the order written. An exception that reaches this Catch is
    ''' reported under the label ReadIEC104.
    ''' </summary>
    Private Sub SetIEC104()

        Try
            SetIEC104CommonControls()
            SetIEC104MeasurementControls()
            SetIEC104ProtectionControls()

            SetIEC104ExtraControls()
            SetIEC104CommandControls()

        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then
                MessageBox.Show("frmGlobalMain_OG0201/ReadIEC104" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

    End Sub


End Class
End Namespace
