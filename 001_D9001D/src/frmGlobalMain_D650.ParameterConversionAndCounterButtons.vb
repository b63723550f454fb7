' Moves device parameters between 16-bit register buffers and a byte buffer, drives the parameter
' controls in either direction, switches the SCADA panel, and sends counter and min/max/demand
' reset commands. On the read side, ConvertParametersToByte or ConvertParametersToByte_2 unpacks
' MBVariable.MBRdRegBuf into DK411_ConfigBuffer or DK411_ConfigBuffer2, and
' UpdateParametersGUIObjects(Read) hands each parameter control to a type-specific load helper. On
' the write side, UpdateParametersGUIObjects(Write) calls the save helpers, and
' ConvertParametersToInt packs DK411_ConfigBuffer back into MBVariable.MBWrRegBuf. Every device
' write here first calls UnLockDevCnfgRdPassWord and goes on only when it returns 1, then stages
' values in MBVariable before calling a Glb_Write method.
Imports DK_MultiControls.DK_MaskedBoxControl
Imports DK_MultiControls
Imports System.Threading
Imports System.Management
Imports System.Data.OleDb

Namespace D9001D
Partial Public Class frmGlobalMain_D650
    Inherits System.Windows.Forms.Form

#Region "Protected Members 411x"
#End Region

#Region "DataBase 411x"
#End Region

#Region "Controls"
#End Region

