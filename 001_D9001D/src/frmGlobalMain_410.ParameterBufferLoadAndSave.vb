' Moves parameter values between the shared byte array DK124_ConfigBuffer and the form's parameter
' controls. Each routine takes one control and scans every row of DT_ParameterControls whose
' column 7 equals the control's name. It reads the byte address from column 1 and encoding hints
' from columns 2, 4, 5, 6 and 9. It then either decodes bytes into the control (Load) or encodes
' the control's value back into the buffer (Save). Where a Load and a Save exist for the same
' control kind, they use the same byte offsets. A control whose name matches no row is left
' untouched, and one that matches several rows is processed once per row.
Imports DK_MultiControls

Namespace D9001D
Partial Public Class frmGlobalMain_410
    Inherits System.Windows.Forms.Form

#Region " LoadParameterToScreen "

    ''' <summary>
    ''' Copies a 48-byte block into the screen-selection control. The block starts one byte after
    ''' the row address, so the byte at add itself is skipped, matching the addr + 1 offset used by
    ''' SaveParameterToBuffer_USS_124.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_USS_124(ByVal control As Control)
        Try
            Dim screen As DK_ScreenSelection_124 = control
            For Each row As DataRow In DT_ParameterControls.Rows
                If row(7) = control.Name Then
                    Dim add As Integer = row(1)
                    Dim b(47) As Integer

                    Dim j As Integer = 0
                    ' Both bounds are inclusive, so add + 1 through add + 48 gives 48 iterations
                    ' and fills b(0) to b(47); for add = 100 this reads bytes 101 to 148.
                    For i As Integer = add + 1 To add + 1 + 47
                        b(j) = DK124_ConfigBuffer(i)
                        j += 1
                    Next
                    ' The array is assigned only after every byte is read, so an index error part
                    ' way through jumps to Catch and leaves the control unchanged.
                    screen.ReadParameterValue2 = b
                End If
            Next
        Catch ex As Exception
            ' a is never assigned, so it stays False and the message box is not shown; the
            ' exception is dropped silently and later matching rows are not processed.
            Dim a As Boolean
            If a = True Then MessageBox.Show("frmGlobalMain_410/LoadParameterFromBuffer_USS_124() -->" + vbCrLf + ex.Message, _
                                        MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Reads four consecutive bytes starting exactly at the row address, in buffer order, into the
    ''' IP control; unlike the screen-selection block, there is no one-byte offset.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_ISC(ByVal control As Control)
        Try
            Dim IP_CNTRL As DK_IPSelectControl = control
            For Each row As DataRow In DT_ParameterControls.Rows
                If row(7) = control.Name Then
                    Dim add As Integer = row(1)
                    Dim IP_ADDRESS(3) As Byte
                    IP_ADDRESS(0) = DK124_ConfigBuffer(add)
                    IP_ADDRESS(1) = DK124_ConfigBuffer(add + 1)
                    IP_ADDRESS(2) = DK124_ConfigBuffer(add + 2)
                    IP_ADDRESS(3) = DK124_ConfigBuffer(add + 3)
                    IP_CNTRL.ByteValue = IP_ADDRESS
                End If
            Next
        Catch ex As Exception
            Dim a As Boolean
            If a = True Then MessageBox.Show("frmGlobalMain_410/LoadParameterFromBuffer_ISC() -->" + vbCrLf + ex.Message, _
                                        MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' There is no outer Try here. A failed cast of the control or an out-of-range buffer index
    ''' propagates to the caller, while only the assignment to ReadValue is guarded per row.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_CC(ByVal control As Control)
        Dim CPControl As DK_ComboControl = control
        Dim value, addr As Integer
        For Each row As DataRow In DT_ParameterControls.Rows
            If row(7) = CPControl.Name Then
                addr = row(1)
                ' BYTE rows take the single byte at addr and skip the 16-bit
                ' decode.
                If row(2) = "BYTE" Then
                    value = DK124_ConfigBuffer(addr)
                Else
                    value = bytesToInt(DK124_ConfigBuffer(addr), DK124_ConfigBuffer(addr + 1))
                End If
                Try
                    ' Temperature combos store signed values as a raw 16-bit word, so anything
                    ' above 60000 is read as negative by subtracting 65536; for example, 65526
                    ' becomes -10.
                    If (row(6) = "ComboControlTemp" And value > 60000) Then
                        CPControl.ReadValue = value - 65536
                    Else
                        ' Power-factor targets share one stored range. Raw values above 199 map to
                        ' 800 and up (250 becomes 850), and the rest map to negatives (150 becomes
                        ' -849); SaveParameterToBuffer_CC applies the inverse.
                        If row(4) = "Target Cos pf1" Or row(4) = "Target Cos pf2" Then
                            If value > 199 Then
                                value = value + 600
                            Else
                                value = value - 999
                            End If
                            CPControl.ReadValue = value
                        Else
                            CPControl.ReadValue = value
                        End If
                    End If
                Catch ex As Exception
                    Dim a As Boolean
                    If a = True Then MessageBox.Show(row(4) + ":  " + ex.Message)
                End Try
            End If
        Next
    End Sub

    ''' <summary>
    ''' Alarm limits depend on the compensation enable word at fixed bytes 76 and 77, which is
    ''' re-read for each matching row, so that word must already be in the buffer before this runs.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_CCD410Alarms(ByVal control As Control)
        Try
            Dim CmbAControl As DK_CmbControlD410Alarms = control
            Dim n() As Integer, value, temp, addr As Integer
            For Each row As DataRow In DT_ParameterControls.Rows
                If row(7) = CmbAControl.Name Then
                    ' n is reset to two zeros for each row. If column 5 is not V, kW or kVAR, no
                    ' Case matches and the control gets high limit 0 and value 0.
                    ReDim n(1)
                    temp = bytesToInt(DK124_ConfigBuffer(76), DK124_ConfigBuffer(77)) 'this is the compensation alarm base enble 'KC_AlarmBaseEn'
                    addr = row(1)
                    value = bytesToInt(DK124_ConfigBuffer(addr), DK124_ConfigBuffer(addr + 1))
                    ' Column 5 holds the unit. Each helper returns the high limit in n(0) and the
                    ' decoded value in n(1).
                    Select Case row(5)
                        Case "V" : n = GetVoltAlarmLimitsAndValue(temp, value)
                        Case "kW", "kVAR" : n = GetkWAlarmLimitsAndValue(temp, value, 9999) 'imax is not require for any kind of encoding and decoding
                    End Select
                    CmbAControl.HighLimit = n(0) 'set the high limit to the range 
                    CmbAControl.UpdateAll() 'update all will set the values of min and max
                    CmbAControl.ReadValue = n(1) 'value needs to set once maximum and minimum limit sets 
                End If
            Next
        Catch ex As Exception
            Dim a As Boolean
            If a = True Then MessageBox.Show("frmGlobalMain_410/LoadParameterFromBuffer_CCD410Alarms() -->" + vbCrLf + ex.Message, _
                                        MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Loads a plain 16-bit numeric parameter: the bytes at addr and addr + 1 are combined by
    ''' bytesToInt with no scaling or sign handling here.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_NC(ByVal control As Control)
        Try
            Dim NControl As DK_NumericUpDown = control
            For Each row As DataRow In DT_ParameterControls.Rows
                If row(7) = NControl.Name Then
                    Dim addr As Integer = row(1)
                    Dim temp As Integer = bytesToInt(DK124_ConfigBuffer(addr), DK124_ConfigBuffer(addr + 1))
                    NControl.ReadValue = temp
                End If
            Next
        Catch ex As Exception
            Dim a As Boolean
            If a = True Then MessageBox.Show("frmGlobalMain_410/LoadParameterFromBuffer_NC() -->" + vbCrLf + ex.Message, _
                                        MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub LoadParameterFromBuffer_CK(ByVal control As Control)
        Try
            Dim CbxControl As DK_CheckBox = control
            Dim addr As Integer
            For Each row As DataRow In DT_ParameterControls.Rows
                If row(7) = CbxControl.Name Then
                    addr = row(1)
                    ' Types containing BIT pack one flag into a 16-bit word. GetBitValue takes the
                    ' selector from the type string and GetBitParameterValue extracts that flag
                    ' from the word; for other types the whole word is the value.
                    If row(2).ToString.Contains("BIT") Then
                        Dim bitValue As Integer = GetBitValue(row(2))
                        Dim temp As UShort = BytesToUshort(DK124_ConfigBuffer(addr), DK124_ConfigBuffer(addr + 1))
                        Dim cbxValue As Integer = GetBitParameterValue(temp, bitValue)
                        CbxControl.ParameterValue = cbxValue
                    Else
                        Dim value As Integer = bytesToInt(DK124_ConfigBuffer(addr), DK124_ConfigBuffer(addr + 1))
                        CbxControl.ParameterValue = value
                    End If
                End If
            Next
        Catch ex As Exception
            Dim a As Boolean
            If a = True Then MessageBox.Show("frmGlobalMain_410/LoadParameterFromBuffer_CK() -->" + vbCrLf + ex.Message, _
                                        MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Decodes the same way as LoadParameterFromBuffer_CK, but the result goes to the combo box's
    ''' ReadValue. The initial 0 is always overwritten by one of the two branches.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_CB(ByVal control As Control)
        Try
            Dim CbxControl As DK_ComboBox = control
            Dim addr As Integer
            For Each row As DataRow In DT_ParameterControls.Rows
                If row(7) = CbxControl.Name Then
                    addr = row(1)
                    Dim value As Integer = 0
                    If row(2).ToString.Contains("BIT") Then
                        Dim bitValue As Integer = GetBitValue(row(2))
                        Dim temp As UShort = BytesToUshort(DK124_ConfigBuffer(addr), DK124_ConfigBuffer(addr + 1))
                        value = GetBitParameterValue(temp, bitValue)
                    Else
                        value = bytesToInt(DK124_ConfigBuffer(addr), DK124_ConfigBuffer(addr + 1))
                    End If
                    CbxControl.ReadValue = value
                End If
            Next
        Catch ex As Exception
            Dim a As Boolean
            If a = True Then MessageBox.Show("frmGlobalMain_410Pro/LoadParameterFromBuffer_CB()-->" + vbCrLf + ex.Message, _
                                            MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Only rows whose type contains _BX_CHAR are read. Column 9 gives the character count passed
    ''' to GetCharArrayFromBuffer, and rows of any other type leave the control as it is.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_MK(ByVal control As Control)
        Try
            Dim MBControl As DK_MaskedBoxControl = control
            For Each row As DataRow In DT_ParameterControls.Rows
                If row(7) = MBControl.Name Then
                    Dim addr As Integer = row(1)
                    Dim ChrBuff(row(9) - 1) As Byte
                    If row(2).ToString.Contains("_BX_CHAR") Then
                        Dim sChar As String = ""
                        sChar = GetCharArrayFromBuffer(DK124_ConfigBuffer, addr, row(9))
                        MBControl.ReadValue = sChar
                    End If
                End If
            Next
        Catch ex As Exception
            Dim a As Boolean
            If a = True Then MessageBox.Show("frmGlobalMain_410/LoadParameterFromBuffer_MK() -->" + vbCrLf + ex.Message, _
                            MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


#End Region

#Region " SaveParamterToBuffer "

    ''' <summary>
    ''' Writes a 10-byte analog output record at the row address: bytes 0-1 hold the function index,
    ''' 2-5 the minimum and 6-9 the maximum. Only the first four bytes of each DecimalToByte result
    ''' are kept.
    ''' </summary>
    Private Sub SaveParameterToBuffer_OC(ByVal control As Control)
        Try
            Dim OutCtrl As DK_AnalogOutputs_DK410 = control
            Dim addr As Integer
            For Each row As DataRow In DT_ParameterControls.Rows
                If row(7) = control.Name Then
                    Dim temp(9) As Byte
                    addr = row(1)
                    Dim value As UShort
                    value = OutCtrl.GetSetFnctIndex
                    Dim val_Byte() As Byte = UShortToByte(value)
                    temp(0) = val_Byte(0) : temp(1) = val_Byte(1)
                    Dim val_Byte1() As Byte = DecimalToByte(OutCtrl.GetSetMinValue)
                    temp(2) = val_Byte1(0) : temp(3) = val_Byte1(1)
                    temp(4) = val_Byte1(2) : temp(5) = val_Byte1(3)
                    Dim val_Byte2() As Byte = DecimalToByte(OutCtrl.GetSetMaxValue)
                    temp(6) = val_Byte2(0) : temp(7) = val_Byte2(1)
                    temp(8) = val_Byte2(2) : temp(9) = val_Byte2(3)
                    ' The record is built in temp and copied afterwards, so a conversion failure
                    ' before this loop leaves the buffer unchanged.
                    For i As Integer = 0 To temp.Length - 1
                        DK124_ConfigBuffer(addr + i) = temp(i)
                    Next
                End If
            Next
        Catch ex As Exception
            Dim a As Boolean
            If a = True Then MessageBox.Show("frmGlobalMain_410/SaveParameterToBuffer_OC() -->" + vbCrLf + ex.Message, _
                               MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the input configuration word and, when a user string is selected, that string's text
    ''' into a separate table. The table's base address comes from the second comma-separated field
    ''' of column 0.
    ''' </summary>
    Private Sub SaveParameterToBuffer_IC(ByVal control As Control)
        Try
            Dim ICControl As DK_InputController410 = control
            For Each row As DataRow In DT_ParameterControls.Rows
                If row(7) = control.Name Then
                    Dim s() As String = row(0).ToString.Split(","c)
                    Dim index, addr As Integer
                    addr = row(1)
                    Dim varAddress As Integer = GetParameterAddress(s(1))
                    Dim data As UShort = ICControl.ReadParamterConfigValue
                    ' The word is stored low byte first, so &H1234 puts &H34 at addr and &H12 at
                    ' addr + 1.
                    Dim lowByte1 As Byte = data And &HFF
                    Dim highByte1 As Byte = CType((data >> 8) And &HFF, Byte)
                    DK124_ConfigBuffer(addr) = lowByte1
                    DK124_ConfigBuffer(addr + 1) = highByte1
                    index = ICControl.IsInputStringSelected
                    If index > -1 Then
                        ' String slots are 22 bytes apart, so index 2 starts 44 bytes past the
                        ' base address; an index of -1 from IsInputStringSelected means no string
                        ' is written.
                        varAddress = varAddress + (index * 22)
                        Dim sName() As Char = ICControl.GetUserString
                        For i As Integer = 0 To sName.Length - 1
                            ' Each character becomes one byte through AscW. CByte throws
                            ' OverflowException for code points above 255, which stops the
                            ' remaining writes after the configuration word is already stored.
                            DK124_ConfigBuffer(varAddress + i) = CByte(AscW(sName(i)))
                        Next
                    End If
                End If
            Next
        Catch ex As Exception
            Dim a As Boolean
            If a = True Then MessageBox.Show("frmGlobalMain_410/SaveParameterToBuffer_IC() -->" + vbCrLf + ex.Message, _
                           MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Same layout as SaveParameterToBuffer_USS_124 but for the other screen-selection control
    ''' type: 48 values are written to addr + 1 through addr + 48.
    ''' </summary>
    Private Sub SaveParameterToBuffer_USS(ByVal control As Control)
        Try
            Dim screen As DK_ScreenSelection = control
            Dim addr As Integer
            For Each row As DataRow In DT_ParameterControls.Rows
                If row(7) = control.Name Then
                    addr = row(1)
                    Dim parameter() As Integer = screen.ReadParameterValue2
                    For i As Integer = 0 To 47
                        ' CType to Byte throws for values outside 0-255, so a bad entry aborts the
                        ' copy with the earlier bytes already written.
                        DK124_ConfigBuffer(addr + 1 + i) = CType(parameter(i), Byte)
                    Next
                End If
            Next
        Catch ex As Exception
            Dim a As Boolean
            If a = True Then MessageBox.Show("frmGlobalMain_410/SaveParameterToBuffer_USS() -->" + vbCrLf + ex.Message, _
                           MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub SaveParameterToBuffer_USS_124(ByVal control As Control)
        Try
            Dim screen As DK_ScreenSelection_124 = control
            Dim addr As Integer
            For Each row As DataRow In DT_ParameterControls.Rows
                If row(7) = control.Name Then
                    addr = row(1)
                    Dim parameter() As Integer = screen.ReadParameterValue2
                    For i As Integer = 0 To 47
                        ' Uses the same addr + 1 offset as LoadParameterFromBuffer_USS_124, so
                        ' neither routine touches the byte at addr.
                        DK124_ConfigBuffer(addr + 1 + i) = CType(parameter(i), Byte)
                    Next
                End If
            Next
        Catch ex As Exception
            Dim a As Boolean
            If a = True Then MessageBox.Show("frmGlobalMain_410/SaveParameterToBuffer_USS_124() -->" + vbCrLf + ex.Message, _
                           MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Encodes the combo value into two bytes with IntToByte and writes them at addr and addr + 1.
    ''' </summary>
    Private Sub SaveParameterToBuffer_CC(ByVal control As Control)
        Try
            Dim CPControl As DK_ComboControl = control
            For Each row As DataRow In DT_ParameterControls.Rows
                If row(7) = CPControl.Name Then
                    Dim addr As Integer = row(1)
                    Dim value(1) As Byte
                    ' Inverts the power-factor mapping in LoadParameterFromBuffer_CC: 850 is saved
                    ' as 250 and -849 as 150. A value from -799 to 799 matches neither branch, so
                    ' value keeps its initial two zero bytes.
                    If row(4) = "Target Cos pf1" Or row(4) = "Target Cos pf2" Then
                        If CPControl.ReadValue >= 800 Then
                            value = IntToByte(CPControl.ReadValue - 600)
                        ElseIf CPControl.ReadValue <= -800 Then
                            value = IntToByte(CPControl.ReadValue + 999)
                        End If
                    Else
                        value = IntToByte(CPControl.ReadValue)
                    End If
                    DK124_ConfigBuffer(addr) = value(0)
                    DK124_ConfigBuffer(addr + 1) = value(1)
                End If
            Next
        Catch ex As Exception
            Dim a As Boolean
            If a = True Then MessageBox.Show("frmGlobalMain_410/SaveParameterToBuffer_CC() -->" + vbCrLf + ex.Message, _
            MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Encodes the alarm value from the current state of the checkbox control CK_Cntrl_PFCPrm2, not
    ''' from bytes 76-77 as the load does. The stored result therefore follows whatever that
    ''' checkbox currently holds.
    ''' </summary>
    Private Sub SaveParameterToBuffer_CCD410Alarms(ByVal control As Control)
        Try
            Dim CmbAControl As DK_CmbControlD410Alarms = control
            For Each row As DataRow In DT_ParameterControls.Rows
                If row(7) = CmbAControl.Name Then
                    Dim add As Integer = row(1), bit As Integer
                    Dim value(1) As Byte
                    'get the bit from the Screen_selection = 2 /3 for what to save and How 
                    bit = GetDynamicCompCCntrlValue("CK_Cntrl_PFCPrm2") 'Get the value for cbxControl At addr 2 "CK_Cntrl_PFCPrm2"
                    Dim x As Integer = GetAlarmsCompRegValue(bit, CmbAControl.ReadValue)
                    ' GetAlarmsCompRegValue returns the register value, which IntToByte splits
                    ' into the two bytes written at add and add + 1.
                    value = IntToByte(x)
                    DK124_ConfigBuffer(add) = value(0)
                    DK124_ConfigBuffer(add + 1) = value(1)
                End If
            Next
        Catch ex As Exception
            Dim a As Boolean
            If a = True Then MessageBox.Show("frmGlobalMain_410/SaveParameterToBuffer_CCD410Alarms() -->" + vbCrLf + ex.Message, _
                       MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region


End Class
End Namespace
