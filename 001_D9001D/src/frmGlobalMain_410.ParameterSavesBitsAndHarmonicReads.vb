Imports D9001D.Module_DKM_411
Namespace D9001D
Partial Public Class frmGlobalMain_410
    Inherits System.Windows.Forms.Form

    Private Sub SaveParameterToBuffer_ISC(ByVal control As Control)
        ' This Function gets parameter address from DataRow(1) and saves parameter to configuration Buffer
        Try
            Dim DK124_Control As DK_MultiControls.DK_IPSelectControl = control
            Dim ParameterAddress As Integer    ' A local variable to hold parameter address
            Dim ParameterValue As Byte()   ' A local variable to hold parameter value
            For Each itm As DataRow In DT_ParameterControls.Rows
                If (itm(7) = control.Name) Then
                    ParameterAddress = CInt(itm(1))
                    ' The four bytes of ByteValue are copied in index order to the address and the
                    ' three bytes after it.
                    ParameterValue = DK124_Control.ByteValue
                    DK124_ConfigBuffer(ParameterAddress) = ParameterValue(0)
                    DK124_ConfigBuffer(ParameterAddress + 1) = ParameterValue(1)
                    DK124_ConfigBuffer(ParameterAddress + 2) = ParameterValue(2)
                    DK124_ConfigBuffer(ParameterAddress + 3) = ParameterValue(3)
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub
    Private Sub SaveParameterToBuffer_NC(ByVal control As Control)
        ' This Function gets parameter address from DataRow(1) and saves parameter to configuration Buffer
        Try
            Dim DK124_Control As DK_MultiControls.DK_NumericUpDown = control
            Dim ParameterAddress As Integer    ' A local variable to hold parameter address
            Dim ParameterValue As Byte()   ' A local variable to hold parameter value
            For Each itm As DataRow In DT_ParameterControls.Rows
                If (itm(7) = CType(DK124_Control, Control).Name) Then
                    ParameterAddress = CInt(itm(1))
                    ' Only the first two bytes from IntToByte are stored, so the value occupies
                    ' one 16-bit register.
                    ParameterValue = IntToByte(DK124_Control.ReadValue)
                    DK124_ConfigBuffer(ParameterAddress) = ParameterValue(0)
                    DK124_ConfigBuffer(ParameterAddress + 1) = ParameterValue(1)
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub
    Private Sub SaveParameterToBuffer_CK(ByVal control As Control)
        ' This Function gets parameter address from DataRow(1) and saves parameter to configuration Buffer
        Try
            Dim DK124_Control As DK_MultiControls.DK_CheckBox = control
            Dim ParameterAddress As Integer    ' A local variable to hold parameter address
            Dim BitValue As Integer
            Dim BitParameter As Integer
            Dim regValue As UInt16
            Dim ParameterValue As Byte()   ' A local variable to hold parameter value
            ' There is no Exit For, so every row whose column 7 matches the control name is
            ' written, each at its own column 1 address.
            For Each itm As DataRow In DT_ParameterControls.Rows
                If (itm(7) = CType(DK124_Control, Control).Name) Then
                    ParameterAddress = CInt(itm(1))
                    ' A bit field does a read-modify-write of the 16-bit register at the address.
                    ' This keeps the other 15 bits, which may belong to other controls that share
                    ' the register.
                    If itm(2).ToString.Contains("BIT") Then
                        ' GetBitValue needs the exact column 2 text such as "_BIT3d", although the
                        ' test above only looks for "BIT". Any other text gives -1.
                        BitValue = GetBitValue(CStr(itm(2)))
                        BitParameter = DK124_Control.ParameterValue
                        regValue = BytesToUshort(DK124_ConfigBuffer(ParameterAddress), DK124_ConfigBuffer(ParameterAddress + 1))
                        SetClearBIT(regValue, BitParameter, BitValue)    ' Set or clear the bit corresponding to BitValue
                        ParameterValue = IntToByte(regValue)
                        DK124_ConfigBuffer(ParameterAddress) = ParameterValue(0)
                        DK124_ConfigBuffer(ParameterAddress + 1) = ParameterValue(1)
                    Else
                        ParameterValue = IntToByte(DK124_Control.ParameterValue)
                        DK124_ConfigBuffer(ParameterAddress) = ParameterValue(0)
                        DK124_ConfigBuffer(ParameterAddress + 1) = ParameterValue(1)
                    End If
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub
    Private Sub SaveParameterToBuffer_CB(ByVal control As Control)
        ' This Function gets parameter address from DataRow(1) and saves parameter to configuration Buffer
        Try
            Dim DK124_Control As DK_MultiControls.DK_ComboBox = control
            Dim ParameterAddress As Integer    ' A local variable to hold parameter address
            Dim BitValue As Integer
            Dim BitParameter As Integer
            Dim regValue As UInt16
            Dim ParameterValue As Byte()   ' A local variable to hold parameter value
            For Each itm As DataRow In DT_ParameterControls.Rows
                If (itm(7) = CType(DK124_Control, Control).Name) Then
                    ParameterAddress = CInt(itm(1))
                    If itm(2).ToString.Contains("BIT") Then
                        BitValue = GetBitValue(CStr(itm(2)))
                        BitParameter = DK124_Control.ReadValue
                        regValue = BytesToUshort(DK124_ConfigBuffer(ParameterAddress), DK124_ConfigBuffer(ParameterAddress + 1))
                        SetClearBIT(regValue, BitParameter, BitValue)    ' Set or clear the bit corresponding to BitValue
                        ParameterValue = IntToByte(regValue)
                        DK124_ConfigBuffer(ParameterAddress) = ParameterValue(0)
                        DK124_ConfigBuffer(ParameterAddress + 1) = ParameterValue(1)
                    Else
                        ParameterValue = IntToByte(DK124_Control.ReadValue)
                        DK124_ConfigBuffer(ParameterAddress) = ParameterValue(0)
                        DK124_ConfigBuffer(ParameterAddress + 1) = ParameterValue(1)
                    End If
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub
    Private Sub SaveParameterFromBuffer_MK(ByVal control As Control)
        ' This Function gets parameter address from DataRow(1) and saves parameter to configuration Buffer
        Try
            Dim DK124_Control As DK_MultiControls.DK_MaskedBoxControl = control
            Dim ParameterAddress As Integer    ' A local variable to hold parameter address
            Dim ParameterValue As Byte()   ' A local variable to hold parameter value
            Dim RefChar As Char()
            For Each itm As DataRow In DT_ParameterControls.Rows
                If (itm(7) = CType(DK124_Control, Control).Name) Then
                    ParameterAddress = CInt(itm(1))
                    ' Column 9 holds the field length in bytes. Column 2 must contain "_BX_CHAR",
                    ' or nothing is written.
                    ReDim ParameterValue(CInt(itm(9)) - 1)
                    If itm(2).ToString.Contains("_BX_CHAR") Then
                        Dim str As String = DK124_Control.ReadValue
                        ReDim RefChar(ParameterValue.Length - 1)
                        ' Each character is stored as one byte in plain order, without the pair
                        ' swap that AllignWriteChar uses.
                        For i As Integer = 0 To str.Length - 1
                            RefChar(i) = str(i)
                            DK124_ConfigBuffer(ParameterAddress + i) = CByte(AscW(RefChar(i)))
                        Next
                        ' Unused bytes are padded with '-'. With a length of 8, "ABC" is stored as
                        ' "ABC-----".
                        For i As Integer = str.Length To ParameterValue.Length - 1
                            RefChar(i) = "-"c
                            DK124_ConfigBuffer(ParameterAddress + i) = CByte(AscW(RefChar(i)))
                        Next
                    End If
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub
    Private Sub UpdateParametersGUIObjects(ByVal operation As ParameterReadWriteOperation)
        Try
            ' This Function Updated Linked with the DataRow and loads all controller parameters
            ' to byte(). Each control knows its address and relavent bytes. Controls are just ask 
            ' for bytes and load bytes to its controlProperty automatically. no address info is needed
            ' When Saving each control get its address from datarow and Convert the corresponding parameter() with necessary ByteOrder
            If operation = ParameterReadWriteOperation.Read Then
                ' Iterate through rows in DataTable - To Update the Controls PropertyValues From ConfigBuffer
                For Each KCtrl As Control In ParameterControlsList
                    Dim t As Type = KCtrl.GetType    ' Get the type of control
                    If TypeOf KCtrl Is DK_MultiControls.DK_IPSelectControl Then
                        LoadParameterFromBuffer_ISC(KCtrl)
                    ElseIf TypeOf KCtrl Is DK_MultiControls.DK_CheckBox Then
                        LoadParameterFromBuffer_CK(KCtrl)
                    ElseIf TypeOf KCtrl Is DK_MultiControls.DK_ComboBox Then
                        LoadParameterFromBuffer_CB(KCtrl)
                    ElseIf TypeOf KCtrl Is DK_MultiControls.DK_ComboControl Then
                        LoadParameterFromBuffer_CC(KCtrl)
                    ElseIf TypeOf KCtrl Is DK_MultiControls.DK_NumericUpDown Then
                        LoadParameterFromBuffer_NC(KCtrl)
                    ElseIf TypeOf KCtrl Is DK_MultiControls.DK_ScreenSelection Then
                        LoadParameterFromBuffer_USS(KCtrl)
                    ElseIf TypeOf KCtrl Is DK_MultiControls.DK_InputController410 Then
                        LoadParameterFromBuffer_IC(KCtrl)
                    ElseIf TypeOf KCtrl Is DK_MultiControls.DK_ScreenSelection_124 Then
                        LoadParameterFromBuffer_USS_124(KCtrl)
                    ElseIf TypeOf KCtrl Is DK_MultiControls.DK_AnalogOutputs_DK410 Then
                        LoadParameterFromBuffer_OC(KCtrl)
                    ElseIf TypeOf KCtrl Is DK_MultiControls.DK_CmbControlD410Alarms Then
                        LoadParameterFromBuffer_CCD410Alarms(KCtrl)
                    End If
                Next
            ElseIf operation = ParameterReadWriteOperation.Write Then
                ' Iterate through rows in DataTable - To Update the Config Buffer Values from GUI 
                For Each JCtrl As Control In ParameterControlsList
                    Dim t As Type = JCtrl.GetType    ' Get the type of control
                    If TypeOf JCtrl Is DK_MultiControls.DK_IPSelectControl Then
                        SaveParameterToBuffer_ISC(JCtrl)
                    ElseIf TypeOf JCtrl Is DK_MultiControls.DK_CheckBox Then
                        SaveParameterToBuffer_CK(JCtrl)
                    ElseIf TypeOf JCtrl Is DK_MultiControls.DK_ComboBox Then
                        SaveParameterToBuffer_CB(JCtrl)
                    ElseIf TypeOf JCtrl Is DK_MultiControls.DK_ComboControl Then
                        SaveParameterToBuffer_CC(JCtrl)
                    ElseIf TypeOf JCtrl Is DK_MultiControls.DK_NumericUpDown Then
                        SaveParameterToBuffer_NC(JCtrl)
                    ElseIf TypeOf JCtrl Is DK_MultiControls.DK_ScreenSelection Then
                        SaveParameterToBuffer_USS(JCtrl)
                    ElseIf TypeOf JCtrl Is DK_MultiControls.DK_InputController410 Then
                        SaveParameterToBuffer_IC(JCtrl)
                    ElseIf TypeOf JCtrl Is DK_MultiControls.DK_ScreenSelection_124 Then
                        SaveParameterToBuffer_USS_124(JCtrl)
                    ElseIf TypeOf JCtrl Is DK_MultiControls.DK_AnalogOutputs_DK410 Then
                        SaveParameterToBuffer_OC(JCtrl)
                    ElseIf TypeOf JCtrl Is DK_MultiControls.DK_CmbControlD410Alarms Then
                        SaveParameterToBuffer_CCD410Alarms(JCtrl)
                    End If
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Character bytes are swapped in pairs: an even position reads the byte after it and an odd
    ''' position reads the byte before it. Reading from addr 4 with length 4 takes bytes 5, 4, 7, 6.
    ''' </summary>
    Private Function AlignReadChar(ByRef sourceArry As Byte(), ByVal addr As Integer, ByVal length As Integer) As Char()
        ' This Function is used to Align the Char Array Assuming that Incoming packet which holds ONLY character value is not aligned
        ' and first byte ( MSB Byte) is holding a data byte instead of character byte.
        Dim aligned(length - 1) As Char ' Aligned character array
        For count As Integer = 0 To length - 1
            If (((addr + count) Mod 2) = 0) Then
                aligned(count) = ChrW(sourceArry(addr + count + 1))
            Else
                aligned(count) = ChrW(sourceArry(addr + count - 1))
            End If
        Next
        Return aligned
    End Function
    ''' <summary>
    ''' This writes to the same swapped positions that AlignReadChar reads, so writing and then
    ''' reading at the same addr and length returns the same characters. Each character must have a
    ''' code from 0 to 255 to fit in one byte.
    ''' </summary>
    Private Sub AllignWriteChar(ByRef sourceArry As Byte(), ByVal charArry As Char(), ByVal addr As Integer, ByVal Length As Integer)
        ' This Function is used to Align the Char Array Assuming that Incoming packet which holds ONLY character value is not aligned
        ' and first byte ( MSB Byte) is holding a data byte instead of character byte.
        For count As Integer = 0 To Length - 1
            If (((addr + count) Mod 2) = 0) Then
                sourceArry(addr + count + 1) = CByte(AscW(charArry(count)))
            Else
                sourceArry(addr + count - 1) = CByte(AscW(charArry(count)))
            End If
        Next
    End Sub
    ''' <summary>
    ''' Unlike AlignReadChar, this keeps buffer order and maps one byte to one character, with no
    ''' pair swap.
    ''' </summary>
    Private Function GetCharArrayFromBuffer(ByRef sourceArry As Byte(), ByVal addr As Integer, ByVal Length As Integer) As String
        ' Converts Character Array to String to be written in to the textbox 
        Dim str As String = ""
        For count As Integer = 0 To Length - 1
            str = str & CChar(ChrW(sourceArry(addr + count)))
        Next
        Return str
    End Function

    ''' <summary>
    ''' Register i is split into buffer bytes 2i (low byte) and 2i+1 (high byte), e.g. &amp;H1234
    ''' gives &amp;H34 at 2i and &amp;H12 at 2i+1. MBRdRegBuf needs at least half as many entries as
    ''' the buffer has bytes.
    ''' </summary>
    Private Sub ConvertParametersToByte()
        ' Input ConfigurationBuffer . The packet is destributed into lsByte and MsByte due to the reason standard Modbus Packet
        ' Sends each value as 2 bytes ( LSB first) .Since D9001D is a 16 bit processor . It doesn't care about LSB and MSB bytes, but
        ' reads only LSW first. If lsw-first read is done L= 0x0001 M = 0x0000 HSB is obtained
        ' If LSW= 0x0000, and MSW = 01xx first MSW is read. Therefore HSW = 0x0100 wrong value

        ' This Function Takes integer value and splits the 2-signed byte integer into 2 bytes
        Dim RegisterCounter As Integer = 0      ' configBuffer Counter
        Dim i As Integer
        ' Coovert parameters to configuration Buffer Byte Array
        For i = 0 To Convert.ToInt32(((DK124_ConfigBuffer.Length / 2D) - 1))
            DK124_ConfigBuffer(i * 2 + 1) = MBRdRegBuf(i) >> 8    ' Get MS Byte from ushort
            DK124_ConfigBuffer(i * 2) = MBRdRegBuf(i) And &HFF    ' Get LS Byte from ushort
            RegisterCounter = i
        Next
        i = 0


    End Sub
    Private Sub ConvertParametersToByte_2()
        ' Input ConfigurationBuffer . The packet is destributed into lsByte and MsByte due to the reason standard Modbus Packet
        ' Sends each value as 2 bytes ( LSB first) .Since D9001D is a 16 bit processor . It doesn't care about LSB and MSB bytes, but
        ' reads only LSW first. If lsw-first read is done L= 0x0001 M = 0x0000 HSB is obtained
        ' If LSW= 0x0000, and MSW = 01xx first MSW is read. Therefore HSW = 0x0100 wrong value

        ' This Function Takes integer value and splits the 2-signed byte integer into 2 bytes
        Dim RegisterCounter As Integer = 0

    End Sub

    Private Sub ConvertParametersToInt()
        ' Input ConfigurationBuffer . The packet is destributed into lsByte and MsByte due to the reason standard Modbus Packet
        ' Sends each value as 2 bytes ( LSB first) .Since D9001D is a 16 bit processor . It doesn't care about LSB and MSB bytes, but
        ' reads only LSW first. If lsw-first read is done L= 0x0001 M = 0x0000 END result. If LSW= 0x0000, and MSW = 01xx first 
        ' MSW is read. Therefore HSB= 0x0100 wrong value

        Dim i As Integer
        For i = 0 To Convert.ToInt32(((DK124_ConfigBuffer.Length / 2D) - 1))
            ' This is the inverse of ConvertParametersToByte, so a round trip returns the same
            ' registers: bytes &H34 at 2i and &H12 at 2i+1 give &H1234.
            MBWrRegBuf(i) = Convert.ToUInt16(Convert.ToUInt16(DK124_ConfigBuffer(i * 2 + 1)) << 8) Or Convert.ToUInt16(DK124_ConfigBuffer(i * 2))
        Next
    End Sub
    ''' <summary>
    ''' WrReg must be at least as long as RdReg, because every index of RdReg is copied.
    ''' </summary>
    Private Sub MoveReadRegToWriteReg(ByRef RdReg As UInt16(), ByRef WrReg As UInt16())
        For i As Integer = 0 To (UBound(RdReg, 1))
            WrReg(i) = RdReg(i)
        Next
    End Sub
    ''' <summary>
    ''' A setVal greater than zero sets the bit, and zero or a negative value clears it. For bit 3,
    ''' BitSet is &amp;H0008 and BitClr is &amp;HFFF7, so &amp;H00F0 becomes &amp;H00F8 when set and
    ''' stays &amp;H00F0 when cleared.
    ''' </summary>
    Private Sub SetClearBIT(ByRef dstVal As UInt16, ByVal setVal As Integer, ByVal Bit As Integer)
        Dim BitSet As UInt16 = 00000000
        Dim BitClr As UInt16
        BitSet = &H1 << Bit
        BitClr = &HFFFF Xor BitSet
        If setVal > 0 Then
            dstVal = dstVal Or BitSet
        Else
            dstVal = dstVal And BitClr
        End If
    End Sub
    ''' <summary>
    ''' Returns 1 when the bit is set and 0 otherwise, which is the same value SetClearBIT accepts
    ''' as setVal.
    ''' </summary>
    Private Function GetBitParameterValue(ByRef srcVal As UInt16, ByVal Bit As Integer) As Integer
        Dim BitSet As UInt16 = 00000000
        Dim BitClr As UInt16
        Dim bitState As Integer = 0
        BitSet = &H1 << Bit
        BitClr = &HFFFF Xor BitSet
        If (srcVal And BitSet) > 0 Then
            bitState = 1
        End If
        Return bitState
    End Function
    ''' <summary>
    ''' Matching is exact and case-sensitive, including the trailing "d". Any string not listed
    ''' returns -1.
    ''' </summary>
    Private Function GetBitValue(ByVal str As String) As Integer
        Select Case str
            Case "_BIT0d" : Return 0
            Case "_BIT1d" : Return 1
            Case "_BIT2d" : Return 2
            Case "_BIT3d" : Return 3
            Case "_BIT4d" : Return 4
            Case "_BIT5d" : Return 5
            Case "_BIT6d" : Return 6
            Case "_BIT7d" : Return 7
            Case "_BIT8d" : Return 8
            Case "_BIT9d" : Return 9
            Case "_BIT10d" : Return 10
            Case "_BIT11d" : Return 11
            Case "_BIT12d" : Return 12
            Case "_BIT13d" : Return 13
            Case "_BIT14d" : Return 14
            Case "_BIT15d" : Return 15
            Case Else : Return -1
        End Select
    End Function
    ''' <summary>
    ''' This searches the ParameterCollection table, where column 1 holds the name and column 2
    ''' holds the address. That column layout differs from DT_ParameterControls. The first match
    ''' wins, and -1 is returned when no name matches.
    ''' </summary>
    Private Function GetParameterAddress(ByVal Str As String) As Integer
        ' this Function takes the incoming string and returns the parameter Address
        Dim ParameterAddress As Integer = -1
        For Each itm As DataRow In DT_Config.Tables("ParameterCollection").Rows
            If (itm(1) = Str) Then
                ParameterAddress = CInt(itm(2))
                Exit For
            End If
        Next
        Return ParameterAddress
    End Function

#Region "HMI SCADA Routine"
    Private Sub Main_TabLeft_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Main_TabLeft.SelectedIndexChanged
        CheckIfScadaPanelSelected()
    End Sub
    Private Sub CheckIfScadaPanelSelected()
        ' Tab 0 is the live overview. Job 1 is added here and removed when any other tab is
        ' selected, so both branches must use the same job number.
        If Main_TabLeft.SelectedIndex = 0 Then
            Pnl_Scada.Visible = True
            Pnl_Main.Visible = False
            Tmr_Scada.Enabled = True                        ' Seleccionar
            ' Continuous reading starts only when the device is connected and CancelMonitoring is
            ' set. The timer is enabled in either case.
            If ConnectStatus And ConnectionDataPack.CancelMonitoring Then
                ' Add Job to continuously read values
                AddJob(1, 0, True)
            End If
        Else
            Pnl_Scada.Visible = False
            Pnl_Main.Visible = True
            Tmr_Scada.Enabled = False                        ' Deseleccionar
            RemoveJob(1)
        End If
    End Sub

    Private Sub Btn_ReadHarmonics_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ReadHarmonics.Click, Btn_ReadHarmonics2.Click

    End Sub
    Private Sub Read_Calculations()
        Dim HI_StartChannel As Boolean = False          'Flag Set if Harmonic Channel is selected
        Dim HI_ActiveChannel As Integer = -1            'Integer to hold the currently Active Channel
        ' HarmonicScopeChannles and HarmonicTHDChannels must each hold at least 10 entries,
        ' indexed 0 to 9 in the same channel order as the chart series.
        For i As Integer = 0 To 9
            ' Only one scope trace is updated: the checked channel with the highest index.
            ' Unchecked channels are cleared on every pass.
            If HarmonicScopeChannles(i) Then
                HI_StartChannel = True
                HI_ActiveChannel = i
            Else
                Clear_HarmonicScopeValues(i)
            End If
        Next
        If HI_StartChannel Then
            Update_HarmonicScopeValues(HI_ActiveChannel)
        Else
            AllScopeCheckBox_ColorButtonEnable()
        End If

        ' Update Harmonic THD  Periodically
        For i As Integer = 0 To 9
            ' THD channels are independent, so each checked channel is updated and each unchecked
            ' channel is cleared.
            If HarmonicTHDChannels(i) Then
                Update_HarmonicTHDValues(i)
            Else
                Clear_HarmonicTHDValues(i)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Channels 0-2 are V1-V3, 3-5 are U12, U23 and U31, 6-8 are I1-I3, and 9 is IN. A channel
    ''' outside 0-9 clears only the new detached series, so the chart is unchanged.
    ''' </summary>
    Private Sub Clear_HarmonicScopeValues(ByVal channel As Integer)
        ' Blank the values dispalyed in the chart
        Dim Hi_SerieY As New Windows.Forms.DataVisualization.Charting.Series
        Try
            Select Case channel
                ' A series name that is missing from the chart raises an exception, which is
                ' caught, and nothing is cleared.
                Case 0 : Hi_SerieY = Chart1.Series("V1")
                Case 1 : Hi_SerieY = Chart1.Series("V2")
                Case 2 : Hi_SerieY = Chart1.Series("V3")
                Case 3 : Hi_SerieY = Chart1.Series("U12")
                Case 4 : Hi_SerieY = Chart1.Series("U23")
                Case 5 : Hi_SerieY = Chart1.Series("U31")
                Case 6 : Hi_SerieY = Chart1.Series("I1")
                Case 7 : Hi_SerieY = Chart1.Series("I2")
                Case 8 : Hi_SerieY = Chart1.Series("I3")
                Case 9 : Hi_SerieY = Chart1.Series("IN")
            End Select
            Hi_SerieY.Points.Clear()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' This uses the same channel-to-series mapping as Clear_HarmonicScopeValues, applied to
    ''' Chart_THD.
    ''' </summary>
    Private Sub Clear_HarmonicTHDValues(ByVal channel As Integer)
        ' Blank the values dispalyed in the chart
        Dim Hi_SerieY As Windows.Forms.DataVisualization.Charting.Series
        Try
            Hi_SerieY = New Windows.Forms.DataVisualization.Charting.Series
            Select Case channel
                Case 0 : Hi_SerieY = Chart_THD.Series("V1")
                Case 1 : Hi_SerieY = Chart_THD.Series("V2")
                Case 2 : Hi_SerieY = Chart_THD.Series("V3")
                Case 3 : Hi_SerieY = Chart_THD.Series("U12")
                Case 4 : Hi_SerieY = Chart_THD.Series("U23")
                Case 5 : Hi_SerieY = Chart_THD.Series("U31")
                Case 6 : Hi_SerieY = Chart_THD.Series("I1")
                Case 7 : Hi_SerieY = Chart_THD.Series("I2")
                Case 8 : Hi_SerieY = Chart_THD.Series("I3")
                Case 9 : Hi_SerieY = Chart_THD.Series("IN")
            End Select
            Hi_SerieY.Points.Clear()
        Catch ex As Exception
        End Try
    End Sub

#End Region
End Class
End Namespace