#Region "Private Methods"
    ''' <summary>
    ''' Copies the user string of a DK_InputControllerD650 into the matching Lbl_Input_fnc_N label.
    ''' The control must really be a DK_InputControllerD650, or DirectCast throws
    ''' InvalidCastException.
    ''' </summary>
    Private Sub GetInputTextFromControl(cntrl As Control)
        Dim cntrl_name As String
        Dim cntrl_Input_Fnc As DK_InputControllerD650
        cntrl_Input_Fnc = DirectCast(cntrl, DK_InputControllerD650)
        ' Everything after the first 24 characters of the control name is taken as its suffix, so
        ' a 25-character name ending in "3" updates Lbl_Input_fnc_3. A name shorter than 24
        ' characters makes Substring throw, and a suffix other than "1" to "8" updates no label.
        cntrl_name = cntrl_Input_Fnc.Name.Substring(24, cntrl_Input_Fnc.Name.Length - 24)
        Select Case cntrl_name
            Case "1"
                Lbl_Input_fnc_1.Text = New String(cntrl_Input_Fnc.GetUserString)
            Case "2"
                Lbl_Input_fnc_2.Text = New String(cntrl_Input_Fnc.GetUserString)
            Case "3"
                Lbl_Input_fnc_3.Text = New String(cntrl_Input_Fnc.GetUserString)
            Case "4"
                Lbl_Input_fnc_4.Text = New String(cntrl_Input_Fnc.GetUserString)
            Case "5"
                Lbl_Input_fnc_5.Text = New String(cntrl_Input_Fnc.GetUserString)
            Case "6"
                Lbl_Input_fnc_6.Text = New String(cntrl_Input_Fnc.GetUserString)
            Case "7"
                Lbl_Input_fnc_7.Text = New String(cntrl_Input_Fnc.GetUserString)
            Case "8"
                Lbl_Input_fnc_8.Text = New String(cntrl_Input_Fnc.GetUserString)
        End Select
    End Sub
#End Region

#Region "Pulic Methods"
    ''' <summary>
    ''' Read fills each control from the buffer, Write stores each control into it, and any other
    ''' operation value does nothing.
    ''' </summary>
    Private Sub UpdateParametersGUIObjects(ByVal operation As Module_DKM_411.ParameterReadWriteOperation)
        If operation = Module_DKM_411.ParameterReadWriteOperation.Read Then
            For Each cntrl As Control In Me.ParameterControlsList
                Dim tt As Type
                tt = cntrl.GetType()
                ' The TypeOf tests run in order, and only the first match is used, so a control
                ' whose type passes more than one test is handled by the earliest branch. Controls
                ' of any unlisted type are skipped without notice.
                If TypeOf cntrl Is DK_IPSelectControl Then
                    LoadParameterFromBuffer_ISC(cntrl)
                ElseIf TypeOf cntrl Is DK_CheckBox Then
                    LoadParameterFromBuffer_CK(cntrl)
                ElseIf TypeOf cntrl Is DK_ComboBox Then
                    LoadParameterFromBuffer_CB(cntrl)
                ElseIf TypeOf cntrl Is DK_ComboControl Then
                    LoadParameterFromBuffer_CC(cntrl)
                ElseIf TypeOf cntrl Is DK_ComboControl3 Then
                    LoadParameterFromBuffer_CC3(cntrl)
                ElseIf TypeOf cntrl Is DK_MaskedBoxControl Then
                    LoadParameterFromBuffer_MK(cntrl)
                ElseIf TypeOf cntrl Is DK_NumericUpDown Then
                    LoadParameterFromBuffer_NC(cntrl)
                ElseIf TypeOf cntrl Is DK_ScreenSelection Then
                    LoadParameterFromBuffer_USS(cntrl)
                ElseIf TypeOf cntrl Is DK_InputControllerD650 Then
                    LoadParameterFromBuffer_IC(cntrl)
                ElseIf TypeOf cntrl Is DK_MultiControls.WeeklyList Then
                    LoadParameterFromBuffer_WL(cntrl)
                ElseIf TypeOf cntrl Is DK_SchedulerDK45MKII Then
                    LoadParameterFromBuffer_PS(cntrl)
                ElseIf TypeOf cntrl Is DK_InputControllerDK45MKII Then
                    LoadParameterFromBuffer_ICDK45MKII(cntrl)
                ElseIf TypeOf cntrl Is DK_SenderD650 Then
                    LoadParameterFromBuffer_SenderD650(cntrl)
                End If
            Next
        ElseIf operation = Module_DKM_411.ParameterReadWriteOperation.Write Then

            ' Mirrors the Read branch with the same type order, so each control type reads and
            ' writes through the same pair of helpers.
            For Each cntrl As Control In Me.ParameterControlsList
                Dim tt As Type
                tt = cntrl.GetType()
                If TypeOf cntrl Is DK_IPSelectControl Then

                    SaveParameterToBuffer_ISC(cntrl)
                ElseIf TypeOf cntrl Is DK_CheckBox Then
                    SaveParameterToBuffer_CK(cntrl)
                ElseIf TypeOf cntrl Is DK_ComboBox Then
                    SaveParameterToBuffer_CB(cntrl)
                ElseIf TypeOf cntrl Is DK_ComboControl Then
                    SaveParameterToBuffer_CC(cntrl)
                ElseIf TypeOf cntrl Is DK_ComboControl3 Then
                    SaveParameterToBuffer_CC3(cntrl)
                ElseIf TypeOf cntrl Is DK_MaskedBoxControl Then
                    SaveParameterFromBuffer_MK(cntrl)
                ElseIf TypeOf cntrl Is DK_NumericUpDown Then
                    SaveParameterToBuffer_NC(cntrl)
                ElseIf TypeOf cntrl Is DK_ScreenSelection Then
                    SaveParameterToBuffer_USS(cntrl)
                ElseIf TypeOf cntrl Is DK_InputControllerD650 Then
                    SaveParameterToBuffer_IC(cntrl)
                ElseIf TypeOf cntrl Is DK_MultiControls.WeeklyList Then
                    SaveParameterToBuffer_WL(cntrl)
                ElseIf TypeOf cntrl Is DK_SchedulerDK45MKII Then
                    SaveParameterToBuffer_PS(cntrl)
                ElseIf TypeOf cntrl Is DK_InputControllerDK45MKII Then
                    SaveParameterToBuffer_ICDK45MKII(cntrl)
                ElseIf TypeOf cntrl Is DK_SenderD650 Then
                    SaveParameterToBuffer_SenderD650(cntrl)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Refreshes only the unique ID and network IP controls from the buffer. Errors are shown only
    ''' when EXCEPTION_MSG_PERMISSION is set and are otherwise ignored.
    ''' </summary>
    Private Sub UpdateParametersGUIObjects_2(ByVal operation As Module_DKM_411.ParameterReadWriteOperation)
        Try
            ' Only Read is handled; a Write request returns without touching the buffer or the
            ' controls.
            If operation = Module_DKM_411.ParameterReadWriteOperation.Read Then
                For Each cntrl As Control In Me.ParameterControlsList
                    If TypeOf cntrl Is DK_MaskedBoxControl Then
                        If cntrl.Name = "MK_Cntrl_UniqueID" Then
                            LoadParameterFromBuffer_MK(cntrl)
                        End If
                    ElseIf TypeOf cntrl Is DK_IPSelectControl Then
                        If cntrl.Name = "IPS_Cntrl_NetworkIP" Then
                            LoadParameterFromBuffer_ISC(cntrl)
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then
                MessageBox.Show("frmGlobalMain_411/UpdateParametersGUIObjects_2() -->" + vbCrLf + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Reads length characters starting at addr, swapping the two bytes of every 16-bit pair. For
    ''' addr 10 and length 3, the bytes are read from indices 11, 10 and 13. Because
    ''' ConvertParametersToByte puts the high byte at the odd index, this gives each register's high
    ''' byte before its low byte.
    ''' </summary>
    Private Function AlignReadChar(ByRef sourceArry As Byte(), ByVal addr As Integer, ByVal length As Integer) As Char()
        ' For an odd addr, the first read is at addr - 1, and for an even end position it reaches
        ' addr + length; both must lie inside sourceArry.
        Dim retArry(length - 1) As Char
        For i = 0 To length - 1
            If (((addr + i) Mod 2) = 0) Then
                retArry(i) = ChrW(sourceArry(addr + i + 1))
            Else
                retArry(i) = ChrW(sourceArry(addr + i - 1))
            End If
        Next
        Return retArry
    End Function

    ''' <summary>
    ''' Inverse of AlignReadChar: writes each character to the byte position swapped within its
    ''' 16-bit pair, so that AlignReadChar on the same addr and Length returns the same characters.
    ''' </summary>
    Private Sub AllignWriteChar(ByRef sourceArry As Byte(), ByVal charArry As Char(), ByVal addr As Integer, ByVal Length As Integer)
        For i = 0 To Length - 1
            If (((addr + i) Mod 2) = 0) Then
                ' CByte throws OverflowException for a character code above 255, so only
                ' single-byte characters can be stored.
                sourceArry(addr + i + 1) = CByte(AscW(charArry(i)))
            Else
                sourceArry(addr + i - 1) = CByte(AscW(charArry(i)))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Unlike AlignReadChar, reads the bytes in plain buffer order with no pair swap and builds a
    ''' String.
    ''' </summary>
    Private Function GetCharArrayFromBuffer(ByRef sourceArry As Byte(), ByVal addr As Integer, ByVal Length As Integer) As String
        Dim retStr As String = ""
        For i = 0 To Length - 1
            retStr &= ChrW(sourceArry(addr + i))
        Next
        Return retStr
    End Function

    Private Sub ConvertParametersToByte()

        ' Register i becomes bytes 2i (low byte) and 2i+1 (high byte). For example, 0x1234 gives
        ' byte 2i = 0x34 and byte 2i+1 = 0x12. With an even buffer length of 200, i runs from 0 to
        ' 99, so MBRdRegBuf needs at least Length / 2 entries.
        For i = 0 To Convert.ToInt32(((DK411_ConfigBuffer.Length / 2) - 1))
            DK411_ConfigBuffer(i * 2 + 1) = MBVariable.MBRdRegBuf(i) >> 8
            DK411_ConfigBuffer(i * 2) = MBVariable.MBRdRegBuf(i) And &HFF
        Next

    End Sub

    Private Sub ConvertParametersToByte_2()
        Dim cnt As Integer = 0
        ' Same little-endian unpacking as ConvertParametersToByte, but sized by and written into
        ' DK411_ConfigBuffer2.
        For i = 0 To Convert.ToInt32(((DK411_ConfigBuffer2.Length / 2) - 1))
            DK411_ConfigBuffer2(i * 2 + 1) = MBVariable.MBRdRegBuf(i) >> 8
            DK411_ConfigBuffer2(i * 2) = MBVariable.MBRdRegBuf(i) And &HFF
        Next
    End Sub

    Private Sub ConvertParametersToInt()
        For i = 0 To Convert.ToInt32(((DK411_ConfigBuffer.Length / 2) - 1))
            ' Rebuilds each register from its byte pair as high << 8 Or low, so bytes 0x34 and
            ' 0x12 at indices 2i and 2i+1 give 0x1234. This exactly reverses
            ' ConvertParametersToByte.
            MBVariable.MBWrRegBuf(i) = Convert.ToUInt16(Convert.ToUInt16(DK411_ConfigBuffer(i * 2 + 1)) << 8) Or Convert.ToUInt16(DK411_ConfigBuffer(i * 2))
        Next

    End Sub

    Private Sub ConvertParametersToIntMBRdRegBuf()
        For i = 0 To Convert.ToInt32(((DK411_ConfigBuffer.Length / 2) - 1))
            ' Same packing as ConvertParametersToInt but into MBRdRegBuf, with the count taken
            ' from DK411_ConfigBuffer, not DK411_ConfigBuffer2.
            MBVariable.MBRdRegBuf(i) = Convert.ToUInt16(Convert.ToUInt16(DK411_ConfigBuffer(i * 2 + 1)) << 8) Or Convert.ToUInt16(DK411_ConfigBuffer(i * 2))
        Next

    End Sub

    ''' <summary>
    ''' Copies the array elements, not the array reference. WrReg must be at least as long as RdReg,
    ''' or the loop throws IndexOutOfRangeException.
    ''' </summary>
    Private Sub MoveReadRegToWriteReg(ByRef RdReg As UShort(), ByRef WrReg As UShort())
        For i = 0 To UBound(RdReg)
            WrReg(i) = RdReg(i)
        Next
    End Sub

    ''' <summary>
    ''' For Bit 3, BitShifter is 0x0008 and complementShifter is 0xFFF7. A setVal above 0 ORs the
    ''' bit in, while 0 or a negative value ANDs it out, and all other bits are left unchanged. Bit
    ''' must be in the range 0 to 15 for the mask to fit a UShort.
    ''' </summary>
    Private Sub SetClearBIT(ByRef dstVal As UShort, ByVal setVal As Integer, ByVal Bit As Integer)
        Dim BitShifter As UShort
        Dim complementShifter As UShort
        BitShifter = 1 << Bit
        complementShifter = 65535 Xor BitShifter
        If setVal > 0 Then
            dstVal = dstVal Or BitShifter
        Else
            dstVal = dstVal And complementShifter
        End If
    End Sub

    ''' <summary>
    ''' Returns 1 if bit Bit of srcVal is set and 0 otherwise. srcVal is passed ByRef but is only
    ''' read.
    ''' </summary>
    Private Function GetBitParameterValue(ByRef srcVal As UShort, ByVal Bit As Integer) As Integer
        Dim retVal As Integer = 0
        Dim BitShifter As UShort
        Dim complementShifter As UShort
        BitShifter = 1 << Bit
        complementShifter = 65535 Xor BitShifter
        If (srcVal And BitShifter) > 0 Then
            retVal = 1
        End If
        Return retVal
    End Function

    ''' <summary>
    ''' Maps a suffix from "_BIT0d" to "_BIT15d" to its bit number. Any other string, including a
    ''' different letter case, gives -1, which is not a usable bit for SetClearBIT or
    ''' GetBitParameterValue.
    ''' </summary>
    Private Function GetBitValue(ByVal str As String) As Integer
        Dim bitToSet As Integer = -1
        Select Case str

            Case "_BIT0d"
                bitToSet = 0
            Case "_BIT1d"
                bitToSet = 1
            Case "_BIT2d"
                bitToSet = 2
            Case "_BIT3d"
                bitToSet = 3
            Case "_BIT4d"
                bitToSet = 4
            Case "_BIT5d"
                bitToSet = 5
            Case "_BIT6d"
                bitToSet = 6
            Case "_BIT7d"
                bitToSet = 7
            Case "_BIT8d"
                bitToSet = 8
            Case "_BIT9d"
                bitToSet = 9
            Case "_BIT10d"
                bitToSet = 10
            Case "_BIT11d"
                bitToSet = 11
            Case "_BIT12d"
                bitToSet = 12
            Case "_BIT13d"
                bitToSet = 13
            Case "_BIT14d"
                bitToSet = 14
            Case "_BIT15d"
                bitToSet = 15
            Case Else
                bitToSet = -1
        End Select

        Return bitToSet
    End Function

#End Region

#Region "Database Methods"
    ''' <summary>
    ''' Scans the ParameterCollection rows in order, compares column 1 with Str, and returns column
    ''' 2 of the first match. If nothing matches, or the table has no rows, it returns -1.
    ''' </summary>
    Private Function GetParameterAddress(ByVal Str As String) As Integer
        Dim retVal As Integer = -1
        For Each row As DataRow In DT_Config.Tables("ParameterCollection").Rows
            If row(1) = Str Then
                retVal = row(2)
                Return retVal
            End If
        Next
        Return retVal
    End Function
#End Region

#Region "SCADA METHODS"
    Private Sub Main_TabLeft_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Main_TabLeft.SelectedIndexChanged
        CheckIfScadaPanelSelected()
    End Sub

    ''' <summary>
    ''' Tab 0 shows the SCADA panel and runs Tmr_Scada, and any other tab shows the main panel,
    ''' stops the timer and removes job 1.
    ''' </summary>
    Private Sub CheckIfScadaPanelSelected()
        Tmr_Scada.Enabled = True
        If Main_TabLeft.SelectedIndex = 0 Then
            Pnl_Scada.Visible = True
            Pnl_Main.Visible = False
            Tmr_Scada.Enabled = True
            ' All three conditions must hold before monitoring job 1 is queued: a connection
            ' exists, the first device type word is not &HDC70, and CancelMonitoring is True. VB's
            ' And does not short-circuit, so DevTypInfo(0) is read even when there is no
            ' connection.
            If MBVariable.ConnectStatus And Not (MBVariable.DevTypInfo(0) = &HDC70) And MBVariable.ConnectionDataPack.CancelMonitoring = True Then
                AddJob(1, 0, True)
            End If
        Else
            Pnl_Scada.Visible = False
            Pnl_Main.Visible = True
            Tmr_Scada.Enabled = False
            RemoveJob(1)
        End If
    End Sub
    ''' <summary>
    ''' Reinterprets the 16 bits as two's complement: 65535 gives -1, 32768 gives -32768, and values
    ''' up to 32767 keep their value.
    ''' </summary>
    Public Shared Function UShortToShort(ByVal u As UInt16) As Int16
        If (u > Short.MaxValue) Then
            Return CShort(u - 65536)
        End If
        Return CShort(u)
    End Function

    ''' <summary>
    ''' Asks for a counter value, multiplies it by tmpMultiply and writes it to the device. Every
    ''' outcome, including an exception, ends in a message box.
    ''' </summary>
    Private Sub Write_CounterValue(ByVal tmpMultiply As Integer, tmpAddr As UShort)
        Try
            Dim tmpUint32Val As UInteger = 0
            Dim tmpStr As String = InputBox("Set Counter Value :", "Rainbow Plus")
            If IsNumeric(tmpStr) Then

                If tmpStr.IsUint32() Then

                    UInteger.TryParse(tmpStr, tmpUint32Val)
                    ' The typed value is scaled before sending, so entering 1234 with tmpMultiply
                    ' 10 writes 12340.
                    If Write_CounterValueUint32(tmpUint32Val * tmpMultiply, tmpAddr) Then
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
    ''' Two-step write: the 32-bit value goes to the registers staged for &amp;H1000, then
    ''' &amp;HAAAA is written to Addr. The second write is skipped if the unlock or the first write
    ''' fails. Every failure, including an exception, returns False.
    ''' </summary>
    Private Function Write_CounterValueUint32(ByVal CVal As UInteger, Addr As UShort) As Boolean
        Try
            Dim result = UnLockDevCnfgRdPassWord()

            If result = 1 Then
                ' Low word in MBWrRegBuf(0) and high word in MBWrRegBuf(1). For example, 12340
                ' (0x00003034) gives 0x3034 and 0x0000, and 70000 (0x00011170) gives 0x1170 and
                ' 0x0001.
                MBVariable.MBWrRegBuf(1) = (CVal >> 16) And 65535
                MBVariable.MBWrRegBuf(0) = CVal And 65535

                MBVariable.SetMBVars(&H1000, CByte(2), CByte(1))

                result = MBVariable.Glb_WriteMultiRegister()

                If result = 1 Then
                    MBVariable.MBRegisterDataVar = &HAAAA
                    MBVariable.SetMBVars(Addr, CByte(1), CByte(1))

                    If MBVariable.Glb_WriteSingleRegister() = 1 Then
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
    ''' The eight Set buttons all use a multiplier of 10. The first group writes to &amp;H4008
    ''' through &amp;H400B, and the second group to &amp;H400D through &amp;H4010, skipping
    ''' &amp;H400C.
    ''' </summary>
    Private Sub Btn_Counters_kWImp1_Set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Write_CounterValue(10, &H4008)
    End Sub

    Private Sub Btn_Counters_kWExp1_Set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Write_CounterValue(10, &H4009)
    End Sub

    Private Sub Btn_Counters_kVArInd1_Set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Write_CounterValue(10, &H400A)
    End Sub

    Private Sub Btn_Counters_kVArCap1_Set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Write_CounterValue(10, &H400B)
    End Sub

    Private Sub Btn_Counters_kWImp2_Set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Write_CounterValue(10, &H400D)
    End Sub

    Private Sub Btn_Counters_kWExp2_Set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Write_CounterValue(10, &H400E)
    End Sub

    Private Sub Btn_Counters_kVArInd2_Set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Write_CounterValue(10, &H400F)
    End Sub

    Private Sub Btn_Counters_kVArCap2_Set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Write_CounterValue(10, &H4010)
    End Sub

    Private Sub Btn_Reset_MinCounters_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If MessageBox.Show("This Action will reset Minimum values, Are you sure?", "Rainbow Plus", MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
            ' Writes 92 through 106 to &H4003; the Maximum reset uses 107 through 121.
            If ResetCounters(&H4003, 15, 92) Then
                MessageBox.Show("All Counters Succesfully Reset")
            Else
                MessageBox.Show("Counter Reset Failed")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Writes startIndx, startIndx+1 and so on, cCount values in all, one at a time to the same
    ''' register Addr. It stops and returns False at the first failed write, and writes already sent
    ''' are not undone. If cCount is 0, it returns True after the unlock without writing anything.
    ''' </summary>
    Private Function ResetCounters(ByVal Addr As Integer, ByVal cCount As Integer, ByVal startIndx As Integer) As Boolean
        Dim result As Integer = UnLockDevCnfgRdPassWord()
        If result = 1 Then
            For i = 0 To cCount - 1
                MBVariable.MBRegisterDataVar = i + startIndx
                MBVariable.SetMBVars(Addr, 1, 1)
                If (MBVariable.Glb_WriteSingleRegister() = 1) = False Then
                    Return False
                End If
            Next
            Return True
        End If
        Return False
    End Function

    Private Sub Btn_Reset_MaxCounters_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If MessageBox.Show("This Action will reset Maximum values, Are you sure?", "Rainbow Plus", MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
            If ResetCounters(&H4003, 15, 107) Then
                MessageBox.Show("All Counters Succesfully Reset")
            Else
                MessageBox.Show("Counter Reset Failed")
            End If
        End If

    End Sub

    Private Sub Btn_ResetMinMax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If MessageBox.Show("This Action will reset Min , Max  values, Are you sure?", "Rainbow Plus", MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
            If ResetMinMaxDemands(&H4014) Then
                MessageBox.Show("All Counters Succesfully Reset")
            Else
                MessageBox.Show("Counters Reset Failed")
            End If
        End If

    End Sub

    Private Sub Btn_ResetDemands_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If MessageBox.Show("This Action will reset  Demands values, Are you sure?", "Rainbow Plus", MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
            If ResetMinMaxDemands(&H4013) Then
                MessageBox.Show("All Counters Succesfully Reset")
            Else
                MessageBox.Show("Counters Reset Failed")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Writes the single word &amp;H2694 to Addr. The Min/Max button uses &amp;H4014 and the
    ''' Demands button uses &amp;H4013. The function returns False if the unlock or the write fails.
    ''' </summary>
    Private Function ResetMinMaxDemands(ByVal Addr As Integer)
        Dim result As Integer = UnLockDevCnfgRdPassWord()
        If result = 1 Then

            MBVariable.MBRegisterDataVar = Convert.ToUInt16(&H2694)
            MBVariable.SetMBVars(Addr, Convert.ToByte(1), Convert.ToByte(1))
            If MBVariable.Glb_WriteSingleRegister() = 1 Then
                Return True
            Else
                Return False
            End If
        End If
        Return False
    End Function

    Private Sub Btn_WriteEventsToFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_WriteEventsToFile.Click
        ' Keeps Tmr_Scada disabled during the file write, then restores its earlier state instead
        ' of forcing it on, so a timer that was off stays off.
        Dim tmpAutRepFlag As Boolean = Tmr_Scada.Enabled
        Tmr_Scada.Enabled = False
        Write_EventToFile()
        Tmr_Scada.Enabled = tmpAutRepFlag
    End Sub

    Private Sub Btn_ReadEventLogFromDevice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ReadEventLogFromDevice.Click
        ' Uses the same save, disable and restore pattern around the device event read, so the
        ' timer does not run during Read_EventsFromDevice.
        Dim tmpAutRepFlag As Boolean = Tmr_Scada.Enabled
        Tmr_Scada.Enabled = False
        Read_EventsFromDevice()
        Tmr_Scada.Enabled = tmpAutRepFlag
    End Sub
#End Region

End Class
End Namespace
