' Copies parameter values between the shared byte array DK124_ConfigBuffer and the form's custom
' editor controls. Each Load routine casts the control to its expected type, scans
' DT_ParameterControls for rows whose column 7 equals the control's name, takes the start offset
' from column 1, and decodes the bytes there into the control. The two Save routines do the
' reverse for analog-output and input controls. Column 2 carries a type tag (BYTE, BIT…, _BX_CHAR)
' that picks how the bytes are read. Every routine except LoadParameterFromBuffer_CC wraps its
' whole body in a Try with an empty Catch, so a wrong control type or an offset past the buffer
' end silently leaves the control or buffer partly updated.
Namespace D9001D
Partial Public Class frmGlobalMain_408
    Inherits System.Windows.Forms.Form

#Region "Declarations"

    'DataAddress 

    'Declare for Config Setting

#End Region

    ''' <summary>
    ''' Decodes a 10-byte block at the row's address: a 16-bit function index at +0..+1, a signed
    ''' 32-bit minimum at +2..+5 and a signed 32-bit maximum at +6..+9. SaveParameterToBuffer_OC
    ''' writes the same layout.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_OC(ByVal control As System.Windows.Forms.Control)
        Try
            Dim DK_AnalogOutPuts As DK_MultiControls.DK_AnalogOutputs_DK410 = DirectCast(control, DK_MultiControls.DK_AnalogOutputs_DK410)
            For Each dr As DataRow In DT_ParameterControls.Rows
                If dr(7) = control.Name Then
                    'Get Array Selection
                    Dim iAddr As Integer = CInt(dr(1))
                    Dim FN_Index As UInt16 = BytesToUshort(DK124_ConfigBuffer(iAddr), DK124_ConfigBuffer(iAddr + 1))
                    Dim PriamryMinValue As Int32 = BytesToSignedInt32(DK124_ConfigBuffer(iAddr + 2), DK124_ConfigBuffer(iAddr + 3), DK124_ConfigBuffer(iAddr + 4), DK124_ConfigBuffer(iAddr + 5))
                    Dim PrimaryMaxValue As Int32 = BytesToSignedInt32(DK124_ConfigBuffer(iAddr + 6), DK124_ConfigBuffer(iAddr + 7), DK124_ConfigBuffer(iAddr + 8), DK124_ConfigBuffer(iAddr + 9))
                    'Load Value To Info Page
                    DK_AnalogOutPuts.GetSetCurrTrfRatio = CurrTrfRatio
                    ' The current ratio is passed unchanged, but the voltage ratio is divided by
                    ' 10 before it reaches the control.
                    DK_AnalogOutPuts.GetSetVoltTrfRatio = VoltTrfRatio / 10
                    DK_AnalogOutPuts.GetSetFnctIndex = FN_Index
                    'Here i need to change the sequence of load(First Min Then Max)
                    Dim MinValue As Decimal = DK_AnalogOutPuts.GetSetMinValue
                    Dim MaxValue As Decimal = DK_AnalogOutPuts.GetSetMaxValue
                    ' The maximum is assigned before the minimum; keep this order when changing
                    ' the load.
                    DK_AnalogOutPuts.GetSetMaxValue = PrimaryMaxValue
                    DK_AnalogOutPuts.GetSetMinValue = PriamryMinValue
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Reads the input's 16-bit configuration word. If an input string is selected, it also reads
    ''' that input's fixed-size label from a separate string table.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_IC(ByVal control As System.Windows.Forms.Control)
        Try
            'Get new Datafine method for Array of string combo
            Dim DK_Inputs As DK_MultiControls.DK_InputController410 = DirectCast(control, DK_MultiControls.DK_InputController410)
            For Each dr As DataRow In DT_ParameterControls.Rows
                If dr(7) = control.Name Then
                    ' Column 0 holds a comma-separated list. Its second item names the parameter
                    ' whose address is the base of the label table. With no comma, strSplit(1)
                    ' throws and the empty Catch ends the load.
                    Dim strSplit() As String = dr(0).ToString.Split(",")
                    Dim iAddr As Integer = CInt(dr(1))
                    Dim iAddr_String As Integer = GetParameterAddress(strSplit(1))
                    'get combo value                    
                    Dim Lo_Byte As UInt16 = Convert.ToUInt16(DK124_ConfigBuffer(iAddr))
                    Dim Hi_Byte As UInt16 = Convert.ToUInt16(DK124_ConfigBuffer(iAddr + 1)) << 8
                    Dim L_Byte = Lo_Byte Or Hi_Byte
                    DK_Inputs.ReadParamterConfigValue = CUShort(L_Byte)

                    'Get Selected Input
                    Dim InputValue As Integer = DK_Inputs.IsInputStringSelected
                    ' -1 means no input label is selected, so only the configuration word is
                    ' loaded.
                    If InputValue > -1 Then
                        ' Each label occupies 22 bytes, so input 2 starts at base+44.
                        iAddr_String = iAddr_String + (InputValue * 22)
                        Dim UserString(21) As Char
                        For j As Integer = 0 To 21
                            ' Each byte becomes one character by code value, so labels can only
                            ' hold characters 0–255. Trailing zero bytes stay as null chars.
                            UserString(j) = ChrW(DK124_ConfigBuffer(iAddr_String + j))
                        Next
                        'String Field was fixed when selected from combobox by choosing max lenth and filling with nullchar
                        DK_Inputs.GetUserString = UserString
                    End If
                End If
            Next
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Loads 48 screen-layout bytes starting one byte past the row's address. The byte at iAddr
    ''' itself is skipped. For example, iAddr=100 copies offsets 101 through 148 into
    ''' ScreenLayout(0..47).
    ''' </summary>
    Private Sub LoadParameterFromBuffer_USS(ByVal control As System.Windows.Forms.Control)
        Try
            Dim DK_ScreenSelections As DK_MultiControls.DK_ScreenSelection = DirectCast(control, DK_MultiControls.DK_ScreenSelection)
            For Each dr As DataRow In DT_ParameterControls.Rows
                If dr(7) = control.Name Then
                    Dim iAddr As Integer = CInt(dr(1))
                    Dim ScreenLayout(47) As Integer
                    Dim loopCntr = 0
                    For cnt As Integer = iAddr + 1 To iAddr + 1 + 47
                        ScreenLayout(loopCntr) = DK124_ConfigBuffer(cnt)
                        loopCntr = loopCntr + 1
                    Next
                    DK_ScreenSelections.ReadParameterValue2 = ScreenLayout
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same 48-byte copy as LoadParameterFromBuffer_USS, starting at iAddr+1, but for the _124
    ''' screen-selection control type.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_USS_124(ByVal control As System.Windows.Forms.Control)
        Try
            Dim DK_ScreenSelections As DK_MultiControls.DK_ScreenSelection_124 = DirectCast(control, DK_MultiControls.DK_ScreenSelection_124)
            For Each dr As DataRow In DT_ParameterControls.Rows
                If dr(7) = control.Name Then
                    Dim iAddr As Integer = CInt(dr(1))
                    Dim ScreenLayout(47) As Integer
                    Dim loopCntr = 0
                    For cnt As Integer = iAddr + 1 To iAddr + 1 + 47
                        ScreenLayout(loopCntr) = DK124_ConfigBuffer(cnt)
                        loopCntr = loopCntr + 1
                    Next
                    DK_ScreenSelections.ReadParameterValue2 = ScreenLayout
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Copies four consecutive buffer bytes into the IP control in buffer order, with the byte at
    ''' iAddr as element 0.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_ISC(ByVal control As System.Windows.Forms.Control)

        Try
            Dim IP_Address_Control As DK_MultiControls.DK_IPSelectControl = DirectCast(control, DK_MultiControls.DK_IPSelectControl)
            For Each dr As DataRow In DT_ParameterControls.Rows
                If dr(7) = control.Name Then
                    Dim iAddr As Integer = CInt(dr(1))
                    Dim ByteIPAddress(3) As Byte
                    ByteIPAddress(0) = DK124_ConfigBuffer(iAddr)
                    ByteIPAddress(1) = DK124_ConfigBuffer(iAddr + 1)
                    ByteIPAddress(2) = DK124_ConfigBuffer(iAddr + 2)
                    ByteIPAddress(3) = DK124_ConfigBuffer(iAddr + 3)
                    IP_Address_Control.ByteValue = ByteIPAddress
                End If
            Next
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Unlike the other loaders, there is no outer Try, so a failed cast or an out-of-range address
    ''' propagates to the caller. Only the final ReadValue assignment is guarded.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_CC(ByVal control As System.Windows.Forms.Control)

        Dim DK_ComboControl As DK_MultiControls.DK_ComboControl = DirectCast(control, DK_MultiControls.DK_ComboControl)
        For Each dr As DataRow In DT_ParameterControls.Rows
            If dr(7) = DK_ComboControl.Name Then
                Dim iAddr As Integer = CInt(dr(1))
                ' BYTE rows take one byte. Every other tag reads two bytes through bytesToInt.
                Dim ComboValue As Integer

                '**********************************************************************************
                'Here i create a temporary type called ComboControlTemp
                'This because i need lo read comboboxes with 2 to 4 bytes
                '**********************************************************************************

                If dr(2) = "BYTE" Then
                    ' BYTE rows take their value from the single byte at iAddr.
                    ComboValue = DK124_ConfigBuffer(iAddr)
                Else
                    'For word Values
                    ComboValue = bytesToInt(DK124_ConfigBuffer(iAddr), _
                                            DK124_ConfigBuffer(iAddr + 1))
                End If
                ' This inner Try only swallows errors from setting ReadValue, such as a value the
                ' combo rejects. The loop then goes on to the remaining rows.
                Try
                    ' For ComboControlTemp rows, raw values above 60000 are read as negative
                    ' 16-bit two's complement. For example, 65526 becomes -10. Values from 32768
                    ' through 60000 stay positive.
                    If (dr(6) = "ComboControlTemp") And (ComboValue > 60000) Then
                        DK_ComboControl.ReadValue = ComboValue - 65536

                    ElseIf dr(4) = "Target Cos pf1" _
                    Or dr(4) = "Target Cos pf2" Then
                        ' Rows named "Target Cos pf1/pf2" are remapped. Raw values above 199 get
                        ' +600 (200 → 800), and the rest get −999 (100 → −899, 199 → −800).
                        If ComboValue > 199 Then
                            ComboValue = ComboValue + 600
                        Else
                            ComboValue = ComboValue - 999
                        End If
                        DK_ComboControl.ReadValue = ComboValue
                    Else
                        DK_ComboControl.ReadValue = ComboValue
                    End If
                Catch ex As Exception
                End Try
            End If
        Next
    End Sub

    ''' <summary>
    ''' Converts a stored alarm word into a high limit and a display value, scaled by the voltage
    ''' transformer ratio. The conversion goes through GetVoltAlarmLimitsAndValue or
    ''' GetkWAlarmLimitsAndValue, chosen by the unit in column 5.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_CCD410Alarms(ByVal control As System.Windows.Forms.Control)
        Try
            Dim CmbD410Control As DK_MultiControls.DK_CmbControlD410Alarms = DirectCast(control, DK_MultiControls.DK_CmbControlD410Alarms)
            For Each dr As DataRow In DT_ParameterControls.Rows
                If dr(7) = CmbD410Control.Name Then
                    'Get Address for Comparision
                    Dim VoltTrfRatio_D410 As Integer
                    ' Element 0 receives the high limit and element 1 the display value. If the
                    ' unit is neither V, kW nor kVAR, both stay 0 and the control gets limit 0 and
                    ' value 0.
                    Dim ParaControls(1) As Integer

                    ' The ratio always comes from fixed buffer offsets 76–77, not from the row's
                    ' address. It is re-read for every matching row.
                    VoltTrfRatio_D410 = bytesToInt(DK124_ConfigBuffer(76), _
                                                DK124_ConfigBuffer(77))

                    Dim iAddr As Integer = CInt(dr(1))
                    Dim ComboValue As Integer

                    ComboValue = bytesToInt(DK124_ConfigBuffer(iAddr), _
                                                DK124_ConfigBuffer(iAddr + 1))

                    'Make Changes 
                    Select Case dr(5)
                        Case "V"
                            ParaControls = GetVoltAlarmLimitsAndValue(VoltTrfRatio_D410, ComboValue)
                        ' kW and kVAR rows pass 9999 as the third argument to
                        ' GetkWAlarmLimitsAndValue.
                        Case "kW", "kVAR"
                            'Need to Determine the BaseCurrent for that control!
                            ParaControls = GetkWAlarmLimitsAndValue(VoltTrfRatio_D410, _
                                                                    ComboValue, _
                                                                    9999)
                    End Select
                    ' The limit is set and UpdateAll is called before ReadValue is assigned, so
                    ' the value is applied to a control that already carries the new limit.
                    CmbD410Control.HighLimit = ParaControls(0)
                    'Update() or Add() Methode here
                    CmbD410Control.UpdateAll()
                    CmbD410Control.ReadValue = ParaControls(1)
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Reads a two-byte value at the row's address and hands it to the numeric control unchanged.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_NC(ByVal control As System.Windows.Forms.Control)
        Try

            Dim DK_NumericUpDown As DK_MultiControls.DK_NumericUpDown = DirectCast(control, DK_MultiControls.DK_NumericUpDown)
            For Each dr As DataRow In DT_ParameterControls.Rows
                If dr(7) = DK_NumericUpDown.Name Then
                    Dim iAddr As Integer = CInt(dr(1))
                    Dim ParaValue As Integer
                    ParaValue = bytesToInt(DK124_ConfigBuffer(iAddr), _
                                                DK124_ConfigBuffer(iAddr + 1))
                    DK_NumericUpDown.ReadValue = ParaValue
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' BIT-tagged rows take one bit out of the 16-bit word at iAddr. GetBitValue gets the bit
    ''' number from the tag, and GetBitParameterValue extracts it. Other rows load the whole
    ''' two-byte value, even though they are labelled byte values.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_CK(ByVal control As System.Windows.Forms.Control)
        Try
            Dim DK_CheckBox As DK_MultiControls.DK_CheckBox = DirectCast(control, DK_MultiControls.DK_CheckBox)
            For Each dr As DataRow In DT_ParameterControls.Rows
                If dr(7) = DK_CheckBox.Name Then
                    Dim iAddr As Integer = CInt(dr(1))
                    If dr(2).ToString.Contains("BIT") Then ' Bit Value
                        Dim bit As Integer = GetBitValue(dr(2))
                        Dim buffer As UInt16 = BytesToUshort(DK124_ConfigBuffer(iAddr), DK124_ConfigBuffer(iAddr + 1))
                        Dim ret As Integer = GetBitParameterValue(buffer, bit)
                        DK_CheckBox.ParameterValue = ret
                    Else ' Byte Value
                        Dim ParaValue As Integer = bytesToInt(DK124_ConfigBuffer(iAddr), _
                                                DK124_ConfigBuffer(iAddr + 1))
                        DK_CheckBox.ParameterValue = ParaValue
                    End If
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same bit-or-word decoding as LoadParameterFromBuffer_CK but sets ReadValue on a
    ''' combo box. ComboValue starts at 0, but both branches overwrite it.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_CB(ByVal control As System.Windows.Forms.Control)
        Try
            Dim DK_Bits As DK_MultiControls.DK_ComboBox = DirectCast(control, DK_MultiControls.DK_ComboBox)
            For Each dr As DataRow In DT_ParameterControls.Rows
                If dr(7) = DK_Bits.Name Then
                    Dim iAddr As Integer = CInt(dr(1))
                    Dim ComboValue As Integer = 0
                    If dr(2).ToString.Contains("BIT") Then ' Bit Value
                        Dim bit As Integer = GetBitValue(dr(2))
                        Dim buffer As UInt16 = BytesToUshort(DK124_ConfigBuffer(iAddr), DK124_ConfigBuffer(iAddr + 1))
                        ComboValue = GetBitParameterValue(buffer, bit)
                    Else ' Byte Value
                        ComboValue = bytesToInt(DK124_ConfigBuffer(iAddr), _
                                                    DK124_ConfigBuffer(iAddr + 1))
                    End If
                    DK_Bits.ReadValue = ComboValue
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Loads fixed-length character fields. Column 9 gives the field length in bytes.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_MK(ByVal control As System.Windows.Forms.Control)
        Try
            Dim DK_MaskedBox As DK_MultiControls.DK_MaskedBoxControl = DirectCast(control, DK_MultiControls.DK_MaskedBoxControl)
            For Each dr As DataRow In DT_ParameterControls.Rows
                If dr(7) = DK_MaskedBox.Name Then
                    Dim iAddr As Integer = CInt(dr(1))
                    Dim ParaValue As Byte() = New Byte(CInt(dr(9)) - 1) {}
                    'a typical string is _BX_CHAR
                    If dr(2).ToString.Contains("_BX_CHAR") Then
                        Dim MaskedString As String = ""
                        ' Reads dr(9) characters starting at iAddr. Rows whose tag lacks _BX_CHAR
                        ' leave the masked box unchanged.
                        MaskedString = GetCharArrayFromBuffer(DK124_ConfigBuffer, iAddr, dr(9))
                        DK_MaskedBox.ReadValue = MaskedString
                    End If
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub
#Region "Save Paramater Into Buffer"

    ''' <summary>
    ''' Writes the analog-output settings back in the 10-byte layout read by
    ''' LoadParameterFromBuffer_OC: function index, then minimum, then maximum.
    ''' </summary>
    Private Sub SaveParameterToBuffer_OC(ByVal control As System.Windows.Forms.Control)
        Try

            Dim DK_AnalogOutPuts As DK_MultiControls.DK_AnalogOutputs_DK410 = DirectCast(control, DK_MultiControls.DK_AnalogOutputs_DK410)
            For Each dr As DataRow In DT_ParameterControls.Rows
                If dr(7) = control.Name Then
                    ' The whole block is built in this local array before anything touches
                    ' DK124_ConfigBuffer. If a conversion throws, the buffer keeps its old bytes
                    ' rather than a half-written block.
                    Dim bytes_in_control(9) As Byte
                    Dim StartAddress As Integer = CInt(dr(1))
                    Dim FN_Value As UInt16 = DK_AnalogOutPuts.GetSetFnctIndex
                    Dim bFN As Byte() = UShortToByte(FN_Value)
                    bytes_in_control(0) = bFN(0)
                    bytes_in_control(1) = bFN(1)
                    Dim minVal As Decimal = DK_AnalogOutPuts.GetSetMinValue
                    ' Only the first four bytes returned by DecimalToByte are stored, matching the
                    ' 32-bit minimum and maximum fields the loader reads.
                    Dim ByminVal As Byte() = DecimalToByte(minVal)
                    bytes_in_control(2) = ByminVal(0)
                    bytes_in_control(3) = ByminVal(1)
                    bytes_in_control(4) = ByminVal(2)
                    bytes_in_control(5) = ByminVal(3)
                    Dim MaxVal As Decimal = DK_AnalogOutPuts.GetSetMaxValue
                    Dim ByMaxval As Byte() = DecimalToByte(MaxVal)
                    bytes_in_control(6) = ByMaxval(0)
                    bytes_in_control(7) = ByMaxval(1)
                    bytes_in_control(8) = ByMaxval(2)
                    bytes_in_control(9) = ByMaxval(3)
                    ' Copies all ten bytes to StartAddress..StartAddress+9.
                    For i As Integer = 0 To bytes_in_control.Length - 1
                        DK124_ConfigBuffer(StartAddress + i) = bytes_in_control(i)
                    Next
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Writes the input's configuration word, and the selected input's label if there is one, back
    ''' to the buffer. This is the reverse of LoadParameterFromBuffer_IC.
    ''' </summary>
    Private Sub SaveParameterToBuffer_IC(ByVal control As System.Windows.Forms.Control)
        Try
            Dim DK_InputControl As DK_MultiControls.DK_InputController410 = DirectCast(control, DK_MultiControls.DK_InputController410)
            For Each dr As DataRow In DT_ParameterControls.Rows
                If dr(7) = control.Name Then
                    Dim strSplit() As String = dr(0).ToString.Split(",")
                    Dim iAddr As Integer = CInt(dr(1))
                    Dim iAddr_String = GetParameterAddress(strSplit(1))
                    'get combo value                    
                    Dim InLImb As UInt16 = DK_InputControl.ReadParamterConfigValue
                    ' The word is split little-endian, matching the loader. For example, &H1234
                    ' stores &H34 at iAddr and &H12 at iAddr+1.
                    Dim Byte0 As Byte = (InLImb And &HFF)
                    Dim Byte1 As Byte = ((InLImb >> 8) And &HFF)
                    DK124_ConfigBuffer(iAddr) = Byte0
                    DK124_ConfigBuffer(iAddr + 1) = Byte1

                    'Get Selected Input
                    Dim InputValue As Integer = DK_InputControl.IsInputStringSelected
                    If InputValue > -1 Then
                        ' The label slot is found the same way as on load, at 22 bytes per input
                        ' from the table base.
                        iAddr_String = iAddr_String + (InputValue * 22)
                        Dim UserStr() As Char = DK_InputControl.GetUserString
                        ' The number of bytes written equals the length of the returned character
                        ' array, not a fixed 22. An empty array gives a zero-length UserBytes and
                        ' writes nothing.
                        Dim UserBytes(UserStr.Length - 1) As Byte
                        For j As Integer = 0 To UserStr.Length - 1
                            ' A character above 255 makes CByte throw before any label byte is
                            ' written, so the slot keeps its old contents.
                            UserBytes(j) = CByte(AscW(UserStr(j)))
                        Next
                        ' Label bytes are written only after every character has converted, so the
                        ' slot is either fully replaced or left untouched.
                        For j As Integer = 0 To UserBytes.Length - 1
                            DK124_ConfigBuffer(iAddr_String + j) = UserBytes(j)
                        Next
                    End If
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

#End Region
End Class
End Namespace
