' Moves device parameters between form controls, a byte configuration buffer (DK411_ConfigBuffer)
' and 16-bit Modbus register arrays, and writes counter values and reset commands to the connected
' device. ConvertParametersToByte splits each register of MBRdRegBuf into two buffer bytes, and
' ConvertParametersToInt packs byte pairs back into MBWrRegBuf. UpdateParametersGUIObjects passes
' each control to a loader or saver for its type, and these find the control's buffer address
' through rows of DT_ParameterControls. The counter and reset routines first call
' UnLockDevCnfgRdPassWord, then set the shared Modbus variables with SetMBVars before each write
' call.
Imports System.Runtime.InteropServices
Imports System.Threading
Imports System.Management

Namespace D9001D
Partial Public Class frmGlobalMain_440
    Inherits System.Windows.Forms.Form


#Region "Parameter Settings "

    ''' <summary>
    ''' Stores the combo box's ReadValue as the first two bytes returned by IntToByte, at addr and
    ''' addr + 1. For example, a row whose column 1 is OffsetForModbusAddr + 20 fills bytes 20 and
    ''' 21.
    ''' </summary>
    Private Sub SaveParameterToBuffer_CB(ByVal control As Control)
        Dim ctrl As DK_MultiControls.DK_ComboBox
        ctrl = CType(control, DK_MultiControls.DK_ComboBox)

        ' The loop does not stop at the first match, so every row whose column 7 equals the
        ' control name is written.
        For Each row As DataRow In DT_ParameterControls.Rows
            If row(7) = control.Name Then
                Dim ByteArr() As Byte
                Dim addr As Integer
                ' Column 1 holds a Modbus address, and subtracting the offset turns it into a byte
                ' index into DK411_ConfigBuffer.
                addr = row(1) - MBRegAddr_DKM440.OffsetForModbusAddr
                ByteArr = IntToByte(ctrl.ReadValue)
                DK411_ConfigBuffer(addr) = ByteArr(0)
                DK411_ConfigBuffer(addr + 1) = ByteArr(1)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Despite its name, this copies text from the masked box into the buffer. Only rows whose
    ''' column 2 contains "_BX_CHAR" are written, and column 9 gives the field length in bytes.
    ''' Spaces become dashes and the field is padded with dashes. For a length of 6, "AB C" is
    ''' stored as "AB-C--".
    ''' </summary>
    Private Sub SaveParameterFromBuffer_MK(ByVal control As Control)
        Dim ctrl As DK_MultiControls.DK_MaskedBoxControl
        ctrl = CType(control, DK_MultiControls.DK_MaskedBoxControl)

        For Each row As DataRow In DT_ParameterControls.Rows
            If row(7) = control.Name Then
                Dim addr As Integer
                addr = row(1) - MBRegAddr_DKM440.OffsetForModbusAddr
                ' tmp_buff is used only for its length, so tmp_char holds column 9 characters.
                ' Text longer than that makes tmp_char(i) throw IndexOutOfRangeException.
                Dim tmp_buff(CInt(row(9)) - 1) As Byte
                If row(2).ToString.Contains("_BX_CHAR") Then
                    Dim str1 As String = ctrl.ReadValue
                    str1 = str1.Replace(" ", "-")
                    Dim tmp_char(tmp_buff.Length - 1) As Char
                    For i As Integer = 0 To str1.Length - 1
                        tmp_char(i) = str1(i)
                        ' Characters go to consecutive bytes with no pair swap, unlike
                        ' AlignWriteChar. A character whose code is above 255 does not fit in a
                        ' Byte and throws OverflowException.
                        DK411_ConfigBuffer(addr + i) = AscW(tmp_char(i))
                    Next

                    ' Runs from the text length to the field end, so it does nothing when the text
                    ' already fills the field.
                    For j = str1.Length To tmp_buff.Length - 1
                        tmp_char(j) = "-"c
                        DK411_ConfigBuffer(addr + j) = AscW(tmp_char(j))
                    Next

                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Read fills each control from the buffer, and Write fills the buffer from each control.
    ''' Controls of any type not tested here are skipped. The buffer must already hold device data
    ''' on Read, and on Write it must still be converted to registers before sending.
    ''' </summary>
    Private Sub UpdateParametersGUIObjects(ByVal operation As ParameterReadWriteOperation)
        If operation = ParameterReadWriteOperation.Read Then
            For Each control In ParameterControlsList
                Dim tp = control.GetType
                If TypeOf control Is DK_MultiControls.DK_IPSelectControl Then
                    LoadParameterFromBuffer_ISC(control)
                ElseIf TypeOf control Is DK_MultiControls.DK_CheckBox Then
                    LoadParameterFromBuffer_CK(control)
                ElseIf TypeOf control Is DK_MultiControls.DK_ComboBox Then
                    LoadParameterFromBuffer_CB(control)
                ElseIf TypeOf control Is DK_MultiControls.DK_ComboControl Then
                    LoadParameterFromBuffer_CC(control)
                ElseIf TypeOf control Is DK_MultiControls.DK_ComboControl3 Then
                    LoadParameterFromBuffer_CC3(control)
                ElseIf TypeOf control Is DK_MultiControls.DK_ComboControl440 Then
                    LoadParameterFromBuffer_CC440(control)
                ElseIf TypeOf control Is DK_MultiControls.DK_MaskedBoxControl Then
                    LoadParameterFromBuffer_MK(control)
                ElseIf TypeOf control Is DK_MultiControls.DK_NumericUpDown Then
                    LoadParameterFromBuffer_NC(control)
                ElseIf TypeOf control Is DK_MultiControls.DK_ScreenSelection Then
                    LoadParameterFromBuffer_USS(control)
                ElseIf TypeOf control Is DK_MultiControls.DK_InputController411 Then
                    LoadParameterFromBuffer_IC(control)
                End If
            Next
        ElseIf operation = ParameterReadWriteOperation.Write Then
            For Each control In ParameterControlsList
                Dim tp = control.GetType
                If TypeOf control Is DK_MultiControls.DK_IPSelectControl Then
                    SaveParameterToBuffer_ISC(control)
                ElseIf TypeOf control Is DK_MultiControls.DK_CheckBox Then
                    SaveParameterToBuffer_CK(control)
                ElseIf TypeOf control Is DK_MultiControls.DK_ComboBox Then
                    SaveParameterToBuffer_CB(control)
                ElseIf TypeOf control Is DK_MultiControls.DK_ComboControl Then
                    SaveParameterToBuffer_CC(control)
                ElseIf TypeOf control Is DK_MultiControls.DK_ComboControl3 Then
                    SaveParameterToBuffer_CC3(control)
                ElseIf TypeOf control Is DK_MultiControls.DK_ComboControl440 Then
                    SaveParameterToBuffer_CC440(control)
                ElseIf TypeOf control Is DK_MultiControls.DK_MaskedBoxControl Then
                    SaveParameterFromBuffer_MK(control)
                ElseIf TypeOf control Is DK_MultiControls.DK_NumericUpDown Then
                    SaveParameterToBuffer_NC(control)
                ElseIf TypeOf control Is DK_MultiControls.DK_ScreenSelection Then
                    SaveParameterToBuffer_USS(control)
                ElseIf TypeOf control Is DK_MultiControls.DK_InputController411 Then
                    SaveParameterToBuffer_IC(control)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Refreshes only the two named controls on Read, and does nothing for Write. The empty Catch
    ''' swallows any loader error, so a failure leaves the remaining controls unrefreshed without
    ''' notice.
    ''' </summary>
    Private Sub UpdateParametersGUIObjects_2(ByVal operation As ParameterReadWriteOperation)
        Try
            If operation = ParameterReadWriteOperation.Read Then
                For Each control In ParameterControlsList
                    If TypeOf control Is DK_MultiControls.DK_MaskedBoxControl Then
                        If control.Name = "MK_Cntrl_UniqueID" Then
                            LoadParameterFromBuffer_MK(control)
                        End If
                    ElseIf TypeOf control Is DK_MultiControls.DK_IPSelectControl Then
                        If control.Name = "IPS_Cntrl_NetworkIP" Then
                            LoadParameterFromBuffer_ISC(control)
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "Align Parameters in buffers"

    ''' <summary>
    ''' Reads characters with the two bytes of each 16-bit pair swapped. An even position takes the
    ''' next byte and an odd one the previous byte. With addr 4 and length 3, the characters come
    ''' from bytes 5, 4 and 7. Because ConvertParametersToByte puts the high byte at the odd index,
    ''' each register's high byte becomes the first character.
    ''' </summary>
    Private Function AlignReadChar(ByRef sourceArry() As Byte, ByVal addr As Integer, ByVal length As Integer) As Char()
        Dim destArry(length - 1) As Char
        For i = 0 To length - 1
            If (addr + i) Mod 2 = 0 Then
                destArry(i) = ChrW(sourceArry(addr + i + 1))
            Else
                destArry(i) = ChrW(sourceArry(addr + i - 1))
            End If
        Next
        Return destArry
    End Function

    ''' <summary>
    ''' Mirror of AlignReadChar. With addr 4, characters 0, 1 and 2 land in bytes 5, 4 and 7, so
    ''' data written here reads back unchanged through AlignReadChar.
    ''' </summary>
    Private Sub AlignWriteChar(ByRef sourceArry() As Byte, ByVal charArry() As Char, ByVal addr As Integer, ByVal Length As Integer)
        For i = 0 To Length - 1
            If (addr + i) Mod 2 = 0 Then
                ' AscW values above 255 cannot be assigned to a Byte and throw OverflowException.
                sourceArry(addr + i + 1) = AscW(charArry(i))
            Else
                sourceArry(addr + i - 1) = AscW(charArry(i))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds a string from Length consecutive bytes in buffer order, without the pair swap used by
    ''' AlignReadChar.
    ''' </summary>
    Private Function GetCharArrayFromBuffer(ByRef sourceArry() As Byte, ByVal addr As Integer, ByVal Length As Integer) As String
        Dim destArry As String = ""
        For i = 0 To Length - 1
            destArry = destArry + ChrW(sourceArry(addr + i))
        Next
        Return destArry
    End Function

#End Region

#Region "DataConvert"

    ''' <summary>
    ''' Register n becomes bytes 2n (low) and 2n + 1 (high), so 0x1234 gives 0x34 then 0x12. The
    ''' buffer length should be even, and MBRdRegBuf needs at least half as many entries as the
    ''' buffer has bytes.
    ''' </summary>
    Private Sub ConvertParametersToByte()
        Dim Indx As Integer = 0
        For Indx = 0 To (DK411_ConfigBuffer.Length / 2) - 1
            DK411_ConfigBuffer(Indx * 2 + 1) = MBRdRegBuf(Indx) >> 8
            DK411_ConfigBuffer(Indx * 2) = MBRdRegBuf(Indx) And &HFF  'Lsb
        Next
    End Sub

    ''' <summary>
    ''' Inverse of ConvertParametersToByte: bytes 0x34 at 2n and 0x12 at 2n + 1 become 0x1234 in
    ''' MBWrRegBuf(n).
    ''' </summary>
    Private Sub ConvertParametersToInt()
        Dim Indx As Integer = 0
        For Indx = 0 To (DK411_ConfigBuffer.Length / 2) - 1
            MBWrRegBuf(Indx) = Convert.ToUInt16(Convert.ToUInt16(DK411_ConfigBuffer(Indx * 2 + 1)) << 8) Or Convert.ToUInt16(DK411_ConfigBuffer(Indx * 2))
        Next
    End Sub

    ''' <summary>
    ''' Copies every RdReg element by index, so WrReg must be at least as long as RdReg.
    ''' </summary>
    Private Sub MoveReadRegToWriteReg(ByRef RdReg() As UShort, ByRef WrReg() As UShort)
        Dim Indx As Integer = 0
        For Indx = 0 To UBound(RdReg)
            WrReg(Indx) = RdReg(Indx)
        Next
    End Sub

    ''' <summary>
    ''' Any positive setVal sets the bit, and zero or a negative value clears it. For example,
    ''' 0x0005 with Bit 1 set becomes 0x0007, and 0x0005 with Bit 0 cleared becomes 0x0004. Bit must
    ''' be 0 to 15, or the shifted mask does not fit in a UShort.
    ''' </summary>
    Private Sub SetClearBIT(ByRef dstVal As UShort, ByVal setVal As Integer, ByVal Bit As Integer)
        Dim mask2Set As UShort = 1 << Bit
        Dim mask2Clear As UShort = Not mask2Set
        If setVal > 0 Then
            dstVal = dstVal Or mask2Set
        Else
            dstVal = dstVal And mask2Clear
        End If
    End Sub

    ''' <summary>
    ''' Returns 1 if the bit is set and 0 if not. For example, 0x0004 gives 1 for Bit 2 and 0 for
    ''' Bit 1.
    ''' </summary>
    Private Function GetBitParameterValue(ByRef srcVal As UShort, ByVal Bit As Integer) As Integer
        Dim res As Integer = 0
        Dim mask2get As UShort = 1 << Bit
        Dim mask2Clear As UShort = Not mask2get
        If ((srcVal And mask2get) > 0) Then
            res = 1
        End If
        Return res
    End Function

    ''' <summary>
    ''' Maps an exact tag from "_BIT0d" to "_BIT15d" onto 0 to 15, which suits the Bit argument of
    ''' SetClearBIT and GetBitParameterValue. Any other string, including one with different case,
    ''' gives -1.
    ''' </summary>
    Private Function GetBitValue(ByVal str As String) As Integer
        GetBitValue = -1
        Select Case str
            Case "_BIT0d"
                GetBitValue = 0
            Case "_BIT1d"
                GetBitValue = 1
            Case "_BIT2d"
                GetBitValue = 2
            Case "_BIT3d"
                GetBitValue = 3
            Case "_BIT4d"
                GetBitValue = 4
            Case "_BIT5d"
                GetBitValue = 5
            Case "_BIT6d"
                GetBitValue = 6
            Case "_BIT7d"
                GetBitValue = 7
            Case "_BIT8d"
                GetBitValue = 8
            Case "_BIT9d"
                GetBitValue = 9
            Case "_BIT10d"
                GetBitValue = 10
            Case "_BIT11d"
                GetBitValue = 11
            Case "_BIT12d"
                GetBitValue = 12
            Case "_BIT13d"
                GetBitValue = 13
            Case "_BIT14d"
                GetBitValue = 14
            Case "_BIT15d"
                GetBitValue = 15
            Case Else
                GetBitValue = -1
        End Select
    End Function

    ''' <summary>
    ''' Returns column 2 of the first ParameterCollection row whose column 1 equals Str, or -1 when
    ''' no row matches.
    ''' </summary>
    Private Function GetParameterAddress(ByVal Str As String) As Integer
        GetParameterAddress = -1
        For Each row As DataRow In (DT_Config.Tables("ParameterCollection").Rows)
            If (row(1) = Str) Then
                GetParameterAddress = row(2)
                Return GetParameterAddress
            End If
        Next
    End Function

#End Region

#Region "ScadaPanel"

    Private Sub Main_TabLeft_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles Main_TabLeft.SelectedIndexChanged
        CheckIfScadaPanelSelected()
    End Sub

    ''' <summary>
    ''' Tab 0 shows the SCADA panel and keeps Tmr_Scada running. Any other tab hides it, stops the
    ''' timer and removes job 1.
    ''' </summary>
    Private Sub CheckIfScadaPanelSelected()
        ' Enabled on every call, but the Else branch turns it off again, so the timer only stays
        ' on for tab 0.
        Tmr_Scada.Enabled = True
        'For DKG-440 
        If (Main_TabLeft.SelectedIndex = 0) Then
            Pnl_Scada.Visible = True
            Pnl_Main.Visible = False
            Tmr_Scada.Enabled = True
            ' And does not short-circuit, so DevTypInfo(0) is read even when ConnectStatus is
            ' false. Job 1 is added only while connected, with a device type word other than
            ' &HDC70 and CancelMonitoring set.
            If ConnectStatus And (DevTypInfo(0) <> &HDC70) And (ConnectionDataPack.CancelMonitoring) Then
                AddJob(1, 0, True)
            End If
        Else
            Pnl_Scada.Visible = False
            Pnl_Main.Visible = True
            Tmr_Scada.Enabled = False
            RemoveJob(1)
        End If

    End Sub

#End Region

#Region "Counters Settings"

    ''' <summary>
    ''' Asks for a value, scales it by tmpMultiply and writes it to the counter at tmpAddr.
    ''' Cancelling the InputBox returns an empty string, which fails IsNumeric and shows the
    ''' non-numeric message.
    ''' </summary>
    Private Sub Write_CounterValue(ByVal tmpMultiply As Integer, ByVal tmpAddr As UShort)
        Try
            Dim Value As UInteger = 0
            Dim tmpString As String = InputBox("Set Counter Value :", "Rainbow Plus", "")
            If (IsNumeric(tmpString)) Then
                If IsUint32(tmpString) Then

                    ' The TryParse result is ignored; Value stays 0 if parsing fails after the
                    ' IsUint32 check.
                    UInteger.TryParse(tmpString, Value)
                    ' The typed value is multiplied by tmpMultiply before sending, so 1234 becomes
                    ' 12340. Input above 429496729 overflows UInteger after the x10, and the
                    ' Catch below reports the update as failed.
                    If Write_CounterValueUint32(Value * tmpMultiply, tmpAddr) Then
                        MsgBox("Counter Value Succesfully Updated")
                    Else
                        MsgBox("Counter Value Update Failed")
                    End If
                Else
                    MsgBox("Value must be a decimal")
                End If
            Else
                MsgBox("Non Numeric Value Typed")
            End If
        Catch ex As Exception
            MsgBox("Counter Value Update Failed")
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only if the unlock, the two-register write and the trigger write all report 1.
    ''' Any exception also returns False.
    ''' </summary>
    Private Function Write_CounterValueUint32(ByVal CVal As UInteger, ByVal Addr As UShort) As Boolean
        Try
            Dim Res As Integer = UnLockDevCnfgRdPassWord()
            If Res = 1 Then
                ' The high word goes to MBWrRegBuf(1) and the low word to MBWrRegBuf(0). For
                ' example, 12340 (0x00003034) gives 0x3034 and 0x0000.
                MBWrRegBuf(1) = (CVal >> 16) And &HFFFFUL
                MBWrRegBuf(0) = CVal And &HFFFFUL
                SetMBVars(&H1000, 2, 1)
                Res = Glb_WriteMultiRegister()
                If Res = 1 Then
                    ' After the value is written at &H1000, &HAAAA is written to the counter's own
                    ' address. A failure here leaves the value at &H1000 without reaching the
                    ' counter.
                    MBRegisterDataVar = &HAAAA
                    SetMBVars(Addr, 1, 1)
                    If (Glb_WriteSingleRegister() = 1) Then
                        Return True
                    Else
                        Return False
                    End If
                Else
                    Return False
                End If
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Each Set button passes a multiplier of 10 and its own counter address. The addresses run
    ''' from &amp;H4008 to &amp;H4010, and &amp;H400C is not used.
    ''' </summary>
    Private Sub Btn_Counters_kWImp1_Set_Click(sender As System.Object, e As System.EventArgs)
        Write_CounterValue(10, &H4008)
    End Sub

    Private Sub Btn_Counters_kWExp1_Set_Click(sender As System.Object, e As System.EventArgs)
        Write_CounterValue(10, &H4009)
    End Sub

    Private Sub Btn_Counters_kVArInd1_Set_Click(sender As System.Object, e As System.EventArgs)
        Write_CounterValue(10, &H400A)
    End Sub

    Private Sub Btn_Counters_kVArCap1_Set_Click(sender As System.Object, e As System.EventArgs)
        Write_CounterValue(10, &H400B)
    End Sub

    Private Sub Btn_Counters_kWImp2_Set_Click(sender As System.Object, e As System.EventArgs)
        Write_CounterValue(10, &H400D)
    End Sub

    Private Sub Btn_Counters_kWExp2_Set_Click(sender As System.Object, e As System.EventArgs)
        Write_CounterValue(10, &H400E)
    End Sub

    Private Sub Btn_Counters_kVArInd2_Set_Click(sender As System.Object, e As System.EventArgs)
        Write_CounterValue(10, &H400F)
    End Sub

    Private Sub Btn_Counters_kVArCap2_Set_Click(sender As System.Object, e As System.EventArgs)
        Write_CounterValue(10, &H4010)
    End Sub

    ''' <summary>
    ''' Sends the 15 values 92 to 106 to &amp;H4003. The maximum reset uses the next 15 values, 107
    ''' to 121.
    ''' </summary>
    Private Sub Btn_Reset_MinCounters_Click(sender As System.Object, e As System.EventArgs)
        If MessageBox.Show("This Action will reset Minimum values, Are you sure?", "Rainbow Plus", MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
            If ResetCounters(&H4003, 15, 92) Then
                MessageBox.Show("All Counters Succesfully Reset")
            Else
                MessageBox.Show("Counter Reset Failed")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes startIndx, startIndx + 1 and so on, cCount times, to the same register. The loop
    ''' stops at the first failed write, and earlier writes stay applied.
    ''' </summary>
    Private Function ResetCounters(ByVal Addr As Integer, ByVal cCount As Integer, ByVal startIndx As Integer) As Boolean
        Dim Res As Integer = UnLockDevCnfgRdPassWord()
        If Res = 1 Then
            For i = 0 To cCount - 1
                MBRegisterDataVar = i + startIndx
                SetMBVars(Addr, 1, 1)
                If Glb_WriteSingleRegister() <> 1 Then
                    'Hataakinda Cik...
                    Return False
                End If
            Next
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Sends the 15 values 107 to 121 to &amp;H4003.
    ''' </summary>
    Private Sub Btn_Reset_MaxCounters_Click(sender As System.Object, e As System.EventArgs)
        If MessageBox.Show("This Action will reset Maximum values, Are you sure?", "Rainbow Plus", MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
            If ResetCounters(&H4003, 15, 107) Then
                MessageBox.Show("All Counters Succesfully Reset")
            Else
                MessageBox.Show("Counter Reset Failed")
            End If
        End If
    End Sub

    ''' <summary>
    ''' 16404 is &amp;H4014; the Demands button uses 16403, which is &amp;H4013.
    ''' </summary>
    Private Sub Btn_ResetMinMax_Click(sender As System.Object, e As System.EventArgs)
        If MessageBox.Show("This Action will reset Min , Max  values, Are you sure?", "Rainbow Plus", MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
            If ResetMinMaxDemands(16404) Then
                MessageBox.Show("All Counters Succesfully Reset")
            Else
                MessageBox.Show("Counters Reset Failed")
            End If
        End If
    End Sub

    Private Sub Btn_ResetDemands_Click(sender As System.Object, e As System.EventArgs)
        If MessageBox.Show("This Action will reset  Demands values, Are you sure?", "Rainbow Plus", MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
            If ResetMinMaxDemands(16403) Then
                MessageBox.Show("All Counters Succesfully Reset")
            Else
                MessageBox.Show("Counters Reset Failed")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Has no declared return type, so it returns a boxed Boolean that callers test directly.
    ''' Writes 9876 to the given register after unlocking, and returns False if either step fails.
    ''' </summary>
    Private Function ResetMinMaxDemands(ByVal Addr As Integer)
        Dim Res As Integer = UnLockDevCnfgRdPassWord()
        If Res = 1 Then
            MBRegisterDataVar = 9876
            SetMBVars(Addr, 1, 1)
            If Glb_WriteSingleRegister() = 1 Then
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function

#End Region

End Class
End Namespace
