' Moves device configuration between the form's parameter controls and the byte buffer
' DK124_ConfigBuffer, converts that buffer to and from 16-bit Modbus register arrays, and plots
' per-channel harmonic waveform and THD readings. The buffer is the meeting point:
' ConvertParametersToByte fills it from MBVariable.MBRdRegBuf, UpdateParametersGUIObjects copies
' it into or out of the controls, and ConvertParametersToInt packs it into MBVariable.MBWrRegBuf.
' Per-control helpers find their row in DT_ParameterControls by control name (column 7), take the
' byte address from column 1 and a type tag from column 2. The harmonic routines share MBRdRegBuf
' with every other Modbus read, clearing it before each request.
Imports System.Math
Imports System.Array
Imports System.Threading
Imports System.Xml
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports System.Management
Imports D9001D.Module_DKM_411
Imports D9001D.Module_Global_124
Imports D9001D.Module_DK_124
Imports D9001D.Module_Modbus_RTU

Namespace D9001D
Partial Public Class frmGlobalMain_124
    Inherits System.Windows.Forms.Form

#Region "DT_124_V345 functions"
    Private Sub SaveParameterToBuffer_CB(ByVal control As Control)

        ' Scans every row rather than stopping at the first match, so duplicate rows for one
        ' control name are each written.
        Dim cb_Control As DK_MultiControls.DK_ComboBox = CType(control, DK_MultiControls.DK_ComboBox)
        For Each row As DataRow In DT_ParameterControls.Rows
            If row.Item(7) = control.Name Then
                Dim Addr As Integer = CInt(row.Item(1))
                ' Bit tags such as "_BIT3d" mean the combo drives a single bit. The stored word is
                ' read, that bit is set or cleared, and the word is written back, so the other 15
                ' bits keep their values.
                If row.Item(2).ToString.Contains("BIT") Then
                    Dim BitNo As Integer = GetBitValue(CStr(row.Item(2)))
                    Dim Value As Integer = cb_Control.ReadValue
                    Dim Word As UShort = BytesToUshort(DK124_ConfigBuffer(Addr), DK124_ConfigBuffer(Addr + 1))
                    SetClearBIT(Word, Value, BitNo)
                    Dim WordAsByte() = IntToByte(Word)
                    DK124_ConfigBuffer(Addr) = WordAsByte(0)
                    DK124_ConfigBuffer(Addr + 1) = WordAsByte(1)
                Else
                    ' Non-bit parameters overwrite both bytes at Addr with the combo value.
                    Dim CBVal() = IntToByte(cb_Control.ReadValue)
                    DK124_ConfigBuffer(Addr) = CBVal(0)
                    DK124_ConfigBuffer(Addr + 1) = CBVal(1)
                End If

            End If
        Next

    End Sub

    ''' <summary>
    ''' Writes the control's text into the buffer, despite the name. Column 9 gives the field length
    ''' in bytes. charArr is used only for that length.
    ''' </summary>
    Private Sub SaveParameterFromBuffer_MK(ByVal control As Control)

        Dim MK_Control As DK_MultiControls.DK_MaskedBoxControl = CType(control, DK_MultiControls.DK_MaskedBoxControl)
        For Each row As DataRow In DT_ParameterControls.Rows
            If row.Item(7) = control.Name Then
                Dim CharAddr As Integer = CInt(row.Item(1))
                Dim charArr() As Byte = New Byte(CInt(row.Item(9)) - 1) {}
                If row.Item(2).ToString.Contains("_BX_CHAR") Then

                    Dim str As String = MK_Control.ReadValue
                    Dim str2data() As Char = New Char(charArr.Length - 1) {}
                    ' Stores one byte per character, so the text must be no longer than the field
                    ' and its character codes must be 0–255, or CByte or the str2data index
                    ' throws.
                    For i = 0 To str.Length - 1
                        str2data(i) = str(i)
                        DK124_ConfigBuffer(CharAddr + i) = CByte(AscW(str2data(i)))
                    Next
                    'Empty add rest of chars
                    For j = str.Length To charArr.Length - 1
                        ' Pads the unused tail with '-'. For a field length of 8 and the text
                        ' "AB", bytes Addr..Addr+7 become A, B and six dashes.
                        str2data(j) = "-"c
                        DK124_ConfigBuffer(CharAddr + j) = CByte(AscW(str2data(j)))
                    Next
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Writes bank 1 of SndTable into the buffer as interleaved 4-byte entries: a config word at
    ''' offsets 0–1 and a control word at offsets 2–3. Any exception is swallowed, and a message is
    ''' shown only when EXCEPTION_MSG_PERMISSION is set.
    ''' </summary>
    Private Sub SavePrmFromBuffer_TempResistor(ByVal startIndex As Integer)
        Try
            Dim i As Integer
            'Sets for write: 0 - Register for Config, 1 - Register Control
            Dim SetIndex As Integer = startIndex

            'Bank1------------------------------------------------------------------
            i = 0
            ' The end bound is fixed. With startIndex &H666 (1638), RegAddr runs 1638, 1642 …
            ' 1698, which is 16 entries, with i running 0–15. A different startIndex changes the
            ' entry count.
            For RegAddr = startIndex To 1698 Step 4

                Dim ConfigWord() = IntToByte(SndTable(1, i, 0))
                DK124_ConfigBuffer(RegAddr) = ConfigWord(0)
                DK124_ConfigBuffer(RegAddr + 1) = ConfigWord(1)

                i += 1
            Next

            ' The second pass starts two bytes later (1640 … 1700), so control word i lands right
            ' after config word i.
            i = 0
            'Sets for write: 0 - Register for Config, 1 - Register Control
            For RegAddr = startIndex + 2 To 1700 Step 4

                Dim ControlWord() = IntToByte(SndTable(1, i, 1))
                DK124_ConfigBuffer(RegAddr) = ControlWord(0)
                DK124_ConfigBuffer(RegAddr + 1) = ControlWord(1)

                i += 1
            Next
        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then
                MessageBox.Show("frmGlobalMain_124/SavePrmFromBuffer_TempResistor()" & vbCrLf _
                                & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)

            End If
        End Try

    End Sub

    ''' <summary>
    ''' Read copies buffer values into the controls and Write copies control values into the buffer.
    ''' Any other operation value does nothing.
    ''' </summary>
    Private Sub UpdateParametersGUIObjects(ByVal [operation] As Module_DKM_411.ParameterReadWriteOperation)
        If [operation] = Module_DKM_411.ParameterReadWriteOperation.Read Then
            For Each control As Control In ParameterControlsList
                Dim controlType As Type = control.GetType

                ' The first matching TypeOf branch wins, so a control deriving from an
                ' earlier-listed type takes that branch. Controls of unlisted types are skipped.
                If TypeOf control Is DK_MultiControls.DK_IPSelectControl Then
                    LoadParameterFromBuffer_ISC(control)

                ElseIf TypeOf control Is DK_MultiControls.DK_CheckBox Then
                    LoadParameterFromBuffer_CK(control)

                ElseIf TypeOf control Is DK_MultiControls.DK_ComboBox Then
                    LoadParameterFromBuffer_CB(control)

                ElseIf TypeOf control Is DK_MultiControls.DK_ComboControl Then
                    LoadParameterFromBuffer_CC(control)

                ElseIf TypeOf control Is DK_MultiControls.BankConfiguration_124 Then
                    LoadParameterFromBuffer_BankConfig(control)

                ElseIf TypeOf control Is DK_MultiControls.DK_MaskedBoxControl Then
                    LoadParameterFromBuffer_MK(control)

                ElseIf TypeOf control Is DK_MultiControls.DK_NumericUpDown Then
                    LoadParameterFromBuffer_NC(control)

                ElseIf TypeOf control Is DK_MultiControls.DK_ScreenSelection Then
                    LoadParameterFromBuffer_USS(control)
                ElseIf TypeOf control Is DK_MultiControls.DK_InputController411 Then
                    LoadParameterFromBuffer_IC(control)
                ElseIf TypeOf control Is DK_MultiControls.DK_ScreenSelection_124 Then
                    LoadParameterFromBuffer_USS_124(control)
                ElseIf TypeOf control Is DK_MultiControls.DK_CosPhi_124 Then
                    LoadParameterFromBuffer_CPhi(control)

                End If

            Next
            'Temp Resistor
            LoadPrmFromBuffer_TempResistor(&H666)

        ElseIf [operation] = Module_DKM_411.ParameterReadWriteOperation.Write Then
            ' The write branch mirrors the read dispatch type for type, so both directions touch
            ' the same buffer areas.
            For Each control As Control In ParameterControlsList
                Dim controlType As Type = control.GetType

                If TypeOf control Is DK_MultiControls.DK_IPSelectControl Then
                    SaveParameterToBuffer_ISC(control)

                ElseIf TypeOf control Is DK_MultiControls.DK_CheckBox Then
                    SaveParameterToBuffer_CK(control)

                ElseIf TypeOf control Is DK_MultiControls.DK_ComboBox Then
                    SaveParameterToBuffer_CB(control)

                ElseIf TypeOf control Is DK_MultiControls.DK_ComboControl Then
                    SaveParameterToBuffer_CC(control)

                ElseIf TypeOf control Is DK_MultiControls.BankConfiguration_124 Then
                    SaveParameterToBuffer_BankConfig(control)

                ElseIf TypeOf control Is DK_MultiControls.DK_MaskedBoxControl Then
                    SaveParameterFromBuffer_MK(control)

                ElseIf TypeOf control Is DK_MultiControls.DK_NumericUpDown Then
                    SaveParameterToBuffer_NC(control)

                ElseIf TypeOf control Is DK_MultiControls.DK_ScreenSelection Then
                    SaveParameterToBuffer_USS(control)

                ElseIf TypeOf control Is DK_MultiControls.DK_InputController411 Then
                    SaveParameterToBuffer_IC(control)

                ElseIf TypeOf control Is DK_MultiControls.DK_ScreenSelection_124 Then
                    SaveParameterToBuffer_USS_124(control)
                ElseIf TypeOf control Is DK_MultiControls.DK_CosPhi_124 Then
                    SaveParameterToBuffer_CPhi(control)


                End If

            Next

            'Temp Resistor
            SavePrmFromBuffer_TempResistor(&H666)

        End If

    End Sub

    ''' <summary>
    ''' Reads characters with each 16-bit word's two bytes swapped. For addr=4 and length=3, i=0
    ''' reads byte 5, i=1 reads byte 4 and i=2 reads byte 7. If the last index is even, the read
    ''' reaches one byte past the range, so the array must extend that far.
    ''' </summary>
    Private Function AlignReadChar(ByRef sourceArry() As Byte, ByVal addr As Integer, ByVal length As Integer) As Char()

        Dim arrChar(0 To length - 1) As Char
        For i = 0 To length - 1
            If ((addr + i) Mod 2 = 0) Then
                arrChar(i) = ChrW(sourceArry(addr + i + 1))
            Else
                arrChar(i) = ChrW(sourceArry(addr + i - 1))
            End If
        Next
        Return arrChar

    End Function

    ''' <summary>
    ''' Inverse of AlignReadChar. Each character goes to the other byte of its word pair, so a write
    ''' followed by an aligned read returns the same characters.
    ''' </summary>
    Private Sub AllignWriteChar(ByRef sourceArry() As Byte, ByVal charArry() As Char, ByVal addr As Integer, ByVal Length As Integer)

        For i = 0 To Length - 1
            If ((addr + i) Mod 2 = 0) Then
                sourceArry(addr + i + 1) = CByte(AscW(charArry(i)))
            Else
                sourceArry(addr + i - 1) = CByte(AscW(charArry(i)))
            End If
        Next

    End Sub

    ''' <summary>
    ''' Unlike AlignReadChar, keeps the buffer's byte order, building a string of exactly Length
    ''' characters from consecutive bytes.
    ''' </summary>
    Private Function GetCharArrayFromBuffer(ByRef sourceArry() As Byte, ByVal addr As Integer, ByVal Length As Integer) As String

        Dim Str As String = ""
        For i = 0 To Length - 1
            Str = Str & CStr(ChrW(sourceArry(addr + i)))
        Next
        Return Str

    End Function

    ''' <summary>
    ''' Unpacks each 16-bit read register into two bytes, low byte first. Register x = &amp;H1234
    ''' gives buffer(2x) = &amp;H34 and buffer(2x+1) = &amp;H12. MBRdRegBuf must hold at least half
    ''' as many registers as the buffer has bytes.
    ''' </summary>
    Private Sub ConvertParametersToByte()
        Dim x As Integer
        Dim n As Integer

        n = DK124_ConfigBuffer.Length / 2 - 1
        For x = 0 To n
            DK124_ConfigBuffer((x * 2) + 1) = CByte(MBVariable.MBRdRegBuf(x) >> 8)
            DK124_ConfigBuffer((x * 2)) = CByte(MBVariable.MBRdRegBuf(x) And 255)
        Next x

        x = 0

    End Sub

    ''' <summary>
    ''' Packs byte pairs back into write registers, the reverse of ConvertParametersToByte.
    ''' buffer(0) = &amp;H34 and buffer(1) = &amp;H12 give register 0 = &amp;H1234.
    ''' </summary>
    Private Sub ConvertParametersToInt()
        Dim x As Integer
        Dim n As Integer

        n = DK124_ConfigBuffer.Length / 2 - 1
        For x = 0 To n

            MBVariable.MBWrRegBuf(x) = CType(CType(DK124_ConfigBuffer((x * 2) + 1), UInt16) << 8, UInt16) Or CType(DK124_ConfigBuffer(x * 2), UInt16)
        Next x

    End Sub

    ''' <summary>
    ''' Copies element by element up to RdReg's upper bound, so WrReg must be at least as long as
    ''' RdReg.
    ''' </summary>
    Private Sub MoveReadRegToWriteReg(ByRef RdReg() As UInt16, ByRef WrReg() As UInt16)
        Dim x As Integer
        Dim n As Integer
        n = UBound(RdReg)
        For x = 0 To n

            WrReg(x) = RdReg(x)

        Next
    End Sub

    ''' <summary>
    ''' A positive setVal sets the bit, while zero or a negative setVal clears it. With dstVal =
    ''' &amp;H00F0 and Bit 3, the mask is &amp;H0008: setting gives &amp;H00F8, and clearing uses
    ''' &amp;HFFF7 and leaves &amp;H00F0.
    ''' </summary>
    Private Sub SetClearBIT(ByRef dstVal As UShort, ByVal setVal As Integer, ByVal Bit As Integer)

        Dim clearBitWord As UInt16
        Dim selectBitWord As UInt16 = 1 << Bit
        clearBitWord = UInt16.MaxValue Xor selectBitWord

        If setVal > 0 Then
            dstVal = dstVal Or selectBitWord
        Else
            dstVal = dstVal And clearBitWord
        End If

    End Sub

    ''' <summary>
    ''' Returns 1 when the bit is set in srcVal, otherwise 0.
    ''' </summary>
    Private Function GetBitParameterValue(ByRef srcVal As UShort, ByVal Bit As Integer) As Integer

        Dim selectBitWord As UInt16 = 1 << Bit
        Dim notBitWord As UInt16
        Dim retVal As Integer = 0

        notBitWord = UInt16.MaxValue Xor selectBitWord
        If (srcVal And selectBitWord) > 0 Then
            retVal = 1
        End If

        Return retVal

    End Function

    ''' <summary>
    ''' Case-sensitive exact match on the whole tag, so "_BIT3d" gives 3. Anything else, including
    ''' "_BIT3" without the trailing d, gives -1.
    ''' </summary>
    Private Function GetBitValue(ByVal str As String) As Integer

        Dim n As Integer = -1

        Select Case str
            Case "_BIT0d"
                n = 0
            Case "_BIT1d"
                n = 1
            Case "_BIT2d"
                n = 2
            Case "_BIT3d"
                n = 3
            Case "_BIT4d"
                n = 4
            Case "_BIT5d"
                n = 5
            Case "_BIT6d"
                n = 6
            Case "_BIT7d"
                n = 7

            Case "_BIT8d"
                n = 8
            Case "_BIT9d"
                n = 9
            Case "_BIT10d"
                n = 10
            Case "_BIT11d"
                n = 11
            Case "_BIT12d"
                n = 12
            Case "_BIT13d"
                n = 13
            Case "_BIT14d"
                n = 14
            Case "_BIT15d"
                n = 15
            Case Else
                n = -1
        End Select

        Return n

    End Function

    ''' <summary>
    ''' Returns the column-2 address of the first ParameterCollection row whose column 1 equals Str,
    ''' or -1 when no row matches.
    ''' </summary>
    Private Function GetParameterAddress(ByVal Str As String) As Integer

        Dim add As Integer = -1
        For Each row As DataRow In DT_Config.Tables.Item("ParameterCollection").Rows
            If row.Item(1) = Str Then
                add = CInt(row.Item(2))
                Exit For
            End If
        Next
        Return add
    End Function
#End Region

    'Scada
    Private Sub Main_TabLeft_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Main_TabLeft.SelectedIndexChanged
        ' Reapplies the panel, timer and polling state every time the left tab changes.
        CheckIfScadaPanelSelected()
    End Sub

    Private Sub CheckIfScadaPanelSelected()
        ' Tab 0 is the SCADA view. Polling job 1 is added only while connected and with
        ' CancelMonitoring set, and leaving the tab always disables the timer and removes job 1.
        If Main_TabLeft.SelectedIndex = 0 Then
            Pnl_Scada.Visible = True
            Pnl_Main.Visible = False
            Tmr_Scada.Enabled = True
            If ConnectStatus And ConnectionDataPack.CancelMonitoring Then
                AddJob(1, 0, True)
            End If
        Else
            Pnl_Scada.Visible = False
            Pnl_Main.Visible = True
            Tmr_Scada.Enabled = False
            RemoveJob(1)
        End If
    End Sub

    'Harmoncis
    Private Sub Btn_ReadHarmonics_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ReadHarmonics.Click, Btn_ReadHarmonics2.Click
    End Sub

    Private Sub Read_Calculations()

        ' Channels 0–8 are V1, V2, V3, U12, U23, U31, I1, I2 and I3. Each enabled chart costs one
        ' Modbus read, so a full pass can issue up to 18 reads.
        For i = 0 To 8
            If HarmonicScopeChannles(i) = True Then
                Update_HarmonicScopeValues(i)
            Else
                Clear_HarmonicScopeValues(i)
            End If

            If HarmonicTHDChannels(i) = True Then
                Update_HarmonicTHDValues(i)
            Else
                Clear_HarmonicTHDValues(i)

            End If
        Next


    End Sub

    ''' <summary>
    ''' A channel outside 0–8 leaves ser as a fresh empty series, so Clear does nothing. Any
    ''' exception, such as a missing series name, is swallowed.
    ''' </summary>
    Private Sub Clear_HarmonicScopeValues(ByVal channel As Integer)

        Dim ser As New DataVisualization.Charting.Series


        Try
            Select Case channel
                Case 0
                    ser = Chart1.Series.Item("V1")
                Case 1
                    ser = Chart1.Series.Item("V2")
                Case 2
                    ser = Chart1.Series.Item("V3")
                Case 3
                    ser = Chart1.Series.Item("U12")
                Case 4
                    ser = Chart1.Series.Item("U23")
                Case 5
                    ser = Chart1.Series.Item("U31")
                Case 6
                    ser = Chart1.Series.Item("I1")
                Case 7
                    ser = Chart1.Series.Item("I2")
                Case 8
                    ser = Chart1.Series.Item("I3")
            End Select

            ser.Points.Clear()
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Same channel mapping as the scope version, but with no Try, so a missing series name raises
    ''' to the caller.
    ''' </summary>
    Private Sub Clear_HarmonicTHDValues(ByVal channel As Integer)

        Dim ser As New DataVisualization.Charting.Series

        Select Case channel
            Case 0
                ser = Chart_THD.Series.Item("V1")
            Case 1
                ser = Chart_THD.Series.Item("V2")
            Case 2
                ser = Chart_THD.Series.Item("V3")
            Case 3
                ser = Chart_THD.Series.Item("U12")
            Case 4
                ser = Chart_THD.Series.Item("U23")
            Case 5
                ser = Chart_THD.Series.Item("U31")
            Case 6
                ser = Chart_THD.Series.Item("I1")
            Case 7
                ser = Chart_THD.Series.Item("I2")
            Case 8
                ser = Chart_THD.Series.Item("I3")
        End Select

        ser.Points.Clear()

    End Sub

    ''' <summary>
    ''' The plot is updated only when Glb_ReadHoldingRegister returns 1. Otherwise the series keeps
    ''' its previous points.
    ''' </summary>
    Private Sub Update_HarmonicScopeValues(ByVal channel As Integer)
        Dim res As Integer
        Const HarmWaveSamps As Integer = 256    '256*16bit words
        Dim HarmWaveBuf(HarmWaveSamps) As Integer
        ' Channel blocks are 273 registers apart. For channel 2 the waveform starts at &H5083 +
        ' 546 = &H52A5.
        Dim RegAddr As Integer = &H5083 + (273 * channel)
        Dim ser As New DataVisualization.Charting.Series

        Select Case channel
            Case 0
                ser = Chart1.Series.Item("V1")
            Case 1
                ser = Chart1.Series.Item("V2")
            Case 2
                ser = Chart1.Series.Item("V3")
            Case 3
                ser = Chart1.Series.Item("U12")
            Case 4
                ser = Chart1.Series.Item("U23")
            Case 5
                ser = Chart1.Series.Item("U31")
            Case 6
                ser = Chart1.Series.Item("I1")
            Case 7
                ser = Chart1.Series.Item("I2")
            Case 8
                ser = Chart1.Series.Item("I3")
        End Select

        Array.Clear(HarmWaveBuf, 0, HarmWaveBuf.Length)
        ' Clearing the shared read buffer first means registers not filled by this read show as
        ' zero.
        Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
        SetMBVars(RegAddr, 64, 4)
        res = Glb_ReadHoldingRegister()

        If res = 1 Then
            With ser
                .Points.Clear()

                ' Plots 164 signed samples, spaced 5 apart on X (0 to 815).
                For i = 0 To 163
                    .Points.AddXY(i * 5, UShortToShort(MBRdRegBuf(i)))
                Next

            End With
        End If

    End Sub

    Private Sub Update_HarmonicTHDValues(ByVal channel As Integer)
        Dim res As Integer
        Const HarmWaveSamps As Integer = 16
        Dim HarmWaveBuf(HarmWaveSamps) As Integer
        ' THD registers start 17 (&H11) below the waveform start within each channel block.
        ' Channel 0 reads &H5072–&H5081 and its waveform begins at &H5083.
        Dim RegAddr As Integer = &H5072 + (273 * channel)
        Dim ser As New DataVisualization.Charting.Series

        Select Case channel
            Case 0
                ser = Chart_THD.Series.Item("V1")
            Case 1
                ser = Chart_THD.Series.Item("V2")
            Case 2
                ser = Chart_THD.Series.Item("V3")
            Case 3
                ser = Chart_THD.Series.Item("U12")
            Case 4
                ser = Chart_THD.Series.Item("U23")
            Case 5
                ser = Chart_THD.Series.Item("U31")
            Case 6
                ser = Chart_THD.Series.Item("I1")
            Case 7
                ser = Chart_THD.Series.Item("I2")
            Case 8
                ser = Chart_THD.Series.Item("I3")
        End Select

        Array.Clear(HarmWaveBuf, 0, HarmWaveBuf.Length)
        Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
        SetMBVars(RegAddr, 16, 1)
        res = Glb_ReadHoldingRegister()

        If res = 1 Then
            With ser
                .Points.Clear()
                .XAxisType = DataVisualization.Charting.AxisType.Primary
                ' Builds 32 points so that each of the 16 values sits at an odd X with an
                ' unlabelled zero point between neighbours.
                For i = 0 To 31
                    .Points.AddXY(i, 0)
                Next
                For i = 0 To 15
                    .Points.Item(i * 2).XValue = i * 2
                    .Points.Item(i * 2).YValues(0) = 0
                    .Points.Item(i * 2).IsValueShownAsLabel = False
                    .Points.Item(i * 2 + 1).XValue = i * 2 + 1
                    ' Register i is shown signed and divided by 10 at X = 2i+1. A raw value of 25
                    ' plots as 2.5, and &HFFF6 plots as -1.0.
                    .Points.Item(i * 2 + 1).YValues(0) = UShortToShort(MBRdRegBuf(i)) / 10
                    .Points.Item(i * 2 + 1).IsValueShownAsLabel = True
                Next

                ' Recomputes the chart's automatic axis ranges for the new values.
                Chart_THD.ResetAutoValues()

            End With

        End If

    End Sub

    ''' <summary>
    ''' Reinterprets the 16 bits as two's complement. Values up to 32767 are unchanged, while 40000
    ''' becomes -25536 and 65535 becomes -1.
    ''' </summary>
    Public Shared Function UShortToShort(ByVal u As UInt16) As Short
        If u > Short.MaxValue Then
            ' The subtraction runs in Integer arithmetic, and the result always lies between
            ' -32768 and -1, so it fits in a Short.
            Return u - 65536
        Else
            Return CShort(u)
        End If
    End Function

End Class
End Namespace
